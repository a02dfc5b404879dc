' Validates the leasing form's inputs before a calculation, unlocks the result and output
' controls, and handles the edit, help and print menu commands. datencheck clears datok and runs
' fixed checks in order. It stops at the first failure after highlighting the offending field or
' grid row, switching TabA to the matching page and writing a message to TTs. datok becomes True
' only when every check that applies has passed. einblenden shows ErgBox and ErgBox2 and enables
' printing and export, while cut, copy and paste act on the whole line of the focused control
' through simulated keystrokes.
Imports C1.Win.C1FlexGrid

Partial Public Class Leasing_Restwert
    Inherits System.Windows.Forms.Form

#Region "Routine zum Testen der Inhalte der Eingabefelder"
    ''' <summary>
    ''' Callers read the outcome from the form field datok rather than from a return value: it is
    ''' False after any failed check and True only when execution reaches the end of the Try block.
    ''' </summary>
    Private Sub datencheck()
        Try
            Dim füllgrad As Short
            ' Resets the current row of fgGewSt to the white style. This runs before datok is
            ' cleared, so an exception here leaves datok at whatever value it had before.
            Dim rg As CellRange = fgGewSt.GetCellRange(fgGewSt.Row, 1, fgGewSt.Row, fgGewSt.Cols.Count - 1)
            rg.Style = fgGewSt.Styles("white")
            Dim verglek As Date
            datok = False
            ' Cutoff date for the tax checks; acquisition, special-payment and first-rate dates
            ' before it are rejected below.
            verglek = "01.01.2008"
            TTs.Text = ""
            ' A blank numeric field becomes 0, so the zero checks below treat an empty field the
            ' same as an explicit 0.
            If AK.Text = "" Then AK.Value = 0
            If EffzivorSteu.Text = "" Then EffzivorSteu.Value = 0
            If Sz.Text = "" Then Sz.Value = 0
            If Ratenzahl.Text = "" Then Ratenzahl.Value = 0
            If Leasingrate.Text = "" Then Leasingrate.Value = 0

            ' Unparseable dates fall back to today. For example, if both AK_Datum and Sz_Datum are
            ' blank, both become today and pass the not-before-acquisition check.
            If Not IsDate(AK_Datum.Text) Then AK_Datum.Value = Today
            If Not IsDate(Sz_Datum.Text) Then Sz_Datum.Value = Today
            If Not IsDate(Leasing_Datum.Text) Then Leasing_Datum.Value = Today
            If Not IsDate(RW_Datum.Text) Then RW_Datum.Value = Today

#Region "Check der allgemeinen Eingabefelder"
            ' Checked in the order Ratenzahl, EffzivorSteu, AK, so only the first missing value is
            ' reported. Each failure selects tab 0, colours TTs and the field salmon, focuses the
            ' field and exits with datok still False.
            If Ratenzahl.Value = 0 Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Geben Sie bitte die Anzahl der Leasingraten an."
                Ratenzahl.BackColor = Color.FromArgb(255, 160, 122)
                Ratenzahl.Focus()
                Exit Sub
            Else
                ' The success branches clear the highlight, so a field flagged on an earlier run
                ' goes back to its default colour once it is corrected.
                Ratenzahl.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
            End If

            If EffzivorSteu.Value = 0 Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Geben Sie bitte die Höhe des Effektivzinses der Leasingfinanzierung ein."
                EffzivorSteu.BackColor = Color.FromArgb(255, 160, 122)
                EffzivorSteu.Focus()
                Exit Sub
            Else
                EffzivorSteu.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
            End If
            If AK.Value = 0 Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Geben Sie bitte den Anschaffungswert ein."
                AK.BackColor = Color.FromArgb(255, 160, 122)
                AK.Focus()
                Exit Sub
            Else
                AK.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
            End If
#End Region

