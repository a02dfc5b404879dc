' Drives a form that tests, step by step, whether the Zinsschranke applies, and works out how much
' net interest expense is deductible in a business year. Gesamtauswertung re-runs the step tests
' whenever a combo box or check box changes, setting the step2 to step5 flags and the status
' labels. rechnen reads the amounts from the text inputs into column 2 of the fg grid and derives
' EBITDA, the 30% cap, the carry-forwards and the deductible and non-deductible parts. The inputs
' are stored in the EG grid: Eingabedaten copies control states into fixed rows before saving, and
' öffnen reads the same rows back while starten is False. Focus handlers record each control's old
' value and set datenänderung when it differs on leaving.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills column 2 of fg: rows 0 to 12 hold inputs and derived amounts, rows 17 to 25 split the
    ''' carry-forwards, and rows 13 to 15 hold the result. Any exception is swallowed, so the rows
    ''' after the failing step keep their old values.
    ''' </summary>
    Private Sub rechnen()
        Try
            ' While starten is False, as during öffnen, nothing is read from the controls, but
            ' rows 13 to 15 below are still recomputed from whatever fg already holds.
            If starten = True Then
                fg(0, 2) = Combo4.Text 'Wirtschaftsjahr
                fg(1, 2) = Val(Str(Gewinn.Text)) 'EBT
                fg(2, 2) = Val(Str(ZE.Text)) 'Zinserträge lt. GuV
                fg(3, 2) = Val(Str(ZA.Text)) 'Zinsaufwendungen lt. GuV
                fg(4, 2) = Val(Str(AFA.Text)) 'Abschreibungen
                ' Example: EBT 1,000,000, income 100,000, expense 4,000,000, depreciation 500,000
                ' gives 5,400,000, and 30% of that is 1,620,000.
                fg(5, 2) = fg(1, 2) + fg(3, 2) - fg(2, 2) + fg(4, 2) 'EBITDA
                fg(6, 2) = 0.3 * fg(5, 2) 'abzugsfähiger Anteil (30%)
                ' The EBITDA carry-forward is counted only when the third Combo4 entry is
                ' selected; otherwise the cap is the 30% share alone.
                If Combo4.SelectedIndex = 2 Then
                    fg(7, 2) = Val(Str(EBITDA_Vortrag.Text))
                Else
                    fg(7, 2) = 0
                End If 'EBITDA-Vortrag, falls nach 2007 begonnen
                fg(8, 2) = fg(6, 2) + fg(7, 2) 'Maximal abzugsfähig in Wirtschaftsjahr
                fg(10, 2) = fg(3, 2) - fg(2, 2)  'Nettozinsaufwand Wirtschaftsjahr
                fg(11, 2) = Val(Str(Zinsvortrag.Text))  'Zinsvortrag
                fg(12, 2) = fg(3, 2) - fg(2, 2) + fg(11, 2) 'Nettozinsaufwand zusammen
                Dim Differenz As Double = fg(8, 2) - fg(12, 2) 'maximal abzugsfähig zw. nettozinsaufwand des wj, EBITDA laufendes WJ vorab und vortrag zinsvortrag...
                ' A negative cap allows nothing, so Differenz becomes the negated combined net
                ' interest, and the Else branch below marks all of it as non-deductible.
                If fg(8, 2) < 0 Then
                    Differenz = -fg(12, 2)
                End If
                ' A positive Differenz means the cap covers current net interest and the interest
                ' carry-forward; the room left over, minus the EBITDA_Vortrag input, goes to row
                ' 23 if positive and to row 24 if not.
                If Differenz > 0 Then
                    fg(22, 2) = Val(Str(EBITDA_Vortrag.Text)) 'Zinsvortragsbezogene Zinsen, Zinsvortrag des WJ
                    fg(25, 2) = Differenz 'Zinsaufwand des Wirtschaftsjahres und Zinsvortrag abzugsfähig
                    If fg(25, 2) - fg(22, 2) > 0 Then
                        fg(23, 2) = fg(25, 2) - fg(22, 2) 'Pos. EBITDA-Vortrag für die Zukunft für Zinsvortrag des WJ möglich
                        fg(24, 2) = 0 'Minusbetrag bleibt als EBITDA-VortragZinsvortrag des WJ für die Zukunft nicht nutzbar
                    Else
                        fg(24, 2) = -(fg(25, 2) - fg(22, 2)) 'Minusbetrag bleibt als EBITDA-VortragZinsvortrag des WJ für die Zukunft nicht nutzbar
                        fg(23, 2) = 0 'Pos. EBITDA-Vortrag für die Zukunft für Zinsvortrag des WJ möglich
                    End If
                    fg(17, 2) = Val(Str(Zinsvortrag.Text)) 'alter Zinsvortrag für die Zukunft möglich
                    fg(18, 2) = 0 'Minusbetrag bleibt als alter Zinsvortrag für die Zukunft nicht nutzbar
                    fg(19, 2) = Val(Str(Zinsvortrag.Text)) 'alter Zinsvortrag für die Zukunft nicht möglich
                    fg(20, 2) = 0 'Pos. alter Zinsvortrag für die Zukunft nicht möglich
                Else
                    fg(17, 2) = Val(Str(Zinsvortrag.Text)) 'alter Zinsvortrag für die Zukunft möglich
                    ' Continuing the example with no carry-forwards: Differenz is -2,280,000, so
                    ' row 20 is 2,280,000, row 18 becomes 2,280,000 and row 19 becomes 0.
                    fg(20, 2) = -Differenz 'Minusbetrag bleibt als alter Zinsvortrag für die Zukunft nicht nutzbar
                    If fg(20, 2) - fg(17, 2) > 0 Then
                        fg(18, 2) = fg(20, 2) - fg(17, 2) 'Pos. alter Zinsvortrag für die Zukunft möglich
                        fg(19, 2) = 0 'Minusbetrag bleibt als alter Zinsvortrag für die Zukunft nicht nutzbar
                    Else
                        fg(19, 2) = -(fg(20, 2) - fg(17, 2)) 'Minusbetrag bleibt als alter Zinsvortrag für die Zukunft nicht nutzbar
                        fg(18, 2) = 0 'Pos. alter Zinsvortrag für die Zukunft möglich
                    End If
                    fg(22, 2) = Val(Str(EBITDA_Vortrag.Text)) 'Zinsvortragsbezogene Zinsen, EBITDA-Vortrag des WJ
                    fg(23, 2) = 0 'Pos. EBITDA Vortrag für die Zukunft nicht möglich
                    fg(24, 2) = Val(Str(EBITDA_Vortrag.Text)) 'Minusbetrag bleibt als EBITDA-Vortrag für die Zukunft nicht nutzbar
                    fg(25, 2) = 0 'Pos. EBITDA-Vortrag für die Zukunft nicht möglich
                End If
            End If
            ' Row 14 is the net amount to add back to profit. In the example it is 2,280,000, so
            ' row 13 is 3,900,000 minus 2,280,000, which gives 1,620,000 deductible, and row 15 is
            ' 3,280,000.
            fg(14, 2) = fg(18, 2) - fg(19, 2)
            fg(13, 2) = fg(3, 2) - fg(2, 2) - fg(14, 2)
            fg(15, 2) = fg(1, 2) + fg(14, 2)
            ' In the positive branch row 14 is minus the interest carry-forward, so row 13 is set
            ' back to the plain net interest and row 14 is shown as the positive deductible part
            ' of the carry-forward.
            If fg(14, 2) < 0 Then 'Behandlung der Vortrage
                fg(13, 2) = fg(13, 2) + fg(14, 2)
                fg(14, 1) = "abziehbarer Teil des Zinsvortrags"
                fg(14, 2) = -fg(14, 2)
            Else
                fg(14, 1) = "Nicht abzugsfähiger Zinsaufwand"
            End If
        Catch
        End Try
    End Sub


    ''' <summary>
    ''' Writes each control's state into column 2 of EG using the same rows that öffnen reads back;
    ''' rows 13 and 14 are not written here.
    ''' </summary>
    Private Sub Eingabedaten()
        Try 'Eingabe
            EG(1, 2) = Combo1.SelectedIndex
            EG(2, 2) = Combo2.SelectedIndex
            EG(3, 2) = Check1.Checked
            EG(4, 2) = Check2.Checked
            EG(5, 2) = Check3.Checked
            EG(6, 2) = Combo3.SelectedIndex
            EG(7, 2) = Zinsertrag.Value
            EG(8, 2) = Zinsaufwand.Value
            EG(9, 2) = Gewinn.Value
            EG(10, 2) = ZE.Value
            EG(11, 2) = ZA.Value
            EG(12, 2) = AFA.Value
            EG(15, 2) = Zinsvortrag.Value
            EG(16, 2) = EBITDA_Vortrag.Value
            EG(17, 2) = Combo4.SelectedIndex
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click, SpeichernUnterToolStripMenuItem.Click
        ' Moving focus onto the grid ends editing in the active input, so its Leave and LostFocus
        ' handlers run before the values are copied and saved.
        EG.Focus()
        speichern()
    End Sub
    ''' <summary>
    ''' Loads a comma-separated grid file into EG and then restores every control from the fixed
    ''' rows that Eingabedaten writes.
    ''' </summary>
    Private Sub öffnen()
        Try
            OpenFileDialog1.Filter = "(*.ZSR)|*.ZSR"
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Setting the controls below raises their change events; starten False keeps
                ' rechnen from reading inputs that are still half loaded.
                starten = False
                EG.LoadGrid(OpenFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed)
                dateiname = OpenFileDialog1.FileName
                Me.Text = Programmname & "     " & dateiname
                TTs.Text = dateiname
                TabC.SelectedIndex = 0 'erste Reiter zuerst aufrufen
                ' The cell must hold a number from 0 to 255 for CByte. If it doesn't, the Catch
                ' reports the error, skips the rest, and sets starten back to True.
                Combo1.SelectedIndex = CByte(EG(1, 2))
                Combo2.SelectedIndex = CByte(EG(2, 2))
                ' Empty check-box cells leave the current state unchanged instead of unchecking
                ' the box.
                If EG(3, 2) <> Nothing Then Check1.Checked = EG(3, 2)
                If EG(4, 2) <> Nothing Then Check2.Checked = EG(4, 2)
                If EG(5, 2) <> Nothing Then Check3.Checked = EG(5, 2)
                Combo3.SelectedIndex = CByte(EG(6, 2))
                ' An empty amount cell leaves the control's current value in place.
                If EG(7, 2) <> "" Then Zinsertrag.Value = EG(7, 2)
                If EG(8, 2) <> "" Then Zinsaufwand.Value = EG(8, 2)
                If EG(9, 2) <> "" Then Gewinn.Value = EG(9, 2)
                If EG(10, 2) <> "" Then ZE.Value = EG(10, 2)
                If EG(11, 2) <> "" Then ZA.Value = EG(11, 2)
                If EG(12, 2) <> "" Then AFA.Value = EG(12, 2)
                If EG(15, 2) <> "" Then Zinsvortrag.Value = EG(15, 2)
                If EG(16, 2) <> "" Then EBITDA_Vortrag.Value = EG(16, 2)
                Combo4.SelectedIndex = CByte(EG(17, 2))
                ' Loaded values count as unchanged, and starten is set back to True only after all
                ' controls are restored.
                datenänderung = False
                starten = True
            End If
        Catch ex As Exception
            starten = True
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Copies the inputs into EG first, so the file holds the state shown on screen.
    ''' </summary>
    Private Sub speichernunter() Handles SpeichernUnterToolStripMenuItem1.Click
        Try
            Eingabedaten()
            SaveFileDialog1.Filter = "(*.ZSR)|*.ZSR"
            SaveFileDialog1.FileName = dateiname
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Uses the same comma text format as LoadGrid in öffnen, so saved files can be
                ' opened again.
                EG.SaveGrid(SaveFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
                dateiname = SaveFileDialog1.FileName
                ' The open dialog now starts at the file just saved.
                OpenFileDialog1.FileName = dateiname
                Me.Text = Programmname & "     " & dateiname
                datenänderung = False
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' With a known file name it saves without a dialog; otherwise it falls through to
    ''' speichernunter, which asks for a name.
    ''' </summary>
    Private Sub speichern()
        Try
            If dateiname <> "" Then
                Eingabedaten()
                SaveFileDialog1.FileName = dateiname
                EG.SaveGrid(SaveFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
                datenänderung = False
            Else
                SaveFileDialog1.FileName = ""
                speichernunter()
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub ToolStripButtonNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonNeu.Click, NeuToolStripMenuItem.Click

        neu()

    End Sub

    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        TabC.SelectedIndex = 0
        öffnen()
    End Sub

    ''' <summary>
    ''' Step 1 compares net interest plus the interest carry-forward with 3,000,000. Example:
    ''' expense 3,500,000 and income 600,000 with no carry-forward gives 2,900,000, so the rest is
    ''' skipped.
    ''' </summary>
    Private Sub Gesamtauswertung()
        Try
            Zinssaldo = Val(Str(Zinsaufwand.Text)) - Val(Str(Zinsertrag.Text))
            Prüfwert = Zinssaldo + Val(Str(Zinsvortrag.Text))
            If Prüfwert >= 3000000 Then
                QE.Text = "Weiter mit Schritt 2"
                TTs.BackColor = Nothing
                step2 = True
            Else : QE.Text = "Der Zinsaufwand ist voll abzugsfähig. Weitere Prüfschritte sind nicht erforderlich."
                ' Every later flag is cleared, so no later step is left marked as pending.
                step2 = False : step3 = False : step4 = False : step5 = False
                Exit Sub
            End If
            ' Combo1 and Combo2 together choose the next step: 1 and 1 go to step 5, 0 and 1 to
            ' step 4, and 0 and 0 or 1 and 0 to step 3. Any other pair, such as no selection,
            ' leaves the flags as they were.
            If Combo1.SelectedIndex = 1 And Combo2.SelectedIndex = 1 Then
                QE2.Text = "Weiter mit Schritt 5. Die Zinsschranke kommt zur Anwendung."
                step3 = False : step4 = False : step5 = True
            ElseIf Combo1.SelectedIndex = 0 And Combo2.SelectedIndex = 0 Then
                QE2.Text = "Weiter mit Schritt 3"
                TTs.BackColor = Nothing
                step3 = True : step4 = False : step5 = False
            ElseIf Combo1.SelectedIndex = 0 And Combo2.SelectedIndex = 1 Then
                QE2.Text = "Weiter mit Schritt 4"
                TTs.BackColor = Nothing
                step3 = False : step4 = True : step5 = False
            ElseIf Combo1.SelectedIndex = 1 And Combo2.SelectedIndex = 0 Then
                QE2.Text = "Weiter mit Schritt 3"
                TTs.BackColor = Nothing
                step3 = True : step4 = False : step5 = False
            End If
            ' Any ticked check box leads to step 5. Without one, Combo1 index 0 moves on to step 4
            ' and index 1 ends the test.
            If step3 = True Then
                If Combo1.SelectedIndex = 0 Then
                    If Check1.Checked = True Or Check2.Checked = True Or Check3.Checked = True Then
                        Qe3.Text = "Weiter mit Schritt 5. Die Zinsschranke kommt zur Anwendung."
                        step4 = False : step5 = True
                    Else
                        Qe3.Text = "Weiter mit Schritt 4"
                        step4 = True : step5 = False
                    End If
                ElseIf Combo1.SelectedIndex = 1 Then
                    If Check1.Checked = True Or Check2.Checked = True Or Check3.Checked = True Then
                        Qe3.Text = "Weiter mit Schritt 5. Die Zinsschranke kommt zur Anwendung."
                        step4 = False : step5 = True
                    Else
                        Qe3.Text = "Keine Anwendung der Zinsschranke: § 8a (3) KStG"
                        step4 = False : step5 = False
                    End If
                End If
            End If
            ' This runs after step 3, so it also sees a step4 set there; only Combo3 index 1 leads
            ' to step 5.
            If step4 = True Then
                If Combo3.SelectedIndex = 1 Then
                    step5 = True
                    Qe4.Text = "Weiter mit Schritt 5. Die Zinsschranke kommt zur Anwendung."
                Else
                    step5 = False
                    Qe4.Text = "Der Zinsaufwand ist voll abzugsfähig. Weitere Prüfschritte sind nicht erforderlich."
                End If
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Only the combo boxes and check boxes re-run the evaluation; changing an amount or Combo4
    ''' does not.
    ''' </summary>
    Private Sub Combo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo1.SelectedIndexChanged, Combo2.SelectedIndexChanged
        Gesamtauswertung()
    End Sub
    Private Sub Check_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check3.CheckedChanged, Check2.CheckedChanged, Check1.CheckedChanged
        Gesamtauswertung()
    End Sub
    Private Sub Combo3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo3.SelectedIndexChanged
        Gesamtauswertung()
    End Sub

    ''' <summary>
    ''' Compares against wertalt, which the GotFocus handler stored when the box was entered.
    ''' </summary>
    Private Sub TextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Zinsaufwand.Leave, Zinsertrag.Leave, AFA.Leave, Gewinn.Leave, Zinsvortrag.Leave, EBITDA_Vortrag.Leave
        Try
            tb = sender
            If wertalt <> tb.Text Then
                datenänderung = True
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub TextBox_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Zinsaufwand.LostFocus, Zinsertrag.LostFocus, AFA.LostFocus, Gewinn.LostFocus, Zinsvortrag.LostFocus, EBITDA_Vortrag.LostFocus
        Try
            tb = sender
            ' Empty text becomes 0, so rechnen and the save code always see a number, and a box
            ' that started empty counts as changed.
            If tb.Text = "" Then tb.Text = 0
            If wertalt <> tb.Text Then
                datenänderung = True
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' tb, tk and tc are shared fields, so only the most recently focused control of each kind is
    ''' tracked.
    ''' </summary>
    Private Sub TextBox_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Zinsaufwand.GotFocus, Zinsertrag.GotFocus, AFA.GotFocus, Gewinn.GotFocus, Zinsvortrag.GotFocus, EBITDA_Vortrag.GotFocus
        tb = sender
        wertalt = tb.Text
    End Sub
    Private Sub combo_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo1.GotFocus, Combo2.GotFocus, Combo3.GotFocus, Combo4.GotFocus
        tk = sender
        comboindexalt = tk.SelectedIndex
    End Sub
    Private Sub combo_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo1.Leave, Combo2.Leave, Combo3.Leave, Combo4.Leave
        tk = sender
        If tk.SelectedIndex <> comboindexalt Then
            datenänderung = True
        End If
    End Sub
    Private Sub checkbox_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check3.GotFocus, Check2.GotFocus, Check1.GotFocus
        tc = sender
        checkindexalt = tc.Checked
    End Sub
    Private Sub checkbox_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check3.Leave, Check2.Leave, Check1.Leave
        tc = sender
        If tc.Checked <> checkindexalt Then
            datenänderung = True
        End If
    End Sub
    Private Sub RückgängigToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RückgängigToolStripMenuItem.Click
        ' This removes the last character of the focused text box, as End and Backspace do.
        Dim feld = TryCast(ActiveControl, TextBoxBase)
        ' If no text box has focus, or the box is empty, nothing happens.
        If feld IsNot Nothing AndAlso feld.TextLength > 0 Then feld.Select(feld.TextLength - 1, 1) : feld.SelectedText = ""
    End Sub
End Class
