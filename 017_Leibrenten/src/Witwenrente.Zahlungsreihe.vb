' Builds a life-annuity payment schedule for one or two lives in the Matrix grid and shows a
' result figure in L_Barwert. The procedure reads dates, amounts and options from the form's
' controls and fills row 1 for the start date Datum1. It then steps forward Abstand months at a
' time until the end date. Each row gets the payment split across survival states, survival values
' from sterbetafelBerechnungen, the expected payment, interest days from ZinstagePANGV, and the
' discounted and cumulated value. It shares fields with the rest of the class, such as
' Leibrentenbetrag, enddatum, kumBarwert and the dat* dates, and ends by trimming, highlighting
' and formatting the grid.
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input

Partial Public Class Witwenrente
    Inherits System.Windows.Forms.Form

#Region "Prozeduren"

    ''' <summary>
    ''' Row 0 holds headers, row 1 the start date and each later row one payment date. Columns 2–5
    ''' hold payments by survival state, 6–11 ages and table values, and 12–15 state probabilities.
    ''' Column 16 holds the expected payment, 17 the interest days, 18 its present value and 19 the
    ''' running total. An exception ends the run with its message in TTs, leaving the grid as far as
    ''' it got.
    ''' </summary>
    Private Sub zahlungsreihe()
        Dim Berufszahl As Integer
        Dim Berufszahl2 As Integer
        Dim objekt3 As Object
        Dim objekt4 As Object
        Try
            'Zahlungsreihe vorbelegen

            Matrix.Clear()


            ' The row count is cut back to the rows actually used once the loop has finished.
            Matrix.Rows.Count = 1391

            Matrix.Cols.Count = 20
            Matrix(0, 1) = "Datum"

            ' With check1 set, two lives are valued and the four payment columns stand for the
            ' states of person 1 and person 2 (+ alive, - dead); without it only the (+) and (-)
            ' columns are labelled for one person.
            If check1.Checked = True Then Matrix(0, 2) = "Zahlung (+ +)" Else Matrix(0, 2) = "Zahlung (+)"
            Matrix(0, 3) = "Zahlung (+ -)"
            Matrix(0, 4) = "Zahlung (- +)"
            If check1.Checked = True Then Matrix(0, 5) = "Zahlung (- -)" Else Matrix(0, 5) = "Zahlung (-)"
            ' allhilfe 2 and 4 put the male first and 3 and 5 the female; the same values later
            ' decide which figure the result label shows.
            If allhilfe = 2 Or allhilfe = 4 Then
                Matrix(0, 6) = "Alter M"
                Matrix(0, 7) = "Alter F"
                Matrix(0, 8) = "lx1 (M)"
                Matrix(0, 9) = "lx2 (F)"
            ElseIf allhilfe = 3 Or allhilfe = 5 Then
                Matrix(0, 6) = "Alter F"
                Matrix(0, 7) = "Alter M"
                Matrix(0, 8) = "lx1 (F)"
                Matrix(0, 9) = "lx2 (M)"
            End If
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

            dat3 = CType(Gebdatum1, C1TextBox).Value '1. Gebdatum

            dat5 = CType(Stichtag, C1TextBox).Value ' Stichtag des aktuellen Datensatzes

            'Eintritts- oder Mindestdatum
            If check2.Checked = True And IsDate(CType(Mindestdatum, C1TextBox).Value) = True Then
                dat23 = CType(Mindestdatum, C1TextBox).Value
            Else
                dat23 = Date.MinValue
            End If

            ' DateDiff with "m" counts month boundaries crossed, so objekt3 and objekt4 are ages
            ' in months at the valuation date, used below to find the younger person.
            objekt3 = DateDiff("m", dat3, dat5, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
            Berufszahl = Int(objekt3 / 12)

            If check1.Checked = True Then
                dat4 = CType(Gebdatum2, C1TextBox).Value ' 2. Gebdatum
                objekt4 = DateDiff("m", dat4, dat5, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                Berufszahl2 = Int(objekt4 / 12)
            End If

            'äusserstes Enddatum wird bestimmt
            If check1.Checked = False Then
                enddatum = DateAdd("m", 1380, dat3)

            ElseIf objekt3 < objekt4 Then
                enddatum = DateAdd("m", 1380, dat3)
            Else
                enddatum = DateAdd("m", 1380, dat4)
            End If

            dat24 = enddatum

            ' A minimum date beyond that horizon extends the schedule to it, but at most 1370
            ' months after Datum1; beyond that the user is told and the grid keeps only its
            ' headers.
            If DateTime.Compare(dat23, dat24) > 0 Then

                enddatum = dat23

                Zwert = DateDiff("m", CType(Datum1, C1TextBox).Value, enddatum, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)

                If Zwert > 1370 Then
                    prompt = "Die Mindestlaufzeit ist grösser als 114 Jahre. Das Programm berechnet nur Zahlungsreihen bis 114 Jahre."
                    reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")
                    Exit Sub
                End If
            End If

            Matrix(1, 1) = CType(Datum1, C1TextBox).Value

            'Kürzung der Leibrentenzahlung falls Maximalbetragsabsprache

            If check6.Checked = True And check4.Checked = True And Leibrentenbetrag > Maxsparrate.Value Then
                Leibrentenbetrag = Maxsparrate.Value
            End If

            If check5.Checked = True And check4.Checked = True And Leibrentenbetrag < Minsparrate.Value Then
                Leibrentenbetrag = Minsparrate.Value
            End If

            If Leibrentenbetrag < 0 Then Leibrentenbetrag = 0
            Matrix(1, 2) = Leibrentenbetrag
            dat20 = CType(Datum1, C1TextBox).Value
            If check2.Checked = True Then
                dat21 = CType(Mindestdatum, C1TextBox).Value
            End If
            If check3.Checked = True Then
                dat22 = CType(Höchstdatum, C1TextBox).Value
            End If
            ' For two lives the whole amount goes into the (- +) column, so it only counts in the
            ' state where person 1 has died and person 2 is alive.
            If check1.Checked = True Then
                Matrix(1, 2) = 0
                Matrix(1, 3) = 0
                Matrix(1, 4) = Leibrentenbetrag
                Matrix(1, 5) = 0

            End If

            'enthält die Zahlungsreihe bis zum Höchstdatum
            If check3.Checked = True And DateTime.Compare(dat20, dat22) > 0 Then
                Matrix(1, 2) = 0
                Matrix(1, 3) = 0
                Matrix(1, 4) = 0
                Matrix(1, 5) = 0
            End If

            'enthält die Zahlungsreihe ab dem Eintrittsdatum
            If check2.Checked = True And DateTime.Compare(dat20, dat21) <= 0 Then
                Matrix(1, 2) = 0
                Matrix(1, 3) = 0
                Matrix(1, 4) = Leibrentenbetrag
                Matrix(1, 5) = 0
            End If

            '1. Sterbetafelrechnungen
            sterbetafelBerechnungen(CType(Stichtag, C1TextBox).Value, CType(Gebdatum1, C1TextBox).Value, Matrix(1, 1), Matrix(1, 6), Al2, lx1, lx2, SuPx, P1)
            Matrix(1, 6) = Al2
            Matrix(1, 8) = lx2
            Matrix(1, 10) = SuPx
            Matrix(1, 12) = Matrix(1, 10)

            If check1.Checked = True Then 'Sterbetafels 2. Gebdatum
                sterbetafelBerechnungen(CType(Stichtag, C1TextBox).Value, CType(Gebdatum2, C1TextBox).Value, Matrix(1, 1), Matrix(1, 7), Al2, lx1, lx2, SuPx, P2)
                Matrix(1, 7) = Al2
                Matrix(1, 9) = lx2
                Matrix(1, 11) = SuPx
                ' The state probabilities multiply the two survival ratios as independent events
                ' and add up to 1; ratios 0.9 and 0.8 give 0.72, 0.18, 0.08 and 0.02.
                Matrix(1, 12) = Matrix(1, 10) * Matrix(1, 11)
                Matrix(1, 13) = Matrix(1, 10) * (1 - Matrix(1, 11))
                Matrix(1, 14) = (1 - Matrix(1, 10)) * Matrix(1, 11)
                Matrix(1, 15) = (1 - Matrix(1, 10)) * (1 - Matrix(1, 11))
            Else
                ' For one life column 12 already holds p, so only the death probability 1 - p is
                ' added in column 15.
                Matrix(1, 15) = (1 - Matrix(1, 10))
            End If

            ' The expected payment weights each payment column by its state probability; for one
            ' life columns 10 and 15 weight columns 2 and 5.
            If check1.Checked = True Then
                Matrix(1, 16) = Matrix(1, 2) * Matrix(1, 12) + Matrix(1, 3) * Matrix(1, 13) + Matrix(1, 4) * Matrix(1, 14) + Matrix(1, 5) * Matrix(1, 15)
            Else
                Matrix(1, 16) = Matrix(1, 2) * Matrix(1, 10) + Matrix(1, 5) * Matrix(1, 15)
            End If

            'Barwert 1.Datensatz
            'zi = Zinssatz in Prozent

            zi = Zins.Value / 100

            ' The full day count is stored in column 17 before Tage is reduced to the days left
            ' over after whole years.
            Call ZinstagePANGV(CType(Stichtag, C1TextBox).Value, CType(Datum1, C1TextBox).Value, Tage)
            Matrix(1, 17) = Tage
            Jahre = Fix(Tage / 360) 'Anzahl Jahre
            Tage = Tage - (Jahre * 360) 'Anzahl Tage

            ' Whole 360-day years are compounded and the remaining days earn simple interest: 450
            ' days at 5% give Jahre 1, Tage 90 and Fak = 1.05 × (1 + 90 × 0.05 / 360) = 1.05 ×
            ' 1.0125 = 1.063125.
            Fak = (1 + zi) ^ Jahre * (1 + (Tage * zi) / 360) 'aufgesplittete Formel wegen fractional raising error


            Matrix(1, 18) = Matrix(1, 16) / Fak

            Matrix(1, 19) = Matrix(1, 18)
            kumBarwert = Matrix(1, 19)

            'Berechnung der weiteren Zahlungsreihe

            Hidat1 = CType(Datum1, C1TextBox).Value
            datensatz = 1
            Tagwert = Trim(Hidat1)

            ' Tagwert keeps the start day as two digits so each later date can be rebuilt on that
            ' day of the month.
            If Hidat1.Day >= 10 Then
                Tagwert = Hidat1.Day
            Else
                Tagwert = Trim("0" & Hidat1.Day)
            End If
            anz = 0
            Dynstufen = 0
            Betragneu = Leibrentenbetrag
            Do
                datensatz = datensatz + 1
                anz = anz + 1
                ' datensatz is raised before the end check, so after the loop it points one row
                ' past the last filled row; the highlighting and row count below rely on that.
                Hidat1 = DateAdd(DateInterval.Month, Abstand, Hidat1)

                If DateTime.Compare(Hidat1, enddatum) > 0 Then Exit Do

                ' The start day is joined with characters 3 to 10 of the new date's text, which
                ' relies on that text starting with a two-digit day. This undoes DateAdd's
                ' clipping at short months: a start on the 31st gives 28 February but then 31
                ' March again.
                Hilfswert = Tagwert & Mid(Hidat1, 3, 8)
                tt = Tagwert

                ' A day missing from this month is lowered one at a time until the text is a valid
                ' date, so a 31st becomes 30 in April and 28 or 29 in February.
                Do Until IsDate(Hilfswert)
                    tt = tt - 1

                    If tt >= 10 Then
                        Hilfswert = tt & Mid(Hidat1, 3, 8)
                    Else
                        Hilfswert = Trim("0" & tt & Mid(Hidat1, 3, 8))
                    End If
                Loop

                Hidat1 = Hilfswert
                If check8.Checked = True Then ultimo(Hidat1)

                ' Every Anzahl periods a step is counted. While check7 is off or the step number
                ' is at most DynAnz, the amount grows by Delta percent plus Delta2, so 1000 with
                ' Delta 2 and Delta2 10 becomes 1030. anz resets only when a step is applied, so
                ' past the limit no further steps are counted.
                If check4.Checked = True And anz = Anzahl.Value Then

                    Dynstufen = Dynstufen + 1

                    If check7.Checked = False Or (check7.Checked = True And DynAnz.Value >= Dynstufen) Then

                        Betragneu = Betragneu * (1 + Delta.Value / 100) + Delta2.Value

                        'Kürzung Leistung1 bei Maximalverpflichtung
                        If check6.Checked = True And check4.Checked = True And Betragneu > Maxsparrate.Value Then
                            Betragneu = Maxsparrate.Value
                        End If
                        'Aufstockung Leistung1 bei Mindestverpflichtung
                        If check5.Checked = True And check4.Checked = True And Betragneu < Minsparrate.Value Then
                            Betragneu = Minsparrate.Value
                        End If

                        runden(Betragneu, 2)

                        anz = 0
                    End If
                End If

                If Betragneu < 0 Then Betragneu = 0


                Matrix(datensatz, 2) = Betragneu
                If check1.Checked = True Then
                    Matrix(datensatz, 2) = 0
                    Matrix(datensatz, 3) = 0
                    Matrix(datensatz, 4) = Betragneu
                    Matrix(datensatz, 5) = 0
                End If
                dat20 = Hidat1

                ' The same override order as for row 1 applies: maximum-date zeroing first, then
                ' the minimum-date block.
                If check3.Checked = True And DateTime.Compare(dat20, dat22) > 0 Then
                    Matrix(datensatz, 2) = 0
                    Matrix(datensatz, 3) = 0
                    Matrix(datensatz, 4) = 0
                    Matrix(datensatz, 5) = 0
                End If
                If check2.Checked = True And DateTime.Compare(dat20, dat21) <= 0 Then
                    Matrix(datensatz, 2) = 0
                    Matrix(datensatz, 3) = 0
                    Matrix(datensatz, 4) = Betragneu
                    Matrix(datensatz, 5) = 0
                End If

                Matrix(datensatz, 1) = Hidat1
                Call sterbetafelBerechnungen(CType(Stichtag, C1TextBox).Value, CType(Gebdatum1, C1TextBox).Value, Matrix(datensatz, 1), Matrix(datensatz, 6), Al2, lx1, lx2, SuPx, P1)

                Matrix(datensatz, 6) = Al2
                Matrix(datensatz, 8) = lx2
                Matrix(datensatz, 10) = SuPx
                Matrix(datensatz, 12) = Matrix(datensatz, 10)

                If check1.Checked = True Then
                    'Sterbetafelrechnungen 2. Gebdatum
                    Call sterbetafelBerechnungen(CType(Stichtag, C1TextBox).Value, CType(Gebdatum2, C1TextBox).Value, Matrix(datensatz, 1), Matrix(datensatz, 7), Al2, lx1, lx2, SuPx, P2)

                    Matrix(datensatz, 7) = Al2
                    Matrix(datensatz, 9) = lx2
                    Matrix(datensatz, 11) = SuPx

                    Matrix(datensatz, 12) = Matrix(datensatz, 10) * Matrix(datensatz, 11)
                    Matrix(datensatz, 13) = Matrix(datensatz, 10) * (1 - Matrix(datensatz, 11))
                    Matrix(datensatz, 14) = (1 - Matrix(datensatz, 10)) * Matrix(datensatz, 11)
                    Matrix(datensatz, 15) = (1 - Matrix(datensatz, 10)) * (1 - Matrix(datensatz, 11))
                Else
                    Matrix(datensatz, 15) = (1 - Matrix(datensatz, 10))
                End If

                If check1.Checked = True Then
                    Matrix(datensatz, 16) = Matrix(datensatz, 2) * Matrix(datensatz, 12) + Matrix(datensatz, 3) * Matrix(datensatz, 13) + Matrix(datensatz, 4) * Matrix(datensatz, 14) + Matrix(datensatz, 5) * Matrix(datensatz, 15)
                Else
                    Matrix(datensatz, 16) = Matrix(datensatz, 2) * Matrix(datensatz, 10) + Matrix(datensatz, 5) * Matrix(datensatz, 15)
                End If

                ZinstagePANGV(CType(Stichtag, C1TextBox).Value, Matrix(datensatz, 1), Tage)
                Matrix(datensatz, 17) = Tage
                Jahre = Fix(Tage / 360) 'Anzahl Jahre
                Tage = Tage - (Jahre * 360) 'Anzahl Tage

                Fak = (1 + zi) ^ Jahre * (1 + (Tage * zi) / 360)
                Matrix(datensatz, 18) = Matrix(datensatz, 16) / Fak

                ' Each row's total adds its present value to the previous row's total, so
                ' kumBarwert ends as the sum over all rows.
                Matrix(datensatz, 19) = Matrix(datensatz - 1, 19) + Matrix(datensatz, 18)
                kumBarwert = Matrix(datensatz, 19)

            Loop

            'Datensatz des letzten Barwertes wird farblich markiert
            Dim Style1 As CellStyle
            Dim CR1 As C1.Win.C1FlexGrid.CellRange

            ' The last filled row is datensatz - 1, and only its total cell is painted yellow.
            Style1 = Matrix.Styles.Add("yellow")
            Style1.BackColor = Color.Yellow
            CR1 = Matrix.GetCellRange(datensatz - 1, 19, datensatz - 1, 19)
            CR1.Style = Matrix.Styles("yellow")

            ' A count of datensatz keeps the header and rows 1 to datensatz - 1.
            Matrix.Rows.Count = datensatz
            'Label für den kum. Barwert belegen
            If allhilfe = 2 Or allhilfe = 3 Then

                ' allhilfe 2 and 3 show the total present value, while 4 and 5 show the (- +)
                ' payment of row 1.
                L_Barwert.Text = Format((kumBarwert), "###,#0.00")

            ElseIf allhilfe = 4 Or allhilfe = 5 Then
                L_Barwert.Text = Format((Matrix(1, 4)), "###,#0.00")
            End If

            'Zahlungsreihe formatieren
            Matrix.Select(0, 0, 0, 0)
            Matrix.Rows(0).TextAlign = TextAlignEnum.CenterCenter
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
            ' These widths run after the branch above, so columns 2, 3, 12 and 13 end up hidden in
            ' both modes.
            Matrix.Cols(2).Width = 0
            Matrix.Cols(3).Width = 0
            Matrix.Cols(12).Width = 0
            Matrix.Cols(13).Width = 0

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
            Matrix.Font = New Font("Tahoma", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

#End Region

End Class
