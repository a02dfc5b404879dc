' Recalculates the tax worksheets held in the grids fg1 to fg7 and limits typing in fg1 to its
' input cells. Each rechnen_ routine reads input cells, writes sums and differences into result
' cells in dependency order, and shows any exception in a message box, keeping the cells written
' before the failure. The fg1 result is recomputed whenever a cell is left, and the Übernehmen1
' button copies it into fg6, which then gets recalculated. rechnen_fg4b and rechnen_fg7 feed
' values into each other and call each other, and the form field einmal stops that loop after one
' round trip.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub rechnen_fg1() 'Steuerberechnung

        Try

            fg1(9, 4) = fg1(4, 4) + fg1(5, 4) + fg1(6, 4) + fg1(7, 4) + fg1(8, 4) 'Summe Verluste
            ' Row 12 column 3 is both an addend here and sits in the same row as the result in
            ' column 4.
            fg1(12, 4) = fg1(10, 3) + fg1(11, 3) + fg1(12, 3) 'Summe 32d paragraph 1 steuerfrei
            fg1(13, 4) = fg1(9, 4) - fg1(12, 4) 'steuerpflichtiger Gewinn Brutto
            fg1(22, 4) = fg1(16, 3) + fg1(17, 3) + fg1(18, 3) + fg1(19, 3) + fg1(20, 3) + fg1(21, 3) + fg1(22, 3) 'Summe abziehbare Beträge
            ' Must follow the two sums above because it reads both of them; the later rows
            ' likewise read this row.
            fg1(23, 4) = fg1(13, 4) - fg1(22, 4) 'Steuerbetrag
            fg1(26, 4) = fg1(23, 4) + fg1(25, 4) ' festzusetzender Steuerbetrag
            fg1(28, 4) = fg1(26, 4) - fg1(27, 4) ' verbleibender Steuerbetrag

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub
    Private Sub rechnen_fg2()

        Try
            fg2(9, 4) = fg2(4, 4) + fg2(5, 4) + fg2(6, 4) + fg2(7, 4) + fg2(8, 4) 'Summe Verluste
            fg2(12, 4) = fg2(10, 3) + fg2(11, 3) + fg2(12, 3) 'Summe 32d paragraph 1 steuerfrei
            fg2(13, 4) = fg2(9, 4) - fg2(12, 4) 'steuerpflichtiger Gewinn Brutto
            fg2(15, 4) = fg2(13, 4) + fg2(14, 4) 'Steuerpflichtiger Gwerbeertrag
            ' Computed before row 17, but the final line needs both rows 17 and 23.
            fg2(23, 4) = fg2(19, 3) + fg2(20, 3) + fg2(21, 3) + fg2(22, 3) + fg2(23, 3) 'Summe abziehbare Beträge
            fg2(17, 4) = fg2(15, 4) - fg2(16, 4) 'Steuerbetrag
            fg2(24, 4) = fg2(17, 4) - fg2(23, 4) ' festzusetzender Steuerbetrag

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub
    Private Sub rechnen_fg3()
        Try
            ' Reset to zero before summing so the previous total is not added again.
            fg3(16, 3) = 0
            For i = 3 To 15
                fg3(16, 3) = fg3(16, 3) + fg3(i, 3)
            Next
            fg3(19, 3) = fg3(16, 3) - fg3(17, 3) - fg3(18, 3)

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub 'Spendenabzug
    Private Sub rechnen_fg4()
        Try
            fg4(7, 3) = fg4(4, 3) + fg4(5, 3) + fg4(6, 3)
            ' Row 8 simply mirrors the sum in row 7.
            fg4(8, 3) = fg4(7, 3)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub 'FG4 ALT
    Private Sub rechnen_fg4b()
        Try
            fg4b(7, 3) = fg4b(4, 3) + fg4b(5, 3) + fg4b(6, 3)
            fg4b(9, 3) = fg4b(7, 3) + fg4b(8, 3)
            ' Passes the row 7 sum into fg7 before fg7 is recalculated.
            fg7(5, 3) = fg4b(7, 3)
            rechnen_fg7()
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub 'FG4 NEU

    Private Sub rechnen_fg6()
        Try
            ' Each result row subtracts one more amount from the row above, starting from the
            ' amount in row 4.
            fg6(6, 4) = fg6(4, 4) - fg6(5, 4)
            fg6(8, 4) = fg6(6, 4) - fg6(7, 4)
            fg6(10, 4) = fg6(8, 4) - fg6(9, 4)
            fg6(12, 4) = fg6(10, 4) - fg6(11, 4)
            ' Revenue of zero skips the division and sets the percentage cells to zero.
            If fg6(4, 4) <> 0 Then
                ' Example: row 4 = 200 and row 6 = 50 gives 25 in column 5.
                fg6(6, 5) = 100 * (fg6(6, 4) / fg6(4, 4))
                fg6(8, 5) = 100 * (fg6(8, 4) / fg6(4, 4))
                fg6(10, 5) = 100 * (fg6(10, 4) / fg6(4, 4))
                fg6(12, 5) = 100 * (fg6(12, 4) / fg6(4, 4))
            Else
                fg6(6, 5) = 0
                fg6(8, 5) = 0
                fg6(10, 5) = 0
                fg6(12, 5) = 0
            End If
            Richtsatz_suchen()
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub rechnen_fg7()
        Try

            fg7(8, 4) = fg7(4, 3) + fg7(5, 3) + fg7(6, 3) - fg7(7, 3)
            fg7(11, 5) = fg7(8, 4) - fg7(10, 4)
            ' Example: 15 in fg7(13,3) with 1000 in fg7(12,5) gives 150, and the next line gives
            ' 150*5/6 = 125.
            fg7(13, 5) = (fg7(13, 3) / 100) * fg7(12, 5)
            fg7(14, 5) = (fg7(13, 5) * 5) / 6
            If check1.Checked Then
                ' Only runs when check1 is ticked, and receives the row 11 result and the Combo4
                ' selection.
                Gewerbesteuer_light.Gewerbesteuermessbetrag(CDbl(fg7(11, 5)), Combo4.SelectedIndex, fg7(12, 5))
            End If
            ' Feeds the result back into fg4b, where rechnen_fg4b adds it into row 9.
            fg4b(8, 3) = fg7(14, 5)
            ' When einmal is 0, it is set to 1 and fg4b is recalculated, which calls back here;
            ' that second call finds 1 and resets it to 0, so the recursion stops.
            If einmal = 0 Then
                einmal = 1
                rechnen_fg4b()
            Else
                einmal = 0
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub rechnen_fg5()
        Try

            ' Column 4 of each row is the sum of columns 5 and 7.
            fg5(6, 4) = fg5(6, 5) + fg5(6, 7)
            fg5(7, 4) = fg5(7, 5) + fg5(7, 7)
            fg5(8, 4) = fg5(8, 5) + fg5(8, 7)
            fg5(9, 4) = fg5(9, 5) + fg5(9, 7)
            fg5(10, 4) = fg5(10, 5) + fg5(10, 7)
            fg5(11, 4) = fg5(11, 5) + fg5(11, 7)

            fg5(13, 4) = fg5(6, 4) + fg5(7, 4) + fg5(8, 4) + fg5(9, 4) + fg5(10, 4) + fg5(11, 4)
            fg5(13, 5) = fg5(6, 5) + fg5(7, 5) + fg5(8, 5) + fg5(9, 5) + fg5(10, 5) + fg5(11, 5)
            ' Columns 6 and 8 are totalled over rows 9 to 12 only, not rows 6 to 11.
            fg5(13, 6) = fg5(9, 6) + fg5(10, 6) + fg5(11, 6) + fg5(12, 6)
            fg5(13, 7) = fg5(6, 7) + fg5(7, 7) + fg5(8, 7) + fg5(9, 7) + fg5(10, 7) + fg5(11, 7)
            fg5(13, 8) = fg5(9, 8) + fg5(10, 8) + fg5(11, 8) + fg5(12, 8)

            fg5(16, 6) = fg5(13, 6) - fg5(14, 6) - fg5(15, 6)
            fg5(16, 8) = fg5(13, 8) - fg5(14, 8) - fg5(15, 8)

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Public Sub fg1_KeyPressEdit(sender As Object, e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fg1.KeyPressEdit
        Try

            Dim asci As Object
            asci = Asc(e.KeyChar)

            ' Each Exit Sub leaves the key untouched for an input cell; any other cell falls
            ' through and the key is swallowed.
            If e.Col = 2 And (e.Row = 8 Or e.Row = 12 Or e.Row = 22) Then
                Exit Sub
            End If

            If e.Col = 3 And (e.Row = 10 Or e.Row = 11 Or e.Row = 12 Or e.Row = 16 Or e.Row = 17 Or e.Row = 18 Or e.Row = 19 Or e.Row = 20 Or e.Row = 21 Or e.Row = 22) Then
                Exit Sub
            End If
            ' And binds tighter than Or, so this accepts rows 4 to 8, row 25 or row 27, all in
            ' column 4.
            If e.Col = 4 And (e.Row >= 4 And e.Row <= 8 Or e.Row = 25 Or e.Row = 27) Then
                Exit Sub
            End If
            If e.Col = 2 And (e.Row = 8 Or e.Row = 22) Then
                Exit Sub
            End If
            MsgBox("Eine Eingabe ist nur in den gelben Feldern möglich !")
            ' Setting KeyChar to ChrW(0) as well keeps the character out of the cell.
            e.Handled = True
            e.KeyChar = ChrW(0)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try



    End Sub

    Private Sub fg1_gotfocus(sender As Object, e As EventArgs) Handles fg1.GotFocus
        ' While the grid has focus, the form stops previewing keys so they reach the grid editor
        ' first; losing focus turns previewing back on.
        KeyPreview = False

    End Sub

    Private Sub fg1_lostfocus(sender As Object, e As EventArgs) Handles fg1.LostFocus
        KeyPreview = True
    End Sub

    Private Sub fg1_cellleave(sender As Object, e As EventArgs) Handles fg1.LeaveCell
        ' Recalculates fg1 every time the current cell changes, so totals follow each edit.
        rechnen_fg1()

    End Sub

    Private Sub Übernehmen1_Click_1(sender As Object, e As EventArgs) Handles Übernehmen1.Click
        Try
            ' Recalculated first so that the value copied from fg1(28,4) is current.
            rechnen_fg1()
            fg6(4, 4) = fg1(28, 4)
            TabC.SelectedIndex = 0

            rechnen_fg6()

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

End Class
