' Builds the full payment schedule of a life annuity in the FlexGrid Matrix, one row per payment
' date, stepping Abstand months from Datum1 until an end date tied to the younger person's birth
' or a later minimum date. For each date it sets the payment amounts for every survival state and
' gets survival ratios from sterbetafelBerechnungen. It forms the expected payment, discounts it
' to Stichtag with a day count from ZinstagePANGV, and keeps a running present value. Settings
' come from the form's controls and shared fields such as Leibrentenbetrag, Abstand, Einbeziehen
' and allhilfe, and the total is written to L_Barwert.
Imports C1.Win.C1FlexGrid

Partial Public Class Leibrente
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The schedule is recomputed from scratch on each call; row 0 holds headers, row 1 the first
    ''' payment, and each later row one step of Abstand months.
    ''' </summary>
    Private Sub zahlungsreihe()                         'In Matrix()-Array wird die gesamte Rentenzahlungsreihe berechnet

        Try
            Matrix.Clear()
            ' 1391 rows leave room for the header plus up to 1390 payment rows; the surplus is
            ' trimmed to the rows actually filled once the loop ends.
            Matrix.Rows.Count = 1391
            Matrix.Cols.Count = 20
            Matrix(0, 1) = "Datum"
            ' With check1 set the grid models two persons, and column 2 is the payment while both
            ' live; otherwise it is simply the payment while the single person lives.
            If check1.Checked = True Then Matrix(0, 2) = "Zahlung (+ +)" Else Matrix(0, 2) = "Zahlung (+)"
            Matrix(0, 3) = "Zahlung (+ -)"
            Matrix(0, 4) = "Zahlung (- +)"
            If check1.Checked = True Then Matrix(0, 5) = "Zahlung (- -)" Else Matrix(0, 5) = "Zahlung (-)"
            Matrix(0, 6) = "Alter P1"
            Matrix(0, 7) = "Alter P2"
            Matrix(0, 8) = "lx1 (P1)"
            Matrix(0, 9) = "lx2 (P2)"
            Matrix(0, 10) = "lx1(t)/lx1"
            Matrix(0, 11) = "lx2(t)/lx2"
            If check1.Checked = True Then Matrix(0, 12) = "P(+ +)" Else Matrix(0, 12) = "P(+)"
            Matrix(0, 13) = "P(+ -)"
            Matrix(0, 14) = "P(- +)"
            If check1.Checked = True Then Matrix(0, 15) = "P(- -)" Else Matrix(0, 15) = "P(-)"
            Matrix(0, 16) = "Erwartungswert " & Combo10.Text
            Matrix(0, 17) = "Tage"
            Matrix(0, 18) = "Barwert"
            Matrix(0, 19) = "kum. Barwert"
            dat3 = Gebdatum1.Value
            dat5 = Stichtag.Value
            ' Date.MinValue stands in when no minimum date is active, so the comparison with dat24
            ' further down can never move the end date.
            If check2.Checked And IsDate(Mindestdatum.Value) Then dat23 = Mindestdatum.Value Else dat23 = Date.MinValue
            Dim d1 As Object = DateDiff("m", dat3, dat5)
            Dim n As Integer = Int(d1 / 12)
            Dim d2 As Object = Nothing
            If check1.Checked = True Then
                dat4 = Gebdatum2.Value
                d2 = DateDiff("m", dat4, dat5)
                Dim n2 As Integer = Int(d2 / 12)
            End If

            If check1.Checked = False Then
                enddatum = DateAdd("m", 1380, dat3)
            Else
                ' d1 < d2 means person 1 has fewer months since birth and is the younger one, so
                ' the schedule runs to 1380 months (115 years) after the younger person's birth,
                ' e.g. births 1950 and 1945 end in 2065.
                If d1 < d2 Then
                    enddatum = DateAdd("m", 1380, dat3)
                Else
                    enddatum = DateAdd("m", 1380, dat4)
                End If
            End If

            dat24 = enddatum
            ' A guaranteed minimum date beyond the mortality end date extends the schedule, but
            ' more than 1370 months from the first payment is refused with a message and nothing
            ' is computed.
            If dat23 > dat24 Then
                enddatum = dat23
                Zwert = DateDiff("m", Datum1.Value, enddatum)
                If Zwert > 1370 Then
                    prompt = "Die Mindestlaufzeit ist grösser als 114 Jahre. Das Programm berechnet nur Zahlungsreihen bis 114 Jahre."
                    reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")
                    Exit Sub
                End If

            End If
            Matrix(1, 1) = Datum1.Value

            ' Max and min limits only apply when dynamic increases (check4) are on; any negative
            ' result is then floored at zero.
            If (check6.Checked And check4.Checked) And Leibrentenbetrag > Maxsparrate.Value Then Leibrentenbetrag = Maxsparrate.Value
            If (check5.Checked And check4.Checked) And Leibrentenbetrag < Minsparrate.Value Then Leibrentenbetrag = Minsparrate.Value
            If Leibrentenbetrag < 0 Then Leibrentenbetrag = 0
            Matrix(1, 2) = Leibrentenbetrag

            dat20 = Datum1.Value
            If check2.Checked Then dat21 = Mindestdatum.Value
            If check3.Checked Then dat22 = Höchstdatum.Value
            If check1.Checked = True Then
                ' Column 3 is the payment if only person 1 survives: combo6 index 0 takes a
                ' percentage of the base (1000 with Anpassung 60 gives 600), 1 a fixed amount, 2
                ' the base minus, 3 the base plus Anpassung; column 4 does the same for person 2
                ' via combo6b.
                Select Case combo6.SelectedIndex
                    Case 0
                        Matrix(1, 3) = Leibrentenbetrag * Anpassung.Value / 100
                    Case 1
                        Matrix(1, 3) = Anpassung.Value
                    Case 2
                        Matrix(1, 3) = Leibrentenbetrag - Anpassung.Value
                    Case 3
                        Matrix(1, 3) = Leibrentenbetrag + Anpassung.Value
                End Select

                Select Case combo6b.SelectedIndex
                    Case 0
                        Matrix(1, 4) = Leibrentenbetrag * Anpassung2.Value / 100
                    Case 1
                        Matrix(1, 4) = Anpassung2.Value
                    Case 2
                        Matrix(1, 4) = Leibrentenbetrag - Anpassung2.Value
                    Case 3
                        Matrix(1, 4) = Leibrentenbetrag + Anpassung2.Value
                End Select
                Matrix(1, 5) = 0
            End If
            ' Payments after the maximum date are zeroed; the guarantee check runs next, so a date
            ' inside both ranges still pays the full amount.
            If check3.Checked And dat20 > dat22 Then
                Matrix(1, 2) = 0
                Matrix(1, 3) = 0
                Matrix(1, 4) = 0
                Matrix(1, 5) = 0
            End If
            ' Up to the minimum date every survival state pays the full amount, so the expected
            ' value equals the payment regardless of mortality.
            If check2.Checked And dat20 <= dat21 Then
                Matrix(1, 2) = Leibrentenbetrag
                Matrix(1, 3) = Leibrentenbetrag
                Matrix(1, 4) = Leibrentenbetrag
                Matrix(1, 5) = Leibrentenbetrag
            End If

            '-----------------------------------------------------------------------------------
            sterbetafelBerechnungen(Stichtag.Value, Gebdatum1.Value, Matrix(1, 1), Matrix(1, 6), Al2, lx1, lx2, SuPx, _
                                    P1)

            ' sterbetafelBerechnungen reports its results through Al2, lx2 and SuPx, which must be
            ' copied out before the second call overwrites them; SuPx is the survival ratio used
            ' as probability.
            Matrix(1, 6) = Al2
            Matrix(1, 8) = lx2
            Matrix(1, 10) = SuPx
            Matrix(1, 12) = Matrix(1, 10)


            If check1.Checked = True Then
                sterbetafelBerechnungen(Stichtag.Value, Gebdatum2.Value, Matrix(1, 1), Matrix(1, 7), Al2, lx1, lx2, SuPx, _
                                        P2)


                Matrix(1, 7) = Al2
                Matrix(1, 9) = lx2

                Matrix(1, 11) = SuPx
                ' The joint state probabilities multiply the individual survival ratios and sum to
                ' 1, e.g. 0.9 and 0.8 give 0.72, 0.18, 0.08 and 0.02.
                Matrix(1, 12) = Matrix(1, 10) * Matrix(1, 11)
                Matrix(1, 13) = Matrix(1, 10) * (1 - Matrix(1, 11))
                Matrix(1, 14) = (1 - Matrix(1, 10)) * Matrix(1, 11)
                Matrix(1, 15) = (1 - Matrix(1, 10)) * (1 - Matrix(1, 11))

            Else

                ' In single mode column 15 is the probability of death, used only to weight a
                ' guaranteed payment.
                Matrix(1, 15) = 1 - Matrix(1, 10)

            End If
            If check1.Checked = True Then
                Matrix(1, 16) = Matrix(1, 2) * Matrix(1, 12) + Matrix(1, 3) * Matrix(1, 13) + Matrix(1, _
                       4) * Matrix(1, 14) + Matrix(1, 5) * Matrix(1, 15)
            Else
                ' For one person, a guaranteed 1000 with survival 0.9 yields 900 + 100 = 1000, so
                ' the guarantee is paid whether or not the person lives.
                Matrix(1, 16) = Matrix(1, 2) * Matrix(1, 10) + Matrix(1, 5) * Matrix(1, 15)
            End If
            ' A first payment falling exactly on the valuation date is excluded unless Einbeziehen
            ' is set; its expected value becomes zero and its row is hidden.
            If Einbeziehen = False And Datum1.Value = Stichtag.Value Then
                Matrix(1, 16) = 0
                Matrix.Rows(1).Height = 0
            Else
                Matrix.Rows(1).Height = 20
            End If

            zi = Zins.Value / 100

            ZinstagePANGV(Stichtag.Value, Datum1.Value, Tage)
            Matrix(1, 17) = Tage
            ' The day count is split into whole 360-day years compounded annually and a remainder
            ' at simple interest, e.g. 3 % and 400 days give 1.03 × (1 + 40 × 0.03 / 360) ≈
            ' 1.03343.
            Jahre = Fix(Tage / 360)
            Tage = Tage - Jahre * 360
            Fak = (1 + zi) ^ Jahre * (1 + Tage * zi / 360)
            Matrix(1, 18) = Matrix(1, 16) / Fak
            ' Row 1 seeds the running total that each later row adds to.
            Matrix(1, 19) = Matrix(1, 18)
            kumBarwert = Matrix(1, 19)


            Hidat1 = Datum1.Value
            datensatz = 1
            Tagwert = Trim(Hidat1)


            ' Tagwert keeps the original payment day as two digits so that later dates can return
            ' to it after a short month.
            If Hidat1.Day >= 10 Then Tagwert = Hidat1.Day Else Tagwert = Trim("0" & Hidat1.Day)
            anz = 0


            Dynstufen = 0
            Betragneu = Leibrentenbetrag
            Do
                datensatz = datensatz + 1
                anz = anz + 1

                ' datensatz is incremented before this exit, so after the loop the last filled row
                ' is datensatz - 1.
                Hidat1 = DateAdd(DateInterval.Month, Abstand, Hidat1)
                If Hidat1 > enddatum Then Exit Do

                ' The first two characters of the date string are replaced by the original day;
                ' the loop below lowers the day until the string is a valid date, e.g. 31 becomes
                ' 30 in April and 28 or 29 in February.
                Hilfswert = Tagwert & Mid(Hidat1, 3, 8)
                tt = Tagwert
                While IsDate(Hilfswert) = False
                    tt = tt - 1
                    If tt >= 10 Then Hilfswert = tt & Mid(Hidat1, 3, 8) Else _
                        Hilfswert = Trim("0" & tt & Mid(Hidat1, 3, 8))
                End While
                Hidat1 = Hilfswert
                ' With check8 set, ultimo adjusts the date after the original day has been
                ' restored.
                If check8.Checked Then ultimo(Hidat1)

                ' anz counts payments since the last increase; every Anzahl payments the amount
                ' grows by Delta percent plus Delta2 (1000 with 2 % and 10 gives 1030), limited to
                ' DynAnz increases when check7 is set.
                If check4.Checked = True And anz = Anzahl.Value Then
                    Dynstufen = Dynstufen + 1
                    If check7.Checked = False Or _
                    (check7.Checked = True And DynAnz.Value >= Dynstufen) Then
                        Betragneu = Betragneu * (1 + Delta.Value / 100) + Delta2.Value

                        If (check6.Checked And check4.Checked) And Betragneu > Maxsparrate.Value _
                            Then Betragneu = Maxsparrate.Value
                        If (check5.Checked And check4.Checked) And Betragneu < Minsparrate.Value _
                            Then Betragneu = Minsparrate.Value
                        ' Rounding to two decimals happens after clamping, so each increase builds
                        ' on the rounded amount.
                        runden(Betragneu, 2)
                        ' Once the DynAnz limit is reached anz is no longer reset, so it keeps
                        ' rising past Anzahl and no further increase happens.
                        anz = 0
                    End If
                End If
                If Betragneu < 0 Then Betragneu = 0
                Matrix(datensatz, 2) = Betragneu

                If check1.Checked = True Then
                    Select Case combo6.SelectedIndex
                        Case 0
                            Matrix(datensatz, 3) = Betragneu * Anpassung.Value / 100
                        Case 1
                            Matrix(datensatz, 3) = Anpassung.Value
                        Case 2
                            Matrix(datensatz, 3) = Betragneu - Anpassung.Value
                        Case 3
                            Matrix(datensatz, 3) = Betragneu + Anpassung.Value
                    End Select

                    Select Case combo6b.SelectedIndex
                        Case 0
                            Matrix(datensatz, 4) = Betragneu * Anpassung2.Value / 100
                        Case 1
                            Matrix(datensatz, 4) = Anpassung2.Value
                        Case 2
                            Matrix(datensatz, 4) = Betragneu - Anpassung2.Value
                        Case 3
                            Matrix(datensatz, 4) = Betragneu + Anpassung2.Value
                    End Select
                    Matrix(datensatz, 5) = 0
                End If
                ' The same maximum and minimum date rules as for the first row are applied to each
                ' later date.
                dat20 = Hidat1
                If check3.Checked And dat20 > dat22 Then
                    Matrix(datensatz, 2) = 0
                    Matrix(datensatz, 3) = 0
                    Matrix(datensatz, 4) = 0
                    Matrix(datensatz, 5) = 0
                End If
                If check2.Checked And dat20 <= dat21 Then
                    Matrix(datensatz, 2) = Betragneu
                    Matrix(datensatz, 3) = Betragneu
                    Matrix(datensatz, 4) = Betragneu
                    Matrix(datensatz, 5) = Betragneu
                End If

                Matrix(datensatz, 1) = Hidat1


                sterbetafelBerechnungen(Stichtag.Value, Gebdatum1.Value, Matrix(datensatz, 1), _
                              Matrix(datensatz, 6), Al2, lx1, lx2, SuPx, P1)

                Matrix(datensatz, 6) = Al2
                Matrix(datensatz, 8) = lx2
                Matrix(datensatz, 10) = SuPx
                Matrix(datensatz, 12) = Matrix(datensatz, 10)

                If check1.Checked = True Then

                    sterbetafelBerechnungen(Stichtag.Value, Gebdatum2.Value, Matrix(datensatz, 1), _
                                         Matrix(datensatz, 7), Al2, lx1, lx2, SuPx, _
                                         P2)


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
                    Matrix(datensatz, 16) = Matrix(datensatz, 2) * Matrix(datensatz, _
                                              12) + Matrix(datensatz, 3) * Matrix(datensatz, 13) + Matrix(datensatz, _
                                              4) * Matrix(datensatz, 14) + Matrix(datensatz, 5) * Matrix(datensatz, 15)

                Else
                    Matrix(datensatz, 16) = Matrix(datensatz, 2) * Matrix(datensatz, 10) + Matrix(datensatz, 5) _
                                             * Matrix(datensatz, 15)
                End If
                ' Each row is discounted from its own date back to Stichtag, not from the previous
                ' row.
                ZinstagePANGV(Stichtag.Value, Matrix(datensatz, 1), Tage)
                Matrix(datensatz, 17) = Tage
                Jahre = Fix(Tage / 360)
                Tage = Tage - Jahre * 360
                Fak = (1 + zi) ^ Jahre * (1 + Tage * zi / 360)


                Matrix(datensatz, 18) = Matrix(datensatz, 16) / Fak
                ' The cumulative present value adds this row to the previous row's total.
                Matrix(datensatz, 19) = Matrix(datensatz - 1, 19) + Matrix(datensatz, 18)
                kumBarwert = Matrix(datensatz, 19)

            Loop

            ' The grand total in the last filled row is highlighted in yellow.
            Dim style11 As CellStyle = Matrix.Styles.Add("yellow")
            style11.BackColor = Color.Yellow
            Dim RangeStyle21 As CellRange = Matrix.GetCellRange(datensatz - 1, 19, datensatz - 1, 19)
            RangeStyle21.Style = Matrix.Styles("yellow")


            ' Cutting the count to datensatz keeps the header and rows 1 to datensatz - 1,
            ' dropping the unused rows.
            Matrix.Rows.Count = datensatz
            ' With allhilfe nonzero the label shows the first payment amount instead of the
            ' present value.
            If allhilfe = 0 Then L_Barwert.Text = Format(kumBarwert, "###,#0.00") Else _
                L_Barwert.Text = Format(Matrix(1, 2), "###,#0.00")


            Matrix.Select(0, 0, 0, 0)

            Matrix.Rows(0).TextAlign = TextAlignEnum.CenterCenter
            ' Column 0 is hidden; in single mode the person-2 columns and the mixed-state columns
            ' are hidden as well.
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
            ' Probabilities get ten decimals, amounts two and ages and table values four.
            Matrix.Cols(10).Format = "###,##.0000000000"
            Matrix.Cols(11).Format = "###,##.0000000000"
            Matrix.Cols(12).Format = "###,##.0000000000"
            Matrix.Cols(13).Format = "###,##.0000000000"
            Matrix.Cols(14).Format = "###,##.0000000000"
            Matrix.Cols(15).Format = "###,##.0000000000"
            Matrix.Cols(16).Format = "###,##.00"
            Matrix.Cols(18).Format = "###,##.00"
            Matrix.Cols(19).Format = "###,##.00"
            Matrix.Font = New Font("Tahoma", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        Catch ex As System.Exception
            ' Any error stops the calculation and only its message appears in TTs, leaving the
            ' grid as far as it was filled.
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub

End Class
