' Saving copies each input into rows 1 to 58 of EG's column 2 through Eingabedaten and then writes
' EG as one file; opening loads a file into EG and reads the same rows back into the controls. The
' row number is the file format, so Eingabedaten and öffnen must keep each control on the same
' row. speichern writes straight to Dateiname when one is set and otherwise hands over to
' speichernunter's dialog. Dateiname is shared by all three routines and also feeds the window
' title.
Imports C1.Win.C1FlexGrid

' Save and open of the inputs, as the sister forms have them (BewGZeitrente .Z1R, Lebensversicherung
' .L6R): the inputs go to column 2 of the hidden grid EG, which is saved whole.
Partial Public Class BewGLeibrente
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs before every write so the file holds the current inputs; a new input needs one new row
    ''' here and a matching read in öffnen.
    ''' </summary>
    Private Sub Eingabedaten()

        Try
            EG.Item(1, 2) = combo1.SelectedIndex
            EG.Item(2, 2) = Gebdatum1.Text
            EG.Item(3, 2) = Namen.Value
            EG.Item(4, 2) = check1.Checked
            EG.Item(5, 2) = combo3.SelectedIndex
            EG.Item(6, 2) = Gebdatum2.Text
            EG.Item(7, 2) = Namen2.Value
            ' Row 8 is always written as 0, and öffnen never reads it back, so later rows keep
            ' their numbers.
            EG.Item(8, 2) = 0
            EG.Item(9, 2) = Anpassung.Value
            EG.Item(10, 2) = combo6.SelectedIndex
            EG.Item(11, 2) = Stichtag.Text
            EG.Item(12, 2) = Zins.Value
            EG.Item(13, 2) = combo5.SelectedIndex
            EG.Item(14, 2) = Datum1.Text
            EG.Item(15, 2) = combo2.SelectedIndex
            EG.Item(16, 2) = Betrag.Value
            EG.Item(17, 2) = check2.Checked
            EG.Item(18, 2) = check3.Checked
            EG.Item(19, 2) = check4.Checked
            EG.Item(20, 2) = Mindestdatum.Text
            EG.Item(21, 2) = Höchstdatum.Text
            EG.Item(22, 2) = Anzahl.Value
            EG.Item(23, 2) = Delta.Value
            EG.Item(24, 2) = Delta2.Value
            EG.Item(25, 2) = DynAnz.Value
            EG.Item(26, 2) = check7.Checked
            EG.Item(27, 2) = check6.Checked
            EG.Item(28, 2) = check5.Checked
            EG.Item(29, 2) = Maxsparrate.Value
            EG.Item(30, 2) = Minsparrate.Value
            EG.Item(31, 2) = Notiz.Text
            EG.Item(32, 2) = Combo10.SelectedIndex
            EG.Item(33, 2) = Anpassung2.Value
            EG.Item(34, 2) = combo6b.SelectedIndex
            EG.Item(35, 2) = check8.Checked
            EG.Item(36, 2) = combo1b.SelectedIndex
            EG.Item(37, 2) = ALa.Value
            EG.Item(38, 2) = check1b.Checked
            EG.Item(39, 2) = combo3b.SelectedIndex
            EG.Item(40, 2) = ALb.Value
            EG.Item(41, 2) = Anpassungb.Value
            EG.Item(42, 2) = Anpassung2b.Value
            EG.Item(43, 2) = combo6neu.SelectedIndex
            EG.Item(44, 2) = combo6bneu.SelectedIndex
            EG.Item(45, 2) = zinsb.Value
            EG.Item(46, 2) = combo5b.SelectedIndex
            EG.Item(47, 2) = Betragb.Value
            EG.Item(48, 2) = combo2b.SelectedIndex
            EG.Item(49, 2) = comboV.SelectedIndex
            EG.Item(50, 2) = check2b.Checked
            EG.Item(51, 2) = check3b.Checked
            EG.Item(52, 2) = MinJahre.Value
            EG.Item(53, 2) = MaxJahre.Value
            EG.Item(54, 2) = Notizb.Text
            EG.Item(55, 2) = Aufschubjahre.Value
            EG.Item(56, 2) = GebJahr.Value
            EG.Item(57, 2) = Bew_JAHR.Value
            EG.Item(58, 2) = combo11.SelectedIndex
        Catch ex As Exception
            ' The error only goes to the status text and is not raised again, so the calling save
            ' still writes EG with the rows that were filled before the failure.
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    Private Sub speichernunter()
        Try
            Eingabedaten()
            ' The filter is set on every call because the dialog component is shared with no other
            ' setup shown here.
            SaveFileDialog1.Filter = "(*.L1R)|*.L1R"
            If (SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK) Then
                ' The case file is written in Excel format despite the .L1R ending. It uses the
                ' system ANSI code page and stores the cells as displayed.
                EG.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.Excel, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                ' Once a save succeeds, later calls to speichern write to this file without a
                ' dialog, and the open dialog starts at the same name.
                Dateiname = SaveFileDialog1.FileName
                OpenFileDialog1.FileName = Dateiname
                Me.Text = toolname & Programmname & "     " & Dateiname
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub speichern()
        Try
            ' An empty Dateiname means no file belongs to the inputs yet, for example after a new
            ' case or a failed open.
            If Dateiname <> "" Then
                Eingabedaten()
                SaveFileDialog1.FileName = Dateiname
                ' Uses the same format, flags and encoding as speichernunter, so a file from
                ' either path opens the same way.
                EG.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.Excel, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            Else
                ' Clearing the name keeps the dialog from suggesting an older file.
                SaveFileDialog1.FileName = ""
                speichernunter()
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub öffnen()
        EG.Focus()
        Try
            Me.KeyPreview = True
            OpenFileDialog1.Filter = "(*.L1R)|*.L1R"
            Dim Dateityp As Object, vergleichname As String
            vergleichname = ".L1R"
            If (OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK) Then
                Dateityp = OpenFileDialog1.FileName
                ' Mid with start Len - 3 takes the last four characters, e.g. "C:\fall.L1R" has
                ' length 11, so it reads from position 8 and gives ".L1R". The dialog filter alone
                ' does not stop a typed name with another ending.
                Dateityp = Mid(Dateityp, Len(Dateityp) - 3, 4)
                ' UCase makes the check ignore case, so ".l1r" passes just as ".L1R" does.
                If UCase(Dateityp) <> vergleichname Then
                    TTs.Text = "Kein zulässiger Dateityp. Nur Dateien mit der Endung " & vergleichname & "sind zulässig."
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    Exit Sub
                End If
                TTs.BackColor = Color.Empty
                ' The whole file replaces EG, and the controls are then filled from column 2 of
                ' this grid.
                EG.LoadGrid(OpenFileDialog1.FileName, FileFormatEnum.Excel, FileFlags.AsDisplayed)
                ' Until every field is read, a save may overwrite neither the old nor the new file.
                Dateiname = ""
                ' SelectedIndex is restored through CByte, so a stored -1 or a value above 255
                ' raises an OverflowException. That exception ends the open in the outer Catch,
                ' with Dateiname still empty.
                combo1.SelectedIndex = CByte(EG.Item(1, 2))
                Gebdatum1.Value = EG.Item(2, 2)
                Namen.Value = EG.Item(3, 2)
                check1.Checked = EG.Item(4, 2)
                combo3.SelectedIndex = CByte(EG.Item(5, 2))
                Gebdatum2.Value = EG.Item(6, 2)
                Namen2.Value = EG.Item(7, 2)
                Anpassung.Value = EG.Item(9, 2)
                combo6.SelectedIndex = CByte(EG.Item(10, 2))
                Stichtag.Value = EG.Item(11, 2)
                Zins.Value = EG.Item(12, 2)
                Try
                    ' Only combo5 and its pair combo5b recover on their own: a cell that cannot be
                    ' set as an index gives index 2, and the open goes on.
                    combo5.SelectedIndex = CByte(EG.Item(13, 2))
                Catch ex As Exception
                    combo5.SelectedIndex = 2
                End Try
                Datum1.Value = EG.Item(14, 2)
                combo2.SelectedIndex = CByte(EG.Item(15, 2))
                Betrag.Value = EG.Item(16, 2)
                check2.Checked = EG.Item(17, 2)
                check3.Checked = EG.Item(18, 2)
                check4.Checked = EG.Item(19, 2)
                Mindestdatum.Value = EG.Item(20, 2)
                Höchstdatum.Value = EG.Item(21, 2)
                Anzahl.Value = EG.Item(22, 2)
                Delta.Value = EG.Item(23, 2)
                Delta2.Value = EG.Item(24, 2)
                DynAnz.Value = EG.Item(25, 2)
                check7.Checked = EG.Item(26, 2)
                check6.Checked = EG.Item(27, 2)
                check5.Checked = EG.Item(28, 2)
                Maxsparrate.Value = EG.Item(29, 2)
                Minsparrate.Value = EG.Item(30, 2)
                Notiz.Text = EG.Item(31, 2)
                Combo10.SelectedIndex = CByte(EG.Item(32, 2))
                Anpassung2.Value = EG.Item(33, 2)
                combo6b.SelectedIndex = CByte(EG.Item(34, 2))
                check8.Checked = EG.Item(35, 2)
                combo1b.SelectedIndex = CByte(EG.Item(36, 2))
                ALa.Value = EG.Item(37, 2)
                check1b.Checked = EG.Item(38, 2)
                combo3b.SelectedIndex = CByte(EG.Item(39, 2))
                ALb.Value = EG.Item(40, 2)
                Anpassungb.Value = EG.Item(41, 2)
                Anpassung2b.Value = EG.Item(42, 2)
                combo6neu.SelectedIndex = CByte(EG.Item(43, 2))
                combo6bneu.SelectedIndex = CByte(EG.Item(44, 2))
                zinsb.Value = EG.Item(45, 2)
                Try
                    combo5b.SelectedIndex = CByte(EG.Item(46, 2))
                Catch ex As Exception
                    combo5b.SelectedIndex = 2
                End Try
                Betragb.Value = EG.Item(47, 2)
                combo2b.SelectedIndex = CByte(EG.Item(48, 2))
                comboV.SelectedIndex = CByte(EG.Item(49, 2))
                check2b.Checked = EG.Item(50, 2)
                check3b.Checked = EG.Item(51, 2)
                MinJahre.Value = EG.Item(52, 2)
                MaxJahre.Value = EG.Item(53, 2)
                Notizb.Text = EG.Item(54, 2)
                Aufschubjahre.Value = EG.Item(55, 2)
                GebJahr.Value = EG.Item(56, 2)
                Bew_JAHR.Value = EG.Item(57, 2)
                combo11.SelectedIndex = CByte(EG.Item(58, 2))
                ' Runs only after every date and option has been read, so it sees the complete
                ' opened case.
                Monatsende_Überprüfen()
                ' Cleared after all assignments, so the case just opened counts as unchanged.
                datenänderung = False

                ' Dateiname is restored only here, after the last field was read without error.
                Dateiname = OpenFileDialog1.FileName
                Me.Text = toolname & Programmname & "     " & Dateiname
                TTs.Text = Dateiname
            End If
        Catch ex As Exception
            ' Any failure during loading or reading leaves Dateiname empty, so the next speichern
            ' asks for a file name instead of overwriting one.
            TTs.Text = "Fehler: " & ex.Message
        End Try
        Me.KeyPreview = True
    End Sub

End Class
