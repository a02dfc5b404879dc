''' <summary>
''' Decides whether the program runs as a full version or in test mode, and stores the answer in
''' Vollversion. It reads seven records from the random-access file RTUGHI under the user's
''' application data folder (subfolder FennoLio). From records 1 and 2 it recomputes two checksums
''' and compares them with records 3 and 4. It then checks the licensed version range, and finally
''' compares a composite string with record 7. Vollversion starts as True, and each failing step
''' sets it to False and leaves. Any exception also ends in test mode and shows fehlertext in
''' Form1's status field.
''' </summary>
Module Versionscheck

    Private fehlertext As String = "Fehler: Prüfen Sie bitte Ihre Eingaben."

    '------------------------------------------------------------------
    '                      Version Vollversion testen
    '-------------------------------------------------------------------

    Public Sub Vollversionscheck()

        ' These are declared String but hold numbers; the arithmetic below relies on Visual
        ' Basic's implicit conversion between strings and numbers.
        Dim keyed As String
        Dim keyfirst As String
        Dim keyid1 As String
        Dim keyid As String
        Dim length As String
        Dim lenDiff As String
        Dim strfirst As String
        Dim strid As String
        Dim keyidx As String
        Dim app_path As String
        Dim DelVers As Integer
        Try
            Vollversion = True

            app_path = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "FennoLio")

            app_path = app_path + "\RTUGHI"
            ' Uses the fixed file number 1, which the Catch also closes if reading fails.
            FileOpen(1, (app_path), OpenMode.Random)
            FileGet(1, Reg(1), 1)
            FileGet(1, Reg(2), 2)
            FileGet(1, Reg(3), 3)
            FileGet(1, Reg(4), 4)
            FileGet(1, Reg(5), 5)
            FileGet(1, Reg(6), 6)
            FileGet(1, Reg(7), 7)

            FileClose(1)

            ' Record 5 holds the licensed version, and the update window depends on it: a value of
            ' 200 gives 10 and an end of 210, while 212 gives 4 and an end of 216.
            If Val(Str(Reg(5))) < 212 Then
                DelVers = 10
            Else
                DelVers = 4
            End If

            ' The first checksum starts at 2*(length+7), adds the character codes of record 1 and
            ' subtracts 27. It is raised to at least 10 and then padded to four digits; for
            ' example, 85 has two missing digits and becomes 8500.
            keyed = 2 * (Len(Reg(1)) + 7)
            For i = 1 To Len(Reg(1))
                keyed = keyed + Asc(Mid(Reg(1), i, 1))
            Next i
            keyed = keyed - 27
            If keyed < 10 Then
                keyed = 10
            End If
            lenDiff = 4 - Len(keyed)
            If lenDiff > 0 Then
                keyed = keyed * 10 ^ lenDiff
            End If
            If Val(Str(Reg(3))) <> keyed Then
                Vollversion = False
                Exit Sub
            End If

            ' The second checksum weights each character code by its position, adds 457, is raised
            ' to at least 100 and is padded to five digits before being compared with record 4.
            keyid1 = 3 * (Len(Reg(2)) + 89)
            For i = 1 To Len(Reg(2))
                keyid1 = keyid1 + i * Asc(Mid(Reg(2), i, 1))
            Next i
            keyid1 = keyid1 + 457
            If keyid1 < 100 Then
                keyid1 = 100
            End If
            lenDiff = 5 - Len(keyid1)
            If lenDiff > 0 Then
                keyid1 = keyid1 * 10 ^ lenDiff
            End If
            If Val(Str(Reg(4))) <> keyid1 Then
                Vollversion = False
                Exit Sub
            End If

            length = Len(Reg(3))
            lenDiff = 3 - Len(length)
            If lenDiff > 0 Then
                length = length * 10 ^ lenDiff
            End If


            VersUpdateende = (Val(Str(Reg(5))) + DelVers)

            ' If the current version Vers is newer than the licensed end, the user is told so and
            ' the program drops to test mode.
            If VersUpdateende < Vers Then

                prompt = "Sie arbeiten mit der Version " + Str(Vers) + "  . Sie haben nur ein Nutzungsrecht bis zur Version " + Str(VersUpdateende) + " .Daher ist eine Nutzung dieser neueren Version nicht mehr möglich. Das Programm wechselt in den Testmodus. Sie können aber eine aktuelle Version des Programms erwerben. Betätigen Sie dazu den Bestell-Button auf der Startbildschirmseite."
                reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")
                Vollversion = False
                Exit Sub
            Else

                ' Each of the first five characters of record 6 must be a digit; the digit is
                ' added to 66+2*i and turned into a character. A non-digit throws, which ends in
                ' the Catch.
                strfirst = ""
                For i = 1 To 5
                    keyfirst = 66 + i * 2 + Mid(Reg(6), i, 1)
                    keyfirst = Chr(keyfirst)
                    strfirst = strfirst + keyfirst
                Next i


                ' Shifts each of those five characters up by its position.
                strid = ""
                For i = 1 To 5
                    keyidx = Asc(Mid(strfirst, i, 1)) + i
                    strid = strid + Chr(keyidx)
                Next i

                ' The expected key joins one character of each checksum's Str form with the five
                ' built characters and the third character of record 5. It must equal record 7
                ' once spaces are trimmed.
                keyid = Mid(Str(keyed), 2, 1)
                keyid = keyid + strid
                keyid = keyid + Mid(Str(keyid1), 3, 1)
                keyid = keyid + Mid(Reg(5), 3, 1)

                If Trim(keyid) <> Trim(Reg(7)) Then
                    Vollversion = False
                    Exit Sub
                End If
            End If
        Catch
            Vollversion = False
            FileClose(1)
            Form1.sst.Text = fehlertext
        End Try

    End Sub
    ''' <summary>
    ''' prompt and reply hold the text and the result of the version message box.
    ''' </summary>
    Public prompt As String
    Public reply As Object
    Public Pfad As String
    Public Zwert As Object
    Private i As Integer
    Private VersUpdateende As Integer
    Private app_path As String

    Public dat1 As New System.DateTime
    Public dat2 As New System.DateTime
    Public dat4 As New System.DateTime
End Module
