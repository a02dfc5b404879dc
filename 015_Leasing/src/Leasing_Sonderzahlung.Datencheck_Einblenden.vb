' Validates the leasing inputs on this form and holds the Edit, Help and Print menu handlers.
' datencheck checks the basic fields first, then, when Check2 is ticked, the dates and the tax
' grids selected by rb1/rb2, and stops at the first problem. On a problem it colors the field or
' grid row, switches TabA to the page that holds it and writes a message into TTs. Its only result
' is the datok field, which becomes True only when every check passes. einblenden shows the result
' boxes and enables printing and export; the clipboard items work on the focused control through
' simulated keystrokes.
Partial Public Class Leasing_Sonderzahlung
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the checks in a fixed order and exits at the first failure, so the user sees one
    ''' message at a time. Callers must read datok afterwards, because nothing is returned.
    ''' </summary>
    Private Sub datencheck()
        Try
            Dim cr As C1.Win.C1FlexGrid.CellRange
            ' Resets the current row of fgGewSt to the white style, which removes a red mark left
            ' by an earlier run.
            cr = fgGewSt.GetCellRange(fgGewSt.Row, 1, fgGewSt.Row, fgGewSt.Cols.Count - 1)
            cr.Style = fgGewSt.Styles("white")

            ' datok is cleared before any check, so every early Exit Sub below leaves it False.
            datok = False
            ' erster Check: alle Felder ausgefüllt, Zahlen in den richtigen Format
            Dim datdef As DateTime
            ' The implicit conversion parses the string under the current culture. The result is
            ' the cutoff used by the 2008 checks further down.
            datdef = "01.01.2008"
            ' Clears the message from the previous run. The zero checks below depend on the next
            ' four assignments.
            TTs.Text = ""
            ' Empty numeric fields are set to 0, so the "= 0" tests below treat a blank field the
            ' same as a zero entry.
            If AK.Text = "" Then
                AK.Value = 0
            End If
            If EffzivorSteu.Text = "" Then
                EffzivorSteu.Value = 0
            End If
            If Restwert.Text = "" Then
                Restwert.Value = 0
            End If
            If Ratenzahl.Text = "" Then
                Ratenzahl.Value = 0
            End If
            If Leasingrate.Text = "" Then
                Leasingrate.Value = 0
            End If
            ' An unparsable date is replaced with today instead of being rejected. With an empty
            ' acquisition date and an empty payment date, both become today and pass the "not
            ' before" comparisons.
            If IsDate(AK_Datum.Text) = False Then
                AK_Datum.Value = Today
            End If
            If IsDate(Sz_Datum.Text) = False Then
                Sz_Datum.Value = Today
            End If
            If IsDate(Leasing_Datum.Text) = False Then
                Leasing_Datum.Value = Today
            End If
            If IsDate(RW_Datum.Text) = False Then
                RW_Datum.Value = Today
            End If

            ' Failure pattern used throughout: select the input tab (index 0), color the message
            ' box and the field salmon (255,160,122), put focus on the field and leave. The Else
            ' branch removes the color again once the field is valid.
            If Ratenzahl.Value = 0 Then
                Me.TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Geben Sie bitte die Anzahl der Leasingraten an."
                Ratenzahl.BackColor = Color.FromArgb(255, 160, 122)
                Ratenzahl.Focus()
                Exit Sub
            Else
                Ratenzahl.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
            End If
            If EffzivorSteu.Value = 0 Then
                Me.TabA.SelectedIndex = 0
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
                Me.TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Geben Sie bitte den Anschaffungswert ein."
                AK.BackColor = Color.FromArgb(255, 160, 122)
                AK.Focus()
                Exit Sub
            Else
                AK.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
            End If

            'Steuerdaten checken?
            If Check2.Checked = True Then
                'Auswahl der Zeilen in den Grids löschen
                fgGewSt.Select(0, 0, 0, 0)
                fgEst.Select(0, 0, 0, 0)
                fgKöst.Select(0, 0, 0, 0)
                'Datencheck
                '.Datum
                If Sz_Datum.Value < AK_Datum.Value Then
                    ' All date and grid checks run only when Check2 is ticked; otherwise the
                    ' method goes straight to datok = True after the three basic fields.
                    Me.TabA.SelectedIndex = 0
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das Datum der Sonderzahlung darf nicht vor dem Anschaffungsdatum liegen"
                    Sz_Datum.BackColor = Color.FromArgb(255, 160, 122)
                    Sz_Datum.Focus()
                    Exit Sub
                Else
                    Sz_Datum.BackColor = Color.Empty
                    TTs.BackColor = Color.Empty
                End If
                ' The rates date and the residual value date must also be on or after the
                ' acquisition date; equal dates pass because the test is strict "<".
                If Leasing_Datum.Value < AK_Datum.Value Then
                    Me.TabA.SelectedIndex = 0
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
                    Me.TabA.SelectedIndex = 0
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das Datum der Restwertzahlung darf nicht vor dem Anschaffungsdatum liegen"
                    RW_Datum.BackColor = Color.FromArgb(255, 160, 122)
                    RW_Datum.Focus()
                    Exit Sub
                Else
                    RW_Datum.BackColor = Color.Empty
                    TTs.BackColor = Color.Empty
                End If

                ' From here on each date is compared with the 1 January 2008 cutoff. Because the
                ' three dates above were already compared with AK_Datum, this check is reached
                ' only when those dates are on or after AK_Datum.
                If AK_Datum.Value < datdef Then
                    Me.TabA.SelectedIndex = 0
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das Programm berücksichtigt für die Steuerberechnungen erst Anschaffungen ab 2008."
                    AK_Datum.BackColor = Color.FromArgb(255, 160, 122)
                    AK_Datum.Focus()
                    Exit Sub
                Else
                    AK_Datum.BackColor = Color.Empty
                    TTs.BackColor = Color.Empty
                End If
                If Sz_Datum.Value < datdef Then
                    Me.TabA.SelectedIndex = 0
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Die Zahlung darf nicht vor dem 01.01.2008 liegen."
                    Sz_Datum.BackColor = Color.FromArgb(255, 160, 122)
                    Sz_Datum.Focus()
                    Exit Sub
                Else
                    Sz_Datum.BackColor = Color.Empty
                    TTs.BackColor = Color.Empty
                End If
                If Leasing_Datum.Value < datdef Then
                    Me.TabA.SelectedIndex = 0
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das Datum der Sonderzahlung darf nicht vor dem Anschaffungsdatum liegen"
                    Leasing_Datum.BackColor = Color.FromArgb(255, 160, 122)
                    Leasing_Datum.Focus()
                    Exit Sub
                Else
                    Leasing_Datum.BackColor = Color.Empty
                    TTs.BackColor = Color.Empty
                End If
                ' Grid selection by option: rb1 checks fgGewSt and fgKöst, rb2 checks fgGewSt and
                ' fgEst, and neither ticked checks only fgEst.
                If rb1.Checked = True Or rb2.Checked = True Then
                    ' GewSt
                    Dim f As Short
                    ' Row 0 is skipped and each data row counts its filled cells in f. A cell
                    ' holding Nothing compares equal to "" in VB, so it counts as empty.
                    For i = 1 To fgGewSt.Rows.Count - 1
                        f = 0
                        If fgGewSt(i, 1) <> "" Then f = f + 1
                        If fgGewSt(i, 2) <> "" Then f = f + 1
                        If fgGewSt(i, 3) <> "" Then f = f + 1
                        If fgGewSt(i, 4) <> "" Then f = f + 1
                        ' And binds tighter than Or, so this reads f = 4 Or (f = 0 And i > 1). A
                        ' full row passes, and an empty row passes only from row 2 on, so row 1
                        ' must be complete. Example: row 1 with 2 of 4 cells gives f = 2 and is
                        ' marked red; an empty row 3 gives f = 0 and stays white.
                        If f = 4 Or f = 0 And i > 1 Then
                            cr = fgGewSt.GetCellRange(i, 1, i, fgGewSt.Cols.Count - 1)
                            cr.Style = fgGewSt.Styles("White")
                        Else
                            cr = fgGewSt.GetCellRange(i, 1, i, fgGewSt.Cols.Count - 1)
                            cr.Style = fgGewSt.Styles("red")
                            ' Tab index 1 is the page with the tax grids; the red row shows which
                            ' entry is incomplete.
                            Me.TabA.SelectedIndex = 1
                            TTs.BackColor = Color.FromArgb(255, 160, 122)
                            TTs.Text = "Mindestens eine Zeile enthält unvollständige Eingaben"
                            Exit Sub
                        End If
                    Next
                End If
                ' Kö
                If rb1.Checked = True Then
                    Dim f As Short
                    For i = 1 To fgKöst.Rows.Count - 1
                        f = 0
                        If fgKöst(i, 1) <> "" Then f = f + 1
                        If fgKöst(i, 2) <> "" Then f = f + 1
                        If fgKöst(i, 3) <> "" Then f = f + 1
                        ' fgKöst uses three input columns, so a complete row has f = 3; the
                        ' empty-row rule matches the one for fgGewSt.
                        If f = 3 Or f = 0 And i > 1 Then
                            cr = fgKöst.GetCellRange(i, 1, i, fgKöst.Cols.Count - 1)
                            cr.Style = fgGewSt.Styles("White")
                        Else
                            cr = fgKöst.GetCellRange(i, 1, i, fgKöst.Cols.Count - 1)
                            cr.Style = fgGewSt.Styles("red")
                            Me.TabA.SelectedIndex = 1
                            TTs.BackColor = Color.FromArgb(255, 160, 122)
                            TTs.Text = "Mindestens eine Zeile enthält unvollständige Eingaben"
                            Exit Sub
                        End If
                    Next
                End If
                ' Est
                If rb1.Checked = False Then
                    Dim f As Short
                    For i = 1 To fgEst.Rows.Count - 1
                        f = 0
                        If fgEst(i, 1) <> "" Then f = f + 1
                        If fgEst(i, 2) <> "" Then f = f + 1
                        If fgEst(i, 3) <> "" Then f = f + 1
                        If fgEst(i, 4) <> "" Then f = f + 1
                        If fgEst(i, 5) <> "" Then f = f + 1
                        ' fgEst uses five input columns; a complete row needs f = 5.
                        If f = 5 Or f = 0 And i > 1 Then
                            cr = fgEst.GetCellRange(i, 1, i, fgEst.Cols.Count - 1)
                            cr.Style = fgGewSt.Styles("White")
                        Else
                            cr = fgEst.GetCellRange(i, 1, i, fgEst.Cols.Count - 1)
                            cr.Style = fgGewSt.Styles("red")
                            Me.TabA.SelectedIndex = 1
                            TTs.BackColor = Color.FromArgb(255, 160, 122)
                            TTs.Text = "Mindestens eine Zeile enthält unvollständige Eingaben"
                            Exit Sub
                        End If
                    Next
                End If

                If rb1.Checked = True Or rb2.Checked = True Then
                    ' Column 1 of the first row is compared as a year with the acquisition year,
                    ' so tax data must start no later than that year. Example: AK_Datum 15.03.2010
                    ' and a first row of 2011 gives 2011 > 2010, so the cell turns red and the
                    ' message asks for data from 2010.
                    If fgGewSt(1, 1) > Year(AK_Datum.Value) Then
                        Me.TabA.SelectedIndex = 1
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
                ' The second grid checked follows the same rb1 rule as above: fgKöst with rb1,
                ' otherwise fgEst.
                If rb1.Checked = True Then
                    If fgKöst(1, 1) > Year(AK_Datum.Value) Then
                        Me.TabA.SelectedIndex = 1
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
                    If fgEst(1, 1) > Year(AK_Datum.Value) Then
                        Me.TabA.SelectedIndex = 1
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
            ' Reached only when no check exited early, so datok = True means every applicable
            ' check passed.
            datok = True
            Exit Sub

        Catch ex As Exception
            ' If an exception is raised after datok was reset, datok stays False and the user sees
            ' only the exception text.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Makes the result boxes visible and enables the print button, the print menu entry, PDF
    ''' export and Excel export.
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
    ''' Controls that are not TextBoxBase are ignored, so this does nothing when another kind of
    ''' control has focus.
    ''' </summary>
    Private Sub RückgängigToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RückgängigToolStripMenuItem.Click
        ' Undoes the last edit of the focused field.
        If TypeOf ActiveControl Is TextBoxBase Then CType(ActiveControl, TextBoxBase).Undo()

    End Sub

    Private Sub AusschneidenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AusschneidenToolStripMenuItem.Click
        ' Home, then Shift+End, selects the whole line of the focused control before Ctrl+X cuts
        ' it, so the whole line is cut and not just the current selection.
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(X)")
    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        ' Uses the same Home and Shift+End selection, then Ctrl+C copies the whole line of the
        ' focused control.
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(C)")
    End Sub

    Private Sub EinfügenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EinfügenToolStripMenuItem.Click
        ' Because the whole line is selected first, Ctrl+V replaces the field's current line
        ' rather than inserting at the cursor.
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(V)")
    End Sub

    Private Sub HilfeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HilfeToolStripMenuItem.Click
        ' Sends F1 and waits for it to be processed, which opens help in the same way as pressing
        ' the key.
        My.Computer.Keyboard.SendKeys("{F1}", True)
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only if it is wired to an event elsewhere. It prints
    ''' through the same drucken call as the menu entry.
    ''' </summary>
    Private Sub p_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        drucken()
    End Sub

    ''' <summary>
    ''' The print menu entry and p both call drucken, so any change to printing happens there.
    ''' </summary>
    Private Sub DruckenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DruckenToolStripMenuItem.Click
        drucken()
    End Sub
End Class
