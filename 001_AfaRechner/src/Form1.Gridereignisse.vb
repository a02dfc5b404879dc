' Checks edits in the fgBew grid by the row type in column 1, the date in column 2 and the value
' in column 3. A failed check marks the cell with the "red" style and puts a message in TTs; a
' passed check restores "white" and clears the message. Two handlers share fgBew.CellChanged, and
' the column-3 checks read the row under the cursor (fgBew.Row), not always e.Row. Each grid's
' GotFocus turns the form's KeyPreview off and its LostFocus turns it back on, and leaving fgMAFA
' also recomputes MAfa_Anwendung from its ticked rows.
Imports System.Windows.Forms
Imports System.Drawing
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Imports C1.C1Pdf

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prüft Eingabe in Spalte 3 auf Zulässigkeit in % - und zulässigen Zahlenwert - nicht größer als 100% akzeptiert
    ''' </summary>
    Private Sub fgBewA_cellchanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgBew.CellChanged
        ' When the type in column 1 changes, the value already in column 3 is checked against that
        ' type's rule; the empty Catch ignores any conversion error, such as one from a blank or
        ' non-numeric value cell.
        If e.Col = 1 Then
            Try
                ' A full disposal has no amount, so column 3 is forced to 0.
                If fgBew(e.Row, 1) = "Vollabgang" Then
                    fgBew(e.Row, 3) = 0
                    Exit Sub
                End If

                If fgBew(e.Row, 1) = "Teilabgang (in % AHK)" Then
                    ' Here only values above 100 are rejected, unlike the column-3 check below, so
                    ' a 0 or negative percent entered before the type is chosen passes.
                    If (fgBew(fgBew.Row, 3) > 100) Then
                        fgBew(fgBew.Row, 3) = 0
                        Me.TTs.BackColor = Color.FromArgb(255, 160, 122)
                        Me.TTs.Text = "Es handelt sich um eine Eingabe in % - Die Eingabe muss > 0% und <= 100% sein."
                        Dim rg As CellRange
                        rg = fgBew.GetCellRange(fgBew.Row, 3, fgBew.Row, 3)
                        rg.Style = fgBew.Styles.Item("red")

                        Exit Sub
                    Else
                        Me.TTs.Text = ""
                        Me.TTs.BackColor = System.Drawing.Color.Empty
                        Dim rg As CellRange
                        rg = fgBew.GetCellRange(fgBew.Row, 3, fgBew.Row, 3)
                        rg.Style = fgBew.Styles.Item("white")
                        Exit Sub
                    End If
                End If
                If fgBew(e.Row, 1) = "Restnutzungsdauer (Monate)" Then
                    ' Fix drops the fraction: 12.5 gives 12, which differs, so the value is reset
                    ' to 0; 12 equals Fix(12) and passes.
                    If (fgBew(e.Row, 3) <> Fix(fgBew(e.Row, 3))) Then
                        fgBew(e.Row, 3) = 0
                        Me.TTs.BackColor = Color.FromArgb(255, 160, 122)
                        Me.TTs.Text = "Die Nutzungsdauer kann nicht als Dezimalzahl eingegeben werden."
                        Dim rg As CellRange
                        rg = fgBew.GetCellRange(fgBew.Row, 3, fgBew.Row, 3)
                        rg.Style = fgBew.Styles.Item("red")
                        Exit Sub

                    Else
                        Me.TTs.Text = ""
                        Me.TTs.BackColor = System.Drawing.Color.Empty
                        Dim rg As CellRange
                        rg = fgBew.GetCellRange(fgBew.Row, 3, fgBew.Row, 3)
                        rg.Style = fgBew.Styles.Item("white")
                        Exit Sub
                    End If
                End If
            Catch

            End Try

        End If

        ' The date checks below read the cell under the cursor, so they run only while the cursor
        ' is on the date column. Otherwise a date that Button2 writes into a row opened by a click
        ' on its type or amount would fail as no date and be cleared.
        If e.Col = 2 And fgBew.Col = 2 Then
            Try
                ' An empty cell skips parsing and leaves the style and message as they were.
                If Len(fgBew(fgBew.Row, fgBew.Col)) > 0 Then
                    ' ParseExact accepts only the pattern held in zulässig; any other text throws
                    ' and ends in the Catch, which clears the cell.
                    loctoParseExact = Date.ParseExact(CType(fgBew(fgBew.Row, fgBew.Col), String), zulässig, System.Globalization.CultureInfo.CurrentCulture, Globalization.DateTimeStyles.None)

                    ' Writing the Date back as a String stores it in the current culture's date
                    ' form.
                    fgBew(fgBew.Row, fgBew.Col) = CType(loctoParseExact, String)

                    If fgBew(e.Row, 1) = "Investitionsabzugsbetrag" Then
                        ' Any day is moved to the first of January of its year; Year first
                        ' converts the cell text back to a date.
                        fgBew(e.Row, 2) = "01.01." & CType(Year(fgBew(e.Row, 2)), String)
                    End If

                    Me.TTs.Text = ""
                    Me.TTs.BackColor = System.Drawing.Color.Empty
                    Dim rg As CellRange
                    rg = fgBew.GetCellRange(fgBew.Row, 2, fgBew.Row, 2)
                    rg.Style = fgBew.Styles.Item("white")
                End If
            Catch
                ' A failed parse, or an error in the year step, empties the date cell and marks it
                ' red.
                fgBew(fgBew.Row, e.Col) = ""
                Me.TTs.BackColor = Color.FromArgb(255, 160, 122)
                Me.TTs.Text = "Das eingegebene Datum war fehlerhaft. Format : tt.mm.yyyy"
                Dim rg As CellRange
                rg = fgBew.GetCellRange(fgBew.Row, 2, fgBew.Row, 2)
                rg.Style = fgBew.Styles.Item("red")

            End Try
        End If

        If e.Col = 3 Then
            Try
                If fgBew(e.Row, 1) = "Teilabgang (in % AHK)" Then
                    ' The allowed range is 0 < value <= 100: 0 or 150 is reset to 0 and marked
                    ' red, while 50 is marked white.
                    If (fgBew(fgBew.Row, 3) > 100) OrElse (fgBew(fgBew.Row, 3) <= 0) Then
                        fgBew(fgBew.Row, 3) = 0
                        Me.TTs.BackColor = Color.FromArgb(255, 160, 122)
                        Me.TTs.Text = "Es handelt sich um eine Eingabe in % - Die Eingabe muss > 0% und <= 100% sein."
                        Dim rg As CellRange
                        rg = fgBew.GetCellRange(fgBew.Row, 3, fgBew.Row, 3)
                        rg.Style = fgBew.Styles.Item("red")

                        Exit Sub
                    Else
                        Me.TTs.Text = ""
                        Me.TTs.BackColor = System.Drawing.Color.Empty
                        Dim rg As CellRange
                        rg = fgBew.GetCellRange(fgBew.Row, 3, fgBew.Row, 3)
                        rg.Style = fgBew.Styles.Item("white")
                        Exit Sub
                    End If
                End If

                If fgBew(e.Row, 1) = "Restnutzungsdauer (Monate)" Then
                    ' This is the same whole-month rule as on a type change; a non-numeric value
                    ' throws in the comparison and the empty Catch leaves it as it is.
                    If (fgBew(e.Row, 3) <> Fix(fgBew(e.Row, 3))) Then
                        fgBew(fgBew.Row, 3) = 0
                        Me.TTs.BackColor = Color.FromArgb(255, 160, 122)
                        Me.TTs.Text = "Die Nutzungsdauer kann nicht als Dezimalzahl eingegeben werden."
                        Dim rg As CellRange
                        rg = fgBew.GetCellRange(fgBew.Row, 3, fgBew.Row, 3)
                        rg.Style = fgBew.Styles.Item("red")
                        Exit Sub

                    Else
                        Me.TTs.Text = ""
                        Me.TTs.BackColor = System.Drawing.Color.Empty
                        Dim rg As CellRange
                        rg = fgBew.GetCellRange(fgBew.Row, 3, fgBew.Row, 3)
                        rg.Style = fgBew.Styles.Item("white")
                        Exit Sub
                    End If
                End If
            Catch

            End Try
        End If
    End Sub

    ''' <summary>
    ''' This second handler on fgBew.CellChanged runs in addition to fgBewA_cellchanged. It acts
    ''' only while the cursor is on column 3 and resets a percent above 100 to 0, with no message or
    ''' style change.
    ''' </summary>
    Sub fgBewA_Cell(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgBew.CellChanged
        If fgBew.Col = 3 And fgBew(fgBew.Row, 1) = "Teilabgang (in % AHK)" Then
            If fgBew(fgBew.Row, 3) > 100 Then
                fgBew(fgBew.Row, 3) = 0
            End If

        End If
    End Sub

    Private Sub fgSAFA_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgSAfa.GotFocus
        ' With KeyPreview off, keystrokes reach the grid without first passing through the form's
        ' key events; the matching LostFocus handler turns it back on.
        Me.KeyPreview = False

    End Sub

    Private Sub fgLAFA_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgLAfa.GotFocus
        Me.KeyPreview = False

    End Sub

    Private Sub fgMAFA_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgMAFA.GotFocus
        Me.KeyPreview = False

    End Sub

    Private Sub fgBEW_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgBew.GotFocus
        Me.KeyPreview = False

    End Sub

    Private Sub fgSAFA_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgSAfa.LostFocus
        Me.KeyPreview = True

    End Sub

    Private Sub fgLAFA_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgLAfa.LostFocus
        Me.KeyPreview = True

    End Sub

    Private Sub fgMAFA_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgMAFA.LostFocus
        Me.KeyPreview = True
        ' The flag is recomputed on every exit from the grid and ends True only if some row from 1
        ' down has True in column 3.
        MAfa_Anwendung = False

        ' Row 0 is skipped, and the loop stops at the first ticked row, so later rows are never
        ' looked at.
        For counter As Integer = 1 To fgMAFA.Rows.Count - 1
            If fgMAFA(counter, 3) = True Then
                MAfa_Anwendung = True
                If fgMAFA(counter, 1) <> Nothing Then
                    Exit For
                Else
                    ' A ticked row without a column-1 value gets 0 there.
                    fgMAFA(counter, 1) = 0
                    Exit Sub
                End If
            End If
        Next

    End Sub

    Private Sub fgBEW_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgBew.LostFocus
        Me.KeyPreview = True

    End Sub


End Class
