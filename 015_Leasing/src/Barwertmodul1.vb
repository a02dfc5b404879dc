''' <summary>
''' Computes present values and end values of a dated payment series held in a C1FlexGrid, where
''' each data row has its date in column 1 and its amount in column 4, and searches for the rate
''' that brings that value to zero. The value routines share one pattern. When rech = 1 they lay out
''' fg2 as a nine-column table, then walk rows 1 to the last, add each payment into the ByRef total,
''' write table rows and finally trim fg2 to the rows written. They differ in how days are counted
''' and whether 360-day years compound with simple interest on the remaining days or a fractional
''' exponent over 365 or 360 days is used. effzinsglobal calls one of four of them repeatedly inside
''' a secant search, while EffzinsAuto runs its own step search and turns the resulting rate into
''' recommendation texts.
''' </summary>
Module Barwertmodul1
    ''' <summary>
    ''' Sums the end value of every payment at the last row's date, with Abzins as a percentage, and
    ''' returns the total in Vendwert; with rech = 1 it also writes a row to fg2 for each non-zero
    ''' payment. startdatum supplies the reference date whose year and day offset split each
    ''' payment's span into a first partial year and the rest.
    ''' </summary>
    Sub VendwertPAngVAlt(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Abzins As Double, ByVal startdatum As String, ByVal rech As Byte, ByRef Vendwert As Double, ByRef fg2 As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim divisor As Double, ist As Date, zs1 As String
        Dim jahran As Integer, tageran As Single
        Dim vendwertmonat As Double, vendwertans As Double, tageran2 As Integer
        Dim kumzahl As Double, zahl As Integer, zahl2 As Integer, tdifabz As Integer
        Dim vendw As Double, divisorendwert As Double, startdat As Date, i As Integer

        ' Only with rech = 1 is fg2 laid out: a header row and nine columns, with columns 0, 4 and
        ' 5 hidden by zero width. Rows are sized to fg here and trimmed to the filled rows after
        ' the loop.
        If rech = 1 Then
            fg2.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
            fg2.Rows.Count = fg.Rows.Count
            fg2.Cols.Count = 9
            zahl = 0
            fg2.SetData(0, 1, "Datum")
            fg2.SetData(0, 2, "Betrag")
            fg2.SetData(0, 3, "kum. Zahlungen")
            fg2.SetData(0, 4, "Jahre")
            fg2.SetData(0, 5, "Tage")
            fg2.SetData(0, 6, "Faktor " & Format(Abzins, "##,##0.00000") & "%")
            fg2.SetData(0, 7, "Endwert")
            fg2.SetData(0, 8, "kum. Endwert")
            fg2.Cols(0).Width = 0
            fg2.Cols(1).Width = 70
            fg2.Cols(2).Width = 100
            fg2.Cols(3).Width = 100
            fg2.Cols(4).Width = 0
            fg2.Cols(5).Width = 0
            fg2.Cols(6).Width = 110
            fg2.Cols(7).Width = 100
            fg2.Cols(8).Width = 100
            fg2.Width = 602
            fg2.Cols(2).Format = "##,##0.00"
            fg2.Cols(3).Format = "##,##0.00"
            fg2.Cols(6).Format = "##,##0.00000"
            fg2.Cols(7).Format = "##,##0.00"
            fg2.Cols(8).Format = "##,##0.00"
            fg2.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg2.Select(0, 0, 0, 0)
        End If
        Vendwert = 0
        kumzahl = 0
        ' A start date that does not parse falls back to the first payment's date, read from row
        ' 1.
        If IsDate(startdatum) = False Then startdatum = CDate(fg.GetData(1, 1))
        startdat = CDate(startdatum)
        For i = 1 To fg.Rows.Count - 1
            ' tageran is then used as the day count from this payment's date to the last row's
            ' date, which is the whole span over which the payment grows.
            ZinstagePANGV(fg.GetData(i, 1), fg.GetData(fg.Rows.Count - 1, 1), tageran)
            ist = CDate(fg.GetData(i, 1))
            zahl2 = 0
            ' Carries the payment's day and month into the start year. If that day does not exist
            ' there, for example 31 April or 29 February in a common year, the day is lowered one
            ' at a time until IsDate accepts the string.
            zs1 = Trim(ist.Day - zahl2 & "." & ist.Month & "." & startdat.Year)
            Do Until IsDate(zs1) = True
                zahl2 = zahl2 + 1
                zs1 = Trim(ist.Day - zahl2 & "." & ist.Month & "." & startdat.Year)
            Loop
            ist = CDate(zs1)
            ' tageran2 is the day count from the shifted date to the start date. The next two
            ' lines keep only its remainder within one 360-day year and move a negative remainder
            ' into 0 to 359, so -45 becomes 315 and 400 becomes 40.
            ZinstagePANGV(ist, startdat, tageran2)
            tageran2 = tageran2 - Fix(tageran2 / 360) * 360
            If tageran2 < 0 Then tageran2 = 360 + tageran2
            ' tdifabz is the span left after that partial year. If it is positive, the payment
            ' first earns simple interest for tageran2 days and the grown amount then compounds
            ' over the rest; otherwise the payment compounds over its whole span directly.
            tdifabz = tageran - tageran2
            If tdifabz > 0 Then
                vendwertmonat = tageran2 / 360 * (Abzins / 100) * fg.GetData(i, 4)
                vendwertans = fg.GetData(i, 4) + vendwertmonat
                jahran = Fix(tdifabz / 360)
                ' tageran is overwritten with the leftover days, which is also what column 5
                ' shows; the next row recomputes it from the dates.
                tageran = tdifabz - jahran * 360
                ' Worked example at Abzins 6 with 400 days: jahran = 1, tageran = 40, divisor =
                ' 1.06 × (1 + 0.06 × 40/360) ≈ 1.06707. Whole 360-day years compound and only the
                ' remainder earns simple interest.
                divisor = (1 + Abzins / 100) ^ jahran * (1 + Abzins / 100 * tageran / 360)
                vendw = vendwertans * divisor
                Vendwert = Vendwert + vendw
                divisorendwert = divisor * (1 + tageran2 / 360 * (Abzins / 100))
            Else
                jahran = Fix(tageran / 360)
                tageran = tageran - jahran * 360
                divisor = (1 + Abzins / 100) ^ jahran * (1 + Abzins / 100 * tageran / 360)
                vendw = fg.GetData(i, 4) * divisor
                Vendwert = Vendwert + vendw
                divisorendwert = divisor
            End If
            ' kumzahl adds every amount, zeros included, but table rows are written only for
            ' non-zero amounts, so zahl can end below the number of data rows.
            kumzahl = kumzahl + fg.GetData(i, 4)
            If rech = 1 And fg.GetData(i, 4) <> 0 Then
                zahl = zahl + 1
                fg2.SetData(zahl, 1, fg.GetData(i, 1))
                fg2.SetData(zahl, 2, fg.GetData(i, 4))
                fg2.SetData(zahl, 3, kumzahl)
                fg2.SetData(zahl, 4, jahran)
                fg2.SetData(zahl, 5, tageran)
                fg2.SetData(zahl, 6, divisor)
                fg2.SetData(zahl, 7, vendw)
                fg2.SetData(zahl, 8, Vendwert)
            End If
        Next i
        ' Removes the rows left over from sizing fg2 to fg. When rech is not 1, zahl stays 0 and
        ' fg2 is cut down to its header row.
        fg2.Rows.Count = zahl + 1
    End Sub

    ''' <summary>
    ''' Applies the same growth rules as VendwertPAngVAlt and returns the same summed end value in
    ''' Vendwert. What it adds is a per-payment present value, which exists only in the fg2 table
    ''' and only when rech = 1.
    ''' </summary>
    Sub BarwertPangVAlt(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Abzins As Double, ByVal startdatum As String, ByVal rech As Byte, ByRef Vendwert As Double, ByRef fg2 As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim divisor As Double, ist As Date
        Dim jahran As Integer, tageran As Single
        Dim tageran2 As Integer
        Dim vendwertmonat As Double, vendwertans As Double, divisor2 As Double
        Dim kumzahl As Double, zahl As Integer
        Dim tdifabz As Integer
        Dim vendw As Double, divisorendwert As Double, anteildivisor As Double
        Dim barwert As Double, kumanteilbarwert As Double
        Dim startdat As Date, i As Integer

        If rech = 1 Then
            fg2.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
            fg2.Rows.Count = fg.Rows.Count
            fg2.Cols.Count = 9
            zahl = 0
            fg2.SetData(0, 1, "Datum")
            fg2.SetData(0, 2, "Betrag")
            fg2.SetData(0, 3, "kum. Zahlungen")
            fg2.SetData(0, 4, "Jahre")
            fg2.SetData(0, 5, "Tage")
            fg2.SetData(0, 6, "Divisor " & Format(Abzins, "##,##0.00000") & "%")
            fg2.SetData(0, 7, "Barwert")
            fg2.SetData(0, 8, "kum. Barwert")
            fg2.Cols(0).Width = 0
            fg2.Cols(1).Width = 70
            fg2.Cols(2).Width = 100
            fg2.Cols(3).Width = 100
            fg2.Cols(4).Width = 0
            fg2.Cols(5).Width = 0
            fg2.Cols(6).Width = 110
            fg2.Cols(7).Width = 100
            fg2.Cols(8).Width = 100
            fg2.Width = 602
            fg2.Cols(2).Format = "##,##0.00"
            fg2.Cols(3).Format = "##,##0.00"
            fg2.Cols(6).Format = "##,##0.00000"
            fg2.Cols(7).Format = "##,##0.00"
            fg2.Cols(8).Format = "##,##0.00"
            fg2.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg2.Select(0, 0, 0, 0)
        End If
        Vendwert = 0
        barwert = 0
        kumanteilbarwert = 0
        kumzahl = 0
        If IsDate(startdatum) = False Then startdatum = CDate(fg.GetData(1, 1))
        startdat = CDate(startdatum)
        ' divisor2 is the growth factor over the whole term, from the start date to the last row's
        ' date. Each payment's present value is later its own growth to the end divided by this
        ' factor.
        ZinstagePANGV(startdat, fg.GetData(fg.Rows.Count - 1, 1), tageran)
        jahran = Fix(tageran / 360)
        tageran = tageran - jahran * 360
        divisor2 = (1 + Abzins / 100) ^ jahran * (1 + Abzins / 100 * tageran / 360)
        For i = 1 To fg.Rows.Count - 1
            ZinstagePANGV(fg.GetData(i, 1), fg.GetData(fg.Rows.Count - 1, 1), tageran)
            ist = CDate(fg.GetData(i, 1))
            ' Moves the payment date into the start year and caps the day at that month's length,
            ' so 29 February becomes 28 February in a common year. This gives the same date as the
            ' day-lowering loop in VendwertPAngVAlt.
            ist = CDate(Trim(Math.Min(ist.Day, Date.DaysInMonth(startdat.Year, ist.Month)) & "." & ist.Month & "." & startdat.Year))
            ZinstagePANGV(ist, startdat, tageran2)
            tageran2 = tageran2 - Fix(tageran2 / 360) * 360
            If tageran2 < 0 Then tageran2 = 360 + tageran2
            tdifabz = tageran - tageran2
            If tdifabz > 0 Then
                vendwertmonat = tageran2 / 360 * (Abzins / 100) * fg.GetData(i, 4)
                vendwertans = fg.GetData(i, 4) + vendwertmonat
                jahran = Fix(tdifabz / 360)
                tageran = tdifabz - jahran * 360
                divisor = (1 + Abzins / 100) ^ jahran * (1 + Abzins / 100 * tageran / 360)
                vendw = vendwertans * divisor
                Vendwert = Vendwert + vendw
                divisorendwert = divisor * (1 + tageran2 / 360 * (Abzins / 100))
            Else
                jahran = Fix(tageran / 360)
                tageran = tageran - jahran * 360
                divisor = (1 + Abzins / 100) ^ jahran * (1 + Abzins / 100 * tageran / 360)
                vendw = fg.GetData(i, 4) * divisor
                Vendwert = Vendwert + vendw
                divisorendwert = divisor
            End If
            kumzahl = kumzahl + fg.GetData(i, 4)
            If rech = 1 And fg.GetData(i, 4) <> 0 Then
                ' The ratio of the payment's growth to the end over the whole term's growth is its
                ' discount factor back to the start date. Example: 1.03 ÷ 1.06 ≈ 0.97170, so 1000
                ' shows a Barwert of about 971.70, and column 6 shows the inverse, about 1.02913.
                anteildivisor = Math.Abs(divisorendwert / divisor2)
                ' Column 6 divides by this ratio, so a zero ratio is replaced by 1 to keep that
                ' division defined.
                If anteildivisor = 0 Then anteildivisor = 1
                barwert = fg.GetData(i, 4) * anteildivisor
                ' kumanteilbarwert is the running total shown in column 8 and is only summed
                ' inside this rech = 1 branch.
                kumanteilbarwert = kumanteilbarwert + barwert
                zahl = zahl + 1
                fg2.SetData(zahl, 1, fg.GetData(i, 1))
                fg2.SetData(zahl, 2, fg.GetData(i, 4))
                fg2.SetData(zahl, 3, kumzahl)
                fg2.SetData(zahl, 4, jahran)
                fg2.SetData(zahl, 5, tageran)
                fg2.SetData(zahl, 6, 1 / anteildivisor)
                fg2.SetData(zahl, 7, barwert)
                fg2.SetData(zahl, 8, kumanteilbarwert)
            End If
        Next i
        fg2.Rows.Count = zahl + 1
    End Sub

    ''' <summary>
    ''' Discounts every payment dated on or after startdatum back to that date, using a fractional
    ''' exponent over 365 days, and adds the results into Barwert. Earlier rows are skipped entirely
    ''' and never reach the table.
    ''' </summary>
    Sub BarwertPAngVNeuBar(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Abzins As Single, ByVal startdatum As String, ByVal rech As Byte, ByRef Barwert As Double, ByRef fg2 As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim divisor As Double, jahr As Integer, monat As Integer
        Dim tage As Single, zahl As Integer
        Dim kumzahl As Double, i As Integer

        If rech = 1 Then
            fg2.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
            fg2.Rows.Count = fg.Rows.Count
            fg2.Cols.Count = 9
            fg2.SetData(0, 1, "Datum")
            fg2.SetData(0, 2, "Betrag")
            fg2.SetData(0, 3, "kum. Zahlungen")
            fg2.SetData(0, 4, "Jahre")
            fg2.SetData(0, 5, "Tage")
            fg2.SetData(0, 6, "Divisor " & Format(Abzins, "##,##0.00000") & "%")
            fg2.SetData(0, 7, "Barwert")
            fg2.SetData(0, 8, "kum. Barwert")
            fg2.Cols(0).Width = 0
            fg2.Cols(1).Width = 70
            fg2.Cols(2).Width = 100
            fg2.Cols(3).Width = 100
            fg2.Cols(4).Width = 0
            fg2.Cols(5).Width = 0
            fg2.Cols(6).Width = 110
            fg2.Cols(7).Width = 100
            fg2.Cols(8).Width = 100
            fg2.Width = 602
            fg2.Cols(2).Format = "##,##0.00"
            fg2.Cols(3).Format = "##,##0.00"
            fg2.Cols(6).Format = "##,##0.00000"
            fg2.Cols(7).Format = "##,##0.00"
            fg2.Cols(8).Format = "##,##0.00"
            fg2.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg2.Select(0, 0, 0, 0)
        End If
        Barwert = 0
        kumzahl = 0
        If IsDate(startdatum) = False Then startdatum = CDate(fg.GetData(1, 1))
        zahl = 0
        For i = 1 To fg.Rows.Count - 1
            If fg.GetData(i, 1) >= startdatum Then
                ' tage is used as the day count from the start date to this payment. It is then
                ' split into 360-day years, 30-day months and leftover days.
                ZinstagePANGV(startdatum, fg.GetData(i, 1), tage)
                jahr = Fix(tage / 360)
                tage = tage - jahr * 360
                monat = Fix(tage / 30)
                tage = tage - monat * 30
                'Anstatt monat,tage (teilweise Berechnung: 360 Tage und 30 Tage) verwende ich reale Tage, was den Leasinganlagen wohl auch mehr entspricht
                tage = tage + jahr * 365 + monat * 30.4166666
                ' Worked example: a count of 400 gives jahr 1, monat 1 and 10 days, rebuilt as 10
                ' + 365 + 30.4166666 ≈ 405.42 days. At 5 % the divisor is 1.05^(405.42/365) ≈
                ' 1.0557.
                divisor = (1 + Abzins / 100) ^ (tage / 365)
                ' Column 5 of the table shows the rebuilt day count, not the 360-day count passed
                ' in by ZinstagePANGV.
                Barwert = Barwert + fg.GetData(i, 4) * 1 / divisor
                kumzahl = kumzahl + fg.GetData(i, 4)
                If rech = 1 And fg.GetData(i, 4) <> 0 Then
                    zahl = zahl + 1
                    fg2.SetData(zahl, 1, fg.GetData(i, 1))
                    fg2.SetData(zahl, 2, fg.GetData(i, 4))
                    fg2.SetData(zahl, 3, kumzahl)
                    fg2.SetData(zahl, 4, jahr)
                    fg2.SetData(zahl, 5, tage)
                    fg2.SetData(zahl, 6, divisor)
                    fg2.SetData(zahl, 7, fg.GetData(i, 4) * 1 / divisor)
                    fg2.SetData(zahl, 8, Barwert)
                End If
            End If
        Next i
        fg2.Rows.Count = zahl + 1
    End Sub

    ''' <summary>
    ''' Has the same structure as BarwertPAngVNeuBar, but the exponent is the calendar-day
    ''' difference from DateDiff divided by 365, with no 360-day count involved.
    ''' </summary>
    Sub BarwertISMABar(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Abzins As Single, ByVal startdatum As String, ByVal rech As Byte, ByRef Barwert As Double, ByRef fg2 As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim divisor As Double, zahl As Integer, kumzahl As Double
        Dim tage As Double, jahr As Integer, i As Integer

        If rech = 1 Then
            fg2.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
            fg2.Rows.Count = fg.Rows.Count
            fg2.Cols.Count = 9
            fg2.SetData(0, 1, "Datum")
            fg2.SetData(0, 2, "Betrag")
            fg2.SetData(0, 3, "kum. Zahlungen")
            fg2.SetData(0, 4, "Jahre")
            fg2.SetData(0, 5, "Tage")
            fg2.SetData(0, 6, "Divisor " & Format(Abzins, "##,##0.00000") & "%")
            fg2.SetData(0, 7, "Barwert")
            fg2.SetData(0, 8, "kum. Barwert")
            fg2.Cols(0).Width = 0
            fg2.Cols(1).Width = 70
            fg2.Cols(2).Width = 100
            fg2.Cols(3).Width = 100
            fg2.Cols(4).Width = 0
            fg2.Cols(5).Width = 0
            fg2.Cols(6).Width = 110
            fg2.Cols(7).Width = 100
            fg2.Cols(8).Width = 100
            fg2.Width = 602
            fg2.Cols(2).Format = "##,##0.00"
            fg2.Cols(3).Format = "##,##0.00"
            fg2.Cols(6).Format = "##,##0.00000"
            fg2.Cols(7).Format = "##,##0.00"
            fg2.Cols(8).Format = "##,##0.00"
            fg2.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg2.Select(0, 0, 0, 0)
        End If
        Barwert = 0
        kumzahl = 0
        If IsDate(startdatum) = False Then startdatum = CDate(fg.GetData(1, 1))
        zahl = 0
        For i = 1 To fg.Rows.Count - 1
            If fg.GetData(i, 1) >= startdatum Then
                tage = DateDiff(DateInterval.Day, CDate(startdatum), CDate(fg.GetData(i, 1)))
                ' Example: 730 calendar days at 5 % give 1.05^2 = 1.1025, so a payment of 1000 is
                ' worth about 907.03 at the start date.
                divisor = (1 + Abzins / 100) ^ (tage / 365)
                Barwert = Barwert + fg.GetData(i, 4) / divisor
                kumzahl = kumzahl + fg.GetData(i, 4)
                If rech = 1 And fg.GetData(i, 4) <> 0 Then
                    zahl = zahl + 1
                    fg2.SetData(zahl, 1, fg.GetData(i, 1))
                    fg2.SetData(zahl, 2, fg.GetData(i, 4))
                    fg2.SetData(zahl, 3, kumzahl)
                    fg2.SetData(zahl, 4, jahr)
                    fg2.SetData(zahl, 5, tage)
                    fg2.SetData(zahl, 6, divisor)
                    fg2.SetData(zahl, 7, fg.GetData(i, 4) * 1 / divisor)
                    fg2.SetData(zahl, 8, Barwert)
                End If
            End If
        Next i
        fg2.Rows.Count = zahl + 1
    End Sub

    ''' <summary>
    ''' Has the same structure again, but the day count comes from ZinstagePANGV and the exponent
    ''' divides it by 360, so a count of 360 is one full year of compounding.
    ''' </summary>
    Sub BarwertAIDBBAR(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Abzins As Single, ByVal startdatum As String, ByVal rech As Byte, ByRef Barwert As Double, ByRef fg2 As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim divisor As Double, zahl As Integer, kumzahl As Double
        Dim tage As Double, jahr As Integer, i As Integer

        If rech = 1 Then
            fg2.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
            fg2.Rows.Count = fg.Rows.Count
            fg2.Cols.Count = 9
            fg2.SetData(0, 1, "Datum")
            fg2.SetData(0, 2, "Betrag")
            fg2.SetData(0, 3, "kum. Zahlungen")
            fg2.SetData(0, 4, "Jahre")
            fg2.SetData(0, 5, "Tage")
            fg2.SetData(0, 6, "Divisor " & Format(Abzins, "##,##0.00000") & "%")
            fg2.SetData(0, 7, "Barwert")
            fg2.SetData(0, 8, "kum. Barwert")
            fg2.Cols(0).Width = 0
            fg2.Cols(1).Width = 70
            fg2.Cols(2).Width = 100
            fg2.Cols(3).Width = 100
            fg2.Cols(4).Width = 0
            fg2.Cols(5).Width = 0
            fg2.Cols(6).Width = 110
            fg2.Cols(7).Width = 100
            fg2.Cols(8).Width = 100
            fg2.Width = 602
            fg2.Cols(2).Format = "##,##0.00"
            fg2.Cols(3).Format = "##,##0.00"
            fg2.Cols(6).Format = "##,##0.00000"
            fg2.Cols(7).Format = "##,##0.00"
            fg2.Cols(8).Format = "##,##0.00"
            fg2.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg2.Select(0, 0, 0, 0)
        End If
        Barwert = 0
        kumzahl = 0
        If IsDate(startdatum) = False Then startdatum = CDate(fg.GetData(1, 1))
        zahl = 0
        For i = 1 To fg.Rows.Count - 1
            If fg.GetData(i, 1) >= startdatum Then
                ZinstagePANGV(startdatum, fg.GetData(i, 1), tage)
                ' Example: a count of 180 at 4 % gives 1.04^0.5 ≈ 1.01980.
                divisor = (1 + Abzins / 100) ^ (tage / 360)
                Barwert = Barwert + fg.GetData(i, 4) / divisor
                kumzahl = kumzahl + fg.GetData(i, 4)
                If rech = 1 And fg.GetData(i, 4) <> 0 Then
                    zahl = zahl + 1
                    fg2.SetData(zahl, 1, fg.GetData(i, 1))
                    fg2.SetData(zahl, 2, fg.GetData(i, 4))
                    fg2.SetData(zahl, 3, kumzahl)
                    fg2.SetData(zahl, 4, jahr)
                    fg2.SetData(zahl, 5, tage)
                    fg2.SetData(zahl, 6, divisor)
                    fg2.SetData(zahl, 7, fg.GetData(i, 4) * 1 / divisor)
                    fg2.SetData(zahl, 8, Barwert)
                End If
            End If
        Next i
        fg2.Rows.Count = zahl + 1
    End Sub

    ''' <summary>
    ''' Discounts payments on or after startdatum back to that date, compounding whole 360-day years
    ''' and applying simple interest to the remaining days. Payments whose full day count does not
    ''' exceed RLZ are taken at face value. Unlike the routines above, every included row gets a
    ''' table row, zero amounts too, and columns 4 and 5 are visible.
    ''' </summary>
    Sub KlassikBarwert(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Abzins As Single, ByVal RLZ As Single, ByVal startdatum As String, ByVal rech As Byte, ByRef Barwert As Double, ByRef fg2 As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim divisor As Double, zahl As Integer, kumzahl As Double, ans As Integer
        Dim jahr As Integer, tage As Integer, i As Integer

        If rech = 1 Then
            fg2.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
            fg2.Rows.Count = fg.Rows.Count
            fg2.Cols.Count = 9
            fg2.SetData(0, 1, "Datum")
            fg2.SetData(0, 2, "Betrag")
            fg2.SetData(0, 3, "kum. Zahlungen")
            fg2.SetData(0, 4, "Jahre")
            fg2.SetData(0, 5, "Tage")
            fg2.SetData(0, 6, "Divisor " & Format(Abzins, "##,##0.00000") & "%")
            fg2.SetData(0, 7, "Barwert")
            fg2.SetData(0, 8, "kum. Barwert")
            fg2.Cols(0).Width = 0
            fg2.Cols(1).Width = 70
            fg2.Cols(2).Width = 90
            fg2.Cols(3).Width = 100
            fg2.Cols(4).Width = 30
            fg2.Cols(5).Width = 40
            fg2.Cols(6).Width = 100
            fg2.Cols(7).Width = 90
            fg2.Cols(8).Width = 100
            fg2.Width = 642
            fg2.Cols(2).Format = "##,##0.00"
            fg2.Cols(3).Format = "##,##0.00"
            fg2.Cols(6).Format = "##,##0.00000"
            fg2.Cols(7).Format = "##,##0.00"
            fg2.Cols(8).Format = "##,##0.00"
            fg2.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg2.Select(0, 0, 0, 0)
        End If
        Barwert = 0
        kumzahl = 0
        If IsDate(startdatum) = False Then startdatum = CDate(fg.GetData(1, 1))
        zahl = 0
        For i = 1 To fg.Rows.Count - 1
            If fg.GetData(i, 1) >= startdatum Then
                ' zahl counts each included row before the rech check, so the final trim keeps
                ' exactly one table row per included payment.
                zahl = zahl + 1
                ZinstagePANGV(startdatum, fg.GetData(i, 1), tage)
                ' ans keeps the full day count because tage is reduced to the leftover days two
                ' lines later, and the RLZ test needs the undivided span.
                ans = tage
                jahr = Fix(tage / 360)
                tage = tage - jahr * 360
                ' Example with RLZ 90 at 6 %: a payment 60 days out keeps divisor 1, while one 400
                ' days out gets 1.06 × (1 + 0.06 × 40/360) ≈ 1.06707.
                If ans > RLZ Then
                    divisor = (1 + Abzins / 100) ^ jahr * (1 + tage * (Abzins / 100) / 360)
                Else
                    divisor = 1
                End If
                Barwert = Barwert + fg.GetData(i, 4) * 1 / divisor
                kumzahl = kumzahl + fg.GetData(i, 4)
                If rech = 1 Then
                    fg2.SetData(zahl, 1, fg.GetData(i, 1))
                    fg2.SetData(zahl, 2, fg.GetData(i, 4))
                    fg2.SetData(zahl, 3, kumzahl)
                    fg2.SetData(zahl, 4, jahr)
                    fg2.SetData(zahl, 5, tage)
                    fg2.SetData(zahl, 6, divisor)
                    fg2.SetData(zahl, 7, fg.GetData(i, 4) * 1 / divisor)
                    fg2.SetData(zahl, 8, Barwert)
                End If
            End If
        Next i
        fg2.Rows.Count = zahl + 1
    End Sub

    ''' <summary>
    ''' Works like KlassikBarwert in the other direction. Each payment dated on or before enddatum
    ''' is grown forward to enddatum and the sum is returned in Vendwert, with no RLZ threshold. A
    ''' non-date enddatum falls back to the last row's date.
    ''' </summary>
    Sub KlassikVendwert(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Abzins As Single, ByVal enddatum As String, ByVal rech As Byte, ByRef Vendwert As Double, ByRef fg2 As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim divisor As Double, zahl As Integer, kumzahl As Double
        Dim jahr As Integer, tage As Integer, i As Integer

        If rech = 1 Then
            fg2.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
            fg2.Rows.Count = fg.Rows.Count
            fg2.Cols.Count = 9
            fg2.SetData(0, 1, "Datum")
            fg2.SetData(0, 2, "Betrag")
            fg2.SetData(0, 3, "kum. Zahlungen")
            fg2.SetData(0, 4, "Jahre")
            fg2.SetData(0, 5, "Tage")
            fg2.SetData(0, 6, "Faktor " & Format(Abzins, "##,##0.00000") & "%")
            fg2.SetData(0, 7, "Vermögensendwert")
            fg2.SetData(0, 8, "kum. Vendwert")
            fg2.Cols(0).Width = 0
            fg2.Cols(1).Width = 70
            fg2.Cols(2).Width = 100
            fg2.Cols(3).Width = 100
            fg2.Cols(4).Width = 40
            fg2.Cols(5).Width = 40
            fg2.Cols(6).Width = 110
            fg2.Cols(7).Width = 100
            fg2.Cols(8).Width = 100
            fg2.Width = 682
            fg2.Cols(2).Format = "##,##0.00"
            fg2.Cols(3).Format = "##,##0.00"
            fg2.Cols(6).Format = "##,##0.00000"
            fg2.Cols(7).Format = "##,##0.00"
            fg2.Cols(8).Format = "##,##0.00"
            fg2.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            fg2.Select(0, 0, 0, 0)
        End If
        Vendwert = 0
        kumzahl = 0
        If IsDate(enddatum) = False Then enddatum = CDate(fg.GetData(fg.Rows.Count - 1, 1))
        zahl = 0
        For i = 1 To fg.Rows.Count - 1
            If fg.GetData(i, 1) <= enddatum Then
                zahl = zahl + 1
                ' The day count runs from the payment to the end date, so a count of 0 gives jahr
                ' 0, tage 0 and divisor 1, and that payment is added at face value.
                ZinstagePANGV(fg.GetData(i, 1), enddatum, tage)
                jahr = Fix(tage / 360)
                tage = tage - jahr * 360
                divisor = (1 + Abzins / 100) ^ jahr * (1 + tage * (Abzins / 100) / 360)
                Vendwert = Vendwert + fg.GetData(i, 4) * divisor
                kumzahl = kumzahl + fg.GetData(i, 4)
                If rech = 1 Then
                    fg2.SetData(zahl, 1, fg.GetData(i, 1))
                    fg2.SetData(zahl, 2, fg.GetData(i, 4))
                    fg2.SetData(zahl, 3, kumzahl)
                    fg2.SetData(zahl, 4, jahr)
                    fg2.SetData(zahl, 5, tage)
                    fg2.SetData(zahl, 6, divisor)
                    fg2.SetData(zahl, 7, fg.GetData(i, 4) * divisor)
                    fg2.SetData(zahl, 8, Vendwert)
                End If
            End If
        Next i
        fg2.Rows.Count = zahl + 1
    End Sub

    ''' <summary>
    ''' Searches for the rate at which the present value of fg's payments is zero, using the value
    ''' routine selected by effzart 0 to 3. The rate goes to effzins1 and existiert reports whether
    ''' one was found. Every evaluation passes rech = 1, so fg2 ends up holding the table for the
    ''' last rate tried.
    ''' </summary>
    Sub effzinsglobal(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal effzart As Byte, ByRef fg2 As C1.Win.C1FlexGrid.C1FlexGrid, ByRef effzins1 As Double, ByRef existiert As Boolean)
        Try  ' Fehlermeldung wenn keine Zahlenreihe vorgegeben
            Dim z1 As Integer, r As Integer, vorz As Integer
            Dim divisor As Double, jahran As Integer, tageran As Integer
            Dim zinsalt As Double, vendwert As Double, Meldung As String, Text As String
            Dim diffvendwert As Double, startdatum As String

            r = 0
            vorz = 0
            ' Counts sign changes in column 4. Zero amounts leave vorz unchanged, so they neither
            ' start nor break a run; for example, -1000, 0, 600, 600 gives r = 1. Without at least
            ' one change, no rate can bring the value to zero.
            For z1 = 1 To fg.Rows.Count - 1
                If (fg.GetData(z1, 4) < 0 And vorz > 0) Or (fg.GetData(z1, 4) > 0 And vorz < 0) Then
                    r = r + 1
                End If
                If fg.GetData(z1, 4) < 0 Then vorz = -1 Else If fg.GetData(z1, 4) > 0 Then vorz = 1
            Next z1

            If r < 1 Then
                Text = "Es gibt nur Ein- bzw. nur Auszahlungen. Ein Effektivzinssatz existiert nicht !"
                Meldung = MsgBox(Text, , "Zahlungsreihe")
                effzins1 = 0
                existiert = False
                Exit Sub
            End If

            'NewtonsVerfahren phase immer tragebiet(h<=i / h<=o)
            Dim t As Integer
            Dim abzinsbe As Double, s2 As Double
            Dim bv0 As Double, z As Integer
            Dim zins0 As Double, zins1 As Double
            Dim h As Double, i As Double, o As Double, k As Double

            t = 0
            o = 0
            i = 0
            k = 0
            h = 0
            z = 0
            zinsalt = 10  'Startzins
            zins0 = 0
            zins1 = 0
            vendwert = 0
            diffvendwert = 0

            ' First evaluation at 10 %. For effzart 0 the end value at the last date is divided by
            ' the growth over the whole term, from the first row to the last, which turns it into
            ' a present value comparable with the other three methods.
            Select Case effzart
                Case 0
                    Call VendwertPAngVAlt(fg, zinsalt, startdatum, 1, bv0, fg2)
                    ZinstagePANGV(fg.GetData(1, 1), fg.GetData(fg.Rows.Count - 1, 1), tageran)
                    jahran = Fix(tageran / 360)
                    tageran = tageran - jahran * 360
                    divisor = (1 + zinsalt / 100) ^ jahran * (1 + zinsalt / 100 * tageran / 360)
                    bv0 = bv0 * 1 / divisor
                Case 1
                    Call BarwertAIDBBAR(fg, zinsalt, startdatum, 1, bv0, fg2)
                Case 2
                    Call BarwertISMABar(fg, zinsalt, startdatum, 1, bv0, fg2)
                Case 3
                    Call BarwertPAngVNeuBar(fg, zinsalt, startdatum, 1, bv0, fg2)
            End Select

            ' zins0 and vendwert hold the older point of the secant pair, while i and h keep 10 %
            ' and its value as one possible end of a bracket.
            zins0 = zinsalt
            vendwert = bv0
            i = zins0
            h = vendwert
            zinsalt = 1  'neuer Zins

            Select Case effzart
                Case 0
                    Call VendwertPAngVAlt(fg, zinsalt, startdatum, 1, bv0, fg2)
                    ZinstagePANGV(fg.GetData(1, 1), fg.GetData(fg.Rows.Count - 1, 1), tageran)
                    jahran = Fix(tageran / 360)
                    tageran = tageran - jahran * 360
                    divisor = (1 + zinsalt / 100) ^ jahran * (1 + zinsalt / 100 * tageran / 360)
                    bv0 = bv0 * 1 / divisor
                Case 1
                    Call BarwertAIDBBAR(fg, zinsalt, startdatum, 1, bv0, fg2)
                Case 2
                    Call BarwertISMABar(fg, zinsalt, startdatum, 1, bv0, fg2)
                Case 3
                    Call BarwertPAngVNeuBar(fg, zinsalt, startdatum, 1, bv0, fg2)
            End Select

            ' The second evaluation at 1 % becomes the newer secant point and, through o and k,
            ' the other bracket end.
            zins1 = zinsalt
            diffvendwert = bv0
            o = zins1
            k = diffvendwert

            ' t becomes 1 only when the values at 10 % and 1 % have opposite signs or one is zero.
            ' The root then lies between them, and later steps may fall back to bisection.
            If t = 0 Then
                If (h >= 0 And k <= 0) Or (h <= 0 And k >= 0) Then
                    t = 1
                End If
            End If
            If Math.Abs(vendwert) < Math.Abs(diffvendwert) Then
                s2 = Math.Abs(vendwert)
            Else
                s2 = Math.Abs(diffvendwert)
            End If

            ' Repeats until the value is within 0.00001 of zero or 50 evaluations have been made,
            ' whichever comes first.
            Do    'bei 0 abbrechen
                z = z + 1
                ' Equal values would make the secant denominator zero, so the loop stops instead.
                If diffvendwert = vendwert Then Exit Do
                ' Secant step on fractional rates: new = r0 − f0·(r1 − r0)/(f1 − f0). Example: a
                ' value of 50 at 10 % and -40 at 1 % gives 0.10 − 50·(−0.09)/(−90) = 0.05, i.e. 5
                ' %.
                abzinsbe = (zins0 / 100) - (vendwert * ((zins1 / 100) - (zins0 / 100)) / (diffvendwert - vendwert))
                ' Inside a bracket, a step that is not strictly between o and i is replaced by
                ' their midpoint. The divisor 200 both halves the sum and turns percentages into a
                ' fraction.
                If t = 1 Then If (abzinsbe >= (i / 100) Or abzinsbe <= (o / 100)) Then abzinsbe = (i + o) / 200
                zinsalt = abzinsbe * 100
                ' The newer point becomes the older one before the next evaluation, so each step
                ' uses the last two rates tried.
                zins0 = zins1
                vendwert = diffvendwert

                Select Case effzart
                    Case 0
                        Call VendwertPAngVAlt(fg, zinsalt, startdatum, 1, bv0, fg2)
                        ZinstagePANGV(fg.GetData(1, 1), fg.GetData(fg.Rows.Count - 1, 1), tageran)
                        jahran = Fix(tageran / 360)
                        tageran = tageran - jahran * 360
                        divisor = (1 + zinsalt / 100) ^ jahran * (1 + zinsalt / 100 * tageran / 360)
                        bv0 = bv0 * 1 / divisor
                    Case 1
                        Call BarwertAIDBBAR(fg, zinsalt, startdatum, 1, bv0, fg2)
                    Case 2
                        Call BarwertISMABar(fg, zinsalt, startdatum, 1, bv0, fg2)
                    Case 3
                        Call BarwertPAngVNeuBar(fg, zinsalt, startdatum, 1, bv0, fg2)
                End Select

                zins1 = zinsalt
                diffvendwert = bv0

                ' With a bracket, a new rate strictly between o and i replaces the end whose value
                ' has the same sign. This keeps opposite signs at the two ends, and a value of
                ' exactly zero moves neither end.
                If t = 1 Then
                    If zins1 >= i Or zins1 <= o Then
                    Else
                        If (diffvendwert > 0 And h > 0) Or (diffvendwert < 0 And h < 0) Then
                            i = zins1
                            h = diffvendwert
                        Else
                            If (diffvendwert < 0 And k < 0) Or (diffvendwert > 0 And k > 0) Then
                                o = zins1
                                k = diffvendwert
                            End If
                        End If
                    End If
                End If
            Loop Until Math.Abs(diffvendwert) < 0.00001 Or z = 50

            ' A remaining value above 1 in magnitude counts as no solution, so values between
            ' 0.00001 and 1 are still accepted.
            If Math.Abs(diffvendwert) > 1 Then
                Text = "Es konnte kein eindeutiger Effektivzinssatz ermittelt werden"
                Meldung = MsgBox(Text, , "Zahlungsreihe")
                existiert = False
                zinsalt = 0
                Exit Sub
            End If
            existiert = True
            ' effzins1 receives the text from Format converted back to a Double, so the stored
            ' rate carries at most five decimals.
            effzins1 = Format(zinsalt, "###,##.00000")
        Catch except As Exception
            ' Any exception from grid reads or conversions ends the search with existiert False,
            ' and effzins1 keeps whatever value it had before.
            existiert = False
        End Try
    End Sub

    ''' <summary>
    ''' Searches for the rate at which fg's payments, discounted to the first row's date, sum to
    ''' zero. It then sets Meldetext and Empfehlung to compare two financing offers with effective
    ''' rates eff1 and eff2. Every pass writes each data row to fg2 at its own row index, and the
    ''' header layout is applied only after the search.
    ''' </summary>
    Sub EffzinsAuto(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal eff1 As Double, ByVal eff2 As Double, ByRef Zins As Double, ByRef Meldetext As String, ByRef existiert As Boolean, ByRef fg2 As C1.Win.C1FlexGrid.C1FlexGrid, ByRef Empfehlung As String)
        Dim i As Integer, intervall As Double, jahran As Integer, tageran As Integer
        Dim divisor As Double, barwert As Double, kumbarwert As Double, zaehl As Integer, barwertneg As Integer
        Dim barwertpos As Integer

        existiert = False
        Meldetext = ""
        ' The search starts at eff1 + eff2, with a step of half that but never less than 20
        ' points. Example: eff1 4 and eff2 6 give Zins 10 and a step raised from 5 to 20.
        Zins = eff1 + eff2
        intervall = Zins / 2
        If intervall < 20 Then intervall = 20  ' gegen Mißbrauch !

        ' Stops when the step falls below 0.00001, the value is within 0.1 of zero, after 500
        ' passes, or once the rate exceeds 5000 in magnitude. Zins is moved after each evaluation,
        ' so on exit it is one step away from the rate used for the last table.
        Do
            zaehl = zaehl + 1
            barwert = 0
            kumbarwert = 0
            For i = 1 To fg.Rows.Count - 1
                ' Each row is discounted from its own date back to the first row's date: whole
                ' 360-day years compound and the remaining days earn simple interest.
                ZinstagePANGV(CDate(fg.GetData(1, 1)), CDate(fg.GetData(i, 1)), tageran)
                jahran = Fix(tageran / 360)
                tageran = tageran - jahran * 360
                divisor = (1 + Zins / 100) ^ jahran * (1 + tageran * (Zins / 100) / 360)
                barwert = barwert + fg.GetData(i, 4) * 1 / divisor
                ' kumbarwert is the undiscounted sum of all amounts; the offer comparison below
                ' uses its sign as the difference in total payments.
                kumbarwert = kumbarwert + fg.GetData(i, 4)
                fg2.SetData(i, 1, fg.GetData(i, 1))
                fg2.SetData(i, 2, fg.GetData(i, 4))
                fg2.SetData(i, 3, kumbarwert)
                fg2.SetData(i, 4, jahran)
                fg2.SetData(i, 5, tageran)
                fg2.SetData(i, 6, divisor)
                fg2.SetData(i, 7, fg.GetData(i, 4) * 1 / divisor)
                fg2.SetData(i, 8, barwert)
            Next i
            ' A positive value moves the rate down and any other value moves it up. Continuing the
            ' example: a positive value at 10 gives -10, then a non-positive value at -10 gives 10
            ' again.
            If barwert > 0 Then
                Zins = Zins - intervall
                barwertpos = 1
            Else
                Zins = Zins + intervall
                barwertneg = 1
            End If
            ' The step is halved only once both signs have occurred, and then on every later pass;
            ' in the example it drops from 20 to 10.
            If barwertpos = 1 And barwertneg = 1 Then
                intervall = intervall / 2
            End If
        Loop Until intervall < 0.00001 Or Math.Abs(barwert) < 0.1 Or zaehl = 500 _
                 Or Math.Abs(Zins) > 5000

        ' The header row, column widths and formats are set only after the search has filled rows
        ' 1 onward; columns 4 and 5 stay visible here.
        fg2.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        fg2.Rows.Count = fg.Rows.Count
        fg2.Cols.Count = 9
        fg2.SetData(0, 1, "Datum")
        fg2.SetData(0, 2, "Betrag")
        fg2.SetData(0, 3, "kum. Zahlungen")
        fg2.SetData(0, 4, "Jahre")
        fg2.SetData(0, 5, "Tage")
        fg2.SetData(0, 6, "Divisor " & Format(Zins, "##,##0.00000") & "%")
        fg2.SetData(0, 7, "Barwert")
        fg2.SetData(0, 8, "kum. Barwert")
        fg2.Cols(0).Width = 0
        fg2.Cols(1).Width = 70
        fg2.Cols(2).Width = 90
        fg2.Cols(3).Width = 100
        fg2.Cols(4).Width = 30
        fg2.Cols(5).Width = 40
        fg2.Cols(6).Width = 100
        fg2.Cols(7).Width = 90
        fg2.Cols(8).Width = 100
        fg2.Width = 642
        fg2.Cols(2).Format = "##,##0.00"
        fg2.Cols(3).Format = "##,##0.00"
        fg2.Cols(6).Format = "##,##0.00"
        fg2.Cols(7).Format = "##,##0.00"
        fg2.Cols(8).Format = "##,##0.00"
        fg2.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fg2.Select(0, 0, 0, 0)

        ' Both branches require that the value was seen both positive and non-positive. A final
        ' rate of exactly 0 matches neither.
        If Zins < 0 And barwertpos = 1 And barwertneg = 1 Then
            existiert = True
            Meldetext = "Barzahlung und Restfinanzierung über Hausbank ist vorteilhafter"
            Empfehlung = "Hausbankkredit"
        ElseIf Zins > 0 And barwertpos = 1 And barwertneg = 1 Then
            ' Zins is passed to runden with 2 before it goes into the recommendation text.
            Call runden(Zins, 2)
            existiert = True
            Meldetext = "Nur wenn der Zinssatz ihres Kontokorrentkontos größer ist als der oben angegebene Vergleichszinssatz, ist Barkauf mit Finanzierung über die Hausbank vorteilhafter. Ansonsten: Kauf und Finanzierung über Autohändler. Der Vergleichszinssatz gilt sowohl für Guthaben als auch negative Salden auf dem Kontokorrentkonto."
            Empfehlung = "Hausbank wenn Kontokorrentzins größer " & Zins & "%"
        End If

        ' The next four checks apply only when exactly one of the two flags is set, meaning no
        ' bracket was found. They compare the effective rates with the sign of kumbarwert, each
        ' one overwrites Meldetext and Empfehlung, and eff1 = eff2 matches none of them.
        If eff1 < eff2 And kumbarwert <= 0 _
       And Not (barwertpos = barwertneg) Then
            Meldetext = "Der Händlerkredit ist vorteilhafter !" _
            & " Der Händlerkredit hat sowohl einen niedrigeren Effektivzins als auch eine geringere Gesamtzahlungssumme."
            Empfehlung = "Händlerkredit"
        End If

        If eff1 > eff2 And kumbarwert >= 0 _
         And Not (barwertpos = barwertneg) Then
            Meldetext = "Der Bankkredit ist vorteilhafter !" _
            & " Der Bankkredit hat sowohl einen niedrigeren Effektivzins als auch eine geringere Gesamtzahlungssumme."
            Empfehlung = "Bankkredit"
        End If

        If eff1 < eff2 And kumbarwert > 0 _
        And Not (barwertpos = barwertneg) Then
            Meldetext = "Keine klare Empfehlung." _
            & " Der Effektivzinssatz bei Kauf und Finanzierung über den Autohändler ist günstiger," _
            & " die Gesamtzahlungssumme jedoch größer als beim Bankkredit." _
            & " Die Liquiditätslage der Gesellschaft sollte berücksichtigt werden."
            Empfehlung = " ./. "
        End If

        If eff1 > eff2 And kumbarwert < 0 _
        And Not (barwertpos = barwertneg) Then
            Meldetext = "Keine klare Empfehlung." _
            & " Der Effektivzinssatz bei Finanzierung über die Bank ist günstiger," _
            & " die Gesamtzahlungssumme jedoch größer als beim Händlerkredit." _
            & " Die Liquiditätslage der Gesellschaft sollte berücksichtigt werden."
            Empfehlung = " ./."
        End If

        ' A value of exactly zero on the first pass marks the offers as equivalent. This overrides
        ' any text set above and reports Zins 0.
        If zaehl = 1 And barwert = 0 Then
            Meldetext = "Beide Alternativen sind gleich gut !"
            Empfehlung = "Beide gleichwertig"
            Zins = 0
            existiert = True
        End If

        ' Whatever texts were set above, a final value more than 0.1 away from zero marks the
        ' result as not existing.
        If Math.Abs(barwert) > 0.1 Then
            existiert = False
        End If
    End Sub

End Module
