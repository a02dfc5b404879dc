' Checks the leasing inputs before a calculation and enables the result and export controls
' afterwards. It also handles the edit, help and print menu commands. datencheck fills empty
' required fields with defaults and tests them in a fixed order. At the first failure it colours
' the field or grid row, shows a message in TTs, switches tabs and returns with datok still False,
' so datok is True only when every check in the run passed. einblenden shows ErgBox and ErgBox2
' and enables printing, PDF and Excel output. The cut, copy and paste handlers send keystrokes,
' and the print handlers both call drucken.
Partial Public Class Leasing_Detail
    Inherits System.Windows.Forms.Form

    Private Sub datencheck()
        Try
            Dim CR As C1.Win.C1FlexGrid.CellRange
            Dim ZZ As Short
            ' Only the current row of fgGewSt is reset to the white style here; red rows in other
            ' grids or other rows stay red until the row checks further down reach them again.
            CR = fgGewSt.GetCellRange(fgGewSt.Row, 1, fgGewSt.Row, fgGewSt.Cols.Count - 1)
            CR.Style = fgGewSt.Styles("white")
            datok = False
            ' CDate parses the string with the current culture; the result is the lower bound that
            ' AK_Datum, Sz_Datum and Leasing_Datum are tested against when Check2 is ticked.
            Dim datum As Date = CDate("01.01.2008")

            TTs.Text = ""

            'erforderliche Eingabefelder vorbelegen

            If AK.Text = "" Then AK.Value = 0
            If Leasingrate.Text = "" Then Leasingrate.Value = 0
            If Sz.Text = "" Then Sz.Value = 0
            If Ratenzahl.Text = "" Then Ratenzahl.Value = 0
            If restwert.Text = "" Then restwert.Value = 0

            ' Any field whose text is not a valid date is set to today, so the date comparisons
            ' further down always have a value to compare.
            If Not IsDate(AK_Datum.Text) Then AK_Datum.Value = Today
            If Not IsDate(Sz_Datum.Text) Then Sz_Datum.Value = Today
            If Not IsDate(Leasing_Datum.Text) Then Leasing_Datum.Value = Today
            If Not IsDate(RW_Datum.Text) Then RW_Datum.Value = Today

            ' The required fields are tested in the order rate count, monthly rate, acquisition
            ' value. A failing field is tinted salmon, tab 0 is shown and the field gets focus. A
            ' passing field has its tint cleared.
            If Ratenzahl.Value = 0 Then

                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Geben Sie bitte die Anzahl der Leasingraten an."
                Ratenzahl.BackColor = Color.FromArgb(255, 160, 122)
                Ratenzahl.Focus()
                Exit Sub
            Else : Ratenzahl.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
            End If
            If Leasingrate.Value = 0 Then

                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Geben Sie bitte die monatliche Leasingrate ein."
                Leasingrate.BackColor = Color.FromArgb(255, 160, 122)
                Leasingrate.Focus()
                Exit Sub
            Else : Leasingrate.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
            End If
            If AK.Value = 0 Then

                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Geben Sie bitte den Anschaffungswert ein."
                AK.BackColor = Color.FromArgb(255, 160, 122)
                AK.Focus()
                Exit Sub
            Else : AK.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
            End If

            'MIndestanzahl an Leasingraten

            Dim RaOb As Double
            ' The division is reached only after Leasingrate passed the zero check above. Example:
            ' AK 10000, Sz 1000, restwert 2000 and Leasingrate 300 give 7000 / 300 = 23.33.
            RaOb = (AK.Value - Sz.Value - restwert.Value) / Leasingrate.Value

            ' Any fraction rounds up to the next whole rate, so 23.33 becomes 24, and a Ratenzahl
            ' of 20 is then rejected. If the payments cover AK, RaOb is zero or negative and any
            ' positive Ratenzahl passes.
            If Fix(RaOb) <> RaOb Then RaOb = Fix(RaOb) + 1


            If Ratenzahl.Value < RaOb Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Die Mindestanzahl an Leasingraten beträgt: " & RaOb
                Ratenzahl.BackColor = Color.FromArgb(255, 160, 122)
                Ratenzahl.Focus()
                Exit Sub
            Else : Ratenzahl.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
            End If

            ' Check2 gates all the date and tax-grid checks; when it is unchecked the method goes
            ' straight to setting datok True.
            If Check2.Checked = True Then

                ' Moves the selection in all three grids to cell 0,0.
                fgGewSt.Select(0, 0, 0, 0)
                fgEst.Select(0, 0, 0, 0)
                fgKöst.Select(0, 0, 0, 0)

                If Sz_Datum.Value < AK_Datum.Value Then
                    TabA.SelectedIndex = 0
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das Datum der Sonderzahlung darf nicht vor dem Anschaffungsdatum liegen"
                    Sz_Datum.BackColor = Color.FromArgb(255, 160, 122)
                    Sz_Datum.Focus()
                    Exit Sub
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
                    Exit Sub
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
                    Exit Sub
                Else
                    RW_Datum.BackColor = Color.Empty
                    TTs.BackColor = Color.Empty
                End If


                ' Acquisitions dated before the cutoff are rejected while Check2 is ticked.
                If AK_Datum.Value < datum Then
                    TabA.SelectedIndex = 0
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das Programm berücksichtigt für die Steuerberechnungen erst Anschaffungen ab 2008."
                    AK_Datum.BackColor = Color.FromArgb(255, 160, 122)
                    AK_Datum.Focus()
                    Exit Sub
                Else
                    AK_Datum.BackColor = Color.Empty
                    TTs.BackColor = Color.Empty
                End If

                If Sz_Datum.Value < datum Then
                    TabA.SelectedIndex = 0
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Die Zahlung darf nicht vor dem 01.01.2008 liegen."
                    Sz_Datum.BackColor = Color.FromArgb(255, 160, 122)
                    Sz_Datum.Focus()
                    Exit Sub
                Else
                    Sz_Datum.BackColor = Color.Empty
                    TTs.BackColor = Color.Empty
                End If

                If Leasing_Datum.Value < datum Then
                    TabA.SelectedIndex = 0
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das Datum der Sonderzahlung darf nicht vor dem Anschaffungsdatum liegen"
                    Leasing_Datum.BackColor = Color.FromArgb(255, 160, 122)
                    Leasing_Datum.Focus()
                    Exit Sub
                Else
                    Leasing_Datum.BackColor = Color.Empty
                    TTs.BackColor = Color.Empty
                End If
                'Pflichtfelder Zeilen, die ab 2008 angefangen sind



                If rb1.Checked = True Or rb2.Checked = True Then
                    ' Each row must have either all of columns 1 to 4 filled or all of them empty,
                    ' and row 1 may not be empty. Example: a row with two filled cells is painted
                    ' red and the method exits. The counter is the form field i, so its final
                    ' value stays visible to other members of the form.
                    For Me.i = 1 To fgGewSt.Rows.Count - 1
                        ZZ = 0
                        If fgGewSt.Item(i, 1) <> "" Then ZZ = ZZ + 1
                        If fgGewSt.Item(i, 2) <> "" Then ZZ = ZZ + 1
                        If fgGewSt.Item(i, 3) <> "" Then ZZ = ZZ + 1
                        If fgGewSt.Item(i, 4) <> "" Then ZZ = ZZ + 1
                        If ZZ = 4 Or (ZZ = 0 And i > 1) Then
                            CR = fgGewSt.GetCellRange(i, 1, i, fgGewSt.Cols.Count - 1)
                            CR.Style = fgGewSt.Styles("White")
                        Else
                            CR = fgGewSt.GetCellRange(i, 1, i, fgGewSt.Cols.Count - 1)
                            CR.Style = fgGewSt.Styles("red")
                            TabA.SelectedIndex = 1
                            TTs.BackColor = Color.FromArgb(255, 160, 122)
                            TTs.Text = "Mindestens eine Zeile enthält unvollständige Eingaben"
                            Exit Sub
                        End If
                    Next
                End If


                If rb1.Checked = True Then
                    ' Same rule as for fgGewSt, over three columns. All styles here are taken from
                    ' fgGewSt's style collection.
                    For Me.i = 1 To fgKöst.Rows.Count - 1
                        ZZ = 0
                        If fgKöst.Item(i, 1) <> "" Then ZZ = ZZ + 1
                        If fgKöst.Item(i, 2) <> "" Then ZZ = ZZ + 1
                        If fgKöst.Item(i, 3) <> "" Then ZZ = ZZ + 1

                        If ZZ = 3 Or (ZZ = 0 And i > 1) Then
                            CR = fgKöst.GetCellRange(i, 1, i, fgKöst.Cols.Count - 1)
                            CR.Style = fgGewSt.Styles("White")
                        Else
                            CR = fgKöst.GetCellRange(i, 1, i, fgKöst.Cols.Count - 1)
                            CR.Style = fgGewSt.Styles("red")
                            TabA.SelectedIndex = 1
                            TTs.BackColor = Color.FromArgb(255, 160, 122)
                            TTs.Text = "Mindestens eine Zeile enthält unvollständige Eingaben"
                            Exit Sub
                        End If
                    Next
                End If

                If rb1.Checked = False Then
                    ' fgEst is checked whenever rb1 is not checked, using five columns per row.
                    For Me.i = 1 To fgEst.Rows.Count - 1
                        ZZ = 0
                        If fgEst.Item(i, 1) <> "" Then ZZ = ZZ + 1
                        If fgEst.Item(i, 2) <> "" Then ZZ = ZZ + 1
                        If fgEst.Item(i, 3) <> "" Then ZZ = ZZ + 1
                        If fgEst.Item(i, 4) <> "" Then ZZ = ZZ + 1
                        If fgEst.Item(i, 5) <> "" Then ZZ = ZZ + 1
                        If ZZ = 5 Or (ZZ = 0 And i > 1) Then
                            CR = fgEst.GetCellRange(i, 1, i, fgEst.Cols.Count - 1)
                            CR.Style = fgGewSt.Styles("White")
                        Else
                            CR = fgEst.GetCellRange(i, 1, i, fgEst.Cols.Count - 1)
                            CR.Style = fgGewSt.Styles("red")
                            TabA.SelectedIndex = 1
                            TTs.BackColor = Color.FromArgb(255, 160, 122)
                            TTs.Text = "Mindestens eine Zeile enthält unvollständige Eingaben"
                            Exit Sub
                        End If
                    Next
                End If


                If rb1.Checked = True Or rb2.Checked = True Then
                    ' The first row's year must not be later than the acquisition year. Example: a
                    ' first row of 2010 with AK_Datum in 2009 fails, while 2008 or 2009 passes.
                    ' The comparison is late-bound on the cell's value.
                    If fgGewSt.Item(1, 1) > Year(AK_Datum.Value) Then
                        TabA.SelectedIndex = 1
                        TTs.BackColor = Color.FromArgb(255, 160, 122)
                        TTs.Text = "Es müssen Steuerangaben ab dem Jahr " & Year(AK_Datum.Value) & " vorhanden sein."
                        CR = fgGewSt.GetCellRange(1, 1, 1, 1)
                        CR.Style = fgGewSt.Styles("red")
                        Exit Sub
                    Else
                        CR = fgGewSt.GetCellRange(1, 1, 1, 1)
                        CR.Style = fgGewSt.Styles("White")
                        TTs.BackColor = Color.Empty
                    End If

                End If
                ' The same first-year rule is applied to fgKöst when rb1 is checked and to fgEst
                ' otherwise, matching the grids validated above.
                If rb1.Checked = True Then
                    If fgKöst.Item(1, 1) > Year(AK_Datum.Value) Then
                        TabA.SelectedIndex = 1
                        TTs.BackColor = Color.FromArgb(255, 160, 122)
                        TTs.Text = "Es müssen Steuerangaben ab dem Jahr " & Year(AK_Datum.Value) & " vorhanden sein."
                        CR = fgKöst.GetCellRange(1, 1, 1, 1)
                        CR.Style = fgGewSt.Styles("red")
                        Exit Sub
                    Else
                        CR = fgKöst.GetCellRange(1, 1, 1, 1)
                        CR.Style = fgGewSt.Styles("White")
                        TTs.BackColor = Color.Empty
                    End If
                Else
                    If fgEst.Item(1, 1) > Year(AK_Datum.Value) Then
                        TabA.SelectedIndex = 1
                        TTs.BackColor = Color.FromArgb(255, 160, 122)
                        TTs.Text = "Es müssen Steuerangaben ab dem Jahr " & Year(AK_Datum.Value) & " vorhanden sein."
                        CR = fgEst.GetCellRange(1, 1, 1, 1)
                        CR.Style = fgGewSt.Styles("red")
                        Exit Sub
                    Else
                        CR = fgEst.GetCellRange(1, 1, 1, 1)
                        CR.Style = fgGewSt.Styles("White")
                        TTs.BackColor = Color.Empty
                    End If
                End If
            End If
            ' Reached only when no check above returned early.
            datok = True
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shows both result boxes and enables printing, PDF export and Excel export. Any exception is
    ''' reported in a message box rather than propagated.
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
        ' When the active control is not a TextBoxBase, nothing happens.
        If TypeOf ActiveControl Is TextBoxBase Then CType(ActiveControl, TextBoxBase).Undo()
    End Sub
    Private Sub AusschneidenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AusschneidenToolStripMenuItem.Click
        ' SendKeys.Send queues Home, then Shift+End and then Ctrl+X to the focused control. This
        ' selects the whole current line before cutting it, regardless of any prior selection.
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(X)")
    End Sub
    ''' <summary>
    ''' Same Home and Shift+End selection as the cut handler, followed by Ctrl+C, so the whole
    ''' current line is copied.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(C)")
    End Sub
    ''' <summary>
    ''' The current line is selected before Ctrl+V is sent, so the pasted text replaces that whole
    ''' line.
    ''' </summary>
    Private Sub EinfügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EinfügenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(V)")
    End Sub
    Private Sub HilfeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HilfeToolStripMenuItem.Click
        ' With wait set to True the call returns only after the F1 keystroke has been processed,
        ' so the focused control's help handling runs first.
        My.Computer.Keyboard.SendKeys("{F1}", True)
    End Sub
    ''' <summary>
    ''' Prints through drucken, the same routine the print menu entry uses.
    ''' </summary>
    Private Sub p_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        drucken()
    End Sub
    Private Sub DruckenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DruckenToolStripMenuItem.Click
        drucken()
    End Sub

End Class
