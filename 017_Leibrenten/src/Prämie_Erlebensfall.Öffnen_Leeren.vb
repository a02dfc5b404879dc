' Loads a saved contract file into the form's input controls, resets those controls to defaults,
' and routes the menu's save, new, undo, clipboard and help commands. The grid EG is the carrier
' of a file: LoadGrid fills it, and each field is then read from column 2 at a fixed row. The
' shared flag datenänderung and the path Dateiname decide whether a contract can be replaced.
' Opening and New first call Änderungscheck and stop if the flag is still True afterwards.
' Ausblenden hides result boxes and disables output commands, and einblenden restores them.
Imports C1.Win.C1FlexGrid
Imports System.Delegate
Imports C1.Win.C1Input
Imports System.Type
Partial Public Class Prämie_Erlebensfall
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens an .L7R file chosen by the user and copies its cells into the controls; on success it
    ''' clears the change flag and remembers the path for later saves.
    ''' </summary>
    Private Sub öffnen()


        EG.Focus()

        '---------------------laden eines Vertrags-----------------------------------

        Try

            ' With KeyPreview on, the form sees key presses before the focused control, which
            ' Form1_Keydown needs to turn Enter into Tab.
            KeyPreview = True

            Änderungscheck()
            ' A True flag here means the user chose to save but the save did not produce a file
            ' name, so opening stops and the unsaved input is kept.
            If datenänderung = True Then Exit Sub

            OpenFileDialog1.Filter = "(*.L7R)|*.L7R"      'Nur Lebensversicherungspläne laden

            Dim endung As Object
            Dim  ext As String

            ' Written in upper case because the file's extension is upper-cased before the
            ' comparison.
            ext = ".L7R"

            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then   'Öffnen Sie Dialogfeld und prüfen Sie, ob der Benutzer auf OK oder Abbrechen

                endung = OpenFileDialog1.FileName
                ' Keeps the last four characters: for "C:\a\Plan.l7r" (length 13), Mid starts at
                ' position 10 and yields ".l7r".
                endung = Mid(endung, Len(endung) - 3, 4) '''letzte 4 Zeichen werden abgeschnitten

                ' The filter only preselects the listing; a typed name can still have another
                ' extension. The comparison ignores the letter case.
                If UCase(endung) <> ext Then


                    TTs.Text = "Kein zulässiger Dateityp. Nur Dateien mit der Endung " + ext + "sind zulässig."
                    ' The salmon colour marks the status text as an error; the next valid open
                    ' resets it.
                    TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                    Exit Sub
                End If

                TTs.BackColor = System.Drawing.Color.Empty

                ' Replaces the whole grid with the file's XML content, so every value read below
                ' comes from the chosen file.
                EG.LoadGrid(OpenFileDialog1.FileName, FileFormatEnum.Xml, FileFlags.AsDisplayed)

                ' Until every field is read, a save may overwrite neither the old nor the new file.
                Dateiname = ""

                ' Each combo index is converted with CByte; a non-numeric value, a number outside
                ' 0–255 or an index beyond the combo's items throws. The outer Catch then leaves
                ' the fields read so far filled and Dateiname empty.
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

                ' When row 13 has no usable index, this falls back to 2, the same default leeren
                ' uses, and the rest of the file still loads.
                Try
                    combo5.SelectedIndex = CByte(EG.Item(13, 2))
                Catch tryEx As Exception
                    combo5.SelectedIndex = 2
                End Try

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

                ' Same fallback as for combo5, here for row 46.
                Try
                    combo5b.SelectedIndex = CByte(EG.Item(46, 2))
                Catch tryEx As Exception
                    combo5b.SelectedIndex = 2
                End Try

                Betragb.Value = EG.Item(47, 2)
                combo2b.SelectedIndex = CByte(EG.Item(48, 2))
                comboV.SelectedIndex = CByte(EG.Item(49, 2))
                check2b.Checked = EG.Item(50, 2)

                MinJahre.Value = EG.Item(52, 2)
                MaxJahre.Value = EG.Item(53, 2)

                Notizb.Text = EG.Item(54, 2)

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


                ' Cleared only after every field has been assigned, so the freshly loaded contract
                ' counts as unchanged.
                datenänderung = False

                ' Set last, so a path exists only after a load that read every field.
                Dateiname = OpenFileDialog1.FileName 'Dateiname merken zum überschreiben
                Me.Text = toolname + Programmname + "     " + Dateiname  '''''wird in der Kopfzeile angezeigt.

                TTs.Text = Dateiname

            End If
        Catch ex As Exception
            ' An error during loading ends up here; the message goes to the status line, and the
            ' controls keep whatever mix of old and new values they had reached.
            TTs.Text = "Fehler: " + ex.Message
        End Try

        ' Reached after a cancelled dialog or a caught error, but not after the early exits above.
        KeyPreview = True


    End Sub

    ''' <summary>
    ''' Resets every input to its default, clears the file path and change flag, and hides results.
    ''' The title loses the file name.
    ''' </summary>
    Private Sub leeren()


        Try


            EG.Focus()
            ' Results shown for the previous contract would no longer match the reset inputs.
            Ausblenden()

            Me.Text = toolname + Programmname


            ' Cleared before the defaults are set, so a New counts as unchanged and Änderungscheck
            ' will not prompt for it.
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
            ' Default interest of 5.5; the second contract side below starts at 10 instead.
            Zins.Value = 5.5

            ' Index 2 matches the fallback öffnen uses for this combo.
            combo5.SelectedIndex = 2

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

            combo1b.SelectedIndex = 0
            ALa.Value = 0
            check1b.Checked = False
            combo3b.SelectedIndex = 0
            ALb.Value = 0
            Anpassungb.Value = 100
            Anpassung2b.Value = 100
            combo6neu.SelectedIndex = 0
            combo6bneu.SelectedIndex = 0
            zinsb.Value = 10

            combo5b.SelectedIndex = 2

            Betragb.Value = 0
            combo2b.SelectedIndex = 0
            comboV.SelectedIndex = 0
            check2b.Checked = False
            check3b.Checked = True
            MinJahre.Value = 0
            MaxJahre.Value = 0
            Notizb.Text = "Notiz:"

            Aufschubjahre.Value = 0
            GebJahr.Value = 0
            Betrag3.Value = 0
            Auszdatum.Value = Today
            Betrag3b.Value = 0
            P_Datum1.Value = Today
            A_Kosten.Value = 0
            B_Kosten.Value = 0
            D1_Kosten.Value = 0
            Combo7.SelectedIndex = 0
            Combo7b.SelectedIndex = 0
            A_Kostenb.Value = 0
            B_Kostenb.Value = 0
            D1_Kostenb.Value = 0

            TTs.BackColor = System.Drawing.Color.Empty
            TTs.Text = ""

        Catch ex As Exception
            ' Unlike öffnen, errors here are shown in a message box, not in the status line.
            MsgBox("Fehler: " + ex.Message)
        End Try


    End Sub
    ''' <summary>
    ''' Hides both result boxes and disables p and the print, PDF and Excel commands.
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
            MsgBox("Fehler: " + ex.Message)
        End Try


    End Sub
    ''' <summary>
    ''' Mirror of Ausblenden; it makes the result boxes visible and re-enables the same four
    ''' commands.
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
            MsgBox("Fehler: " + ex.Message)
        End Try

    End Sub
    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click


        ' Focus moves to the grid before saving, away from the field being edited.
        EG.Focus()

        speichern()

    End Sub
    Private Sub SpeichernUnterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem.Click

        EG.Focus()

        speichern()


    End Sub
    ''' <summary>
    ''' Only this handler calls speichernunter; the two handlers above both call speichern.
    ''' </summary>
    Private Sub SpeichernUnterToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem1.Click

        EG.Focus()

        speichernunter()


    End Sub

    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        öffnen()
        ' Runs even when opening was cancelled or failed, so results are hidden in every case.
        Ausblenden()
    End Sub

    Private Sub NeuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuToolStripMenuItem.Click

        Änderungscheck()
        If datenänderung = True Then Exit Sub
        ' leeren runs after No or a successful save; unsaved input stays when the save failed.
        leeren()
    End Sub

    ''' <summary>
    ''' Asks whether unsaved input should be saved. On return, a False flag means the caller may
    ''' discard the input, and True means it must be kept. If the flag is already False, nothing is
    ''' asked.
    ''' </summary>
    Private Sub Änderungscheck()

        Dim antwort As Object

        Try

            ' Moves focus to the toolbar before the question is shown.
            ToolStrip1.Focus()


            If datenänderung = True Then
                ' Chr(13) breaks the message into lines; YesNo allows only the two answers tested
                ' below.
                antwort = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." + Chr(13) + "Wir empfehlen Ihnen Ihre Eingaben zu speichern." + Chr(13) + Chr(13) + "Möchten Sie nun speichern ?", MsgBoxStyle.YesNo, "Speichern")


                If antwort = MsgBoxResult.No Then

                    ' Choosing No discards the input: the flag is cleared so the caller goes on.
                    datenänderung = False
                    Exit Sub

                ElseIf antwort = MsgBoxResult.Yes Then
                    '''''speicherroutine aufrufen

                    speichern()

                    ' The flag stays True and the input stays when a cancelled or failed Save As left
                    ' Dateiname empty.
                    If Dateiname = "" Then
                        Exit Sub
                    End If

                    ' Cleared only after the save yielded a file name.
                    datenänderung = False


                End If

            End If

        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try


    End Sub
    Private Sub RückgängigToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RückgängigToolStripMenuItem.Click

        ' Undoes the last edit of the focused field. Ctrl+Z is not sent, as it is this item's own
        ' shortcut and would only call this handler again.
        If TypeOf ActiveControl Is TextBoxBase Then CType(ActiveControl, TextBoxBase).Undo()

    End Sub
    ''' <summary>
    ''' Selects from the start to the end of the current line in the focused control, then cuts it.
    ''' The command acts on that whole line, not just on an existing selection.
    ''' </summary>
    Private Sub AusschneidenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AusschneidenToolStripMenuItem.Click

        System.Windows.Forms.SendKeys.Send("{home}")
        System.Windows.Forms.SendKeys.Send("+({end})")
        System.Windows.Forms.SendKeys.Send("^(X)")

    End Sub
      ''' <summary>
      ''' Same selection as for cutting, then copies the line with Ctrl+C.
      ''' </summary>
      Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click

        System.Windows.Forms.SendKeys.Send("{home}")
        System.Windows.Forms.SendKeys.Send("+({end})")
        System.Windows.Forms.SendKeys.Send("^(C)")

    End Sub

    ''' <summary>
    ''' The pasted text replaces the whole current line, because it is selected first.
    ''' </summary>
    Private Sub EinfügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EinfügenToolStripMenuItem.Click

        System.Windows.Forms.SendKeys.Send("{home}")
        System.Windows.Forms.SendKeys.Send("+({end})")
        System.Windows.Forms.SendKeys.Send("^(V)")

    End Sub
    Private Sub HilfeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HilfeToolStripMenuItem.Click
        ' Sends F1 to the focused control so the usual help handling runs; True waits until the
        ' key is processed.
        My.Computer.Keyboard.SendKeys("{F1}", True)
    End Sub


    ''' <summary>
    ''' Works because KeyPreview is set: Enter moves focus to the next control in tab order like
    ''' Tab. Handled stops the Enter from reaching the focused control.
    ''' </summary>
    Private Sub Form1_Keydown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown


        If e.KeyCode = Keys.Enter Then

            ProcessTabKey(True)

            e.Handled = True
        End If

    End Sub


End Class
