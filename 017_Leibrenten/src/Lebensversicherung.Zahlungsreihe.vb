' Builds a month-by-month payment table for a life annuity in the Matrix grid and shows its total
' present value in L_Barwert. Row 1 is the valuation date Stichtag, and each further row steps
' abst months from an anchor date that keeps its day of month. Each row is filled with mortality
' values from sterbetafelBerechnungen and with expected payments, which are then discounted to
' Stichtag. The discount uses whole 360-day years compounded, plus simple interest for the
' remaining days. Rows continue until enddatum, and any exception is shown in TTs.
Imports C1.Win.C1FlexGrid
Partial Public Class Lebensversicherung
    Private Sub zahlungsreihe()
        Dim wert1 As Object
        Dim wert2 As Integer
        Dim Ende As Integer
        Dim updat As Integer
        Dim Ankertag As Integer

        Try
            ' da1 becomes the later of Datum1 and Stichtag, so it is never before Stichtag. Rows
            ' dated before da1 carry no payment.
            If Datum1.Value <= Stichtag.Value Then
                da1 = Stichtag.Value
            Else
                da1 = Datum1.Value
            End If

            Matrix.Clear()
            ' 1380 months plus header and spare rows give room for the longest schedule. The count
            ' is trimmed to the rows actually filled at Ende.
            Matrix.Rows.Count = 1391
            Matrix.Cols.Count = 20
            Matrix(0, 1) = "Datum"
            If check1.Checked = True Then
                Matrix(0, 2) = "Zahlung (+ +)"
            Else
                Matrix(0, 2) = "Zahlung (+)"
            End If
            Matrix(0, 3) = "Zahlung (+ -)"
            Matrix(0, 4) = "Zahlung (- +)"
            If check1.Checked = True Then
                Matrix(0, 5) = "Zahlung (- -)"
            Else
                Matrix(0, 5) = "Zahlung (-)"
            End If
            Matrix(0, 6) = "Alter P1"
            Matrix(0, 7) = "Alter P2"
            Matrix(0, 8) = "lx1 (P1)"
            Matrix(0, 9) = "lx2 (P2)"
            Matrix(0, 10) = "lx1(t)/lx1"
            Matrix(0, 11) = "lx2(t)/lx2"
            If check1.Checked = True Then
                Matrix(0, 12) = "P(+ +)"
            Else
                Matrix(0, 12) = "P(+)"
            End If
            Matrix(0, 13) = "P(+ -)"
            Matrix(0, 14) = "q(t)"
            If check1.Checked = True Then
                Matrix(0, 15) = "P(- -)"
            Else
                Matrix(0, 15) = "P(-)"
            End If
            Matrix(0, 16) = "Erwartungswert " & Combo10.Text
            Matrix(0, 17) = "Tage"
            Matrix(0, 18) = "Barwert"
            Matrix(0, 19) = "kum. Barwert"
            Ende = 0
            updat = 0
            dat3 = Gebdatum1.Value
            dat5 = Stichtag.Value

            wert1 = DateDiff("m", dat3, dat5)
            wert2 = Int(wert1 / 12)

            ' Without check3 the schedule ends 1380 months (115 years) after the birth date.
            If check3.Checked = True Then
                dat22 = Höchstdatum.Value
                enddatum = Höchstdatum.Value
            Else
                enddatum = DateAdd("m", 1380, dat3)
            End If

            dat24 = enddatum
            Matrix(1, 1) = DateAdd("m", 0, Stichtag.Value)
            If Leibrentenbetrag < 0 Then Leibrentenbetrag = 0
            Matrix(1, 2) = 0
            dat20 = Stichtag.Value
            Matrix(1, 3) = 0
            Matrix(1, 4) = 0
            Matrix(1, 5) = Leibrentenbetrag

            If check3.Checked = True And dat20 > dat22 Then
                Matrix(1, 2) = 0
                Matrix(1, 3) = 0
                Matrix(1, 4) = 0
                Matrix(1, 5) = 0
            End If
            ' dat20 equals Stichtag here, and da1 is never earlier, so this test always holds and
            ' row 1 never carries a payment.
            If dat20 < DateAdd("d", 1, da1) Then
                Matrix(1, 5) = 0
            End If

            ' The results are read back from Al2, lx2 and SuPx on the following lines.
            sterbetafelBerechnungen(Stichtag.Value, Gebdatum1.Value, Matrix(1, 1), Matrix(1, 6), Al2, lx1, lx2, SuPx, P1)

            Matrix(1, 6) = Al2
            Matrix(1, 8) = lx2
            Matrix(1, 10) = SuPx
            Matrix(1, 12) = Matrix(1, 10)

            Matrix(1, 14) = 0
            Matrix(1, 15) = 1 - Matrix(1, 10)

            ' The expected value is the payment on survival times the survival probability, plus
            ' the column 5 payment times the column 15 probability.
            Matrix(1, 16) =
            Matrix(1, 2) * Matrix(1, 10) +
            Matrix(1, 5) * Matrix(1, 15)

            ' The Str/Val round trip turns the percentage into a Double regardless of the decimal
            ' separator, so 3.5 becomes 0.035.
            zi = Val(Str(Zins.Value)) / 100

            ZinstagePANGV(Stichtag.Value, Matrix(1, 1), Tage)

            Matrix(1, 17) = Tage
            Jahre = Fix(Tage / 360)
            Tage = Tage - Jahre * 360

            ' For example, zi = 0.03 and 450 days give Jahre = 1 and Tage = 90, so Fak = 1.03 ×
            ' 1.0075 = 1.037725.
            Fak = (1 + zi) ^ Jahre * (1 + Tage * zi / 360)
            Matrix(1, 18) = Matrix(1, 16) / Fak

            Matrix(1, 19) = Matrix(1, 18)

            kumBarwert = Matrix(1, 19)

            ' The anchor date is Kuda with Stichtag's year appended. Its day of month is kept in
            ' Ankertag so later steps can restore it after short months.
            Hidat1 = Trim(Kuda & Year(Stichtag.Value))
            Ankertag = Hidat1.Day

            ' Steps from the anchor date in abst-month intervals until Stichtag is reached, for at
            ' most abst steps (11 for monthly steps).
            For i = 1 To Math.Max(abst, 12 \ abst - 1)
                If Hidat1 >= Stichtag.Value Then
                    Exit For
                End If
                Hidat1 = DateAdd("m", abst, Hidat1)
            Next

            ' Stepping back one interval lets the first pass through Wiederhole land again on the
            ' date where the loop stopped.
            Hidat1 = DateAdd("m", -abst, Hidat1)

            datensatz = 1

            ' Tagwert is the day as two-digit text, so it can replace the first two characters of
            ' a date string.
            If Ankertag >= 10 Then
                Tagwert = Ankertag
            Else
                Tagwert = Trim("0" + CStr(Ankertag))
            End If

            anz = 0
            Dynstufen = 0
            Betragneu = Leibrentenbetrag

