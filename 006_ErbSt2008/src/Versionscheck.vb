' Decides between full version and test mode by reading seven stored registration values into
' Reg(1)–Reg(7). These are checked against each other and against the current version Vers.
' Vollversion starts True, and each failed check sets it False and returns. Any exception, such as
' a missing file, also ends in False.
Imports System.IO


Module Versionscheck

    Dim i As Integer
    Dim VersUpdateende As Integer

    Public prompt As String
    Public reply
    Public Pfad As String
    Public Zwert
    Public dat1 As Date
    Public dat2 As Date
    Public dat4 As Date

    Dim app_path As String

    Dim fehlertext As String = "Fehler: Prüfen Sie bitte Ihre Eingaben."

    Public Sub Vollversionscheck()

        Dim RecordNum() As Integer
        Dim Dateipfad As String
        Dim CodeEingabeRechtVersi As String
        Dim benötigteStellen As String
        Dim CodeRechtEingabeNoStellen As String
        Dim Aufschlag As Integer
        Dim CodeEingabeVersi As String
        Dim CodeRechtEingabe As String
        Dim CodeRa As String
        Dim RaCode As String
        Dim Vergleich As String

        Try
            Vollversion = True
            Dateipfad = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "FennoLio")
            
            Dateipfad = Dateipfad & "\RTUGHI"
            ' Records 1 to 7 are read into Reg(1)–Reg(7) by record number. The file is closed
            ' right after, so the early Exit Sub paths below leave nothing open.
            FileOpen(1, Dateipfad, OpenMode.Random)
            FileGetObject(1, Reg(1), 1)
            FileGetObject(1, Reg(2), 2)
            FileGetObject(1, Reg(3), 3)
            FileGetObject(1, Reg(4), 4)
            FileGetObject(1, Reg(5), 5)
            FileGetObject(1, Reg(6), 6)
            FileGetObject(1, Reg(7), 7)

            ReDim RecordNum(0)
            RecordNum(0) = 1

            FileClose(RecordNum)

            ' Entitlement reaches past the stored version Reg(5): 10 versions beyond it below 212,
            ' otherwise 4. For example, Reg(5) 210 allows up to 220, which is below Vers 226 and
            ' switches to test mode, while Reg(5) 222 allows 226 and passes.
            If Val(Str(Reg(5))) < 212 Then
                Aufschlag = 10
            Else
                Aufschlag = 4
            End If

            'Code Eingabe Versicherungsnummer überprüfen 
            CodeEingabeVersi = 2 * (Len(Reg(1)) + 7)
            ' A number derived from the characters of Reg(1) must equal Reg(3); further down,
            ' Reg(4) is checked the same way against Reg(2).
            For i = 1 To Len(Reg(1))
                CodeEingabeVersi = CodeEingabeVersi + Asc(Mid(Reg(1), i, 1))
            Next i
            CodeEingabeVersi = CodeEingabeVersi - 27
            If CodeEingabeVersi < 10 Then
                CodeEingabeVersi = 10
            End If

            ' Short results are padded to four digits by multiplying, e.g. 57 becomes 5700; the
            ' second check pads to five digits.
            benötigteStellen = 4 - Len(CodeEingabeVersi)
            If benötigteStellen > 0 Then CodeEingabeVersi = CodeEingabeVersi * (10 ^ benötigteStellen)

            If Val(Str(Reg(3))) <> CodeEingabeVersi Then
                Vollversion = False
                Exit Sub
            End If

            'Code Eingabe Rechtsschutz überprüfen
            CodeEingabeRechtVersi = 3 * (Len(Reg(2)) + 89)
            For i = 1 To Len(Reg(2))
                CodeEingabeRechtVersi = CodeEingabeRechtVersi + (i * Asc(Mid(Reg(2), i, 1)))
            Next i
            CodeEingabeRechtVersi = CodeEingabeRechtVersi + 457
            If CodeEingabeRechtVersi < 100 Then
                CodeEingabeRechtVersi = 100
            End If

            benötigteStellen = 5 - Len(CodeEingabeRechtVersi)
            If benötigteStellen > 0 Then CodeEingabeRechtVersi = CodeEingabeRechtVersi * (10 ^ benötigteStellen)

            If Val(Str(Reg(4))) <> CodeEingabeRechtVersi Then
                Vollversion = False
                Exit Sub
            End If

            CodeRechtEingabeNoStellen = Len(Reg(3))
            benötigteStellen = 3 - Len(CodeRechtEingabeNoStellen)
            If benötigteStellen > 0 Then CodeRechtEingabeNoStellen = CodeRechtEingabeNoStellen * (10 ^ benötigteStellen)

            'Überprüfung der Version und Freischaltcode (Quasi Lizenzschlüssel)                                                    
            VersUpdateende = Val(Str(Reg(5))) + Aufschlag
            If VersUpdateende < Vers Then
                prompt = "Sie arbeiten mit der Version " & Str(Vers) & "  . Sie haben nur ein Nutzungsrecht bis zur Version " & Str(VersUpdateende) _
                & " .Daher ist eine Nutzung dieser neueren Version nicht mehr möglich. Das Programm wechselt in den Testmodus. Sie können aber eine aktuelle Version des Programms erwerben. Betätigen Sie dazu den Bestell-Button auf der Startbildschirmseite."

                reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")
                Vollversion = False
                Exit Sub
            End If

            Vergleich = ""
            For i = 1 To 5
                CodeRa = 66 + (i * 2) + Mid(Reg(6), i, 1)
                CodeRa = Chr(CodeRa)
                Vergleich = Vergleich + CodeRa
            Next i

            CodeRechtEingabe = ""
            For i = 1 To 5
                RaCode = Asc(Mid(Vergleich, i, 1)) + i
                CodeRechtEingabe = CodeRechtEingabe + Chr(RaCode)
            Next i

            'Prüfung der Freischaltzeichenfolge gegen die eingegeben Daten
            Vergleich = Mid(Str(CodeEingabeVersi), 2, 1)
            Vergleich = Vergleich & CodeRechtEingabe
            Vergleich = Vergleich & Mid(Str(CodeEingabeRechtVersi), 3, 1)
            Vergleich = Vergleich & Mid(Reg(5), 3, 1)
            ' The assembled string must match Reg(7) apart from surrounding spaces. No Exit Sub
            ' follows, since this is the last check.
            If Trim(Vergleich) <> Trim(Reg(7)) Then
                Vollversion = False
            End If

        Catch
            ' The file is closed here too, in case the failure happened while it was still open.
            Vollversion = False
            ReDim RecordNum(0)
            RecordNum(0) = 1

            FileClose(RecordNum)
        End Try

    End Sub

End Module
