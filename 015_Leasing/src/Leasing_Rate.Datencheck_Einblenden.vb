' Checks the leasing form's inputs before a calculation, and separately reveals the result area
' and handles the edit, help and print menu commands. datencheck clears the shared flag datok,
' fills blank fields with defaults, then runs a fixed sequence of checks. The first failure
' colours the field or grid row, switches TabA to the matching tab, writes a message to TTs and
' leaves with datok still False. datok becomes True only when every check passes, or when Check2
' is off and the three required values are nonzero. einblenden then shows ErgBox and ErgBox2 and
' enables the print and export commands.
Partial Public Class Leasing_Rate
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Callers should read datok after this runs. An exception caught at the end also leaves it
    ''' False, because it is cleared before any check runs.
    ''' </summary>
    Private Sub datencheck()
        Try
            Dim x As Short
            Dim cr As C1.Win.C1FlexGrid.CellRange

            ' Resets the grid's current row, from column 1 to the last column, to the "white"
            ' style before checking again.
            cr = fgGewSt.GetCellRange(fgGewSt.Row, 1, fgGewSt.Row, fgGewSt.Cols.Count - 1)
            cr.Style = fgGewSt.Styles("white")
            ' datok stays False on every early Exit Sub and on an exception; only reaching the end
            ' sets it.
            datok = False
            ' The string literal is converted to a Date here. It is the lower bound that AK_Datum,
            ' Sz_Datum and Leasing_Datum are compared with further down.
            Dim StartJahr As Date = "01.01.2008"
            ' Clears the message left by a previous run so only the current failure, if any, is
            ' shown.
            TTs.Text = ""
            'leere Eingabezellen werden mit "0" bzw. dem aktuellen Datum vorbelegt
            If AK.Text = "" Then AK.Value = 0
            If EffzivorSteu.Text = "" Then EffzivorSteu.Value = 0
            If Sz.Text = "" Then Sz.Value = 0
            If Ratenzahl.Text = "" Then Ratenzahl.Value = 0
            If restwert.Text = "" Then restwert.Value = 0

            ' An invalid or empty date becomes today, so the later comparisons always work on real
            ' dates. If all four fall back to today, every ordering check against AK_Datum passes.
            If Not IsDate(AK_Datum.Text) Then AK_Datum.Value = Today
            If Not IsDate(Sz_Datum.Text) Then Sz_Datum.Value = Today
            If Not IsDate(Leasing_Datum.Text) Then Leasing_Datum.Value = Today
            If Not IsDate(RW_Datum.Text) Then RW_Datum.Value = Today


            'Validierungen es müssen alle Pflichtfelder ausgefüllt sein 
            If Ratenzahl.Value = 0 Then
                ' The required values are checked in the order rate count, effective interest,
                ' acquisition value, so only the first missing one is reported and focused. Tab 0
                ' is selected before Focus is called.
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Geben Sie bitte die Anzahl der Leasingraten an."
                Ratenzahl.BackColor = Color.FromArgb(255, 160, 122)
                Ratenzahl.Focus()
                Exit Sub
            Else
                ' On success the field's and the message bar's highlight are cleared, so a
                ' corrected field loses its mark from an earlier run.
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

            ' Dates and tax tables are checked only when Check2 is ticked; otherwise the three
            ' required values alone decide datok.
            If Check2.Checked Then
                ' Moves each grid's selection to cell 0,0 before rows are restyled below.
                fgGewSt.Select(0, 0, 0, 0)
                fgEst.Select(0, 0, 0, 0)
                fgKöst.Select(0, 0, 0, 0)

                ' A date equal to AK_Datum passes; only an earlier one fails. Example: AK_Datum
                ' 15.03.2010 and Sz_Datum 14.03.2010 stops here with Sz_Datum marked.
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

                'Die Daten dürfen nicht vor StartJahr liegen
                If AK_Datum.Value < StartJahr Then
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
                If Sz_Datum.Value < StartJahr Then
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
                If Leasing_Datum.Value < StartJahr Then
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
                'Überprüfung der Steuertabellen:
                'jede Zeile muss entweder vollständig ausgefüllt oder (ab der 2. Zeile) leer sein.
                If rb1.Checked Or rb2.Checked Then
                    ' x counts the filled cells of each row. A row passes when all cells are
                    ' filled or, from row 2 on, when none are, so row 1 must always be complete.
                    ' Example: row 3 with three of four cells filled gives x = 3, turns red,
                    ' switches to tab 1 and stops; rows after it are neither checked nor restyled.
                    For i = 1 To fgGewSt.Rows.Count - 1
                        x = 0
                        If fgGewSt(i, 1) <> "" Then x += 1
                        If fgGewSt(i, 2) <> "" Then x += 1
                        If fgGewSt(i, 3) <> "" Then x += 1
                        If fgGewSt(i, 4) <> "" Then x += 1

                        If x = 4 Or (x = 0 And i > 1) Then
                            cr = fgGewSt.GetCellRange(i, 1, i, fgGewSt.Cols.Count - 1)
                            cr.Style = fgGewSt.Styles("White")
                        Else
                            cr = fgGewSt.GetCellRange(i, 1, i, fgGewSt.Cols.Count - 1)
                            cr.Style = fgGewSt.Styles("red")
                            TabA.SelectedIndex = 1
                            TTs.BackColor = Color.FromArgb(255, 160, 122)
                            TTs.Text = "Mindestens eine Zeile enthält unvollständige Eingaben"
                            Exit Sub
                        End If
                    Next
                End If

                ' fgKöst is checked over three columns and only when rb1 is set. fgGewSt above is
                ' checked when rb1 or rb2 is set.
                If rb1.Checked Then
                    For i = 1 To fgKöst.Rows.Count - 1
                        x = 0
                        If fgKöst(i, 1) <> "" Then x += 1
                        If fgKöst(i, 2) <> "" Then x += 1
                        If fgKöst(i, 3) <> "" Then x += 1
                        If x = 3 Or (x = 0 And i > 1) Then
                            cr = fgKöst.GetCellRange(i, 1, i, fgKöst.Cols.Count - 1)
                            cr.Style = fgGewSt.Styles("White")
                        Else
                            cr = fgKöst.GetCellRange(i, 1, i, fgKöst.Cols.Count - 1)
                            cr.Style = fgGewSt.Styles("red")
                            TabA.SelectedIndex = 1
                            TTs.BackColor = Color.FromArgb(255, 160, 122)
                            TTs.Text = "Mindestens eine Zeile enthält unvollständige Eingaben"
                            Exit Sub
                        End If
                    Next
                End If



                ' fgEst is checked over five columns whenever rb1 is off, including when neither
                ' rb1 nor rb2 is set.
                If Not rb1.Checked Then
                    For i = 1 To fgEst.Rows.Count - 1
                        x = 0
                        If fgEst(i, 1) <> "" Then x += 1
                        If fgEst(i, 2) <> "" Then x += 1
                        If fgEst(i, 3) <> "" Then x += 1
                        If fgEst(i, 4) <> "" Then x += 1
                        If fgEst(i, 5) <> "" Then x += 1
                        If x = 5 Or (x = 0 And i > 1) Then
                            cr = fgEst.GetCellRange(i, 1, i, fgEst.Cols.Count - 1)
                            cr.Style = fgGewSt.Styles("White")
                        Else
                            cr = fgEst.GetCellRange(i, 1, i, fgEst.Cols.Count - 1)
                            cr.Style = fgGewSt.Styles("red")
                            TabA.SelectedIndex = 1
                            TTs.BackColor = Color.FromArgb(255, 160, 122)
                            TTs.Text = "Mindestens eine Zeile enthält unvollständige Eingaben"
                            Exit Sub
                        End If
                    Next
                End If

                'Steuerangaben müssen ab dem Anschaffungsjahr vorhanden sein
                'Validierung der gewerbesteuerlichen Tabelle


                If rb1.Checked Or rb2.Checked Then
                    ' The first row's column 1 value is compared with the acquisition year, so the
                    ' table must start no later than that year. Example: AK_Datum in 2009 and row
                    ' 1 starting at 2010 gives 2010 > 2009, marks cell (1,1) red and names 2009 in
                    ' the message; a start of 2008 or 2009 passes. Only row 1 is examined.
                    If fgGewSt.Item(1, 1) > Year(AK_Datum.Value) Then
                        TabA.SelectedIndex = 1
                        TTs.BackColor = Color.FromArgb(255, 160, 122)
                        TTs.Text = "Es müssen Steuerangaben ab dem Jahr " & Year(AK_Datum.Value) & " vorhanden sein."
                        cr = fgGewSt.GetCellRange(1, 1, 1, 1)
                        cr.Style = fgGewSt.Styles("red")
                        Exit Sub
                    Else
                        cr = fgGewSt.GetCellRange(1, 1, 1, 1)
                        cr.Style = fgGewSt.Styles("White")
                        TTs.BackColor = Color.Empty
                    End If
                End If


                'Validierung der körperschaftsteuerlichen bzw. einkommensteuerlichen Tabelle
                If rb1.Checked Then
                    ' Same start-year rule: applied to fgKöst when rb1 is set, otherwise to fgEst.
                    If fgKöst.Item(1, 1) > Year(AK_Datum.Value) Then
                        TabA.SelectedIndex = 1
                        TTs.BackColor = Color.FromArgb(255, 160, 122)
                        TTs.Text = "Es müssen Steuerangaben ab dem Jahr " & Year(AK_Datum.Value) & " vorhanden sein."
                        cr = fgKöst.GetCellRange(1, 1, 1, 1)
                        cr.Style = fgGewSt.Styles("red")
                        Exit Sub
                    Else
                        cr = fgKöst.GetCellRange(1, 1, 1, 1)
                        cr.Style = fgGewSt.Styles("White")
                        TTs.BackColor = Color.Empty
                    End If
                Else
                    If fgEst.Item(1, 1) > Year(AK_Datum.Value) Then
                        TabA.SelectedIndex = 1
                        TTs.BackColor = Color.FromArgb(255, 160, 122)
                        TTs.Text = "Es müssen Steuerangaben ab dem Jahr " & Year(AK_Datum.Value) & " vorhanden sein."
                        cr = fgEst.GetCellRange(1, 1, 1, 1)
                        cr.Style = fgGewSt.Styles("red")
                        Exit Sub
                    Else
                        cr = fgEst.GetCellRange(1, 1, 1, 1)
                        cr.Style = fgGewSt.Styles("White")
                        TTs.BackColor = Color.Empty
                    End If
                End If
            End If
            ' Reached when Check2 is off or every date and table check above has passed.
            datok = True

        Catch ex As Exception
            ' The error is only shown in a message box. The caller sees nothing but datok still
            ' False.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Makes both result boxes visible and enables the print, PDF and Excel commands. It does not
    ''' look at datok itself.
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
    Private Sub RückgängigToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles RückgängigToolStripMenuItem.Click
        ' Only controls derived from TextBoxBase are undone; with focus on any other control the
        ' command does nothing.
        If TypeOf ActiveControl Is TextBoxBase Then CType(ActiveControl, TextBoxBase).Undo()
    End Sub

    Private Sub AusschneidenToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles AusschneidenToolStripMenuItem.Click
        ' Home followed by Shift+End selects the whole current line of the focused control, then
        ' Ctrl+X cuts it. The command therefore always acts on the full line rather than on an
        ' existing partial selection.
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(X)")
    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItem4.Click
        ' Uses the same Home, Shift+End line selection, then Ctrl+C copies the whole line.
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(C)")
    End Sub

    Private Sub EinfügenToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles EinfügenToolStripMenuItem.Click
        ' After the whole line is selected, Ctrl+V replaces its entire content with the clipboard
        ' text instead of inserting at the caret.
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(V)")
    End Sub

    Private Sub HilfeToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles HilfeToolStripMenuItem.Click
        ' Sends F1 and waits for it to be processed, so help opens as if the key had been pressed
        ' in the focused control.
        My.Computer.Keyboard.SendKeys("{F1}", True)
    End Sub

    Private Sub p_Click(sender As System.Object, e As System.EventArgs)
        ' Does the same as the print menu item below; both go through drucken.
        drucken()
    End Sub

    Private Sub DruckenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DruckenToolStripMenuItem.Click
        drucken()
    End Sub

End Class
