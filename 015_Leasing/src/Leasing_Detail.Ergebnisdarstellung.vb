' Shows one of six result views of the leasing calculation, chosen by Combo5, in a single spot on
' the form. The chosen grid is placed at (6,40) and the other four are parked at (10000,10000) so
' that they lie off-screen. Each view then sets its own column widths, number formats and headers.
' Two views copy a prepared grid (fgEff or fgEffnSt) cell by cell into the shared display grid
' fgEffzins, and one view builds a summary from the input controls. When Combo1 changes, the
' effective rate is recomputed into fgEff and the affected views are redrawn.
Partial Public Class Leasing_Detail
    Inherits System.Windows.Forms.Form

    Private Sub ergebnisdarstellung()

        ' Any failure in a view, such as a source grid with fewer than nine columns being indexed
        ' at column 8, ends in a message box instead of escaping the event handler.
        Try
            Select Case Combo5.SelectedIndex
                Case 0
                    ' Every column of fg is set to width 0 first, so only the columns widened
                    ' below show: 1, 3 and 7.
                    For i = 0 To fg.Cols.Count - 1
                        fg.Cols(i).Width = 0
                    Next
                    fg.Location = New Point(6, 40)
                    fgEffzins.Location = New Point(10000, 10000)
                    fgG.Location = New Point(10000, 10000)
                    fgSteu.Location = New Point(10000, 10000)
                    fgnSt.Location = New Point(10000, 10000)

                    fg.Cols(3).Format = "##,##0.00"
                    fg.Cols(1).Width = 70
                    fg.Cols(3).Width = 80
                    fg.Cols(7).Width = 120
                    ' 295 leaves room beside the 70 + 80 + 120 = 270 pixels of visible columns.
                    fg.Width = 295

                    fg(0, 1) = "Datum"
                    fg(0, 3) = "Betrag"
                    fg(0, 7) = "Vorgang"

                    ' Selecting cell (0,0) moves the cursor onto the fixed header cell, so no data
                    ' cell shows as selected.
                    fg.Select(0, 0, 0, 0)

                Case 1
                    fg.Location = New Point(10000, 10000)
                    fgEffzins.Location = New Point(6, 40)
                    fgG.Location = New Point(10000, 10000)
                    fgSteu.Location = New Point(10000, 10000)
                    fgnSt.Location = New Point(10000, 10000)

                    ' fgEffzins takes its height from fg, which keeps all views the same height
                    ' even while fg is parked off-screen.
                    fgEffzins.Height = fg.Height
                    fgEffzins.Width = 622

                    ' Rows and columns are sized to match fgEff before the copy, so every index
                    ' used in the loop exists in fgEffzins.
                    fgEffzins.Rows.Count = fgEff.Rows.Count
                    fgEffzins.Cols.Count = fgEff.Cols.Count

                    For i = 0 To fgEff.Rows.Count - 1
                        For j = 0 To fgEff.Cols.Count - 1
                            fgEffzins(i, j) = fgEff(i, j)
                        Next
                    Next

                    ' From here on the code expects at least nine columns (0 to 8). Fewer throw,
                    ' and the Catch reports it.
                    fgEffzins.Cols(0).Width = 0
                    fgEffzins.Cols(1).Width = 70
                    fgEffzins.Cols(2).Width = 80
                    fgEffzins.Cols(3).Width = 120
                    fgEffzins.Cols(6).Width = 105
                    fgEffzins.Cols(7).Width = 90
                    fgEffzins.Cols(8).Width = 95
                    fgEffzins.Width = 675

                    fgEffzins.Cols(2).Format = "##,##0.00"
                    fgEffzins.Cols(3).Format = "##,##0.00"
                    ' Combo1 index 3 shows column 5 with three decimals. Every other index rounds
                    ' it to a whole number.
                    If Combo1.SelectedIndex = 3 Then
                        fgEffzins.Cols(5).Format = "##,##0.000"
                    Else
                        fgEffzins.Cols(5).Format = "##,##0"
                    End If
                    ' Only Combo1 index 0 shows column 4 (40 px) and narrows column 5 to 50.
                    ' Otherwise column 4 is hidden and column 5 gets 90.
                    If Combo1.SelectedIndex = 0 Then
                        fgEffzins.Cols(4).Width = 40
                        fgEffzins.Cols(5).Width = 50
                    Else
                        fgEffzins.Cols(4).Width = 0
                        fgEffzins.Cols(5).Width = 90
                    End If
                    ' Column 6 shows five decimals, the same precision used for the effective rate
                    ' text in combo1_SelectedIndexChanged.
                    fgEffzins.Cols(6).Format = "##,##0.00000"
                    fgEffzins.Cols(7).Format = "##,##0.00"
                    fgEffzins.Cols(8).Format = "##,##0.00"

                    ' Only the header row is centred. The data rows keep their column alignment.
                    fgEffzins.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

                    fgEffzins.Select(0, 0, 0, 0)

                Case 2
                    ' fgG is cleared and given 30 rows, more than the highest row index used below
                    ' (19), before its cells are filled. The row count is cut to fit at the end.
                    fgG.Clear()
                    fgG.Rows.Count = 30
                    fg.Location = New Point(10000, 10000)
                    fgEffzins.Location = New Point(10000, 10000)
                    fgG.Location = New Point(6, 40)
                    fgSteu.Location = New Point(10000, 10000)
                    fgnSt.Location = New Point(10000, 10000)
                    ' Rows 1 to 10 echo the inputs. Row 11 is left empty as a gap before the
                    ' totals.
                    fgG(1, 1) = "Anschaffungswert"
                    fgG(1, 2) = Format(AK.Value, "##,##.00")
                    fgG(2, 1) = "Anschaffungsdatum"
                    fgG(2, 2) = AK_Datum.Value
                    fgG(3, 1) = "Sonderzahlung"
                    fgG(3, 2) = Format(Sz.Value, "##,##.00")
                    fgG(4, 1) = "Datum der Sonderzahlung"
                    fgG(4, 2) = Sz_Datum.Value
                    fgG(5, 1) = "laufende Leasingrate"
                    fgG(5, 2) = Format(Leasingrate.Value, "##,##.00")
                    fgG(6, 1) = "1. Leasingratenzahlung"
                    fgG(6, 2) = Leasing_Datum.Value
                    fgG(7, 1) = "Zahlungsweise (Monate)"
                    fgG(7, 2) = combo2.Text
                    fgG(8, 1) = "Anzahl Leasingraten"
                    fgG(8, 2) = Ratenzahl.Value
                    fgG(9, 1) = "Vereinbarter Restwert"
                    fgG(9, 2) = Format(restwert.Value, "##,##.00")
                    fgG(10, 1) = "Datum der Restwertzahlung"
                    fgG(10, 2) = RW_Datum.Value

                    fgG(12, 1) = "Leasingraten"
                    fgG(12, 2) = Format(Leasingraten.Value, "##,##.00")
                    fgG(13, 1) = "+ Sonderzahlung"
                    fgG(13, 2) = Format(Sonderzahlung.Value, "##,##.00")
                    fgG(14, 1) = "+ Restwert"
                    fgG(14, 2) = Format(RW.Value, "##,##.00")
                    ' j tracks the last filled row because the tax rows are optional. With Check2
                    ' unchecked: totals at 15, the pre-tax rate at 17, and Rows.Count becomes 18.
                    ' With Check2 checked: tax saving at 15, totals at 16, pre-tax rate at 18,
                    ' after-tax rate at 19, and Rows.Count becomes 20.
                    j = 14
                    If Check2.Checked Then
                        j += 1
                        fgG(j, 1) = "./. Steuerersparnis"
                        fgG(j, 2) = Steuerersparnis.Value
                    End If
                    j += 1
                    fgG(j, 1) = "= Gesamtzahlungen"
                    fgG(j, 2) = Format(GesZnSt.Value, "##,##.00")
                    ' Stepping by 2 leaves one empty row between the totals and the rate lines.
                    j += 2
                    ' The label appends Combo1's text, so the rate is described by the same choice
                    ' that drove its calculation.
                    fgG(j, 1) = "Effektivzins vor Steuern /" & Combo1.Text
                    fgG(j, 2) = effzins.Value
                    If Check2.Checked Then
                        j += 1
                        fgG(j, 1) = "Effektivzins nach Steuern /" & Combo1.Text
                        fgG(j, 2) = EZinSt.Value
                    End If


                    ' Only the label column 1 and the value column 2 are used, and column 0 is
                    ' hidden with width 0.
                    fgG.Cols.Count = 3
                    ' Row 0 is the header. Height 0 hides it, so the list starts with the purchase
                    ' value.
                    fgG.Rows(0).Height = 0


                    fgG.Cols(0).Width = 0
                    fgG.Cols(1).Width = 200
                    fgG.Cols(2).Width = 120
                    fgG.Cols(2).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
                    fgG.Height = fg.Height
                    fgG.Width = 345

                    ' Trimming to j + 1 drops the unused rows that were reserved by the 30-row
                    ' setup.
                    fgG.Rows.Count = j + 1
                Case 3
                    fgSteu.Location = New Point(6, 40)
                    fg.Location = New Point(10000, 10000)
                    fgEffzins.Location = New Point(10000, 10000)
                    fgG.Location = New Point(10000, 10000)
                    fgnSt.Location = New Point(10000, 10000)
                    fgSteu.Height = fg.Height
                    ' Formats start at column 2. Columns 0 and 1 keep their own display.
                    For i = 2 To fgSteu.Cols.Count - 1
                        fgSteu.Cols(i).Format = "##,##0.00"
                    Next

                    fgSteu.Cols(0).Width = 0
                    fgSteu.Cols(1).Width = 50
                    fgSteu.Cols(2).Width = 70
                    fgSteu.Cols(3).Width = 70
                    fgSteu.Cols(4).Width = 70
                    fgSteu.Cols(5).Width = 70
                    fgSteu.Cols(6).Width = 70
                    fgSteu.Cols(7).Width = 70
                    fgSteu.Cols(8).Width = 70
                    fgSteu.Cols(9).Width = 70
                    fgSteu.Cols(10).Width = 70
                    fgSteu.Cols(11).Width = 70
                    fgSteu.Cols(12).Width = 100
                    ' 875 fits column 1 (50), ten columns of 70 and column 12 (100), which add up
                    ' to 850.
                    fgSteu.Width = 875


                    ' rb1 hides columns 10 and 11, so 875 − 140 = 735. rb3 or rb4 hides columns 5
                    ' to 8, so 875 − 280 = 595. Any other state keeps all columns.
                    If rb1.Checked Then
                        fgSteu.Cols(10).Width = 0
                        fgSteu.Cols(11).Width = 0
                        fgSteu.Width = 735
                    ElseIf rb3.Checked Or rb4.Checked Then
                        fgSteu.Cols(5).Width = 0
                        fgSteu.Cols(6).Width = 0
                        fgSteu.Cols(7).Width = 0
                        fgSteu.Cols(8).Width = 0
                        fgSteu.Width = 595
                    End If

                    fgSteu.Select(0, 0, 0, 0)

                Case 4
                    ' This view repeats the layout of view 0 on fgnSt: every column is zeroed,
                    ' then columns 1, 3 and 7 are widened and titled.
                    For i = 0 To fgnSt.Cols.Count - 1
                        fgnSt.Cols(i).Width = 0
                    Next
                    fg.Location = New Point(10000, 10000)
                    fgEffzins.Location = New Point(10000, 10000)
                    fgG.Location = New Point(10000, 10000)
                    fgSteu.Location = New Point(10000, 10000)
                    fgnSt.Location = New Point(6, 40)

                    fgnSt.Cols(3).Format = "##,##0.00"
                    fgnSt.Cols(1).Width = 70
                    fgnSt.Cols(3).Width = 80
                    fgnSt.Cols(7).Width = 120
                    fgnSt.Width = 295

                    fgnSt(0, 1) = "Datum"
                    fgnSt(0, 3) = "Betrag"
                    fgnSt(0, 7) = "Vorgang"

                    fgnSt.Select(0, 0, 0, 0)
                ' Same layout as view 1, but the source is fgEffnSt instead of fgEff. fgEffzins is
                ' overwritten, so only one of the two shows at a time.
                Case 5
                    fg.Location = New Point(10000, 10000)
                    fgEffzins.Location = New Point(6, 40)
                    fgG.Location = New Point(10000, 10000)
                    fgSteu.Location = New Point(10000, 10000)
                    fgnSt.Location = New Point(10000, 10000)

                    fgEffzins.Height = fg.Height
                    fgEffzins.Width = 622

                    ' The size is set from fgEffnSt first so that the copy loop stays inside
                    ' fgEffzins.
                    fgEffzins.Rows.Count = fgEffnSt.Rows.Count
                    fgEffzins.Cols.Count = fgEffnSt.Cols.Count

                    For i = 0 To fgEffnSt.Rows.Count - 1
                        For j = 0 To fgEffnSt.Cols.Count - 1
                            fgEffzins(i, j) = fgEffnSt(i, j)
                        Next
                    Next

                    fgEffzins.Cols(0).Width = 0
                    fgEffzins.Cols(1).Width = 70
                    fgEffzins.Cols(2).Width = 80
                    fgEffzins.Cols(3).Width = 120
                    fgEffzins.Cols(6).Width = 105
                    fgEffzins.Cols(7).Width = 90
                    fgEffzins.Cols(8).Width = 95
                    fgEffzins.Width = 675

                    fgEffzins.Cols(2).Format = "##,##0.00"
                    fgEffzins.Cols(3).Format = "##,##0.00"
                    ' These Combo1 rules match view 1, so both rate tables look alike for the same
                    ' choice.
                    If Combo1.SelectedIndex = 3 Then
                        fgEffzins.Cols(5).Format = "##,##0.000"
                    Else
                        fgEffzins.Cols(5).Format = "##,##0"
                    End If
                    If Combo1.SelectedIndex = 0 Then
                        fgEffzins.Cols(4).Width = 40
                        fgEffzins.Cols(5).Width = 50
                    Else
                        fgEffzins.Cols(4).Width = 0
                        fgEffzins.Cols(5).Width = 90
                    End If

                    fgEffzins.Cols(6).Format = "##,##0.00000"
                    fgEffzins.Cols(7).Format = "##,##0.00"
                    fgEffzins.Cols(8).Format = "##,##0.00"
                    fgEffzins.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    fgEffzins.Select(0, 0, 0, 0)

            End Select
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each change of the view choice rebuilds that view from the current grid and control
    ''' contents.
    ''' </summary>
    Private Sub Combo5_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo5.SelectedIndexChanged
        ergebnisdarstellung()
    End Sub

    Private Sub combo1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo1.SelectedIndexChanged
        Try
            ' The rate is only recomputed while the result box is visible. Otherwise a Combo1
            ' change has no effect here.
            If ErgBox.Visible Then
                ' fgEff is cleared so that the recalculation starts from an empty grid, and view 1
                ' then copies this new table.
                fgEff.Clear()
                ' The selected Combo1 index is passed as a Byte. Afterwards effektivzins is read
                ' for the result field.
                Barwertmodul1.effzinsglobal(fg, CByte(Combo1.SelectedIndex), fgEff, effektivzins, Module1.existiert)
                ' The rate is shown with five decimals plus " %". For example, 4.5 gives 4.50000
                ' %, with the current culture's separators.
                effzins.Value = Format(effektivzins, "##,##0.00000") & " %"

                ' Views 1, 2 and 3 are redrawn here; view 1 copies the new fgEff. View 5 copies
                ' fgEffnSt, which only Berechnen recalculates, so it keeps its content.
                If Combo5.SelectedIndex >= 1 AndAlso Combo5.SelectedIndex <= 3 Then
                    ergebnisdarstellung()
                End If
            End If

        Catch ex As Exception
            ' A failed recalculation shows the message and leaves the currently displayed view as
            ' it was.
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

End Class