#Region "Check der Steueranlagen"
            ' The date and tax-table checks run only when Check2 is ticked. Otherwise datok
            ' becomes True right after the three general checks.
            If Check2.Checked = True Then
                ' Moves the selection in all three grids to cell (0,0) before their rows are
                ' restyled.
                fgGewSt.Select(0, 0, 0, 0)
                fgEst.Select(0, 0, 0, 0)
                fgKöst.Select(0, 0, 0, 0)

                ' Compares full Date values, so a special payment on the same day as the
                ' acquisition passes.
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

                ' Nur Anschaffungen ab 1.1.2008 sind berücksichtigungsfähig
                If AK_Datum.Value < verglek Then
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
                ' Zahlungen dürfen nicht vor dem 1.1.2008 liegen
                If Sz_Datum.Value < verglek Then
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
                ' Zahlungen dürfen nicht vor dem 1.1.2008 liegen
                If Leasing_Datum.Value < verglek Then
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
                ' fgGewSt is validated when either rb1 or rb2 is checked. Each data row from 1
                ' upward (row 0 is skipped) is scored by how many of columns 1 to 4 are non-empty.
                If rb1.Checked = True Or rb2.Checked = True Then
                    For i = 1 To fgGewSt.Rows.Count - 1
                        füllgrad = 0
                        If fgGewSt(i, 1) <> "" Then
                            füllgrad = füllgrad + 1
                        End If
                        If fgGewSt(i, 2) <> "" Then
                            füllgrad = füllgrad + 1
                        End If
                        If fgGewSt(i, 3) <> "" Then
                            füllgrad = füllgrad + 1
                        End If
                        If fgGewSt(i, 4) <> "" Then
                            füllgrad = füllgrad + 1
                        End If
                        ' VB evaluates And before Or, so this reads füllgrad = 4 Or (füllgrad = 0
                        ' And i > 1). Row 1 must have all four cells filled, while any later row
                        ' may be complete or entirely empty. A row with one to three filled cells
                        ' is marked red and ends the check.
                        If füllgrad = 4 Or füllgrad = 0 And i > 1 Then
                            rg = fgGewSt.GetCellRange(i, 1, i, fgGewSt.Cols.Count - 1)
                            rg.Style = fgGewSt.Styles("White")
                        Else
                            rg = fgGewSt.GetCellRange(i, 1, i, fgGewSt.Cols.Count - 1)
                            rg.Style = fgGewSt.Styles("red")
                            TabA.SelectedIndex = 1
                            TTs.BackColor = Color.FromArgb(255, 160, 122)
                            TTs.Text = "Mindestens eine Zeile enthält unvollständige Eingaben"
                            Exit Sub
                        End If
                    Next
                End If
                ' fgKöst is validated only for rb1 and has three data columns, with the same rule:
                ' row 1 must be complete, and later rows must be complete or blank.
                If rb1.Checked = True Then
                    For i = 1 To fgKöst.Rows.Count - 1
                        füllgrad = 0
                        If fgKöst(i, 1) <> "" Then
                            füllgrad = füllgrad + 1
                        End If
                        If fgKöst(i, 2) <> "" Then
                            füllgrad = füllgrad + 1
                        End If
                        If fgKöst(i, 3) <> "" Then
                            füllgrad = füllgrad + 1
                        End If
                        ' Same precedence as the fgGewSt test: füllgrad = 3 Or (füllgrad = 0 And i
                        ' > 1). A row with 1 or 2 filled cells, or an empty row 1, fails.
                        If füllgrad = 3 Or füllgrad = 0 And i > 1 Then
                            rg = fgKöst.GetCellRange(i, 1, i, fgKöst.Cols.Count - 1)
                            rg.Style = fgGewSt.Styles("White")
                        Else
                            rg = fgKöst.GetCellRange(i, 1, i, fgKöst.Cols.Count - 1)
                            ' The red and White styles are taken from fgGewSt's Styles collection
                            ' even when restyling fgKöst or fgEst.
                            rg.Style = fgGewSt.Styles("red")
                            TabA.SelectedIndex = 1
                            TTs.BackColor = Color.FromArgb(255, 160, 122)
                            TTs.Text = "Mindestens eine Zeile enthält unvollständige Eingaben"
                            Exit Sub
                        End If
                    Next
                End If
                ' fgEst is validated whenever rb1 is off, including when neither radio button is
                ' checked; in that case fgGewSt is skipped entirely.
                If Not rb1.Checked = True Then
                    For i = 1 To fgEst.Rows.Count - 1
                        füllgrad = 0
                        If fgEst(i, 1) <> "" Then
                            füllgrad = füllgrad + 1
                        End If
                        If fgEst(i, 2) <> "" Then
                            füllgrad = füllgrad + 1
                        End If
                        If fgEst(i, 3) <> "" Then
                            füllgrad = füllgrad + 1
                        End If
                        If fgEst(i, 4) <> "" Then
                            füllgrad = füllgrad + 1
                        End If
                        If fgEst(i, 5) <> "" Then
                            füllgrad = füllgrad + 1
                        End If
                        ' Five columns here. Row 1 needs all five, and later rows need five or
                        ' none.
                        If füllgrad = 5 Or füllgrad = 0 And i > 1 Then
                            rg = fgEst.GetCellRange(i, 1, i, fgEst.Cols.Count - 1)
                            rg.Style = fgGewSt.Styles("White")
                        Else
                            rg = fgEst.GetCellRange(i, 1, i, fgEst.Cols.Count - 1)
                            rg.Style = fgGewSt.Styles("red")
                            TabA.SelectedIndex = 1
                            TTs.BackColor = Color.FromArgb(255, 160, 122)
                            TTs.Text = "Mindestens eine Zeile enthält unvollständige Eingaben"
                            Exit Sub
                        End If
                    Next

                End If
                ' Only row 1, column 1 is compared with the acquisition year; later rows are not
                ' checked for order. The loops above already forced row 1 to be filled. Example:
                ' AK_Datum 15.03.2010 with 2011 in the cell gives 2011 > 2010, so the cell turns
                ' red and the message names 2010; 2009 or 2010 passes.
                If rb1.Checked = True Or rb2.Checked = True Then
                    If fgGewSt(1, 1) > Year(AK_Datum.Value) Then
                        TabA.SelectedIndex = 1
                        TTs.BackColor = Color.FromArgb(255, 160, 122)
                        TTs.Text = "Es müssen Steuerangaben ab dem Jahr " & Year(AK_Datum.Value) & " vorhanden sein."
                        rg = fgGewSt.GetCellRange(1, 1, 1, 1)
                        rg.Style = fgGewSt.Styles("red")
                        Exit Sub
                    Else
                        rg = fgGewSt.GetCellRange(1, 1, 1, 1)
                        rg.Style = fgGewSt.Styles("White")
                        TTs.BackColor = Color.Empty
                    End If
                End If
                ' Uses the same radio-button split as the completeness loops: fgKöst for rb1,
                ' otherwise fgEst.
                If rb1.Checked = True Then
                    If fgKöst(1, 1) > Year(AK_Datum.Value) Then
                        TabA.SelectedIndex = 1
                        TTs.BackColor = Color.FromArgb(255, 160, 122)
                        TTs.Text = "Es müssen Steuerangaben ab dem Jahr " & Year(AK_Datum.Value) & " vorhanden sein."
                        rg = fgKöst.GetCellRange(1, 1, 1, 1)
                        rg.Style = fgGewSt.Styles("red")
                        Exit Sub
                    Else
                        rg = fgKöst.GetCellRange(1, 1, 1, 1)
                        rg.Style = fgGewSt.Styles("White")
                        TTs.BackColor = Color.Empty
                    End If
                Else
                    If fgEst(1, 1) > Year(AK_Datum.Value) Then
                        TabA.SelectedIndex = 1
                        TTs.BackColor = Color.FromArgb(255, 160, 122)
                        TTs.Text = "Es müssen Steuerangaben ab dem Jahr " & Year(AK_Datum.Value) & " vorhanden sein."
                        rg = fgEst.GetCellRange(1, 1, 1, 1)
                        rg.Style = fgGewSt.Styles("red")
                        Exit Sub
                    Else
                        rg = fgEst.GetCellRange(1, 1, 1, 1)
                        rg.Style = fgGewSt.Styles("White")
                        TTs.BackColor = Color.Empty
                    End If
                End If
            End If
