' Saves, loads and resets the inputs of the pension withdrawal-duration form, and tracks unsaved
' edits through the shared flag datenänderung. Eingabedaten copies every input control into column
' 2 of grid EG, which is written as the .ZRE file in Excel format. The grids fgzins and fgV go to
' two companion text files whose names are built from the same path. öffnen reads the same EG rows
' back in the same order. Dateiname holds the current file, and an empty Dateiname makes speichern
' fall through to speichernunter. Before any close, new or open, Änderungscheck or the closing
' handler asks the user to save when datenänderung is set.
Imports C1.Win.C1FlexGrid, System, System.IO

Partial Public Class Rente_Entnahmedauer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when a tracked combo box loses focus. Its current index is compared with comboindexalt,
    ''' and only a real difference marks the data as changed.
    ''' </summary>
    Private Sub combo_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo1.Leave, Combo4.Leave
        Try
            tk = sender
            If tk.SelectedIndex <> comboindexalt Then
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Records the checkbox state when it gains focus, so that checkbox_leave can tell a real
    ''' toggle from a visit that changed nothing.
    ''' </summary>
    Private Sub checkbox_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles check1.GotFocus, check2.GotFocus, check3.GotFocus, check4.GotFocus, check5.GotFocus, check6.GotFocus
        Try
            tc = sender
            checkindexalt = tc.Checked
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Marks the data as changed and calls Ausblenden only when the state differs from the one
    ''' stored at GotFocus. For example, a box that was checked, unchecked and then checked again
    ''' before leaving does not count as an edit.
    ''' </summary>
    Private Sub checkbox_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles check1.Leave, check2.Leave, check3.Leave, check4.Leave, check5.Leave, check6.Leave
        Try
            tc = sender
            If tc.Checked <> checkindexalt Then
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub tabA_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabA.Click

        Try
            ' KeyPreview is switched back on first, so only tab 3, the tab whose icon follows
            ' Notiz, ends up without it. There, keys reach the focused control without the form
            ' seeing them first.
            Me.KeyPreview = True
            If Me.TabA.SelectedIndex = 1 Then
                ' Collapses the selection to the top-left cell when the grid's tab is opened.
                Me.fgzins.Select(0, 0, 0, 0)
                Exit Sub
            ElseIf Me.TabA.SelectedIndex = 2 Then
                Me.fgV.Select(0, 0, 0, 0)
                Exit Sub
            ElseIf Me.TabA.SelectedIndex = 3 Then
                Me.KeyPreview = False
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub

    Private Sub tabA_change(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabA.Deselected
        ' Clears any message and any error colour (such as the one set by öffnen for a wrong file
        ' type) when the user leaves a tab.
        TTs.Text = ""
        TTs.BackColor = System.Drawing.Color.Empty
    End Sub

    Private Sub Form1_formclosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Moving focus to the toolbar fires Leave on the control being edited, so a last
            ' change is flagged in datenänderung before the flag is checked.
            ToolStrip1.Focus()
            If datenänderung Then
                Dim result As Object
                result = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & vbCr & _
                                "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & vbCr & vbCr & _
                                "Möchten Sie nun speichern ?", MsgBoxStyle.YesNoCancel, "Speichern")
                If result = MsgBoxResult.Cancel Then
                    ' Cancel keeps the form open with all inputs intact.
                    e.Cancel = True
                ElseIf result = MsgBoxResult.No Then
                    datenänderung = False
                    ' The flag is cleared before Me.Close, so the closing handler runs again and
                    ' closes without asking a second time.
                    Me.Close()
                ElseIf result = MsgBoxResult.Yes Then
                    speichern()
                    ' When the save did not succeed (datok false, or a cancelled Save As left no
                    ' Dateiname), closing is cancelled and the inputs stay on screen.
                    If datok = False Or Dateiname = "" Then
                        e.Cancel = True
                        Exit Sub
                    End If
                    datenänderung = False
                    Me.Close()
                End If
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Works like the closing prompt but offers only Yes and No. Callers read datenänderung
    ''' afterwards: it stays True only when a requested save failed or was cancelled, and the caller
    ''' then aborts.
    ''' </summary>
    Private Sub Änderungscheck()
        Try
            ToolStrip1.Focus()
            If datenänderung Then
                Dim result As Object
                result = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & vbCr & _
                                "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & vbCr & vbCr & _
                                "Möchten Sie nun speichern ?", MsgBoxStyle.YesNo, "Speichern")
                If result = MsgBoxResult.No Then
                    datenänderung = False
                    Exit Sub
                ElseIf result = MsgBoxResult.Yes Then
                    speichern()
                    If datok = False Or Dateiname = "" Then
                        Exit Sub
                    Else
                        datenänderung = False
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

    Private Sub speichernunter()
        Try
            ' The inputs are copied into EG before the dialog opens, so the grid already holds
            ' current values when it is written.
            Eingabedaten()
            SaveFileDialog1.Filter = "(*.ZRE)|*.ZRE"
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                EG.SaveGrid(SaveFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.Excel, C1.Win.C1FlexGrid.FileFlags.AsDisplayed)

                ' Dateiname is set only after the user confirms the dialog. A cancelled dialog
                ' leaves it unchanged and sets abbruch instead.
                Dateiname = SaveFileDialog1.FileName
                Me.Text = "Entnahmedauer einer Zeitrente" & Programmname & "     " & Dateiname
                TTs.Text = Dateiname
                datenänderung = False
                abbruch = False

                Dim pfad As String, datei As String, neuerdateiname As String
                pfad = Path.GetDirectoryName(SaveFileDialog1.FileName)
                neuerdateiname = Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName)
                ' The companion files sit next to the main file, take its base name and have no
                ' extension. For example, C:\Daten\Plan.ZRE gives C:\Daten\Ratenkredit_ZinsRE_Plan
                ' and C:\Daten\Ratenkredit_fgVRE_Plan.
                datei = pfad & "\" & "Ratenkredit_ZinsRE_" & neuerdateiname
                neuerdateiname = pfad & "\" & "Ratenkredit_fgVRE_" & neuerdateiname

                fgzins.SaveGrid(datei, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
                fgV.SaveGrid(neuerdateiname, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)

            Else
                abbruch = True
            End If
        Catch x As Exception
            TTs.Text = "Fehler: " & x.Message

        End Try
    End Sub

    Private Sub speichern()
        Try
            ' datok starts as True and is set to False only by the Catch block, so callers can
            ' tell whether the save raised an error.
            datok = True
            ' With no current file, the dialog name is cleared and the work passes to
            ' speichernunter, which asks for a name.
            If Dateiname = "" Then SaveFileDialog1.FileName = "" : speichernunter() : Exit Sub
            Eingabedaten()
            SaveFileDialog1.FileName = Dateiname
            ' Overwrites the current file without asking.
            Me.EG.SaveGrid(SaveFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.Excel, C1.Win.C1FlexGrid.FileFlags.AsDisplayed)
            datenänderung = False
            Dim pfad As String, datei As String, neuerdateiname As String
            pfad = Path.GetDirectoryName(SaveFileDialog1.FileName)
            neuerdateiname = Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName)
            datei = pfad & "\" & "Ratenkredit_ZinsRE_" & neuerdateiname
            neuerdateiname = pfad & "\" & "Ratenkredit_fgVRE_" & neuerdateiname

            fgzins.SaveGrid(datei, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed)
            fgV.SaveGrid(neuerdateiname, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)

        Catch x As Exception
            datok = False
            TTs.Text = "Fehler: " & x.Message
        End Try

    End Sub

    ''' <summary>
    ''' Each input has a fixed row in column 2 of EG, rows 1 to 21 plus row 30 for the note. öffnen
    ''' reads these rows back in the same order, so a change to one row number must be made in both
    ''' methods.
    ''' </summary>
    Private Sub Eingabedaten()
        Try
            EG.Item(1, 2) = Anfvermögen.Value
            EG.Item(2, 2) = Anfdatum.Text
            EG.Item(3, 2) = ratdatum1.Text
            ' Check states and combo indices are stored as values. öffnen converts the combo
            ' indices back with CByte, which fits only indices 0 to 255.
            EG.Item(4, 2) = check1.Checked
            EG.Item(5, 2) = Betrag.Value
            EG.Item(6, 2) = combo1.SelectedIndex
            EG.Item(7, 2) = check2.Checked
            EG.Item(8, 2) = Anzahl.Value
            EG.Item(9, 2) = Delta.Value
            EG.Item(10, 2) = Delta2.Value
            EG.Item(11, 2) = DynAnz.Value
            EG.Item(12, 2) = Maxsparrate.Value
            EG.Item(13, 2) = Minsparrate.Value
            EG.Item(14, 2) = check3.Checked
            EG.Item(15, 2) = check4.Checked
            EG.Item(16, 2) = check5.Checked
            EG.Item(17, 2) = Zins.Value
            EG.Item(18, 2) = combo7.SelectedIndex
            EG.Item(19, 2) = Combo4.SelectedIndex
            EG.Item(20, 2) = Endvermögen.Value
            EG.Item(21, 2) = check6.Checked
            EG.Item(30, 2) = Notiz.Value
        Catch x As Exception
            TTs.Text = "Fehler: " & x.Message
        End Try
    End Sub

    Private Sub öffnen()
        Try
            Me.KeyPreview = True
            OpenFileDialog1.Filter = "(*.ZRE)|*.ZRE"
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim endung
                endung = OpenFileDialog1.FileName
                ' Takes the last four characters of the path. For example, a 13-character path
                ' ending in plan.zre gives Mid from position 10, which is ".zre" and becomes
                ' ".ZRE" after UCase.
                endung = Mid(endung, Len(endung) - 3, 4)
                If UCase(endung) <> ".ZRE" Then
                    TTs.Text = "Kein zulässiger Dateityp. Nur Dateien mit der Endung .ZRE sind zulässig."
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    Exit Sub
                Else
                    TTs.BackColor = Color.Empty
                End If

                Me.EG.LoadGrid(OpenFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.Excel, C1.Win.C1FlexGrid.FileFlags.AsDisplayed)
                ' Until every field is read, a save may overwrite neither the old nor the new file.
                Dateiname = ""
                TabA.SelectedIndex = 0
                Anfvermögen.Value = EG.Item(1, 2)
                Anfdatum.Text = EG.Item(2, 2)
                ratdatum1.Text = EG.Item(3, 2)
                check1.Checked = EG.Item(4, 2)
                Betrag.Value = EG.Item(5, 2)
                combo1.SelectedIndex = CByte(EG.Item(6, 2))
                check2.Checked = EG.Item(7, 2)

                ' checker2 runs right after check2 is restored and before the later fields are
                ' read, the same order that leeren uses.
                checker2()
                Anzahl.Value = EG.Item(8, 2)
                Delta.Value = EG.Item(9, 2)
                Delta2.Value = EG.Item(10, 2)
                DynAnz.Value = EG.Item(11, 2)
                Maxsparrate.Value = EG.Item(12, 2)
                Minsparrate.Value = EG.Item(13, 2)
                check3.Checked = EG.Item(14, 2)
                check4.Checked = EG.Item(15, 2)
                check5.Checked = EG.Item(16, 2)
                Zins.Value = EG.Item(17, 2)
                combo7.SelectedIndex = CByte(EG.Item(18, 2))
                Combo4.SelectedIndex = CByte(EG.Item(19, 2))
                Endvermögen.Value = EG.Item(20, 2)
                check6.Checked = EG.Item(21, 2)
                Notiz.Value = EG.Item(30, 2)
                ' The flag is cleared after all fields are set, because setting the controls may
                ' mark the data as changed.
                datenänderung = False

                Dateiname = OpenFileDialog1.FileName
                Me.Text = "Entnahmedauer einer Zeitrente" & Programmname & "     " & Dateiname
                TTs.Text = Dateiname

                Dim pfad As String, datei As String, dateiVarianten As String, neuerdateiname As String
                pfad = Path.GetDirectoryName(OpenFileDialog1.FileName)
                neuerdateiname = Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)
                datei = pfad & "\" & "Ratenkredit_ZinsRE_" & neuerdateiname
                dateiVarianten = pfad & "\" & "Ratenkredit_fgVRE_" & neuerdateiname

                ' The companion files are found through the same naming rule that the save
                ' routines use. If either file is missing, the exception skips the tab icons and
                ' Monatsletzter.
                fgzins.LoadGrid(datei, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
                fgV.LoadGrid(dateiVarianten, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)

                ' Icon 0 marks a tab that holds content, and -1 removes the icon. The rate grid
                ' and the variants grid are checked through cell (1,1), and the note tab through
                ' Notiz.
                If fgzins(1, 1) <> "" Then TabA.TabPages(1).ImageIndex = 0 Else TabA.TabPages(1).ImageIndex = -1
                If Notiz.Text <> "" Then TabA.TabPages(3).ImageIndex = 0 Else TabA.TabPages(3).ImageIndex = -1
                If Len(fgV(1, 1)) > 0 Then TabA.TabPages(2).ImageIndex = 0 Else TabA.TabPages(2).ImageIndex = -1

                Monatsletzter()
            End If
        Catch x As Exception
            TTs.Text = "Fehler: " & x.Message
        End Try
        ' Runs whether or not loading failed, so KeyPreview is always back on afterwards.
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' Returns the form to the state of a new, unsaved calculation. Dateiname is cleared, so the
    ''' next save asks for a name.
    ''' </summary>
    Private Sub leeren()
        Try
            Me.EG.Focus()
            Me.TabA.SelectedIndex = 0
            Ausblenden()
            Me.Text = "Entnahmedauer einer Zeitrente" & Programmname
            datenänderung = False
            Dateiname = ""
            Anfvermögen.Value = 0
            Anfdatum.Value = Today
            ratdatum1.Value = Today
            check1.Checked = False
            Betrag.Value = 0
            combo1.SelectedIndex = 0
            check2.Checked = False
            checker2()
            ' Default values for a new calculation: 12 for Anzahl, 5.5 for Zins and index 3 for
            ' Combo6.
            Anzahl.Value = 12
            Delta.Value = 0
            Delta2.Value = 0
            DynAnz.Value = 0
            Maxsparrate.Value = 0
            Minsparrate.Value = 0
            check3.Checked = False
            check4.Checked = False
            check5.Checked = False
            check6.Checked = False
            Zins.Value = 5.5
            combo7.SelectedIndex = 0
            Combo4.SelectedIndex = 0
            Endvermögen.Value = 0
            Notiz.Value = ""
            Me.Combo6.SelectedIndex = 3
            ' Only the data cells are emptied. Row 0 and column 0 are left as they are.
            For i = 1 To Me.fgzins.Rows.Count - 1
                For j = 1 To Me.fgzins.Cols.Count - 1
                    Me.fgzins(i, j) = ""
                Next
            Next

            Try
                ' Reloads fgV from dateiVerwaltung_Steuern. Any error is ignored so that the reset
                ' still completes.
                Me.fgV.LoadGrid(dateiVerwaltung_Steuern, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
            Catch
            End Try

            TabA.TabPages(1).ImageIndex = -1 : TabA.TabPages(2).ImageIndex = -1 : TabA.TabPages(3).ImageIndex = -1

            check1.Visible = False
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click
        ' Focusing EG first fires Leave on the active input, so its last edit is flagged before
        ' speichern clears the flag.
        EG.Focus()
        speichern()
    End Sub

    Private Sub SpeichernUnterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        ' Runs a plain save, which asks for a file name only when Dateiname is empty.
        speichern()
    End Sub

    Private Sub SpeichernUnterToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem1.Click
        speichernunter()
    End Sub

    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        Änderungscheck()
        ' Change is still set only if the user chose to save and the save failed or was cancelled,
        ' so the open is skipped and the edits are kept.
        If datenänderung = True Then Exit Sub
        öffnen()
        Ausblenden()
    End Sub

    Private Sub ToolStripButtonNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonNeu.Click
        Änderungscheck()
        ' Same guard as opening: the form is not cleared while a requested save has not succeeded.
        If datenänderung = True Then Exit Sub
        leeren()
    End Sub

End Class
