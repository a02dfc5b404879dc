' Validates and tidies input in the three tax grids fgGewSt, fgEst and fgKöst, switches which of
' their group boxes are shown, and reacts to a few other fields. Keys typed into fgEst and fgKöst
' are filtered in KeyPressEdit. CellChanged accepts column 1 only when it is empty or four
' characters long. Delete blanks a whole row, and leaving a grid re-sorts it by column 1 and
' refreshes the icon of the second tab. The shared flag löschen suppresses the CellChanged checks
' while a row is being blanked, and the shared string inhalt is read by the comma checks, handed
' to zahl with each key and cleared on LeaveCell and LostFocus.
Partial Public Class Leasing_Sonderzahlung
    Inherits System.Windows.Forms.Form

#Region "Grid Gewerbesteuer"


    ''' <summary>
    ''' A non-empty column-1 entry of any length other than four is blanked, styled red and answered
    ''' with the year-format hint in the status field. Example: typing 123 gives length 3, so the
    ''' cell is cleared and turned red, while 1234 gives length 4 and resets the cell to white and
    ''' the status field to neutral.
    ''' </summary>
    Private Sub fgGewSt_cellchanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgGewSt.CellChanged
        Try
            ' löschen is True only while a Delete handler blanks a row, so those edits by code
            ' skip the length check.
            If löschen = True Then Exit Sub
            If e.Col = 1 Then
                Dim s1 As Int16
                ' The length comes from the cell at the grid's cursor (Row, Col), not from the row
                ' given in e.
                s1 = Len(fgGewSt.Item(fgGewSt.Row, fgGewSt.Col))
                If s1 = 0 Or s1 = 4 Then
                    TTs.Text = ""
                    TTs.BackColor = Color.Empty
                    Dim rng As C1.Win.C1FlexGrid.CellRange = fgGewSt.GetCellRange(fgGewSt.Row, fgGewSt.Col, fgGewSt.Row, fgGewSt.Col)
                    rng.Style = fgGewSt.Styles("white")
                Else
                    ' The cell is cleared before the warning is set, so the red style and hint
                    ' text are applied last.
                    fgGewSt.Item(fgGewSt.Row, e.Col) = ""
                    ' Warning background for the status field, reset to Color.Empty by the next
                    ' valid entry.
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Format Jahr : YYYY"
                    Dim rng As C1.Win.C1FlexGrid.CellRange = fgGewSt.GetCellRange(fgGewSt.Row, e.Col, fgGewSt.Row, e.Col)
                    rng.Style = fgGewSt.Styles("red")
                End If
            End If
        Catch ex As Exception
            ' Failures are only reported in the status field and are not passed on to the caller.
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' The grid is sorted by column 1 on leaving. The tab icon then depends on row 1 of the three grids.
    ''' </summary>
    Private Sub fgGewSt_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgGewSt.LostFocus
        Try
            ' Turns form-level key preview back on after the GotFocus handler switched it off.
            KeyPreview = True
            ' Clears inhalt so the comma checks of the next edit do not see characters typed here.
            inhalt = ""
            sortiergrid_Zahl(fgGewSt, 1)
            ' All three grids set the icon of the same tab. The icon is shown when row 1 of any
            ' of them holds data.
            If Len(fgGewSt.Item(1, 1)) > 0 OrElse Len(fgEst.Item(1, 1)) > 0 OrElse Len(fgKöst.Item(1, 1)) > 0 Then TabA.TabPages(1).ImageIndex = 0 Else TabA.TabPages(1).ImageIndex = -1
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' While the grid has focus the form does not receive key events before the grid; LostFocus
    ''' restores this.
    ''' </summary>
    Private Sub fgGewSt_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgGewSt.GotFocus
        Me.KeyPreview = False
    End Sub


#End Region

#Region "Grid Einkommensteuer"

    ''' <summary>
    ''' Delete blanks every cell from column 1 to the last column of the current row, leaves column
    ''' 0 as it is, resets the row to the white style and re-sorts the grid.
    ''' </summary>
    Public Sub fgEst_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgEst.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                ' The flag stays True for the whole blanking loop. The catch also resets it, so
                ' that a failure does not leave the year check switched off for good.
                löschen = True
                For i = 1 To fgEst.Cols.Count - 1
                    fgEst.Item(fgEst.Row, i) = ""
                Next
                Dim rng As C1.Win.C1FlexGrid.CellRange = fgEst.GetCellRange(fgEst.Row, 1, fgEst.Row, fgEst.Cols.Count - 1)
                rng.Style = fgGewSt.Styles("white")
                sortiergrid_Zahl(fgEst, 1)
                löschen = False
            End If
        Catch ex As Exception
            löschen = False
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Filters keys before they reach the cell editor. Column 1 takes digits, Delete (127) and
    ''' Backspace (8), and columns 2 and 3 also take a comma and a minus sign. Setting e.Handled
    ''' discards the key, and other columns are not filtered.
    ''' </summary>
    Public Sub fgEst_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgEst.KeyPressEdit
        Try
            Dim i, stelle As Integer, zeichencode As Object
            zeichencode = Asc(e.KeyChar)

            If e.Col = 1 Then
                If e.KeyChar <> "0" And e.KeyChar <> "1" And e.KeyChar <> "2" And e.KeyChar <> "3" And e.KeyChar <> "4" _
                       And e.KeyChar <> "5" And e.KeyChar <> "6" And e.KeyChar <> "7" And e.KeyChar <> "8" _
                       And e.KeyChar <> "9" _
                       And e.KeyChar <> Chr(127) And e.KeyChar <> Chr(8) Then
                    e.Handled = True
                    e.KeyChar = Nothing
                End If
            ElseIf e.Col = 2 Or e.Col = 3 Then
                If e.KeyChar <> "," And e.KeyChar <> "-" _
                       And e.KeyChar <> "0" And e.KeyChar <> "1" And e.KeyChar <> "2" And e.KeyChar <> "3" And e.KeyChar <> "4" _
                       And e.KeyChar <> "5" And e.KeyChar <> "6" And e.KeyChar <> "7" And e.KeyChar <> "8" _
                       And e.KeyChar <> "9" _
                       And e.KeyChar <> Chr(127) And e.KeyChar <> Chr(8) Then
                    e.Handled = True
                Else
                    If e.KeyChar = "," Then
                        ' A comma is refused as the first character because inhalt is still empty
                        ' at that point.
                        If Len(inhalt) = 0 Then
                            e.Handled = True
                            e.KeyChar = Nothing
                            Exit Sub
                        End If
                        stelle = Len(inhalt)
                        ' Looks for a comma already held in inhalt and refuses a second one.
                        ' Example: with inhalt 12,5 the loop finds the comma at index 2 and drops
                        ' the new comma.
                        For i = 0 To Len(inhalt) - 1
                            If inhalt.Substring(i, 1) = "," Then
                                e.Handled = True
                                e.KeyChar = Nothing
                                Exit Sub
                            End If
                        Next
                    End If
                End If
            End If

            datenänderung = True
            zahl(inhalt, e.KeyChar)
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Each new cell starts its comma checks with an empty inhalt.
    ''' </summary>
    Private Sub fgEst_cellleave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgEst.LeaveCell
        inhalt = ""
    End Sub
    
    Private Sub fgEst_cellchanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgEst.CellChanged
        Try
            If löschen = True Then Exit Sub
            If e.Col = 1 Then
                Dim s1 As Int16
                s1 = Len(fgEst.Item(fgEst.Row, fgEst.Col))
                If s1 = 0 Or s1 = 4 Then
                    TTs.Text = ""
                    TTs.BackColor = Color.Empty
                    Dim rng As C1.Win.C1FlexGrid.CellRange = fgEst.GetCellRange(fgEst.Row, fgEst.Col, fgEst.Row, fgEst.Col)
                    ' The white and red styles for all three grids are looked up in
                    ' fgGewSt.Styles, so they must exist there.
                    rng.Style = fgGewSt.Styles("white")
                Else
                    fgEst.Item(fgEst.Row, e.Col) = ""
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Format Jahr : YYYY"
                    Dim rng As C1.Win.C1FlexGrid.CellRange = fgEst.GetCellRange(fgEst.Row, e.Col, fgEst.Row, e.Col)
                    rng.Style = fgGewSt.Styles("red")
                End If
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the LostFocus handler of fgGewSt: key preview on, inhalt cleared, sort by
    ''' column 1 and refresh of the shared tab icon.
    ''' </summary>
    Private Sub fgEst_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgEst.LostFocus
        Try
            KeyPreview = True
            inhalt = ""
            sortiergrid_Zahl(fgEst, 1)
            If Len(fgGewSt.Item(1, 1)) > 0 OrElse Len(fgEst.Item(1, 1)) > 0 OrElse Len(fgKöst.Item(1, 1)) > 0 Then TabA.TabPages(1).ImageIndex = 0 Else TabA.TabPages(1).ImageIndex = -1
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub fgEst_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgEst.GotFocus
        Me.KeyPreview = False
    End Sub


#End Region

#Region "Grid Körperschaftsteuer"

    ''' <summary>
    ''' Same row-blanking sequence as the Delete handler of fgEst, applied to fgKöst.
    ''' </summary>
    Public Sub fgKöst_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgKöst.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                löschen = True
                For i = 1 To fgKöst.Cols.Count - 1
                    fgKöst.Item(fgKöst.Row, i) = ""
                Next
                Dim rng As C1.Win.C1FlexGrid.CellRange = fgKöst.GetCellRange(fgKöst.Row, 1, fgKöst.Row, fgKöst.Cols.Count - 1)
                rng.Style = fgGewSt.Styles("white")
                sortiergrid_Zahl(fgKöst, 1)
                löschen = False
            End If
        Catch ex As Exception
            löschen = False
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Same filter as in fgEst, except that the allowed set for columns 2 and 3 has no minus sign,
    ''' so a typed minus is rejected there.
    ''' </summary>
    Public Sub fgKöst_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgKöst.KeyPressEdit
        Try
            Dim i, stelle As Integer, zeichencode As Object
            zeichencode = Asc(e.KeyChar)

            If e.Col = 1 Then
                If e.KeyChar <> "0" And e.KeyChar <> "1" And e.KeyChar <> "2" And e.KeyChar <> "3" And e.KeyChar <> "4" _
                       And e.KeyChar <> "5" And e.KeyChar <> "6" And e.KeyChar <> "7" And e.KeyChar <> "8" _
                       And e.KeyChar <> "9" _
                       And e.KeyChar <> Chr(127) And e.KeyChar <> Chr(8) Then
                    e.Handled = True
                    e.KeyChar = Nothing
                End If
            ElseIf e.Col = 2 Or e.Col = 3 Then
                If e.KeyChar <> "," _
                       And e.KeyChar <> "0" And e.KeyChar <> "1" And e.KeyChar <> "2" And e.KeyChar <> "3" And e.KeyChar <> "4" _
                       And e.KeyChar <> "5" And e.KeyChar <> "6" And e.KeyChar <> "7" And e.KeyChar <> "8" _
                       And e.KeyChar <> "9" _
                       And e.KeyChar <> Chr(127) And e.KeyChar <> Chr(8) Then
                    e.Handled = True
                Else
                    If e.KeyChar = "," Then
                        If Len(inhalt) = 0 Then
                            e.Handled = True
                            e.KeyChar = Nothing
                            Exit Sub
                        End If
                        stelle = Len(inhalt)
                        For i = 0 To Len(inhalt) - 1
                            If inhalt.Substring(i, 1) = "," Then
                                e.Handled = True
                                e.KeyChar = Nothing
                                Exit Sub
                            End If
                        Next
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

    Private Sub fgKöst_cellchanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgKöst.CellChanged
        Try
            If löschen = True Then Exit Sub
            If e.Col = 1 Then
                Dim s1 As Int16
                s1 = Len(fgKöst.Item(fgKöst.Row, fgKöst.Col))
                If s1 = 0 Or s1 = 4 Then
                    TTs.Text = ""
                    TTs.BackColor = Color.Empty
                    Dim rng As C1.Win.C1FlexGrid.CellRange = fgKöst.GetCellRange(fgKöst.Row, fgKöst.Col, fgKöst.Row, fgKöst.Col)
                    rng.Style = fgGewSt.Styles("white")
                Else
                    fgKöst.Item(fgKöst.Row, e.Col) = ""
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Format Jahr : YYYY"
                    Dim rng As C1.Win.C1FlexGrid.CellRange = fgKöst.GetCellRange(fgKöst.Row, e.Col, fgKöst.Row, e.Col)
                    rng.Style = fgGewSt.Styles("red")
                End If
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub fgKöst_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgKöst.LostFocus
        Try
            KeyPreview = True
            inhalt = ""
            sortiergrid_Zahl(fgKöst, 1)
            If Len(fgGewSt.Item(1, 1)) > 0 OrElse Len(fgEst.Item(1, 1)) > 0 OrElse Len(fgKöst.Item(1, 1)) > 0 Then TabA.TabPages(1).ImageIndex = 0 Else TabA.TabPages(1).ImageIndex = -1
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub fgKöst_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgKöst.GotFocus
        Me.KeyPreview = False
    End Sub