Wiederhole:

            datensatz = datensatz + 1
            anz = anz + 1
            Hidat1 = DateAdd("m", abst, Hidat1)
            ' This takes the date text from its third character on and puts the anchor day in
            ' front. It relies on the date text beginning with a two-digit day.
            Hilfswert = Tagwert & Mid(Hidat1, 3, 8)
            tt = Tagwert

            ' If the anchor day does not exist in this month, the day is lowered until the date is
            ' valid. For example, 31 in February 2023 falls back to 28. The next step starts from
            ' Tagwert again, so 31 is restored in March.
            Do Until IsDate(Hilfswert)
                tt = tt - 1
                If tt >= 10 Then
                    Hilfswert = tt & Mid(Hidat1, 3, 8)
                Else
                    Hilfswert = Trim("0" & tt & Mid(Hidat1, 3, 8))
                End If
            Loop

            Hidat1 = Hilfswert
            ' With check3, the first date past enddatum still produces one row dated enddatum, and
            ' updat stops after that row. Otherwise the table ends here.
            If Hidat1 > enddatum Then
                If updat = 0 And check3.Checked = True Then
                    abbruchdatum = Hidat1
                    Hidat1 = enddatum
                    updat = 1
                Else
                    GoTo Ende
                End If
            End If

            If Betragneu < 0 Then Betragneu = 0

            Matrix(datensatz, 2) = 0
            Matrix(datensatz, 3) = 0
            Matrix(datensatz, 4) = 0
            Matrix(datensatz, 5) = Betragneu
            dat20 = Hidat1

            If check3.Checked = True And dat20 > dat22 Then
                Matrix(datensatz, 2) = 0
                Matrix(datensatz, 3) = 0
                Matrix(datensatz, 4) = 0
                Matrix(datensatz, 5) = 0
            End If

            ' The first date on or after da1 becomes a payment-free row dated da1. Hidat1 is moved
            ' back one interval so the next step reproduces the regular date. From then on, Ende =
            ' 1 keeps regular dates.
            If dat20 < DateAdd("d", 0, da1) Then
                Matrix(datensatz, 1) = Hidat1
                Matrix(datensatz, 5) = 0
            Else
                If Ende = 0 Then
                    Matrix(datensatz, 1) = DateAdd("d", 0, da1)
                    Hidat1 = DateAdd("m", -abst, Hidat1)
                    Matrix(datensatz, 5) = 0
                Else
                    Matrix(datensatz, 1) = Hidat1
                End If
                Ende = 1
            End If

            sterbetafelBerechnungen(Stichtag.Value, Gebdatum1.Value, Matrix(datensatz, 1), Matrix(datensatz, 6), Al2, lx1, lx2, SuPx, P1)

            Matrix(datensatz, 6) = Al2
            Matrix(datensatz, 8) = lx2
            Matrix(datensatz, 10) = SuPx

            Matrix(datensatz, 12) = Matrix(datensatz, 10)

            ' q(t) is the share of lx2 lost since the previous row. If the previous lx2 is zero,
            ' q(t) is taken as 1.
            If Matrix(datensatz - 1, 8) > 0 Then
                Matrix(datensatz, 14) = 1 - Matrix(datensatz, 8) / Matrix(datensatz - 1, 8)
            Else
                Matrix(datensatz, 14) = 1
            End If


            ' This is the probability of surviving to the previous row and then dropping out
            ' within this period.
            Matrix(datensatz, 15) = Matrix(datensatz - 1, 10) * Matrix(datensatz, 14)

            Matrix(datensatz, 16) =
                Matrix(datensatz, 2) * Matrix(datensatz, 10) +
                Matrix(datensatz, 5) * Matrix(datensatz, 15)

            ' On the final capped row, mortality uses enddatum, but discounting and the displayed
            ' date use the overshooting date.
            If updat = 1 Then
                Matrix(datensatz, 1) = abbruchdatum
            End If
            ZinstagePANGV(Stichtag.Value, Matrix(datensatz, 1), Tage)
            Matrix(datensatz, 17) = Tage
            Jahre = Fix(Tage / 360)
            Tage = Tage - Jahre * 360

            Fak = (1 + zi) ^ Jahre * (1 + Tage * zi / 360)
            Matrix(datensatz, 18) = Matrix(datensatz, 16) / Fak

            ' Each row adds its present value to the running total of the row above. The last
            ' filled row holds the total shown in L_Barwert.
            Matrix(datensatz, 19) = Matrix(datensatz - 1, 19) + Matrix(datensatz, 18)
            kumBarwert = Matrix(datensatz, 19)

            GoTo Wiederhole

