''' <summary>
''' Spreads a loan's disagio (up-front discount) over yearly balance dates in proportion to how much
''' of the loan's total interest has accrued by each date, and writes the result as a table into a
''' second grid. Disagio_Abgrenzung reads the schedule rows of fgK in date order and accumulates
''' their interest. Each time a row passes the current year-end boundary, it prorates that row's
''' amounts up to the boundary and emits one output row. It then moves the boundary on by twelve
''' months and lays out the grid.
''' </summary>
Module Dis_Abgrenzung
    ''' <summary>
    ''' fgK is read from row 1 down, with column 2 holding each row's date. fgDisagio is filled from
    ''' row 2; rows 0 and 1 get headers.
    ''' </summary>
    Public Sub Disagio_Abgrenzung(ByVal Kreditdatum As Date, ByVal enddatum As Date, ByVal fgK As C1.Win.C1FlexGrid.C1FlexGrid, ByRef fgDisagio As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim kzj As Double, adatum As Date
        Dim datum1 As Date, periode As Integer, i As Integer, x As Integer, xalt As Integer
        Dim enddat As Date, waehrung As Object, zinss As Double, tage As Integer
        Dim neudat As Date, enddatum1 As Date
        Dim adat As Date, aadatum As Date, ndatum As Date, Tage1 As Integer, Tage2 As Integer
        Dim sum1 As Double, sum2 As Double, summe1 As Double, summe2 As Double
        Try
            kzj = 0
            waehrung = 0
            ' kzj is the total of column 15 over all rows and waehrung the total of column 7;
            ' column 5 later splits waehrung by the ratio of accrued interest to kzj.
            For x = 1 To fgK.Rows.Count - 1
                kzj = kzj + fgK.Item(x, 15)
                waehrung = waehrung + fgK.Item(x, 7)
            Next x
            Call ZinstagePANGV(Kreditdatum, enddatum, tage)
            periode = 12
            ' The first boundary is 31 December of the year of the first schedule row.
            enddat = CDate("31.12." & Str(Year(CDate(fgK.Item(1, 2)))))
            neudat = enddat
            enddatum1 = enddat
            ' This loop runs exactly once, because neudat passes enddatum1 after one step. It
            ' leaves neudat at the month end twelve months later, e.g. 31.12.2023 gives
            ' 31.12.2024.
            Do While neudat <= enddatum1
                neudat = DateAdd(DateInterval.Month, periode, neudat)
                adat = neudat
                ' Stepping one day at a time until the month changes, then going back a day, gives
                ' the last day of neudat's month.
                Do
                    adat = DateAdd(DateInterval.Day, 1, adat)
                Loop While Month(adat) = Month(neudat)
                neudat = DateAdd(DateInterval.Day, -1, adat)
            Loop

            i = 1
            adatum = enddat
            If adatum > Kreditdatum Then
                sum2 = 0
                sum1 = 0
                xalt = 0
                aadatum = Kreditdatum
                For x = 1 To fgK.Rows.Count - 1
                    ' The xalt check stops a row from being added twice when x is wound back by
                    ' one below.
                    If x <> xalt Then sum2 = sum2 + fgK.Item(x, 15)
                    xalt = x
                    If CDate(fgK.Item(x, 2)) > adatum Or x = (fgK.Rows.Count - 1) Then
                        i = i + 1
                        ' The output grid grows in blocks of 100 rows and is trimmed once all rows
                        ' are written.
                        If i >= (fgDisagio.Rows.Count - 3) Then
                            fgDisagio.Rows.Count = i + 100
                        End If
                        datum1 = CDate(fgK.Item(x - 1, 2))
                        zinss = fgK.Item(x - 1, 19) + fgK.Item(x - 1, 18) - fgK.Item(x - 1, 17) - fgK.Item(x - 1, 12)
                        Call ZinstagePANGV(datum1, adatum, Tage1)
                        ndatum = CDate(fgK.Item(x, 2))
                        Call ZinstagePANGV(datum1, ndatum, Tage2)
                        If Tage2 <> 0 Then
                            ' The previous row's column 17 is prorated by days up to the boundary.
                            ' For example, Tage1 = 30, Tage2 = 90, column 17 = 300 and column 18 =
                            ' 0 give 100 + 0 - 300 = -200.
                            summe1 = ((Tage1 / Tage2) * fgK.Item(x - 1, 17) + fgK.Item(x - 1, 18)) - (fgK.Item(x - 1, 17))
                        Else
                            summe1 = 0
                        End If
                        summe2 = sum2 + summe1
                        fgDisagio.Item(i, 1) = adatum
                        fgDisagio.Item(i, 2) = summe2
                        fgDisagio.Item(i, 3) = summe1
                        If i > 1 Then
                            fgDisagio.Item(i, 4) = fgDisagio.Item(i, 2) - fgDisagio.Item(i - 1, 2)
                        Else
                            fgDisagio.Item(i, 4) = fgDisagio.Item(i, 2)
                        End If
                        ' The remaining disagio is the share of interest still to come. For
                        ' example, waehrung 1000, kzj 5000 and summe2 2000 give 1000 * 3000 / 5000
                        ' = 600.
                        fgDisagio.Item(i, 5) = waehrung * ((kzj - summe2) / kzj)
                        runden(fgDisagio.Item(i, 5), 2)
                        ' The first output row measures its use against the full disagio total;
                        ' later rows use the previous row's remaining disagio.
                        If i > 2 Then
                            fgDisagio.Item(i, 6) = fgDisagio.Item(i - 1, 5) - fgDisagio.Item(i, 5)
                        Else
                            fgDisagio.Item(i, 6) = waehrung - fgDisagio.Item(i, 5)
                        End If
                        fgDisagio.Item(i, 7) = fgDisagio.Item(i, 4) + fgDisagio.Item(i, 6)
                        If i = 2 Then
                            adatum = neudat
                        Else
                            adatum = DateAdd(DateInterval.Month, periode, adatum)
                            adat = adatum
                            Do
                                adat = DateAdd(DateInterval.Day, 1, adat)
                            Loop While Month(adat) = Month(adatum)
                            adatum = DateAdd(DateInterval.Day, -1, adat)
                        End If
                        ' If the next boundary still falls before this row's date, x is wound back
                        ' so that Next revisits the same row for that boundary.
                        If adatum <= fgK.Item(x, 2) Then x = x - 1
                    End If
                Next x
            End If
            ' This drops the spare rows added in blocks above, keeping the header rows and rows 2
            ' to i.
            fgDisagio.Rows.Count = i + 1
            For x = 2 To fgDisagio.Cols.Count - 1
                fgDisagio.Cols(x).Width = 120
            Next x
            ' Columns 0 and 2 are hidden, so cumulative interest stays in the grid but is not
            ' shown.
            fgDisagio.Cols(0).Width = 0
            fgDisagio.Cols(1).Width = 70
            fgDisagio.Cols(2).Width = 0
            fgDisagio.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, _
                                                 System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            fgDisagio.Width = 695

            fgDisagio.Item(0, 1) = "Datum"
            fgDisagio.Item(0, 2) = "kumulierte Zinsen"
            fgDisagio.Item(0, 3) = "abgegrenzte Zinsen"
            fgDisagio.Item(1, 3) = "A"
            fgDisagio.Item(0, 4) = "Zinsaufwand"
            fgDisagio.Item(1, 4) = "B (incl. A)"
            fgDisagio.Item(0, 5) = "Rest-Disagio"
            fgDisagio.Item(1, 5) = "C"
            fgDisagio.Item(0, 6) = "Verbrauch Disagio"
            fgDisagio.Item(1, 6) = "D"
            fgDisagio.Item(0, 7) = "Zinsen incl. Disagio"
            fgDisagio.Item(1, 7) = "E = B + D"

            For x = 2 To fgDisagio.Cols.Count - 1
                fgDisagio.Cols(x).Format = "##,##0.00"
            Next x
            fgDisagio.Select(0, 0, 0, 0)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
End Module
