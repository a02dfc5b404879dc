' Handles the tax-entry grids fgGewSt, fgEst and fgKöst of the Leasing_Rate form, plus some option
' controls. For fgEst and fgKöst, KeyPressEdit filters keystrokes by column, CellChanged accepts
' column 1 only when it is empty or four characters long, and a Delete key press blanks the
' current row and re-sorts the grid. fgGewSt shares the CellChanged and focus logic. The form
' fields löschen, inhalt and KeyPreview are shared state: löschen mutes CellChanged during row
' deletion, inhalt is reset whenever a cell or grid is left, and KeyPreview is off while any grid
' has focus. RBA decides from rb1 to rb4 which grid groups are visible.
Imports C1.Win.C1FlexGrid
Partial Public Class Leasing_Rate
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs after every edit of fgGewSt; only column 1 is validated, and other columns pass
    ''' unchecked. Example: typing 2024 gives length 4, so the cell turns white and TTs is cleared,
    ''' while 202 has length 3, so the cell is blanked, colored red and TTs shows the year format
    ''' hint.
    ''' </summary>
    Private Sub fgGewSt_cellchanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgGewSt.CellChanged
        Try

            ' löschen is True while a Delete key handler blanks a row; the cleared cells must not
            ' be validated or restyled.
            If löschen = True Then Exit Sub
            If e.Col = 1 Then ' Spalte Datum
                Dim Länge As Short = Len(fgGewSt(fgGewSt.Row, fgGewSt.Col))


                ' Zero is accepted so an emptied cell is not flagged; any length other than four
                ' is rejected, whatever the characters are.
                If Länge = 0 Or Länge = 4 Then
                    TTs.Text = ""
                    TTs.BackColor = Color.Empty
                    Dim Zelle As CellRange = fgGewSt.GetCellRange(fgGewSt.Row, fgGewSt.Col, fgGewSt.Row, fgGewSt.Col)
                    Zelle.Style = fgGewSt.Styles("white")

                Else

                    ' The invalid value is discarded, not kept for correction, so the user has to
                    ' retype the whole year.
                    fgGewSt.Item(fgGewSt.Row, e.Col) = ""
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Format Jahr : YYYY"
                    Dim Zelle As CellRange = fgGewSt.GetCellRange(fgGewSt.Row, e.Col, fgGewSt.Row, e.Col)

                    ' The styles named white and red are looked up on fgGewSt for all three grids,
                    ' so they must exist in fgGewSt's style collection.
                    Zelle.Style = fgGewSt.Styles("red")
                    Exit Sub
                End If

            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Runs when fgGewSt loses focus: turns form KeyPreview back on after the GotFocus handler
    ''' turned it off, empties the shared inhalt buffer so the next amount input starts empty,
    ''' re-sorts the grid by column 1 and refreshes the icon of tab page 1.
    ''' </summary>
    Private Sub fgGewSt_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgGewSt.LostFocus
        Try
            ' Sortiert Spalte 1 nach Datum

            KeyPreview = True
            inhalt = ""

            sortiergrid_Zahl(fgGewSt, 1)
            ' Cell (1,1) of each grid is the only cell checked; an entry that exists only in a
            ' lower row leaves the icon cleared.
            If Len(fgGewSt(1, 1)) > 0 Or Len(fgEst(1, 1)) > 0 Or Len(fgKöst(1, 1)) > 0 Then
                ' Wenn Zeile 1 leer ist, gibt es keinen Eintrag
                TabA.TabPages(1).ImageIndex = 0
            Else
                ' All three grids set the icon of the same tab page, so it reflects whether any
                ' of the three grids holds an entry.
                TabA.TabPages(1).ImageIndex = -1
            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub


    ''' <summary>
    ''' While a grid has focus, form KeyPreview stays off, so key events go to the grid without the
    ''' form seeing them first; each LostFocus handler turns it back on.
    ''' </summary>
    Private Sub fgGewSt_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgGewSt.GotFocus
        KeyPreview = False
    End Sub
    ''' <summary>
    ''' Delete blanks every column from 1 to the last in the current row, leaving column 0
    ''' untouched, resets that row range to the white style and re-sorts by column 1.
    ''' </summary>
    Public Sub fgEst_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgEst.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                ' Set before the cells are cleared so fgEst_cellchanged exits for each blanked
                ' cell; it is reset both here and in the Catch, so a failure cannot leave
                ' validation switched off.
                löschen = True
                For i = 1 To fgEst.Cols.Count - 1 ' Zeile löschen
                    fgEst.Item(fgEst.Row, i) = ""
                Next
                Dim Zelle As CellRange = fgEst.GetCellRange(fgEst.Row, 1, fgEst.Row, fgEst.Cols.Count - 1)
                Zelle.Style = fgGewSt.Styles("white")

                sortiergrid_Zahl(fgEst, 1)
                löschen = False

            End If
        Catch ex As Exception
            löschen = False
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Filters keys typed into an fgEst cell editor. Column 1 accepts only the digits 0 to 9,
    ''' character 127 and backspace; columns 2 and 3 also accept comma and minus; other columns are
    ''' not filtered. ChrW(Keys.D0) to ChrW(Keys.D9) are the characters 0 to 9 because those key
    ''' codes equal their character codes.
    ''' </summary>
    Public Sub fgEst_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgEst.KeyPressEdit
        Try
            Dim Wert = Asc(e.KeyChar)
            If e.Col = 1 Then ' Spalte mit Datum: Ausserdem nur Zahlen zulassen
                If (e.KeyChar <> ChrW(Keys.D0) And e.KeyChar <> ChrW(Keys.D1) And e.KeyChar <> ChrW(Keys.D2) And e.KeyChar <> ChrW(Keys.D3) And e.KeyChar <> ChrW(Keys.D4) And e.KeyChar <> ChrW(Keys.D5) And e.KeyChar <> ChrW(Keys.D6) And e.KeyChar <> ChrW(Keys.D7) And e.KeyChar <> ChrW(Keys.D8) And e.KeyChar <> ChrW(Keys.D9) And e.KeyChar <> ChrW(127) And e.KeyChar <> ChrW(Keys.Back)) Then
                    e.Handled = True
                    e.KeyChar = ""
                End If
            ElseIf e.Col = 2 Or e.Col = 3 Then ' Spalte Betrag: Ausserdem nur Zahlen, Del u Back-space, Komma zulassen , kein weiteres komma
                ' A disallowed key is marked handled, but the method continues, so datenänderung
                ' is still set and zahl still receives the key.
                If (e.KeyChar <> "," And e.KeyChar <> "-" And e.KeyChar <> ChrW(Keys.D0) And e.KeyChar <> ChrW(Keys.D1) And e.KeyChar <> ChrW(Keys.D2) And e.KeyChar <> ChrW(Keys.D3) And e.KeyChar <> ChrW(Keys.D4) And e.KeyChar <> ChrW(Keys.D5) And e.KeyChar <> ChrW(Keys.D6) And e.KeyChar <> ChrW(Keys.D7) And e.KeyChar <> ChrW(Keys.D8) And e.KeyChar <> ChrW(Keys.D9) And e.KeyChar <> ChrW(127) And e.KeyChar <> ChrW(Keys.Back)) Then
                    e.Handled = True

                ElseIf e.KeyChar = "," Then ' hilft nicht wenn zahl eingetippt wird
                    ' A comma is refused when inhalt is empty or already holds a comma. Example:
                    ' with inhalt = "125" a comma is passed on, with "12,5" it is refused, and
                    ' with an empty inhalt it is refused, so an amount cannot start with a comma.
                    If Len(inhalt) = 0 Then
                        e.Handled = True
                        e.KeyChar = ""
                        Exit Sub
                    End If
                    Dim länge = Len(inhalt)
                    For Var = 0 To Len(inhalt) - 1
                        If inhalt.Substring(Var, 1) = "," Then
                            e.Handled = True
                            e.KeyChar = ""
                            Exit Sub
                        End If
                    Next
                End If
            End If


            ' Every key that gets past the early exits marks the form data as changed, including
            ' keys refused in column 1.
            datenänderung = True


            ' inhalt and the key are handed to zahl; the comma check above reads inhalt as the
            ' text typed into the current cell, and the LeaveCell and LostFocus handlers empty it.
            Call zahl(inhalt, e.KeyChar)


        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Leaving a cell empties inhalt so the comma rule for the next cell does not see the previous
    ''' cell's text.
    ''' </summary>
    Private Sub fgEst_cellleave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgEst.LeaveCell
        inhalt = ""

    End Sub

    ''' <summary>
    ''' Same year check as fgGewSt_cellchanged, applied to fgEst.
    ''' </summary>
    Private Sub fgEst_cellchanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgEst.CellChanged
        Try

            If löschen = True Then Exit Sub
            If e.Col = 1 Then ' Spalte Datum
                Dim Länge As Short = Len(fgEst(fgEst.Row, fgEst.Col))


                If Länge = 0 Or Länge = 4 Then
                    TTs.Text = ""
                    TTs.BackColor = Color.Empty
                    Dim Zelle As CellRange = fgEst.GetCellRange(fgEst.Row, fgEst.Col, fgEst.Row, fgEst.Col)
                    Zelle.Style = fgGewSt.Styles("white")

                Else

                    fgEst.Item(fgEst.Row, e.Col) = ""
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Format Jahr : YYYY"
                    Dim Zelle As CellRange = fgEst.GetCellRange(fgEst.Row, e.Col, fgEst.Row, e.Col)

                    Zelle.Style = fgGewSt.Styles("red")
                    Exit Sub
                End If

            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub
    ''' <summary>
    ''' Same steps as fgGewSt_lostfocus, applied to fgEst; the tab icon check again looks at all
    ''' three grids, so leaving any one of them updates it.
    ''' </summary>
    Private Sub fgEst_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgEst.LostFocus
        Try
            ' Sortiert Spalte 1 nach Datum

            KeyPreview = True
            inhalt = ""

            sortiergrid_Zahl(fgEst, 1)
            If Len(fgGewSt(1, 1)) > 0 Or Len(fgEst(1, 1)) > 0 Or Len(fgKöst(1, 1)) > 0 Then
                ' Wenn Zeile 1 leer ist, gibt es keinen Eintrag

                TabA.TabPages(1).ImageIndex = 0

            Else
                TabA.TabPages(1).ImageIndex = -1
            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    Private Sub fgEst_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgEst.GotFocus
        KeyPreview = False
    End Sub
    ''' <summary>
    ''' Same Delete handling as fgEst_Keydown, applied to fgKöst, with löschen muting
    ''' fgKöst_cellchanged.
    ''' </summary>
    Public Sub fgKöst_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgKöst.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                löschen = True
                For i = 1 To fgKöst.Cols.Count - 1 ' Zeile löschen
                    fgKöst.Item(fgKöst.Row, i) = ""
                Next
                Dim Zelle As CellRange = fgKöst.GetCellRange(fgKöst.Row, 1, fgKöst.Row, fgKöst.Cols.Count - 1)
                Zelle.Style = fgGewSt.Styles("white")

                sortiergrid_Zahl(fgKöst, 1)
                löschen = False
            End If
        Catch ex As Exception
            löschen = False
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Same filter as fgEst_KeyPressEdit, except that columns 2 and 3 here do not accept the minus
    ''' sign, so amounts in fgKöst cannot be typed as negative.
    ''' </summary>
    Public Sub fgKöst_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgKöst.KeyPressEdit
        Try
            Dim Wert = Asc(e.KeyChar)
            If e.Col = 1 Then ' Spalte mit Datum: Ausserdem nur Zahlen zulassen
                If (e.KeyChar <> ChrW(Keys.D0) And e.KeyChar <> ChrW(Keys.D1) And e.KeyChar <> ChrW(Keys.D2) And e.KeyChar <> ChrW(Keys.D3) And e.KeyChar <> ChrW(Keys.D4) And e.KeyChar <> ChrW(Keys.D5) And e.KeyChar <> ChrW(Keys.D6) And e.KeyChar <> ChrW(Keys.D7) And e.KeyChar <> ChrW(Keys.D8) And e.KeyChar <> ChrW(Keys.D9) And e.KeyChar <> ChrW(127) And e.KeyChar <> ChrW(Keys.Back)) Then
                    e.Handled = True
                    e.KeyChar = ""
                End If
            ElseIf e.Col = 2 Or e.Col = 3 Then ' Spalte Betrag: Ausserdem nur Zahlen, Del u Back-space, Komma zulassen , kein weiteres komma
                If (e.KeyChar <> "," And e.KeyChar <> ChrW(Keys.D0) And e.KeyChar <> ChrW(Keys.D1) And e.KeyChar <> ChrW(Keys.D2) And e.KeyChar <> ChrW(Keys.D3) And e.KeyChar <> ChrW(Keys.D4) And e.KeyChar <> ChrW(Keys.D5) And e.KeyChar <> ChrW(Keys.D6) And e.KeyChar <> ChrW(Keys.D7) And e.KeyChar <> ChrW(Keys.D8) And e.KeyChar <> ChrW(Keys.D9) And e.KeyChar <> ChrW(127) And e.KeyChar <> ChrW(Keys.Back)) Then
                    e.Handled = True

                ElseIf e.KeyChar = "," Then ' hilft nicht wenn zahl eingetippt wird
                    If Len(inhalt) = 0 Then
                        e.Handled = True
                        e.KeyChar = ""
                        Exit Sub
                    End If
                    Dim länge = Len(inhalt)
                    For var = 0 To Len(inhalt) - 1
                        If inhalt.Substring(var, 1) = "," Then
                            e.Handled = True
                            e.KeyChar = ""
                            Exit Sub
                        End If
                    Next
                End If
            End If


            datenänderung = True


            Call zahl(inhalt, e.KeyChar)


        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Resets inhalt for fgKöst, as fgEst_cellleave does for fgEst.
    ''' </summary>
    Private Sub fgKöst_cellleave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgKöst.LeaveCell
        inhalt = ""

    End Sub

    ''' <summary>
    ''' Year check for column 1 of fgKöst, with the same rule of length 0 or 4.
    ''' </summary>
    Private Sub fgKöst_cellchanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgKöst.CellChanged
        Try

            If löschen = True Then Exit Sub
            If e.Col = 1 Then ' Spalte Datum
                Dim Länge As Short = Len(fgKöst(fgKöst.Row, fgKöst.Col))


                If Länge = 0 Or Länge = 4 Then
                    TTs.Text = ""
                    TTs.BackColor = Color.Empty
                    Dim Zelle As CellRange = fgKöst.GetCellRange(fgKöst.Row, fgKöst.Col, fgKöst.Row, fgKöst.Col)
                    Zelle.Style = fgGewSt.Styles("white")

                Else

                    fgKöst.Item(fgKöst.Row, e.Col) = ""
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Format Jahr : YYYY"
                    Dim Zelle As CellRange = fgKöst.GetCellRange(fgKöst.Row, e.Col, fgKöst.Row, e.Col)

                    Zelle.Style = fgGewSt.Styles("red")
                    Exit Sub
                End If

            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub
    ''' <summary>
    ''' Focus-loss handling for fgKöst, identical to the handling for the other two grids.
    ''' </summary>
    Private Sub fgKöst_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgKöst.LostFocus
        Try
            ' Sortiert Spalte 1 nach Datum

            KeyPreview = True
            inhalt = ""

            sortiergrid_Zahl(fgKöst, 1)
            If Len(fgGewSt(1, 1)) > 0 Or Len(fgEst(1, 1)) > 0 Or Len(fgKöst(1, 1)) > 0 Then
                ' Wenn Zeile 1 leer ist, gibt es keinen Eintrag

                TabA.TabPages(1).ImageIndex = 0

            Else
                TabA.TabPages(1).ImageIndex = -1
            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    Private Sub fgKöst_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgKöst.GotFocus
        KeyPreview = False
    End Sub

    ''' <summary>
    ''' Every change of rb1 to rb4 re-runs RBA. Both the button being unchecked and the newly
    ''' checked button raise the event, and RBA reads only the current Checked states, so repeated
    ''' runs give the same layout.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb4.CheckedChanged, rb3.CheckedChanged, rb2.CheckedChanged, rb1.CheckedChanged
        RBA()

    End Sub
    ''' <summary>
    ''' Positions the three group boxes from the first checked button among rb1 to rb4. A location
    ''' of 10000,10000 moves a group off the visible form, so it is in effect hidden, and shown
    ''' groups go to y 135 or y 270, one below the other. Example: rb2 shows GroupGewSt on top and
    ''' GroupEst below, hides GroupKöst and widens fgGewSt column 4 to 184, while rb1 sets that
    ''' column's width to 0.
    ''' </summary>
    Private Sub RBA()
        Try
            If rb1.Checked Then ' GewSt
                GroupGewSt.Location = New Point(12, 135)
                GroupEst.Location = New Point(10000, 10000)
                GroupKöst.Location = New Point(12, 270)
                fgGewSt.Cols(4).Width = 0
                rb5.Enabled = True
                rb6.Enabled = True
            ElseIf rb2.Checked Then
                GroupGewSt.Location = New Point(12, 135)
                GroupEst.Location = New Point(12, 270)
                GroupKöst.Location = New Point(10000, 10000)
                fgGewSt.Cols(4).Width = 184
                rb5.Enabled = True
                rb6.Enabled = True
            ElseIf rb3.Checked Then
                GroupGewSt.Location = New Point(10000, 10000)
                GroupEst.Location = New Point(12, 135)
                GroupKöst.Location = New Point(10000, 10000)
                rb5.Enabled = True
                rb6.Enabled = True

            ElseIf rb4.Checked Then
                GroupGewSt.Location = New Point(10000, 10000)
                GroupEst.Location = New Point(12, 135)
                GroupKöst.Location = New Point(10000, 10000)
                ' rb4 forces rb6 on and disables rb5, so rb5 cannot be selected in this mode;
                ' every other branch enables rb5 again.
                rb6.Checked = True
                rb5.Enabled = False
                rb6.Enabled = True

            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' When Vollversion is False, any value entered in Ratenzahl is replaced by 48 each time the
    ''' control loses focus, and a message box explains this, with the reply kept in
    ''' Versionscheck.reply. When Vollversion is True, the input is kept.
    ''' </summary>
    Private Sub Ratenzahl_losfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ratenzahl.LostFocus
        If Vollversion = False Then

            Ratenzahl.Value = 48
            Versionscheck.prompt = "In der Testversion werden einige Eingabefelder überschrieben:" & Chr(13) & "Anzahl Leasingraten = 48"
            Versionscheck.reply = MsgBox(Versionscheck.prompt, MsgBoxStyle.OkOnly, "OK")
        End If
    End Sub
    ''' <summary>
    ''' When checked, Enddat is called and RW_Datum becomes read-only, so that date cannot be edited
    ''' by hand. When unchecked, RW_Datum becomes editable again and its value is left as it is.
    ''' </summary>
    Private Sub check3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check3.CheckedChanged
        If check3.Checked Then
            Enddat() ' Berechnet Mietende

            RW_Datum.ReadOnly = True

        Else
            RW_Datum.ReadOnly = False

        End If
    End Sub

End Class
