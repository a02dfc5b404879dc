' Builds a payment schedule in the Matrix grid and sums its discounted expected payments into a
' present value. The schedule starts at the valuation date (Stichtag). It then steps forward every
' abst months from an anchor date built from Kuda and the valuation year. It ends at Höchstdatum
' when check3 is ticked, or 1380 months after the birth date otherwise. For each row,
' sterbetafelBerechnungen supplies the age, lx and survival ratio; from these a period death
' probability and an expected payment are derived, discounted with a 360-day-year interest factor
' and accumulated. The final total goes to L_Barwert, and the grid is trimmed, formatted and
' partly hidden.
Imports C1.C1Excel
Imports C1.Win.C1Input
Imports C1.Win.C1FlexGrid

Partial Public Class Prämie_Todesfallversicherung
    Inherits Form

#Region "muster"
    'Muster
    Private Sub zahlungsreihe()
        Try
            ' da1 is the later of Datum1 and Stichtag, and rows dated before it carry no amount.
            If Datum1.Value <= Stichtag.Value Then
                da1 = Stichtag.Value
            Else
                da1 = Datum1.Value
            End If
            ''Vorbelegung des Rasters
            Matrix.Clear()
            'Gruppierungen
            Matrix.Rows.Count = 1391
            Matrix.Cols.Count = 20
            Matrix.Item(0, 1) = "Datum"
            If check1.Checked = True Then
                Matrix.Item(0, 2) = "Zahlung (+ +)"
            Else
                Matrix.Item(0, 2) = "Zahlung (+)"
            End If
            Matrix.Item(0, 3) = "Zahlung (+ -)"
            Matrix.Item(0, 4) = "Zahlung (- +)"
            If check1.Checked = True Then
                Matrix.Item(0, 5) = "Zahlung (- -)"
            Else
                Matrix.Item(0, 5) = "Zahlung (-)"
            End If

            Matrix.Item(0, 6) = "Alter P1"
            Matrix.Item(0, 7) = "Alter P2"
            Matrix.Item(0, 8) = "lx1 (P1)"
            Matrix.Item(0, 9) = "lx2 (P2)"
            Matrix.Item(0, 10) = "lx1(t)/lx1"
            Matrix.Item(0, 11) = "lx2(t)/lx2"
            If check1.Checked = True Then
                Matrix.Item(0, 12) = "P(+ +)"
            Else
                Matrix.Item(0, 12) = "P(+)"
            End If
            Matrix.Item(0, 13) = "P(+ -)"
            Matrix.Item(0, 14) = "q(t)"
            If check1.Checked = True Then
                Matrix.Item(0, 15) = "P(- -)"
            Else
                Matrix.Item(0, 15) = "P(-)"
            End If
            Matrix.Item(0, 16) = "Erwartungswert " & Combo10.Text
            Matrix.Item(0, 17) = "Tage"
            Matrix.Item(0, 18) = "Barwert"
            Matrix.Item(0, 19) = "kum. Barwert"

            Dim h As Integer = 0
            Dim heck As Integer = 0
            Dim dif_monat As Integer
            dat3 = CType(Gebdatum1.Value, Date)
            dat5 = CType(Stichtag.Value, Date)

            Dim differenz As Object = DateDiff("m", dat3, dat5, FirstDayOfWeek.Sunday, _
                                            FirstWeekOfYear.Jan1)
            dif_monat = Int(differenz / 12)
            If check3.Checked = True Then
                dat22 = CType(Höchstdatum.Value, Date)
                enddatum = CType(Höchstdatum.Value, Date)
            Else
                ' Without a cap date the schedule runs 1380 months (115 years) past the birth
                ' date.
                enddatum = DateAdd("m", 1380, dat3) 'bis 115 Jahre
            End If
            dat24 = enddatum
            ''Startwerte
            Matrix.Item(1, 1) = DateAdd("m", 0, Stichtag.Value)
            If Leibrentenbetrag < 0 Then Leibrentenbetrag = 0
            Matrix.Item(1, 2) = 0
            dat20 = CType(Stichtag.Value, Date)
            Matrix.Item(1, 3) = 0
            Matrix.Item(1, 4) = 0
            Matrix.Item(1, 5) = Leibrentenbetrag


            If check3.Checked And dat20 > dat22 Then
                Matrix.Item(1, 2) = 0
                Matrix.Item(1, 3) = 0
                Matrix.Item(1, 4) = 0
                Matrix.Item(1, 5) = 0
            End If
            Dim dat1 As Date = DateAdd("d", 1, da1)
            ' da1 is never earlier than Stichtag, so this test always holds and the first row's
            ' amount is always 0; that row only sets the starting mortality values and the running
            ' total.
            If dat20 < dat1 Then
                Matrix.Item(1, 5) = 0
            End If

            'Berechnung Sterbetafel
            sterbetafelBerechnungen(CType(Stichtag.Value, Date), CType(Gebdatum1.Value, Date), _
                                    CType(Matrix.Item(1, 1), Date), Matrix.Item(1, 6), Al2, lx1, lx2, _
                                    SuPx, P1)
            Matrix.Item(1, 6) = Al2
            Matrix.Item(1, 8) = lx2
            Matrix.Item(1, 10) = SuPx
            Matrix.Item(1, 12) = Matrix.Item(1, 10)
            Matrix.Item(1, 14) = 0
            ' In the first row the death probability is simply one minus the survival ratio.
            Matrix.Item(1, 15) = 1 - Matrix.Item(1, 10)
            ' Column 2 is 0 in every row, so the expected value works out to the column 5 amount
            ' times the column 15 probability.
            Matrix.Item(1, 16) = (Matrix.Item(1, 2) * Matrix.Item(1, 10)) + (Matrix.Item(1, 5) * Matrix.Item(1, 15))
            'Zinstage
            zi = Val(Str$(Zins.Value)) / 100
            Call ZinstagePANGV(Stichtag.Value, Matrix.Item(1, 1), Tage)
            Matrix.Item(1, 17) = Tage
            ' The interest factor counts whole 360-day years compounded and simple interest on the
            ' rest; for example, 400 days at 5 % gives Jahre 1 and Tage 40, so Fak = 1.05 × (1 +
            ' 40 × 0.05 / 360) ≈ 1.05583.
            Jahre = Fix(Tage / 360)
            Tage = Tage - Jahre * 360
            Fak = ((1 + zi) ^ Jahre) * (1 + ((Tage * zi) / 360))
            Matrix.Item(1, 18) = Matrix.Item(1, 16) / Fak
            Matrix.Item(1, 19) = Matrix.Item(1, 18)
            kumBarwert = Matrix.Item(1, 19)

            Hidat1 = Trim(Kuda & Year(Stichtag.Value))
            Dim Ankertag As Integer = Hidat1.Day
            ' Advances the anchor by abst months until it reaches Stichtag, with at most Max(abst,
            ' 12 \ abst - 1) steps; that is 11 steps for abst 1, 3 for abst 3 and 12 for abst 12.
            For i = 1 To Math.Max(abst, 12 \ abst - 1)
                If Hidat1 >= Stichtag.Value Then Exit For
                Hidat1 = DateAdd("m", abst, Hidat1)
            Next i
            ' Stepping back one period makes the first pass of the loop below land on the first
            ' due date at or after Stichtag.
            Hidat1 = DateAdd("m", -abst, Hidat1)
            datensatz = 1
            ' Tagwert keeps the anchor day as two characters, so every period aims at the same day
            ' of the month.
            If Ankertag >= 10 Then
                Tagwert = Ankertag
            Else
                Tagwert = Trim("0" & Ankertag)
            End If
            anz = 0
            Dynstufen = 0
            Betragneu = Leibrentenbetrag
            Do
                datensatz = datensatz + 1
                anz = anz + 1
                Hidat1 = DateAdd("m", abst, Hidat1)
                ' Glues the anchor day onto the month and year part of the date text, which relies
                ' on a day-first text with a two-digit day. If that day does not exist in the
                ' month, the inner loop lowers it one at a time until IsDate accepts it. For
                ' example, 31 becomes 30 in a 30-day month.
                Hilfswert = Tagwert & Mid(Hidat1, 3, 8)
                tt = Tagwert
                Do Until IsDate(Hilfswert)
                    tt = tt - 1
                    If tt >= 10 Then
                        Hilfswert = tt & Mid(Hidat1, 3, 8)
                    Else
                        Hilfswert = Trim("0" & tt & Mid(Hidat1, 3, 8))
                    End If
                Loop
                Hidat1 = Hilfswert
                ' With check3, the first date past enddatum is clamped to enddatum and the real
                ' date is kept in abbruchdatum. The next overshoot, or any overshoot without
                ' check3, ends the loop.
                If Hidat1 > enddatum Then
                    If heck = 0 And check3.Checked = True Then
                        abbruchdatum = Hidat1
                        Hidat1 = enddatum
                        heck = 1
                    Else
                        Exit Do
                    End If
                End If
                If Betragneu < 0 Then Betragneu = 0
                Matrix.Item(datensatz, 2) = 0
                Matrix.Item(datensatz, 3) = 0
                Matrix.Item(datensatz, 4) = 0
                Matrix.Item(datensatz, 5) = Betragneu
                dat20 = Hidat1

                If check3.Checked And dat20 > dat22 Then
                    Matrix.Item(datensatz, 2) = 0
                    Matrix.Item(datensatz, 3) = 0
                    Matrix.Item(datensatz, 4) = 0
                    Matrix.Item(datensatz, 5) = 0
                End If
                dat1 = DateAdd("d", 0, da1)
                ' Periods before da1 keep their own date but pay nothing.
                If dat20 < dat1 Then
                    Matrix.Item(datensatz, 1) = Hidat1
                    Matrix.Item(datensatz, 5) = 0
                Else
                    ' The first period at or after da1 becomes an extra zero-amount row dated da1.
                    ' Hidat1 is stepped back one period, so the next pass produces the regular due
                    ' date again. After that, h stays 1.
                    If h = 0 Then
                        Matrix.Item(datensatz, 1) = DateAdd("d", 0, da1)
                        Hidat1 = DateAdd("m", -abst, Hidat1)
                        Matrix.Item(datensatz, 5) = 0
                    Else
                        Matrix.Item(datensatz, 1) = Hidat1
                    End If
                    h = 1
                End If

                'Berechnung Sterbetafel
                sterbetafelBerechnungen(CType(Stichtag.Value, Date), CType(Gebdatum1.Value, Date), _
                                        CType(Matrix.Item(datensatz, 1), Date), Matrix.Item(datensatz, 6), _
                                        Al2, lx1, lx2, SuPx, P1)
                Matrix.Item(datensatz, 6) = Al2
                Matrix.Item(datensatz, 8) = lx2
                Matrix.Item(datensatz, 10) = SuPx
                Matrix.Item(datensatz, 12) = Matrix.Item(datensatz, 10)
                ' q(t) is 1 - lx(t)/lx(t-1), taken against the previous row. A previous lx of 0
                ' gives q = 1 instead of dividing by zero.
                If Matrix.Item(datensatz - 1, 8) > 0 Then
                    Matrix.Item(datensatz, 14) = 1 - (Matrix.Item(datensatz, 8) / Matrix.Item(datensatz - 1, 8))
                Else
                    Matrix.Item(datensatz, 14) = 1
                End If
                ' The chance of dying within this period is the previous row's survival ratio
                ' times q(t).
                Matrix.Item(datensatz, 15) = Matrix.Item(datensatz - 1, 10) * Matrix.Item(datensatz, 14)
                Matrix.Item(datensatz, 16) = (Matrix.Item(datensatz, 2) * Matrix.Item(datensatz, 10)) _
                                                + (Matrix.Item(datensatz, 5) * Matrix.Item(datensatz, 15))
                ' For the clamped last row, mortality was taken at enddatum, but the shown date
                ' and the interest days use abbruchdatum.
                If heck = 1 Then Matrix.Item(datensatz, 1) = abbruchdatum
                'Zinstage
                Call ZinstagePANGV(Stichtag.Value, Matrix.Item(datensatz, 1), Tage)
                Matrix.Item(datensatz, 17) = Tage
                Jahre = Fix(Tage / 360)
                Tage = Tage - Jahre * 360
                Fak = ((1 + zi) ^ Jahre) * (1 + ((Tage * zi) / 360))
                Matrix.Item(datensatz, 18) = Matrix.Item(datensatz, 16) / Fak
                ' The running present value adds this row to the previous row's total, and
                ' kumBarwert keeps the latest sum.
                Matrix.Item(datensatz, 19) = Matrix.Item(datensatz - 1, 19) + Matrix.Item(datensatz, 18)
                kumBarwert = Matrix.Item(datensatz, 19)
            Loop
            ' Drops the unused rows of the 1391 preallocated ones.
            Matrix.Rows.Count = datensatz
            'Summe in Vorspannzelle
            If allhilfe = 0 Then
                ' With allhilfe 0 the computed total is shown, and with 1 the entered Betrag is
                ' shown; any other value leaves the label unchanged.
                L_Barwert.Text = Format(kumBarwert, "###,#0.00")
            ElseIf allhilfe = 1 Then
                L_Barwert.Text = Format(Betrag.Value, "###,#0.00")
            End If
            Matrix.Select(0, 0, 0, 0)
            Matrix.Rows(0).TextAlign = TextAlignEnum.CenterCenter
            ' A width of 0 hides columns 0, 2, 3, 4, 7, 9, 11, 12 and 13.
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
            'Font
            Matrix.Font = New Font("Tahoma", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Catch ex As Exception
            ' Any exception stops the build and shows its message in TTs. The grid keeps whatever
            ' rows were filled and is neither trimmed nor formatted.
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
#End Region
End Class