Ende:

            ' datensatz was already advanced for the date that ended the loop, so rows 0 to
            ' datensatz − 1 remain.
            Matrix.Rows.Count = datensatz
            ' When allhilfe is 1, the label shows row 1's column 2 instead of the total.
            If allhilfe <> 1 Then
                L_Barwert.Text = Format(kumBarwert, "###,#0.00")
            Else
                L_Barwert.Text = Format(Matrix(1, 2), "###,#0.00")
            End If

            Matrix.Select(0, 0, 0, 0)
            Matrix.Rows(0).TextAlign = TextAlignEnum.CenterCenter
            ' A width of 0 hides a column, so columns 0, 2–4, 7, 9 and 11–13 stay filled but are
            ' not visible.
            Matrix.Cols(0).Width = 0
            Matrix.Cols(1).Width = 70
            Matrix.Cols(2).Width = 0
            Matrix.Cols(3).Width = 0
            Matrix.Cols(4).Width = 0
            Matrix.Cols(5).Width = 85
            Matrix.Cols(6).Width = 55
            Matrix.Cols(7).Width = 0
            Matrix.Cols(8).Width = 85
            Matrix.Cols(9).Width = 0
            Matrix.Cols(10).Width = 85
            Matrix.Cols(11).Width = 0
            Matrix.Cols(12).Width = 0
            Matrix.Cols(13).Width = 0
            Matrix.Cols(14).Width = 85
            Matrix.Cols(15).Width = 85
            Matrix.Cols(16).Width = 100
            Matrix.Cols(17).Width = 40
            Matrix.Cols(18).Width = 100
            Matrix.Cols(19).Width = 100
            Matrix.Width = 915
            Matrix.Cols(2).Format = "###,##.00"
            Matrix.Cols(3).Format = "###,##.00"
            Matrix.Cols(4).Format = "###,##.00"
            Matrix.Cols(5).Format = "###,##.00"
            Matrix.Cols(6).Format = "###,##.0000"
            Matrix.Cols(7).Format = "###,##.0000"
            Matrix.Cols(8).Format = "###,##.0000"
            Matrix.Cols(9).Format = "###,##.0000"
            Matrix.Cols(10).Format = "###,##.0000000000"
            Matrix.Cols(11).Format = "###,##.0000000000"
            Matrix.Cols(12).Format = "###,##.0000000000"
            Matrix.Cols(13).Format = "###,##.0000000000"
            Matrix.Cols(14).Format = "###,##.0000000000"
            Matrix.Cols(15).Format = "###,##.0000000000"
            Matrix.Cols(16).Format = "###,##.00"
            Matrix.Cols(18).Format = "###,##.00"
            Matrix.Cols(19).Format = "###,##.00"
            Matrix.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Catch ex As Exception
            ' Any failure leaves the grid as far as it was filled and shows only the message.
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
End Class
