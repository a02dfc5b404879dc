' Builds a yearly table in fgT of life-annuity present values from the payment schedule in the
' grid passed in. For each anniversary of the Stichtag date, each schedule row from that date on
' gets survival weights from sterbetafelBerechnungen, for one birth date or, with check1 set, for
' two. Each such row then gets an expected payment, a discount factor and a running total in
' column 19. The last row's total becomes that year's Barwert, the drop from the year before its
' Tilgung, and the summed column 2 payments its Rentenzahlungen. The fields carry values out of
' each sterbetafelBerechnungen call and the interest rate between loop steps.
Partial Public Class Prämie_Leibrente
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared As Object, so the grid arithmetic that uses these fields is late bound.
    ''' </summary>
    Dim Fak As Object
    Dim Al2 As Object
    Dim SuPx As Object
    Dim zi As Object
    Private Sub Barwerttabelle(ByVal fgQ As C1.Win.C1FlexGrid.C1FlexGrid)
        Try
            Dim Lfd As Integer
            Dim dt1, dt01 As DateTime
            Dim Tilgung As Double

            dt1 = Stichtag.Value
            Lfd = 1
            Tilgung = 0
            fgT.Clear()
            ' Starts with one table row per schedule row; the table grows when a long gap needs
            ' more yearly rows and is trimmed to the rows used at the end.
            fgT.Rows.Count = fgQ.Rows.Count
            fgT.Cols.Count = 6
            fgT(0, 1) = "Stichtag" : fgT(0, 2) = "Barwert" : fgT(0, 3) = "Tilgung" : fgT(0, 4) = "Rentenzahlungen" : fgT(0, 5) = "Zinsanteil"
            fgT.Cols(0).Width = 0
            For i = 1 To fgT.Cols.Count - 1
                If i > 1 Then
                    fgT.Cols(i).Format = "###,##.00"
                End If
                fgT.Cols(i).Width = 100
            Next
            fgT.Width = 525
            fgT.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            ' The first row takes the total already held in column 19 of fgQ's last row, before
            ' any recalculation below.
            fgT(1, 1) = dt1 : fgT(1, 2) = fgQ(fgQ.Rows.Count - 1, 19)
            runden(fgT(1, 2), 2)
            If Einbeziehen And Datum1.Value = Stichtag.Value Then
                fgT(1, 4) = Matrix(1, 2)
            End If

            dt01 = DateAdd(DateInterval.Year, 1, dt1)
            For z = 1 To fgQ.Rows.Count - 1
                y = z
                ' Only a row dated on or after the next anniversary opens a new yearly valuation;
                ' earlier rows only add their payment to Tilgung further down.
                If CDate(fgQ(z, 1)) >= dt01 Then
                    sterbetafelBerechnungen(dt01, Gebdatum1.Value, fgQ(z, 1), fgQ(z, 6), Al2, lx1, lx2, SuPx, P1)
                    fgQ(z, 6) = Al2
                    fgQ(z, 8) = lx2
                    fgQ(z, 10) = SuPx
                    fgQ(z, 12) = fgQ(z, 10)
                    If check1.Checked Then
                        sterbetafelBerechnungen(dt01, Gebdatum2.Value, fgQ(z, 1), fgQ(z, 7), Al2, lx1, lx2, SuPx, P2)
                        fgQ(z, 7) = Al2
                        fgQ(z, 9) = lx2
                        fgQ(z, 11) = SuPx
                        fgQ(z, 12) = fgQ(z, 10) * fgQ(z, 11)
                        fgQ(z, 13) = fgQ(z, 10) * (1 - fgQ(z, 11))
                        fgQ(z, 14) = (1 - fgQ(z, 10)) * fgQ(z, 11)
                        ' Columns 12 to 15 split the outcome into both alive, only the first
                        ' alive, only the second alive, and neither alive, so the four weights sum
                        ' to 1.
                        fgQ(z, 15) = (1 - fgQ(z, 10)) * (1 - fgQ(z, 11))
                    Else
                        fgQ(z, 15) = (1 - fgQ(z, 10))
                    End If
                    If check1.Checked Then
                        fgQ(z, 16) = fgQ(z, 2) * fgQ(z, 12) + fgQ(z, 3) * fgQ(z, 13) + fgQ(z, 4) * fgQ(z, 14) + fgQ(z, 5) * fgQ(z, 15)
                    Else
                        fgQ(z, 16) = fgQ(z, 2) * fgQ(z, 10) + fgQ(z, 5) * fgQ(z, 15)
                    End If

                    zi = Zins.Value / 100
                    ZinstagePANGV(dt01, fgQ(z, 1), Tage)
                    fgQ(z, 17) = Tage
                    Jahre = Fix(Tage / 360)
                    Tage = Tage - Jahre * 360
                    ' Whole 360-day years compound and the remaining days accrue linearly; with zi
                    ' 0.03 and 400 days, Jahre is 1, 40 days remain, and Fak is 1.03 × 1.00333 ≈
                    ' 1.03343.
                    Fak = (1 + zi) ^ Jahre * (1 + Tage * zi / 360)
                    fgQ(z, 18) = fgQ(z, 16) / Fak
                    ' Without Einbeziehen, a payment falling exactly on the valuation date is left
                    ' out of the running total.
                    If Not Einbeziehen And fgQ(z, 1) = dt01 Then
                        fgQ(z, 19) = 0
                    Else : fgQ(z, 19) = fgQ(z, 18)
                    End If
                    datensatz = z
                    ' Recomputes every later row against the new valuation date, so column 19 of
                    ' the last row ends as the present value at dt01.
                    Do While datensatz <> fgQ.Rows.Count - 1
                        datensatz += 1
                        sterbetafelBerechnungen(dt01, Gebdatum1.Value, fgQ(datensatz, 1), fgQ(datensatz, 6), Al2, lx1, lx2, SuPx, P1)
                        fgQ(datensatz, 6) = Al2
                        fgQ(datensatz, 8) = lx2
                        fgQ(datensatz, 10) = SuPx
                        fgQ(datensatz, 12) = fgQ(datensatz, 10)
                        If check1.Checked Then
                            sterbetafelBerechnungen(dt01, Gebdatum2.Value, fgQ(datensatz, 1), fgQ(datensatz, 7), Al2, lx1, lx2, SuPx, P2)
                            fgQ(datensatz, 7) = Al2
                            fgQ(datensatz, 9) = lx2
                            fgQ(datensatz, 11) = SuPx
                            fgQ(datensatz, 12) = fgQ(datensatz, 10) * fgQ(datensatz, 11)
                            fgQ(datensatz, 13) = fgQ(datensatz, 10) * (1 - fgQ(datensatz, 11))
                            fgQ(datensatz, 14) = (1 - fgQ(datensatz, 10)) * fgQ(datensatz, 11)
                            fgQ(datensatz, 15) = (1 - fgQ(datensatz, 10)) * (1 - fgQ(datensatz, 11))
                        Else
                            fgQ(datensatz, 15) = (1 - fgQ(datensatz, 10))
                        End If
                        If check1.Checked Then
                            fgQ(datensatz, 16) = fgQ(datensatz, 2) * fgQ(datensatz, 12) + fgQ(datensatz, 3) * fgQ(datensatz, 13) + fgQ(datensatz, 4) * fgQ(datensatz, 14) + fgQ(datensatz, 5) * fgQ(datensatz, 15)
                        Else
                            fgQ(datensatz, 16) = fgQ(datensatz, 2) * fgQ(datensatz, 10) + fgQ(datensatz, 5) * fgQ(datensatz, 15)
                        End If
                        ZinstagePANGV(dt01, fgQ(datensatz, 1), Tage)
                        fgQ(datensatz, 17) = Tage
                        Jahre = Fix(Tage / 360)
                        Tage = Tage - Jahre * 360
                        Fak = (1 + zi) ^ Jahre * (1 + Tage * zi / 360)
                        fgQ(datensatz, 18) = fgQ(datensatz, 16) / Fak
                        fgQ(datensatz, 19) = fgQ(datensatz - 1, 19) + fgQ(datensatz, 18)
                    Loop
                    Lfd = Lfd + 1
                    If Lfd >= fgT.Rows.Count Then fgT.Rows.Count = Lfd + 1
                    fgT(Lfd, 1) = dt01
                    fgT(Lfd, 2) = fgQ(fgQ.Rows.Count - 1, 19)
                    If Lfd > 1 Then
                        fgT(Lfd, 3) = fgT(Lfd - 1, 2) - fgT(Lfd, 2)
                    End If

                    dt1 = dt01
                    dt01 = DateAdd(DateInterval.Year, 1, dt1)
                    ' Decrementing z makes Next z revisit the same row, so a row more than a year
                    ' past dt1 yields one yearly table row per anniversary it spans.
                    If CDate(fgQ(z, 1)) >= dt01 Then z -= 1
                    If Einbeziehen = False And CDate(fgQ(y, 1)) = dt1 Then Tilgung = Tilgung + fgQ(y, 2)
                    fgT(Lfd, 4) = Tilgung
                    If Lfd > 1 Then
                        ' Zinsanteil is the part of the year's payments not covered by the fall in
                        ' present value.
                        fgT(Lfd, 5) = fgT(Lfd, 4) - fgT(Lfd, 3)
                    End If
                    Tilgung = 0
                End If
                If Einbeziehen = False And CDate(fgQ(y, 1)) = dt1 Then
                    Tilgung = 0
                Else : If CDate(fgQ(y, 1)) <= dt01 Then Tilgung = Tilgung + fgQ(y, 2)
                End If
            Next z
            fgT.Rows.Count = Lfd + 1
        Catch ex As Exception : End Try
    End Sub
End Class
