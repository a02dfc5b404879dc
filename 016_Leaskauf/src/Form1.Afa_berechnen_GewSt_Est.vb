' Builds a depreciation schedule in the grid fgAfa from purchase date, cost and useful life, and
' handles keyboard entry into the tax grids fgGewSt, fgEst and fgKöst, along with the edit, new,
' save and help menu items. The grid handlers share form-level state. inhalt mirrors the text
' typed into the current cell so the comma rules can be checked, löschen suppresses the year check
' while a row is cleared, and datenänderung is set by the key filters. Each grid switches the
' form's KeyPreview off while it has focus, then back on with a re-sort of column 1 when it loses
' focus. Errors are mostly written to the status field TTs rather than rethrown.
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows ErgBox2; an exception here goes to a message box instead of TTs.
    ''' </summary>
    Private Sub einblenden()
        Try
            ErgBox2.Visible = True
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub RückgängigToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RückgängigToolStripMenuItem.Click
        ' Undoes the last edit of the focused field.
        If TypeOf ActiveControl Is TextBoxBase Then CType(ActiveControl, TextBoxBase).Undo()
    End Sub

    ''' <summary>
    ''' Home then Shift+End selects the whole current line of the focused control before Ctrl+X, so
    ''' the entire field is cut, not just a marked part.
    ''' </summary>
    Private Sub AusschneidenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AusschneidenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(X)")
    End Sub

    ''' <summary>
    ''' Copies the whole line of the focused field, selected the same way as for cut.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(C)")
    End Sub

    ''' <summary>
    ''' Because the whole line is selected first, the pasted text replaces the field's entire
    ''' content.
    ''' </summary>
    Private Sub EinfügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EinfügenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(V)")
    End Sub

    Private Sub HilfeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HilfeToolStripMenuItem.Click
        ' The True argument waits until the F1 key press has been processed, so help opens through
        ' the F1 handling of the focused control or form.
        My.Computer.Keyboard.SendKeys("{F1}", True)

    End Sub

    ''' <summary>
    ''' The change check runs before leeren so it still sees the current data.
    ''' </summary>
    Private Sub ToolStripButtonNeu_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonNeu.Click
        Änderungscheck()
        leeren()
    End Sub

    Private Sub NeuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuToolStripMenuItem.Click
        Änderungscheck()
        leeren()
    End Sub

    Private Sub ToolStripButtonSpeichern_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click
        ' Moving focus to TabA first lets the current control's leave and lost-focus handling run,
        ' such as a grid resetting inhalt and re-sorting, before speichern reads the form.
        TabA.Focus()
        speichern()
    End Sub

    ''' <summary>
    ''' Fills fgAfa with one row per year: column 1 year, 2 months remaining at start, 3 months
    ''' written off this year, 4 opening book value, 5 depreciation, 6 closing book value, 7 months
    ''' remaining at end. ND counts months, since it is compared with and divided by month counts.
    ''' Straight-line example (rb9): cost 12000, ND 36, bought in October. Row 1 writes off 3 months
    ''' = 1000, leaving 11000 and 33 months. Then 11000*12/33 = 4000 and 7000*12/21 = 4000, and a
    ''' final 9 months takes the last 3000.
    ''' </summary>
    Private Sub afa_berechnen()
        Dim restbuchwert, afa, jahresafa As Double
        Dim m, monate As Integer

        Try
            m = Month(AK_Datum.Value) 'aus Kaufdatum den Monat herausziehen
            ' The purchase month itself counts, so March gives 13 - 3 = 10 months.
            monate = 13 - m 'AfA-Monate im ersten Jahr
            ' With Check3 the first year becomes a full or half year: March (10 months) becomes
            ' 12, September (4 months) becomes 6.
            If Check3.Checked Then
                If monate > 6 Then
                    monate = 12
                Else : monate = 6
                End If
            End If
            fgAfa.Item(1, 1) = Year(AK_Datum.Value)
            fgAfa.Item(1, 2) = ND.Value
            ' A life shorter than the first-year months caps them, so column 7 of row 1 cannot go
            ' negative and the loop below can reach 0.
            If monate > ND.Value Then : monate = ND.Value
            End If
            fgAfa.Item(1, 3) = monate
            fgAfa.Item(1, 4) = AK.Value
            afa = fgAfa.Item(1, 4) * (fgAfa.Item(1, 3) / ND.Value)
            runden(afa, 0)
            If rb9.Checked Then
                fgAfa.Item(1, 5) = afa
            Else
                ' Otherwise a percentage amount (Afa_Satz per year, prorated by months) is
                ' compared, and the larger of the two is used. Example: 12000 at 25 % for 10
                ' months gives 2500, while straight line over 36 months gives 3333.33, so 3333.33
                ' is used.
                jahresafa = (AK.Value * (Afa_Satz.Value / 100) * monate) / 12
                If afa > jahresafa Then
                    fgAfa.Item(1, 5) = afa
                Else : fgAfa.Item(1, 5) = jahresafa
                End If
            End If
            fgAfa.Item(1, 6) = fgAfa.Item(1, 4) - fgAfa.Item(1, 5)
            fgAfa.Item(1, 7) = fgAfa.Item(1, 2) - fgAfa.Item(1, 3)
            ' i is not declared in this method, so it is not local; it ends as the index of the
            ' last schedule row.
            i = 1
            ' Each pass adds a year until no months remain; each year takes at most 12, so 33
            ' remaining months take three more rows.
            While fgAfa.Item(i, 7) <> 0
                i = i + 1
                ' Rows grow in blocks of 50 and are trimmed to i + 1 after the loop.
                If fgAfa.Rows.Count <= i Then
                    fgAfa.Rows.Count = i + 50
                End If

                fgAfa.Item(i, 1) = fgAfa.Item(i - 1, 1) + 1
                fgAfa.Item(i, 2) = fgAfa.Item(i - 1, 7)
                monate = 12
                If monate > fgAfa.Item(i - 1, 7) Then : monate = fgAfa.Item(i - 1, 7)
                End If
                fgAfa.Item(i, 3) = monate
                fgAfa.Item(i, 4) = fgAfa.Item(i - 1, 6)
                ' Dividing by the months remaining at the start gives the straight-line share; in
                ' the final year both are equal, so the whole book value is written off.
                afa = fgAfa.Item(i, 4) * (fgAfa.Item(i, 3) / fgAfa.Item(i - 1, 7))
                runden(afa, 0)
                If rb9.Checked Then
                    fgAfa.Item(i, 5) = afa
                Else
                    ' The percentage applies to the previous closing book value, so this amount
                    ' shrinks from year to year.
                    jahresafa = (fgAfa.Item(i - 1, 6) * (Afa_Satz.Value / 100) * fgAfa.Item(i, 3)) / 12
                    If afa > jahresafa Then
                        fgAfa.Item(i, 5) = afa
                    Else : fgAfa.Item(i, 5) = jahresafa
                    End If
                End If
                fgAfa.Item(i, 6) = fgAfa.Item(i, 4) - fgAfa.Item(i, 5)
                ' If the chosen amount exceeds the book value, it is cut back so the closing value
                ' ends at 0 instead of going negative.
                If fgAfa.Item(i, 6) < 0 Then
                    fgAfa.Item(i, 5) = fgAfa.Item(i, 5) + fgAfa.Item(i, 6)
                    fgAfa.Item(i, 6) = 0
                End If
                fgAfa.Item(i, 7) = fgAfa.Item(i, 2) - fgAfa.Item(i, 3)
            End While
            fgAfa.Rows.Count = i + 1
            fgAfa.Item(0, 1) = "Jahr"
            fgAfa.Item(0, 5) = "Afa"
            fgAfa.Item(0, 6) = "Restbuchwert"
            fgAfa.Cols(5).Format = "##,##0.00"
            fgAfa.Cols(6).Format = "##,##0.00"

            ' Every column is hidden, then only year, depreciation and closing value are shown;
            ' the fixed grid width fits those three.
            For i = 0 To fgAfa.Cols.Count - 1
                fgAfa.Cols(i).Width = 0
            Next i
            fgAfa.Cols(1).Width = 70
            fgAfa.Cols(5).Width = 70
            fgAfa.Cols(6).Width = 90
            fgAfa.Width = 255
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Delete empties every cell of the current row from column 1 on. löschen is raised meanwhile
    ''' so fgGewSt_cellchanged skips its year check on the emptied cells, and it is reset in the
    ''' Catch too so a failure does not leave the check switched off.
    ''' </summary>
    Public Sub fgGewSt_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgGewSt.KeyDown
        Try

            If e.KeyCode = Keys.Delete Then
                löschen = True
                For i = 1 To fgGewSt.Cols.Count - 1
                    fgGewSt.Item(fgGewSt.Row, i) = ""
                Next i
                Dim cr As C1.Win.C1FlexGrid.CellRange = fgGewSt.GetCellRange(fgGewSt.Row, 1, fgGewSt.Row, fgGewSt.Cols.Count - 1)
                cr.Style = fgGewSt.Styles("white")
                sortiergrid_Zahl(fgGewSt, 1)
                löschen = False
            End If
        Catch ex As Exception
            löschen = False
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Filters keys while a cell is edited. Column 1 (year) takes only digits, Delete (127) and
    ''' Backspace (8). Columns 2 to 5 (amounts) also take a comma, but not as the first character
    ''' and not twice. The check reads inhalt, the text typed into this cell so far, which zahl
    ''' updates for each accepted key.
    ''' </summary>
    Public Sub fgGewSt_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgGewSt.KeyPressEdit
        Dim i, einmalig As Integer
        Dim anf As Object

        Try
            anf = Asc(e.KeyChar)

            If e.Col = 1 Then 'JAhre
                If Not (e.KeyChar = "0"c Or e.KeyChar = "1"c Or e.KeyChar = "2"c Or e.KeyChar = "3"c Or e.KeyChar = "4"c Or e.KeyChar = "5"c Or e.KeyChar = "6"c Or e.KeyChar = "7"c Or e.KeyChar = "8"c Or e.KeyChar = "9"c _
                        Or e.KeyChar = ChrW(127) Or e.KeyChar = ChrW(8)) Then
                    e.Handled = True
                    e.KeyChar = ""
                End If

            ElseIf e.Col = 2 Or e.Col = 3 Or e.Col = 4 Or e.Col = 5 Then 'Beträge
                If Not (e.KeyChar = ","c Or e.KeyChar = "0"c Or e.KeyChar = "1"c Or e.KeyChar = "2"c Or e.KeyChar = "3"c Or e.KeyChar = "4"c Or e.KeyChar = "5"c Or e.KeyChar = "6"c Or e.KeyChar = "7"c Or e.KeyChar = "8"c Or e.KeyChar = "9"c _
                 Or e.KeyChar = ChrW(127) Or e.KeyChar = ChrW(8)) Then
                    e.Handled = True

                ElseIf e.KeyChar = ","c Then
                    ' A comma with nothing typed yet is dropped; leaving through Exit Sub also
                    ' skips setting datenänderung.
                    If Len(inhalt) = 0 Then
                        e.Handled = True
                        e.KeyChar = ""
                        Exit Sub
                    Else : einmalig = Len(inhalt)
                        ' Scans inhalt for an existing comma, so after 12,5 another comma is
                        ' dropped.
                        For i = 0 To Len(inhalt) - 1
                            If inhalt.Substring(i, 1) = "," Then
                                e.Handled = True
                                e.KeyChar = ""
                                Exit Sub
                            End If
                        Next
                    End If
                End If
            End If
            datenänderung = True
            ' Only accepted keys reach zahl, which keeps inhalt in step with the cell text.
            If Not e.Handled Then zahl(inhalt, e.KeyChar)

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Backspace (code 8) removes the last character of inhalt and leaves an empty string
    ''' unchanged; any other character is appended. ByRef updates the caller's variable.
    ''' </summary>
    Private Sub zahl(ByRef inhalt As String, ByVal e As String)
        If Asc(e) = 8 Then
            If Len(inhalt) > 0 Then inhalt = inhalt.Substring(0, Len(inhalt) - 1)
        Else : inhalt = inhalt & e
        End If
    End Sub

    ''' <summary>
    ''' Clearing inhalt on leaving a cell makes the comma rules start fresh in the next cell.
    ''' </summary>
    Private Sub fgGewSt_cellleave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgGewSt.LeaveCell
        inhalt = ""
    End Sub

    ''' <summary>
    ''' Column 1 must hold four characters or nothing. A valid value clears the status text and gets
    ''' the white style. Any other length empties the cell and colours TTs with a format hint, and
    ''' the cell gets the red style. For example, 24 is removed while 2024 is kept.
    ''' </summary>
    Private Sub fgGewSt_cellchanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgGewSt.CellChanged
        Try

            If löschen Then Exit Sub

            If e.Col = 1 Then
                Dim lo As Int16 = Len(fgGewSt.Item(e.Row, e.Col))
                If lo = 0 Or lo = 4 Then
                    TTs.Text = ""
                    TTs.BackColor = Color.Empty
                    Dim cr As C1.Win.C1FlexGrid.CellRange = fgGewSt.GetCellRange(e.Row, e.Col, e.Row, e.Col)
                    cr.Style = fgGewSt.Styles("white")
                Else
                    ' The cell is cleared before the hint and red style are set, so those settings
                    ' come last even if clearing raises this handler again.
                    fgGewSt.Item(e.Row, e.Col) = ""
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Format Jahr : YYYY"
                    Dim cr As C1.Win.C1FlexGrid.CellRange = fgGewSt.GetCellRange(e.Row, e.Col, e.Row, e.Col)
                    cr.Style = fgGewSt.Styles("red")
                End If
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' On leaving the grid the form receives keys again, inhalt is reset and rows are sorted on
    ''' column 1. The icon of the second tab page shows whether the first row has a year.
    ''' </summary>
    Private Sub fgGewSt_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgGewSt.LostFocus
        Try
            KeyPreview = True
            inhalt = ""
            sortiergrid_Zahl(fgGewSt, 1)
            If Len(fgGewSt.Item(1, 1)) > 0 Then : TabA.TabPages(1).ImageIndex = 0
            Else : TabA.TabPages(1).ImageIndex = -1
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' With KeyPreview off, form-level key handling does not see keys meant for cell editing while
    ''' the grid has focus.
    ''' </summary>
    Private Sub fgGewSt_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgGewSt.GotFocus
        KeyPreview = False
    End Sub

    ''' <summary>
    ''' Same Delete handling as fgGewSt_Keydown; the white style comes from fgGewSt's style
    ''' collection.
    ''' </summary>
    Public Sub fgEst_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgEst.KeyDown
        Try

            If e.KeyCode = Keys.Delete Then
                löschen = True
                For i = 1 To fgEst.Cols.Count - 1
                    fgEst.Item(fgEst.Row, i) = ""
                Next i
                Dim cr As C1.Win.C1FlexGrid.CellRange = fgEst.GetCellRange(fgEst.Row, 1, fgEst.Row, fgEst.Cols.Count - 1)
                cr.Style = fgGewSt.Styles("white")
                sortiergrid_Zahl(fgEst, 1)
                löschen = False
            End If
        Catch ex As Exception
            löschen = False
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Same filtering as fgGewSt_KeyPressEdit, but only columns 2 and 3 are amounts, and they also
    ''' take a minus sign.
    ''' </summary>
    Public Sub fgEst_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgEst.KeyPressEdit
        Dim i, einmalig As Integer
        Dim anf As Object

        Try
            anf = Asc(e.KeyChar)

            If e.Col = 1 Then 'JAhre
                If Not (e.KeyChar = "0"c Or e.KeyChar = "1"c Or e.KeyChar = "2"c Or e.KeyChar = "3"c Or e.KeyChar = "4"c Or e.KeyChar = "5"c Or e.KeyChar = "6"c Or e.KeyChar = "7"c Or e.KeyChar = "8"c Or e.KeyChar = "9"c _
                        Or e.KeyChar = ChrW(127) Or e.KeyChar = ChrW(8)) Then
                    e.Handled = True
                    e.KeyChar = ""
                End If
            ElseIf e.Col = 2 Or e.Col = 3 Then 'Beträge

                If Not (e.KeyChar = ","c Or e.KeyChar = "-"c Or e.KeyChar = "0"c Or e.KeyChar = "1"c Or e.KeyChar = "2"c Or e.KeyChar = "3"c Or e.KeyChar = "4"c Or e.KeyChar = "5"c Or e.KeyChar = "6"c Or e.KeyChar = "7"c Or e.KeyChar = "8"c Or e.KeyChar = "9"c _
                        Or e.KeyChar = ChrW(127) Or e.KeyChar = ChrW(8)) Then
                    e.Handled = True

                ElseIf e.KeyChar = ","c Then
                    If Len(inhalt) = 0 Then
                        e.Handled = True
                        e.KeyChar = ""
                        Exit Sub
                    Else : einmalig = Len(inhalt)
                        For i = 0 To Len(inhalt) - 1
                            If inhalt.Substring(i, 1) = "," Then
                                e.Handled = True
                                e.KeyChar = ""
                                Exit Sub
                            End If
                        Next
                    End If
                End If
            End If
            datenänderung = True
            If Not e.Handled Then zahl(inhalt, e.KeyChar)
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub

    Private Sub fgEst_cellleave(ByVal sender As Object, ByVal e As EventArgs) Handles fgEst.LeaveCell
        inhalt = ""
    End Sub

    ''' <summary>
    ''' Same year check as fgGewSt_cellchanged, using fgGewSt's white and red styles.
    ''' </summary>
    Private Sub fgEst_cellchanged(ByVal sender As Object, ByVal e As RowColEventArgs) Handles fgEst.CellChanged
        Try

            If löschen Then Exit Sub

            If e.Col = 1 Then
                Dim lo As Int16 = Len(fgEst.Item(e.Row, e.Col))
                If lo = 0 Or lo = 4 Then
                    TTs.Text = ""
                    TTs.BackColor = Color.Empty
                    Dim cr As C1.Win.C1FlexGrid.CellRange = fgEst.GetCellRange(e.Row, e.Col, e.Row, e.Col)
                    cr.Style = fgGewSt.Styles("white")
                Else
                    fgEst.Item(e.Row, e.Col) = ""
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Format Jahr : YYYY"
                    Dim cr As C1.Win.C1FlexGrid.CellRange = fgEst.GetCellRange(e.Row, e.Col, e.Row, e.Col)
                    cr.Style = fgGewSt.Styles("red")
                End If
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors fgGewSt_lostfocus and sets the same tab page icon (index 1), so whichever grid loses
    ''' focus last decides that icon.
    ''' </summary>
    Private Sub fgEst_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgEst.LostFocus
        Try
            KeyPreview = True
            inhalt = ""
            sortiergrid_Zahl(fgEst, 1)
            If Len(fgEst.Item(1, 1)) > 0 Then : TabA.TabPages(1).ImageIndex = 0
            Else : TabA.TabPages(1).ImageIndex = -1
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub fgEst_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgEst.GotFocus
        KeyPreview = False
    End Sub

    ''' <summary>
    ''' Delete handling for fgKöst as for the other grids: the row is emptied under löschen and
    ''' column 1 is re-sorted.
    ''' </summary>
    Public Sub fgKöst_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgKöst.KeyDown
        Try

            If e.KeyCode = Keys.Delete Then
                löschen = True
                For i = 1 To fgKöst.Cols.Count - 1
                    fgKöst.Item(fgKöst.Row, i) = ""
                Next i
                Dim cr As C1.Win.C1FlexGrid.CellRange = fgKöst.GetCellRange(fgKöst.Row, 1, fgKöst.Row, fgKöst.Cols.Count - 1)
                cr.Style = fgGewSt.Styles("white")
                sortiergrid_Zahl(fgKöst, 1)
                löschen = False
            End If
        Catch ex As Exception
            löschen = False
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

End Class
