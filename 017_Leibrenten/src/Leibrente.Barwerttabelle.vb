' Builds a year-by-year present-value table for a life annuity from a grid of scheduled payments.
' Barwerttabelle reads the grid fgQ, whose column 19 ends in the present value at the reference
' date, then moves the valuation date forward one year at a time. For each new date it recomputes
' the survival-weighted payments, discount factors and running totals of the remaining fgQ rows.
' It writes the date, present value, principal reduction, payments and interest share into fgT.
' Results depend on Einbeziehen, check1, Zins and the birth date pickers being set beforehand.
Partial Public Class Leibrente
    Inherits System.Windows.Forms.Form

#Region "Barwerttabelle"

    ''' <summary>
    ''' fgQ is rewritten in place: for every yearly valuation date, columns 6 to 19 are recalculated
    ''' from the current row onward, so afterwards they hold the values for the last date processed.
    ''' </summary>
    Private Sub Barwerttabelle(ByVal fgQ As C1.Win.C1FlexGrid.C1FlexGrid)
        Try
            Dim Ialt As Integer
            Dim sumAbzInt As Double
            Dim sDate As Date
            Dim sDate1 As Date
            sDate = CType(Stichtag.Value, Date)
            ' Ialt is the current output row of fgT; row 1 holds the starting date and each
            ' completed year adds one row.
            Ialt = 1
            sumAbzInt = 0
            fgT.Clear()
            fgT.Rows.Count = fgQ.Rows.Count
            fgT.Cols.Count = 6
            fgT(0, 1) = "Stichtag"
            fgT(0, 2) = "Barwert"
            fgT(0, 3) = "Tilgung"
            fgT(0, 4) = "Rentenzahlungen"
            fgT(0, 5) = "Zinsanteil"
            fgT.Cols(0).Width = 0
            For i = 1 To fgT.Cols.Count - 1
                If i > 1 Then fgT.Cols(i).Format = "###,##.00"
                fgT.Cols(i).Width = 100
            Next i
            fgT.Width = 525
            fgT.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fgT(1, 1) = sDate
            ' Column 19 is a running total, so its last row is the whole present value at the
            ' starting date.
            fgT(1, 2) = fgQ(fgQ.Rows.Count - 1, 19)
            runden(fgT(1, 2), 2)
            If Einbeziehen And Datum1.Value = Stichtag.Value Then fgT(1, 4) = Matrix(1, 2)
            ' sDate1 is the next valuation date, always one year after sDate.
            sDate1 = DateAdd(DateInterval.Year, 1, sDate)
            For z = 1 To fgQ.Rows.Count - 1
                y = z
                ' The remaining schedule is revalued only once a payment row reaches the next
                ' valuation date; earlier rows only feed the yearly payment sum below.
                If CType(fgQ(z, 1), Date) >= sDate1 Then
                    sterbetafelBerechnungen(sDate1, CType(Gebdatum1.Value, Date), CType(fgQ(z, 1), Date), fgQ(z, 6), Al2, lx1, lx2, SuPx, P1)
                    fgQ(z, 6) = Al2
                    fgQ(z, 8) = lx2
                    fgQ(z, 10) = SuPx
                    fgQ(z, 12) = fgQ(z, 10)
                    If check1.Checked Then
                        sterbetafelBerechnungen(sDate1, CType(Gebdatum2.Value, Date), CType(fgQ(z, 1), Date), fgQ(z, 7), Al2, lx1, lx2, SuPx, P2)
                        fgQ(z, 7) = Al2
                        fgQ(z, 9) = lx2
                        fgQ(z, 11) = SuPx
                        ' With two lives, columns 10 and 11 act as probabilities combined into
                        ' four joint states (both, only first, only second, neither) whose weights
                        ' add up to 1.
                        fgQ(z, 12) = fgQ(z, 10) * fgQ(z, 11)
                        fgQ(z, 13) = fgQ(z, 10) * (1 - fgQ(z, 11))
                        fgQ(z, 14) = (1 - fgQ(z, 10)) * fgQ(z, 11)
                        fgQ(z, 15) = (1 - fgQ(z, 10)) * (1 - fgQ(z, 11))
                    Else
                        fgQ(z, 15) = 1 - fgQ(z, 10)
                    End If
                    If check1.Checked Then
                        ' The expected payment weights each state's amount by its probability.
                        fgQ(z, 16) = (fgQ(z, 2) * fgQ(z, 12)) + (fgQ(z, 3) * fgQ(z, 13)) + (fgQ(z, 4) * fgQ(z, 14)) + (fgQ(z, 5) * fgQ(z, 15))
                    Else
                        fgQ(z, 16) = (fgQ(z, 2) * fgQ(z, 10)) + (fgQ(z, 5) * fgQ(z, 15))
                    End If
                    zi = Zins.Value / 100
                    ZinstagePANGV(sDate1, fgQ(z, 1), Tage)
                    fgQ(z, 17) = Tage
                    ' Days are split into whole 360-day years, compounded, plus a remainder at
                    ' simple interest; 400 days at 5% gives Jahre 1, Tage 40, Fak = 1.05 × (1 + 40
                    ' × 0.05 / 360) ≈ 1.05583.
                    Jahre = Fix(Tage / 360)
                    Tage = Tage - (Jahre * 360)
                    Fak = ((1 + zi) ^ Jahre) * (1 + ((Tage * zi) / 360))
                    fgQ(z, 18) = fgQ(z, 16) / Fak
                    ' A payment dated exactly on the valuation date counts only when Einbeziehen
                    ' is set; otherwise the running total starts at 0.
                    If Not Einbeziehen And fgQ(z, 1) = sDate1 Then
                        fgQ(z, 19) = 0
                    Else
                        fgQ(z, 19) = fgQ(z, 18)
                    End If
                    datensatz = z
                    ' Each later row repeats the same steps and adds to column 19, so the last row
                    ' ends with the present value at sDate1.
                    Do Until datensatz = fgQ.Rows.Count - 1
                        datensatz = datensatz + 1
                        sterbetafelBerechnungen(sDate1, CType(Gebdatum1.Value, Date), CType(fgQ(datensatz, 1), Date), fgQ(datensatz, 6), Al2, lx1, lx2, SuPx, P1)
                        fgQ(datensatz, 6) = Al2
                        fgQ(datensatz, 8) = lx2
                        fgQ(datensatz, 10) = SuPx
                        fgQ(datensatz, 12) = fgQ(datensatz, 10)
                        If check1.Checked Then
                            sterbetafelBerechnungen(sDate1, CType(Gebdatum2.Value, Date), CType(fgQ(datensatz, 1), Date), fgQ(datensatz, 7), Al2, lx1, lx2, SuPx, P2)
                            fgQ(datensatz, 7) = Al2
                            fgQ(datensatz, 9) = lx2
                            fgQ(datensatz, 11) = SuPx
                            fgQ(datensatz, 12) = fgQ(datensatz, 10) * fgQ(datensatz, 11)
                            fgQ(datensatz, 13) = fgQ(datensatz, 10) * (1 - fgQ(datensatz, 11))
                            fgQ(datensatz, 14) = (1 - fgQ(datensatz, 10)) * fgQ(datensatz, 11)
                            fgQ(datensatz, 15) = (1 - fgQ(datensatz, 10)) * (1 - fgQ(datensatz, 11))
                        Else
                            fgQ(datensatz, 15) = 1 - fgQ(datensatz, 10)
                        End If
                        If check1.Checked Then
                            fgQ(datensatz, 16) = (fgQ(datensatz, 2) * fgQ(datensatz, 12)) + (fgQ(datensatz, 3) * fgQ(datensatz, 13)) + (fgQ(datensatz, 4) * fgQ(datensatz, 14)) + (fgQ(datensatz, 5) * fgQ(datensatz, 15))
                        Else
                            fgQ(datensatz, 16) = (fgQ(datensatz, 2) * fgQ(datensatz, 10)) + (fgQ(datensatz, 5) * fgQ(datensatz, 15))
                        End If
                        ZinstagePANGV(sDate1, fgQ(datensatz, 1), Tage)
                        fgQ(datensatz, 17) = Tage
                        Jahre = Fix(Tage / 360)
                        Tage = Tage - (Jahre * 360)
                        Fak = ((1 + zi) ^ Jahre) * (1 + ((Tage * zi) / 360))
                        fgQ(datensatz, 18) = fgQ(datensatz, 16) / Fak
                        fgQ(datensatz, 19) = fgQ(datensatz - 1, 19) + fgQ(datensatz, 18)
                    Loop
                    Ialt = Ialt + 1
                    ' Grows fgT when there are more yearly dates than payment rows; the table is
                    ' trimmed at the end.
                    If Ialt >= fgT.Rows.Count Then fgT.Rows.Count = Ialt + 1
                    fgT(Ialt, 1) = sDate1
                    fgT(Ialt, 2) = fgQ(fgQ.Rows.Count - 1, 19)
                    ' Tilgung is the drop in present value since the previous year.
                    If Ialt > 1 Then fgT(Ialt, 3) = fgT(Ialt - 1, 2) - fgT(Ialt, 2)
                    ' Der nächste Zielstichtag wird immer um 1 Jahr erhöht
                    sDate = sDate1
                    sDate1 = DateAdd(DateInterval.Year, 1, sDate)
                    ' If the next year still starts at or before this row's date, z is stepped
                    ' back so the loop revisits this row, which covers years with no payment row
                    ' of their own.
                    If CType(fgQ(z, 1), Date) >= sDate1 Then z = z - 1
                    ' A payment left out of the present value on the valuation date is counted in
                    ' this year's Rentenzahlungen instead.
                    If Not Einbeziehen And CType(fgQ(y, 1), Date) = sDate Then
                        sumAbzInt = sumAbzInt + fgQ(y, 2)
                    End If
                    fgT(Ialt, 4) = sumAbzInt
                    ' Zinsanteil is payments minus Tilgung, e.g. 1,200 minus 900 gives 300.
                    If Ialt > 1 Then fgT(Ialt, 5) = fgT(Ialt, 4) - fgT(Ialt, 3)
                    sumAbzInt = 0
                End If
                If Not Einbeziehen And CType(fgQ(y, 1), Date) = sDate Then ' Fälligkeitstag wurde nach Vorsicht berechnet! Bedeutet: Fälligkeitstag = Stichtag bei der Barwertberechnung
                    sumAbzInt = 0
                ElseIf z = y And CType(fgQ(y, 1), Date) <= sDate1 Then
                    sumAbzInt = sumAbzInt + fgQ(y, 2)
                End If
            Next z
            ' Drops unused rows, since fgT began with as many rows as fgQ.
            fgT.Rows.Count = Ialt + 1
        Catch ex As Exception

        End Try
    End Sub
#End Region

End Class
