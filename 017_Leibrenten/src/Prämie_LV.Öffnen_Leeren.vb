' Loads a saved .L6R input file into the premium form, resets the form to defaults, and handles
' the file, edit, help and Enter-key commands of its menus. Open and New both first run
' Änderungscheck and go on only when datenänderung is False afterwards. öffnen loads the file into
' the grid EG and copies fixed rows of column 2 into the inputs, while leeren sets the same inputs
' to fixed defaults. Both end with datenänderung False and the results hidden through Ausblenden.
' Dateiname holds the path of the open file and is emptied by leeren.
Imports System.Drawing.Printing 'Druck
Imports System.io 'Drucken PDF Datei Öffnen
Imports System.Security.Permissions
Imports Microsoft.Win32 'Drucken PDF Datei Öffnen
Imports Leibrenten.Module1
Imports C1.Win.C1Pdf

Partial Public Class Prämie_LV
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Asks for a .L6R file, loads it into EG and fills the inputs from it. A cancelled dialog
    ''' changes nothing, and any error ends up as text in TTs rather than in a message box.
    ''' </summary>
    Private Sub öffnen()
        EG.Focus()
        Try
            Me.KeyPreview = True
            OpenFileDialog1.Filter = "(*.L6R)|*.L6R"    'Sucht nur Dateien mit der Endung L6R im Verzeichnis

            Dim t As Object
            Dim zul As String = ".L6R"

            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

                t = OpenFileDialog1.FileName
                ' Takes the last four characters of the path as the extension. For C:\a\x.l6r, Len
                ' is 10, so Mid starts at 7 and yields .l6r, which UCase turns into .L6R and
                ' accepts.
                t = Mid(t, Len(t) - 3, 4)

                If UCase(CStr(t)) <> zul Then
                    TTs.Text = "Kein zulässiger Dateityp. Nur Dateien mit der Endung " & zul & "sind zulässig."
                    TTs.BackColor = Color.FromArgb(255, 160, 122)

                    ' A rejected type leaves every input and Dateiname as they were.
                    Exit Sub
                Else : TTs.BackColor = Color.Empty
                End If

                ' Each saved field sits in column 2 of a fixed row, so the row numbers below are
                ' the file layout. Rows 8, 63, 66 and 67 are not read here, but they keep
                ' their places. Moving or inserting a row shifts every later field.
                EG.LoadGrid(OpenFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.Excel, C1.Win.C1FlexGrid.FileFlags.AsDisplayed)  'Datei öffnen

                ' Until every field is read, a save may overwrite neither the old nor the new file.
                Dateiname = ""
                ' CByte throws unless the cell holds a whole number from 0 to 255. Any throw in
                ' this block jumps to the outer Catch. The fields set so far keep the file's
                ' values and the rest keep their old ones.
                combo1.SelectedIndex = CByte(EG.Item(1, 2))
                Gebdatum1.Value = EG.Item(2, 2)
                Namen.Value = EG.Item(3, 2)
                check1.Checked = CBool(EG.Item(4, 2))
                combo3.SelectedIndex = CByte(EG.Item(5, 2))
                Gebdatum2.Value = EG.Item(6, 2)
                Namen2.Value = EG.Item(7, 2)
                Anpassung.Value = EG.Item(9, 2)
                combo6.SelectedIndex = CByte(EG.Item(10, 2))
                Stichtag.Value = EG.Item(11, 2)
                Zins.Value = EG.Item(12, 2)
                ' If row 13 holds no whole number, or its value is out of range for combo5, CByte
                ' or SelectedIndex throws. This inner Catch then falls back to index 2, the same
                ' default leeren uses, so the rest of the load goes on.
                Try
                    combo5.SelectedIndex = CByte(EG.Item(13, 2))
                Catch
                    combo5.SelectedIndex = 2
                End Try
                Datum1.Value = EG.Item(14, 2)
                combo2.SelectedIndex = CByte(EG.Item(15, 2))
                Betrag.Value = EG.Item(16, 2)
                check2.Checked = CBool(EG.Item(17, 2))
                check3.Checked = CBool(EG.Item(18, 2))
                check4.Checked = CBool(EG.Item(19, 2))
                Mindestdatum.Value = EG.Item(20, 2)
                Höchstdatum.Value = EG.Item(21, 2)
                Anzahl.Value = EG.Item(22, 2)
                Delta.Value = EG.Item(23, 2)
                Delta2.Value = EG.Item(24, 2)
                DynAnz.Value = EG.Item(25, 2)
                check7.Checked = CBool(EG.Item(26, 2))
                check6.Checked = CBool(EG.Item(27, 2))
                check5.Checked = CBool(EG.Item(28, 2))
                Maxsparrate.Value = EG.Item(29, 2)
                Minsparrate.Value = EG.Item(30, 2)
                Notiz.Text = CStr(EG.Item(31, 2))
                Combo10.SelectedIndex = CByte(EG.Item(32, 2))
                Anpassung2.Value = EG.Item(33, 2)
                combo6b.SelectedIndex = CByte(EG.Item(34, 2))

                check8.Checked = CBool(EG.Item(35, 2))
                combo1b.SelectedIndex = CByte(EG.Item(36, 2))
                ALa.Value = EG.Item(37, 2)
                check1b.Checked = CBool(EG.Item(38, 2))

                combo3b.SelectedIndex = CByte(EG.Item(39, 2))
                ALb.Value = EG.Item(40, 2)
                Anpassungb.Value = EG.Item(41, 2)
                Anpassung2b.Value = EG.Item(42, 2)
                combo6neu.SelectedIndex = CByte(EG.Item(43, 2))
                combo6bneu.SelectedIndex = CByte(EG.Item(44, 2))


                zinsb.Value = EG.Item(45, 2)

                ' Row 46 gets the same fallback to index 2 for combo5b as row 13 does for combo5.
                Try
                    combo5b.SelectedIndex = CByte(EG.Item(46, 2))
                Catch
                    combo5b.SelectedIndex = 2
                End Try

                Betragb.Value = EG.Item(47, 2)
                combo2b.SelectedIndex = CByte(EG.Item(48, 2))
                comboV.SelectedIndex = CByte(EG.Item(49, 2))


                check2b.Checked = CBool(EG.Item(50, 2))
                check3b.Checked = CBool(EG.Item(51, 2))


                MinJahre.Value = EG.Item(52, 2)
                MaxJahre.Value = EG.Item(53, 2)
                Notizb.Text = CStr(EG.Item(54, 2))
                Aufschubjahre.Value = EG.Item(55, 2)
                GebJahr.Value = EG.Item(56, 2)
                Betrag3.Value = EG.Item(57, 2)
                Auszdatum.Value = EG.Item(58, 2)
                Betrag3b.Value = EG.Item(59, 2)
                P_Datum1.Value = EG.Item(60, 2)
                A_Kosten.Value = EG.Item(61, 2)
                B_Kosten.Value = EG.Item(62, 2)

                D1_Kosten.Value = EG.Item(64, 2)
                Combo7.SelectedIndex = CByte(EG.Item(65, 2))
                Combo7b.SelectedIndex = CByte(EG.Item(68, 2))
                A_Kostenb.Value = EG.Item(69, 2)
                B_Kostenb.Value = EG.Item(70, 2)
                D1_Kostenb.Value = EG.Item(71, 2)

                ' Runs only after every input holds its loaded value.
                Monatsende_Überprüfen()

                ' Cleared only now, after all setters and Monatsende_Überprüfen have run, so the
                ' loaded inputs count as unchanged.
                datenänderung = False

                ' Set last, so Dateiname names this file only once the load has fully succeeded.
                ' The title and TTs then show the full path.
                Dateiname = OpenFileDialog1.FileName
                Me.Text = toolname & Programmname & "     " & Dateiname
                TTs.Text = Dateiname
            End If

        Catch ex As Exception
            ' A failure part-way leaves Dateiname empty and the title still showing the previous
            ' file.
            TTs.Text = "Fehler: " & ex.Message
        End Try

        ' Set again after both the success and the error path, so Form1_Keydown keeps seeing Enter
        ' before the focused control does.
        Me.KeyPreview = True
    End Sub
    ''' <summary>
    ''' Resets each input that öffnen reads to a fixed default and forgets the current file, so
    ''' Dateiname is empty afterwards.
    ''' </summary>
    Private Sub leeren()
        Try
            EG.Focus()
            Ausblenden()
            Me.Text = toolname & Programmname
            ' Here datenänderung is cleared before the inputs are set, whereas öffnen clears it
            ' after them.
            datenänderung = False

            ' Defaults: all dates are today, Zins is 5.5 and zinsb is 10, all Anpassung values are
            ' 100, and Anzahl is 12. combo5 and combo5b get index 2, check3 and check3b are True,
            ' and both notes read "Notiz:".
            Dateiname = "" : combo1.SelectedIndex = 0 : Gebdatum1.Value = Today : Namen.Value = "" : check1.Checked = False : combo3.SelectedIndex = 0
            Gebdatum2.Value = Today : Namen2.Value = "" : Anpassung.Value = 100 : Anpassung2.Value = 100 : combo6.SelectedIndex = 0 : combo6b.SelectedIndex = 0 : Stichtag.Value = Today : Zins.Value = 5.5
            combo5.SelectedIndex = 2 : Datum1.Value = Today
            combo2.SelectedIndex = 0 : Betrag.Value = 0 : check2.Checked = False
            check3.Checked = True : check4.Checked = False : Mindestdatum.Value = Today : Höchstdatum.Value = Today : Anzahl.Value = 12
            Delta.Value = 0 : Delta2.Value = 0 : DynAnz.Value = 0 : check7.Checked = False : check6.Checked = False : check5.Checked = False
            Maxsparrate.Value = 0 : Minsparrate.Value = 0 : Combo10.SelectedIndex = 0 : check8.Checked = False : Notiz.Text = "Notiz:"
            combo1b.SelectedIndex = 0 : ALa.Value = 0 : check1b.Checked = False
            combo3b.SelectedIndex = 0 : ALb.Value = 0
            Anpassungb.Value = 100 : Anpassung2b.Value = 100 : combo6neu.SelectedIndex = 0 : combo6bneu.SelectedIndex = 0

            zinsb.Value = 10 : combo5b.SelectedIndex = 2 : Betragb.Value = 0 : combo2b.SelectedIndex = 0 : comboV.SelectedIndex = 0
            check2b.Checked = False : check3b.Checked = True : MinJahre.Value = 0 : MaxJahre.Value = 0 : Notizb.Text = "Notiz:" : Aufschubjahre.Value = 0 : GebJahr.Value = 0
            Betrag3.Value = 0 : Auszdatum.Value = Today : Betrag3b.Value = 0 : P_Datum1.Value = Today : A_Kosten.Value = 0
            B_Kosten.Value = 0 : D1_Kosten.Value = 0 : Combo7.SelectedIndex = 0 : Combo7b.SelectedIndex = 0 : A_Kostenb.Value = 0 : B_Kostenb.Value = 0 : D1_Kostenb.Value = 0 : TTs.BackColor = Color.Empty : TTs.Text = ""

            ' As in öffnen, this runs once all inputs hold their new values.
            Monatsende_Überprüfen()
        Catch ex As Exception
            ' Errors here appear in a message box, while öffnen writes them to TTs.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Hides both result boxes and turns off the print, PDF and Excel commands. It is called by
    ''' leeren and after every Open, and einblenden reverses each of these settings.
    ''' </summary>
    Private Sub Ausblenden()
        Try
            Ergbox1.Visible = False : Ergbox2.Visible = False
            p.Enabled = False : DruckenToolStripMenuItem.Enabled = False : PDF_Export.Enabled = False
            ToolStripExcel.Enabled = False
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub einblenden()
        Try
            Ergbox1.Visible = True : Ergbox2.Visible = True
            p.Enabled = True : DruckenToolStripMenuItem.Enabled = True : PDF_Export.Enabled = True
            ToolStripExcel.Enabled = True
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Both Save entries call speichern, and only SpeichernUnterToolStripMenuItem1 calls
    ''' speichernunter. Focus moves to EG first, so the field being edited loses focus before the
    ''' values are saved.
    ''' </summary>
    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click
        EG.Focus()
        speichern()
    End Sub
    Private Sub SpeichernUnterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        EG.Focus()
        speichern()
    End Sub
    Private Sub SpeichernUnterToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem1.Click
        EG.Focus()
        speichernunter()
    End Sub
    ''' <summary>
    ''' Änderungscheck leaves datenänderung True only when the user chose Yes and no file name
    ''' resulted. In that case opening is abandoned and the inputs stay as they are.
    ''' </summary>
    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        Änderungscheck()
        If datenänderung = True Then Exit Sub
        öffnen()
        ' Runs even when the dialog was cancelled or the type was rejected, so any shown results
        ' are hidden either way.
        Ausblenden()
    End Sub
    Private Sub NeuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuToolStripMenuItem.Click
        Änderungscheck()
        ' This is the same gate as Open, so leeren runs only once the user has saved or discarded
        ' the changes.
        If datenänderung = True Then Exit Sub
        leeren()
    End Sub
    ''' <summary>
    ''' Gives the user one chance to save unsaved changes. No drops the change flag. Yes calls
    ''' speichern and clears the flag only if Dateiname is set afterwards. Callers read
    ''' datenänderung afterwards, and False means go on. An exception leaves the flag unchanged.
    ''' </summary>
    Private Sub Änderungscheck()
        Try
            ' Focus goes to the tool strip first, so the field being edited loses focus before the
            ' question is asked.
            ToolStrip1.Focus()

            If datenänderung = True Then

                Dim antwort As Object
                ' Chr(13) breaks lines in the message. Only Yes and No are offered, so apart from
                ' a save that yields no file name, the caller always goes on.
                antwort = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & Chr(13) &
                "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & Chr(13) & Chr(13) &
                "Möchten Sie nun speichern ?", MsgBoxStyle.YesNo, "Speichern")
                If antwort = vbNo Then
                    datenänderung = False
                ElseIf antwort = vbYes Then
                    speichern()
                    ' If a cancelled or failed Save As left Dateiname empty, datenänderung stays True
                    ' and the question comes again next time; the callers then keep the inputs.
                    If Dateiname = "" Then Exit Sub Else datenänderung = False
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
    ''' Home and then Shift+End select the current line of the focused field, and Ctrl+X cuts it.
    ''' The keys are queued to whichever control has focus, so the whole line goes, not just the
    ''' selection. For a field holding abc with only b selected, the clipboard gets abc and the
    ''' field ends up empty.
    ''' </summary>
    Private Sub AusschneidenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AusschneidenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(X)")
    End Sub
    ''' <summary>
    ''' Makes the same whole-line selection, then copies it.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(C)")
    End Sub
    ''' <summary>
    ''' Makes the same whole-line selection before pasting, so the clipboard text replaces the
    ''' entire line rather than being inserted at the cursor.
    ''' </summary>
    Private Sub EinfügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EinfügenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(V)")
    End Sub
    Private Sub HilfeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HilfeToolStripMenuItem.Click
        ' Simulates an F1 keypress and waits until it has been processed, so the focused control
        ' gets the same help request a real F1 would give.
        My.Computer.Keyboard.SendKeys("{F1}", True)
    End Sub
    ''' <summary>
    ''' Turns Enter into Tab, moving focus to the next control in tab order. The form sees the key
    ''' before the control only while KeyPreview is True, which öffnen sets. Setting Handled keeps
    ''' Enter from reaching the control.
    ''' </summary>
    Private Sub Form1_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.ProcessTabKey(True)
            e.Handled = True
        End If
    End Sub
End Class
