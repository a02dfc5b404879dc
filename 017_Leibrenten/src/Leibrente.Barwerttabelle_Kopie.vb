Imports C1.Win.C1Input
Imports C1.Win.C1FlexGrid

Partial Public Class Leibrente
    Inherits System.Windows.Forms.Form

#Region " Vom Windows Form Designer generierter Code "

#End Region


    Private Sub Barwerttabelle_Kopie(ByVal fgQ As C1FlexGrid)
        ' Any exception ends the build with a message and leaves fgT filled only up to the
        ' failing row.
        Try
            Dim datum As Date = Stichtag.Value
            Dim zeileT As Integer = 1
            Dim summe As Double = 0

            fgT.Clear()
            fgT.Rows.Count = fgQ.Rows.Count
            fgT.Cols.Count = 6  'mit Stichtag
            fgT(0, 1) = "Stichtag"
            fgT(0, 2) = "Barwert"
            fgT(0, 3) = "Tilgung" 'rotierende Renten
            fgT(0, 4) = "Rentenzahlungen"
            fgT(0, 5) = "Zinsanteil"

            ' Column 0 is hidden; the five headed columns start at 1.
            fgT.Cols(0).Width = 0

            For i = 1 To fgT.Cols.Count - 1
                ' Only the amount columns 2 to 5 get the number format; column 1 holds dates.
                If i > 1 Then fgT.Cols(i).Format = "###,##.00"
                fgT.Cols(i).Width = 100
            Next


            fgT.Width = 525
            fgT.Rows(0).TextAlign = TextAlignEnum.CenterCenter

            fgT(1, 1) = datum
            ' This is read before any recalculation, so the first row shows the running sum left
            ' in fgQ's last row on entry.
            fgT(1, 2) = fgQ(fgQ.Rows.Count - 1, 19)
            runden(fgT(1, 2), 2)

            Dim stichtagPlusJahr As Date = DateAdd(DateInterval.Year, 1, datum)  'ein Jahr nach dem Stichtag

            For z = 1 To fgQ.Rows.Count - 1
                y = z
                ' Rows dated before the next anniversary start no table row; they only add their
                ' column 2 amount to summe.
                If CDate(fgQ(z, 1)) >= stichtagPlusJahr Then 'z.B. jährliche Zahlung
                    sterbetafelBerechnungen(stichtagPlusJahr, Gebdatum1.Value, fgQ(z, 1), fgQ(z, 6), Al2, lx1, lx2, SuPx, P1)
                    fgQ(z, 6) = Al2
                    fgQ(z, 8) = lx2
                    fgQ(z, 10) = SuPx

                    'Das durchlaufende Leben (Rente erste Person)
                    fgQ(z, 12) = fgQ(z, 10)
                    If check1.Checked Then
                        sterbetafelBerechnungen(stichtagPlusJahr, Gebdatum2.Value, fgQ(z, 1), fgQ(z, 7), Al2, lx1, lx2, SuPx, P2)
                        fgQ(z, 7) = Al2
                        fgQ(z, 9) = lx2
                        fgQ(z, 11) = SuPx
                        'Toder nach betreffender Periode
                        fgQ(z, 12) = fgQ(z, 10) * fgQ(z, 11)
                        'Person 2 lebt und Person 1 verstorben
                        fgQ(z, 13) = fgQ(z, 10) * (1 - fgQ(z, 11))
                        'Toder nach Person 1 u. Person 2 lebt noch
                        fgQ(z, 14) = (1 - fgQ(z, 10)) * fgQ(z, 11)
                        'Toder nach beiden
                        fgQ(z, 15) = (1 - fgQ(z, 10)) * (1 - fgQ(z, 11))
                    Else    'end if check1.checked
                        fgQ(z, 15) = 1 - fgQ(z, 10)
                    End If
                    ' Barwert
                    If check1.Checked = True Then
                        ' Column 2 is weighted by col10·col11, column 3 by col10·(1−col11), column
                        ' 4 by (1−col10)·col11 and column 5 by both complements. The four weights
                        ' always sum to 1.
                        fgQ(z, 16) = fgQ(z, 2) * fgQ(z, 12) + fgQ(z, 3) * fgQ(z, 13) + fgQ(z, 4) * fgQ(z, 14) + fgQ(z, 5) * fgQ(z, 15)
                    Else
                        ' With one life only columns 2 and 5 count, weighted col10 and 1−col10.
                        ' Columns 13 and 14 are not written here.
                        fgQ(z, 16) = fgQ(z, 2) * fgQ(z, 10) + fgQ(z, 5) * fgQ(z, 15)
                    End If


                    'Prämie - wann PM und wie oft

                    zi = Zins.Value / 100 '(Zinsen sind immer auf den Stichtag zu beziehen)
                    ZinstagePANGV(stichtagPlusJahr, fgQ(z, 1), Tage)
                    fgQ(z, 17) = Tage ' zu Testzwecken
                    ' The 360-day years are compounded and the remainder is simple interest. For
                    ' example, 400 days at 5% gives 1.05 × (1 + 40·0.05/360) ≈ 1.05583.
                    Jahre = Fix(Tage / 360) 'vollständige Jahre
                    Tage = Tage - Jahre * 360 'Restlaufzeit in Tagen  (360 Tage x Anzahl Jahre)

                    Fak = (1 + zi) ^ (Jahre) * (1 + Tage * zi / 360) 'Jahresprinzip
                    fgQ(z, 18) = fgQ(z, 16) / Fak '(Barwert auf tt.mm.jjjj offene Frist Diskont)
                    ' Column 19 seeds the running sum that the loop below carries on.
                    fgQ(z, 19) = fgQ(z, 18)

                    '**********************
                    'z Laufindex
                    'y Laufindex für fgQ
                    datensatz = z
                    ' Every later row is recomputed against the same anniversary, so the last
                    ' row's column 19 is the total present value at that date.
                    Do Until datensatz = fgQ.Rows.Count - 1
                        datensatz = datensatz + 1

                        sterbetafelBerechnungen(stichtagPlusJahr, Gebdatum1.Value, fgQ(datensatz, 1), fgQ(datensatz, 6), Al2, lx1, lx2, SuPx, P1)
                        fgQ(datensatz, 6) = Al2
                        fgQ(datensatz, 8) = lx2
                        fgQ(datensatz, 10) = SuPx

                        'Das durchlaufende Leben (Rente erste Person)
                        fgQ(datensatz, 12) = fgQ(datensatz, 10)
                        If check1.Checked Then
                            sterbetafelBerechnungen(stichtagPlusJahr, Gebdatum2.Value, fgQ(datensatz, 1), fgQ(datensatz, 7), Al2, lx1, lx2, SuPx, P2)
                            fgQ(datensatz, 7) = Al2
                            fgQ(datensatz, 9) = lx2
                            fgQ(datensatz, 11) = SuPx
                            'Toder nach betreffender Periode
                            fgQ(datensatz, 12) = fgQ(datensatz, 10) * fgQ(datensatz, 11)
                            'Person 2 lebt und Person 1 verstorben
                            fgQ(datensatz, 13) = fgQ(datensatz, 10) * (1 - fgQ(datensatz, 11))
                            'Toder nach Person 1 u. Person 2 lebt noch
                            fgQ(datensatz, 14) = (1 - fgQ(datensatz, 10)) * fgQ(datensatz, 11)
                            'Toder nach beiden
                            fgQ(datensatz, 15) = (1 - fgQ(datensatz, 10)) * (1 - fgQ(datensatz, 11))
                        Else    'end if check1.checked
                            fgQ(datensatz, 15) = 1 - fgQ(datensatz, 10)
                        End If
                        ' Barwert
                        If check1.Checked = True Then
                            fgQ(datensatz, 16) = fgQ(datensatz, 2) * fgQ(datensatz, 12) + fgQ(datensatz, 3) * _
                                     fgQ(datensatz, 13) + fgQ(datensatz, 4) * fgQ(datensatz, 14) + fgQ(datensatz, 5) * fgQ(datensatz, 15)
                        Else
                            fgQ(datensatz, 16) = fgQ(datensatz, 2) * fgQ(datensatz, 10) + fgQ(datensatz, 5) * fgQ(datensatz, 15)
                        End If


                        'Prämie - wann PM und wie oft

                        ZinstagePANGV(stichtagPlusJahr, fgQ(datensatz, 1), Tage)
                        fgQ(datensatz, 17) = Tage ' zu Testzwecken
                        'Restgröße Tage in 360 Kalendertage umrechnen
                        Jahre = Fix(Tage / 360) 'vollständige Jahre
                        Tage = Tage - Jahre * 360 'Restlaufzeit in Tagen  (360 Tage x Anzahl Jahre)

                        Fak = (1 + zi) ^ (Jahre) * (1 + Tage * zi / 360) 'Jahresprinzip

                        fgQ(datensatz, 18) = fgQ(datensatz, 16) / Fak
                        'Prämie - wann PM und wie oft End

                        ' Barwert (2): Summe  (2011-05-04)
                        fgQ(datensatz, 19) = fgQ(datensatz - 1, 19) + fgQ(datensatz, 18) '(auf den Stichtag diskontierter Barwert)
                    Loop
                    'Barwerttabelle


                    zeileT += 1
                    If zeileT >= fgT.Rows.Count Then fgT.Rows.Count = zeileT + 1
                    fgT(zeileT, 1) = stichtagPlusJahr
                    fgT(zeileT, 2) = fgQ(fgQ.Rows.Count - 1, 19)
                    ' The principal repaid is the drop in present value from the previous
                    ' anniversary.
                    If zeileT > 1 Then fgT(zeileT, 3) = fgT(zeileT - 1, 2) - fgT(zeileT, 2) 'Tilgung
                    fgT(zeileT, 4) = summe
                    ' The interest share is the payments of the year minus the principal repaid.
                    If zeileT > 1 Then fgT(zeileT, 5) = fgT(zeileT, 4) - fgT(zeileT, 3) '(Zinsanteil)


                    summe = 0 '(2011-04-19)
                    datum = stichtagPlusJahr
                    ' This builds on the previous anniversary, so a 29 February start stays on 28
                    ' February in every later year.
                    stichtagPlusJahr = DateAdd(DateInterval.Year, 1, datum)
                    ' The same row is revisited for the next anniversary because Next adds 1 back.
                    ' A gap of several years therefore yields one table row per year.
                    If CDate(fgQ(z, 1)) >= stichtagPlusJahr Then z = z - 1
                End If  'if fgQ(z,1) >= stichtagPlusJahr
                ' y keeps the row number from before the decrement above; a revisited row is
                ' counted once, on its last pass, when z equals y.
                If z = y AndAlso CDate(fgQ(y, 1)) <= stichtagPlusJahr Then 'zur Summierung in fgT
                    summe += fgQ(y, 2)
                End If
            Next z

            ' Drops the rows that were sized but not filled.
            fgT.Rows.Count = zeileT + 1
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
