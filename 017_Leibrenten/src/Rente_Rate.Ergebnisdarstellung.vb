' Switches the form's result area between five layouts chosen by Combo5, and recomputes an
' effective interest rate when Combo6 changes. Cases 0 to 2 set which columns of fg are visible,
' case 3 copies fgEff into fgEffzins for display, and case 4 fills fgG with a two-column list of
' inputs and totals. The chosen one of fg, fgEffzins and fgG is placed at (9, 40), and each of the
' others is moved to (10000, 10000), outside the visible area. The Combo6 handler refills fgEff
' before calling ergebnisdarstellung, so the copy and the summary show the new rate.
Partial Public Class Rente_Rate
    Inherits System.Windows.Forms.Form

#Region "Ergebnisdarstellung"
    ''' <summary>
    ''' Lays out the view for Combo5.SelectedIndex. Any other index, including -1 when nothing is
    ''' selected, matches no case and leaves the current layout as it is.
    ''' </summary>
    Private Sub ergebnisdarstellung()
        Try
            Select Case Combo5.SelectedIndex
                Case 0
                    ' Every column is hidden first so that only the columns given a width below
                    ' appear. Without this, columns shown by an earlier case would stay visible.
                    For i = 0 To fg.Cols.Count - 1
                        'Spaltenbreiten ausnullen
                        fg.Cols(i).Width = 0
                    Next
                    fg.Location = New Point(9, 40)
                    fgEffzins.Location = New Point(10000, 10000)
                    fgG.Location = New Point(10000, 10000)
                    ' Column 3 gets thousands grouping and two decimals, so 12345.6 shows as
                    ' 12,345.60.
                    fg.Cols(3).Format = "##,##0.00"
                    fg.Cols(1).Width = 70
                    fg.Cols(3).Width = 80
                    fg.Cols(7).Width = 120
                    fg.Cols(20).Width = 80
                    fg.Cols(23).Width = 80
                    fg.Cols(24).Width = 100
                    fg.Width = 555
                    ' Moves the selection back to cell (0, 0).
                    fg.Select(0, 0, 0, 0)
                Case 1
                    For i = 0 To fg.Cols.Count - 1
                        'Spaltenbreiten ausnullen
                        fg.Cols(i).Width = 0
                    Next
                    fg.Location = New Point(9, 40)
                    fgEffzins.Location = New Point(10000, 10000)
                    fgG.Location = New Point(10000, 10000)
                    fg.Cols(3).Format = "##,##0.00"
                    fg.Cols(1).Width = 70
                    fg.Cols(3).Width = 80
                    fg.Cols(7).Width = 80
                    fg.Cols(18).Width = 80
                    fg.Cols(19).Width = 80
                    fg.Cols(20).Width = 80
                    fg.Cols(22).Width = 80
                    fg.Cols(23).Width = 80
                    fg.Cols(24).Width = 100
                    ' This case shows nine columns instead of the six in case 0, so the width is
                    ' 755 instead of 555.
                    fg.Width = 755
                    fg.Select(0, 0, 0, 0)
                Case 2
                    For i = 0 To fg.Cols.Count - 1
                        'Spaltenbreiten ausnullen
                        fg.Cols(i).Width = 0
                    Next
                    fg.Location = New Point(9, 40)
                    fgEffzins.Location = New Point(10000, 10000)
                    fgG.Location = New Point(10000, 10000)
                    fg.Cols(3).Format = "##,##0.00"
                    fg.Cols(1).Width = 70
                    fg.Cols(3).Width = 80
                    fg.Cols(7).Width = 80
                    ' Uses the same columns as case 1 plus column 17, with narrower widths for
                    ' columns 18 and 22.
                    fg.Cols(17).Width = 30
                    fg.Cols(18).Width = 70
                    fg.Cols(19).Width = 80
                    fg.Cols(20).Width = 80
                    fg.Cols(22).Width = 60
                    fg.Cols(23).Width = 80
                    fg.Cols(24).Width = 100
                    fg.Width = 755
                    fg.Select(0, 0, 0, 0)
                Case 3
                    fg.Location = New Point(10000, 10000)
                    fgEffzins.Location = New Point(9, 40)
                    fgG.Location = New Point(10000, 10000)
                    fgEffzins.Height = fg.Height
                    fgEffzins.Width = 622
                    ' fgEffzins is resized to fgEff's row and column counts before the
                    ' cell-by-cell copy, so every index read from fgEff also exists in the target.
                    fgEffzins.Rows.Count = fgEff.Rows.Count
                    fgEffzins.Cols.Count = fgEff.Cols.Count
                    For i = 0 To fgEff.Rows.Count - 1
                        For j = 0 To fgEff.Cols.Count - 1
                            fgEffzins(i, j) = fgEff(i, j)
                        Next
                    Next
                    ' Column 0 of the copy is hidden, and columns 1 to 8 get explicit widths. If
                    ' fgEff has fewer than nine columns, Cols(8) raises an error, which the catch
                    ' reports.
                    fgEffzins.Cols(0).Width = 0
                    fgEffzins.Cols(1).Width = 70
                    fgEffzins.Cols(2).Width = 80
                    fgEffzins.Cols(3).Width = 120
                    fgEffzins.Cols(4).Width = 40
                    fgEffzins.Cols(5).Width = 50
                    fgEffzins.Cols(6).Width = 105
                    fgEffzins.Cols(7).Width = 90
                    fgEffzins.Cols(8).Width = 95
                    fgEffzins.Width = 675
                    fgEffzins.Cols(2).Format = "##,##0.00"
                    fgEffzins.Cols(3).Format = "##,##0.00"
                    ' Column 5 shows three decimals only when Combo6 index 3 is selected. For any
                    ' other index it is rounded to whole numbers.
                    If Combo6.SelectedIndex = 3 Then
                        fgEffzins.Cols(5).Format = "##,##0.000"
                    Else
                        fgEffzins.Cols(5).Format = "##,##0"
                    End If
                    fgEffzins.Cols(6).Format = "##,##0.00000"
                    fgEffzins.Cols(7).Format = "##,##0.00"
                    fgEffzins.Cols(8).Format = "##,##0.00"
                    ' Row 0 is centred, which sets it apart from the data rows.
                    fgEffzins.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    fgEffzins.Select(0, 0, 0, 0)
                Case 4
                    ' Thirty rows are reserved up front so that every row index written below
                    ' exists. At most 21 are used, and the unused rows are removed at the end.
                    fgG.Rows.Count = 30
                    fg.Location = New Point(10000, 10000)
                    fgEffzins.Location = New Point(10000, 10000)
                    fgG.Location = New Point(9, 40)
                    fgG.Item(1, 1) = "Anfangskapital"
                    fgG.Item(1, 2) = Format(Anfvermögen.Value, "##,#0.00")
                    fgG.Item(2, 1) = "Datum (Anfangskapital)"
                    fgG.Item(2, 2) = Anfdatum.Value
                    fgG.Item(3, 1) = "Datum erste Rentenzahlung"
                    fgG.Item(3, 2) = ratdatum1.Value
                    fgG.Item(4, 1) = "Höhe der Rente"
                    fgG.Item(4, 2) = Format(Betrag, "##,#0.00")
                    fgG.Item(5, 1) = "Abstand der Zahlungen"
                    fgG.Item(5, 2) = combo1.Text & " Monate"
                    fgG.Item(6, 1) = "Nominalzins"
                    fgG.Item(6, 2) = Zins.Text & " %"
                    fgG.Item(7, 1) = "Zinsgutschrift"
                    fgG.Item(7, 2) = Combo4.Text
                    fgG.Item(8, 1) = "Verzinsungsmethode"
                    fgG.Item(8, 2) = combo7.Text
                    fgG.Item(9, 1) = "Berechnen bis"
                    fgG.Item(9, 2) = Enddatum.Value
                    ' j holds the last filled row. Rows 1 to 9 are fixed, and any optional rows
                    ' follow from row 10 on.
                    j = 9
                    ' When check2 is checked, three dynamisation rows are added, plus one more row
                    ' for each of check3, check4 and check5 that is checked. When check2 is off,
                    ' those three boxes are ignored.
                    If check2.Checked Then
                        j = j + 1
                        fgG.Item(j, 1) = "Dynamisierung jeweils nach "
                        fgG.Item(j, 2) = Anzahl.Text & " Zahlungen"
                        j = j + 1
                        fgG.Item(j, 1) = "Dynamisierung "
                        fgG.Item(j, 2) = Delta.Text & " %"
                        j = j + 1
                        fgG.Item(j, 1) = "Dynamisierung "
                        fgG.Item(j, 2) = Delta2.Text & " €"
                        If check3.Checked Then
                            j = j + 1
                            fgG.Item(j, 1) = "Anzahl Dynamisierungsstufen "
                            fgG.Item(j, 2) = DynAnz.Value
                        End If
                        If check4.Checked Then
                            j = j + 1
                            fgG.Item(j, 1) = "Maximale Rente "
                            fgG.Item(j, 2) = Maxsparrate.Value
                        End If
                        If check5.Checked Then
                            j = j + 1
                            fgG.Item(j, 1) = "Minimale Rente "
                            fgG.Item(j, 2) = Minsparrate.Value
                        End If
                    End If
                    ' The six result rows always come last, after any optional rows.
                    j = j + 1
                    fgG.Item(j, 1) = "Effektivzins"
                    fgG.Item(j, 2) = effzins.Text
                    j = j + 1
                    fgG.Item(j, 1) = "Berechnungsmethode"
                    fgG.Item(j, 2) = Combo6.Text
                    j = j + 1
                    fgG.Item(j, 1) = "Startkapital"
                    fgG.Item(j, 2) = Format(ANKap.Value, "##,#0.00")
                    j = j + 1
                    fgG.Item(j, 1) = "Rentenzahlungen"
                    fgG.Item(j, 2) = Format(Gesamtzahlungssumme.Value, "##,#0.00")
                    j = j + 1
                    fgG.Item(j, 1) = "Zinsen"
                    fgG.Item(j, 2) = Format(Gesamtzinsen.Value, "##,#0.00")
                    j = j + 1
                    fgG.Item(j, 1) = "Steuern"
                    fgG.Item(j, 2) = Format(Tax.Value, "##,#0.00")
                    j = j + 1
                    fgG.Item(j, 1) = "Restvermögen"
                    fgG.Item(j, 2) = Format(EV.Value, "##,#0.00")
                    ' Only columns 0 to 2 are kept. Column 0 and header row 0 get zero size, which
                    ' leaves a label column and a right-aligned value column.
                    fgG.Cols.Count = 3
                    fgG.Rows(0).Height = 0
                    fgG.Cols(0).Width = 0
                    fgG.Cols(1).Width = 200
                    fgG.Cols(2).Width = 120
                    fgG.Cols(2).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
                    fgG.Height = fg.Height
                    fgG.Width = 345
                    ' Trims the reserved rows to the filled ones. With check2 off, j ends at 15
                    ' and the grid keeps 16 rows; with check2 to check5 all on, j ends at 21 and
                    ' the grid keeps 22.
                    fgG.Rows.Count = j + 1
            End Select
        Catch ex As Exception
            ' Any error shows its message and stops the current case, so the chosen view can be
            ' left only partly laid out.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Each change of Combo5 redraws the result area immediately.
    ''' </summary>
    Private Sub Combo5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo5.SelectedIndexChanged
        ergebnisdarstellung()
    End Sub
#End Region

#Region "Effektivzins"
    Private Sub Combo6_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo6.SelectedIndexChanged
        Try
            ' While ErgBox is hidden, a change in Combo6 has no effect here.
            If ErgBox.Visible = True Then
                ' fgEff is cleared so that nothing from the previous method remains before it is
                ' passed to effzinsglobal.
                fgEff.Clear()
                ' The method index is passed as a Byte. CByte raises an OverflowException for -1
                ' (no selection), and the catch below reports it.
                Barwertmodul1.effzinsglobal(fg, CByte(Combo6.SelectedIndex), fgEff, effektivzins, existiert)
                ' effektivzins is shown with five decimals and a percent sign, so 3.5 becomes
                ' "3.50000 %".
                effzins.Value = Format(effektivzins, "##,##0.00000") & " %"
                ' The effective-interest view copies the table and the summary view shows the rate
                ' and method, so these two views are redrawn when showing.
                If Combo5.SelectedIndex = 3 Or Combo5.SelectedIndex = 4 Then
                    ergebnisdarstellung()
                End If
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
#End Region

End Class