#End Region

#Region "Grid rb"

    ''' <summary>
    ''' Wired to all four radio buttons. CheckedChanged fires for the button being cleared as well
    ''' as for the one being set, so RBA runs twice per switch and must end in the same layout
    ''' either way.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb4.CheckedChanged, rb3.CheckedChanged, rb2.CheckedChanged, rb1.CheckedChanged
        RBA()
    End Sub
    ''' <summary>
    ''' Hides group boxes by moving them to (10000, 10000), far outside the form, instead of
    ''' changing Visible. rb1 shows GewSt above Köst and hides column 4 of fgGewSt with zero width.
    ''' rb2 shows GewSt above Est with column 4 at 184 pixels, and rb3 and rb4 show only Est in the
    ''' upper slot. Example: choosing rb2 after rb1 moves GroupKöst away, places GroupEst at y 270
    ''' and widens column 4 again.
    ''' </summary>
    Private Sub RBA()
        Try

            If rb1.Checked = True Then
                GroupGewSt.Location = New Point(12, 135)
                GroupEst.Location = New Point(10000, 10000)
                GroupKöst.Location = New Point(12, 270)

                fgGewSt.Cols(4).Width = 0
                rb5.Enabled = True
                rb6.Enabled = True

            ElseIf rb2.Checked = True Then
                GroupGewSt.Location = New Point(12, 135)
                GroupEst.Location = New Point(12, 270)
                GroupKöst.Location = New Point(10000, 10000)
                fgGewSt.Cols(4).Width = 184
                rb5.Enabled = True
                rb6.Enabled = True
            ElseIf rb3.Checked = True Then
                ' rb3 and rb4 leave column 4 of fgGewSt at whatever width rb1 or rb2 last set.
                GroupGewSt.Location = New Point(10000, 10000)
                GroupEst.Location = New Point(12, 135)
                GroupKöst.Location = New Point(10000, 10000)
                rb5.Enabled = True
                rb6.Enabled = True
            ElseIf rb4.Checked = True Then
                GroupGewSt.Location = New Point(10000, 10000)
                GroupEst.Location = New Point(12, 135)
                GroupKöst.Location = New Point(10000, 10000)
                ' rb6 is forced on and rb5 disabled, so under rb4 the user cannot pick rb5.
                rb6.Checked = True
                rb5.Enabled = False
                rb6.Enabled = True
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub


#End Region


#Region "Datenänderung"

    ''' <summary>
    ''' When Vollversion is False, any value in Ratenzahl is replaced by 48 each time the field
    ''' loses focus, and a message box states this every time.
    ''' </summary>
    Private Sub Ratenzahl_losfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ratenzahl.LostFocus
        If Vollversion = False Then
            Ratenzahl.Value = 48
            prompt = "In der Testversion werden einige Eingabefelder überschrieben:" & Chr(13) & "Anzahl Leasingraten = 48"
            reply = MsgBox(prompt, 0, "OK")
        End If
    End Sub


#End Region


    ''' <summary>
    ''' Enddat runs before RW_Datum is locked against user edits. Unchecking only unlocks the field
    ''' and does not call Enddat.
    ''' </summary>
    Private Sub check3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check3.CheckedChanged
        If check3.Checked = True Then Enddat() : RW_Datum.ReadOnly = True Else RW_Datum.ReadOnly = False
    End Sub
End Class
