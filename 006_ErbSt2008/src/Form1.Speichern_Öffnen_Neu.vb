' Saves, loads and resets the calculator's inputs, using grid EG as the store: each field has its
' own row from 1 to 39, with its value in column 2. Eingabedaten copies the controls into those
' rows. speichern and speichernunter call it and then write the grid as comma-separated text,
' while öffnen reads such a file and puts each row back into the same control. Dateiname,
' datenänderung and abbruch are shared: an empty Dateiname sends speichern to the Save As dialog,
' and abbruch tells the closing handler whether the save went through.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The row numbers are the file layout, because öffnen reads row n back into the same control,
    ''' so any new field needs the same row in both methods. An exception stops copying at that row
    ''' and leaves later rows with their old values; the only sign is fehlertext in the status text.
    ''' </summary>
    Private Sub Eingabedaten()
        Try
            EG.Item(1, 2) = c1b.SelectedIndex
            EG.Item(2, 2) = c2b.SelectedIndex
            EG.Item(3, 2) = c5b.SelectedIndex
            EG.Item(4, 2) = Versorgungsbezug.Value
            EG.Item(5, 2) = Proz.Value
            EG.Item(6, 2) = BV1.Value
            EG.Item(7, 2) = BV2.Value
            EG.Item(8, 2) = IV1.Value
            EG.Item(9, 2) = IV2.Value
            EG.Item(10, 2) = IV3.Value
            EG.Item(11, 2) = check1.Checked
            EG.Item(12, 2) = SV1.Value
            EG.Item(13, 2) = SV2.Value
            EG.Item(14, 2) = SV3.Value
            EG.Item(15, 2) = NS1.Value
            EG.Item(16, 2) = NS2.Value
            EG.Item(17, 2) = NS3.Value
            EG.Item(18, 2) = NS4.Value
            EG.Item(19, 2) = BV1a.Value
            EG.Item(20, 2) = BV2a.Value
            EG.Item(21, 2) = rb1.Checked
            EG.Item(22, 2) = rb2.Checked
            EG.Item(23, 2) = BSatz.Value
            EG.Item(24, 2) = SV1a.Value
            EG.Item(25, 2) = SV2a.Value
            ' The date is stored as displayed text, and öffnen assigns it back to Erbdatum.Value,
            ' so loading depends on that text converting back into a date.
            EG.Item(26, 2) = SV3a.Value
            EG.Item(27, 2) = NS1a.Value
            EG.Item(28, 2) = NS2a.Value
            EG.Item(29, 2) = NS3a.Value
            EG.Item(30, 2) = NS4a.Value
            EG.Item(31, 2) = IV1a.Value
            EG.Item(32, 2) = Erbdatum.Text
            EG.Item(33, 2) = Zugewinnausgleich.Value
            EG.Item(34, 2) = rb3.Checked
            EG.Item(35, 2) = rb4.Checked
            EG.Item(36, 2) = rb5.Checked
            EG.Item(37, 2) = comboBV1.SelectedIndex
            EG.Item(38, 2) = comboBV2.SelectedIndex
            EG.Item(39, 2) = LohnProz.Value

        Catch
            TTs.Text = fehlertext
        End Try

    End Sub

    Private Sub speichern()
        Try
            ' A non-empty Dateiname comes from an earlier open or Save As, so the file is
            ' overwritten without a dialog.
            If Dateiname <> "" Then
                Eingabedaten()
                SaveFileDialog1.FileName = Dateiname
                ' Uses the same format and flags that öffnen passes to LoadGrid, so rows line up
                ' when the file is read back.
                EG.SaveGrid(SaveFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.VisibleOnly)
                ' Cleared only after the write succeeds, so the closing prompt stops asking.
                datenänderung = False
            Else
                ' With no file yet, the dialog opens without a proposed name.
                SaveFileDialog1.FileName = ""
                speichernunter()
            End If

        Catch
            ' A failed save keeps the form open through the abbruch check in Form1_formclosing.
            abbruch = True
            TTs.Text = fehlertext
        End Try

    End Sub

    Private Sub speichernunter()
        Try
            ' Runs before the dialog appears, so EG holds the current values whether or not the
            ' user confirms.
            Eingabedaten()
            SaveFileDialog1.Filter = "(*.ESS)|*.ESS"
            ' OK resets abbruch to False; Cancel sets it to True, which tells a pending close to
            ' stay open.
            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                EG.SaveGrid(SaveFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.VisibleOnly)
                Dateiname = SaveFileDialog1.FileName
                Me.Text = "Erbschaftsteuer-Rechner " & Programmname & "     " & Dateiname
                TTs.Text = Dateiname
                datenänderung = False
                abbruch = False
            Else
                abbruch = True
            End If
        Catch
            abbruch = True
            TTs.Text = fehlertext
        End Try

    End Sub

    Private Sub öffnen()

        Try
            OpenFileDialog1.Filter = "(*.ESS)|*.ESS"
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' EG is overwritten before any value is converted, so an exception further down
                ' leaves the controls only partly loaded.
                EG.LoadGrid(OpenFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.VisibleOnly)
                Dateiname = OpenFileDialog1.FileName
                Me.Text = "Erbschaftsteuer-Rechner " & Programmname & "     " & Dateiname
                TTs.Text = Dateiname
                TabC1.SelectedIndex = 0
                ' CByte accepts only 0 to 255, so a stored index such as -1 (a combo with no
                ' selection) or a non-numeric cell raises an exception that ends loading in the
                ' Catch block.
                c1b.SelectedIndex = CByte(EG.Item(1, 2))
                c2b.SelectedIndex = CByte(EG.Item(2, 2))
                c5b.SelectedIndex = CByte(EG.Item(3, 2))
                ' An empty cell leaves the control's current value in place instead of failing the
                ' conversion.
                If EG.Item(4, 2) <> "" Then Versorgungsbezug.Value = EG.Item(4, 2)
                If EG.Item(5, 2) <> "" Then Proz.Value = EG.Item(5, 2)
                If EG.Item(6, 2) <> "" Then BV1.Value = EG.Item(6, 2)
                If EG.Item(7, 2) <> "" Then BV2.Value = EG.Item(7, 2)
                If EG.Item(8, 2) <> "" Then IV1.Value = EG.Item(8, 2)
                If EG.Item(9, 2) <> "" Then IV2.Value = EG.Item(9, 2)
                If EG.Item(10, 2) <> "" Then IV3.Value = EG.Item(10, 2)
                ' Unlike the numeric rows, there is no empty check here, so the cell must convert
                ' to a Boolean.
                check1.Checked = EG.Item(11, 2)
                If EG.Item(12, 2) <> "" Then SV1.Value = EG.Item(12, 2)
                If EG.Item(13, 2) <> "" Then SV2.Value = EG.Item(13, 2)
                If EG.Item(14, 2) <> "" Then SV3.Value = EG.Item(14, 2)
                If EG.Item(15, 2) <> "" Then NS1.Value = EG.Item(15, 2)
                If EG.Item(16, 2) <> "" Then NS2.Value = EG.Item(16, 2)
                If EG.Item(17, 2) <> "" Then NS3.Value = EG.Item(17, 2)
                If EG.Item(18, 2) <> "" Then NS4.Value = EG.Item(18, 2)
                If EG.Item(19, 2) <> "" Then BV1a.Value = EG.Item(19, 2)
                If EG.Item(20, 2) <> "" Then BV2a.Value = EG.Item(20, 2)
                If EG.Item(21, 2) <> "" Then rb1.Checked = EG.Item(21, 2)
                If EG.Item(22, 2) <> "" Then rb2.Checked = EG.Item(22, 2)
                If EG.Item(23, 2) <> "" Then BSatz.Value = EG.Item(23, 2)
                If EG.Item(24, 2) <> "" Then SV1a.Value = EG.Item(24, 2)
                If EG.Item(25, 2) <> "" Then SV2a.Value = EG.Item(25, 2)
                If EG.Item(26, 2) <> "" Then SV3a.Value = EG.Item(26, 2)
                If EG.Item(27, 2) <> "" Then NS1a.Value = EG.Item(27, 2)
                If EG.Item(28, 2) <> "" Then NS2a.Value = EG.Item(28, 2)
                If EG.Item(29, 2) <> "" Then NS3a.Value = EG.Item(29, 2)
                If EG.Item(30, 2) <> "" Then NS4a.Value = EG.Item(30, 2)
                If EG.Item(31, 2) <> "" Then IV1a.Value = EG.Item(31, 2)
                If EG.Item(32, 2) <> "" Then Erbdatum.Value = EG.Item(32, 2)
                If EG.Item(33, 2) <> "" Then Zugewinnausgleich.Value = EG.Item(33, 2)
                rb3.Checked = EG.Item(34, 2)
                rb4.Checked = EG.Item(35, 2)
                rb5.Checked = EG.Item(36, 2)
                comboBV1.SelectedIndex = CByte(EG.Item(37, 2))
                comboBV2.SelectedIndex = CByte(EG.Item(38, 2))
                If EG.Item(39, 2) <> "" Then LohnProz.Value = EG.Item(39, 2)
                ' Hides the same controls that neu hides, so a loaded file starts from the same
                ' visible state as a new calculation.
                c6b.Visible = False
                fgE.Visible = False
                Label46.Visible = False
                NR.Visible = False

                ' Cleared after all the assignments, so any flag set while the controls were being
                ' filled does not survive the load.
                datenänderung = False
            End If

        Catch
            ' After a failed load the file is not treated as current: the next save goes through
            ' Save As, and closing will prompt.
            Dateiname = ""
            Me.Text = "Erbschaftsteuer-Rechner " & Programmname
            datenänderung = True
            TTs.Text = fehlertext
        End Try
        ' KeyPreview lets the form see key presses before the focused control, which Form1_Keydown
        ' relies on to handle Enter.
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' Restores the defaults: Proz is 100, rb1 and rb3 are checked, the date is today and the other
    ''' numeric fields are 0.
    ''' </summary>
    Private Sub neu()
        GroupBox1.Focus()
        Me.Text = "Erbschaftsteuer-Rechner " & Programmname
        datenänderung = False
        ' With Dateiname empty, the next speichern opens the Save As dialog.
        Dateiname = ""

        Vorteil.Text = "--"
        Try

            c1b.SelectedIndex = 0
            c2b.SelectedIndex = 0
            c5b.SelectedIndex = 0
            c6b.SelectedIndex = 0
            Versorgungsbezug.Value = 0
            Proz.Value = 100
            BV1.Value = 0
            BV2.Value = 0
            IV1.Value = 0
            IV2.Value = 0
            IV3.Value = 0
            check1.Checked = False
            SV1.Value = 0
            SV2.Value = 0
            SV3.Value = 0
            NS1.Value = 0
            NS2.Value = 0
            NS3.Value = 0
            NS4.Value = 0
            BV1a.Value = 0
            BV2a.Value = 0
            BSatz.Value = 0
            rb1.Checked = True
            rb2.Checked = False
            SV1a.Value = 0
            SV2a.Value = 0
            SV3a.Value = 0
            NS1a.Value = 0
            NS2a.Value = 0
            NS3a.Value = 0
            NS4a.Value = 0
            IV1a.Value = 0
            Erbdatum.Value = Today
            Zugewinnausgleich.Value = 0
            rb3.Checked = True
            comboBV1.SelectedIndex = 0
            comboBV2.SelectedIndex = 0
            LohnProz.Value = 0
            c6b.Visible = False
            fgE.Visible = False
            Label46.Visible = False
            NR.Visible = False
            TTs.Text = ""
            TabC1.SelectedIndex = 0
        Catch
            TTs.Text = fehlertext
        End Try

    End Sub

    ''' <summary>
    ''' Selects the current line with Home and Shift+End, then copies it with Ctrl+C in whichever
    ''' control has focus.
    ''' </summary>
    Private Sub EinfügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(C)")
    End Sub

    Private Sub HilfeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Passing True waits until the F1 key press has been processed before returning.
        My.Computer.Keyboard.SendKeys("{F1}", True)
    End Sub

    Private Sub Form1_formclosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Combo1.Select()
        Try
            If datenänderung = True Then
                Dim frage As Object = MsgBox("Nicht gespeicherte Daten gehen beim Beenden des Programms verloren." & Chr(13) & Chr(13) & "Möchten Sie Ihre Daten speichern ?", MsgBoxStyle.YesNoCancel, "Beenden")
                ' Cancel keeps the form open; No ends the program at once without saving; Yes runs
                ' speichern.
                If frage = vbCancel Then
                    e.Cancel = True
                ElseIf frage = vbNo Then
                    End
                ElseIf frage = MsgBoxResult.Yes Then
                    ' Reset first, so a True left from an earlier cancelled Save As does not block
                    ' this close.
                    abbruch = False
                    speichern()
                    ' Set when the Save As dialog was cancelled or saving failed; the form stays
                    ' open so the data is not lost.
                    If abbruch = True Then
                        e.Cancel = True
                    End If
                End If

            End If
        Catch
            TTs.Text = fehlertext
        End Try

    End Sub

    Private Sub Form1_Keydown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Enter moves focus to the next control as Tab does, and marking it handled stops the key
        ' from being processed further.
        If e.KeyCode = Keys.Enter Then
            Me.ProcessTabKey(True)
            e.Handled = True
        End If
    End Sub


End Class
