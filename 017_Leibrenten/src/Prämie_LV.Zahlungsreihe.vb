' Builds a month-based schedule of life-annuity payments in the Matrix grid, weights each payment
' by mortality-table probabilities, discounts it to the reference date (Stichtag) and shows the
' cumulative present value in L_Barwert. Payment dates start from an anchor date and advance by
' abst months, keeping the anchor day and clamping it in shorter months. Each row calls
' sterbetafelBerechnungen for survival values and ZinstagePANGV for day counts. Row r reads row
' r-1's lx, survival and cumulative columns, so rows must be filled in order. Class-level fields
' such as Hidat1, Tage, Fak and kumBarwert carry state between the steps.
Partial Public Class Prämie_LV
    Inherits System.Windows.Forms.Form

    Private Sub zahlungsreihe()

        Try
            ' da1 is the later of Datum1 and Stichtag, so it is never before the reference date;
            ' payments dated before da1 are set to zero below.
            If Datum1.Value <= Stichtag.Value Then
                da1 = Stichtag.Value
            Else
                da1 = Datum1.Value
            End If
            Matrix.Clear()
            ' The grid starts with 1391 rows, enough for monthly rows up to the 1380-month default
            ' end; it is cut to the rows actually filled after the loop.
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

            Dim zu1 As Integer
            Dim abz As Integer
            Dim jah As Integer
            Dim dat18 As Date

            zu1 = 0
            abz = 0
            dat3 = Gebdatum1.Value
            dat5 = Stichtag.Value
            Dim Jahre1 As Object = DateDiff("m", dat3, dat5)
            jah = Int(Jahre1 / 12)
            If check3.Checked = True Then
                dat22 = Höchstdatum.Value
                enddatum = Höchstdatum.Value
            Else
                ' Without check3, the schedule ends 1380 months (115 years) after the birth date.
                enddatum = DateAdd("m", 1380, CDate(dat3))
            End If
            dat24 = enddatum

            Matrix(1, 1) = DateAdd("m", 0, Stichtag.Value)
            ' Negative annuity amounts are clamped to zero here and again for Betragneu in the
            ' loop.
            If Leibrentenbetrag < 0 Then Leibrentenbetrag = 0
            Matrix(1, 2) = 0
            dat20 = Stichtag.Value
            Matrix(1, 3) = 0
            Matrix(1, 4) = 0
            Matrix(1, 5) = Leibrentenbetrag


            '------------------- 2.3.2010 ---
            If check3.Checked = True And dat20 > dat22 Then
                Matrix(1, 2) = 0
                Matrix(1, 3) = 0
                Matrix(1, 4) = 0
                Matrix(1, 5) = 0
            End If

            dat18 = DateAdd("d", 1, da1)
            If dat20 < dat18 Then
                ' Since da1 is never before Stichtag, Stichtag is always earlier than da1 plus one
                ' day, so row 1 always carries a zero payment.
                Matrix(1, 5) = 0
            End If

            sterbetafelBerechnungen(Stichtag.Value, Gebdatum1.Value, CDate(Matrix(1, 1)), Matrix(1, 6), Al2, lx1, lx2, SuPx, P1)

            Matrix(1, 6) = Al2
            Matrix(1, 8) = lx2
            Matrix(1, 10) = SuPx
            Matrix(1, 12) = Matrix(1, 10)
            Matrix(1, 14) = 0
            Matrix(1, 15) = 1 - Matrix(1, 10)
            Matrix(1, 16) = Matrix(1, 2) * Matrix(1, 10) + Matrix(1, 5) * Matrix(1, 15)
            ' Str writes the rate with a period as the decimal separator and Val parses that form,
            ' giving a percentage turned into a fraction, for example 5 becomes 0.05.
            zi = Val(Str(Zins.Value)) / 100

            ZinstagePANGV(Stichtag.Value, Matrix(1, 1), Tage)
            Matrix(1, 17) = Tage
            Jahre = Fix(Tage / 360)
            Tage = Tage - Jahre * 360
            ' Discounting uses 360-day years, compound for whole years and simple interest for the
            ' rest: 450 days at 5% gives 1.05 × (1 + 90 × 0.05 / 360) = 1.063125.
            Fak = (1 + zi) ^ Jahre * (1 + (Tage * zi) / 360)
            Matrix(1, 18) = Matrix(1, 16) / Fak
            Matrix(1, 19) = Matrix(1, 18)
            kumBarwert = Matrix(1, 19)
            ' Hidat1 is built as a date string from Kuda and the reference year. The loop steps it
            ' forward until it reaches Stichtag, then the next line moves it back one period, to
            ' the last anchor date before or on Stichtag.
            Hidat1 = Trim(Kuda & Year(CDate(Stichtag.Value)))
            Dim Ankertag As Integer = Hidat1.Day

            For i = 1 To Math.Max(abst, 12 \ abst - 1)
                If Hidat1 >= Stichtag.Value Then Exit For
                Hidat1 = DateAdd("m", abst, Hidat1)
            Next
            Hidat1 = DateAdd("m", -abst, Hidat1)

            datensatz = 1

            ' The day is padded to two digits so it can replace the day part of the date string
            ' below.
            If Ankertag >= 10 Then
                Tagwert = CStr(Ankertag)
            Else
                Tagwert = Trim("0" & CStr(Ankertag))
            End If

            anz = 0

            Dynstufen = 0
            Betragneu = Leibrentenbetrag

            Do
                datensatz = datensatz + 1
                anz = anz + 1
                Hidat1 = DateAdd("m", abst, Hidat1)
                ' The anchor day replaces the first two characters of the new date string. If that
                ' date does not exist, for example the 31st in April, the While loop lowers the
                ' day until the date is valid, here to the 30th.
                Hilfswert = Tagwert & Mid(Hidat1, 3, 8)
                tt = Tagwert

                While IsDate(Hilfswert) = False

                    tt = tt - 1
                    If tt >= 10 Then
                        Hilfswert = tt & Mid(Hidat1, 3, 8)
                    Else
                        Hilfswert = Trim("0" & tt & Mid(Hidat1, 3, 8))
                    End If

                End While

                Hidat1 = CDate(Hilfswert)

                ' With check3, the first date past the end date is kept as abbruchdatum and the
                ' row is valued at the end date. The next step lands past the end again and leaves
                ' the loop. Without check3, the loop exits straight away.
                If Hidat1 > enddatum Then
                    If abz = 0 And check3.Checked = True Then
                        abbruchdatum = Hidat1
                        Hidat1 = enddatum
                        abz = 1
                    Else
                        Exit Do
                    End If
                End If

                If Betragneu < 0 Then
                    Betragneu = 0
                End If

                Matrix(datensatz, 2) = 0
                Matrix(datensatz, 3) = 0
                Matrix(datensatz, 4) = 0
                Matrix(datensatz, 5) = Betragneu

                '--------------------------- 2.3.2010 ---
                dat20 = Hidat1
                ' With check3, payments dated after the maximum date (dat22) are zeroed.
                If check3.Checked = True And dat20 > dat22 Then
                    Matrix(datensatz, 2) = 0
                    Matrix(datensatz, 3) = 0
                    Matrix(datensatz, 4) = 0
                    Matrix(datensatz, 5) = 0
                End If

                dat18 = DateAdd("d", 0, da1)
                If dat20 < dat18 Then
                    Matrix(datensatz, 1) = Hidat1
                    Matrix(datensatz, 5) = 0
                Else
                    ' The first date on or after da1 gets an extra row dated da1 with a zero
                    ' payment. Hidat1 is stepped back one period so the next pass produces the
                    ' regular schedule date again.
                    If zu1 = 0 Then
                        Matrix(datensatz, 1) = DateAdd("d", 0, da1)
                        Hidat1 = DateAdd("m", -abst, Hidat1)
                        Matrix(datensatz, 5) = 0
                    Else
                        Matrix(datensatz, 1) = Hidat1
                    End If
                    zu1 = 1
                End If

                sterbetafelBerechnungen(Stichtag.Value, Gebdatum1.Value, CDate(Matrix(datensatz, 1)), Matrix(datensatz, 6), Al2, lx1, lx2, SuPx, P1)
                Matrix(datensatz, 6) = Al2
                Matrix(datensatz, 8) = lx2
                Matrix(datensatz, 10) = SuPx
                Matrix(datensatz, 12) = Matrix(datensatz, 10)

                ' q(t) is the share of lx2 lost since the previous row; a zero previous lx2 gives
                ' q(t) = 1 and avoids division by zero.
                If Matrix(datensatz - 1, 8) > 0 Then
                    Matrix(datensatz, 14) = 1 - (Matrix(datensatz, 8) / Matrix(datensatz - 1, 8))
                Else
                    Matrix(datensatz, 14) = 1
                End If

                ' Column 15 is the previous row's survival value times this period's q(t), and
                ' column 5 is weighted by it in the expected value.
                Matrix(datensatz, 15) = Matrix(datensatz - 1, 10) * Matrix(datensatz, 14)
                Matrix(datensatz, 16) = Matrix(datensatz, 2) * Matrix(datensatz, 10) + Matrix(datensatz, 5) * Matrix(datensatz, 15)

                ' For the final check3 row, mortality uses the end date, but discounting uses the
                ' later abbruchdatum.
                If abz = 1 Then
                    Matrix(datensatz, 1) = abbruchdatum
                End If

                ZinstagePANGV(Stichtag.Value, Matrix(datensatz, 1), Tage)
                Matrix(datensatz, 17) = Tage
                Jahre = Fix(Tage / 360)
                Tage = Tage - Jahre * 360
                Fak = (1 + zi) ^ Jahre * (1 + (Tage * zi) / 360)
                Matrix(datensatz, 18) = Matrix(datensatz, 16) / Fak
                ' The cumulative present value adds this row's value to the previous row's total,
                ' so rows must be filled in order.
                Matrix(datensatz, 19) = Matrix(datensatz - 1, 19) + Matrix(datensatz, 18)
                kumBarwert = Matrix(datensatz, 19)

            Loop

            ' datensatz was incremented for the row that ended the loop but was never filled; with
            ' header row 0, this count drops that row.
            Matrix.Rows.Count = datensatz

            '---------------------------- 9.9.2013 -----------------------
            If allhilfe <> 1 Then
                L_Barwert.Text = Format(kumBarwert, "###,#0.00")
            Else
                L_Barwert.Text = Format(Matrix(1, 2), "###,#0.00")
            End If

            Matrix.Select(0, 0, 0, 0)
            Matrix.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            ' A width of 0 hides a column; only the date, payment, age, survival, probability,
            ' expected-value, day and present-value columns stay visible.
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
            ' Any error stops the build and leaves the grid partly filled; only the message is
            ' shown in TTs.
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub

End Class
