' Drives Form1's editor area: a combo box switches between two group box layouts and decides which
' repayment inputs can be edited, and three C1FlexGrid grids (fgRKredit, fgLRate, fgLKost) get
' per-column keystroke filtering, row deletion and a call to sortiergrid. In each grid,
' KeyPressEdit passes accepted keys to zahl together with the shared field inhalt, which LeaveCell
' and LostFocus reset to empty so that the single-comma and leading-minus checks apply to one cell
' at a time. Unless öffnenstart is set, keystrokes that reach the end of a filter call ausblenden
' and set datenänderung. In fgRKredit and fgLRate, CellChanged checks dates typed into column 1
' against zulässig and marks the cell with the "white" or "red" style, and GotFocus/LostFocus
' toggle the form's KeyPreview.
Imports C1.Win.C1FlexGrid
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Globale Variablen"


#End Region


#Region "Code Verwaltung des Editorbereiches"
    ''' <summary>
    ''' Index 3 swaps the layout: GroupBox9 is brought into view at (9,220), and GroupBox8, 10 and
    ''' 11 are parked at (10000,10000), far outside the visible form, rather than hidden. Any other
    ''' index does the reverse.
    ''' </summary>
    Private Sub Co1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Co1.SelectedIndexChanged
        Try
            If Co1.SelectedIndex <> 3 Then
                GroupBox8.Location = New System.Drawing.Point(244, 42)
                GroupBox10.Location = New System.Drawing.Point(6, 179)
                GroupBox11.Location = New System.Drawing.Point(9, 42)
                GroupBox9.Location = New System.Drawing.Point(10000, 10000)
            Else
                GroupBox8.Location = New System.Drawing.Point(10000, 10000)
                GroupBox10.Location = New System.Drawing.Point(10000, 10000)
                GroupBox11.Location = New System.Drawing.Point(10000, 10000)
                GroupBox9.Location = New System.Drawing.Point(9, 220)
            End If
            ' Index 2 locks the repayment inputs: Co4 and Co3 copy Co2's selection, Tzins is
            ' zeroed, and both date pickers take Zahlungsdatum's value before being disabled.
            ' Indexes 0 and 1 re-enable the same controls. Index 3 changes nothing here, so those
            ' controls keep whatever state the previous selection left.
            Try
                Select Case Co1.SelectedIndex
                    Case 0
                        GroupBox10.Enabled = True
                        Tilgungsdatum.Enabled = True
                        Zinsdatum.Enabled = True
                        Co4.Enabled = True
                        Co3.Enabled = True
                    Case 1
                        GroupBox10.Enabled = True
                        Tilgungsdatum.Enabled = True
                        Zinsdatum.Enabled = True
                        Co4.Enabled = True
                        Co3.Enabled = True
                    Case 2
                        RadioButton1.Checked = True
                        Tzins.Value = 0
                        Co4.SelectedIndex = Co2.SelectedIndex
                        Co3.SelectedIndex = Co2.SelectedIndex
                        Co4.Enabled = False
                        Co3.Enabled = False
                        GroupBox10.Enabled = False
                        Tilgungsdatum.Value = Zahlungsdatum.Value
                        Zinsdatum.Value = Zahlungsdatum.Value
                        Tilgungsdatum.Enabled = False
                        Zinsdatum.Enabled = False
                End Select
            Catch ex As Exception
                ' Errors from the enable/disable block pop up a message box, while errors from the
                ' relayout above only go to the TTs status text.
                MsgBox("Fehler: " & ex.Message)
            End Try
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
#End Region

#Region "Grid der Rückzahlung"
    ''' <summary>
    ''' Delete empties columns 1 to 5 of the current row and resets the "white" style on the block
    ''' from that row down to the last row and column. It then passes the grid to sortiergrid with
    ''' column 1, the date column.
    ''' </summary>
    Sub fgRKredit_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgRKredit.KeyDown
        If e.KeyCode = Keys.Delete Then
            For i = 1 To 5 Step 1
                fgRKredit.Item(fgRKredit.Row, i) = ""
            Next
            With fgRKredit.GetCellRange(fgRKredit.Row, 1, fgRKredit.Rows.Count - 1, fgRKredit.Cols.Count - 1)
                .Style = fgRKredit.Styles("white")
            End With
            sortiergrid(fgRKredit, 1)
        End If
    End Sub

    ''' <summary>
    ''' Filters keys typed into a cell, column by column. A rejected key gets Handled = True, and in
    ''' most branches KeyChar is also zeroed. Chr(127) and Backspace are accepted in every filtered
    ''' column so the text can still be edited. Column 3 is not filtered.
    ''' </summary>
    Sub fgRKredit_KeyPressEdit(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgRKredit.KeyPressEdit
        Try
            ' Column 1 takes only digits and '.', the characters of a typed date that CellChanged
            ' later parses.
            If e.Col = 1 Then
                If e.KeyChar = "." Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" _
                        Or e.KeyChar = Microsoft.VisualBasic.ChrW(127) Or e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Back) Then
                Else
                    e.Handled = True
                    e.KeyChar = Chr(0)
                End If
            Else
                If e.Col = 2 Then
                    If e.KeyChar = "," Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" _
                        Or e.KeyChar = Microsoft.VisualBasic.ChrW(127) Or e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Back) Then
                    Else
                        e.Handled = True
                    End If
                    ' A comma is refused as the first character (inhalt empty) or when inhalt
                    ' already holds one, so an amount like 12,50 gets at most one decimal
                    ' separator. The Exit Sub also skips the change flag and zahl below.
                    If e.KeyChar = "," Then
                        If Len(inhalt) = 0 Then
                            e.Handled = True
                            e.KeyChar = Chr(0)
                            Exit Sub
                        End If
                        Dim ii As Integer
                        Dim z As Integer
                        z = Len(inhalt)
                        For ii = 0 To Len(inhalt) - 1 Step 1
                            If inhalt.Substring(ii, 1) = "," Then
                                e.Handled = True
                                e.KeyChar = Chr(0)
                                Exit Sub
                            End If
                        Next
                    End If
                Else
                    ' Column 4 holds the count. For an "Einmalig" row it stays locked, because
                    ' fgRKredit_cellchanged has already set it to 1.
                    If e.Col = 4 Then
                        If fgRKredit.Item(e.Row, 3) = "Einmalig" Then
                            e.Handled = True
                            e.KeyChar = Chr(0)
                        Else
                            If e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" _
                                Or e.KeyChar = Microsoft.VisualBasic.ChrW(127) Or e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Back) Then
                            Else
                                e.Handled = True
                                e.KeyChar = Chr(0)
                            End If
                        End If
                    Else
                        ' Column 5 is never typed into; fgRKreditcellleave computes it.
                        If e.Col = 5 Then
                            e.Handled = True
                            e.KeyChar = Chr(0)
                        End If
                    End If
                End If
            End If
            ' Outside öffnenstart, any keystroke that reaches this point calls ausblenden and
            ' marks the data as changed, even one rejected above.
            If öffnenstart = False Then
                ausblenden()
                datenänderung = True
            End If
            ' Only accepted keys are passed to zahl along with inhalt, the same field the comma
            ' test reads and LeaveCell clears.
            If Not e.Handled Then zahl(inhalt, e.KeyChar)
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes column 5 of the current row when the cursor leaves a cell: the start date in
    ''' column 1 moved forward by (count - 1) times the interval in months. The interval comes from
    ''' the first two characters of column 3, where "Ei" (Einmalig) or empty means 1. An empty or
    ''' zero count forces the interval to 0. Example: interval 3 and count 4 give (4 - 1) * 3 = 9
    ''' months after the start; Einmalig with count 1 gives 0, the start date itself.
    ''' </summary>
    Private Sub fgRKreditcellleave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgRKredit.LeaveCell
        inhalt = ""
        Dim i, w As Object
        i = 0
        ' Row 0 is the header, so the interval is parsed only for data rows. Otherwise column 3
        ' must start with a number of up to two digits for CInt to convert it.
        If fgRKredit.Row > 0 Then
            w = Trim(Mid(fgRKredit.Item(fgRKredit.Row, 3), 1, 2))
            If w = "Ei" Or w = "" Then
                i = 1
            Else
                i = CInt(Trim(Mid(fgRKredit.Item(fgRKredit.Row, 3), 1, 2)))
            End If
        End If
        Dim text As Object = fgRKredit.Item(fgRKredit.Row, 4)
        If ((text = "") Or (text = "0")) Then
            i = 0
        End If
        If fgRKredit.Row > 0 Then
            ' Column 1 must be a valid date and columns 2 to 4 must be filled. Otherwise the
            ' derived date is blanked so it does not keep an old value.
            If IsDate(fgRKredit.Item(fgRKredit.Row, 1)) And fgRKredit.Item(fgRKredit.Row, 2) <> "" And fgRKredit.Item(fgRKredit.Row, 3) <> "" And fgRKredit.Item(fgRKredit.Row, 4) <> "" Then
                fgRKredit.Item(fgRKredit.Row, 5) = DateAdd(DateInterval.Month, (-1 + fgRKredit.Item(fgRKredit.Row, 4)) * i, fgRKredit.Item(fgRKredit.Row, 1))
            Else
                fgRKredit.Item(fgRKredit.Row, 5) = ""
            End If
        End If

    End Sub



    ''' <summary>
    ''' Runs only while EditorAn is set. A non-empty column 1 entry must match zulässig under the
    ''' current culture. On success the entry is rewritten as CStr of the parsed date and styled
    ''' white; on failure it is emptied, styled red, and TTs shows the error on a salmon background.
    ''' </summary>
    Private Sub fgRKredit_cellchanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgRKredit.CellChanged
        If EditorAn Then
            If e.Col = 1 Then
                Try
                    If Len(fgRKredit.Item(e.Row, e.Col)) > 0 Then
                        loctoParseExact = Date.ParseExact(fgRKredit.Item(e.Row, e.Col), zulässig, System.Globalization.CultureInfo.CurrentCulture, System.Globalization.DateTimeStyles.None)
                        fgRKredit.Item(e.Row, e.Col) = CStr(loctoParseExact)
                        TTs.Text = ""
                        TTs.BackColor = Drawing.Color.Empty
                        With fgRKredit.GetCellRange(e.Row, e.Col, e.Row, e.Col)
                            .Style = fgRKredit.Styles("white")
                        End With
                    End If
                Catch
                    fgRKredit.Item(e.Row, e.Col) = ""
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das eingegebene Datum war fehlerhaft"
                    With fgRKredit.GetCellRange(e.Row, e.Col, e.Row, e.Col)
                        .Style = fgRKredit.Styles("red")
                    End With
                End Try
            Else
                ' Choosing "Einmalig" in column 3 fixes the count in column 4 at 1. KeyPressEdit
                ' then keeps that cell locked, and the column 5 offset becomes zero.
                If e.Col = 3 Then
                    If fgRKredit.Item(e.Row, 3) = "Einmalig" Then
                        fgRKredit.Item(e.Row, 4) = "1"
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Restores the KeyPreview that GotFocus turned off, drops the typed text in inhalt and passes
    ''' the grid to sortiergrid once the grid loses focus.
    ''' </summary>
    Private Sub fgRKredit_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgRKredit.LostFocus
        KeyPreview = True
        inhalt = ""
        sortiergrid(fgRKredit, 1)
    End Sub

    ''' <summary>
    ''' With KeyPreview off, the form no longer sees key events before the grid, so Delete and typed
    ''' characters go straight to the grid's own handlers.
    ''' </summary>
    Private Sub fgRKredit_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgRKredit.GotFocus
        KeyPreview = False
    End Sub
#End Region

#Region "Grid der Ratenzahlung"

    ''' <summary>
    ''' Delete empties columns 1 and 2 of the current row and resets the style of that row only. Row
    ''' and column are saved first and written back after sortiergrid, so the cursor returns to the
    ''' same index, which may now hold another entry if rows moved.
    ''' </summary>
    Sub fgLRate_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgLRate.KeyDown
        Dim zeile, spalte As Integer

        If e.KeyCode = Keys.Delete Then
            zeile = fgLRate.Row
            spalte = fgLRate.Col
            ' Moves the selection to column 0 of rows 0 to 1 before the cells are cleared; the
            ' saved position is restored at the end.
            fgLRate.Select(1, 0, 0, 0)
            For i = 1 To 2 Step 1
                fgLRate.Item(zeile, i) = ""
            Next
            With fgLRate.GetCellRange(zeile, 1, zeile, fgLRate.Cols.Count - 1)
                .Style = fgLRate.Styles("white")
            End With
            sortiergrid(fgLRate, 1)
            fgLRate.Row = zeile
            fgLRate.Col = spalte
        End If


    End Sub

    ''' <summary>
    ''' Applies the same column 1 and 2 rules as fgRKredit_KeyPressEdit; other columns accept any
    ''' key. Errors here appear in a message box rather than in TTs.
    ''' </summary>
    Sub fgLRate_KeyPressEdit(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgLRate.KeyPressEdit
        Try
            Dim aa = Microsoft.VisualBasic.Asc(e.KeyChar)
            If e.Col = 1 Then
                If e.KeyChar = "." Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" _
                        Or e.KeyChar = Microsoft.VisualBasic.ChrW(127) Or e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Back) Then
                Else
                    e.Handled = True
                    e.KeyChar = Chr(0)
                End If
            Else
                If e.Col = 2 Then
                    If e.KeyChar = "," Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" _
                        Or e.KeyChar = Microsoft.VisualBasic.ChrW(127) Or e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Back) Then
                    Else
                        e.Handled = True
                    End If
                    ' Allows at most one comma per cell, and not as the first character, as in
                    ' fgRKredit_KeyPressEdit.
                    If e.KeyChar = "," Then
                        If Len(inhalt) = 0 Then
                            e.Handled = True
                            e.KeyChar = Chr(0)
                            Exit Sub
                        End If
                        Dim ii As Integer
                        Dim z As Integer
                        z = Len(inhalt)
                        For ii = 0 To Len(inhalt) - 1 Step 1
                            If inhalt.Substring(ii, 1) = "," Then
                                e.Handled = True
                                e.KeyChar = Chr(0)
                                Exit Sub
                            End If
                        Next
                    End If
                End If
            End If

            If öffnenstart = False Then
                ausblenden()
                datenänderung = True
            End If
            If Not e.Handled Then zahl(inhalt, e.KeyChar)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Clearing inhalt for each cell keeps the comma check from seeing text typed in the previous
    ''' cell.
    ''' </summary>
    Private Sub fgLRate_cellleave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgLRate.LeaveCell
        inhalt = ""
    End Sub

    Private Sub fgLRate_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgLRate.LostFocus
        ' Select(0,0,0,0) parks the selection on the top-left cell before the form regains
        ' KeyPreview and the grid is passed to sortiergrid.
        fgLRate.Select(0, 0, 0, 0)
        KeyPreview = True
        inhalt = ""
        sortiergrid(fgLRate, 1)
    End Sub

    ''' <summary>
    ''' Validates column 1 dates like fgRKredit_cellchanged, but without the EditorAn check, so it
    ''' runs on every change in column 1.
    ''' </summary>
    Private Sub fgLRate_cellchanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgLRate.CellChanged

        If e.Col = 1 Then
            Try
                If Len(fgLRate.Item(e.Row, e.Col)) > 0 Then
                    loctoParseExact = Date.ParseExact(fgLRate.Item(e.Row, e.Col), zulässig, System.Globalization.CultureInfo.CurrentCulture, System.Globalization.DateTimeStyles.None)
                    fgLRate.Item(e.Row, e.Col) = CStr(loctoParseExact)
                    TTs.Text = ""
                    TTs.BackColor = Drawing.Color.Empty
                    With fgLRate.GetCellRange(e.Row, e.Col, e.Row, e.Col)
                        .Style = fgLRate.Styles("white")
                    End With

                End If
            Catch
                fgLRate.Item(e.Row, e.Col) = ""
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Das eingegebene Datum war fehlerhaft"
                With fgLRate.GetCellRange(e.Row, e.Col, e.Row, e.Col)
                    .Style = fgLRate.Styles("red")
                End With
            End Try
        End If


    End Sub

    ''' <summary>
    ''' Turns off KeyPreview while this grid has focus; LostFocus restores it.
    ''' </summary>
    Private Sub fgLRate_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgLRate.GotFocus
        KeyPreview = False
    End Sub

#End Region

#Region "Grid der Leasingkosten"
    ''' <summary>
    ''' Delete clears columns 1 to 5 of the current row and, as in the rate grid, restores the
    ''' cursor position by index after sortiergrid.
    ''' </summary>
    Sub fgLKost_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgLKost.KeyDown
        Dim zeile, spalte As Integer

        If e.KeyCode = Keys.Delete Then
            zeile = fgLKost.Row
            spalte = fgLKost.Col
            fgLKost.Select(1, 0, 0, 0)
            For i = 1 To 5 Step 1
                fgLKost.Item(zeile, i) = ""
            Next
            With fgLKost.GetCellRange(zeile, 1, zeile, fgLKost.Cols.Count - 1)
                .Style = fgLKost.Styles("white")
            End With
            sortiergrid(fgLKost, 1)
            fgLKost.Row = zeile
            fgLKost.Col = spalte
        End If

    End Sub

    ''' <summary>
    ''' Column 1 and 4 rules match fgRKredit_KeyPressEdit, and column 2 also accepts a minus sign so
    ''' that amounts can be negative. Columns 3 and 5 are not filtered.
    ''' </summary>
    Sub fgLKost_KeyPressEdit(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgLKost.KeyPressEdit

        Try
            Dim aa = Microsoft.VisualBasic.Asc(e.KeyChar)
            If e.Col = 1 Then
                If e.KeyChar = "." Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" _
                        Or e.KeyChar = Microsoft.VisualBasic.ChrW(127) Or e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Back) Then
                Else
                    e.Handled = True
                    e.KeyChar = Chr(0)
                End If
            Else
                If e.Col = 2 Then
                    If e.KeyChar = "-" Or e.KeyChar = "," Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" _
                        Or e.KeyChar = Microsoft.VisualBasic.ChrW(127) Or e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Back) Then
                    Else
                        e.Handled = True
                    End If
                    If e.KeyChar = "," Then
                        If Len(inhalt) = 0 Then
                            e.Handled = True
                            e.KeyChar = Chr(0)
                            Exit Sub
                        End If
                        Dim ii As Integer
                        Dim z As Integer
                        z = Len(inhalt)
                        For ii = 0 To Len(inhalt) - 1 Step 1
                            If inhalt.Substring(ii, 1) = "," Then
                                e.Handled = True
                                e.KeyChar = Chr(0)
                                Exit Sub
                            End If
                        Next
                    ElseIf e.KeyChar = "-" Then
                        ' A minus is allowed only as the first character, while inhalt is still
                        ' empty: "-12,5" passes, "12-" does not.
                        If Len(inhalt) <> 0 Then
                            e.Handled = True
                            e.KeyChar = Chr(0)
                            Exit Sub
                        End If
                    End If
                Else
                    ' An "Einmalig" row locks the count column, as in the repayment grid.
                    If e.Col = 4 Then
                        If fgLKost.Item(e.Row, 3) = "Einmalig" Then
                            e.Handled = True
                            e.KeyChar = Chr(0)
                        Else
                            If e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" _
                                Or e.KeyChar = Microsoft.VisualBasic.ChrW(127) Or e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Back) Then
                            Else
                                e.Handled = True
                                e.KeyChar = Chr(0)
                            End If
                        End If
                    End If
                End If

            End If
            If öffnenstart = False Then
                ausblenden()
                datenänderung = True
            End If
            If Not e.Handled Then zahl(inhalt, e.KeyChar)


        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the typed text for each cell so the comma and minus checks start fresh in the next
    ''' cell.
    ''' </summary>
    Private Sub fgLKost_cellleave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgLKost.LeaveCell
        inhalt = ""
    End Sub


#End Region

End Class
