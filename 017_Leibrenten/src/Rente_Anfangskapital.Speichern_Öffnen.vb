Imports System.IO
Imports System.Math

Partial Public Class Rente_Anfangskapital
    Inherits System.Windows.Forms.Form

#Region "Eventroutinen"
    ''' <summary>
    ''' Handles only the three date fields. It compares against wertalt, which TextBox_gotfocus
    ''' stored when the same field gained focus, so a field that was entered and left unchanged does
    ''' not mark the data as modified.
    ''' </summary>
    Private Sub TextBox_lostfocus_Datum(ByVal sender As Object, ByVal e As System.EventArgs) Handles Anfdatum.Leave, ratdatum1.Leave, Enddatum.Leave
        Try
            tb = sender
            If wertalt <> tb.Text Then
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Remembers the text on entry so the matching Leave handler can detect a real change. tb and
    ''' wertalt are shared, so they always refer to the control that most recently gained focus.
    ''' </summary>
    Private Sub TextBox_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Zins.GotFocus, Betrag.GotFocus, Maxsparrate.GotFocus, Minsparrate.GotFocus, DynAnz.GotFocus, Delta2.GotFocus, Anzahl.GotFocus, Delta.GotFocus, Enddatum.GotFocus, Endvermögen.GotFocus, ratdatum1.GotFocus, Anfdatum.GotFocus, Notiz.GotFocus
        tb = sender
        wertalt = tb.Text
    End Sub
    ''' <summary>
    ''' Stores the selected index on entry; combo_leave treats only a different index on leave as a
    ''' change.
    ''' </summary>
    Private Sub combo_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo1.GotFocus, Combo4.GotFocus
        tk = sender
        comboindexalt = tk.SelectedIndex
    End Sub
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
    ''' Stores the check state on entry so that checkbox_leave can tell whether it was toggled while
    ''' the box had focus.
    ''' </summary>
    Private Sub checkbox_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles check3.GotFocus, check4.GotFocus, check5.GotFocus, check1.GotFocus, check6.GotFocus, check2.GotFocus
        Try
            tc = sender
            checkindexalt = tc.Checked
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    Private Sub checkbox_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles check3.Leave, check4.Leave, check5.Leave, check1.Leave, check6.Leave, check2.Leave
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
    ''' <summary>
    ''' Key preview stays on for tabs 0 to 2 and is switched off only on tab 3, whose tab icon
    ''' öffnen ties to the note field Notiz. Tabs 1 and 2 also put the cursor on the grid's top-left
    ''' cell.
    ''' </summary>
    Private Sub tabA_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabA.Click
        Try
            KeyPreview = True
            If TabA.SelectedIndex = 1 Then
                fgzins.Select(0, 0, 0, 0)
            ElseIf TabA.SelectedIndex = 2 Then
                fgV.Select(0, 0, 0, 0)
            ElseIf TabA.SelectedIndex = 3 Then
                KeyPreview = False
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Clears any status message or error colour left by the page that is being left.
    ''' </summary>
    Private Sub tabA_change(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabA.Deselected
        TTs.Text = ""
        TTs.BackColor = Nothing
    End Sub
#End Region
#Region "Speichern, Öffnen, Neu"
    ''' <summary>
    ''' On No, and on Yes after a successful save, datenänderung is cleared before Close is called
    ''' again. The nested FormClosing then passes without a second prompt.
    ''' </summary>
    Private Sub Form1_formclosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Antwort As Object
        Try
            ' Moving focus raises Leave on the control being edited, so a pending edit sets
            ' datenänderung before the flag is checked.
            ToolStrip1.Focus()
            If datenänderung = True Then
                Antwort = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & Chr(13) &
                                 "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & Chr(13) & Chr(13) & "Möchten Sie nun speichern ?", vbYesNoCancel, "Speichern")
                If Antwort = vbCancel Then
                    e.Cancel = True
                ElseIf Antwort = vbNo Then
                    datenänderung = False
                    Me.Close()
                ElseIf Antwort = vbYes Then
                    speichern()
                    ' Either the save threw, which makes speichern set datok to False, or the Save
                    ' As dialog was cancelled and left Dateiname empty. In both cases the form
                    ' stays open with the flag still set.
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
    ''' Offers only Yes and No. Callers read datenänderung afterwards: it is cleared after No or
    ''' after a successful save, and it stays True when the save failed or was cancelled, which
    ''' tells the caller to stop.
    ''' </summary>
    Private Sub Änderungscheck()
        Dim Antwort As Object
        Try
            ToolStrip1.Focus()
            If datenänderung = True Then
                Antwort = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." &
                                      Chr(13) & "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & Chr(13) & Chr(13) & "Möchten Sie nun speichern ?", vbYesNo, "Speichern")
                If Antwort = vbNo Then
                    datenänderung = False
                    Exit Sub
                ElseIf Antwort = vbYes Then
                    speichern()
                    If datok = False Or Dateiname = "" Then
                        Exit Sub
                    End If
                    datenänderung = False
                End If
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Always shows the dialog. On cancel it sets abbruch and changes nothing else. On OK the
    ''' chosen file becomes the current Dateiname and the window title.
    ''' </summary>
    Private Sub speichernunter()
        Dim Dateiname2 As String
        Dim Dateiname3 As String
        Dim Pfad As String
        Dim Datei As String
        Try
            Eingabedaten()
            SaveFileDialog1.Filter = "(*.ZRA)|*.ZRA"
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                EG.SaveGrid(SaveFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.CustomBinary, C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells)
                Dateiname = SaveFileDialog1.FileName
                Me.Text = "Anfangskapital einer Zeitrente" & " " & Programmname & "     " & Dateiname
                TTs.Text = Dateiname
                datenänderung = False
                abbruch = False
                ' The companion files share the folder and base name of the .ZRA file without its
                ' extension. For example, C:\d\Plan.ZRA gives C:\d\Ratenkredit_ZinsRB_Plan and
                ' C:\d\Ratenkredit_fgVRB_Plan, and öffnen rebuilds the same names.
                Pfad = Path.GetDirectoryName(SaveFileDialog1.FileName)
                Datei = Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName)
                Dateiname2 = Pfad & "\Ratenkredit_ZinsRB_" & Datei
                Dateiname3 = Pfad & "\Ratenkredit_fgVRB_" & Datei
                fgzins.SaveGrid(Dateiname2, C1.Win.C1FlexGrid.FileFormatEnum.TextCustom, C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells, System.Text.Encoding.Default)
                fgV.SaveGrid(Dateiname3, C1.Win.C1FlexGrid.FileFormatEnum.TextCustom, C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells, System.Text.Encoding.Default)
            Else
                abbruch = True
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Writes silently to the current file when there is one; otherwise it falls through to the
    ''' Save As dialog. datok starts as True, and only this method's own catch sets it to False.
    ''' </summary>
    Private Sub speichern()

        Dim Dateiname2 As String
        Dim Dateiname3 As String
        Dim Pfad As String
        Dim Datei As String
        Try
            datok = True
            If Dateiname <> "" Then
                Eingabedaten()
                ' The dialog's FileName is reused as the target path so that the path handling
                ' below matches speichernunter.
                SaveFileDialog1.FileName = Dateiname
                EG.SaveGrid(SaveFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.CustomBinary, C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells)
                datenänderung = False
                Pfad = Path.GetDirectoryName(SaveFileDialog1.FileName)
                Datei = Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName)
                Dateiname2 = Pfad & "\Ratenkredit_ZinsRB_" & Datei
                Dateiname3 = Pfad & "\Ratenkredit_fgVRB_" & Datei
                fgzins.SaveGrid(Dateiname2, C1.Win.C1FlexGrid.FileFormatEnum.TextCustom, C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells)
                fgV.SaveGrid(Dateiname3, C1.Win.C1FlexGrid.FileFormatEnum.TextCustom, C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells, System.Text.Encoding.Default)
            Else
                ' Clears the previous name so the Save As dialog does not suggest a stale file.
                SaveFileDialog1.FileName = ""
                speichernunter()
            End If
        Catch ex As Exception
            datok = False
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Fixes the file layout: each input has its own row in column 2 of EG (rows 1 to 21, then 30).
    ''' öffnen reads the rows back with the same numbers, so a new field needs a new row in both
    ''' methods.
    ''' </summary>
    Private Sub Eingabedaten()
        Try
            '**************** Eingabedaten ******************
            EG.Item(1, 2) = Endvermögen.Value
            EG.Item(2, 2) = Anfdatum.Text
            EG.Item(3, 2) = ratdatum1.Text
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
            EG.Item(20, 2) = Enddatum.Text
            EG.Item(21, 2) = check6.Checked
            EG.Item(30, 2) = Notiz.Value

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Loads EG first, then copies each row back into its control in the same order that
    ''' Eingabedaten wrote them, and then loads the two companion grids. If a companion file is
    ''' missing, the catch shows the error, and the tab icons and Monatsletzter are skipped,
    ''' although Dateiname already names the opened file.
    ''' </summary>
    Private Sub öffnen()
        Dim a As Object
        Dim Dateiname2, Dateiname3 As String
        Dim Pfad As String
        Dim Datei As String
        Try
            KeyPreview = True
            OpenFileDialog1.Filter = "(*.ZRA)|*.ZRA"
            ' The dialog filter does not stop a typed name with another extension, so the last
            ' four characters are checked again. For example, "C:\a\b.zra" gives ".zra", which
            ' UCase turns into ".ZRA" and accepts.
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                '**************Prüfung auf richtige .ZRA - Datei ********************
                a = OpenFileDialog1.FileName
                a = Mid(a, Len(a) - 3, 4)        ' Die letzten 4 Zeichen werden für die Prüfung benötigt
                If UCase(a) <> ".ZRA" Then         ' Der Dateityp ist falsch
                    TTs.Text = "Kein zulässiger Dateityp. Nur Dateien mit der Endung .ZRA sind zulässig."
                    TTs.BackColor = Color.FromArgb(255, 160, 122)       'LightSalmon   Farbe festgelegt
                    Exit Sub
                Else
                    TTs.BackColor = Nothing
                    EG.LoadGrid(OpenFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.CustomBinary, C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells)
                    ' Until every field is read, a save may overwrite neither the old nor the new file.
                    Dateiname = ""
                    TabA.SelectedIndex = 0
                End If
                Endvermögen.Value = EG.Item(1, 2)
                Anfdatum.Text = EG.Item(2, 2)
                ratdatum1.Text = EG.Item(3, 2)
                check1.Checked = EG.Item(4, 2)
                Betrag.Value = EG.Item(5, 2)
                ' CByte turns the stored cell value back into a number before it is used as the
                ' list index.
                combo1.SelectedIndex = CByte(EG.Item(6, 2))
                check2.Checked = EG.Item(7, 2)
                ' Runs right after check2 is restored and before the remaining fields are set, the
                ' same order that leeren uses.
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
                Enddatum.Text = EG.Item(20, 2)
                check6.Checked = EG.Item(21, 2)
                Notiz.Value = EG.Item(30, 2)
                ' Filling the controls counts as the saved state, so the file that was just loaded
                ' is not reported as modified.
                datenänderung = False

                Dateiname = OpenFileDialog1.FileName
                Me.Text = "Anfangskapital einer Zeitrente" & " " & Programmname & "     " & Dateiname
                TTs.Text = Dateiname
                Pfad = Path.GetDirectoryName(OpenFileDialog1.FileName)
                Datei = Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)
                Dateiname2 = Pfad & "\Ratenkredit_ZinsRB_" & Datei
                Dateiname3 = Pfad & "\Ratenkredit_fgVRB_" & Datei
                fgzins.LoadGrid(Dateiname2, C1.Win.C1FlexGrid.FileFormatEnum.TextCustom, C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells, System.Text.Encoding.Default)
                fgV.LoadGrid(Dateiname3, C1.Win.C1FlexGrid.FileFormatEnum.TextCustom, C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells, System.Text.Encoding.Default)
                ' Image 0 marks a tab whose page holds data, and -1 removes the mark. Each page's
                ' state is judged by its first data cell (row 1, column 1).
                If fgzins.Item(1, 1) <> "" Then
                    TabA.TabPages(1).ImageIndex = 0
                Else
                    TabA.TabPages(1).ImageIndex = -1
                End If
                If Notiz.Text <> "" Then
                    TabA.TabPages(3).ImageIndex = 0
                Else
                    TabA.TabPages(3).ImageIndex = -1
                End If
                If Len(fgV.Item(1, 1)) > 0 Then
                    TabA.TabPages(2).ImageIndex = 0
                Else
                    TabA.TabPages(2).ImageIndex = -1
                End If

                Monatsletzter()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
        ' Runs outside the Try, so key preview is restored after a cancel, a wrong file type or an
        ' error.
        KeyPreview = True
    End Sub
    ''' <summary>
    ''' Resets every input to its start value and forgets the current file. Focus moves to EG first,
    ''' so a Leave handler that sets datenänderung runs before the flag is cleared below.
    ''' </summary>
    Private Sub leeren()
        Try
            EG.Focus()
            TabA.SelectedIndex = 0
            Ausblenden()
            Me.Text = "Anfangskapital einer Zeitrente" & " " & Programmname
            datenänderung = False
            Dateiname = ""
            Endvermögen.Value = 0
            Anfdatum.Value = Today
            ratdatum1.Value = Today
            check1.Checked = False
            Betrag.Value = 0
            combo1.SelectedIndex = 0
            check2.Checked = False
            checker2()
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
            Enddatum.Value = Today
            Notiz.Value = ""
            Combo6.SelectedIndex = 3
            ' The loops start at 1, so the fixed header row and header column of fgzins keep their
            ' captions while every data cell is blanked.
            For i = 1 To fgzins.Rows.Count - 1
                For j = 1 To fgzins.Cols.Count - 1
                    fgzins.Item(i, j) = ""
                Next
            Next
            ' The empty Catch ignores a failed load from dateiVerwaltung_Steuern, and fgV then
            ' keeps its previous content.
            Try
                fgV.LoadGrid(dateiVerwaltung_Steuern, C1.Win.C1FlexGrid.FileFormatEnum.TextCustom, C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells, System.Text.Encoding.Default)
            Catch
            End Try
            TabA.TabPages(1).ImageIndex = -1
            TabA.TabPages(2).ImageIndex = -1
            TabA.TabPages(3).ImageIndex = -1
            check1.Visible = False
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click
        ' Moving focus to EG first raises Leave on the control being edited, so its last value is
        ' flagged before saving.
        EG.Focus()
        speichern()
    End Sub
    Private Sub SpeichernUnterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        ' This item calls speichern, which writes to the current file without a dialog when one is
        ' open.
        speichern()
    End Sub
    Private Sub SpeichernUnterToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem1.Click
        speichernunter()
    End Sub
    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        Änderungscheck()
        ' Still set only when the user chose Yes and the save failed or was cancelled; then the
        ' current input is kept and nothing is opened.
        If datenänderung = True Then Exit Sub
        öffnen()
        ' Runs after öffnen whether or not a file was actually loaded.
        Ausblenden()
    End Sub
    ''' <summary>
    ''' leeren runs after No, or after Yes once the save has succeeded. Unsaved input is discarded
    ''' after a No.
    ''' </summary>
    Private Sub ToolStripButtonNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonNeu.Click
        Änderungscheck()
        ' Stops the reset when saving failed or was cancelled, so the unsaved input stays on the
        ' form.
        If datenänderung = True Then Exit Sub
        leeren()
    End Sub
#End Region

End Class
