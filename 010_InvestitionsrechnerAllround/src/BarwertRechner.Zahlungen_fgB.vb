' Handles keyboard and cell events for the fgB payment grid. Each row holds a date in column 1 and
' a type name in column 2, which is looked up in grid fgQ, plus further fields in columns 3 to 8.
' KeyPressEdit filters keystrokes per column and collects the accepted ones in the shared field
' inhalt via zahl; inhalt is reset whenever the cell changes or focus leaves. The editieren flag
' gates the editing handlers and is cleared while code itself writes cells, so CellChanged skips
' those writes. The grid is re-sorted by column 1 through sortiergrid after a row delete, on a
' cell change into column 1 and on focus loss.
Imports System
Imports System.Data
Imports System.Globalization
Imports C1.Win.C1FlexGrid 'Flexgrid
Imports C1.Win.C1Input
Imports C1.C1Excel


Partial Public Class BarwertRechner
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends the typed character to the buffer passed by reference, or drops its last character
    ''' on Backspace; e.g. "12" plus Backspace gives "1", and Backspace on an empty buffer leaves it
    ''' empty.
    ''' </summary>
    Private Sub zahl(ByRef inhalt As String, ByVal e As String) 'Zahlen eingeben
        Try
            If Asc(e) = vbKeyBack Then 'löschen mit Backspace
                If Len(inhalt) > 0 Then inhalt = Mid(inhalt, 1, Len(inhalt) - 1)
            Else
                inhalt = inhalt + e
            End If
        Catch exp As Exception
            TTs.Text = "Fehler: " & exp.Message
        End Try
    End Sub

    ''' <summary>
    ''' Delete resets every field of the current row to its default values and then re-sorts by
    ''' date; editieren stays False meanwhile so CellChanged ignores these writes.
    ''' </summary>
    Public Sub fgB_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgB.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then

                editieren = False
                'dieser Befehl löscht den gesamten Cashflow der jeweiligen Zeile
                fgB(fgB.Row, 1) = ""
                fgB(fgB.Row, 2) = ""
                fgB(fgB.Row, 3) = 0
                fgB(fgB.Row, 4) = "Einmalig"
                fgB(fgB.Row, 5) = 1
                fgB(fgB.Row, 6) = 0
                fgB(fgB.Row, 7) = True
                fgB(fgB.Row, 8) = 100

                Dim cr As CellRange
                ' The range spans column 1 to the last column, so a red error mark left on the
                ' date cell is also cleared.
                cr = fgB.GetCellRange(fgB.Row, 1, fgB.Row, fgB.Cols.Count - 1)
                cr.Style = fgB.Styles("white")

                sortiergrid(fgB, 1)

                editieren = True
            End If

        Catch exp As Exception
            TTs.Text = "Fehler: " & exp.Message
        End Try
    End Sub

    Public Sub fgB_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgB.KeyPressEdit
        Try
            If editieren Then
                Try
                    ' Without Vollversion, rows beyond 4 take no input: the key is swallowed by
                    ' setting Handled and zeroing KeyChar, and the buffer is left untouched.
                    If Vollversion = False And e.Row > 4 Then
                        prompt = "Testversion:" & vbCr & "In der Testversion können Sie nur 4 Zeilen eingeben !"
                        reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")
                        e.Handled = True
                        e.KeyChar = ChrW(0)
                        Exit Sub
                    End If


                    ' Column 1 admits only digits, the dot, Delete (127) and Backspace (8), the
                    ' characters of a dotted date that CellChanged then parses.
                    If e.Col = 1 Then
                        If Not (e.KeyChar = "." Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or _
                                    e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8)) Then

                            e.Handled = True 'nicht eingeben"
                            e.KeyChar = ChrW(0)
                        End If
                    ElseIf e.Col = 5 Then
                        ' For a one-off payment column 5 takes no typing at all, and column 6 is
                        ' forced back to 0 on each attempt.
                        If fgB(e.Row, 4) = "Einmalig" Then 'im Wert 1 = Zinssatz, 0 = absoluter Wert

                            fgB(e.Row, 6) = 0
                            e.Handled = True 'nicht eingeben"
                            e.KeyChar = ChrW(0)

                        ElseIf Not (e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or _
                                   e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8)) Then

                            e.Handled = True 'nicht eingeben"
                            e.KeyChar = ChrW(0)
                        ElseIf e.KeyChar = "0" And Len(inhalt) = 0 Then
                            e.Handled = True 'nicht eingeben"
                            e.KeyChar = ChrW(0)
                            Exit Sub
                        End If

                    ElseIf e.Col = 6 Then
                        If fgB(e.Row, 4) = "Einmalig" Then 'im Wert 1 = Zinssatz, 0 = absoluter Wert
                            e.Handled = True 'nicht eingeben"
                            e.KeyChar = ChrW(0)
                        End If
                    ElseIf e.Col = 8 Then
                        ' Only the minus key is blocked here; values above 100 are handled later
                        ' in CellChanged.
                        If e.KeyChar = "-" Then
                            e.Handled = True 'nicht eingeben"
                            e.KeyChar = ChrW(0)
                        End If
                    End If

                    ' Keys that reach this point hide via ausblenden and mark the data as changed
                    ' even when blocked; only a non-zero KeyChar is added to the buffer.
                    ausblenden()
                    datenänderung = True
                    If e.KeyChar <> ChrW(0) Then zahl(inhalt, e.KeyChar)
                Catch exp As Exception
                    TTs.Text = "Fehler: " & exp.Message
                End Try
            End If
        Catch exp As Exception
            TTs.Text = "Fehler: " & exp.Message
        End Try


    End Sub

    Private Sub fgB_cellleave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgB.LeaveCell
        ' Clearing the buffer on each cell leave makes the leading-zero check in column 5 start
        ' fresh for every cell.
        inhalt = ""
    End Sub

    Private Sub fgB_comboindex(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgB.ComboCloseUp
        Try
            If e.Col = 2 Then
                ' The combo index is zero-based while fgQ data rows start at row 1, hence the +1;
                ' fgQ columns 2, 3 and 4 fill columns 4, 7 and 8. Any error is silently ignored.
                c1index = fgB.ComboBoxEditor.SelectedIndex 'ausgewählter Index
                fgB(e.Row, 4) = fgQ(c1index + 1, 2)
                fgB(e.Row, 7) = fgQ(c1index + 1, 3)
                fgB(e.Row, 8) = fgQ(c1index + 1, 4)
            End If
        Catch
        End Try
    End Sub

    Private Sub fgB_rowcellchange(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgB.RowColChange
        Try
            inhalt = ""
            editieren = False
            ' After sorting by date, the scan finds the first row with an empty date; if it is one
            ' of the last two rows a row is appended, keeping a spare empty row. E.g. with 10
            ' rows, an empty date at row 8 adds an eleventh row, at row 7 nothing is added.
            If fgB.Col = 1 Then
                sortiergrid(fgB, 1)
                For i = 1 To fgB.Rows.Count - 1
                    If fgB(i, 1) = "" Then
                        If i < fgB.Rows.Count - 2 Then
                            Exit For
                        Else
                            fgB.Rows.Count = fgB.Rows.Count + 1
                            Exit For
                        End If
                    End If
                Next
            End If
            editieren = True
        Catch exp As Exception
            TTs.Text = "Fehler: " & exp.Message
        End Try
    End Sub
    Private Sub fgB_cellchanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgB.CellChanged
        Try

            ' Only edits made while both flags are set are processed.
            If editieren = True And editoran = True Then


                If e.Col = 1 Then

                    Try
                        If Len(fgB(fgB.Row, fgB.Col)) > 0 Then
                            ' The text must match the zulässig format in the current culture; on
                            ' success the cell gets the date's string form and the error display
                            ' is cleared, on failure the cell is emptied, the status turns salmon
                            ' and the cell turns red.
                            loctoParseExact = DateTime.ParseExact(fgB(fgB.Row, fgB.Col), zulässig, _
                                                                  CultureInfo.CurrentCulture, DateTimeStyles.None)
                            fgB(fgB.Row, fgB.Col) = CStr(loctoParseExact)
                            TTs.Text = ""
                            TTs.BackColor = Color.Empty
                            Dim cr As CellRange
                            cr = fgB.GetCellRange(fgB.Row, fgB.Col, fgB.Row, fgB.Col)
                            cr.Style = fgB.Styles("white")
                        End If
                    Catch
                        fgB(fgB.Row, e.Col) = ""
                        TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                        TTs.Text = "Das eingegebene Datum war fehlerhaft"
                        Dim cr As CellRange
                        cr = fgB.GetCellRange(fgB.Row, e.Col, fgB.Row, e.Col)
                        cr.Style = fgB.Styles("red")
                    End Try

                ElseIf e.Col = 2 Then
                    Try
                        ' Typed text is matched against fgQ column 1; the first match copies its
                        ' columns 2 to 4 into columns 4, 7 and 8, and no match leaves the row as
                        ' it is.
                        combo_Eingabe = fgB(fgB.Row, 2)
                        For i = 1 To fgQ.Rows.Count - 1
                            If fgQ(i, 1) = combo_Eingabe Then
                                c1index = i
                                fgB(e.Row, 4) = fgQ(c1index, 2) 'ausgewählter Index
                                fgB(e.Row, 7) = fgQ(c1index, 3)
                                fgB(e.Row, 8) = fgQ(c1index, 4)
                                Exit For

                            End If
                        Next
                    Catch
                    End Try


                ElseIf e.Col = 4 Then

                    ' Choosing "Einmalig" forces column 5 to "1" and column 6 to 0; any other type
                    ' clears a column 5 value of "1", so the count must be entered anew.
                    If fgB(e.Row, 4) = "Einmalig" Then
                        fgB(e.Row, 5) = "1"
                        fgB(e.Row, 6) = 0
                    ElseIf fgB(e.Row, 5) = "1" Then 'im Wert 1 = Zinssatz, 0 = absoluter Wert
                        fgB(e.Row, 5) = ""
                    End If

                ElseIf e.Col = 8 Then
                    ' A value above 100 in column 8 is reset to 0; a value of 100 or less just
                    ' clears the status text.
                    If fgB(e.Row, 8) > 100 Then
                        fgB(e.Row, 8) = 0
                    Else
                        TTs.Text = ""
                    End If
                End If

            End If
        Catch exp As Exception
            TTs.Text = "Fehler: " & exp.Message
        End Try
    End Sub

    Private Sub fgB_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgB.LostFocus
        Try
            ' Leaving the grid collapses the selection to cell (0,0), gives key events back to the
            ' form, clears the buffer and sorts by date.
            fgB.Select(0, 0, 0, 0)
            Me.KeyPreview = True
            inhalt = ""
            sortiergrid(fgB, 1)

        Catch exp As Exception
            TTs.Text = "Fehler: " & exp.Message
        End Try
    End Sub

    Private Sub fgB_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgB.GotFocus
        ' Turning off key preview lets keystrokes go straight to the grid editor without the form
        ' receiving them first.
        KeyPreview = False
    End Sub


End Class
