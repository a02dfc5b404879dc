' Saves, loads and resets the calculator's inputs, using the grid EG as a list of values in column
' 2 that is written to and read from a binary .L8R file. Before any save, Eingabedaten copies each
' control into a fixed row; speichern writes to the current Dateiname or falls back to the Save As
' dialog in speichernunter; öffnen loads the file and writes each row back into its control. An
' empty Dateiname means no file is associated yet, and the shared flag datenänderung, checked by
' Änderungscheck before opening or starting over, decides whether the user is asked to save first.
' Menu handlers also hide stale results, pass Edit and Help commands on as simulated keystrokes,
' and make Enter act like Tab.
Option Explicit On
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1FlexGrid.Util
Imports System.Text
Partial Public Class Lebensdauer
    Inherits Form

    ''' <summary>
    ''' Fills the same rows 1 to 35 as Eingabedaten, plus rows 57 and 58; errors go to the status
    ''' label TTs instead of a message box.
    ''' </summary>
    Private Sub Lebenserwartung()
        Try
            EG(1, 2) = combo1.SelectedIndex
            EG(2, 2) = Gebdatum1.Text
            EG(3, 2) = Namen.Value
            EG(4, 2) = check1.Checked
            EG(5, 2) = combo3.SelectedIndex
            EG(6, 2) = Gebdatum2.Text
            EG(7, 2) = Namen2.Value
            EG(8, 2) = 0
            EG(9, 2) = Anpassung.Value
            EG(10, 2) = combo6.SelectedIndex
            EG(11, 2) = Stichtag.Text
            EG(12, 2) = Zins.Value
            EG(13, 2) = combo5.SelectedIndex
            EG(14, 2) = Datum1.Text
            EG(15, 2) = combo2.SelectedIndex
            EG(16, 2) = Betrag.Value
            EG(17, 2) = check2.Checked
            EG(18, 2) = check3.Checked
            EG(19, 2) = check4.Checked
            EG(20, 2) = Mindestdatum.Text
            EG(21, 2) = Höchstdatum.Text
            EG(22, 2) = Anzahl.Value
            EG(23, 2) = Delta.Value
            EG(24, 2) = Delta2.Value
            EG(25, 2) = DynAnz.Value
            EG(26, 2) = check7.Checked
            EG(27, 2) = check6.Checked
            EG(28, 2) = check5.Checked
            EG(29, 2) = Maxsparrate.Value
            EG(30, 2) = Minsparrate.Value
            EG(31, 2) = Notiz.Text
            EG(32, 2) = Combo10.SelectedIndex
            EG(33, 2) = Anpassung2.Value
            EG(34, 2) = combo6b.SelectedIndex
            EG(35, 2) = check8.Checked
            EG(57, 2) = Betrag3.Value   'Rentenbarwert Aktiv
            EG(58, 2) = Auszdatum.Text  'Austrittsdatum
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Eingabedaten runs first so the grid holds the current inputs; the binary AsDisplayed format
    ''' must match the LoadGrid call in öffnen. If the dialog is cancelled, Dateiname and the window
    ''' title stay unchanged.
    ''' </summary>
    Private Sub speichernunter()
        Try
            Eingabedaten()
            SaveFileDialog1.Filter = "(*.L8R)|*.L8R"
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                EG.SaveGrid(SaveFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.Binary, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, Encoding.Default)
                Dateiname = SaveFileDialog1.FileName
                ' Presets the open dialog, so the next Open starts at the file just saved.
                OpenFileDialog1.FileName = Dateiname
                Me.Text = toolname & Programmname & "     " & Dateiname
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Each row is a fixed slot for one control, and öffnen reads the same rows back, so a new
    ''' field needs a new row in both places. Row 8 is always written as 0 and öffnen never reads
    ''' it.
    ''' </summary>
    Private Sub Eingabedaten()
        Try
            EG(1, 2) = combo1.SelectedIndex               'Geschlecht Eigabe
            EG(2, 2) = Gebdatum1.Text                     'Geburtsdatum
            EG(3, 2) = Namen.Value                        'Namenseingabe
            EG(4, 2) = check1.Checked
            EG(5, 2) = combo3.SelectedIndex               'Geschlecht Eingabe 2
            EG(6, 2) = Gebdatum2.Text                     'Geburtsdatum 2
            EG(7, 2) = Namen2.Value                       'Namenseingabe 2
            EG(8, 2) = 0                                  'Kinder DEAV
            EG(9, 2) = Anpassung.Value                    'Anpassung nach
            EG(10, 2) = combo6.SelectedIndex              'Rententyp
            EG(11, 2) = Stichtag.Text                     'Stichtag
            EG(12, 2) = Zins.Value
            EG(13, 2) = combo5.SelectedIndex              'unterjährig
            EG(14, 2) = Datum1.Text                       'Startdatum
            EG(15, 2) = combo2.SelectedIndex              'zzgl
            EG(16, 2) = Betrag.Value                      'Betrag Monat in Euro
            EG(17, 2) = check2.Checked
            EG(18, 2) = check3.Checked
            EG(19, 2) = check4.Checked
            EG(20, 2) = Mindestdatum.Text
            EG(21, 2) = Höchstdatum.Text
            EG(22, 2) = Anzahl.Value
            EG(23, 2) = Delta.Value
            EG(24, 2) = Delta2.Value
            EG(25, 2) = DynAnz.Value                      'Dynamische Monate
            EG(26, 2) = check7.Checked
            EG(27, 2) = check6.Checked
            EG(28, 2) = check5.Checked
            EG(29, 2) = Maxsparrate.Value                 'max
            EG(30, 2) = Minsparrate.Value                 'min
            EG(31, 2) = Notiz.Text                        'Notiz
            EG(32, 2) = Combo10.SelectedIndex             'begrenzt auf
            EG(33, 2) = Anpassung2.Value                  'Dynamisch
            EG(34, 2) = combo6b.SelectedIndex             'Rente
            EG(35, 2) = check8.Checked                    'Zukunftsdynamik
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' A non-empty Dateiname saves silently over that file; an empty one means nothing has been
    ''' saved or opened yet, so the user must pick a name.
    ''' </summary>
    Private Sub speichern()
        Try
            If Dateiname <> "" Then
                Eingabedaten()
                SaveFileDialog1.FileName = Dateiname
                EG.SaveGrid(SaveFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.Binary, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, Encoding.Default)
            Else
                ' Clears any earlier name, so the Save As dialog opens without a prefilled file.
                SaveFileDialog1.FileName = ""
                speichernunter()
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Loads a grid written by speichern or speichernunter and restores every control from rows 1
    ''' to 35 in column 2. If the dialog is cancelled, nothing changes.
    ''' </summary>
    Private Sub öffnen()
        EG.Focus()
        Try
            ' KeyPreview lets the form see KeyDown before the focused control, which Form1_Keydown
            ' needs to turn Enter into Tab.
            KeyPreview = True
            OpenFileDialog1.Filter = "(*.L8R)|*.L8R"
            Dim richtig As Object
            Dim falsch As String = ".L8R"
            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
                richtig = OpenFileDialog1.FileName
                ' Mid is 1-based, so this takes the last four characters: for "C:\x\a.L8R" (length
                ' 10) it reads from position 7 and returns ".L8R".
                richtig = Mid(richtig, Len(richtig) - 3, 4)
                ' UCase makes the check ignore case, so "a.l8r" is accepted too.
                If UCase(CStr(richtig)) <> falsch Then
                    TTs.Text = "Kein zulässiger Dateityp. Nur Dateien mit der Endung " & falsch & " sind zulässig."
                    ' The warning colour stays until a valid file is loaded or leeren clears it.
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                Else
                    TTs.BackColor = Color.Empty
                    EG.LoadGrid(OpenFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.Binary, C1.Win.C1FlexGrid.FileFlags.AsDisplayed)
                    ' Until every field is read, a save may overwrite neither the old nor the new file.
                    Dateiname = ""
                    ' CByte fails on a stored value below 0 or above 255, and SelectedIndex fails
                    ' on one beyond the list. Either error jumps to the outer Catch, which leaves
                    ' the remaining controls unchanged and Dateiname empty.
                    combo1.SelectedIndex = CByte(EG(1, 2))
                    Gebdatum1.Value = EG(2, 2)
                    Namen.Value = EG(3, 2)
                    check1.Checked = EG(4, 2)
                    combo3.SelectedIndex = CByte(EG(5, 2))
                    Gebdatum2.Value = EG(6, 2)
                    Namen2.Value = EG(7, 2)
                    Anpassung.Value = EG(9, 2)
                    combo6.SelectedIndex = CByte(EG(10, 2))
                    Stichtag.Value = EG(11, 2)
                    Zins.Value = EG(12, 2)
                    ' Only this combo has its own fallback: if its stored index can't be converted
                    ' or set, it gets index 2, the same default leeren uses.
                    Try
                        combo5.SelectedIndex = CByte(EG(13, 2))
                    Catch ex As Exception
                        combo5.SelectedIndex = 2
                    End Try
                    Datum1.Value = EG(14, 2)
                    combo2.SelectedIndex = CByte(EG(15, 2))
                    Betrag.Value = EG(16, 2)
                    check2.Checked = EG(17, 2)
                    check3.Checked = EG(18, 2)
                    check4.Checked = EG(19, 2)
                    Mindestdatum.Value = EG(20, 2)
                    Höchstdatum.Value = EG(21, 2)
                    Anzahl.Value = EG(22, 2)
                    Delta.Value = EG(23, 2)
                    Delta2.Value = EG(24, 2)
                    DynAnz.Value = EG(25, 2)
                    check7.Checked = EG(26, 2)
                    check6.Checked = EG(27, 2)
                    check5.Checked = EG(28, 2)
                    Maxsparrate.Value = EG(29, 2)
                    Minsparrate.Value = EG(30, 2)
                    Notiz.Text = EG(31, 2)
                    Combo10.SelectedIndex = CByte(EG(32, 2))
                    Anpassung2.Value = EG(33, 2)
                    combo6b.SelectedIndex = CByte(EG(34, 2))
                    check8.Checked = EG(35, 2)
                    ' Runs only after all date fields are set, in the same place as at the end of
                    ' leeren.
                    Monatsende_Überprüfen()
                    ' Cleared after the controls are filled, so the loaded state counts as
                    ' unchanged when Änderungscheck next runs.
                    datenänderung = False

                    Dateiname = OpenFileDialog1.FileName
                    Me.Text = toolname & Programmname & "     " & Dateiname
                    TTs.Text = Dateiname
                End If
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
        ' Also runs after the Try, so key preview is on even when loading failed.
        KeyPreview = True
    End Sub
    ''' <summary>
    ''' Resets every input to its default and hides the results. An empty Dateiname means the next
    ''' save asks for a file name.
    ''' </summary>
    Private Sub leeren()
        Try
            EG.Focus()
            Ausblenden()
            Me.Text = toolname & Programmname
            datenänderung = False
            Dateiname = ""
            combo1.SelectedIndex = 0
            Gebdatum1.Value = Today
            Namen.Value = ""
            check1.Checked = False
            combo3.SelectedIndex = 0
            Gebdatum2.Value = Today
            Namen2.Value = ""
            Anpassung.Value = 100
            Anpassung2.Value = 100
            combo6.SelectedIndex = 0
            combo6b.SelectedIndex = 0
            Stichtag.Value = Today
            Zins.Value = 5.5
            combo5.SelectedIndex = 2
            Datum1.Value = Today
            combo2.SelectedIndex = 0
            Betrag.Value = 0
            check2.Checked = False
            check3.Checked = True
            check4.Checked = False
            Mindestdatum.Value = Today
            Höchstdatum.Value = Today
            Anzahl.Value = 12
            Delta.Value = 0
            Delta2.Value = 0
            DynAnz.Value = 0
            check7.Checked = False
            check6.Checked = False
            check5.Checked = False
            Maxsparrate.Value = 0
            Minsparrate.Value = 0
            Combo10.SelectedIndex = 0
            check8.Checked = False
            Notiz.Text = "Notiz:"
            TTs.BackColor = Color.Empty
            TTs.Text = ""
            Monatsende_Überprüfen()
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Hides both result boxes and disables p and the print, PDF and Excel commands, so nothing is
    ''' output from results that no longer match the inputs.
    ''' </summary>
    Private Sub Ausblenden()
        Try
            Ergbox1.Visible = False
            Ergbox2.Visible = False
            p.Enabled = False
            DruckenToolStripMenuItem.Enabled = False
            PDF_Export.Enabled = False
            ToolStripExcel.Enabled = False
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Reverses Ausblenden by showing the result boxes and enabling p and the output commands
    ''' again.
    ''' </summary>
    Private Sub einblenden()
        Try
            Ergbox1.Visible = True
            Ergbox2.Visible = True
            p.Enabled = True
            DruckenToolStripMenuItem.Enabled = True
            PDF_Export.Enabled = True
            ToolStripExcel.Enabled = True
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Focus moves to EG first, so the control being edited gets its Leave and Validating events
    ''' before its value is read.
    ''' </summary>
    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click
        EG.Focus()
        speichern()
    End Sub
    ''' <summary>
    ''' Calls speichern, not speichernunter, so once a file name exists it saves without showing a
    ''' dialog.
    ''' </summary>
    Private Sub SpeichernUnterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        EG.Focus()
        speichern()
    End Sub
    Private Sub SpeichernUnterToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem1.Click
        EG.Focus()
        speichernunter()
    End Sub
    ''' <summary>
    ''' Änderungscheck leaves datenänderung set only when the user chose to save and no file name
    ''' came out of it; opening is then cancelled so the input is kept.
    ''' </summary>
    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        Änderungscheck()
        If datenänderung = True Then Exit Sub
        öffnen()
        ' Runs even if the open dialog was cancelled, so earlier results are hidden either way.
        Ausblenden()
    End Sub
    ''' <summary>
    ''' Uses the same guard as Open before clearing all inputs.
    ''' </summary>
    Private Sub NeuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuToolStripMenuItem.Click
        Änderungscheck()
        If datenänderung = True Then Exit Sub
        leeren()
    End Sub
    ''' <summary>
    ''' Asks whether to save when there are unsaved changes. Answering No clears the flag so the
    ''' caller goes ahead and drops the input; Yes clears it only after a save that leaves a file
    ''' name.
    ''' </summary>
    Private Sub Änderungscheck()
        Try
            ' Taking focus off the input control raises its Leave and Validating events before the
            ' flag is read.
            ToolStrip1.Focus()
            If datenänderung Then
                Dim antwort As Object = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & Chr(13) & "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & Chr(13) & Chr(13) & "Möchten Sie nun speichern ?", MsgBoxStyle.YesNo, "Speichern")
                If antwort = MsgBoxResult.No Then datenänderung = False
                If antwort = MsgBoxResult.Yes Then
                    speichern()
                    ' A cancelled or failed Save As leaves Dateiname empty; then the flag stays set
                    ' and the input stays.
                    If Dateiname = "" Then Exit Sub
                    datenänderung = False
                End If
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub RückgängigToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RückgängigToolStripMenuItem.Click
        ' Undoes the last edit of the focused field. Ctrl+Z is not sent, as it is this item's own
        ' shortcut and would only call this handler again.
        If TypeOf ActiveControl Is TextBoxBase Then CType(ActiveControl, TextBoxBase).Undo()
    End Sub
    ''' <summary>
    ''' Home then Shift+End selects the whole line of the focused text field, so Ctrl+X cuts the
    ''' full entry and ignores any partial selection.
    ''' </summary>
    Private Sub AusschneidenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AusschneidenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(X)")
    End Sub
    ''' <summary>
    ''' Selects the whole line of the focused field the same way, then sends Ctrl+C to copy it.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(C)")
    End Sub
    ''' <summary>
    ''' Selects the whole line first, so pasting replaces the field's entire contents instead of
    ''' inserting at the cursor.
    ''' </summary>
    Private Sub EinfügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EinfügenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(V)")
    End Sub
    Private Sub HilfeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HilfeToolStripMenuItem.Click
        ' The True argument waits until the F1 key has been processed, so it is handled as if F1
        ' were pressed on the focused control.
        Call My.Computer.Keyboard.SendKeys("{F1}", True)
    End Sub
    ''' <summary>
    ''' Works only while KeyPreview is on. Enter moves to the next control in tab order, and Handled
    ''' stops the control from also processing the key.
    ''' </summary>
    Private Sub Form1_Keydown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ProcessTabKey(True)
            e.Handled = True
        End If
    End Sub
End Class
