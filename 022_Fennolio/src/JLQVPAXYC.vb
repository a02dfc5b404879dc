' Checks the stored license key at startup and switches the program into test mode when any check
' fails. FRK reads seven records from a key file into Reg, chosen by prog. It then checks for a
' turned-back clock and for an expiry date or a 35-day limit, tests three checksums and the
' highest licensed version, and finally writes a marker file. TestmodusSetzen is the shared
' failure path: it clears KZOT and overwrites the first key record. Every file access goes through
' file number 1, so each open must be closed before the next one.
Imports System.IO
Imports C1.C1Pdf
Imports C1.Win.C1Preview
Imports C1.C1Preview
Module BFG1
#Region " "
    Dim i As Integer
    Dim VersUpdateende As Integer
    Public prompt As String
    Public reply As Object
    Public Pfad As String
    Public Zwert As Object
    Public dat1 As Date
    Public dat2 As Date
    Public dat4 As Date
    Public fehlertext As String = "Fehler: Prüfen Sie bitte Ihre Eingaben."
    ''' <summary>
    ''' Folder under the user's application data; the key file and the date file both live in it.
    ''' </summary>
    Dim CheckDateiPfad As String = System.IO.Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData), "FennoLio")
    Dim app_path As String = CheckDateiPfad
    Dim KontrollPfad As String = CheckDateiPfad
#End Region

    ''' <summary>
    ''' Leaves KZOT True only if every check passes; each failure clears it and most failures also
    ''' leave the sub at once.
    ''' </summary>
    Public Sub FRK()        '''''Version Updateroutine

        Try
            KZOT = True
            Dim dateiname As String
            Dim schalterpfad As String
            Dim x As String
            '*********************************************************************
            Dim xwert As String
            Dim vwert As String
            Dim lwert As String
            Dim stellen As String
            Dim zeichen As String
            Dim mcode As String
            Dim zcode As String
            Dim schalter As Short = 1
            Dim versZusatz As Integer
            ' Resets app_path to the folder on every call, so the suffix added below is never
            ' added twice.
            app_path = CheckDateiPfad
            ' File.Exists is False for a directory, so Create runs each time; Create does nothing
            ' if the folder already exists.
            If File.Exists(app_path) = True Then

            Else
                Dim mFilecheck As New DirectoryInfo(app_path)
                mFilecheck.Create()
            End If
            ' Built before app_path gets its suffix, so the date file sits directly in the folder.
            schalterpfad = app_path & "\klaxcvgT7"
            If prog = 0 Then
                app_path = app_path & "\RTUGHI"
            ElseIf prog = 2 Then
                app_path = app_path & "\RTUGHIL"
            End If

            ' Records 1 to 7 fill Reg(1) to Reg(7): key text or date, version text, two checksums,
            ' base version number, digit string and check code.
            FileOpen(1, app_path, OpenMode.Random)
            FileGetObject(1, Reg(1), 1)
            FileGetObject(1, Reg(2), 2)
            FileGetObject(1, Reg(3), 3)
            FileGetObject(1, Reg(4), 4)
            FileGetObject(1, Reg(5), 5)
            FileGetObject(1, Reg(6), 6)
            FileGetObject(1, Reg(7), 7)
            FileClose(1)
            schalter = schalter + 1
            '****************************************************************Update prüfen===============================
            If Reg(1) = "H" Or Reg(1) = "SN0WFLAKE" Or Reg(1) = "Brandhuber" Then
                TestmodusSetzen()
                prompt = "Der Schlüssel ist nicht länger gültig !"
                reply = MsgBox(prompt, 0, "OK")
            End If
            ' versZusatz is how many versions beyond Reg(5) the key covers; it is used in the
            ' version check further down.
            If prog = 0 Then
                If Val(Str(Reg(5))) <= 233 Then
                    versZusatz = 4
                Else
                    versZusatz = 3
                End If
            ElseIf prog = 2 Then
                versZusatz = 2
            End If
            schalter = schalter + 1
            '****************************************************************Update prüfen===============================
            Zwert = Trim(Reg(1))
            Zwert = Left(Zwert, 10)
            FileClose(1)
            schalter = schalter + 1
            '****************************************************************Updatemanipulation prüfen- Datum Letzte Nnutzung abgleichen================================
            If IsDate(Zwert) Then
                Dim vDateTestTime As Object
                vDateTestTime = CStr(Today)
                ' Record 1 of the date file holds the date of last use and record 2 the date of
                ' first use. If reading fails, both records are set to today.
                Try
                    FileOpen(1, schalterpfad, OpenMode.Random)
                    FileGetObject(1, vDateTestTime, 1)
                    FileClose(1)
                Catch
                    FileClose(1)
                    FileOpen(1, schalterpfad, OpenMode.Random)
                    FilePutObject(1, vDateTestTime, 1)
                    FilePutObject(1, vDateTestTime, 2)
                    FileClose(1)
                End Try
                ' A today earlier than the stored last-use date means the system clock was turned
                ' back.
                If Today < CDate(vDateTestTime) Then
                    TestmodusSetzen()
                    prompt = "Abbruch wegen Manipulation."
                    reply = MsgBox(prompt, 0, "OK")
                    Exit Sub
                Else
                    FileOpen(1, schalterpfad, OpenMode.Random)
                    FilePutObject(1, CStr(Today), 1)
                    FileClose(1)
                End If
                '****************************************************************Restricted Version Prüfung===============================
                If Today > CDate(Zwert) Then  'Updatedatum Prüfung
                    TestmodusSetzen()
                    prompt = "Das Nutzungsrecht ist abgelaufen. Der Testmodus wurde aktiviert."
                    reply = MsgBox(prompt, 0, "OK")
                    Exit Sub
                End If
                ' LIZENZ keys also expire 35 days after the first-use date in record 2, even if
                ' the date in Reg(1) is later.
                If Trim(Reg(2)) = "LIZENZ" Then
                    FileClose(1)
                    FileOpen(1, schalterpfad, OpenMode.Random)
                    FileGetObject(1, vDateTestTime, 2)
                    FileClose(1)
                    Dim mDate As Date = CDate(vDateTestTime)
                    mDate = DateAdd(DateInterval.Day, 35, mDate)
                    If Today > mDate Then
                        TestmodusSetzen()
                        prompt = "Das Nutzungsrecht ist abgelaufen. Der Testmodus wurde aktiviert."
                        reply = MsgBox(prompt, 0, "OK")
                        Exit Sub
                    End If
                End If
            End If
            '****************************************************************Umwandlung===============================
            xwert = CStr(2 * (Len(Reg(1)) + 7)) 'Company
            If prog = 0 Then
                For i = 1 To Len(Reg(1))
                    xwert = CStr(CDbl(xwert) + Asc(Mid(Reg(1), i, 1)))
                Next
            ElseIf prog = 2 Then
                For i = 1 To Len(Reg(1))
                    ' For prog 2 each character adds a further 6.
                    xwert = CStr(6 + CDbl(xwert) + Asc(Mid(Reg(1), i, 1)))
                Next
            End If
            xwert = CStr(CDbl(xwert) - 27)
            If CDbl(xwert) < 10 Then
                xwert = CStr(10)
            End If
            stellen = CStr(4 - Len(xwert))
            If CDbl(stellen) > 0 Then
                xwert = CStr(CDbl(xwert) * 10 ^ CDbl(stellen))
            End If
            If Val(Str(Reg(3))) <> CDbl(xwert) Then
                KZOT = False
                TestmodusSetzen()
                Exit Sub
            End If
            schalter = schalter + 1
            '****************************************************************================================

            vwert = CStr(3 * (Len(Reg(2)) + 89)) 'software version
            For i = 1 To Len(Reg(2))
                vwert = CStr(CDbl(vwert) + (i * Asc(Mid(Reg(2), i, 1))))
            Next
            vwert = CStr(CDbl(vwert) + 457)
            If CDbl(vwert) < 100 Then
                vwert = CStr(100)
            End If
            stellen = CStr(5 - Len(vwert))
            If prog = 0 Then

                If CDbl(stellen) > 0 Then
                    vwert = CStr(CDbl(vwert) * 10 ^ CDbl(stellen))
                End If
            ElseIf prog = 2 Then
                If CDbl(stellen) > 0 Then
                    ' For prog 2 the short value is scaled by a power of 11 plus 37. The step
                    ' below then cuts it to its first five characters.
                    vwert = CStr(37 + CDbl(vwert) * 11 ^ CDbl(stellen))
                End If
            End If
            If Len(vwert) > 5 Then
                vwert = Mid(vwert, 1, 5)
            End If
            '*******************prüfung
            If Val(Str(Reg(4))) <> CDbl(vwert) Then
                KZOT = False
                TestmodusSetzen()
                Exit Sub
            End If
            lwert = CStr(Len(Reg(3)))
            stellen = CStr(3 - Len(lwert))
            If CDbl(stellen) > 0 Then
                lwert = CStr(CDbl(lwert) * 10 ^ CDbl(stellen))
            End If
            '****************************************************************Bis Version Prüfung===============================
            VersUpdateende = Val(Str(Reg(5))) + versZusatz
            If VersUpdateende < Vers Then
                prompt = "Sie arbeiten mit der Version " & Str(Vers) & "  . Sie haben nur ein Nutzungsrecht bis zur Version " & Str(VersUpdateende) _
                & " .Daher ist eine Nutzung dieser neueren Version nicht mehr möglich. Das Programm wechselt in den Testmodus. Sie können aber eine aktuelle Version des Programms erwerben."
                reply = MsgBox(prompt, 0, "OK")
                KZOT = False
                TestmodusSetzen()
                Exit Sub
            End If
            schalter = schalter + 1
            '****************************************************************Lizenzschlüssel-Monate als Code===============================
            mcode = ""
            ' Adds each of the first five characters of Reg(6), taken as a number, to 66 + 2·i.
            ' The result becomes a character, so Reg(6) must start with five digits.
            i = 1
            Do
                zeichen = CStr(66 + (i * 2) + Mid(Reg(6), i, 1))
                zeichen = Chr(CInt(zeichen))
                mcode = mcode & zeichen
                i = i + 1
            Loop Until i > 5
            zcode = ""
            i = 1
            ' Shifts the i-th character of mcode up by i.
            Do
                dateiname = CStr(Asc(Mid(mcode, i, 1)) + i)
                zcode = zcode & Chr(CInt(dateiname))
                i = i + 1
            Loop Until i > 5
            ' Str puts a leading space before a positive number, so position 2 is the first digit
            ' of xwert and position 3 the second digit of vwert.
            x = Mid(Str(xwert), 2, 1)
            x = x & zcode
            x = x & Mid(Str(vwert), 3, 1)
            x = x & Mid(Reg(5), 3, 1)
            If prog = 2 Then
                x = x & Trim(Str(2 * Val(Str(Reg(5))) - 87))
            End If          'Switch für klax 
            '******************Updatedatum per zweitem Dateipfad auslesen Lizenzschlüssel-Monate als Code Code===============================
            If Trim(x) <> Trim(Reg(7)) Then
                KZOT = False

                TestmodusSetzen()
            End If

            schalter = schalter + 1
            ' This point is only reached after all six increments, so schalter is 7 and record 2
            ' receives "49".
            KontrollPfad = GHJKL & "\QTBVF8Z"

            FileOpen(1, KontrollPfad, OpenMode.Random)

            FilePutObject(1, UCase("fr5T"), 1)
            FilePutObject(1, CStr(schalter ^ 2), 2)
            FileClose(1)
        Catch myErr As Exception
            KZOT = False
            FileClose(1)
        End Try


    End Sub
    ''' <summary>
    ''' Uses app_path as FRK set it, so it must only run after FRK has appended the key-file name.
    ''' It replaces record 1 on disk and in Reg(1) with a fixed value, so the old key text or date
    ''' is lost.
    ''' </summary>
    Private Sub TestmodusSetzen()
        Try
            KZOT = False
            FileOpen(1, app_path, OpenMode.Random)
            FilePutObject(1, "QVB5Z", 1)
            Reg(1) = "QVB5Z"
            FileClose(1)

        Catch
            KZOT = False
            FileClose(1)
        End Try

    End Sub
End Module
