' Builds a payment schedule for a life annuity on one life or, when check1 is ticked, two lives,
' and fills the Matrix grid with it. It starts at Datum1 and steps forward by Abstand months until
' an end date derived from the birth dates or from the minimum date. For each date it sets the
' payment for every survival state and gets per-person survival values from
' sterbetafelBerechnungen. It weights the payments with the state probabilities to form an
' expected value, discounts that from Stichtag with ZinstagePANGV day counts and accumulates the
' present values. The last cumulative value is shown in L_Barwert, and any exception is reported
' in TTs.
Partial Public Class Prämie_Leibrente
    Inherits System.Windows.Forms.Form

    Private Sub zahlungsreihe()
        Try
            Matrix.Clear()
            ' The grid is sized for up to 1380 monthly steps plus headroom, and is trimmed to the
            ' rows actually filled once the loop ends.
            Matrix.Rows.Count = 1391
            Matrix.Cols.Count = 20
            Matrix(0, 1) = "Datum"
            ' With two lives, column 2 holds the payment while both persons are alive, columns 3
            ' and 4 hold it while only one of them is alive, and column 5 holds it after both have
            ' died.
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
            Matrix(0, 16) = "Erwartungswert " & Combo10.Text
            Matrix(0, 17) = "Tage"
            Matrix(0, 18) = "Barwert"
            Matrix(0, 19) = "kum. Barwert"

            dat3 = Gebdatum1.Value
            dat5 = Stichtag.Value
            ' Without an active minimum date, dat23 is Date.MinValue, so the end-date extension
            ' below can never trigger.
            If check2.Checked = True And IsDate(Mindestdatum.Value) Then dat23 = Mindestdatum.Value Else dat23 = Date.MinValue
            Dim differenzMonat, differenzMonat2 As System.Object
            Dim DiffJahr2 As Integer
            Dim DiffJahr As Integer
            ' Whole months from each birth date to Stichtag; the person with fewer months is the
            ' younger one.
            differenzMonat = DateDiff("m", dat3, dat5)
            DiffJahr = Int(differenzMonat / 12)

            If check1.Checked = True Then
                dat4 = Gebdatum2.Value
                differenzMonat2 = DateDiff("m", dat4, dat5)
                DiffJahr2 = Int(differenzMonat2 / 12)
            End If

            ' The schedule ends 1380 months (115 years) after the younger person's birth date. For
            ' example, if P1 was born 40 years and P2 50 years before Stichtag, differenzMonat is
            ' smaller, so P1's birth date is used.
            If check1.Checked = False Then
                enddatum = DateAdd("m", 1380, dat3)
            Else
                If differenzMonat < differenzMonat2 Then
                    enddatum = DateAdd("m", 1380, dat3)
                Else
                    enddatum = DateAdd("m", 1380, dat4)
                End If
            End If


            'überprüfen der Enddatumeingabe
            dat24 = enddatum
            ' A minimum date later than the age-based end date extends the schedule to that date.
            ' If the extension reaches more than 1370 months past Datum1, the method shows the
            ' message and stops before any rows are written.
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
            ' The Max/Min clamps apply only when dynamics (check4) are on. Negative amounts are
            ' then floored at zero.
            If (check6.Checked And check4.Checked) And Leibrentenbetrag > Maxsparrate.Value Then Leibrentenbetrag = Maxsparrate.Value
            If (check5.Checked And check4.Checked) And Leibrentenbetrag < Minsparrate.Value Then Leibrentenbetrag = Minsparrate.Value

            If Leibrentenbetrag < 0 Then Leibrentenbetrag = 0
            Matrix(1, 2) = Leibrentenbetrag


            dat20 = Datum1.Value
            If check2.Checked = True Then dat21 = Mindestdatum.Value
            If check3.Checked = True Then dat22 = Höchstdatum.Value

            ' The payment with one survivor is derived from the base amount according to the combo
            ' mode: 0 is a percentage, 1 a fixed amount, 2 base minus the value, and 3 base plus
            ' the value. For example, mode 0 with 1000 and Anpassung 60 gives 600.
            If check1.Checked = True Then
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

                ' Nothing is paid after both deaths, except in the guaranteed period set just
                ' below.
                Matrix(1, 5) = 0
            End If

            ' The maximum-date rule zeros payments after Höchstdatum. The minimum-date rule runs
            ' second, so on overlap it wins. It pays the full amount in all four states, including
            ' after both deaths, up to and including Mindestdatum.
            If check3.Checked = True And dat20 > dat22 Then Matrix(1, 2) = 0 : Matrix(1, 3) = 0 : Matrix(1, 4) = 0 : Matrix(1, 5) = 0
            If check2.Checked = True And dat20 <= dat21 Then Matrix(1, 2) = Leibrentenbetrag : Matrix(1, 3) = Leibrentenbetrag : Matrix(1, 4) = Leibrentenbetrag : Matrix(1, 5) = Leibrentenbetrag

            Dim x = CDate(Stichtag.Value)
            Dim y = CDate(Gebdatum1.Value)
            Dim z = CDate(Matrix(1, 1))
            ' Al2, lx2 and SuPx are read back after the call as this person's age, lx value and
            ' survival value for the row date.
            sterbetafelBerechnungen(x, y, z, Matrix(1, 6), Al2, lx1, lx2, SuPx, P1)

            Matrix(1, 6) = Al2
            Matrix(1, 8) = lx2
            Matrix(1, 10) = SuPx
            Matrix(1, 12) = Matrix(1, 10)

            If check1.Checked = True Then
                Dim s1 = CDate(Stichtag.Value)
                Dim b1 = CDate(Gebdatum2.Value)
                Dim d1 = CDate(Matrix(1, 1))
                sterbetafelBerechnungen(s1, b1, d1, Matrix(1, 7), Al2, lx1, lx2, SuPx, P2)

                Matrix(1, 7) = Al2
                Matrix(1, 9) = lx2
                Matrix(1, 11) = SuPx

                ' The joint state probabilities are products of the two survival values, e.g. 0.9
                ' and 0.8 give 0.72, 0.18, 0.08 and 0.02, which sum to 1.
                Matrix(1, 12) = Matrix(1, 10) * Matrix(1, 11)
                Matrix(1, 13) = Matrix(1, 10) * (1 - Matrix(1, 11))
                Matrix(1, 14) = (1 - Matrix(1, 10)) * Matrix(1, 11)
                Matrix(1, 15) = (1 - Matrix(1, 10)) * (1 - Matrix(1, 11))
            Else
                Matrix(1, 15) = 1 - Matrix(1, 10)
            End If

            ' Expected value is the sum of each state's payment times its probability. In the
            ' single-life case, a guaranteed payment of 1000 with survival 0.9 gives 1000·0.9 +
            ' 1000·0.1 = 1000, so guaranteed payments count in full.
            If check1.Checked = True Then
                Matrix(1, 16) = Matrix(1, 2) * Matrix(1, 12) + Matrix(1, 3) * Matrix(1, 13) + Matrix(1, 4) * Matrix(1, 14) + Matrix(1, 5) * Matrix(1, 15)
            Else
                Matrix(1, 16) = Matrix(1, 2) * Matrix(1, 10) + Matrix(1, 5) * Matrix(1, 15)
            End If

            ' When the first payment date equals Stichtag and Einbeziehen is off, that payment is
            ' excluded from the value and its row is hidden.
            If Einbeziehen = False And Datum1.Value = Stichtag.Value Then
                Matrix(1, 16) = 0
                Matrix.Rows(1).Height = 0
            Else
                Matrix.Rows(1).Height = 20
            End If

            zi = Zins.Value / 100

            ' Tage is read back as the day count from Stichtag to the payment date. Whole 360-day
            ' years compound, and the remaining days earn simple interest. For example, with 400
            ' days at 5%, Jahre = 1, Tage = 40, and Fak = 1.05·(1 + 40·0.05/360) ≈ 1.05583.
            ZinstagePANGV(Stichtag.Value, Datum1.Value, Tage)
            Matrix(1, 17) = Tage
            Jahre = Fix(Tage / 360)
            Tage = Tage - Jahre * 360
            Fak = (1 + zi) ^ Jahre * (1 + Tage * zi / 360)
            Matrix(1, 18) = Matrix(1, 16) / Fak
            Matrix(1, 19) = Matrix(1, 18)

            ' kumBarwert always holds the cumulative value of the latest row, so after the loop it
            ' is the total.
            kumBarwert = Matrix(1, 19)

            Hidat1 = Datum1.Value
            datensatz = 1

            ' Tagwert keeps the start day as two digits (5 becomes "05"), so it can replace the
            ' day part of each later date's text.
            Tagwert = Trim(Hidat1)
            If Hidat1.Day >= 10 Then
                Tagwert = Hidat1.Day
            Else
                Tagwert = Trim("0" & Hidat1.Day)
            End If
            anz = 0 'Hilfsvariable für Anzahl des Abstandes pro Dynstruktur
            Dynstufen = 0 'Hilfsvariable für die Anzahl der Dynamikstufen
            Betragneu = Leibrentenbetrag
            ' datensatz is incremented before the end check, so when the loop exits it points one
            ' row past the last filled row.
            While True
                datensatz = datensatz + 1
                anz = anz + 1
                Hidat1 = DateAdd(DateInterval.Month, Abstand, Hidat1)
                If Hidat1 > enddatum Then Exit While
                ' Rebuilds the date with the original start day in place of the first two
                ' characters of its text. This is needed because DateAdd clamps, for example, the
                ' 31st to the 30th or the 28th. Without this step, the clamped day would carry
                ' into every later month.
                Hilfswert = Tagwert & Mid(Hidat1, 3, 8)

                tt = Tagwert
                ' If the original day does not exist in this month, the day is lowered one at a
                ' time until the text is a valid date. For example, 31 becomes 30 in a 30-day
                ' month.
                While Not (IsDate(Hilfswert))
                    tt = tt - 1
                    If tt >= 10 Then
                        Hilfswert = tt & Mid(Hidat1, 3, 8)
                    Else
                        Hilfswert = Trim("0" & tt & Mid(Hidat1, 3, 8))
                    End If
                End While

                Hidat1 = Hilfswert

                'Ultimo-Funktion
                If check8.Checked = True Then ultimo(Hidat1)

                'dynamische Struktur
                If check4.Checked = True And anz = Anzahl.Value Then
                    Dynstufen = Dynstufen + 1
                    If check7.Checked = False Or (check7.Checked = True And DynAnz.Value >= Dynstufen) Then
                        Betragneu = Betragneu * (1 + Delta.Value / 100) + Delta2.Value
                        If (check6.Checked And check4.Checked) And Betragneu > Maxsparrate.Value Then Betragneu = Maxsparrate.Value
                        If (check5.Checked And check4.Checked) And Betragneu < Minsparrate.Value Then Betragneu = Minsparrate.Value
                        runden(Betragneu, 2)
                        anz = 0
                    End If
                End If

                ' From here on, each row repeats the row-1 steps with the current dynamic amount
                ' and the row's date.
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

                dat20 = Hidat1
                If check3.Checked = True And dat20 > dat22 Then Matrix(datensatz, 2) = 0 : Matrix(datensatz, 3) = 0 : Matrix(datensatz, 4) = 0 : Matrix(datensatz, 5) = 0
                If check2.Checked = True And dat20 <= dat21 Then Matrix(datensatz, 2) = Betragneu : Matrix(datensatz, 3) = Betragneu : Matrix(datensatz, 4) = Betragneu : Matrix(datensatz, 5) = Betragneu

                Matrix(datensatz, 1) = Hidat1

                Dim d = CDate(Stichtag.Value)
                Dim y1 = CDate(Gebdatum1.Value)
                Dim x1 = CDate(Matrix(datensatz, 1))
                sterbetafelBerechnungen(d, y1, x1, Matrix(datensatz, 6), Al2, lx1, lx2, SuPx, P1)

                Matrix(datensatz, 6) = Al2
                Matrix(datensatz, 8) = lx2
                Matrix(datensatz, 10) = SuPx
                Matrix(datensatz, 12) = Matrix(datensatz, 10)

                If check1.Checked = True Then
                    Dim d1 = CDate(Stichtag.Value)
                    Dim b1 = CDate(Gebdatum2.Value)
                    Dim x2 = CDate(Matrix(datensatz, 1))
                    sterbetafelBerechnungen(d1, b1, x2, Matrix(datensatz, 7), Al2, lx1, lx2, SuPx, P2)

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
                    Matrix(datensatz, 16) = Matrix(datensatz, 2) * Matrix(datensatz, 12) + Matrix(datensatz, 3) * Matrix(datensatz, 13) + Matrix(datensatz, 4) * Matrix(datensatz, 14) + Matrix(datensatz, 5) * Matrix(datensatz, 15)
                Else
                    Matrix(datensatz, 16) = Matrix(datensatz, 2) * Matrix(datensatz, 10) + Matrix(datensatz, 5) * Matrix(datensatz, 15)
                End If

                ZinstagePANGV(Stichtag.Value, Matrix(datensatz, 1), Tage)
                Matrix(datensatz, 17) = Tage
                Jahre = Fix(Tage / 360)
                Tage = Tage - Jahre * 360
                Fak = (1 + zi) ^ Jahre * (1 + Tage * zi / 360)

                Matrix(datensatz, 18) = Matrix(datensatz, 16) / Fak
                ' The cumulative value adds this row's present value to the previous row's, seeded
                ' by row 1.
                Matrix(datensatz, 19) = Matrix(datensatz - 1, 19) + Matrix(datensatz, 18)

                kumBarwert = Matrix(datensatz, 19)
            End While

            Dim FontStyle As C1.Win.C1FlexGrid.CellStyle
            FontStyle = Matrix.Styles.Add("yellow")
            FontStyle.BackColor = System.Drawing.Color.Yellow

            ' Highlights the final cumulative present value, which sits in row datensatz - 1.
            Dim MyRange As C1.Win.C1FlexGrid.CellRange = Matrix.GetCellRange(datensatz - 1, 19, datensatz - 1, 19)

            MyRange.Style = Matrix.Styles("yellow")

            ' Drops the unused preallocated rows, keeping the header and the filled rows.
            Matrix.Rows.Count = datensatz

            ' When allhilfe is nonzero, the label shows the first payment amount instead of the
            ' total present value.
            If allhilfe = 0 Then
                L_Barwert.Text = Format(kumBarwert, "###,#0.00")
            Else
                L_Barwert.Text = Format(Matrix(1, 2), "###,#0.00")
            End If

            Matrix.Select(0, 0, 0, 0)
            Matrix.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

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
            ' In single-life mode the columns for the second person and the one-survivor states
            ' are hidden by zero width.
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
            ' Any failure ends the method here, leaving the grid as filled so far.
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub
End Class
