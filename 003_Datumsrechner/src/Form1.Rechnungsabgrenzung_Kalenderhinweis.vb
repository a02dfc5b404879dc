' Spreads an amount over yearly or monthly periods in proportion to each period's interest days,
' and shows calendar hints when the mouse hovers over a day in a calendar grid. Button9_Click
' builds the period end dates in fgT, fills the day counts and shares, and then copies the inputs
' and the schedule into the output grid fga. combo18 picks the rounding mode and enables combo19,
' which picks the rounding size. The hover handler turns the hovered cell into a date, highlights
' matching rows in fgE and Ffg and gathers their texts into a tooltip.
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports C1.C1Pdf
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.TextBox

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click

        Dim datletzter As Date
        Dim aa_anz As Byte
        Dim j As Integer
        Dim kb_wert, alt_kb_wert As Double
        Dim gesamt As Integer
        gesamt = 0
        alt_kb_wert = 0
        kb_wert = BetragB.Value
        If combo17.SelectedIndex = 0 Then aa_anz = 12
        If combo17.SelectedIndex = 1 Then aa_anz = 1
        fgT.Rows.Count = 100
        ' The start value is the first period end (31 December of the start year, or the last day
        ' of the start month). Day 0 of the next month is the last day of this month.
        If combo17.SelectedIndex = 0 Then
            datletzter = DateSerial(Year(Von_dat.Value), 12, 31)
        ElseIf combo17.SelectedIndex = 1 Then
            datletzter = DateSerial(Year(Von_dat.Value), Month(Von_dat.Value) + 1, 0)
        End If

        ' Stepping back one period lets the first pass of the loop land on the first period end.
        ' Monthly example: 31 March minus one month gives 28 or 29 February. Adding one month
        ' again gives 28 or 29 March, which the month-end step below turns back into 31 March.
        datletzter = DateAdd(DateInterval.Month, -aa_anz, datletzter)
        fgT(1, 1) = Von_dat.Value
        j = 1
        Do
            j = j + 1
            ' Rows are added in blocks of 100 so that row j always exists.
            If j >= fgT.Rows.Count Then
                fgT.Rows.Count = fgT.Rows.Count + 100
            End If
            datletzter = DateAdd(DateInterval.Month, aa_anz, datletzter)
            If combo17.SelectedIndex = 1 Then
                datletzter = DateSerial(Year(datletzter), Month(datletzter) + 1, 0)
            End If

            ' The first period end on or after Bis_dat is replaced by Bis_dat itself, which closes
            ' the last period.
            If datletzter >= Bis_dat.Value Then
                fgT(j, 1) = Bis_dat.Value
                Exit Do
            Else
                fgT(j, 1) = CDate(datletzter)
            End If
        Loop
        ' Cuts the grid down to the header row plus rows 1..j. Row 1 holds only the start date.
        fgT.Rows.Count = j + 1
        'Zinstage nach PANGV berechnen
        For j = 2 To fgT.Rows.Count - 1
            Call ZinstagePANGV(fgT(j - 1, 1), fgT(j, 1), fgT(j, 2))
            ' gesamt is the total of column 2 over all periods. It is the divisor for each
            ' period's share.
            gesamt = gesamt + fgT(j, 2)
        Next

        'Tilgung berechnen
        For j = 2 To fgT.Rows.Count - 1

            ' Each share is the amount times the period's days divided by all days. For example,
            ' 1200 × 30 / 360 = 100.
            fgT(j, 3) = (BetragB.Value * fgT(j, 2)) / gesamt
            ' Mode 1 rounds the share. combo19 index k scales the value down by 10^k, rounds it to
            ' whole units and scales it back. With k = 2, 1234.56 becomes 12.3456, then 12, then
            ' 1200.
            If combo18.SelectedIndex = 1 Then
                Select Case combo19.SelectedIndex
                    Case 0
                        sub_Kalenderoperationen.runden(fgT(j, 3), 0)
                    Case 1
                        fgT(j, 3) = fgT(j, 3) / 10
                        sub_Kalenderoperationen.runden(fgT(j, 3), 0)
                        fgT(j, 3) = fgT(j, 3) * 10
                    Case 2
                        fgT(j, 3) = fgT(j, 3) / 100
                        sub_Kalenderoperationen.runden(fgT(j, 3), 0)
                        fgT(j, 3) = fgT(j, 3) * 100
                    Case 3
                        fgT(j, 3) = fgT(j, 3) / 1000
                        sub_Kalenderoperationen.runden(fgT(j, 3), 0)
                        fgT(j, 3) = fgT(j, 3) * 1000
                    Case 4
                        fgT(j, 3) = fgT(j, 3) / 10000
                        sub_Kalenderoperationen.runden(fgT(j, 3), 0)
                        fgT(j, 3) = fgT(j, 3) * 10000
                    Case 5
                        fgT(j, 3) = fgT(j, 3) / 100000
                        sub_Kalenderoperationen.runden(fgT(j, 3), 0)
                        fgT(j, 3) = fgT(j, 3) * 100000
                End Select
            Else
                ' With no share rounding, the share keeps two decimals.
                sub_Kalenderoperationen.runden(fgT(j, 3), 2)
            End If
            ' kb_wert carries the running balance; when the balance is rounded it is reset to the
            ' rounded value.
            kb_wert = kb_wert - fgT(j, 3)
            fgT(j, 4) = kb_wert 'Kapital negativ
            ' Mode 2 rounds the balance instead of the share. It uses the same 10^k scaling.
            If combo18.SelectedIndex = 2 Then
                Select Case combo19.SelectedIndex
                    Case 0
                        sub_Kalenderoperationen.runden(fgT(j, 4), 0)
                    Case 1
                        fgT(j, 4) = fgT(j, 4) / 10
                        sub_Kalenderoperationen.runden(fgT(j, 4), 0)
                        fgT(j, 4) = fgT(j, 4) * 10
                    Case 2
                        fgT(j, 4) = fgT(j, 4) / 100
                        sub_Kalenderoperationen.runden(fgT(j, 4), 0)
                        fgT(j, 4) = fgT(j, 4) * 100
                    Case 3
                        fgT(j, 4) = fgT(j, 4) / 1000
                        sub_Kalenderoperationen.runden(fgT(j, 4), 0)
                        fgT(j, 4) = fgT(j, 4) * 1000
                    Case 4
                        fgT(j, 4) = fgT(j, 4) / 10000
                        sub_Kalenderoperationen.runden(fgT(j, 4), 0)
                        fgT(j, 4) = fgT(j, 4) * 10000
                    Case 5
                        fgT(j, 4) = fgT(j, 4) / 100000
                        sub_Kalenderoperationen.runden(fgT(j, 4), 0)
                        fgT(j, 4) = fgT(j, 4) * 100000
                End Select
                ' The rounding difference moves into the share, so that share plus new balance
                ' still equals the old balance. For example, 333.33 + 666.67 − 670 = 330.
                fgT(j, 3) = fgT(j, 3) + kb_wert - fgT(j, 4)
                kb_wert = fgT(j, 4)
            Else
                fgT(j, 4) = kb_wert
                sub_Kalenderoperationen.runden(fgT(j, 4), 2)
            End If
        Next 'j


        ' Whatever rounding leaves behind is added to the last share. The shares then add up to
        ' BetragB, and the final balance is set to 0.
        fgT(fgT.Rows.Count - 1, 3) = fgT(fgT.Rows.Count - 1, 3) + kb_wert
        sub_Kalenderoperationen.runden(fgT(fgT.Rows.Count - 1, 3), 2)
        fgT(fgT.Rows.Count - 1, 4) = 0

        Tabellenname = combo12.Text
        ' fga gets a hidden row 0 and column 0. The input labels and values go in rows 2–6, the
        ' headings in row 9 and the schedule from row 10 on, which is why there are 10 extra rows.
        fga.Clear()
        fga.Rows.Count = fgT.Rows.Count + 10
        fga.Cols.Count = 5
        fga.Rows(0).Height = 0
        fga.Cols(0).Width = 0
        fga.Cols(1).Width = 120
        fga.Cols(2).Width = 80
        fga.Cols(3).Width = 120
        fga.Cols(4).Width = 120
        fga.Cols(2).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
        fga(2, 1) = Label87.Text
        fga(2, 2) = Von_dat.Text
        fga(3, 1) = Label86.Text
        fga(3, 2) = Bis_dat.Text
        fga(4, 1) = Label88.Text
        fga(4, 2) = BetragB.Text
        fga(5, 1) = Label89.Text
        fga(5, 2) = combo17.Text
        fga(6, 1) = Label90.Text
        fga(6, 2) = combo18.Text
        If combo18.SelectedIndex <> 0 Then
            ' The rounding size is shown only when a rounding mode other than 0 is chosen.
            fga(6, 3) = "auf (" & combo19.Text & " )"
        End If

        fga(9, 1) = fgT(0, 1)
        fga(9, 2) = fgT(0, 2) 'nur der erste zeile
        fga(9, 3) = fgT(0, 3)
        fga(9, 4) = fgT(0, 4)

        For j = 1 To fgT.Rows.Count - 1
            fga(9 + j, 1) = fgT(j, 1)
            fga(9 + j, 2) = fgT(j, 2)
            ' Amounts are written as formatted text with group separators and two decimals.
            fga(9 + j, 3) = Format(fgT(j, 3), "###,##.00")
            fga(9 + j, 4) = Format(fgT(j, 4), "###,##.00")
        Next j
    End Sub


    Private Sub combo18_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo18.SelectedIndexChanged
        ' combo19 matters only when combo18 selects rounding, so it is disabled for index 0.
        If combo18.SelectedIndex = 0 Then
            combo19.Enabled = False
        Else
            combo19.Enabled = True
        End If
    End Sub

    Private Sub grid_MouseMove(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grid.MouseHoverCell
        Try
            Dim dat As Date
            Dim datum As String
            Dim tipp As String
            Dim s As String = grid(grid.MouseRow, grid.MouseCol)
            ' The date is built as day.month.year: the cell text gives the day, the hovered row
            ' gives the month and grid(0,0) gives the year. For example, cell "14" in row 3 gives
            ' "14.3." followed by the year.
            datum = s & "." & grid.MouseRow & "." & CStr(grid.Item(0, 0))
            If IsDate(datum) And Len(s) > 0 Then
                dat = CDate(datum)
                datum = dat
            Else : datum = ""
            End If
            Dim erste, letzte As Int16 'letzte, erste markierte Zeile F1 oder F2
            erste = 0
            letzte = 0
            'weiß aufs blatt und gelb in die 3 spalten schreiben
            rng = fgE.GetCellRange(0, 1, fgE.Rows.Count - 1, fgE.Cols.Count - 1)
            rng.Style = grid.Styles("white")
            ' Both list grids are scanned from the bottom up. Rows whose column-2 date equals the
            ' hovered date add their column-1 text to the tooltip and scroll the grid to that row.
            For i = fgE.Rows.Count - 1 To 1 Step -1
                If dat = CDate(fgE(i, 2)) Then
                    tipp = tipp + vbCr + fgE(i, 1)
                    fgE.TopRow = i
                    ' Because the scan runs upward, erste is the lowest match and letzte ends as
                    ' the highest match.
                    If letzte = 0 Then erste = i
                    letzte = i
                End If
            Next
            If erste <> 0 Then
                ' The yellow block covers columns 1–3 from the highest match to the lowest. Any
                ' rows in between that do not match are included as well.
                rng = fgE.GetCellRange(letzte, 1, erste, 3)
                rng.Style = grid.Styles("yellow")
            End If
            erste = 0
            letzte = 0
            rng = Ffg.GetCellRange(0, 1, Ffg.Rows.Count - 1, Ffg.Cols.Count - 1)
            rng.Style = grid.Styles("white")
            For i = Ffg.Rows.Count - 1 To 1 Step -1
                If dat = CDate(Ffg(i, 2)) Then
                    tipp = tipp + vbCr + Ffg(i, 1)
                    Ffg.TopRow = i
                    If letzte = 0 Then erste = i
                    letzte = i
                End If
            Next
            If erste <> 0 Then
                rng = Ffg.GetCellRange(letzte, 1, erste, 3)
                rng.Style = grid.Styles("yellow")
            End If
            ' Each collected text starts with vbCr. If no row matched, tipp stays unset.
            ToolTip1.SetToolTip(grid, tipp)
        Catch
        End Try
    End Sub
End Class
