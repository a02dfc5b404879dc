' Validates and tidies input in three tax grids (fgGewSt, fgEst, fgKöst) and switches which of
' their group boxes the form shows. Typing in fgEst and fgKöst is filtered key by key in
' KeyPressEdit, using the shared buffer inhalt, which LeaveCell and LostFocus reset. CellChanged
' then accepts a year in column 1 only if it has 0 or 4 characters. Delete empties the current row
' under the shared löschen flag so that validation stays quiet. Leaving any grid re-sorts it on
' column 1 and updates one tab icon from all three grids. The radio buttons, the instalment count
' and check3 each adjust other form fields.
Imports C1.Win.C1FlexGrid
Imports System.Math


Partial Public Class Leasing_Anschaffungswert
    Inherits System.Windows.Forms.Form

#Region "Gewerbesteuer"

    ''' <summary>
    ''' Uses the grid's current row and column rather than e.Row to read and restyle the cell. Only
    ''' column 1, the year, is checked. Any length other than 0 or 4 clears the cell, marks it with
    ''' the "red" style and shows the required format in TTs. For example, "202" has length 3 and is
    ''' rejected, while "2023" and an empty cell pass and are set back to "white".
    ''' </summary>
    Private Sub fgGewSt_cellchanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgGewSt.CellChanged
        Try
            ' The Delete handlers set löschen while they blank a row, so the cell changes they
            ' cause are not treated as bad years.
            If löschen = True Then Exit Sub
            If e.Col = 1 Then
                Dim z As Int16
                z = Len(fgGewSt.Item(fgGewSt.Row, fgGewSt.Col))
                ' Only the length is tested here. That every character is a digit is enforced
                ' earlier, by the KeyPressEdit filters on column 1.
                If z = 0 Or z = 4 Then
                    TTs.Text = ""
                    TTs.BackColor = Nothing
                    Dim br As CellRange = fgGewSt.GetCellRange(fgGewSt.Row, fgGewSt.Col, fgGewSt.Row, fgGewSt.Col)
                    br.Style = fgGewSt.Styles("white")
                Else
                    fgGewSt.Item(fgGewSt.Row, e.Col) = ""
                    ' The light red status background and message stay in TTs until a valid year
                    ' is entered again.
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Format Jahr : YYYY"
                    Dim br As CellRange = fgGewSt.GetCellRange(fgGewSt.Row, e.Col, fgGewSt.Row, e.Col)
                    br.Style = fgGewSt.Styles("red")
                End If
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub fgGewSt_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgGewSt.LostFocus
        Try
            ' While a grid has focus, its GotFocus handler turns KeyPreview off so the form does
            ' not see the grid's key events first. Turning it back on here restores form-level key
            ' handling once focus leaves the grid.
            Me.KeyPreview = True
            inhalt = ""
            ' Sorts the grid on column 1, the year column, each time focus leaves, so rows stay
            ' ordered by year.
            sortiergrid_Zahl(fgGewSt, 1)
            ' All three grids set the icon of the same tab; it shows while any of them holds an
            ' entry. Only the first data row of each is checked.
            If Len(fgGewSt.Item(1, 1)) > 0 Or Len(fgEst.Item(1, 1)) > 0 Or Len(fgKöst.Item(1, 1)) > 0 Then TabA.TabPages(1).ImageIndex = 0 Else TabA.TabPages(1).ImageIndex = -1

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub


    Private Sub fgGewSt_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgGewSt.GotFocus
        Me.KeyPreview = False
    End Sub

#End Region

