''' <summary>
''' Values a dated payment series held in a FlexGrid at an annual rate given in percent, either
''' growing it forward to an end date or discounting it back to a start date. Dates are read from
''' column 1 and amounts from column 4, from row 1 onward. Each valuation routine totals into a
''' ByRef result. When rech is 1, it first lays out fg2 as a nine-column table and writes one row
''' per valued payment with running sums. The valuation routines then cut fg2's row count to the
''' rows written plus the header. effzinsglobal and EffzinsAuto search for the rate at which such a
''' valuation is zero: the first calls the routines, the second repeats their arithmetic, and both
''' leave the last pass's table in fg2.
''' </summary>
Module Barwertmodul1
    ''' <summary>
    ''' Accumulates into Vendwert the value of each row at the date of the last row. Each amount
    ''' grows by whole 360-day years compounded and leftover days at simple interest. Every row is
    ''' valued regardless of startdatum. The start date only fixes the anniversary used to split off
    ''' a first simple-interest stub for each payment.
    ''' </summary>
    Sub VendwertPAngVAlt(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Abzins As Double, ByVal startdatum As String, ByVal rech As Byte, ByRef Vendwert As Double, ByRef fg2 As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim Faktor As Double
        Dim i As Integer
        Dim s1 As String
        Dim Jahre As Integer
        Dim Hdatum As Date
        Dim s2 As Date
        Dim Abdiskont As Integer
        Dim Leibtage As Integer
        Dim Endfaktor As Single
        Dim Endfaktor2 As Double
        Dim EndfVend As Double
        Dim kumzahl As Double
        Dim Zinseszinskorrektur As Double
        Dim faktorsaver As Double
        Dim Abzins360 As Integer
        Dim Fakt, j As Integer
        ' Header and layout are written only when a table is wanted. Columns 0, 4 and 5 get width
        ' 0, so the years and days columns are filled but stay hidden.
        If rech = 1 Then
            fg2.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
            fg2.Rows.Count = fg.Rows.Count
            fg2.Cols.Count = 9
            j = 0
            fg2(0, 1) = "Datum"
            fg2(0, 2) = "Betrag"
            fg2(0, 3) = "kum. Zahlungen"
            fg2(0, 4) = "Jahre"
            fg2(0, 5) = "Tage"
            fg2(0, 6) = "Faktor " & Format(Abzins, "##,##0.00000") & "%"
            fg2(0, 7) = "Endwert"
            fg2(0, 8) = "kum. Endwert"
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
        ' Both totals start at zero on every call, so repeated calls from the rate search do not
        ' carry sums over.
        Vendwert = 0
        kumzahl = 0
        ' With no valid start date the first payment date is used. startdatum is a String, so the
        ' Date from CDate is stored back as text.
        If IsDate(startdatum) = False Then startdatum = CDate(fg(1, 1))
        s2 = startdatum
        For i = 1 To fg.Rows.Count - 1
            ' Endfaktor receives the ZinstagePANGV day count from this payment to the last row's
            ' date. Abdiskont keeps an integer copy for the display columns before Endfaktor is
            ' reused below as a leftover-day count.
            ZinstagePANGV(fg(i, 1), fg(fg.Rows.Count - 1, 1), Endfaktor)
            Abdiskont = CInt(Endfaktor)
            Hdatum = CDate(fg(i, 1))
            Fakt = 0
            ' Puts the payment's day and month into the start date's year as day.month.year text.
            ' While that text is not a date, the day is stepped back by one, so 29 February in a
            ' non-leap start year becomes 28 February.
            s1 = Trim(CStr(Hdatum.Day - Fakt) & "." & CStr(Hdatum.Month) & "." & CStr(s2.Year))
            While IsDate(s1) = False
                Fakt = Fakt + 1
                s1 = Trim(CStr(Hdatum.Day - Fakt) & "." & CStr(Hdatum.Month) & "." & CStr(s2.Year))
            End While
            Hdatum = CDate(s1)
            ' Days between the shifted payment date and the start date, folded into 0..359 by the
            ' next lines. Fix truncates toward zero, so 400 becomes 40, and -30 stays -30 until
            ' 360 is added, giving 330.
            ZinstagePANGV(Hdatum, s2, Abzins360)
            Abzins360 = Abzins360 - Fix(Abzins360 / 360) * 360
            If Abzins360 < 0 Then
                Abzins360 = 360 + Abzins360
            End If
            ' Leibtage is the term left after removing that offset. When it is positive, the
            ' offset is charged as a simple-interest stub on the amount and only Leibtage is
            ' compounded. Example at 10%: 1000 with offset 90 and term 450 gives a stub of 25,
            ' then 1025 × 1.1 = 1127.50, and faktorsaver = 1.025 × 1.1 = 1.1275.
            Leibtage = CInt(Endfaktor - Abzins360)
            If Leibtage > 0 Then
                Zinseszinskorrektur = Abzins360 / 360 * (Abzins / 100) * fg(i, 4)
                Endfaktor2 = fg(i, 4) + Zinseszinskorrektur
                Jahre = CInt(Fix(Leibtage / 360))
                Endfaktor = Leibtage - Jahre * 360
                Faktor = (1 + (Abzins / 100)) ^ Jahre * (1 + ((Abzins / 100 * Endfaktor) / 360))
                EndfVend = Endfaktor2 * Faktor
                Vendwert = Vendwert + EndfVend
                ' faktorsaver is the combined growth factor of stub and term, and is what the
                ' table shows in column 6.
                faktorsaver = ((1 + Abzins360 / 360 * (Abzins / 100)) * Faktor)
            Else
                ' Otherwise the whole term is split into 360-day years and leftover days. For 400
                ' days at 10% that gives 1.1 × (1 + 0.1 × 40/360) ≈ 1.112222, so 1000 grows to
                ' about 1112.22.
                Jahre = CInt(Fix(Endfaktor / 360))
                Endfaktor = Endfaktor - Jahre * 360
                Faktor = (1 + (Abzins / 100)) ^ Jahre * (1 + ((Abzins / 100 * Endfaktor) / 360))
                EndfVend = fg(i, 4) * Faktor
                Vendwert = Vendwert + EndfVend
                faktorsaver = Faktor
            End If
            ' The running sum of amounts includes zero amounts, but only non-zero amounts get a
            ' table row.
            kumzahl = kumzahl + fg(i, 4)
            If rech = 1 And fg(i, 4) <> 0 Then
                j = j + 1
                ' Columns 4 and 5 show the unshifted term from Abdiskont as whole years and
                ' leftover days, not the split used for the factor.
                Jahre = CInt(Fix(Abdiskont / 360))
                Abdiskont = Abdiskont - Jahre * 360
                fg2(j, 1) = fg(i, 1)
                fg2(j, 2) = fg(i, 4)
                fg2(j, 3) = kumzahl
                fg2(j, 4) = Jahre
                fg2(j, 5) = Abdiskont
                fg2(j, 6) = faktorsaver
                fg2(j, 7) = EndfVend
                fg2(j, 8) = Vendwert
            End If

        Next i
        ' Trims the table to the header plus the rows written. This runs even when rech is not 1,
        ' so fg2 must always be a grid.
        fg2.Rows.Count = j + 1
    End Sub



    ''' <summary>
    ''' Computes into kumbar the value at startdatum of the rows dated on or after it. Each amount
    ''' is grown to the last row's date exactly as VendwertPAngVAlt does. It is then scaled by the
    ''' growth over the whole span from the start date to that last date.
    ''' </summary>
    Sub BarwertPangVAlt(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Abzins As Double, ByVal startdatum As String, ByVal rech As Byte, ByRef kumbar As Double, ByRef fg2 As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim Faktor As Double
        Dim i As Integer
        Dim Jahre As Integer
        Dim Hdatum As Date
        Dim s2 As Date
        Dim Leibtage As Integer
        Dim Endfaktor As Single
        Dim barwert As Double
        Dim Endfaktor2 As Double
        Dim kumbarwert As Double
        Dim kumzahl As Double
        Dim kumfaktor As Double
        Dim Zinseszinskorrektur As Double
        Dim faktorsaver As Double
        Dim divisorsaver As Double
        Dim kumbar100 As Double
        Dim Abzins360 As Integer
        Dim j As Integer

        ' Same nine-column layout as VendwertPAngVAlt, but with column 6 titled as a divisor and
        ' columns 7 and 8 as present values.
        If rech = 1 Then
            fg2.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
            fg2.Rows.Count = fg.Rows.Count
            fg2.Cols.Count = 9

            fg2(0, 1) = "Datum"
            fg2(0, 2) = "Betrag"
            fg2(0, 3) = "kum. Zahlungen"
            fg2(0, 4) = "Jahre"
            fg2(0, 5) = "Tage"
            fg2(0, 6) = "Divisor " & Format(Abzins, "##,##0.00000") & "%"
            fg2(0, 7) = "Barwert"
            fg2(0, 8) = "kum. Barwert"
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

        kumbarwert = 0
        kumbar100 = 0
        kumbar = 0
        kumzahl = 0

        ' Falls back to the first payment date when startdatum is not a date.
        If IsDate(startdatum) = False Then startdatum = CDate(fg(1, 1))
        j = 0
        Dim s3 As Date = startdatum
        ' kumfaktor is the growth factor from the start to the last date, with whole 360-day years
        ' compounded and leftover days at simple interest. For 720 days at 10% it is 1.21.
        ZinstagePANGV(s3, fg(fg.Rows.Count - 1, 1), Endfaktor)
        Jahre = CInt(Fix(Endfaktor / 360))
        Endfaktor = Endfaktor - Jahre * 360
        kumfaktor = (1 + (Abzins / 100)) ^ Jahre * (1 + ((Abzins / 100 * Endfaktor) / 360))

        For i = 1 To fg.Rows.Count - 1
            ' Rows dated before the start are skipped entirely and add nothing to any sum or to
            ' the table.
            If fg(i, 1) >= startdatum Then
                ZinstagePANGV(fg(i, 1), fg(fg.Rows.Count - 1, 1), Endfaktor)
                Hdatum = CDate(fg(i, 1))
                ' Moves the payment's day and month into the start year. The offset to the start
                ' is then folded into 0..359 as in VendwertPAngVAlt.
                s2 = CDate(Trim(CStr(Hdatum.Day) & "." & CStr(Hdatum.Month) & "." & CStr(s3.Year)))

                ZinstagePANGV(s2, s3, Abzins360)

                Abzins360 = Abzins360 - Fix(Abzins360 / 360) * 360
                If Abzins360 < 0 Then Abzins360 = 360 + Abzins360
                Leibtage = CInt(Endfaktor - Abzins360)
                ' Same stub-or-plain split as in VendwertPAngVAlt. faktorsaver ends as the growth
                ' factor from this payment to the last date.
                If Leibtage > 0 Then


                    Zinseszinskorrektur = Abzins360 / 360 * (Abzins / 100) * fg(i, 4)
                    Endfaktor2 = fg(i, 4) + Zinseszinskorrektur

                    Jahre = CInt(Fix(Leibtage / 360))
                    Endfaktor = Leibtage - Jahre * 360
                    Faktor = (1 + (Abzins / 100)) ^ Jahre * (1 + ((Abzins / 100 * Endfaktor) / 360))
                    barwert = Endfaktor2 * Faktor
                    kumbarwert = kumbarwert + barwert
                    faktorsaver = ((1 + Abzins360 / 360 * (Abzins / 100)) * Faktor)
                Else
                    Jahre = CInt(Fix(Endfaktor / 360))
                    Endfaktor = Endfaktor - Jahre * 360
                    Faktor = (1 + (Abzins / 100)) ^ Jahre * (1 + ((Abzins / 100 * Endfaktor) / 360))
                    barwert = fg(i, 4) * Faktor
                    kumbarwert = kumbarwert + barwert
                    faktorsaver = Faktor

                End If
                kumzahl = kumzahl + fg(i, 4)
                ' The ratio of growth to the end date over growth across the whole span discounts
                ' the amount to the start date. At 10% over 720 days, a payment 360 days after the
                ' start grows by 1.1, so 1.1/1.21 ≈ 0.90909 and 1000 counts as 909.09. A zero
                ' ratio is replaced by 1.
                divisorsaver = Math.Abs(faktorsaver / kumfaktor)
                If divisorsaver = 0 Then divisorsaver = 1
                kumbar100 = fg(i, 4) * divisorsaver
                ' kumbar, the routine's result, sums these discounted amounts.
                kumbar = kumbar + kumbar100

                If rech = 1 And fg(i, 4) <> 0 Then
                    j = j + 1
                    fg2(j, 1) = fg(i, 1)
                    fg2(j, 2) = fg(i, 4)
                    fg2(j, 3) = kumzahl
                    fg2(j, 4) = Jahre
                    ' Column 5 receives the leftover days of whichever branch ran. Column 6 shows
                    ' the reciprocal of the ratio, i.e. the divisor.
                    fg2(j, 5) = Endfaktor
                    fg2(j, 6) = 1 / divisorsaver
                    fg2(j, 7) = kumbar100
                    fg2(j, 8) = kumbar

                End If
            End If
        Next

        fg2.Rows.Count = j + 1


    End Sub

    ''' <summary>
    ''' Diese Routine ermittelt den Barwert einer Zahlungsreihe nach Barwertmodulmethode mit Angabe von Zahlungstermin und Abzinssatz
    ''' </summary>
    ''' <param name="fg">Zahlungstabelle</param>
    ''' <param name="fg2">fertige Barwerttabelle</param>
    ''' <param name="startdatum">Daten oder Anfangsdatum der Zahlungsreihe</param>
    ''' <param name="Abzins">Abzinssatz</param>
    ''' <param name="rech">Moeglichkeit Tabelle zu berechnen</param>
    ''' <param name="Barwert">kumulierter Barwert der Zahlungsreihe</param>
    Sub BarwertPAngVNeuBar(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Abzins As Double, ByVal startdatum As String, ByVal rech As Byte, ByRef Barwert As Double, ByRef fg2 As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim Faktor As Double
        Dim i, I2 As Integer
        Dim Jahre As Integer
        Dim Monat As Integer
        Dim Endfaktor1 As Single

        If rech = 1 Then
            fg2.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
            fg2.Rows.Count = fg.Rows.Count
            fg2.Cols.Count = 9
            fg2(0, 1) = "Datum"
            fg2(0, 2) = "Betrag"
            fg2(0, 3) = "kum. Zahlungen"
            fg2(0, 4) = "Jahre"
            fg2(0, 5) = "Tage"
            fg2(0, 6) = "Divisor " & Format(Abzins, "##,##0.00000") & "%"
            fg2(0, 7) = "Barwert"
            fg2(0, 8) = "kum. Barwert"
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

        ' Barwert and the running amount sum are reset on each call.
        Barwert = 0
        Dim bbbiskd As Double = 0
        ' Falls back to the first payment date when startdatum is not a date.
        If IsDate(startdatum) = False Then startdatum = CDate(fg(1, 1))
        I2 = 0
        For i = 1 To fg.Rows.Count - 1
            ' Only rows dated on or after the start are valued or listed.
            If fg(i, 1) >= startdatum Then
                Dim s3 As String = startdatum
                ' Endfaktor1 starts as the ZinstagePANGV day count from the start to this payment.
                ' It is then rebuilt as an approximate calendar count: whole 360-day years become
                ' 365 days, whole 30-day months become 30.4166666 days, and leftover days stay as
                ' they are.
                ZinstagePANGV(s3, fg(i, 1), Endfaktor1)
                Jahre = CInt(Fix(Endfaktor1 / 360))
                Endfaktor1 = Endfaktor1 - Jahre * 360
                Monat = CInt(Fix(Endfaktor1 / 30))
                Endfaktor1 = Endfaktor1 - Monat * 30
                Endfaktor1 = Endfaktor1 + Jahre * 365 + Monat * 30.4166666
                ' Example: 400 counted days are 1 year, 1 month and 10 days, so 405.4166666 days.
                ' At 10% the divisor is 1.1^(405.42/365) ≈ 1.1117, and 1000 is worth about 899.5
                ' at the start.
                Faktor = (1 + (Abzins / 100)) ^ (Endfaktor1 / 365)
                Barwert = Barwert + fg(i, 4) * 1 / Faktor
                ' bbbiskd is the running sum of undiscounted amounts shown in column 3.
                bbbiskd = bbbiskd + fg(i, 4)
                If rech = 1 And fg(i, 4) <> 0 Then
                    I2 = I2 + 1
                    fg2(I2, 1) = fg(i, 1)
                    fg2(I2, 2) = fg(i, 4)
                    fg2(I2, 3) = bbbiskd
                    fg2(I2, 4) = Jahre
                    ' Column 5 shows the converted day count, not the ZinstagePANGV count.
                    fg2(I2, 5) = Endfaktor1
                    fg2(I2, 6) = Faktor
                    fg2(I2, 7) = fg(i, 4) * 1 / Faktor
                    fg2(I2, 8) = Barwert
                End If
            End If
        Next
        fg2.Rows.Count = I2 + 1

    End Sub

    ''' <summary>
    ''' Diese Routine ermittelt den Barwert mit taggenauer Diskontierung nach ISMA mit unterjaehriger Diskontierung
    ''' </summary>
    ''' <param name="fg">Zahlungstabelle</param>
    ''' <param name="Abzins">Abzinssatz</param>
    ''' <param name="startdatum">Datum oder Anfangsdatum der Zahlungsreihe</param>
    ''' <param name="rech">Moeglichkeit Tabelle zu berechnen</param>
    ''' <param name="Barwert">Barwert der Zahlungsreihe</param>
    ''' <param name="fg2">Barwerttabelle</param>
    Sub BarwertISMABar(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Abzins As Double, ByVal startdatum As String, ByVal rech As Byte, ByRef Barwert As Double, ByRef fg2 As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim Faktor As Double
        Dim i, I2 As Integer
        Dim Jahre As Integer

        'For taggenaue Diskontierung

        If rech = 1 Then
            fg2.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
            fg2.Rows.Count = fg.Rows.Count
            fg2.Cols.Count = 9
            fg2(0, 1) = "Datum"
            fg2(0, 2) = "Betrag"
            fg2(0, 3) = "kum. Zahlungen"
            fg2(0, 4) = "Jahre"
            fg2(0, 5) = "Tage"
            fg2(0, 6) = "Divisor " & Format(Abzins, "##,##0.00000") & "%"
            fg2(0, 7) = "Barwert"
            fg2(0, 8) = "kum. Barwert"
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
        Dim bbbiskd As Double = 0
        ' Falls back to the first payment date when startdatum is not a date.
        If IsDate(startdatum) = False Then startdatum = CDate(fg(1, 1))
        I2 = 0
        For i = 1 To fg.Rows.Count - 1
            If fg(i, 1) >= startdatum Then
                Dim t1 As Double
                ' Counts calendar days with DateDiff; this is the only routine here not using
                ' ZinstagePANGV. The exponent uses a 365-day year, so 730 days at 10% divide by
                ' 1.21 and 1000 becomes 826.45.
                t1 = DateDiff(DateInterval.Day, CDate(startdatum), CDate(fg(i, 1)))
                Faktor = (1 + (Abzins / 100)) ^ (t1 / 365)
                Barwert = Barwert + fg(i, 4) / Faktor
                bbbiskd = bbbiskd + fg(i, 4)
                If rech = 1 And fg(i, 4) <> 0 Then
                    I2 = I2 + 1
                    fg2(I2, 1) = fg(i, 1)
                    fg2(I2, 2) = fg(i, 4)
                    fg2(I2, 3) = bbbiskd
                    ' Jahre is not set in this routine, so hidden column 4 receives 0.
                    fg2(I2, 4) = Jahre
                    fg2(I2, 5) = t1
                    fg2(I2, 6) = Faktor
                    ' Reads back the amount just written to column 2, which equals fg(i, 4).
                    fg2(I2, 7) = fg2(I2, 2) * 1 / Faktor
                    fg2(I2, 8) = Barwert
                End If
            End If
        Next
        fg2.Rows.Count = I2 + 1

    End Sub
    ''' <summary>
    ''' Discounts the rows on or after the start date into Barwert with a compound divisor. Its
    ''' exponent is the ZinstagePANGV day count over 360, so 360 days at 10% divide by 1.1 and 180
    ''' days by about 1.0488.
    ''' </summary>
    Sub BarwertAIDBBAR(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Abzins As Double, ByVal startdatum As String, ByVal rech As Byte, ByRef Barwert As Double, ByRef fg2 As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim Faktor As Double
        Dim i, I2 As Integer
        Dim Jahre As Integer
        Dim t1 As Double

        'For taggenaue Diskontierung

        If rech = 1 Then
            fg2.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
            fg2.Rows.Count = fg.Rows.Count
            fg2.Cols.Count = 9
            fg2(0, 1) = "Datum"
            fg2(0, 2) = "Betrag"
            fg2(0, 3) = "kum. Zahlungen"
            fg2(0, 4) = "Jahre"
            fg2(0, 5) = "Tage"
            fg2(0, 6) = "Divisor " & Format(Abzins, "##,##0.00000") & "%"
            fg2(0, 7) = "Barwert"
            fg2(0, 8) = "kum. Barwert"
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
        Dim bbbiskd As Double = 0
        If IsDate(startdatum) = False Then startdatum = CDate(fg(1, 1))
        I2 = 0
        For i = 1 To fg.Rows.Count - 1
            If fg(i, 1) >= startdatum Then

                ' Days are counted from the start to the payment. Jahre is not set here, so hidden
                ' column 4 receives 0.
                ZinstagePANGV(startdatum, fg(i, 1), t1)
                Faktor = (1 + (Abzins / 100)) ^ (t1 / 360)
                Barwert = Barwert + fg(i, 4) / Faktor
                bbbiskd = bbbiskd + fg(i, 4)
                If rech = 1 And fg(i, 4) <> 0 Then
                    I2 = I2 + 1
                    fg2(I2, 1) = fg(i, 1)
                    fg2(I2, 2) = fg(i, 4)
                    fg2(I2, 3) = bbbiskd
                    fg2(I2, 4) = Jahre
                    fg2(I2, 5) = t1
                    fg2(I2, 6) = Faktor
                    fg2(I2, 7) = fg(i, 4) * 1 / Faktor
                    fg2(I2, 8) = Barwert
                End If
            End If
        Next
        fg2.Rows.Count = I2 + 1

    End Sub
    ''' <summary>
    ''' Discounts rows on or after the start date as KlassikBarwert does. In addition, when
    ''' einbeziehen is False, a payment falling on the start date itself is dropped from the totals
    ''' and its fg2 row hidden.
    ''' </summary>
    Sub KlassikBarwert_Erweitert(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Abzins As Double, ByVal RLZ As Single, ByVal startdatum As String, ByVal rech As Byte, ByVal einbeziehen As Boolean, ByRef Barwert As Double, ByRef fg2 As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim Faktor As Double
        Dim i, I2 As Integer
        Dim Jahre As Integer
        Dim Abzins360 As Integer

        ' Division ins Jahr

        If rech = 1 Then
            ' Columns 4 and 5 are visible in this layout, so the years and leftover days used for
            ' each divisor are shown.
            fg2.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
            fg2.Rows.Count = fg.Rows.Count
            fg2.Cols.Count = 9
            fg2(0, 1) = "Datum"
            fg2(0, 2) = "Betrag"
            fg2(0, 3) = "kum. Zahlungen"
            fg2(0, 4) = "Jahre"
            fg2(0, 5) = "Tage"
            fg2(0, 6) = "Divisor " & Format(Abzins, "##,##0.00000") & "%"
            fg2(0, 7) = "Barwert"
            fg2(0, 8) = "kum. Barwert"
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
        Dim bbbiskd As Double = 0
        ' Falls back to the first payment date when startdatum is not a date.
        If IsDate(startdatum) = False Then startdatum = CDate(fg(1, 1))
        I2 = 0
        For i = 1 To fg.Rows.Count - 1
            If fg(i, 1) >= startdatum Then
                ' I2 advances for every row on or after the start, including zero amounts, so each
                ' such row gets a table line.
                I2 = I2 + 1
                ZinstagePANGV(startdatum, fg(i, 1), Abzins360)
                ' Tage100 keeps the full day count before it is split into years and leftover
                ' days.
                Dim Tage100 As Integer
                Tage100 = Abzins360
                Jahre = CInt(Fix(Abzins360 / 360))
                Abzins360 = Abzins360 - Jahre * 360
                ' Payments no more than RLZ days away are taken at face value. Beyond that, whole
                ' 360-day years compound and leftover days earn simple interest. For 400 days at
                ' 10% that is 1.1 × (1 + 40 × 0.1/360) ≈ 1.112222, so 1000 is worth about 899.10.
                If Tage100 > RLZ Then
                    Faktor = (1 + (Abzins / 100)) ^ (Jahre) * (1 + (Abzins360 * (Abzins / 100)) / 360)
                Else
                    Faktor = 1
                End If
                Barwert = Barwert + fg(i, 4) * 1 / Faktor
                ' With zero days and einbeziehen False, the running total is set to zero after
                ' this payment was added, so it and every earlier row drop out of Barwert. fg2 row
                ' i is also given height 0. Row heights are set whatever rech is.
                If Tage100 = 0 And einbeziehen = False Then
                    Barwert = 0 'Tage100 wird Zinseszins einbezogen: Ja / Nein
                    fg2.Rows(i).Height = 0
                Else
                    fg2.Rows(i).Height = 20
                End If
                ' The cumulative amount in column 3 skips such start-date payments only when they
                ' are excluded.
                If Tage100 <> 0 Or einbeziehen = True Then
                    bbbiskd = bbbiskd + fg(i, 4)
                End If

                If rech = 1 Then
                    fg2(I2, 1) = fg(i, 1)
                    fg2(I2, 2) = fg(i, 4)
                    fg2(I2, 3) = bbbiskd
                    fg2(I2, 4) = Jahre
                    fg2(I2, 5) = Abzins360
                    fg2(I2, 6) = Faktor
                    fg2(I2, 7) = fg(i, 4) * 1 / Faktor
                    fg2(I2, 8) = Barwert
                End If

            End If


        Next
        fg2.Rows.Count = I2 + 1
    End Sub

    ''' <summary>
    ''' Same discounting as KlassikBarwert_Erweitert, but every row on or after the start date
    ''' counts, including those on the start date, and no rows are hidden.
    ''' </summary>
    Sub KlassikBarwert(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Abzins As Double, ByVal RLZ As Single, ByVal startdatum As String, ByVal rech As Byte, ByRef Barwert As Double, ByRef fg2 As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim Faktor As Double
        Dim i, I2 As Integer
        Dim Jahre As Integer
        Dim Abzins360 As Integer

        ' Division ins Jahr

        If rech = 1 Then
            fg2.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
            fg2.Rows.Count = fg.Rows.Count
            fg2.Cols.Count = 9
            fg2(0, 1) = "Datum"
            fg2(0, 2) = "Betrag"
            fg2(0, 3) = "kum. Zahlungen"
            fg2(0, 4) = "Jahre"
            fg2(0, 5) = "Tage"
            fg2(0, 6) = "Divisor " & Format(Abzins, "##,##0.00000") & "%"
            fg2(0, 7) = "Barwert"
            fg2(0, 8) = "kum. Barwert"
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
        Dim bbbiskd As Double = 0
        ' Falls back to the first payment date when startdatum is not a date.
        If IsDate(startdatum) = False Then startdatum = CDate(fg(1, 1))
        I2 = 0
        For i = 1 To fg.Rows.Count - 1
            If fg(i, 1) >= startdatum Then
                I2 = I2 + 1
                ZinstagePANGV(startdatum, fg(i, 1), Abzins360)
                Dim Tage100 As Integer
                Tage100 = Abzins360
                Jahre = CInt(Fix(Abzins360 / 360))
                Abzins360 = Abzins360 - Jahre * 360
                ' With RLZ 30, a payment 20 days out keeps factor 1, while one 400 days out
                ' divides by about 1.112222 at 10%.
                If Tage100 > RLZ Then
                    Faktor = (1 + (Abzins / 100)) ^ (Jahre) * (1 + (Abzins360 * (Abzins / 100)) / 360)
                Else
                    Faktor = 1
                End If
                Barwert = Barwert + fg(i, 4) * 1 / Faktor

                ' The running amount sum includes every valued row, zero amounts too.
                bbbiskd = bbbiskd + fg(i, 4)

                If rech = 1 Then
                    fg2(I2, 1) = fg(i, 1)
                    fg2(I2, 2) = fg(i, 4)
                    fg2(I2, 3) = bbbiskd
                    fg2(I2, 4) = Jahre
                    fg2(I2, 5) = Abzins360
                    fg2(I2, 6) = Faktor
                    fg2(I2, 7) = fg(i, 4) * 1 / Faktor
                    fg2(I2, 8) = Barwert
                End If

            End If
        Next
        fg2.Rows.Count = I2 + 1
    End Sub

    ''' <summary>
    ''' Grows each row dated on or before enddatum to that date and sums the results into Vendwert.
    ''' Whole 360-day years are compounded and leftover days earn simple interest. Rows after
    ''' enddatum are skipped.
    ''' </summary>
    Sub KlassikVendwert(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Abzins As Double, ByVal enddatum As String, ByVal rech As Byte, ByRef Vendwert As Double, ByRef fg2 As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim Faktor As Double
        Dim i, I2 As Integer
        Dim Jahre As Integer
        Dim Abzins360 As Integer

        If rech = 1 Then
            fg2.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
            fg2.Rows.Count = fg.Rows.Count
            fg2.Cols.Count = 9
            fg2(0, 1) = "Datum"
            fg2(0, 2) = "Betrag"
            fg2(0, 3) = "kum. Zahlungen"
            fg2(0, 4) = "Jahre"
            fg2(0, 5) = "Tage"
            fg2(0, 6) = "Faktor " & Format(Abzins, "##,##0.00000") & "%"
            fg2(0, 7) = "Vermögensendwert"
            fg2(0, 8) = "kum. Vendwert"
            fg2.Cols(0).Width = 0
            fg2.Cols(1).Width = 70
            fg2.Cols(2).Width = 100
            fg2.Cols(3).Width = 100
            fg2.Cols(4).Width = 40
            fg2.Cols(5).Width = 40
            fg2.Cols(6).Width = 110
            fg2.Cols(7).Width = 100
            fg2.Cols(8).Width = 100
            ' Unlike the discounting tables, columns 4 and 5 are shown here and the table is
            ' wider.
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
        Dim bbbiskd As Double = 0
        ' With no valid end date, the last row's date is used, mirroring the start-date fallback
        ' of the discounting routines.
        If IsDate(enddatum) = False Then enddatum = CDate(fg(fg.Rows.Count - 1, 1))
        I2 = 0
        For i = 1 To fg.Rows.Count - 1
            If fg(i, 1) <= enddatum Then
                I2 = I2 + 1
                ' The day count runs from the payment to the end date, so later payments grow
                ' less. At 10%, a payment 400 days before the end grows by about 1.112222, and
                ' 1000 becomes 1112.22.
                ZinstagePANGV(fg(i, 1), enddatum, Abzins360)
                Jahre = CInt(Fix(Abzins360 / 360))
                Abzins360 = Abzins360 - Jahre * 360
                Faktor = (1 + (Abzins / 100)) ^ (Jahre) * (1 + (Abzins360 * (Abzins / 100)) / 360)
                Vendwert = Vendwert + fg(i, 4) * Faktor
                bbbiskd = bbbiskd + fg(i, 4)
                If rech = 1 Then
                    fg2(I2, 1) = fg(i, 1)
                    fg2(I2, 2) = fg(i, 4)
                    fg2(I2, 3) = bbbiskd
                    fg2(I2, 4) = Jahre
                    fg2(I2, 5) = Abzins360
                    fg2(I2, 6) = Faktor
                    fg2(I2, 7) = fg(i, 4) * Faktor
                    fg2(I2, 8) = Vendwert
                End If

            End If
        Next
        fg2.Rows.Count = I2 + 1
    End Sub

    ''' <summary>
    ''' Finds the rate at which the chosen convention values the series at zero. effzart 0 uses the
    ''' future value, 1 ZinstagePANGV days over 360, 2 calendar days over 365, and 3 the
    ''' 30.4166666-day month rule. effzins1 returns the rate in percent; Meldung False keeps its
    ''' two messages back.
    ''' </summary>
    Sub effzinsglobal(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal effzart As Byte, ByRef fg2 As C1.Win.C1FlexGrid.C1FlexGrid, ByRef effzins1 As Double, ByRef Existiert As Boolean, Optional ByVal Meldung As Boolean = True)
        Dim i, Jahre, Abzins360, q2, sucher, sucher2, xx As Integer
        Dim Faktor, FVAbgez1, rechnen1, minzins, maxzins, minFVAbgez, maxFVAbgez As Double
        Dim minmaxzins, minmaxmax, maxmaxmin, minmaxmin, FVAbsolut As Double
        Dim Datum As String
        Dim text, erg As String

        Try
            ' Counts sign changes between successive non-zero amounts; zero amounts keep the
            ' previous sign, so +100, 0, -50 counts one change. With no change no rate can bring
            ' the value to zero, so the routine returns 0 with Existiert False.
            sucher2 = 0
            Dim z As Double
            xx = 0
            For i = 1 To fg.Rows.Count - 1
                If (fg(i, 4) < 0 And xx > 0) Or (fg(i, 4) > 0 And xx < 0) Then
                    sucher2 = sucher2 + 1
                End If
                If (fg(i, 4) < 0) Then
                    xx = -1
                ElseIf (fg(i, 4) > 0) Then
                    xx = +1
                End If
            Next
            If sucher2 < 1 Then
                text = "Es gibt nur Ein- bzw. nur Auszahlungen. Ein Effektivzinssatz existiert nicht !"
                If Meldung Then erg = (MsgBox(text, MsgBoxStyle.OkOnly, "Zahlungsreihe"))
                effzins1 = 0
                Existiert = False
                Exit Sub
            End If

            sucher = 0
            maxmaxmin = 0
            minmaxzins = 0
            minmaxmin = 0
            minmaxmax = 0
            q2 = 0
            ' The search starts from two rates, 10% and then 1%. Each is valued by the routine
            ' chosen by effzart with rech 1, so fg2 is rebuilt on every evaluation and ends up
            ' showing the last one.
            rechnen1 = 10
            minzins = 0
            maxzins = 0
            minFVAbgez = 0
            maxFVAbgez = 0
            Select Case effzart  'Abhängig von den bereits ermittelten Vergleichszahlen Berechnung in Abh. von Effzbart
                Case 0 'Vendbar
                    ' Datum is never assigned, so each called routine falls back to the first
                    ' payment date as its start.
                    VendwertPAngVAlt(fg, rechnen1, Datum, 1, FVAbgez1, fg2)
                    ' For convention 0, the future value at the last date is divided by the growth
                    ' factor over the whole span, turning it into a value at the first date.
                    ZinstagePANGV(fg(1, 1), fg(fg.Rows.Count - 1, 1), Abzins360)
                    Jahre = CInt(Fix(Abzins360 / 360))
                    Abzins360 = Abzins360 - Jahre * 360
                    Faktor = (1 + rechnen1 / 100) ^ (Jahre) * (1 + rechnen1 / 100 * Abzins360 / 360)
                    FVAbgez1 = FVAbgez1 * 1 / Faktor
                Case 1 'TaggAID
                    BarwertAIDBBAR(fg, rechnen1, Datum, 1, FVAbgez1, fg2)
                Case 2 'TaggISMA
                    BarwertISMABar(fg, rechnen1, Datum, 1, FVAbgez1, fg2)
                Case 3 'Barwertmod
                    BarwertPAngVNeuBar(fg, rechnen1, Datum, 1, FVAbgez1, fg2)
            End Select
            ' minzins/minFVAbgez and maxzins/maxFVAbgez hold the two latest points.
            ' minmaxzins/minmaxmax and maxmaxmin/minmaxmin keep the 10% and 1% ends as a bracket.
            minzins = rechnen1
            minFVAbgez = FVAbgez1
            minmaxzins = minzins
            minmaxmax = minFVAbgez
            rechnen1 = 1
            Select Case effzart  'Abhängig von den bereits ermittelten Vergleichszahlen Berechnung in Abh. von Effzbart
                Case 0 'Vendbar
                    VendwertPAngVAlt(fg, rechnen1, Datum, 1, FVAbgez1, fg2)
                    ZinstagePANGV(fg(1, 1), fg(fg.Rows.Count - 1, 1), Abzins360)
                    Jahre = CInt(Fix(Abzins360 / 360))
                    Abzins360 = Abzins360 - Jahre * 360
                    Faktor = (1 + rechnen1 / 100) ^ (Jahre) * (1 + rechnen1 / 100 * Abzins360 / 360)
                    FVAbgez1 = FVAbgez1 * 1 / Faktor
                Case 1 'TaggAID
                    BarwertAIDBBAR(fg, rechnen1, Datum, 1, FVAbgez1, fg2)
                Case 2 'TaggISMA
                    BarwertISMABar(fg, rechnen1, Datum, 1, FVAbgez1, fg2)
                Case 3 'Barwertmod
                    BarwertPAngVNeuBar(fg, rechnen1, Datum, 1, FVAbgez1, fg2)
            End Select
            maxzins = rechnen1
            maxFVAbgez = FVAbgez1
            maxmaxmin = maxzins
            minmaxmin = maxFVAbgez
            ' sucher becomes 1 only if the values at 10% and 1% have opposite signs or one is
            ' zero, i.e. when they bracket a root.
            If sucher = 0 Then
                If (minmaxmax >= 0 And minmaxmin <= 0) Or (minmaxmax <= 0 And minmaxmin >= 0) Then
                    sucher = 1
                End If
            End If
            'Iteration nach der unechten regula falsi -------------------------------------------------------
            If Math.Abs(minFVAbgez) < Math.Abs(maxFVAbgez) Then
                FVAbsolut = Math.Abs(minFVAbgez) 'Begrenzung der Ausgabezahlen ist besser als die Statische
            Else                                 'Festlegung über eine Null
                FVAbsolut = Math.Abs(maxFVAbgez)
            End If

            Do
                q2 = q2 + 1
                ' Equal values would make the secant step divide by zero, so the loop ends
                ' instead.
                If maxFVAbgez = minFVAbgez Then Exit Do
                ' Secant step through the last two points, in fractions. With -50 at 10% and +40
                ' at 1%, z = 0.10 - (-50)(0.01 - 0.10)/(40 + 50) = 0.05, so 5% is tried next.
                z = minzins / 100 - minFVAbgez * (maxzins / 100 - minzins / 100) / (maxFVAbgez - minFVAbgez)
                If sucher = 1 Then
                    ' When a bracket exists and the secant step lands on or outside it, the
                    ' bracket is bisected instead; the midpoint of 10% and 1% is 5.5%.
                    If z >= minmaxzins / 100 Or z <= maxmaxmin / 100 Then
                        z = (minmaxzins + maxmaxmin) / 200
                    End If
                End If
                rechnen1 = z * 100
                ' The newest point becomes the older one before z is evaluated.
                minzins = maxzins
                minFVAbgez = maxFVAbgez
                Select Case effzart  'Abhängig von den bereits ermittelten Vergleichszahlen Berechnung in Abh. von Effzbart
                    Case 0 'Vendbar
                        VendwertPAngVAlt(fg, rechnen1, Datum, 1, FVAbgez1, fg2)
                        ZinstagePANGV(fg(1, 1), fg(fg.Rows.Count - 1, 1), Abzins360)
                        Jahre = CInt(Fix(Abzins360 / 360))
                        Abzins360 = Abzins360 - Jahre * 360
                        Faktor = (1 + rechnen1 / 100) ^ (Jahre) * (1 + rechnen1 / 100 * Abzins360 / 360)
                        FVAbgez1 = FVAbgez1 * 1 / Faktor
                    Case 1 'TaggAID
                        BarwertAIDBBAR(fg, rechnen1, Datum, 1, FVAbgez1, fg2)
                    Case 2 'TaggISMA
                        BarwertISMABar(fg, rechnen1, Datum, 1, FVAbgez1, fg2)
                    Case 3 'Barwertmod
                        BarwertPAngVNeuBar(fg, rechnen1, Datum, 1, FVAbgez1, fg2)
                End Select
                maxzins = rechnen1
                maxFVAbgez = FVAbgez1
                ' A rate on or outside the bracket leaves it unchanged, and Continue Do jumps
                ' straight to the Until test. Otherwise the new point replaces the bracket end
                ' whose value has the same sign, so the bracket keeps a sign change and shrinks.
                If sucher = 1 Then
                    If maxzins >= minmaxzins Or maxzins <= maxmaxmin Then
                        Continue Do
                    End If

                    If (maxFVAbgez > 0 And minmaxmax > 0) Or (maxFVAbgez < 0 And minmaxmax < 0) Then
                        minmaxzins = maxzins
                        minmaxmax = maxFVAbgez
                    ElseIf (maxFVAbgez < 0 And minmaxmin < 0) Or (maxFVAbgez > 0 And minmaxmin > 0) Then
                        maxmaxmin = maxzins
                        minmaxmin = maxFVAbgez
                    End If
                End If
            Loop Until Math.Abs(maxFVAbgez) < 0.00001 Or q2 = 50
            ' The loop ends at a value below 0.00001 in magnitude, after 50 passes, or when two
            ' values match. Only a final value above 1 in magnitude is treated as no unique rate,
            ' so values between these limits are accepted.
            If Math.Abs(maxFVAbgez) > 1 Then
                text = "Es konnte kein eindeutiger Effektivzinssatz ermittelt werden"
                Existiert = False
                If Meldung Then erg = MsgBox(text, MsgBoxStyle.OkOnly, "Zahlungsreihe")
                rechnen1 = 0
                Exit Sub
            End If
            ' The rate is rounded to five decimals through Format and converted back to Double on
            ' assignment.
            effzins1 = Format(rechnen1, "###,##.00000")
            Existiert = True
        Catch ex As Exception
            Existiert = False
        End Try
    End Sub


    ''' <summary>
    ''' Searches for the rate at which the series, discounted to the first row's date, is worth
    ''' zero. Discounting uses whole 360-day years compounded and leftover days at simple interest.
    ''' The routine then sets Meldetext and Empfehlung from the sign of that rate and from which
    ''' directions the search took.
    ''' </summary>
    Sub EffzinsAuto(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal eff1 As Double, ByVal eff2 As Double, ByRef Zins As Double, ByRef Meldetext As String, ByRef existiert As Boolean, ByRef fg2 As C1.Win.C1FlexGrid.C1FlexGrid, ByRef Empfehlung As String)
        ' in Empfehlung wird die Empfehlung für Hausbankkredit (Hausbank) oder Autohändlerkredit (Autohändler) gespeichert.
        Dim i, Jahre, pos, neg, Abzins360, j As Integer
        Dim Faktor, Barwert, Zins2, Zinsbetrag As Double

        existiert = False
        Meldetext = ""
        ' The search starts at eff1 + eff2 with a step of half that, but at least 20. For example,
        ' eff1 4 and eff2 6 start at 10% with a step of 20.
        Zins = eff1 + eff2
        Zins2 = Zins / 2
        If Zins2 < 20 Then Zins2 = 20
        Do
            j = j + 1
            Barwert = 0
            Zinsbetrag = 0
            ' Every row is valued; there is no start-date filter. fg2 is filled by row index i on
            ' each pass, so it must already have at least as many rows as fg, because the layout
            ' is only set after the loop.
            For i = 1 To fg.Rows.Count - 1
                ZinstagePANGV(CDate(fg(1, 1)), CDate(fg(i, 1)), Abzins360)
                Jahre = CInt(Fix(Abzins360 / 360))
                Abzins360 = Abzins360 - Jahre * 360
                Faktor = (1 + (Zins / 100)) ^ (Jahre) * (1 + ((Zins / 100 * Abzins360) / 360))
                Barwert = Barwert + fg(i, 4) * 1 / Faktor
                Zinsbetrag = Zinsbetrag + fg(i, 4)
                fg2(i, 1) = fg(i, 1)
                fg2(i, 2) = fg(i, 4)
                fg2(i, 3) = Zinsbetrag
                fg2(i, 4) = Jahre
                fg2(i, 5) = Abzins360
                fg2(i, 6) = Faktor
                fg2(i, 7) = fg(i, 4) * 1 / Faktor
                fg2(i, 8) = Barwert
            Next
            ' A positive value moves the rate down; a negative or zero one moves it up. pos and
            ' neg are never reset, so the step is halved only once both directions have occurred,
            ' and then on every later pass.
            If Barwert > 0 Then
                Zins = Zins - Zins2
                pos = 1
            Else
                Zins = Zins + Zins2
                neg = 1
            End If
            If pos = 1 And neg = 1 Then
                Zins2 = Zins2 / 2
            End If

        Loop Until Zins2 < 0.00001 Or Math.Abs(Barwert) < 0.1 Or j = 500 Or Math.Abs(Zins) > 5000
        'Nun neue Tabelle erstellen
        fg2.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        ' The table is laid out after the search with the final Zins in the header. Column 6 is
        ' formatted with two decimals here.
        fg2.Rows.Count = fg.Rows.Count
        fg2.Cols.Count = 9
        fg2(0, 1) = "Datum"
        fg2(0, 2) = "Betrag"
        fg2(0, 3) = "kum. Zahlungen"
        fg2(0, 4) = "Jahre"
        fg2(0, 5) = "Tage"
        fg2(0, 6) = "Divisor " & Format(Zins, "##,##0.00000") & "%"
        fg2(0, 7) = "Barwert"
        fg2(0, 8) = "kum. Barwert"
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
        'Ab hier Empfehlungstext:
        If Zins < 0 Then
            existiert = True
            Meldetext = "Barzahlung und Restfinanzierung über Hausbank ist vorteilhafter"
            Empfehlung = "Hausbankkredit"
        ElseIf Zins > 0 Then
            runden(Zins, 2)
            existiert = True
            Meldetext = "Nur wenn der Zinssatz ihres Kontokorrentkontos größer ist als der oben angegebene Vergleichszinssatz, ist Barkauf mit Finanzierung über die Hausbank vorteilhafter. Ansonsten: Kauf und Finanzierung über Autohändler. Der Vergleichszinssatz gilt sowohl für Guthaben als auch negative Salden auf dem Kontokorrentkonto."
            Empfehlung = "Hausbank wenn Kontokorrentzins größer " & CStr(Zins) & "%"
        End If
        ' These checks override the text above. If the value was only ever negative, or only ever
        ' positive, across more than one pass, no rate was bracketed and existiert is False.
        If pos = 0 And neg = 1 And j > 1 Then
            Meldetext = "Kauf und Finanzierung über den Autohändler ist vorteilhafter. Ein interner Zinssatz der Differenzinvestition existiert nicht."
            Empfehlung = "Autohändlerkredit"
            existiert = False
        End If
        If pos = 1 And neg = 0 And j > 1 Then
            Meldetext = "Barzahlung und Restfinanzierung über die Hausbank ist vorteilhafter. Ein interner Zinssatz der Differenzinvestition existiert nicht."
            existiert = False
            Empfehlung = "Hausbank"
        End If
        ' A value of exactly zero on the first pass means both choices are equal, and Zins is
        ' reported as 0.
        If j = 1 And Barwert = 0 Then
            Meldetext = "Beide Alternativen sind gleich gut !"
            Empfehlung = "Beide gleichwertig"
            Zins = 0
            existiert = True
        End If
        ' A remaining value above 0.1 in magnitude marks the result as not found, whatever was set
        ' before.
        If Math.Abs(Barwert) > 0.1 Then
            existiert = False
        End If
    End Sub

End Module
