' Builds a death-benefit schedule in the Matrix grid: one dated row per payment period, from the
' valuation date Stichtag up to an end date, each with age, survival and death probabilities, the
' expected payout and its discounted value. zahlungsreihe first writes the header row and a row
' for Stichtag. It then walks forward in steps of abst months from an anchor date built from Kuda,
' keeping that anchor's day of month. For each row it calls sterbetafelBerechnungen for the
' mortality figures and ZinstagePANGV for the day count, then discounts with the rate from Zins.
' It relies on form-level state (da1, enddatum, Leibrentenbetrag, abst, Kuda, allhilfe) and sums
' the discounted values into kumBarwert, which it shows in L_Barwert.
Partial Class Todesfallversicherung
    Inherits System.Windows.Forms.Form

    Private Sub zahlungsreihe()

        Dim abbruch As Integer
        Dim En As Integer
        Dim datumsumme
        Dim Jahrzahl As Integer

        Try
            ' da1 is the later of Datum1 and Stichtag. Rows dated before it get no payment, and
            ' the first scheduled row on or after it is replaced by da1 itself.
            If Datum1.Value <= Stichtag.Value Then
                da1 = CDate(Stichtag.Value)
            Else
                da1 = CDate(Datum1.Value)
            End If

            Me.Matrix.Clear()
            ' The grid has a fixed capacity of 1391 rows here; after the loop it is cut down to
            ' the rows actually filled.
            Matrix.Rows.Count = 1391
            Matrix.Cols.Count = 20

            Matrix(0, 1) = "Datum"
            ' check1 only changes the header wording (pair versus single person); nothing else in
            ' this method reads it.
            If check1.Checked = True Then
                Me.Matrix(0, 2) = "Zahlung (+ +)"
            Else
                Me.Matrix(0, 2) = "Zahlung (+)"
            End If

            Me.Matrix(0, 3) = "Zahlung (+ -)"
            Me.Matrix(0, 4) = "Zahlung (- +)"
            If check1.Checked = True Then
                Me.Matrix(0, 5) = "Zahlung (- -)"
            Else
                Me.Matrix(0, 5) = "Zahlung (-)"
            End If

            Me.Matrix(0, 6) = "Alter P1"
            Me.Matrix(0, 7) = "Alter P2"
            Me.Matrix(0, 8) = "lx1 (P1)"
            Me.Matrix(0, 9) = "lx2 (P2)"
            Me.Matrix(0, 10) = "lx1(t)/lx1"
            Me.Matrix(0, 11) = "lx2(t)/lx2"
            If check1.Checked = True Then
                Me.Matrix(0, 12) = "P(+ +)"
            Else
                Me.Matrix(0, 12) = "P(+)"
            End If


            Me.Matrix(0, 13) = "P(+ -)"
            Me.Matrix(0, 14) = "q(t)"
            If check1.Checked = True Then
                Me.Matrix(0, 15) = "P(- -)"
            Else
                Me.Matrix(0, 15) = "P(-)"
            End If
            Me.Matrix(0, 16) = "Erwartungswert " & Combo10.Text
            Me.Matrix(0, 17) = "Tage"
            Me.Matrix(0, 18) = "Barwert"
            Me.Matrix(0, 19) = "kum. Barwert"

            'Einarbeiten Sterbetafelberechnung
            En = 0
            abbruch = 0
            dat3 = CDate(Gebdatum1.Value)

            dat5 = CDate(Stichtag.Value)
            'Berechnung Alter per Stichtag, wird unabhaengig von weiteren Berechnungen benoetigt
            datumsumme = DateDiff("m", dat3, dat5)
            Jahrzahl = Int(datumsumme / 12)

            ' Without check3 the schedule runs 1380 months, that is 115 years, past the birth
            ' date.
            If check3.Checked = True Then
                dat22 = CDate(Höchstdatum.Value)
                enddatum = CDate(Höchstdatum.Value)
            Else
                enddatum = DateAdd("m", 1380, dat3)
            End If

            dat24 = enddatum
            Matrix(1, 1) = DateAdd("m", 0, Stichtag.Value)

            If Leibrentenbetrag < 0 Then Leibrentenbetrag = 0

            Matrix(1, 2) = 0
            dat20 = CDate(Stichtag.Value)
            Matrix(1, 3) = 0
            Matrix(1, 4) = 0
            Matrix(1, 5) = Leibrentenbetrag

            ' With check3 set and Stichtag already past the maximum date, the first row carries no
            ' payment.
            If check3.Checked = True And dat20 > dat22 Then
                Matrix(1, 2) = 0
                Matrix(1, 3) = 0
                Matrix(1, 4) = 0
                Matrix(1, 5) = 0
            End If

            ' da1 is never earlier than Stichtag, so this condition holds in every case and the
            ' Stichtag row always ends up with a zero payment.
            If dat20 < DateAdd("d", 1.0, da1) Then
                Matrix(1, 5) = 0
            End If

            sterbetafelBerechnungen(CDate(Stichtag.Value), CDate(Gebdatum1.Value), CDate(Matrix(1, 1)),
                        Matrix(1, 6), Al2, lx1, lx2, SuPx, P1)

            Matrix(1, 6) = Al2
            Matrix(1, 8) = lx2
            Matrix(1, 10) = SuPx
            Matrix(1, 12) = Matrix(1, 10)
            Matrix(1, 14) = 0
            ' Column 15 is the probability of having died by this date, one minus the survival
            ' ratio. The expected value weights the column 5 payment with it; columns 2 and 3 are
            ' zero, so the first term adds nothing.
            Matrix(1, 15) = 1 - Matrix(1, 10)
            Matrix(1, 16) = Matrix(1, 2) * Matrix(1, 10) + Matrix(1, 5) * Matrix(1, 15)
            ' Str writes a period as the decimal separator and Val reads a period whatever the
            ' culture, so a rate of 3.5 becomes 0.035.
            zi = Val(Str(Zins.Value)) / 100
            ZinstagePANGV(Stichtag.Value, Matrix(1, 1), Tage)

            Matrix(1, 17) = Tage
            'Faktor
            Jahre = Fix(Tage / 360)
            Tage = Tage - (Jahre * 360)
            ' Whole 360-day years compound and the rest accrues linearly. For example, 400 days at
            ' 5 % gives Jahre 1 and a remainder of 40, so Fak = 1.05 × (1 + 40 × 0.05 / 360) ≈
            ' 1.055833.
            Fak = ((1 + zi) ^ Jahre) * (1 + ((Tage * zi) / 360))
            Matrix(1, 18) = Matrix(1, 16) / Fak
            Matrix(1, 19) = Matrix(1, 18)

            kumBarwert = Matrix(1, 19)

            ' -------------------------------------------------------------------
            ' Berechnung des Hilfpunktes für die Auffuellung der Raten
            Hidat1 = Trim(Kuda & Year(CDate(Stichtag.Value)))
            ' Hidat1 is built from the Kuda text followed by Stichtag's year. Its day is kept as
            ' Ankertag because DateAdd can shorten the day in short months.
            Dim Ankertag As Integer = Hidat1.Day
            'Schleife zur Bestimmung des ersten Hilfszahlungsdatums ab Stichtag
            For i = 1 To Math.Max(abst, 12 \ abst - 1)
                ' This runs at most abst times (11 for monthly steps), stepping from the Kuda date
                ' in the Stichtag year until it reaches Stichtag. The step back afterwards makes the
                ' first step in the main loop land on or after Stichtag.
                If Hidat1 >= Stichtag.Value Then Exit For
                Hidat1 = DateAdd("m", abst, Hidat1)
            Next i
            ' Stepping back one period lets the first step of the main loop land on the first
            ' scheduled date on or after Stichtag.
            Hidat1 = DateAdd("m", (-abst), Hidat1)
            'Festlegung des waehrend der Auffuellerei als Hilfspunkt fuer weitere Berechnungen
            datensatz = 1
            ' Tagwert is the anchor day as two-digit text, for example 5 becomes "05", so it can
            ' replace the day part of a date string.
            If Ankertag >= 10 Then
                Tagwert = Ankertag
            Else
                Tagwert = Trim("0" & Ankertag)
            End If
            ' -------------------------------------------------------------------
            anz = 0
            Dynstufen = 0

            Betragneu = Leibrentenbetrag

            Do
                '   -------------------------------------------------------------------
                datensatz = datensatz + 1 ' laufende Nummer
                anz = anz + 1
                Hidat1 = DateAdd("m", abst, Hidat1)

                ' Mid from the third character yields ".MM.yyyy" for a "dd.MM.yyyy" date string,
                ' and prefixing Tagwert restores the anchor day. With anchor 31 in February 2023
                ' the loop tries 31, 30 and 29, then keeps 28. The next step reaches March 28,
                ' which is rebuilt to March 31.
                Hilfswert = Tagwert & Mid(Hidat1, 3, 8)
                tt = Tagwert
                Do While IsDate(Hilfswert) = False
                    tt = tt - 1
                    If tt >= 10 Then
                        Hilfswert = tt & Mid(Hidat1, 3, 8)
                    Else
                        Hilfswert = Trim("0" & tt & Mid(Hidat1, 3, 8))
                    End If
                Loop
                Hidat1 = Hilfswert

                '   -------------------------------------------------------------------
                'kommt die Routine zum Abbruch wenn erwünscht

                If Hidat1 > enddatum Then
                    If abbruch = 0 And check3.Checked = True Then
                        abbruchdatum = Hidat1
                        Hidat1 = enddatum
                        abbruch = 1
                    Else
                        Exit Do
                    End If
                End If
                If Betragneu < 0 Then Betragneu = 0
                Matrix(datensatz, 2) = 0
                Matrix(datensatz, 3) = 0
                Matrix(datensatz, 4) = 0
                ' Betragneu starts as Leibrentenbetrag and is not changed in the loop apart from
                ' being clamped to zero.
                Matrix(datensatz, 5) = Betragneu

                dat20 = Hidat1
                If check3.Checked = True And dat20 > dat22 Then
                    Matrix(datensatz, 2) = 0
                    Matrix(datensatz, 3) = 0
                    Matrix(datensatz, 4) = 0
                    Matrix(datensatz, 5) = 0
                End If

                If dat20 < DateAdd("d", 0, da1) Then
                    Matrix(datensatz, 1) = Hidat1
                    Matrix(datensatz, 5) = 0
                Else
                    ' The first row reaching da1 is dated da1 and pays nothing. Hidat1 is moved
                    ' back one step so the next pass produces the same scheduled date again as a
                    ' normal row.
                    If En = 0 Then
                        Matrix(datensatz, 1) = DateAdd("d", 0, da1)
                        Hidat1 = DateAdd("m", (-abst), Hidat1)
                        Matrix(datensatz, 5) = 0
                    Else
                        Matrix(datensatz, 1) = Hidat1

                    End If
                    En = 1
                End If

                sterbetafelBerechnungen(CDate(Stichtag.Value), CDate(Gebdatum1.Value),
                CDate(Matrix(datensatz, 1)), Matrix(datensatz, 6), Al2, lx1, lx2, SuPx, P1)

                Matrix(datensatz, 6) = Al2
                Matrix(datensatz, 8) = lx2
                Matrix(datensatz, 10) = SuPx
                Matrix(datensatz, 12) = Matrix(datensatz, 10)
                ' q(t) is the share of the previous row's lx2 that dies by this row; for example,
                ' 90000 falling to 89100 gives 0.01. A zero previous value counts as certain
                ' death.
                If Matrix(datensatz - 1, 8) > 0 Then
                    Matrix(datensatz, 14) = 1 - Matrix(datensatz, 8) / Matrix(datensatz - 1, 8)
                Else
                    Matrix(datensatz, 14) = 1
                End If

                ' Previous survival ratio times q(t) gives the probability of dying within this
                ' period, which weights the payment in column 16.
                Matrix(datensatz, 15) = Matrix(datensatz - 1, 10) * Matrix(datensatz, 14)
                Matrix(datensatz, 16) = Matrix(datensatz, 2) * Matrix(datensatz, 10) + Matrix(datensatz, 5) * _
                Matrix(datensatz, 15)
                ' On the clamped final row, mortality uses enddatum but discounting uses the
                ' overshooting abbruchdatum.
                If abbruch = 1 Then Matrix(datensatz, 1) = abbruchdatum
                ZinstagePANGV(Stichtag.Value, Matrix(datensatz, 1), Tage)
                Matrix(datensatz, 17) = Tage
                'Faktor 
                Jahre = Fix(Tage / 360)
                Tage = Tage - (Jahre * 360)
                Fak = ((1 + zi) ^ Jahre) * (1 + ((Tage * zi) / 360))
                Matrix(datensatz, 18) = Matrix(datensatz, 16) / Fak
                ' Each row adds its discounted value to the previous running total, so the last
                ' filled row holds the full present value.
                Matrix(datensatz, 19) = Matrix(datensatz - 1, 19) + Matrix(datensatz, 18)

                kumBarwert = Matrix(datensatz, 19)
            Loop

        ' datensatz was already incremented in the pass that exited, so setting the count to it
        ' keeps rows 0 to datensatz − 1 and drops that empty row.
        Matrix.Rows.Count = datensatz
            '07.01.05
            If allhilfe = 0 Then
                ' In mode 0 the computed total is shown as the present value next to the entered
                ' Betrag.
                L_Barwert.Text = Format(kumBarwert, "###,#0.00")
                A_Betrag.Text = Format(Betrag.Value, "###,#0.00")
            ElseIf allhilfe = 1 Then
                ' In mode 1 the labels show the entered Betrag as the present value and the
                ' current Leibrentenbetrag as the amount; kumBarwert is not displayed.
                L_Barwert.Text = Format(Betrag.Value, "###,#0.00")
                A_Betrag.Text = Format(Leibrentenbetrag, "###,#0.00")
            End If
            Matrix.Select(0, 0, 0, 0)

            With Matrix
                Matrix.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                ' A width of 0 hides a column, so only date, payment, age, lx, survival ratio,
                ' probabilities and values are visible.
                Matrix.Cols(0).Width = 0
                Matrix.Cols(1).Width = 70  'Datum
                Matrix.Cols(2).Width = 0   'Zahlung 1
                Matrix.Cols(3).Width = 0   'Zahlung 2
                Matrix.Cols(4).Width = 0  'Zahlung 2a
                Matrix.Cols(5).Width = 85    'Zahlung 3
                Matrix.Cols(6).Width = 55  'Alter P1
                Matrix.Cols(7).Width = 0  'Alter P2
                Matrix.Cols(8).Width = 85   'lx1 (P1)
                Matrix.Cols(9).Width = 0   'lx2 (P2)
                Matrix.Cols(10).Width = 85  'lx1(t)/lx1
                Matrix.Cols(11).Width = 0  'lx2(t)/lx2
                Matrix.Cols(12).Width = 0   'P(+)
                Matrix.Cols(13).Width = 0   'P(+ -)
                Matrix.Cols(14).Width = 85   'q(t)
                Matrix.Cols(15).Width = 85   'P(-)
                Matrix.Cols(16).Width = 100  'Erwartungswert
                Matrix.Cols(17).Width = 40  'Tage
                Matrix.Cols(18).Width = 100  'Barwert
                Matrix.Cols(19).Width = 100  'kum. Barwert

                Matrix.Width = 915
                .Cols(2).Format = "###,##.00" 'Format der Zahlung I
                .Cols(3).Format = "###,##.00" 'Format der Zahlung II
                .Cols(4).Format = "###,##.00" 'Format der Zahlung IIa
                .Cols(5).Format = "###,##.00" 'Format der Zahlung III
                .Cols(6).Format = "###,##.0000" 'Format der lx Werte
                .Cols(7).Format = "###,##.0000"
                .Cols(8).Format = "###,##.0000"
                .Cols(9).Format = "###,##.0000"
                .Cols(10).Format = "###,##.0000000000"
                .Cols(11).Format = "###,##.0000000000" 'Format der lxt Werte
                .Cols(12).Format = "###,##.0000000000"
                .Cols(13).Format = "###,##.0000000000"
                .Cols(14).Format = "###,##.0000000000" 'Format der qt Werte
                .Cols(15).Format = "###,##.0000000000"
                .Cols(16).Format = "###,##.00"
                .Cols(18).Format = "###,##.00"
                .Cols(19).Format = "###,##.00"
                Matrix.Font = New Drawing.Font("Tahoma", 8.25, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
            End With

        Catch ex As Exception
            ' Any exception stops the calculation and shows its message in TTs. The grid keeps
            ' whatever was written so far, untrimmed.
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub


End Class
