' Validates and tidies entries in three tax grids: column 1 takes a year of four characters, and
' columns 2 and 3 take numbers with at most one decimal comma. KeyPressEdit filters keystrokes and
' passes them, with the shared buffer inhalt, to zahl; LeaveCell and LostFocus reset that buffer.
' CellChanged then checks the year's length and colours the cell with styles taken from fgGewSt.
' The shared flag löschen stays set while the Delete key clears a row, so CellChanged skips
' validation during that time. Leaving a grid sorts it by column 1 and updates the icon on the
' second tab, while rb1–rb4 move the grid groups on or off screen.
Imports C1.Win.C1FlexGrid

Partial Public Class Leasing_Detail
    Inherits System.Windows.Forms.Form

#Region "Gewerbesteuer"
    ''' <summary>
    ''' Runs after each cell edit and returns at once while löschen is set, so a row being cleared
    ''' is not validated. Only column 1 is checked.
    ''' </summary>
    Private Sub fgGewSt_cellchanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgGewSt.CellChanged
        Try
            If löschen Then Exit Sub
            If e.Col = 1 Then 'Spalte Datum
                ' Len gives 0 for an empty cell, so clearing the year is accepted as well as a
                ' four-character entry; an entry such as "20" has length 2 and is wiped, shown red
                ' and explained in TTs.
                Dim z1 As Int16 = Len(fgGewSt(fgGewSt.Row, fgGewSt.Col))
                If z1 = 0 Or z1 = 4 Then
                    TTs.Text = ""
                    TTs.BackColor = Nothing
                    ' Resets the hint and marks the cell valid using fgGewSt's style collection,
                    ' which the other two grids reuse as well.
                    fgGewSt.GetCellRange(fgGewSt.Row, fgGewSt.Col, fgGewSt.Row, fgGewSt.Col).Style = fgGewSt.Styles("white")
                Else
                    fgGewSt(fgGewSt.Row, e.Col) = "" 'fehlerhafte eingabe löschen
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Format Jahr : YYYY" 'hinweis geben
                    fgGewSt.GetCellRange(fgGewSt.Row, e.Col, fgGewSt.Row, e.Col).Style = fgGewSt.Styles("red")
                End If
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Turns form-level key preview back on after GotFocus switched it off, and drops the
    ''' typed-text buffer so the next edit starts fresh.
    ''' </summary>
    Private Sub fgGewSt_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgGewSt.LostFocus
        Try
            Me.KeyPreview = True
            inhalt = "" 'beim Verlassen löschen
            ' The grid is sorted by column 1 before row 1 is read; the tab icon shows while row 1
            ' of any of the three tax grids holds an entry.
            Call Module6.sortiergrid_Zahl(fgGewSt, 1)

            If Len(fgGewSt.Item(1, 1)) > 0 Or Len(fgEst.Item(1, 1)) > 0 Or Len(fgKöst.Item(1, 1)) > 0 Then
                TabA.TabPages(1).ImageIndex = 0
            Else
                TabA.TabPages(1).ImageIndex = -1
            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' With KeyPreview off while the grid has focus, the form's own key handlers don't receive
    ''' keystrokes before the grid; each LostFocus handler switches it back on.
    ''' </summary>
    Private Sub fgGewSt_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgGewSt.GotFocus
        Me.KeyPreview = False
    End Sub
#End Region