#End Region
            ' Reached only when every applicable check has passed without an early Exit Sub.
            datok = True
        Catch ex As Exception
            ' Any exception is shown as a message box. If it occurs after datok was cleared, datok
            ' stays False.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
#End Region

#Region "Einblenden"
    ''' <summary>
    ''' Shows both result boxes and enables p, the print menu entry, PDF export and Excel export.
    ''' Nothing in this method disables them again.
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
#End Region

#Region "Editfunktionen im Menü"

    ''' <summary>
    ''' Controls that do not derive from TextBoxBase, such as the grids, are left unchanged.
    ''' </summary>
    Private Sub RückgängigToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RückgängigToolStripMenuItem.Click
        ' Undoes the last edit of the focused field.
        If TypeOf ActiveControl Is TextBoxBase Then CType(ActiveControl, TextBoxBase).Undo()
    End Sub

    Private Sub AusschneidenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AusschneidenToolStripMenuItem.Click
        ' Home followed by Shift+End selects from the start to the end of the current line in the
        ' focused control, so the cut covers the whole line whatever was selected before.
        ' SendKeys.Send queues the keys and does not wait for them to be processed.
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(X)")
    End Sub

    ''' <summary>
    ''' Copy handler: selects the whole current line the same way and sends Ctrl+C.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(C)")
    End Sub

    ''' <summary>
    ''' Because the whole line is selected first, the pasted clipboard text replaces the field's
    ''' current line instead of being inserted at the caret.
    ''' </summary>
    Private Sub EinfügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EinfügenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(V)")
    End Sub

    Private Sub HilfeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HilfeToolStripMenuItem.Click
        ' Sends F1 to the focused control; the True argument waits until the keystroke has been
        ' processed.
        My.Computer.Keyboard.SendKeys("{F1}", True)
    End Sub
#End Region

    ''' <summary>
    ''' Has no Handles clause in this class. It and the print menu handler below both route to
    ''' drucken.
    ''' </summary>
    Private Sub p_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        drucken()
    End Sub
    Private Sub DruckenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DruckenToolStripMenuItem.Click
        drucken()
    End Sub

End Class
