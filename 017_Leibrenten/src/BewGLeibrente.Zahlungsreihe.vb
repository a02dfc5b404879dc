' Builds the payment schedule of a life annuity on one life or, with check1 set, on two lives, in
' the grid Matrix, and shows its total present value in L_Barwert. Row 1 holds the first payment
' on Datum1, and the loop adds one row per Abstand months until an end date derived from the birth
' dates. Each row stores the payment for each survival state, the survival probabilities from
' sterbetafelBerechnungen, the expected payment, and the value discounted back to Stichtag through
' ZinstagePANGV. The method reads and writes form fields such as Leibrentenbetrag, Tage and
' kumBarwert, and any exception ends up as text in TTs.
Imports C1.Win.C1FlexGrid

Partial Public Class BewGLeibrente
    Inherits System.Windows.Forms.Form

    '************************************** Berechnung und Ausdruck der Zahlungsreihe *********************************

    Private Sub zahlungsreiheR() ' Berechnet die Zahlungsreihe
        Try

            Matrix.Clear()
            ' 1391 rows cover the header, the first payment and 1380 further months (115 years);
            ' the surplus is trimmed once the loop ends.
            Matrix.Rows.Count = 1391
            Matrix.Cols.Count = 20

            Matrix(0, 1) = "Datum"
            ' With two lives, column 2 pays while both live and column 5 while both are dead; with
            ' one life they mean alive and dead.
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
            Matrix(0, 14) = "P(- +)"
            If check1.Checked = True Then
                Matrix(0, 15) = "P(- -)"
            Else
                Matrix(0, 15) = "P(-)"
            End If
            Matrix(0, 16) = "Erwartungswert " + Combo10.Text
            Matrix(0, 17) = "Tage"
            Matrix(0, 18) = "Barwert"
            Matrix(0, 19) = "kum. Barwert"


            dat3 = CDate(Gebdatum1.Value)
            dat5 = CDate(Stichtag.Value)
            ' Without an active, valid minimum date, Date.MinValue makes the later comparison with
            ' the computed end date always fail.
            If check2.Checked = True And IsDate(Mindestdatum.Value) = True Then
                dat23 = CDate(Mindestdatum.Value)
            Else
                dat23 = Date.MinValue
            End If

            ' Höchsteintrittsalter einer Person finden
            Alter1 = DateDiff("m", dat3, dat5) ' Berechnet das Alter der ersten Person in Monaten
            Alt1 = Int(Alter1 / 12)

            If check1.Checked = True Then
                dat4 = CDate(Gebdatum2.Value)
                Alter2 = DateDiff("m", dat4, dat5) ' Berechnet das Alter der zweiten Person in Monaten
                Alt2 = Int(Alter2 / 12)
            End If

            ' Berechnet das Datum für die Zahlungsreihe
            If check1.Checked = False Then
                enddatum = DateAdd("m", 1380, dat3)
            Else
                ' The smaller month age is the younger person, whose birth date plus 115 years
                ' sets the end; e.g. births in 1950 and 1955 give an end in 2070.
                If Alter1 < Alter2 Then
                    enddatum = DateAdd("m", 1380, dat3)
                Else
                    enddatum = DateAdd("m", 1380, dat4)
                End If

            End If
            dat24 = enddatum


            ' A guaranteed date beyond the age-based end extends the schedule to it, but only if
            ' it lies within 1370 months of the first payment; otherwise the method stops with a
            ' message, leaving only the header written.
            If dat23 > dat24 Then
                enddatum = dat23
                Zwert = DateDiff("m", Datum1.Value, enddatum) ' Berechnet die Anzahl der Monate
                If Zwert > 1370 Then
                    prompt = "Die Mindestlaufzeit ist grösser als 114 Jahre." & _
                        " Das Programm berechnet nur Zahlungsreihen bis 114 Jahre."
                    reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")
                    Return
                End If

            End If
            Matrix(1, 1) = Datum1.Value


            ' The min/max limits apply to the starting amount only when dynamics (check4) are on,
            ' and a negative amount becomes zero.
            If check6.Checked = True And check4.Checked = True And Leibrentenbetrag > Maxsparrate.Value Then
                Leibrentenbetrag = Maxsparrate.Value
            End If
            If check5.Checked = True And check4.Checked = True And Leibrentenbetrag < Minsparrate.Value Then
                Leibrentenbetrag = Minsparrate.Value
            End If
            If Leibrentenbetrag < 0 Then Leibrentenbetrag = 0

            Matrix(1, 2) = Leibrentenbetrag

            dat20 = CDate(Datum1.Value)
            If check2.Checked = True Then
                dat21 = CDate(Mindestdatum.Value)
            End If
            If check3.Checked = True Then
                dat22 = CDate(Höchstdatum.Value)
            End If

            If check1.Checked = True Then
                ' combo6 index 0 takes a percentage of the base amount, 1 a fixed amount, 2 the
                ' base minus and 3 the base plus Anpassung; combo6b does the same for column 4
                ' with Anpassung2.
                If combo6.SelectedIndex = 0 Then Matrix(1, 3) = Leibrentenbetrag * Anpassung.Value / 100
                If combo6.SelectedIndex = 1 Then Matrix(1, 3) = Anpassung.Value
                If combo6.SelectedIndex = 2 Then Matrix(1, 3) = Leibrentenbetrag - Anpassung.Value
                If combo6.SelectedIndex = 3 Then Matrix(1, 3) = Leibrentenbetrag + Anpassung.Value

                If combo6b.SelectedIndex = 0 Then Matrix(1, 4) = Leibrentenbetrag * Anpassung2.Value / 100
                If combo6b.SelectedIndex = 1 Then Matrix(1, 4) = Anpassung2.Value
                If combo6b.SelectedIndex = 2 Then Matrix(1, 4) = Leibrentenbetrag - Anpassung2.Value
                If combo6b.SelectedIndex = 3 Then Matrix(1, 4) = Leibrentenbetrag + Anpassung2.Value
                Matrix(1, 5) = 0
            End If


            ' After the maximum date every state pays nothing; the guaranteed-period check runs
            ' afterwards, so where both apply the guaranteed amount wins.
            If check3.Checked = True And dat20 > dat22 Then
                Matrix(1, 2) = 0
                Matrix(1, 3) = 0
                Matrix(1, 4) = 0
                Matrix(1, 5) = 0

            End If
            ' Up to the minimum date the full amount is set in all four state columns, so the
            ' expected payment equals the amount whatever the probabilities.
            If check2.Checked = True And dat20 <= dat21 Then
                Matrix(1, 2) = Leibrentenbetrag
                Matrix(1, 3) = Leibrentenbetrag
                Matrix(1, 4) = Leibrentenbetrag
                Matrix(1, 5) = Leibrentenbetrag
            End If

            ' Berechnung der Tafelwerte

            Call sterbetafelBerechnungen(CDate(Stichtag.Value), CDate(Gebdatum1.Value), CDate(Matrix(1, 1)), Matrix(1, 6), Al2, lx1, lx2, SuPx, P1) ' Berechnungen nach B.V.

            ' The call returns the age in Al2, the table value in lx2 and the survival probability
            ' from Stichtag to the payment date in SuPx.
            Matrix(1, 6) = Al2
            Matrix(1, 8) = lx2
            Matrix(1, 10) = SuPx
            Matrix(1, 12) = Matrix(1, 10)

            If check1.Checked = True Then

                Call sterbetafelBerechnungen(CDate(Stichtag.Value), CDate(Gebdatum2.Value), CDate(Matrix(1, 1)), Matrix(1, 7), Al2, lx1, lx2, SuPx, P2)

                Matrix(1, 7) = Al2
                Matrix(1, 9) = lx2
                Matrix(1, 11) = SuPx

                ' Assuming independent lives, the four state probabilities are products of p1 and
                ' p2 and add up to 1; e.g. p1 = 0.9 and p2 = 0.8 give 0.72, 0.18, 0.08 and 0.02.
                Matrix(1, 12) = Matrix(1, 10) * Matrix(1, 11)
                Matrix(1, 13) = Matrix(1, 10) * (1 - Matrix(1, 11))
                Matrix(1, 14) = (1 - Matrix(1, 10)) * Matrix(1, 11)
                Matrix(1, 15) = (1 - Matrix(1, 10)) * (1 - Matrix(1, 11))
            Else

                ' With one life only alive (column 10, copied to 12) and dead (column 15 = 1 - p1)
                ' exist.
                Matrix(1, 15) = 1 - Matrix(1, 10)
            End If

            If check1.Checked = True Then
                ' The expected payment weights each state's payment by its probability; e.g. 1000
                ' in every state with p1 = 0.9 on one life gives 1000 × 0.9 + 1000 × 0.1 = 1000.
                Matrix(1, 16) = (Matrix(1, 2) * Matrix(1, 12)) + (Matrix(1, 3) * Matrix(1, 13)) + (Matrix(1, 4) * Matrix(1, 14)) + (Matrix(1, 5) * Matrix(1, 15))
            Else
                Matrix(1, 16) = (Matrix(1, 2) * Matrix(1, 10)) + (Matrix(1, 5) * Matrix(1, 15))
            End If

            zi = Zins.Value / 100

            Call ZinstagePANGV(Stichtag.Value, Datum1.Value, Tage)
            Matrix(1, 17) = Tage

            ' Whole 360-day years are compounded and the remaining days earn simple interest; e.g.
            ' 450 days at 5 % give 1 year and 90 days, so Fak = 1.05 × (1 + 90 × 0.05 / 360) =
            ' 1.063125.
            Jahre = Fix(Tage / 360)
            Tage = Tage - Jahre * 360
            Fak = ((1 + zi) ^ Jahre) * (1 + ((Tage * zi) / 360)) ' Abzinsungsfaktoren

            Matrix(1, 18) = Matrix(1, 16) / Fak

            Matrix(1, 19) = Matrix(1, 18)
            kumBarwert = Matrix(1, 19)

            ' Bildung der monatlichen Abstände im Zahlungsstrom

            Hidat1 = CDate(Datum1.Value)
            datensatz = 1
            Tagwert = Trim(Hidat1)
            ' Tagwert keeps the first payment's day as two digits so every later date can be
            ' rebuilt on that day of the month.
            If Hidat1.Day >= 10 Then
                Tagwert = Hidat1.Day
            Else
                Tagwert = Trim("0" & Hidat1.Day)
            End If

            ' anz counts periods since the last dynamic step, Dynstufen counts steps taken, and
            ' Betragneu carries the current amount from row to row.
            anz = 0
            Dynstufen = 0
            Betragneu = Leibrentenbetrag

            Do

                ' datensatz is incremented before the end test, so on exit it points one row past
                ' the last filled row.
                datensatz = datensatz + 1
                anz = anz + 1

                Hidat1 = (DateAdd(DateInterval.Month, Abstand, Hidat1))

                If Hidat1 > enddatum Then Exit Do

                ' The day is replaced by Tagwert while characters 3 to 10 of the date string keep
                ' separator, month and year; this needs a date text that begins with a two-digit
                ' day.
                Hilfswert = Tagwert & Mid(Hidat1, 3, 8)
                tt = CInt(Tagwert)

                'Funktion zur Vermeidung von ungültigen Datumsangaben
                Do Until IsDate(Hilfswert) = True
                    tt = tt - 1
                    If tt >= 10 Then
                        Hilfswert = CStr(tt) & Mid(Hidat1, 3, 8)
                    Else
                        Hilfswert = Trim("0" & CStr(tt) & Mid(Hidat1, 3, 8))
                    End If
                Loop

                Hidat1 = CDate(Hilfswert)

                If check8.Checked = True Then
                    Call ultimo(Hidat1)
                End If

                ' Every Anzahl periods the amount rises by Delta percent plus Delta2; e.g. 1000
                ' with 2 % and 10 becomes 1030, then it is limited and rounded to cents. Once the
                ' check7 limit of DynAnz steps is reached, anz is not reset any more, so it never
                ' equals Anzahl again and the amount stays fixed.
                If check4.Checked = True And anz = Anzahl.Value Then
                    Dynstufen = Dynstufen + 1
                    If check7.Checked = False Or (check7.Checked = True And DynAnz.Value >= Dynstufen) Then
                        Betragneu = (Betragneu * (1 + (Delta.Value / 100))) + Delta2.Value

                        If check6.Checked = True And check4.Checked = True And Betragneu > Maxsparrate.Value Then
                            Betragneu = Maxsparrate.Value
                        End If

                        If check5.Checked = True And check4.Checked = True And Betragneu < Minsparrate.Value Then
                            Betragneu = Minsparrate.Value
                        End If
                        Call runden(Betragneu, 2)
                        anz = 0
                    End If
                End If

                If Betragneu < 0 Then Betragneu = 0

                Matrix(datensatz, 2) = Betragneu

                If check1.Checked = True Then
                    If combo6.SelectedIndex = 0 Then Matrix(datensatz, 3) = Betragneu * Anpassung.Value / 100
                    If combo6.SelectedIndex = 1 Then Matrix(datensatz, 3) = Anpassung.Value
                    If combo6.SelectedIndex = 2 Then Matrix(datensatz, 3) = Betragneu - Anpassung.Value
                    If combo6.SelectedIndex = 3 Then Matrix(datensatz, 3) = Betragneu + Anpassung.Value
                    If combo6b.SelectedIndex = 0 Then Matrix(datensatz, 4) = Betragneu * Anpassung2.Value / 100
                    If combo6b.SelectedIndex = 1 Then Matrix(datensatz, 4) = Anpassung2.Value
                    If combo6b.SelectedIndex = 2 Then Matrix(datensatz, 4) = Betragneu - Anpassung2.Value
                    If combo6b.SelectedIndex = 3 Then Matrix(datensatz, 4) = Betragneu + Anpassung2.Value
                    Matrix(datensatz, 5) = 0
                End If
                ' The same maximum-date and guaranteed-period overrides as in row 1 apply to each
                ' generated date.
                dat20 = CDate(Hidat1)

                If check3.Checked = True And dat20 > dat22 Then
                    Matrix(datensatz, 2) = 0
                    Matrix(datensatz, 3) = 0
                    Matrix(datensatz, 4) = 0
                    Matrix(datensatz, 5) = 0
                End If

                If check2.Checked = True And dat20 <= dat21 Then
                    Matrix(datensatz, 2) = Betragneu
                    Matrix(datensatz, 3) = Betragneu
                    Matrix(datensatz, 4) = Betragneu
                    Matrix(datensatz, 5) = Betragneu
                End If

                Matrix(datensatz, 1) = CDate(Hidat1)

                'Berechnung der Tafelwerte


                Call sterbetafelBerechnungen(CDate(Stichtag.Value), CDate(Gebdatum1.Value), CDate(Matrix(datensatz, 1)), Matrix(datensatz, 6), Al2, lx1, lx2, SuPx, P1) ' Personenstandsberechnungen nach B.V.

                Matrix(datensatz, 6) = Al2
                Matrix(datensatz, 8) = lx2
                Matrix(datensatz, 10) = SuPx
                Matrix(datensatz, 12) = Matrix(datensatz, 10)


                If check1.Checked = True Then

                    Call sterbetafelBerechnungen(CDate(Stichtag.Value), CDate(Gebdatum2.Value), CDate(Matrix(datensatz, 1)), Matrix(datensatz, 7), Al2, lx1, lx2, SuPx, P2)

                    Matrix(datensatz, 7) = Al2
                    Matrix(datensatz, 9) = lx2
                    Matrix(datensatz, 11) = SuPx

                    Matrix(datensatz, 12) = Matrix(datensatz, 10) * Matrix(datensatz, 11)
                    Matrix(datensatz, 13) = Matrix(datensatz, 10) * (1 - Matrix(datensatz, 11))
                    Matrix(datensatz, 14) = (1 - Matrix(datensatz, 10)) * Matrix(datensatz, 11)
                    Matrix(datensatz, 15) = (1 - Matrix(datensatz, 10)) * (1 - Matrix(datensatz, 11))

                Else

                    Matrix(datensatz, 15) = 1 - Matrix(datensatz, 10)

                End If

                If check1.Checked = True Then

                    Matrix(datensatz, 16) = (Matrix(datensatz, 2) * Matrix(datensatz, 12)) + _
                        (Matrix(datensatz, 3) * Matrix(datensatz, 13)) + (Matrix(datensatz, 4) * Matrix(datensatz, 14)) + _
                        (Matrix(datensatz, 5) * Matrix(datensatz, 15))

                Else

                    Matrix(datensatz, 16) = (Matrix(datensatz, 2) * Matrix(datensatz, 10)) + (Matrix(datensatz, 5) * Matrix(datensatz, 15))

                End If

                Call ZinstagePANGV(Stichtag.Value, Matrix(datensatz, 1), Tage)
                Matrix(datensatz, 17) = Tage

                Jahre = Fix(Tage / 360)
                Tage = Tage - Jahre * 360
                Fak = ((1 + zi) ^ Jahre) * (1 + ((Tage * zi) / 360)) ' Abzinsungsfaktoren

                Matrix(datensatz, 18) = Matrix(datensatz, 16) / Fak
                ' The cumulative column adds this row's present value to the previous row's total,
                ' so the last row carries the total present value.
                Matrix(datensatz, 19) = Matrix(datensatz - 1, 19) + Matrix(datensatz, 18)

                kumBarwert = Matrix(datensatz, 19)

            Loop

            ' The last filled row is datensatz - 1; its cumulative value is highlighted and the
            ' rows below it are removed.
            Dim csBarwert As C1.Win.C1FlexGrid.CellStyle = Matrix.Styles.Add("yellow")
            csBarwert.BackColor = Color.Yellow

            Dim crBarwert As C1.Win.C1FlexGrid.CellRange
            crBarwert = Matrix.GetCellRange(datensatz - 1, 19, datensatz - 1, 19)
            crBarwert.Style = Matrix.Styles("yellow")

            Matrix.Rows.Count = datensatz

            ' With allhilfe zero the label shows the total present value, otherwise the first
            ' row's payment.
            If allhilfe = 0 Then

                L_Barwert.Text = Format(kumBarwert, "###,#0.00")
            Else

                L_Barwert.Text = Format(Matrix(1, 2), "###,#0.00")
            End If

            Matrix.Select(0, 0, 0, 0)

            Matrix.Rows(0).TextAlign = TextAlignEnum.CenterCenter
            ' Column 0 is hidden and, for one life, so are the columns that only matter for the
            ' second person.
            Matrix.Cols(0).Width = 0
            Matrix.Cols(1).Width = 70
            Matrix.Cols(2).Width = 80
            Matrix.Cols(5).Width = 80
            Matrix.Cols(6).Width = 55
            Matrix.Cols(7).Width = 55
            Matrix.Cols(8).Width = 80
            Matrix.Cols(10).Width = 85
            Matrix.Cols(16).Width = 100
            Matrix.Cols(17).Width = 40

            If check1.Checked = False Then
                Matrix.Cols(3).Width = 0
                Matrix.Cols(4).Width = 0
                Matrix.Cols(7).Width = 0
                Matrix.Cols(9).Width = 0
                Matrix.Cols(11).Width = 0
                Matrix.Cols(13).Width = 0
                Matrix.Cols(14).Width = 0
            Else
                Matrix.Cols(3).Width = 80
                Matrix.Cols(4).Width = 80
                Matrix.Cols(7).Width = 55
                Matrix.Cols(9).Width = 80
                Matrix.Cols(11).Width = 85
                Matrix.Cols(13).Width = 90
                Matrix.Cols(14).Width = 90
            End If

            Matrix.Cols(2).Format = "###,##.00"
            Matrix.Cols(3).Format = "###,##.00"
            Matrix.Cols(4).Format = "###,##.00"
            Matrix.Cols(5).Format = "###,##.00"
            Matrix.Cols(6).Format = "###,##.0000"
            Matrix.Cols(7).Format = "###,##.0000"
            Matrix.Cols(8).Format = "###,##.0000"
            Matrix.Cols(9).Format = "###,##.0000"
            ' Probabilities are shown with ten decimals, amounts with two and ages and table
            ' values with four.
            Matrix.Cols(10).Format = "###,##.0000000000"
            Matrix.Cols(11).Format = "###,##.0000000000"
            Matrix.Cols(12).Format = "###,##.0000000000"
            Matrix.Cols(13).Format = "###,##.0000000000"
            Matrix.Cols(14).Format = "###,##.0000000000"
            Matrix.Cols(15).Format = "###,##.0000000000"
            Matrix.Cols(16).Format = "###,##.00"
            Matrix.Cols(18).Format = "###,##.00"
            Matrix.Cols(19).Format = "###,##.00"

            Matrix.Font = New Font("Tahoma", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub

End Class
