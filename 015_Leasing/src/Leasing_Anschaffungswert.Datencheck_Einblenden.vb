' Validates the leasing inputs before a calculation, switches on the result and output controls,
' and routes the form's edit, help and print menu commands. datencheck fills blank fields with
' zero or today's date, then checks them in a fixed order and stops at the first failure. On a
' failure it highlights the field, switches TabA to the matching page and writes the message to
' TTs, and only a full pass sets datok to True. einblenden makes the result boxes visible and
' enables the print, PDF and Excel commands. The clipboard items send keystrokes that select the
' focused control's line before cutting, copying or pasting.
Imports System.Drawing
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input

Partial Public Class Leasing_Anschaffungswert
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Any early Return or caught exception leaves datok False, so the flag is meaningful only
    ''' after this call completes. Each failing check colors and focuses its control, so the user
    ''' lands on the first problem found.
    ''' </summary>
    Private Sub datencheck()
        Try

            ' Counts how many of the checked cells in the current grid row are filled.
            Dim a As Short
            ' Resets the current row of fgGewSt to the white style, so a red mark left by an
            ' earlier run on that row is cleared.
            Dim cr As CellRange = fgGewSt.GetCellRange(fgGewSt.Row, 1, fgGewSt.Row, fgGewSt.Cols.Count - 1)
            cr.Style = fgGewSt.Styles("white")
            ' Cleared first so that a True left by a previous run cannot survive a failing check.
            datok = False
            Dim datkleiner As Date = CDate("01.01.2008")
            ' Removes the previous message; each failing check writes its own.
            TTs.Text = ""
            ' Blank numeric fields become 0, so the zero checks below catch them rather than
            ' reading Value from an empty field.
            If Leasingrate.Text = "" Then Leasingrate.Value = 0
            If EffzivorSteu.Text = "" Then EffzivorSteu.Value = 0
            If Sz.Text = "" Then Sz.Value = 0
            If Ratenzahl.Text = "" Then Ratenzahl.Value = 0
            If restwert.Text = "" Then restwert.Value = 0
            ' Unparsable dates fall back to Today. If all four default this way, the ordering
            ' checks against AK_Datum pass, because equal dates do not count as earlier.
            If Not IsDate(AK_Datum.Text) Then AK_Datum.Value = Today
            If Not IsDate(Sz_Datum.Text) Then Sz_Datum.Value = Today
            If Not IsDate(Leasing_Datum.Text) Then Leasing_Datum.Value = Today
            If Not IsDate(RW_Datum.Text) Then RW_Datum.Value = Today
            ' The checks on Ratenzahl, EffzivorSteu and Leasingrate run in this order, and the
            ' first one that is zero ends the method, so later fields are not re-marked until it
            ' is fixed.
            If Ratenzahl.Value = 0 Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Geben Sie bitte die Anzahl der Leasingraten an."
                Ratenzahl.BackColor = Color.FromArgb(255, 160, 122)
                Ratenzahl.Focus()
                Return
            Else
                ' Each Else resets the highlight, so a field corrected since the last run loses
                ' its warning color.
                Ratenzahl.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
            End If
            If EffzivorSteu.Value = 0 Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Geben Sie bitte die Höhe des Effektivzinses der Leasingfinanzierung ein."
                EffzivorSteu.BackColor = Color.FromArgb(255, 160, 122)
                EffzivorSteu.Focus()
                Return
            Else
                EffzivorSteu.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
            End If
            If Leasingrate.Value = 0 Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Geben Sie bitte den Anschaffungswert ein."
                Leasingrate.BackColor = Color.FromArgb(255, 160, 122)
                Leasingrate.Focus()
                Return
            Else
                Leasingrate.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
            End If
            ' The date and grid checks run only when Check2 is checked; otherwise passing the
            ' three amount checks is enough to set datok.
            If Check2.Checked Then
                ' Moves each grid's selection to its top-left cell before the cells are read
                ' below.
                fgGewSt.Select(0, 0, 0, 0)
                fgEst.Select(0, 0, 0, 0)
                fgKöst.Select(0, 0, 0, 0)
                ' Payment dates may equal AK_Datum but must not precede it.
                If Sz_Datum.Value < AK_Datum.Value Then
                    TabA.SelectedIndex = 0
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das Datum der Sonderzahlung darf nicht vor dem Anschaffungsdatum liegen"
                    Sz_Datum.BackColor = Color.FromArgb(255, 160, 122)
                    Sz_Datum.Focus()
                    Return
                Else
                    Sz_Datum.BackColor = Color.Empty
                    TTs.BackColor = Color.Empty
                End If
                If Leasing_Datum.Value < AK_Datum.Value Then
                    TabA.SelectedIndex = 0
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das Datum der 1. Leasingrate darf nicht vor dem Anschaffungsdatum liegen"
                    Leasing_Datum.BackColor = Color.FromArgb(255, 160, 122)
                    Leasing_Datum.Focus()
                    Return
                Else
                    Leasing_Datum.BackColor = Color.Empty
                    TTs.BackColor = Color.Empty
                End If
                If RW_Datum.Value < AK_Datum.Value Then
                    TabA.SelectedIndex = 0
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das Datum der Restwertzahlung darf nicht vor dem Anschaffungsdatum liegen"
                    RW_Datum.BackColor = Color.FromArgb(255, 160, 122)
                    RW_Datum.Focus()
                    Return
                Else
                    RW_Datum.BackColor = Color.Empty
                    TTs.BackColor = Color.Empty
                End If
                ' After the ordering checks, the dates are compared against the cutoff held in
                ' datkleiner.
                If AK_Datum.Value < datkleiner Then
                    TabA.SelectedIndex = 0
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das Programm berücksichtigt für die Steuerberechnungen erst Anschaffungen ab 2008."
                    AK_Datum.BackColor = Color.FromArgb(255, 160, 122)
                    AK_Datum.Focus()
                    Return
                Else
                    AK_Datum.BackColor = Color.Empty
                    TTs.BackColor = Color.Empty
                End If
                If Sz_Datum.Value < datkleiner Then
                    TabA.SelectedIndex = 0
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Die Zahlung darf nicht vor dem 01.01.2008 liegen."
                    Sz_Datum.BackColor = Color.FromArgb(255, 160, 122)
                    Sz_Datum.Focus()
                    Return
                Else
                    Sz_Datum.BackColor = Color.Empty
                    TTs.BackColor = Color.Empty
                End If
                If Leasing_Datum.Value < datkleiner Then
                    TabA.SelectedIndex = 0
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das Datum der Sonderzahlung darf nicht vor dem Anschaffungsdatum liegen"
                    Leasing_Datum.BackColor = Color.FromArgb(255, 160, 122)
                    Leasing_Datum.Focus()
                    Return
                Else
                    Leasing_Datum.BackColor = Color.Empty
                    TTs.BackColor = Color.Empty
                End If
                ' A grid row is accepted only when all of its checked cells are filled, or when it
                ' is entirely empty and is not the first row. Example: a fgGewSt row 3 with two of
                ' four cells filled gives a = 2, which is neither 4 nor 0, so the row turns red
                ' and the method returns. An empty row 1 gives a = 0 but i = 1, so it is rejected
                ' too, which means the first row must always be complete.
                If rb1.Checked Or rb2.Checked Then
                    For i = 1 To fgGewSt.Rows.Count - 1
                        a = 0
                        If fgGewSt(i, 1) <> "" Then a = a + 1
                        If fgGewSt(i, 2) <> "" Then a = a + 1
                        If fgGewSt(i, 3) <> "" Then a = a + 1
                        If fgGewSt(i, 4) <> "" Then a = a + 1
                        If a = 4 Or (a = 0 And i > 1) Then
                            ' Accepted rows are set back to white, so red marks from an earlier
                            ' run disappear.
                            cr = fgGewSt.GetCellRange(i, 1, i, fgGewSt.Cols.Count - 1)
                            cr.Style = fgGewSt.Styles("White")
                        Else
                            cr = fgGewSt.GetCellRange(i, 1, i, fgGewSt.Cols.Count - 1)
                            cr.Style = fgGewSt.Styles("red")
                            TabA.SelectedIndex = 1
                            TTs.BackColor = Color.FromArgb(255, 160, 122)
                            TTs.Text = "Mindestens eine Zeile enthält unvollständige Eingaben"
                            Return
                        End If
                    Next
                End If
                ' fgKöst is checked only with rb1, and its rows need three filled cells.
                If rb1.Checked Then
                    For i = 1 To fgKöst.Rows.Count - 1
                        a = 0
                        If fgKöst(i, 1) <> "" Then a = a + 1
                        If fgKöst(i, 2) <> "" Then a = a + 1
                        If fgKöst(i, 3) <> "" Then a = a + 1
                        If a = 3 Or (a = 0 And i > 1) Then
                            cr = fgKöst.GetCellRange(i, 1, i, fgKöst.Cols.Count - 1)
                            cr.Style = fgGewSt.Styles("White")
                        Else
                            cr = fgKöst.GetCellRange(i, 1, i, fgKöst.Cols.Count - 1)
                            cr.Style = fgGewSt.Styles("red")
                            TabA.SelectedIndex = 1
                            TTs.BackColor = Color.FromArgb(255, 160, 122)
                            TTs.Text = "Mindestens eine Zeile enthält unvollständige Eingaben"
                            Return
                        End If
                    Next
                End If
                ' fgEst is checked whenever rb1 is not checked, and its rows need five filled
                ' cells. With rb2, therefore, fgGewSt and fgEst are validated.
                If rb1.Checked = False Then
                    For i = 1 To fgEst.Rows.Count - 1
                        a = 0
                        If fgEst(i, 1) <> "" Then a = a + 1
                        If fgEst(i, 2) <> "" Then a = a + 1
                        If fgEst(i, 3) <> "" Then a = a + 1
                        If fgEst(i, 4) <> "" Then a = a + 1
                        If fgEst(i, 5) <> "" Then a = a + 1
                        If a = 5 Or (a = 0 And i > 1) Then
                            cr = fgEst.GetCellRange(i, 1, i, fgEst.Cols.Count - 1)
                            cr.Style = fgGewSt.Styles("White")
                        Else
                            cr = fgEst.GetCellRange(i, 1, i, fgEst.Cols.Count - 1)
                            cr.Style = fgGewSt.Styles("red")
                            TabA.SelectedIndex = 1
                            TTs.BackColor = Color.FromArgb(255, 160, 122)
                            TTs.Text = "Mindestens eine Zeile enthält unvollständige Eingaben"
                            Return
                        End If
                    Next
                End If
                ' The loops above have already proven row 1 complete. Its first cell is now
                ' compared with the year of AK_Datum: a value one above the acquisition year fails
                ' and marks that cell red, while an equal or smaller value passes.
                If rb1.Checked Or rb2.Checked Then
                    If fgGewSt(1, 1) > Year(AK_Datum.Value) Then
                        TabA.SelectedIndex = 1
                        TTs.BackColor = Color.FromArgb(255, 160, 122)
                        TTs.Text = "Es müssen Steuerangaben ab dem Jahr " & Year(AK_Datum.Value) & " vorhanden sein."
                        cr = fgGewSt.GetCellRange(1, 1, 1, 1)
                        cr.Style = fgGewSt.Styles("red")
                        Return
                    Else
                        cr = fgGewSt.GetCellRange(1, 1, 1, 1)
                        cr.Style = fgGewSt.Styles("White")
                        TTs.BackColor = Color.Empty
                    End If
                End If
                ' Applies the same first-row year check to fgKöst when rb1 is checked and to fgEst
                ' otherwise, matching the grids validated above.
                If rb1.Checked Then
                    If fgKöst(1, 1) > Year(AK_Datum.Value) Then
                        TabA.SelectedIndex = 1
                        TTs.BackColor = Color.FromArgb(255, 160, 122)
                        TTs.Text = "Es müssen Steuerangaben ab dem Jahr " & Year(AK_Datum.Value) & " vorhanden sein."
                        cr = fgKöst.GetCellRange(1, 1, 1, 1)
                        cr.Style = fgGewSt.Styles("red")
                        Return
                    Else
                        cr = fgKöst.GetCellRange(1, 1, 1, 1)
                        cr.Style = fgGewSt.Styles("White")
                        TTs.BackColor = Color.Empty
                    End If
                Else
                    If fgEst(1, 1) > Year(AK_Datum.Value) Then
                        TabA.SelectedIndex = 1
                        TTs.BackColor = Color.FromArgb(255, 160, 122)
                        TTs.Text = "Es müssen Steuerangaben ab dem Jahr " & Year(AK_Datum.Value) & " vorhanden sein."
                        cr = fgEst.GetCellRange(1, 1, 1, 1)
                        cr.Style = fgGewSt.Styles("red")
                        Return
                    Else
                        cr = fgEst.GetCellRange(1, 1, 1, 1)
                        cr.Style = fgGewSt.Styles("White")
                        TTs.BackColor = Color.Empty

                    End If
                End If
            End If
            ' Reached only when no check returned early.
            datok = True
        Catch ex As Exception
            ' The error is shown and swallowed; datok keeps the False set at the start.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shows ErgBox and ErgBox2 and enables p together with the print, PDF and Excel commands;
    ''' nothing here hides or disables them again.
    ''' </summary>
    Private Sub einblenden()
        Try
            ErgBox.Visible = True
            ErgBox2.Visible = True
            p.Enabled = True
            DruckenToolStripMenuItem.Enabled = True
            PDF_Export.Enabled = True
            ToolStripExcel.Enabled = True
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Undoes the last edit of the focused field.
    ''' </summary>
    Private Sub RückgängigToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RückgängigToolStripMenuItem.Click
        ' Controls that do not derive from TextBoxBase are ignored, so the command does nothing
        ' for them.
        If TypeOf ActiveControl Is TextBoxBase Then CType(ActiveControl, TextBoxBase).Undo()
    End Sub

    ''' <summary>
    ''' Home followed by Shift+End selects from the start of the line to its end in the focused
    ''' control, so the cut takes the whole line rather than the user's own selection.
    ''' </summary>
    Private Sub AusschneidenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AusschneidenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(X)")
    End Sub

    ''' <summary>
    ''' Uses the same whole-line selection as the cut command before copying.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(C)")
    End Sub

    ''' <summary>
    ''' The whole line is selected first, so the pasted clipboard text replaces the entire line.
    ''' </summary>
    Private Sub EinfügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EinfügenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(V)")
    End Sub

    ''' <summary>
    ''' With wait set to True, the call returns only after the F1 keystroke has been processed; the
    ''' key goes to whichever control has focus.
    ''' </summary>
    Private Sub HilfeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HilfeToolStripMenuItem.Click
        My.Computer.Keyboard.SendKeys("{F1}", True)
    End Sub

    ''' <summary>
    ''' Runs the same print routine as the print menu item.
    ''' </summary>
    Private Sub p_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        drucken()
    End Sub

    ''' <summary>
    ''' Shares drucken with p_Click, so both print paths produce the same output.
    ''' </summary>
    Private Sub DruckenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DruckenToolStripMenuItem.Click
        drucken()
    End Sub

End Class