#Region "Einkommensteuer"
    ''' <summary>
    ''' Delete clears every column from 1 rightwards in the current row. löschen stays true for the
    ''' whole operation so CellChanged does not validate the cells as they are emptied, and Catch
    ''' resets it too, or validation would stay disabled after an error.
    ''' </summary>
    Sub fgEst_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgEst.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                löschen = True
                For i = 1 To fgEst.Cols.Count - 1 'alles rechts löschen
                    fgEst(fgEst.Row, i) = ""
                Next
                ' Removes any red marking left on the row by a rejected year.
                fgEst.GetCellRange(fgEst.Row, 1, fgEst.Row, fgEst.Cols.Count - 1).Style = fgGewSt.Styles("white")

                ' Re-sorts by column 1 so the emptied row is reordered along with the others.
                Call Module6.sortiergrid_Zahl(fgEst, 1)
                löschen = False
            End If
        Catch ex As Exception
            löschen = False
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Filters keys before they reach the cell editor: column 1 takes digits plus Delete (127) and
    ''' Backspace (8); columns 2 and 3 also take a comma and a minus sign. Setting Handled discards
    ''' the key.
    ''' </summary>
    Sub fgEst_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgEst.KeyPressEdit
        Try
            If e.Col = 1 Then 'datums oder zahlenspalte
                If e.KeyChar <> "0"c And e.KeyChar <> "1"c And e.KeyChar <> "2"c And e.KeyChar <> "3"c And e.KeyChar <> "4"c And e.KeyChar <> "5"c And e.KeyChar <> "6"c And e.KeyChar <> "7"c And e.KeyChar <> "8"c And e.KeyChar <> "9"c _
                And e.KeyChar <> ChrW(127) And e.KeyChar <> ChrW(8) Then
                    e.Handled = True
                    e.KeyChar = Nothing
                End If
            ElseIf e.Col = 2 Or e.Col = 3 Then 'Spalte Zahl
                If e.KeyChar <> ","c And e.KeyChar <> "-"c And e.KeyChar <> "0"c And e.KeyChar <> "1"c And e.KeyChar <> "2"c And e.KeyChar <> "3"c And e.KeyChar <> "4"c And e.KeyChar <> "5"c And e.KeyChar <> "6"c And e.KeyChar <> "7"c And e.KeyChar <> "8"c And e.KeyChar <> "9"c And e.KeyChar <> ChrW(127) And e.KeyChar <> ChrW(8) Then
                    e.Handled = True 'Zahlengrenzen
                ElseIf e.KeyChar = ","c Then
                    ' A comma is refused as the first character: with inhalt empty, a comma typed
                    ' into an empty cell is dropped, and Exit Sub skips the change flag and the
                    ' buffer update.
                    If Len(inhalt) = 0 Then
                        e.Handled = True
                        e.KeyChar = Nothing
                        Exit Sub
                    End If
                    ' Scans the buffer for an existing comma, so after "12" a comma is accepted,
                    ' but after "12,5" a second one is refused.
                    For z10 As Integer = 0 To Len(inhalt) - 1
                        If inhalt.Substring(z10, 1) = "," Then e.Handled = True : e.KeyChar = Nothing : Exit Sub 'es gibt schon ein komma
                    Next
                End If
            End If

            ' Marks the data as changed and hands the key to zahl together with the buffer inhalt,
            ' which the LeaveCell and LostFocus handlers reset.
            datenänderung = True
            zahl(inhalt, e.KeyChar)
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Clearing the buffer on every cell change keeps the comma check in KeyPressEdit tied to the
    ''' cell currently being edited.
    ''' </summary>
    Private Sub fgEst_cellleave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgEst.LeaveCell
        inhalt = "" 'beim Verlassen löschen
    End Sub

    ''' <summary>
    ''' Same year-length check as the fgGewSt handler, applied to fgEst.
    ''' </summary>
    Private Sub fgEst_cellchanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgEst.CellChanged
        Try
            If löschen Then Exit Sub
            If e.Col = 1 Then 'Spalte Datum
                Dim z1 As Int16 = Len(fgEst(fgEst.Row, fgEst.Col))
                If z1 = 0 Or z1 = 4 Then
                    TTs.Text = ""
                    TTs.BackColor = Nothing
                    fgEst.GetCellRange(fgEst.Row, fgEst.Col, fgEst.Row, fgEst.Col).Style = fgGewSt.Styles("white")
                Else
                    fgEst(fgEst.Row, e.Col) = "" 'fehlerhafte eingabe löschen
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Format Jahr : YYYY" 'hinweis geben
                    fgEst.GetCellRange(fgEst.Row, e.Col, fgEst.Row, e.Col).Style = fgGewSt.Styles("red")
                End If
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Same exit steps as fgGewSt's LostFocus: key preview back on, buffer cleared, grid sorted by
    ''' column 1, then the tab icon set from cell (1,1) of all three grids.
    ''' </summary>
    Private Sub fgEst_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgEst.LostFocus
        Try
            Me.KeyPreview = True
            inhalt = "" 'beim Verlassen löschen
            Call Module6.sortiergrid_Zahl(fgEst, 1)

            If Len(fgGewSt.Item(1, 1)) > 0 Or Len(fgEst.Item(1, 1)) > 0 Or Len(fgKöst.Item(1, 1)) > 0 Then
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
#End Region

#Region "Körperschaftsteuer"
    ''' <summary>
    ''' Same row clearing as the fgEst Delete handler, applied to fgKöst.
    ''' </summary>
    Sub fgKöst_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgKöst.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                löschen = True
                For i = 1 To fgKöst.Cols.Count - 1 'alles rechts löschen
                    fgKöst(fgKöst.Row, i) = ""
                Next
                fgKöst.GetCellRange(fgKöst.Row, 1, fgKöst.Row, fgKöst.Cols.Count - 1).Style = fgGewSt.Styles("white")

                Call Module6.sortiergrid_Zahl(fgKöst, 1)
                löschen = False
            End If
        Catch ex As Exception
            löschen = False
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Same filter as fgEst's KeyPressEdit, except that columns 2 and 3 here refuse the minus sign,
    ''' so no negative values can be typed.
    ''' </summary>
    Sub fgKöst_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgKöst.KeyPressEdit
        Try
            If e.Col = 1 Then 'datums oder zahlenspalte
                If e.KeyChar <> "0"c And e.KeyChar <> "1"c And e.KeyChar <> "2"c And e.KeyChar <> "3"c And e.KeyChar <> "4"c And e.KeyChar <> "5"c And e.KeyChar <> "6"c And e.KeyChar <> "7"c And e.KeyChar <> "8"c And e.KeyChar <> "9"c And e.KeyChar <> ChrW(127) And e.KeyChar <> ChrW(8) Then
                    e.Handled = True
                    e.KeyChar = Nothing
                End If
            ElseIf e.Col = 2 Or e.Col = 3 Then 'Spalte Zahl
                If e.KeyChar <> ","c And e.KeyChar <> "0"c And e.KeyChar <> "1"c And e.KeyChar <> "2"c And e.KeyChar <> "3"c And e.KeyChar <> "4"c And e.KeyChar <> "5"c And e.KeyChar <> "6"c And e.KeyChar <> "7"c And e.KeyChar <> "8"c And e.KeyChar <> "9"c And e.KeyChar <> ChrW(127) And e.KeyChar <> ChrW(8) Then
                    e.Handled = True 'Zahlengrenzen
                ElseIf e.KeyChar = ","c Then
                    If Len(inhalt) = 0 Then
                        e.Handled = True
                        e.KeyChar = Nothing
                        Exit Sub
                    End If
                    For z10 As Integer = 0 To Len(inhalt) - 1
                        If inhalt.Substring(z10, 1) = "," Then e.Handled = True : e.KeyChar = Nothing : Exit Sub 'es gibt schon ein komma
                    Next
                End If
            End If

            datenänderung = True
            zahl(inhalt, e.KeyChar)
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub fgKöst_cellleave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgKöst.LeaveCell
        inhalt = "" 'beim Verlassen löschen
    End Sub

    ''' <summary>
    ''' Same year-length check as in the other two grids.
    ''' </summary>
    Private Sub fgKöst_cellchanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgKöst.CellChanged
        Try
            If löschen Then Exit Sub
            If e.Col = 1 Then 'Spalte Datum
                Dim z1 As Int16 = Len(fgKöst(fgKöst.Row, fgKöst.Col))
                If z1 = 0 Or z1 = 4 Then
                    TTs.Text = ""
                    TTs.BackColor = Nothing
                    fgKöst.GetCellRange(fgKöst.Row, fgKöst.Col, fgKöst.Row, fgKöst.Col).Style = fgGewSt.Styles("white")
                Else
                    fgKöst(fgKöst.Row, e.Col) = "" 'fehlerhafte eingabe löschen
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Format Jahr : YYYY" 'hinweis geben
                    fgKöst.GetCellRange(fgKöst.Row, e.Col, fgKöst.Row, e.Col).Style = fgGewSt.Styles("red")
                End If
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Same exit steps as the other two LostFocus handlers, sorting fgKöst this time.
    ''' </summary>
    Private Sub fgKöst_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgKöst.LostFocus
        Try
            Me.KeyPreview = True
            inhalt = "" 'beim Verlassen löschen
            Call Module6.sortiergrid_Zahl(fgKöst, 1)

            If Len(fgGewSt.Item(1, 1)) > 0 Or Len(fgEst.Item(1, 1)) > 0 Or Len(fgKöst.Item(1, 1)) > 0 Then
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
#End Region