#Region "Einkommensteuer"

    ''' <summary>
    ''' Delete clears every cell of the current row from column 1 to the last column and resets the
    ''' row's style. Column 0 is left untouched. löschen is raised around the clearing so the
    ''' CellChanged year check does not fire on the blanked cells. It is lowered again in the Catch
    ''' branch as well, so an error cannot leave validation switched off.
    ''' </summary>
    Public Sub fgEst_Keydown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles fgEst.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                löschen = True
                For i = 1 To fgEst.Cols.Count - 1
                    fgEst.Item(fgEst.Row, i) = ""
                Next
                Dim br As CellRange = fgEst.GetCellRange(fgEst.Row, 1, fgEst.Row, fgEst.Cols.Count - 1)
                ' The style comes from fgGewSt's style collection. All three grids use the "white"
                ' and "red" styles of that one grid.
                br.Style = fgGewSt.Styles("white")
                ' Re-sorting after clearing moves the now empty row into its sorted position.
                sortiergrid_Zahl(fgEst, 1)
                löschen = False
            End If
        Catch ex As Exception
            löschen = False
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Filters each typed character before it reaches the cell editor. Delete (127) and Backspace
    ''' (8) are always allowed so that text can be corrected.
    ''' </summary>
    Public Sub fgEst_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgEst.KeyPressEdit
        Try
            Dim myAs As Object = Asc(e.KeyChar)

            If e.Col = 1 Then '----------------------------------------------------------     Spalte Jahr
                ' Column 1 accepts only digits. Setting Handled and blanking KeyChar drops the
                ' key, so typing "a" leaves the cell unchanged.
                If (e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or e.KeyChar = ChrW(127) Or e.KeyChar = Chr(8)) = False Then
                    e.Handled = True
                    e.KeyChar = Nothing
                End If

            ElseIf e.Col = 2 Or e.Col = 3 Then '---------------------------------------   Spalte Wert Beginn Ende
                ' Columns 2 and 3 also accept the comma as decimal separator and the minus sign.
                If (e.KeyChar = "," Or e.KeyChar = "-" Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or e.KeyChar = ChrW(127) Or e.KeyChar = Chr(8)) = False Then
                    e.Handled = True
                Else 'Sonderfall Komma
                    If e.KeyChar = "," Then

                        ' A comma is refused as the first character and when inhalt already holds
                        ' one. With inhalt empty, "," is dropped. With "12" it is accepted, and
                        ' after "12," a second comma is dropped.
                        If Len(inhalt) = 0 Then
                            e.Handled = True
                            e.KeyChar = Nothing
                            Exit Sub
                        Else
                            Dim zgr As Integer = Len(inhalt)
                            Dim i As Integer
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
            End If

            datenänderung = True
            ' The comma checks above rely on inhalt reflecting what has been typed into the
            ' current cell, which is why it is handed to zahl together with the key.
            zahl(inhalt, e.KeyChar)
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Clearing the buffer on each cell change makes the comma rules start fresh in the next cell.
    ''' </summary>
    Private Sub fgEst_cellleave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgEst.LeaveCell
        inhalt = ""
    End Sub

    ''' <summary>
    ''' Same year check as the fgGewSt handler: only a length of 0 or 4 is kept in column 1, and
    ''' anything else is cleared and marked red.
    ''' </summary>
    Private Sub fgEst_cellchanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgEst.CellChanged
        Try
            If löschen = True Then Exit Sub
            If e.Col = 1 Then
                Dim z As Int16
                z = Len(fgEst.Item(fgEst.Row, fgEst.Col))
                If z = 0 Or z = 4 Then
                    TTs.Text = ""
                    TTs.BackColor = Nothing
                    Dim br As CellRange = fgEst.GetCellRange(fgEst.Row, fgEst.Col, fgEst.Row, fgEst.Col)
                    br.Style = fgGewSt.Styles("white")
                Else
                    fgEst.Item(fgEst.Row, e.Col) = ""
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Format Jahr : YYYY"
                    Dim br As CellRange = fgEst.GetCellRange(fgEst.Row, e.Col, fgEst.Row, e.Col)
                    br.Style = fgGewSt.Styles("red")
                End If
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the fgGewSt handler: it restores KeyPreview, resets the buffer, re-sorts by year and
    ''' recomputes the shared tab icon.
    ''' </summary>
    Private Sub fgEst_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgEst.LostFocus
        Try
            Me.KeyPreview = True
            inhalt = ""
            sortiergrid_Zahl(fgEst, 1)
            If Len(fgGewSt.Item(1, 1)) > 0 Or Len(fgEst.Item(1, 1)) > 0 Or Len(fgKöst.Item(1, 1)) > 0 Then TabA.TabPages(1).ImageIndex = 0 Else TabA.TabPages(1).ImageIndex = -1

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Handing keys straight to the grid while it is edited is undone in the LostFocus handler.
    ''' </summary>
    Private Sub fgEst_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgEst.GotFocus
        Me.KeyPreview = False
    End Sub

#End Region

