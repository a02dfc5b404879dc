' Checks the years typed into the fgGewSt grid and shows which tax input groups fit the chosen
' radio button. The LeaveCell, CellChanged and LostFocus handlers write their warnings and errors
' to TTs. The GotFocus and LostFocus handlers switch the form's KeyPreview off and on, so form key
' handling pauses while the grid has focus. All four radio buttons lead into anordnen, which sets
' Combo2, the grid width and the group positions.
Partial Public Class BarwertRechner
    Inherits System.Windows.Forms.Form

#Region "diverse Grid-Behandlungen / Enter behandeln"

    Private Sub fgGewSt_cellleave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgGewSt.LeaveCell
        Dim jahr As Integer
        Try
            ' Only column 1 holds years, and an empty cell is not checked. Years below 2002 and
            ' entries that are not whole numbers are cleared.
            If fgGewSt.Col = 1 AndAlso fgGewSt(fgGewSt.Row, fgGewSt.Col) <> "" Then
                ' TryParse fails on text such as "20a2", and "1999" fails the range test, so both
                ' get the warning. "2005" passes and clears any earlier warning.
                If Not Integer.TryParse(CStr(fgGewSt(fgGewSt.Row, fgGewSt.Col)), jahr) OrElse Not jahr >= 2002 Then
                    TabA.SelectedIndex = 1
                    fgGewSt(fgGewSt.Row, fgGewSt.Col) = ""
                    TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                    TTs.Text = "Steuern: Das Programm kann Steuern ab 2002 berechnen !"
                Else
                    TTs.Text = ""
                    TTs.BackColor = System.Drawing.Color.Empty
                End If
            End If

            ' The shared field inhalt is reset on every cell leave, whether or not column 1 was
            ' checked.
            inhalt = ""
        Catch
        End Try
    End Sub

    Private Sub fgGewSt_cellchanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgGewSt.CellChanged
        Dim i As Short
        Dim style As C1.Win.C1FlexGrid.CellRange
        Try
            ' While the löschen flag is True, cell changes are not checked at all.
            If löschen = True Then Exit Sub
            If e.Col = 1 Then
                i = Len(fgGewSt(fgGewSt.Row, fgGewSt.Col))
                ' Only the length is tested here. "123" has length 3 and is cleared with a red
                ' cell, while "abcd" passes as 4 characters and is caught later by the TryParse
                ' check in LeaveCell.
                If i = 0 Or i = 4 Then
                    TTs.Text = ""
                    TTs.BackColor = System.Drawing.Color.Empty
                    style = fgGewSt.GetCellRange(fgGewSt.Row, fgGewSt.Col, fgGewSt.Row, fgGewSt.Col)
                    style.Style = fgGewSt.Styles("white")
                Else
                    fgGewSt(fgGewSt.Row, e.Col) = ""
                    TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                    TTs.Text = "Format Jahr : YYYY"
                    style = fgGewSt.GetCellRange(fgGewSt.Row, e.Col, fgGewSt.Row, e.Col)
                    style.Style = fgGewSt.Styles("red")
                End If
            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub


    Private Sub fgGewSt_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgGewSt.LostFocus
        Try
            ' This restores the form's key handling that was switched off when the grid got focus.
            KeyPreview = True
            inhalt = ""
            sortiergrid_Zahl(fgGewSt, 1)
            ' The tab icon reflects whether cell (1,1) holds any text after the column-1 sort: it
            ' gets image 0 when filled and no image (-1) when empty.
            If Len(fgGewSt(1, 1)) > 0 Then
                TabA.TabPages(1).ImageIndex = 0
            Else
                TabA.TabPages(1).ImageIndex = -1
            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub

    Private Sub fgGewSt_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgGewSt.GotFocus
        KeyPreview = False
    End Sub

#End Region

#Region "Anordnung legen"

    ''' <summary>
    ''' CheckedChanged fires for the button being cleared as well as the one being set, so anordnen
    ''' can run twice per switch. Both runs read the same Checked states.
    ''' </summary>
    Private Sub rb1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb1.CheckedChanged
        anordnen()
    End Sub
    Private Sub rb2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb2.CheckedChanged
        anordnen()
    End Sub
    Private Sub rb3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb3.CheckedChanged
        anordnen()
    End Sub
    Private Sub rb4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb4.CheckedChanged
        anordnen()
    End Sub

    ''' <summary>
    ''' With rb1 the GewSt and Köst groups show, and with rb2 the GewSt and Est groups show. With
    ''' rb3 and rb4 only Est shows, at the top slot. Hidden groups are moved to y 13500, out of
    ''' view, so the visible ones take the slots at y 135 and 250.
    ''' </summary>
    Private Sub anordnen()
        Try
            If rb1.Checked = True Then

                Combo2.SelectedIndex = 0
                Combo2.Enabled = False

                ' A width of 0 hides column 3, and the grid narrows to 160. rb2 restores 185 and
                ' 345, while rb3 and rb4 leave the widths unchanged.
                fgGewSt.Cols(3).Width = 0
                fgGewSt.Width = 160

                GroupGewSt.Visible = True
                GroupKöst.Visible = True
                GroupEst.Visible = False
                GroupGewSt.Location = New Point(12, 135)
                GroupKöst.Location = New Point(12, 250)
                GroupEst.Location = New Point(12, 13500)

            ElseIf rb2.Checked = True Then

                Combo2.Enabled = True
                Combo2.SelectedIndex = 0
                fgGewSt.Cols(3).Width = 185
                fgGewSt.Width = 345

                GroupGewSt.Visible = True
                GroupKöst.Visible = False
                GroupEst.Visible = True
                GroupGewSt.Location = New Point(12, 135)
                GroupKöst.Location = New Point(12, 13500)
                GroupEst.Location = New Point(12, 250)

            ElseIf rb3.Checked = True Then

                Combo2.Enabled = True
                Combo2.SelectedIndex = 1

                GroupGewSt.Visible = False
                GroupKöst.Visible = False
                GroupEst.Visible = True
                GroupGewSt.Location = New Point(12, 13500)
                GroupKöst.Location = New Point(12, 13500)
                GroupEst.Location = New Point(12, 135)

            ElseIf rb4.Checked = True Then

                ' Combo2 stays at index 1 and is locked for rb4, whereas rb3 leaves it selectable.
                Combo2.SelectedIndex = 1
                Combo2.Enabled = False

                GroupGewSt.Visible = False
                GroupKöst.Visible = False
                GroupEst.Visible = True
                GroupGewSt.Location = New Point(12, 13500)
                GroupKöst.Location = New Point(12, 13500)
                GroupEst.Location = New Point(12, 135)

            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub


#End Region

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' ShowDialog blocks until Standort1 closes, so combo_Inhalt runs only after the dialog is
        ' done.
        Standort1.ShowDialog()
        combo_Inhalt()
    End Sub

End Class
