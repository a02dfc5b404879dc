' Event handlers for the three tax grids fgGewSt, fgEst and fgKöst on the Leasing_Restwert form,
' plus a few option controls. Each grid accepts only an empty or four-character year in column 1.
' On losing focus, each grid passes itself to sortiergrid_Zahl and updates the icon of tab page 1.
' fgEst and fgKöst also filter keystrokes while editing and clear a whole row on Delete. The form
' fields löschen, inhalt and datenänderung are shared by all grids: löschen turns off the year
' check while a row is being cleared, and inhalt is reset whenever a cell or grid is left. Radio
' buttons rb1 to rb4 decide which grid groups are on screen.
Imports C1.Win.C1FlexGrid

Partial Public Class Leasing_Restwert
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks the year column after an edit and reports problems in the TTs box instead of a
    ''' message box; other columns pass through untouched.
    ''' </summary>
    Private Sub fgGewSt_cellchanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgGewSt.CellChanged
        Try
            ' The Delete handlers set löschen while they blank a row, so the emptied cells are not
            ' checked here one by one.
            If löschen Then Exit Sub
            If e.Col = 1 Then
                ' The length is read from the grid's current cell, not from e.Row; Len of an empty
                ' or Nothing cell is 0.
                Dim Länge As Int16 = Len(fgGewSt(fgGewSt.Row, fgGewSt.Col))
                ' Example: "2023" gives 4 and is accepted, an emptied cell gives 0 and is
                ' accepted, while "23" or "20231" is wiped and marked red.
                If Länge = 0 Or Länge = 4 Then
                    TTs.Text = ""
                    TTs.BackColor = Color.Empty
                    Dim myStyle As CellRange
                    myStyle = fgGewSt.GetCellRange(fgGewSt.Row, fgGewSt.Col, fgGewSt.Row, fgGewSt.Col)
                    myStyle.Style = fgGewSt.Styles("white")
                Else
                    ' The cell is cleared before the red style and hint are set. If this
                    ' assignment raises CellChanged again, that nested call sees length 0 and
                    ' resets to white, and the following lines then overwrite that reset.
                    fgGewSt(fgGewSt.Row, e.Col) = ""
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Format Jahr : YYYY"
                    Dim myStyle As CellRange
                    myStyle = fgGewSt.GetCellRange(fgGewSt.Row, e.Col, fgGewSt.Row, e.Col)
                    myStyle.Style = fgGewSt.Styles("red")
                End If
            End If
        Catch ex As Exception
            ' Errors only show up as text in TTs; the grid keeps whatever state it reached before
            ' the exception.
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Leaving the grid restores form-level key preview, drops the typed-text buffer and rebuilds
    ''' the order before the tab icon is decided.
    ''' </summary>
    Private Sub fgGewSt_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgGewSt.LostFocus
        Try
            Me.KeyPreview = True
            inhalt = ""
            sortiergrid_Zahl(fgGewSt, 1)
            ' Row 1 is read after sorting. All three grids set the icon of the same tab page, so
            ' it shows whether any of the three grids holds an entry.
            If Len(fgGewSt(1, 1)) > 0 Or Len(fgEst(1, 1)) > 0 Or Len(fgKöst(1, 1)) > 0 Then
                ' ImageIndex 0 shows the first image of the tab control's image list; -1 shows no
                ' image.
                TabA.TabPages(1).ImageIndex = 0
            Else
                TabA.TabPages(1).ImageIndex = -1
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' While a grid has focus, the form does not see keys first, so Delete and typed digits reach
    ''' the grid's own handlers.
    ''' </summary>
    Private Sub fgGewSt_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgGewSt.GotFocus
        Me.KeyPreview = False
    End Sub

    ''' <summary>
    ''' Delete blanks every data column of the current row in one go; column 0 is left alone.
    ''' </summary>
    Sub fgEst_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgEst.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                ' löschen stays True for the whole clear-and-sort sequence, so each blanked cell
                ' skips the year check in fgEst_cellchanged.
                löschen = True
                For i = 1 To fgEst.Cols.Count - 1
                    fgEst(fgEst.Row, i) = ""
                Next
                Dim myStyle As CellRange
                myStyle = fgEst.GetCellRange(fgEst.Row, 1, fgEst.Row, fgEst.Cols.Count - 1)
                ' The "white" style is taken from fgGewSt's style collection for all three grids,
                ' so it must exist there.
                myStyle.Style = fgGewSt.Styles("white")
                sortiergrid_Zahl(fgEst, 1)
                löschen = False
            End If
        Catch ex As Exception
            ' Resetting the flag here as well keeps a failed delete from switching off year
            ' checking for good.
            löschen = False
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Filters each key typed into a cell editor. Column 1 takes only digits, DEL and Backspace;
    ''' columns 2 and 3 also allow a comma and a minus sign.
    ''' </summary>
    Sub fgEst_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgEst.KeyPressEdit
        Try
            Dim asci = Asc(e.KeyChar)
            If e.Col = 1 Then
                If Not (e.KeyChar = "0"c Or e.KeyChar = "1"c Or e.KeyChar = "2"c Or e.KeyChar = "3"c Or e.KeyChar = "4"c Or e.KeyChar = "5"c _
                    Or e.KeyChar = "6"c Or e.KeyChar = "7"c Or e.KeyChar = "8"c Or e.KeyChar = "9"c _
                    Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8)) Then
                    e.Handled = True
                    ' Replacing the key with Chr(0) as well as setting Handled stops the character
                    ' from reaching the editor.
                    e.KeyChar = Chr(0)
                End If
            ElseIf e.Col = 2 Or e.Col = 3 Then
                If Not (e.KeyChar = ","c Or e.KeyChar = "-"c Or e.KeyChar = "0"c Or e.KeyChar = "1"c Or e.KeyChar = "2"c Or e.KeyChar = "3"c Or e.KeyChar = "4"c Or e.KeyChar = "5"c _
                    Or e.KeyChar = "6"c Or e.KeyChar = "7"c Or e.KeyChar = "8"c Or e.KeyChar = "9"c _
                    Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8)) Then
                    ' For columns 2 and 3 a rejected key is only marked Handled; KeyChar keeps its
                    ' value and still goes on to zahl below.
                    e.Handled = True
                Else
                    If e.KeyChar = ","c Then
                        ' A comma is refused as the first character, because inhalt is empty at
                        ' the start of each cell.
                        If Len(inhalt) = 0 Then
                            e.Handled = True
                            e.KeyChar = Chr(0)
                            Exit Sub
                        End If
                        Dim zeichzahl As Integer
                        zeichzahl = Len(inhalt)
                        ' Only one comma is allowed: with inhalt "12,5" a further comma is
                        ' refused, while "125" followed by a comma is accepted.
                        For i As Integer = 0 To Len(inhalt) - 1
                            If inhalt.Substring(i, 1) = "," Then
                                e.Handled = True
                                e.KeyChar = Chr(0)
                                Exit Sub
                            End If
                        Next i
                    End If
                End If
            End If
            ' Any key that did not leave through Exit Sub marks the data as changed and is passed
            ' with inhalt to zahl, including keys marked Handled above.
            datenänderung = True
            zahl(inhalt, e.KeyChar)
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Starting each cell with an empty inhalt keeps the comma checks from seeing text from the
    ''' previous cell.
    ''' </summary>
    Private Sub fgEst_cellleave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgEst.LeaveCell
        inhalt = ""
    End Sub

    ''' <summary>
    ''' Same year check as fgGewSt_cellchanged, applied to fgEst; its white and red styles also come
    ''' from fgGewSt.
    ''' </summary>
    Private Sub fgEst_cellchanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgEst.CellChanged
        Try
            If löschen Then Exit Sub
            If e.Col = 1 Then
                Dim Länge As Int16 = Len(fgEst(fgEst.Row, fgEst.Col))
                If Länge = 0 Or Länge = 4 Then
                    TTs.Text = ""
                    TTs.BackColor = Color.Empty
                    Dim myStyle As CellRange
                    myStyle = fgEst.GetCellRange(fgEst.Row, fgEst.Col, fgEst.Row, fgEst.Col)
                    myStyle.Style = fgGewSt.Styles("white")
                Else
                    fgEst(fgEst.Row, e.Col) = ""
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Format Jahr : YYYY"
                    Dim myStyle As CellRange
                    myStyle = fgEst.GetCellRange(fgEst.Row, e.Col, fgEst.Row, e.Col)
                    myStyle.Style = fgGewSt.Styles("red")
                End If
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as fgGewSt_lostfocus for fgEst. Whichever of the three grids loses focus
    ''' re-evaluates the shared tab icon.
    ''' </summary>
    Private Sub fgEst_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgEst.LostFocus
        Try
            Me.KeyPreview = True
            inhalt = ""
            sortiergrid_Zahl(fgEst, 1)
            If Len(fgGewSt(1, 1)) > 0 Or Len(fgEst(1, 1)) > 0 Or Len(fgKöst(1, 1)) > 0 Then
                TabA.TabPages(1).ImageIndex = 0
            Else
                TabA.TabPages(1).ImageIndex = -1
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub fgEst_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgEst.GotFocus
        Me.KeyPreview = False
    End Sub

    ''' <summary>
    ''' Same row clearing as fgEst_Keydown, with löschen shielding fgKöst_cellchanged during the
    ''' clear.
    ''' </summary>
    Sub fgKöst_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgKöst.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                löschen = True
                For i = 1 To fgKöst.Cols.Count - 1
                    fgKöst(fgKöst.Row, i) = ""
                Next
                Dim myStyle As CellRange
                myStyle = fgKöst.GetCellRange(fgKöst.Row, 1, fgKöst.Row, fgKöst.Cols.Count - 1)
                myStyle.Style = fgGewSt.Styles("white")
                sortiergrid_Zahl(fgKöst, 1)
                löschen = False
            End If
        Catch ex As Exception
            löschen = False
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Same filter as fgEst_KeyPressEdit, except that columns 2 and 3 of this grid do not accept a
    ''' minus sign.
    ''' </summary>
    Sub fgKöst_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgKöst.KeyPressEdit
        Try
            Dim asci = Asc(e.KeyChar)
            If e.Col = 1 Then
                If Not (e.KeyChar = "0"c Or e.KeyChar = "1"c Or e.KeyChar = "2"c Or e.KeyChar = "3"c Or e.KeyChar = "4"c Or e.KeyChar = "5"c _
                    Or e.KeyChar = "6"c Or e.KeyChar = "7"c Or e.KeyChar = "8"c Or e.KeyChar = "9"c _
                    Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8)) Then
                    e.Handled = True
                    e.KeyChar = Chr(0)
                End If
            ElseIf e.Col = 2 Or e.Col = 3 Then
                If Not (e.KeyChar = ","c Or e.KeyChar = "0"c Or e.KeyChar = "1"c Or e.KeyChar = "2"c Or e.KeyChar = "3"c Or e.KeyChar = "4"c Or e.KeyChar = "5"c _
                    Or e.KeyChar = "6"c Or e.KeyChar = "7"c Or e.KeyChar = "8"c Or e.KeyChar = "9"c _
                    Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8)) Then
                    e.Handled = True
                Else
                    If e.KeyChar = ","c Then
                        If Len(inhalt) = 0 Then
                            e.Handled = True
                            e.KeyChar = Chr(0)
                            Exit Sub
                        End If
                        Dim zeichzahl As Integer
                        zeichzahl = Len(inhalt)
                        For i As Integer = 0 To Len(inhalt) - 1
                            If inhalt.Substring(i, 1) = "," Then
                                e.Handled = True
                                e.KeyChar = Chr(0)
                                Exit Sub
                            End If
                        Next i
                    End If
                End If
            End If
            datenänderung = True
            zahl(inhalt, e.KeyChar)
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub fgKöst_cellleave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgKöst.LeaveCell
        inhalt = ""
    End Sub

    ''' <summary>
    ''' Year check for fgKöst, with the same ordering of clear and red style as in
    ''' fgGewSt_cellchanged.
    ''' </summary>
    Private Sub fgKöst_cellchanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgKöst.CellChanged
        Try
            If löschen Then Exit Sub
            If e.Col = 1 Then
                Dim Länge As Int16 = Len(fgKöst(fgKöst.Row, fgKöst.Col))
                If Länge = 0 Or Länge = 4 Then
                    TTs.Text = ""
                    TTs.BackColor = Color.Empty
                    Dim myStyle As CellRange
                    myStyle = fgKöst.GetCellRange(fgKöst.Row, fgKöst.Col, fgKöst.Row, fgKöst.Col)
                    myStyle.Style = fgGewSt.Styles("white")
                Else
                    fgKöst(fgKöst.Row, e.Col) = ""
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Format Jahr : YYYY"
                    Dim myStyle As CellRange
                    myStyle = fgKöst.GetCellRange(fgKöst.Row, e.Col, fgKöst.Row, e.Col)
                    myStyle.Style = fgGewSt.Styles("red")
                End If
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Same focus-loss steps as the other two grids, sorting fgKöst before row 1 of all three grids
    ''' is read.
    ''' </summary>
    Private Sub fgKöst_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgKöst.LostFocus
        Try
            Me.KeyPreview = True
            inhalt = ""
            sortiergrid_Zahl(fgKöst, 1)
            If Len(fgGewSt(1, 1)) > 0 Or Len(fgEst(1, 1)) > 0 Or Len(fgKöst(1, 1)) > 0 Then
                TabA.TabPages(1).ImageIndex = 0
            Else
                TabA.TabPages(1).ImageIndex = -1
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub fgKöst_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgKöst.GotFocus
        Me.KeyPreview = False
    End Sub

    ''' <summary>
    ''' One handler serves all four buttons. It fires for the button being cleared as well as the
    ''' one being set, so RBA runs twice per switch and always reads the final state.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb1.CheckedChanged, rb2.CheckedChanged, rb3.CheckedChanged, rb4.CheckedChanged
        RBA()
    End Sub

    ''' <summary>
    ''' Shows the grid groups that belong to the selected button and enables or disables rb5 and
    ''' rb6.
    ''' </summary>
    Private Sub RBA()
        Try
            If rb1.Checked Then
                GroupGewSt.Location = New System.Drawing.Point(12, 135)
                ' Groups are hidden by moving them to 10000,10000, outside the visible form area,
                ' rather than by changing Visible.
                GroupEst.Location = New System.Drawing.Point(10000, 10000)
                GroupKöst.Location = New System.Drawing.Point(12, 270)
                ' With rb1, column 4 of fgGewSt gets zero width so it cannot be seen; rb2 gives it
                ' back 184 pixels, and rb3 and rb4 leave the width as it was.
                fgGewSt.Cols(4).Width = 0
                rb5.Enabled = True
                rb6.Enabled = True
            ElseIf rb2.Checked Then
                GroupGewSt.Location = New System.Drawing.Point(12, 135)
                GroupEst.Location = New System.Drawing.Point(12, 270)
                GroupKöst.Location = New System.Drawing.Point(10000, 10000)
                fgGewSt.Cols(4).Width = 184
                rb5.Enabled = True
                rb6.Enabled = True
            ElseIf rb3.Checked Then
                ' rb3 and rb4 show only the fgEst group, moved up to the top position at 12,135.
                GroupGewSt.Location = New System.Drawing.Point(10000, 10000)
                GroupEst.Location = New System.Drawing.Point(12, 135)
                GroupKöst.Location = New System.Drawing.Point(10000, 10000)
                rb5.Enabled = True
                rb6.Enabled = True
            ElseIf rb4.Checked Then
                GroupGewSt.Location = New System.Drawing.Point(10000, 10000)
                GroupEst.Location = New System.Drawing.Point(12, 135)
                GroupKöst.Location = New System.Drawing.Point(10000, 10000)
                ' rb4 forces rb6 on before disabling rb5, so a disabled rb5 is never left checked.
                ' rb1 to rb3 enable rb5 again.
                rb6.Checked = True
                rb5.Enabled = False
                rb6.Enabled = True
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' When Vollversion is False, every focus loss resets the lease count to 48 and shows the
    ''' notice again; the prompt and reply are kept in Versionscheck.
    ''' </summary>
    Private Sub Ratenzahl_losfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ratenzahl.LostFocus
        If Vollversion = False Then
            Ratenzahl.Value = 48
            Versionscheck.prompt = "In der Testversion werden einige Eingabefelder überschrieben:" & Chr(13) & "Anzahl Leasingraten = 48"
            Versionscheck.reply = MsgBox(Versionscheck.prompt, MsgBoxStyle.OkOnly, "OK")
        End If
    End Sub

    ''' <summary>
    ''' While check3 is ticked, Enddat is called and RW_Datum is made read-only; unticking makes the
    ''' field editable again without calling Enddat.
    ''' </summary>
    Private Sub check3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check3.CheckedChanged
        If check3.Checked = True Then
            Enddat()
            RW_Datum.ReadOnly = True
        Else
            RW_Datum.ReadOnly = False
        End If
    End Sub

End Class