#Region "KÖSt"

    ''' <summary>
    ''' Same row clearing as fgEst: löschen suppresses the year check while the row is blanked, and
    ''' the row is re-sorted afterwards.
    ''' </summary>
    Public Sub fgKöst_Keydown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles fgKöst.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                löschen = True
                For i = 1 To fgKöst.Cols.Count - 1
                    fgKöst.Item(fgKöst.Row, i) = ""
                Next
                Dim br As CellRange = fgKöst.GetCellRange(fgKöst.Row, 1, fgKöst.Row, fgKöst.Cols.Count - 1)
                br.Style = fgGewSt.Styles("white")

                sortiergrid_Zahl(fgKöst, 1)
                löschen = False
            End If
        Catch ex As Exception
            löschen = False
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Same key filter as fgEst, with one difference in columns 2 and 3.
    ''' </summary>
    Public Sub fgKöst_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgKöst.KeyPressEdit
        Try
            Dim myAs As Object = Asc(e.KeyChar)

            If e.Col = 1 Then '----------------------------------------------------------     Spalte Jahr
                If (e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or e.KeyChar = ChrW(127) Or e.KeyChar = Chr(8)) = False Then
                    e.Handled = True
                    e.KeyChar = Nothing
                End If

            ElseIf e.Col = 2 Or e.Col = 3 Then '---------------------------------------   Spalte Wert Beginn Ende
                ' Unlike fgEst, the minus sign is not in this list, so these columns accept only
                ' non-negative values.
                If (e.KeyChar = "," Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or e.KeyChar = ChrW(127) Or e.KeyChar = Chr(8)) = False Then
                    e.Handled = True
                Else 'Sonderfall Komma
                    If e.KeyChar = "," Then

                        If Len(inhalt) = 0 Then
                            e.Handled = True
                            e.KeyChar = Nothing
                            Exit Sub
                        Else
                            Dim zgr As Integer = Len(inhalt)
                            Dim i As Integer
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
            End If

            datenänderung = True
            zahl(inhalt, e.KeyChar)
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Resets the buffer so the comma rules apply per cell.
    ''' </summary>
    Private Sub fgKöst_cellleave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgKöst.LeaveCell
        inhalt = ""
    End Sub


    ''' <summary>
    ''' Year validation for column 1, identical to the other two grids: length 0 or 4 is kept,
    ''' otherwise the cell is cleared and marked red.
    ''' </summary>
    Private Sub fgKöst_cellchanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgKöst.CellChanged
        Try
            If löschen = True Then Exit Sub
            If e.Col = 1 Then
                Dim z As Int16
                z = Len(fgKöst.Item(fgKöst.Row, fgKöst.Col))
                If z = 0 Or z = 4 Then
                    TTs.Text = ""
                    TTs.BackColor = Nothing
                    Dim br As CellRange = fgKöst.GetCellRange(fgKöst.Row, fgKöst.Col, fgKöst.Row, fgKöst.Col)
                    br.Style = fgGewSt.Styles("white")
                Else
                    fgKöst.Item(fgKöst.Row, e.Col) = ""
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Format Jahr : YYYY"
                    Dim br As CellRange = fgKöst.GetCellRange(fgKöst.Row, e.Col, fgKöst.Row, e.Col)
                    br.Style = fgGewSt.Styles("red")
                End If
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Re-sorts fgKöst by year and recomputes the tab icon from the first data row of all three
    ''' grids.
    ''' </summary>
    Private Sub fgKöst_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgKöst.LostFocus
        Try
            Me.KeyPreview = True
            inhalt = ""
            sortiergrid_Zahl(fgKöst, 1)
            If Len(fgGewSt.Item(1, 1)) > 0 Or Len(fgEst.Item(1, 1)) > 0 Or Len(fgKöst.Item(1, 1)) > 0 Then TabA.TabPages(1).ImageIndex = 0 Else TabA.TabPages(1).ImageIndex = -1

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Form-level key preview stays off until the LostFocus handler turns it back on.
    ''' </summary>
    Private Sub fgKöst_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgKöst.GotFocus
        Me.KeyPreview = False
    End Sub

#End Region

#Region "Radiobuttons"
    ''' <summary>
    ''' CheckedChanged fires for the button that is unchecked as well as the one that is checked, so
    ''' RBA usually runs twice per switch. The layout it sets depends only on the current states, so
    ''' the second run gives the same result.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb1.CheckedChanged, rb2.CheckedChanged, rb3.CheckedChanged, rb4.CheckedChanged
        RBA()
    End Sub

    ''' <summary>
    ''' Hides a group box by moving it to (10000, 10000), outside the form, and shows one by placing
    ''' it at y 135 or 270. rb1 shows GewSt and Köst and hides fgGewSt column 4 by setting its width
    ''' to 0. rb2 shows GewSt and Est and gives column 4 a width of 184. rb3 and rb4 show only Est.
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
                ' rb4 forces rb6 on and disables rb5, so rb5 cannot be chosen with this option.
                ' The other three options enable both again.
                rb6.Checked = True
                rb5.Enabled = False
                rb6.Enabled = True
            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' When Vollversion is False, every time Ratenzahl loses focus its value is overwritten with 48
    ''' and a message explains this. Chr(13) starts a new line in the message.
    ''' </summary>
    Private Sub Ratenzahl_losfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ratenzahl.LostFocus
        If Vollversion = False Then
            Ratenzahl.Value = 48
            prompt = "In der Testversion werden einige Eingabefelder überschrieben:" & Chr(13) & "Anzahl Leasingraten = 48"
            reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")
        End If
    End Sub

    ''' <summary>
    ''' Checking check3 first calls Enddat and then makes RW_Datum read-only. Unchecking it makes
    ''' the field editable again.
    ''' </summary>
    Private Sub check3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check3.CheckedChanged
        If check3.Checked = True Then
            Call Enddat()
            RW_Datum.ReadOnly = True
        Else
            RW_Datum.ReadOnly = False
        End If
    End Sub

#End Region

End Class
