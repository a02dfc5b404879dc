' Holds shared globals and the full-version check. Vollversionscheck opens a registration file in
' the CheckDateiPfad folder, chosen by prog, and reads seven records into Reg. It derives check
' values from records 1, 2, 5 and 6 and compares them with records 3, 4 and 7. On a mismatch it
' clears Vollversion and calls TestVersion_Aktivieren, which writes "Test" into record 1. Any
' exception during the check also clears Vollversion.
Imports System
Imports System.Object

Module Versionscheck

    ''' <summary>
    ''' A shared error message that other code can show when input is invalid.
    ''' </summary>
    Public fehlertext As String = "Fehler: Prüfen Sie bitte Ihre Eingaben."
    ''' <summary>
    ''' Set once, when the module is initialised. TestVersion_Aktivieren opens the file at this
    ''' path.
    ''' </summary>
    Dim app_path As String = CheckDateiPfad
    Dim i As Integer
    Dim VersUpdateende As Integer

    Public prompt As String, reply As Object, Pfad As String
    Public Zwert
    Public dat1, dat2, dat4 As Date

    ''' <summary>
    ''' Vollversion starts as True and stays True only if every comparison below passes and no
    ''' exception occurs.
    ''' </summary>
    Public Sub Vollversionscheck()

        Dim app_path, strEncrypt, cEncrypt, strHalt, strB, strC, strZeichen, strText, punkte As String
        Dim faktor As Integer

        Try

            Vollversion = True

            app_path = CheckDateiPfad

            ' prog selects both the file name and the version allowance faktor. Any prog other
            ' than 0 or 2 leaves the bare folder path and a faktor of 0.
            If prog = 0 Then
                app_path = app_path + "\RTUGHI"
                faktor = 4
            ElseIf prog = 2 Then
                app_path = app_path + "\RTUGHIL"
                faktor = 2
            End If


            ' All seven records are read through file number 1 and the file is closed before any
            ' checks, so later writes have to reopen it.
            FileOpen(1, app_path, OpenMode.Random)
            FileGetObject(1, Reg(1), 1)
            FileGetObject(1, Reg(2), 2)
            FileGetObject(1, Reg(3), 3)
            FileGetObject(1, Reg(4), 4)
            FileGetObject(1, Reg(5), 5)
            FileGetObject(1, Reg(6), 6)

            FileGetObject(1, Reg(7), 7)
            FileClose(1)


            ' A blocked name in record 1 is replaced with "Test" both on disk and in Reg, and
            ' Vollversion is cleared. The checks below still run afterwards.
            If Reg(1) = "H" Or Reg(1) = "SPERRNAME" Then
                FileOpen(1, app_path, OpenMode.Random)
                FilePutObject(1, "Test", 1)
                Reg(1) = "Test"
                FileClose(1)

                prompt = "Der Schlüssel ist nicht länger gültig !"
                reply = MsgBox(prompt, vbOKOnly, "OK")
                Vollversion = False
            End If


            '****************** Einträge 1 und 2 (Nameneintrag)
            strEncrypt = 2 * (Len(Reg(1)) + 7)
            ' A checksum is built from the characters of record 1, with a different formula for
            ' each prog. It is clamped to at least 10 and padded to four digits. A mismatch with
            ' record 3 switches to test mode.
            If prog = 0 Then

                For i = 1 To Len(Reg(1))
                    strEncrypt = strEncrypt + (Asc(Mid(Reg(1), i, 1)))
                Next i

            ElseIf prog = 2 Then

                For i = 1 To Len(Reg(1))
                    strEncrypt = 6 + strEncrypt + (Asc(Mid(Reg(1), i, 1)))
                Next i

            End If

            strEncrypt = strEncrypt - 27

            If strEncrypt < 10 Then
                strEncrypt = 10
            End If

            punkte = 4 - Len(strEncrypt)
            If punkte > 0 Then
                strEncrypt = strEncrypt * 10 ^ punkte
            End If


            If Val(Str(Reg(3))) <> strEncrypt Then
                Vollversion = False
                TestVersion_Aktivieren()
                Exit Sub
            End If

            '****************** Einträge 3 und 4 (Kundennummerneintrag)
            cEncrypt = 3 * (Len(Reg(2)) + 89)

            ' The same kind of check is made on record 2, weighting each character by its
            ' position. The result is clamped to at least 100, padded by prog and cut to five
            ' digits, then compared with record 4.
            For i = 1 To Len(Reg(2))
                cEncrypt = cEncrypt + (i * Asc(Mid(Reg(2), i, 1)))
            Next i

            cEncrypt = cEncrypt + 457

            If cEncrypt < 100 Then
                cEncrypt = 100
            End If

            punkte = 5 - Len(cEncrypt)

            If prog = 0 Then
                If punkte > 0 Then
                    cEncrypt = cEncrypt * 10 ^ punkte
                End If
            ElseIf prog = 2 Then
                If punkte > 0 Then
                    cEncrypt = 37 + cEncrypt * 11 ^ punkte
                End If
            End If

            If Len(cEncrypt) > 5 Then
                cEncrypt = Mid(cEncrypt, 1, 5)
            End If

            If Val(Str(Reg(4))) <> cEncrypt Then
                Vollversion = False
                TestVersion_Aktivieren()
                Exit Sub
            End If

            '****************** Eintrag 5 : Ende des Updatezeitraums

            strB = Len(Reg(3))

            punkte = 3 - Len(strB)
            If punkte > 0 Then
                strB = strB * 10 ^ punkte
            End If

            ' Record 5 plus faktor is the highest version the licence allows. For example, a
            ' record value of 10 with prog 0 permits versions up to 14, and any larger Vers falls
            ' back to test mode.
            VersUpdateende = Val(Str(Reg(5))) + faktor

            If VersUpdateende < Vers Then
                prompt = "Sie arbeiten mit der Version " + Str(Vers) & _
                     "  . Sie haben nur ein Nutzungsrecht bis zur Version " & _
                     Str(VersUpdateende) & " .Daher ist eine Nutzung dieser neueren Version nicht mehr möglich. " & _
                     "Das Programm wechselt in den Testmodus. " & _
                     "Sie können aber eine aktuelle Version des Programms erwerben."
                reply = MsgBox(prompt, vbOKOnly, "OK")
                Vollversion = False
                TestVersion_Aktivieren()
                Exit Sub
            End If

            strText = ""
            ' Builds an expected string from the digits of record 6 and single characters of the
            ' earlier checksums and record 5. For prog 2 it adds a further value derived from
            ' record 5, and the result must equal record 7.
            For i = 1 To 5
                strB = (56 + 10) + (i * 2) + Mid(Reg(6), i, 1)
                strB = Chr(strB)
                strText = strText + strB
            Next i

            strC = ""
            For i = 1 To 5
                strZeichen = Asc(Mid(strText, i, 1)) + i
                strC = strC + Chr(strZeichen)
            Next i

            strHalt = Mid(Str(strEncrypt), 2, 1)
            strHalt = strHalt + strC
            strHalt = strHalt + Mid(Str(cEncrypt), 3, 1)
            strHalt = strHalt + Mid(Reg(5), 3, 1)

            If prog = 2 Then
                strHalt = strHalt + Trim(Str(2 * Val(Str(Reg(5))) - 87))
            End If

            If Trim(strHalt) <> Trim(CStr((Reg(7)))) Then
                Vollversion = False
                TestVersion_Aktivieren()
            End If

        Catch
            ' A missing file, a non-numeric record or any other failure leaves the program in
            ' trial mode. FileClose releases file number 1 in case it was still open.
            Vollversion = False
            FileClose(1)
        End Try

    End Sub

    ''' <summary>
    ''' Marks the installation as a trial by writing "Test" into record 1 of the file and into
    ''' Reg(1). Errors are swallowed after closing the file.
    ''' </summary>
    Private Sub TestVersion_Aktivieren()

        Try
            FileOpen(1, app_path, OpenMode.Random)
            FilePutObject(1, "Test", 1)
            Reg(1) = "Test"
            FileClose(1)

        Catch
            FileClose(1)
        End Try

    End Sub

End Module
