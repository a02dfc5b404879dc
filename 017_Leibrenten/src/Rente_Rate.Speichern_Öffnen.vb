' Saves and restores the form's input as files. Eingabedaten copies each input control into column
' 2 of grid EG, which is written as a binary .ZRB file. Grids fgzins and fgV are written beside it
' as comma-separated text files, and öffnen reverses all of this. The shared flags datenänderung,
' Dateiname, datok and abbruch link the steps: the close, open and new handlers offer to save
' while datenänderung is set. They rely on speichern falling back to speichernunter when no file
' name is known, and leeren resets every control for a new input.
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports C1.Win.C1Input
Imports Microsoft.VisualBasic
Imports Leibrenten.Module1
Imports System.Math
Imports System.IO
Partial Public Class Rente_Rate
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only a checkbox whose state on leaving differs from checkindexalt marks the data as changed
    ''' and calls Ausblenden; tc is a shared field, not a local.
    ''' </summary>
    Private Sub checkbox_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles check6.Leave, check2.Leave, check5.Leave, check4.Leave, check3.Leave, check1.Leave
        Try
            tc = CType(sender, CheckBox)
            If tc.Checked <> checkindexalt Then
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " + ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' KeyPreview stays on for tabs 0 to 2 and is switched off only for tab index 3, so key events
    ''' there go straight to the focused control instead of through the form first.
    ''' </summary>
    Private Sub tabA_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabA.Click
        Try
            Me.KeyPreview = True
            If TabA.SelectedIndex = 1 Then
                ' Selecting the range 0,0,0,0 puts the cursor on the top-left cell of the grid on
                ' the newly chosen tab.
                fgzins.Select(0, 0, 0, 0)
            ElseIf TabA.SelectedIndex = 2 Then
                fgV.Select(0, 0, 0, 0)
            ElseIf TabA.SelectedIndex = 3 Then
                Me.KeyPreview = False
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " + ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Leaving any tab clears the status text and its colour, so an error or file-type warning does
    ''' not carry over.
    ''' </summary>
    Private Sub tabA_change(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabA.Deselected
        TTs.Text = ""
        TTs.BackColor = Color.Empty
    End Sub

    Private Sub Form1_formclosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Moving focus away first lets a pending Leave handler, such as checkbox_leave, run
            ' and set datenänderung before it is tested.
            ToolStrip1.Focus()
            If datenänderung Then
                Dim ant As Object
                ant = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." + Chr(13) + _
                             "Wir empfehlen Ihnen Ihre Eingaben zu speichern." + Chr(13) + Chr(13) + _
                             "Möchten Sie nun speichern ?", vbYesNoCancel, "Speichern")
                ' Cancel keeps the form open; No clears the flag before Me.Close, so the nested
                ' FormClosing call finds datenänderung False and does not ask again.
                If ant = vbCancel Then
                    e.Cancel = True
                ElseIf ant = vbNo Then
                    datenänderung = False
                    Me.Close()
                ElseIf ant = vbYes Then
                    speichern()
                    ' If saving leaves datok False or a cancelled Save As no Dateiname, closing is
                    ' cancelled.
                    If datok = False Or Dateiname = "" Then
                        e.Cancel = True
                        Exit Sub
                    End If
                    datenänderung = False
                    Me.Close()
                End If
            End If
        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Works like the closing prompt but without Cancel. Callers read datenänderung afterwards: No
    ''' or a completed save lets them continue, while a Save As dialog cancelled with no file name
    ''' leaves the flag set and stops them.
    ''' </summary>
    Private Sub Änderungscheck()
        Try
            ToolStrip1.Focus()
            If datenänderung Then
                Dim ant As Object
                ant = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." + Chr(13) + _
                             "Wir empfehlen Ihnen Ihre Eingaben zu speichern." + Chr(13) + Chr(13) + _
                             "Möchten Sie nun speichern ?", MsgBoxStyle.YesNo, "Speichern")
                If ant = vbNo Then
                    datenänderung = False
                ElseIf ant = vbYes Then
                    speichern()
                    If datok = False Or Dateiname = "" Then
                        Exit Sub
                    End If
                    datenänderung = False
                End If
            End If
        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Calls Eingabedaten first so that EG holds the current control values before it is written.
    ''' </summary>
    Private Sub speichernunter()
        Try
            Eingabedaten()
            SaveFileDialog1.Filter = "(*.ZRB)|*.ZRB"
            If SaveFileDialog1.ShowDialog = DialogResult.OK Then
                EG.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.Binary, FileFlags.AsDisplayed)
                Dateiname = SaveFileDialog1.FileName
                Me.Text = "Rente - Rentenbetrag " + Programmname + "     " + Dateiname
                TTs.Text = Dateiname
                datenänderung = False
                ' abbruch records whether the dialog was confirmed (False) or cancelled (True).
                abbruch = False
                Dim pfad As String
                Dim pfadname, pfadname1 As String
                Dim dateinameKurz As String
                pfad = Path.GetDirectoryName(SaveFileDialog1.FileName)
                dateinameKurz = Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName)
                ' The side files get no extension; for C:\Daten\Plan.ZRB they become
                ' C:\Daten\Ratenkredit_ZinsRR_Plan and C:\Daten\Ratenkredit_fgVRR_Plan, the same
                ' names öffnen builds when loading.
                pfadname = pfad + "\" + "Ratenkredit_ZinsRR_" + dateinameKurz
                pfadname1 = pfad + "\" + "Ratenkredit_fgVRR_" + dateinameKurz
                fgzins.SaveGrid(pfadname, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                fgV.SaveGrid(pfadname1, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            Else
                abbruch = True
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " + ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' datok starts True and becomes False only when an exception is caught. With a known Dateiname
    ''' the file is overwritten without a dialog; otherwise the dialog's file name is cleared and
    ''' speichernunter asks for one.
    ''' </summary>
    Private Sub speichern()
        Try
            datok = True
            If Dateiname <> "" Then
                Eingabedaten()
                SaveFileDialog1.FileName = Dateiname
                EG.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.Binary, FileFlags.AsDisplayed) 'immer in Dateiname (öffnen) speichern
                datenänderung = False
                Dim pfad As String
                Dim pfadname, pfadname1 As String
                Dim dateinameKurz As String
                pfad = Path.GetDirectoryName(SaveFileDialog1.FileName)
                dateinameKurz = Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName)
                pfadname = pfad + "\" + "Ratenkredit_ZinsRR_" + dateinameKurz
                pfadname1 = pfad + "\" + "Ratenkredit_fgVRR_" + dateinameKurz
                fgzins.SaveGrid(pfadname, FileFormatEnum.TextComma, FileFlags.AsDisplayed)
                fgV.SaveGrid(pfadname1, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            Else
                SaveFileDialog1.FileName = ""
                speichernunter()
            End If
        Catch ex As Exception
            datok = False
            TTs.Text = "Fehler: " + ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Each control has a fixed row in column 2 of EG, and rows 22 to 29 are not written. öffnen
    ''' reads the same rows back, so a row number must be changed in both methods together.
    ''' Checkboxes store their Boolean state and combo boxes their SelectedIndex.
    ''' </summary>
    Private Sub Eingabedaten()
        Try
            EG(1, 2) = Anfvermögen.Value
            EG(2, 2) = Anfdatum.Text
            EG(3, 2) = ratdatum1.Text
            EG(4, 2) = check1.Checked
            EG(5, 2) = Endvermögen.Value
            EG(6, 2) = combo1.SelectedIndex
            EG(7, 2) = check2.Checked
            EG(8, 2) = Anzahl.Value
            EG(9, 2) = Delta.Value
            EG(10, 2) = Delta2.Value
            EG(11, 2) = DynAnz.Value
            EG(12, 2) = Maxsparrate.Value
            EG(13, 2) = Minsparrate.Value
            EG(14, 2) = check3.Checked
            EG(15, 2) = check4.Checked
            EG(16, 2) = check5.Checked
            EG(17, 2) = Zins.Value
            EG(18, 2) = combo7.SelectedIndex
            EG(19, 2) = Combo4.SelectedIndex
            EG(20, 2) = Enddatum.Text
            EG(21, 2) = check6.Checked
            EG(30, 2) = Notiz.Value
        Catch ex As Exception
            TTs.Text = "Fehler: " + ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Loads a .ZRB file into EG, copies its cells back into the controls, then loads the two side
    ''' grids and sets the tab icons.
    ''' </summary>
    Private Sub öffnen()
        Try
            Me.KeyPreview = True
            Dim name As Object
            OpenFileDialog1.Filter = "(*.ZRB)|*.ZRB"
            If OpenFileDialog1.ShowDialog = DialogResult.OK Then
                name = OpenFileDialog1.FileName
                ' Takes the last four characters, e.g. "a.ZRB" (length 5) gives Mid(name, 2, 4) =
                ' ".ZRB". The comparison ignores the letter case, so ".zrb" passes.
                name = Mid(name, Len(name) - 3, 4)
                If UCase(name) <> ".ZRB" Then
                    TTs.Text = "Kein zulässiger Dateityp. Nur Dateien mit der Endung .ZRB sind zulässig."
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    Exit Sub
                Else
                    TTs.BackColor = Color.Empty
                    ' The binary grid replaces EG's contents completely before any control is set.
                    EG.LoadGrid(OpenFileDialog1.FileName, FileFormatEnum.Binary, FileFlags.AsDisplayed)
                    ' Until every field is read, a save may overwrite neither the old nor the new file.
                    Dateiname = ""
                    TabA.SelectedIndex = 0 'Eingabe
                    Anfvermögen.Value = EG(1, 2)
                    Anfdatum.Text = EG(2, 2)
                    ratdatum1.Text = EG(3, 2)
                    check1.Checked = EG(4, 2)
                    Endvermögen.Value = EG(5, 2)
                    ' The stored index passes through CByte, so a value outside 0 to 255 throws
                    ' and the fields after it stay unset.
                    combo1.SelectedIndex = CByte(EG(6, 2))
                    check2.Checked = EG(7, 2)
                    ' checker2 is called right after check2 is restored, at the same point as in
                    ' leeren, before the remaining fields are set.
                    checker2()
                    Anzahl.Value = EG(8, 2)
                    Delta.Value = EG(9, 2)
                    Delta2.Value = EG(10, 2)
                    DynAnz.Value = EG(11, 2)
                    Maxsparrate.Value = EG(12, 2)
                    Minsparrate.Value = EG(13, 2)
                    check3.Checked = EG(14, 2)
                    check4.Checked = EG(15, 2)
                    check5.Checked = EG(16, 2)
                    Zins.Value = EG(17, 2)
                    combo7.SelectedIndex = CByte(EG(18, 2))
                    Combo4.SelectedIndex = CByte(EG(19, 2))
                    Enddatum.Text = EG(20, 2)
                    check6.Checked = EG(21, 2)
                    Notiz.Value = EG(30, 2)

                    ' Clearing the flag only after all assignments makes a freshly opened file
                    ' count as unchanged.
                    datenänderung = False

                    Dateiname = OpenFileDialog1.FileName
                    Me.Text = "Rente - Rentenbetrag " + Programmname + "     " + Dateiname
                    TTs.Text = Dateiname
                    Dim pfad As String
                    Dim pfadname, pfadname1 As String
                    Dim dateinameKurz As String
                    pfad = Path.GetDirectoryName(OpenFileDialog1.FileName)
                    dateinameKurz = Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)
                    pfadname = pfad + "\" + "Ratenkredit_ZinsRR_" + dateinameKurz
                    pfadname1 = pfad + "\" + "Ratenkredit_fgVRR_" + dateinameKurz
                    ' If a side file is missing, the exception skips the tab icons and
                    ' Monatsletzter, although the fields and Dateiname are already set.
                    fgzins.LoadGrid(pfadname, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                    fgV.LoadGrid(pfadname1, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)

                    ' ImageIndex 0 shows the icon on a tab whose grid or note has content, and -1
                    ' removes it; tab 1 follows fgzins, tab 2 fgV and tab 3 Notiz.
                    If fgzins(1, 1) <> "" Then
                        TabA.TabPages(1).ImageIndex = 0
                    Else
                        TabA.TabPages(1).ImageIndex = -1
                    End If
                    If Notiz.Text <> "" Then
                        TabA.TabPages(3).ImageIndex = 0
                    Else
                        TabA.TabPages(3).ImageIndex = -1
                    End If
                    If Len(fgV(1, 1)) > 0 Then
                        TabA.TabPages(2).ImageIndex = 0
                    Else
                        TabA.TabPages(2).ImageIndex = -1
                    End If
                    Monatsletzter()
                End If
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " + ex.Message
        End Try

        ' Set again outside the Try, so KeyPreview is on after a cancelled dialog, a rejected file
        ' type or an error.
        Me.KeyPreview = True
    End Sub
    ''' <summary>
    ''' Resets every input to its default for a new calculation: 12 for Anzahl, 5.5 for Zins, today
    ''' for the dates, zero for the amounts and index 3 for Combo6. It also forgets the file name,
    ''' so the next save asks for one.
    ''' </summary>
    Private Sub leeren()
        Try
            EG.Focus()
            TabA.SelectedIndex = 0 'Eingabe

            Ausblenden()

            Me.Text = "Rente - Rentenbetrag " + Programmname
            datenänderung = False
            Dateiname = ""
            Anfvermögen.Value = 0
            Anfdatum.Value = Today
            ratdatum1.Value = Today
            check1.Checked = False
            Endvermögen.Value = 0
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
            Combo6.SelectedIndex = 3 'Verwaltungssteuer

            ' The loops start at 1, so row 0 and column 0 of fgzins keep their headers and only
            ' the data cells are emptied.
            For i = 1 To fgzins.Rows.Count - 1
                For j = 1 To fgzins.Cols.Count - 1
                    fgzins(i, j) = ""
                Next
            Next
            ' fgV is reloaded from dateiVerwaltung_Steuern; the empty Catch means a missing or
            ' unreadable file leaves fgV as it was.
            Try
                fgV.LoadGrid(dateiVerwaltung_Steuern, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            Catch
            End Try
            TabA.TabPages(1).ImageIndex = -1
            TabA.TabPages(2).ImageIndex = -1
            TabA.TabPages(3).ImageIndex = -1
            check1.Visible = False
        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try

    End Sub
    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click
        ' Focusing EG first lets a pending Leave handler run, so a just-changed checkbox is
        ' counted before saving.
        EG.Focus()
        speichern()
    End Sub
    Private Sub SpeichernUnterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        ' Calls speichern, which shows a dialog only when no file name is known yet;
        ' SpeichernUnterToolStripMenuItem1 always shows the dialog.
        speichern()
    End Sub
    Private Sub SpeichernUnterToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem1.Click
        speichernunter()
    End Sub
    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        Änderungscheck()
        ' Stops when the user chose to save but the save did not finish, so no input is replaced.
        If datenänderung = True Then Exit Sub
        öffnen()
        ' Ausblenden runs even when the open dialog was cancelled or the file type was rejected.
        Ausblenden()
    End Sub
    Private Sub ToolStripButtonNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonNeu.Click
        Änderungscheck()
        If datenänderung = True Then Exit Sub
        ' Runs after No or a successful save in Änderungscheck, so unsaved input is discarded after No.
        leeren()
    End Sub
End Class