#Region "Radiobuttons"
    ''' <summary>
    ''' Wired to all four buttons, so a switch fires it twice, once for the button losing its check
    ''' and once for the one gaining it; RBA depends only on the current checked states, so both
    ''' calls give the same layout.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb4.CheckedChanged, rb3.CheckedChanged, rb2.CheckedChanged, rb1.CheckedChanged
        RBA() 'für andere Aufrufe
    End Sub

    ''' <summary>
    ''' Shows the chosen tax groups by moving the others to (10000, 10000), outside the visible
    ''' area, instead of hiding them. rb1 shows the fgGewSt and fgKöst groups with fgGewSt column 4
    ''' collapsed to width 0; rb2 shows fgGewSt and fgEst with column 4 at width 184. rb3 and rb4
    ''' show only fgEst and leave column 4 as it was.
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
                GroupGewSt.Location = New Point(10000, 10000)
                GroupEst.Location = New Point(12, 135)
                GroupKöst.Location = New Point(10000, 10000)
                rb5.Enabled = True
                rb6.Enabled = True
            ElseIf rb4.Checked = True Then
                GroupGewSt.Location = New Point(10000, 10000)
                GroupEst.Location = New Point(12, 135)
                GroupKöst.Location = New Point(10000, 10000)
                ' rb4 selects rb6 and disables rb5 so rb5 can't be chosen in this mode; the other
                ' branches enable rb5 again.
                rb6.Checked = True
                rb5.Enabled = False
                rb6.Enabled = True
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' When Vollversion is False, any entered value is replaced with 48 on every focus loss and a
    ''' message box says so; the reply is kept in Versionscheck.reply.
    ''' </summary>
    Private Sub Ratenzahl_losfocus(ByVal sender As Object, ByVal e As EventArgs) Handles Ratenzahl.LostFocus
        If Vollversion = False Then
            Ratenzahl.Value = 48
            Versionscheck.prompt = ("In der Testversion werden einige Eingabefelder überschrieben:" & vbCr & "Anzahl Leasingraten = 48")
            Versionscheck.reply = MsgBox(Versionscheck.prompt, MsgBoxStyle.OkOnly, "OK")
        End If
    End Sub

    ''' <summary>
    ''' Checking check3 runs Enddat first and then makes RW_Datum read-only; unchecking only makes
    ''' RW_Datum editable again and leaves its value as it is.
    ''' </summary>
    Private Sub check3_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles check3.CheckedChanged
        If check3.Checked = True Then
            Enddat()
            RW_Datum.ReadOnly = True
        Else
            RW_Datum.ReadOnly = False
        End If
    End Sub
End Class
