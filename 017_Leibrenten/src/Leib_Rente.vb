' Builds a periodic life-annuity payment schedule in a C1FlexGrid and returns its total present
' value. L_Zahlungsreihe writes a first row for DAtum1, then steps forward by combo2 + 1 months
' until a horizon date. For every row it fills in the payment per survival state and the survival
' figures that sterbetafelBerechnungen supplies for one birth date, or for two when check1 is set.
' It then adds the probability-weighted expected payment and that payment discounted to stichtag
' with the day count from ZinstagePANGV. Each row's cumulative present value builds on the row
' above, so rows are filled strictly in order and kumbarwert ends with the last one.
Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Drawing.Font

Module Leib_Rente

 
    
    ''' <summary>
    ''' Matrix is cleared, resized and refilled, and kumbarwert receives the cumulative present
    ''' value of the last row written. check2 and check3 switch on the Mindestdatum and Höchstdatum
    ''' limits. check4 switches on increases every Anzahl periods, bounded by maxsparrate when
    ''' check6 is set, by minsparrate when check5 is set, and by DynAnz when check7 is set.
    ''' </summary>
    Sub L_Zahlungsreihe(ByRef Matrix As C1.Win.C1FlexGrid.C1FlexGrid, ByRef kumbarwert As Double, ByVal check1 As Boolean, ByVal check2 As Boolean, ByVal check3 As Boolean, ByVal check4 As Boolean, ByVal check5 As Boolean, ByVal check6 As Boolean, ByVal check7 As Boolean, ByVal check8 As Boolean, ByVal gebdatum1 As Date, ByVal gebdatum2 As Date, ByVal Anpassung As Double, ByVal Anpassung2 As Double, ByVal stichtag As Date, ByVal zins As Double, ByVal DAtum1 As Date, ByVal Mindestdatum As Date, ByVal Höchstdatum As Date, ByVal combo2 As Byte, ByVal combo6 As Byte, ByVal combo6b As Byte, ByVal Leibrentenbetrag As Double, ByVal DynAnz As Integer, ByVal Anzahl As Integer, ByVal delta As Double, ByVal delta2 As Double, ByVal maxsparrate As Double, ByVal minsparrate As Double, ByVal P1 As Array, ByVal P2 As Array)

        Try
            Dim alter As Double
            Dim q20px As Double
            Dim px As Double
            Dim ex As Double

            Matrix.Clear()

            ' Room for the header plus 1390 rows; the loop stops at a horizon of at most 1380
            ' months after a birth date, or 1370 months after DAtum1 when extended, and the count
            ' is cut back to the rows actually written.
            Matrix.Rows.Count = 1391

Matrix.Cols.Count = 20

            Dim abbruch As Boolean
            Dim periode As Object
            Dim wbarwert As Double
            Dim zinsspanne As Double
            Dim tage As Integer
            Dim Jahre As Integer
            abbruch = False
            ' Period length in months: combo2 = 0 gives monthly rows, 2 quarterly, 11 yearly.
            periode = combo2 + 1

            'variable Parameter

            Matrix.Item(0, 1) = "Datum"

            ' The (+ +), (+ -), (- +), (- -) headers name the survival states of the two persons;
            ' without check1 only the first and last state columns are used.
            If check1 = True Then Matrix.Item(0, 2) = "Zahlung (+ +)" Else Matrix.Item(0, 2) = "Zahlung (+)"
            Matrix.Item(0, 3) = "Zahlung (+ -)"
            Matrix.Item(0, 4) = "Zahlung (- +)"
            If check1 = True Then Matrix.Item(0, 5) = "Zahlung (- -)" Else Matrix.Item(0, 5) = "Zahlung (-)"
            Matrix.Item(0, 6) = "Alter P1"
            Matrix.Item(0, 7) = "Alter P2"
            Matrix.Item(0, 8) = "lx1 (P1)"
            Matrix.Item(0, 9) = "lx2 (P2)"
            Matrix.Item(0, 10) = "lx1(t)/lx1"
            Matrix.Item(0, 11) = "lx2(t)/lx2"
            If check1 = True Then Matrix.Item(0, 12) = "P(+ +)" Else Matrix.Item(0, 12) = "P(+)"
            Matrix.Item(0, 13) = "P(+ -)"
            Matrix.Item(0, 14) = "P(- +)"
            If check1 = True Then Matrix.Item(0, 15) = "P(- -)" Else Matrix.Item(0, 15) = "P(-)"
            Matrix.Item(0, 16) = "Erwartungswert "
            Matrix.Item(0, 17) = "Tage"
            Matrix.Item(0, 18) = "Barwert"
            Matrix.Item(0, 19) = "kum. Barwert"

            Dim gebdatum, stichtag1, höchstdatum3 As Date
            gebdatum = gebdatum1
            stichtag1 = stichtag

            ' When check2 is off, höchstdatum3 keeps the default Date value, so the comparison
            ' below can never extend the horizon.
            If check2 = True And IsDate(Mindestdatum) = True Then höchstdatum3 = Mindestdatum

            Dim diff1n, diff2 As Object
            Dim mona, monb As Integer

            diff1n = DateDiff("m", gebdatum, stichtag1)
            mona = Int(diff1n / 12)


            If check1 = True Then
                dat4 = gebdatum2
                diff2 = DateDiff("m", dat4, stichtag1)
                monb = Int(diff2 / 12)

            End If

            Dim Höchstdatum1 As Date

            If check1 = False Then
                Höchstdatum1 = DateAdd("m", 1380, gebdatum)
            Else
                ' The horizon is 1380 months (115 years) after the birth date with fewer months to
                ' stichtag, i.e. the younger person; on equal month counts gebdatum2 is used.
                If diff1n < diff2 Then
                    Höchstdatum1 = DateAdd("m", 1380, gebdatum)
                Else : Höchstdatum1 = DateAdd("m", 1380, dat4)
                End If
            End If


            Dim Höchstdatum5 As Date

            Höchstdatum5 = Höchstdatum1


            ' A Mindestdatum beyond the life-based horizon extends it so guaranteed payments are
            ' not cut off. Beyond 1370 months after DAtum1 the run stops with a message, leaving
            ' only the header row written and kumbarwert unchanged.
            If höchstdatum3 > Höchstdatum5 Then
                Höchstdatum1 = höchstdatum3
                Zwert = DateDiff("m", DAtum1, Höchstdatum1)
                If Zwert > 1370 Then
                    prompt = "Die Mindestlaufzeit ist grösser als 114 Jahre. Das Programm berechnet nur Zahlungsreihen bis 114 Jahre."
                    reply = MsgBox(prompt, , "OK")
                    Exit Sub
                End If

            End If
            Matrix.Item(1, 1) = DAtum1

            ' The starting amount is clamped only when increases are on (check4); the loop applies
            ' the same limits after each increase.
            If check6 = True And check4 = True Then
                If Leibrentenbetrag > maxsparrate Then
                    Leibrentenbetrag = maxsparrate
                End If
            End If
            If check5 = True And check4 = True Then
                If Leibrentenbetrag < minsparrate Then
                    Leibrentenbetrag = minsparrate
                End If
            End If


            If Leibrentenbetrag < 0 Then Leibrentenbetrag = 0


            Dim aktuelledat As Date


            Matrix.Item(1, 2) = Leibrentenbetrag
            aktuelledat = DAtum1

            Dim mindestdatum6 As Date
            Dim höchstdatum6 As Date

            If check2 = True Then
                mindestdatum6 = Mindestdatum
            End If
            If check3 = True Then
                höchstdatum6 = Höchstdatum
            End If


            ' With two persons the amount is paid while at least one is alive: columns 2 to 4
            ' carry it and the (- -) state pays nothing.
            If check1 = True Then
                Matrix.Item(1, 3) = Leibrentenbetrag
                Matrix.Item(1, 4) = Leibrentenbetrag
                Matrix.Item(1, 5) = 0
            End If


            ' After Höchstdatum nothing is paid in any state; the Mindestdatum test runs second,
            ' so a guaranteed period overrides this cutoff.
            If check3 = True And aktuelledat > höchstdatum6 Then
                Matrix.Item(1, 2) = 0
                Matrix.Item(1, 3) = 0
                Matrix.Item(1, 4) = 0
                Matrix.Item(1, 5) = 0

            End If

            ' Up to Mindestdatum the amount is paid in every state, including (- -), so it enters
            ' the expected value with certainty.
            If check2 = True And aktuelledat <= mindestdatum6 Then
                Matrix.Item(1, 2) = Leibrentenbetrag
                Matrix.Item(1, 3) = Leibrentenbetrag
                Matrix.Item(1, 4) = Leibrentenbetrag
                Matrix.Item(1, 5) = Leibrentenbetrag

            End If


            ' The values left in alter, q20px and px for gebdatum1 at this row's date go to the
            ' age, lx and lx-ratio columns. Column 12 starts as that single ratio and is replaced
            ' below when check1 is set.
            sterbetafelBerechnungen(stichtag, gebdatum1, CType(Matrix.Item(1, 1), Date), Matrix.Item(1, 6), alter, ex, q20px, px, P1)
            Matrix.Item(1, 6) = alter
            Matrix.Item(1, 8) = q20px
            Matrix.Item(1, 10) = px
            Matrix.Item(1, 12) = Matrix.Item(1, 10)

            'Berechnung Überlebenswahrscheinlichkeiten
            If check1 = True Then
                sterbetafelBerechnungen(stichtag, gebdatum2, CType(Matrix.Item(1, 1), Date), Matrix.Item(1, 7), alter, ex, q20px, px, P2)
                Matrix.Item(1, 7) = alter
                Matrix.Item(1, 9) = q20px
                Matrix.Item(1, 11) = px

                ' The four state probabilities are products of the two ratios and add up to 1:
                ' ratios 0.9 and 0.8 give 0.72, 0.18, 0.08 and 0.02.
                Matrix.Item(1, 12) = Matrix.Item(1, 10) * Matrix.Item(1, 11)
                Matrix.Item(1, 13) = Matrix.Item(1, 10) * (1 - Matrix.Item(1, 11))
                Matrix.Item(1, 14) = (1 - Matrix.Item(1, 10)) * Matrix.Item(1, 11)
                Matrix.Item(1, 15) = (1 - Matrix.Item(1, 10)) * (1 - Matrix.Item(1, 11))
            Else
                Matrix.Item(1, 15) = (1 - Matrix.Item(1, 10))
            End If

            If check1 = True Then
                ' The expected payment is the probability-weighted sum: with 100 in columns 2 to
                ' 4, 0 in column 5 and the ratios above, it is 100 × 0.98 = 98.
                Matrix.Item(1, 16) = Matrix.Item(1, 2) * Matrix.Item(1, 12) + Matrix.Item(1, 3) * Matrix.Item(1, 13) + Matrix.Item(1, 4) * Matrix.Item(1, 14) + Matrix.Item(1, 5) * Matrix.Item(1, 15)

            Else
                ' For one person, column 5 matters only inside the guaranteed period, where it
                ' carries the amount weighted by the probability of not surviving.
                Matrix.Item(1, 16) = Matrix.Item(1, 2) * Matrix.Item(1, 10) + Matrix.Item(1, 5) * Matrix.Item(1, 15)
            End If

            ' If Einbeziehen is False and the first payment falls on stichtag, it is left out of
            ' the present value and its row is hidden, though it stays in the grid.
            If Einbeziehen = False And DAtum1 = stichtag Then
                Matrix.Item(1, 16) = 0
                Matrix.Rows(1).Height = 0
            Else : Matrix.Rows(1).Height = 20
            End If

            zinsspanne = zins / 100
            ZinstagePANGV(stichtag, DAtum1, tage)
            ' Column 17 keeps the full day count; tage is reduced to the remainder only
            ' afterwards.
            Matrix.Item(1, 17) = tage
            ' Whole 360-day years compound and the leftover days earn simple interest: zins 5 and
            ' 450 days give Jahre 1, 90 days and a factor of 1.05 × 1.0125 = 1.063125.
            Jahre = Fix(tage / 360)
            tage = tage - (Jahre * 360)

            wbarwert = ((1 + zinsspanne) ^ (Jahre)) * (1 + (tage * zinsspanne / 360))

            Matrix.Item(1, 18) = Matrix.Item(1, 16) / wbarwert
            ' The cumulative column starts with the first row's present value; each later row adds
            ' its own to the row above.
            Matrix.Item(1, 19) = Matrix.Item(1, 18)
            kumbarwert = Matrix.Item(1, 19)

            'Berechnung ab 2 Periode
            Dim i, j As Integer
            Dim Hilfsdat As Date
            Hilfsdat = DAtum1
            j = 1
            Dim teilst As String
            Dim tagesdat As Integer

            teilst = Trim(CStr(Hilfsdat))
            ' teilst holds the day of DAtum1 as two digits; every later date is rebuilt with this
            ' day, so the schedule returns to it after a shorter month.
            If CInt(Hilfsdat.Day) >= 10 Then
                teilst = CStr(Hilfsdat.Day)
            Else
                teilst = Trim("0" & CStr(Hilfsdat.Day))
            End If

            Dim Leibrentenbetrag2 As Double

            ' i counts periods since the last increase, j is the row being written, and j2 counts
            ' the increase points reached.
            i = 0

            'Sparpläne

            Dim j2 As Integer
            j2 = 0

            Leibrentenbetrag2 = Leibrentenbetrag

            Dim Rentenbetrag4 As String

            While True
                j = j + 1

                i = i + 1

                Hilfsdat = DateAdd(DateInterval.Month, periode, Hilfsdat)

                ' Leaving here means row j is never written, so Rows.Count = j afterwards keeps
                ' the header and rows 1 to j − 1. abbruch is set on the first row past
                ' Höchstdatum, so exactly one zero-payment row follows that date.
                If Hilfsdat > Höchstdatum1 Or abbruch = True Then Exit While


                ' Mid(Hilfsdat, 3, 8) turns the date into text in the current culture and takes
                ' the eight characters after a two-digit day with a one-character separator, as in
                ' dd.MM.yyyy; prefixing teilst restores the original day. If that day does not
                ' exist in the month, such as 31 in a 30-day month, the inner loop steps the day
                ' down until IsDate accepts the text.
                Rentenbetrag4 = teilst & Mid(Hilfsdat, 3, 8)
                tagesdat = teilst
                While IsDate(Rentenbetrag4) = False
                    tagesdat = tagesdat - 1
                    If tagesdat >= 10 Then
                        Rentenbetrag4 = CStr(tagesdat) & Mid(Hilfsdat, 3, 8)
                    Else
                        Rentenbetrag4 = Trim("0" & CStr(tagesdat) & Mid(Hilfsdat, 3, 8))
                    End If
                End While
                Hilfsdat = CDate(Rentenbetrag4)

                ' ultimo runs after the day is rebuilt; the next period again starts from this
                ' date and is rebuilt from teilst.
                If check8 = True Then
                    ultimo(Hilfsdat)
                End If
                If check4 = True Then
                    ' An increase falls on each row where i reaches Anzahl, first on row Anzahl +
                    ' 1: with Anzahl 12, delta 2 and delta2 10, 1000 becomes 1000 × 1.02 + 10 =
                    ' 1030 on row 13. With check7 set, the increase point past DynAnz skips the
                    ' increase without resetting i, so i passes Anzahl and no later increase
                    ' happens. An Anzahl of zero or less never matches.
                    If i = Anzahl Then
                        j2 = j2 + 1
                        If check7 = True And DynAnz < j2 Then
                        Else
                            Leibrentenbetrag2 = Leibrentenbetrag2 * (1 + (delta / 100)) + delta2
                            If check6 = True And check4 = True Then
                                If Leibrentenbetrag2 > maxsparrate Then
                                    Leibrentenbetrag2 = maxsparrate
                                End If
                            End If
                            If check5 = True And check4 = True Then
                                If Leibrentenbetrag2 < minsparrate Then
                                    Leibrentenbetrag2 = minsparrate
                                End If
                            End If

                            ' After runden, i restarts so the next increase comes Anzahl periods
                            ' later.
                            runden(Leibrentenbetrag2, 2)
                            i = 0
                        End If

                    End If
                End If

                ' The floor at zero runs on every row, whether or not an increase happened.
                If Leibrentenbetrag2 < 0 Then Leibrentenbetrag2 = 0

                Matrix.Item(j, 2) = Leibrentenbetrag2
                If check1 = True Then
                    Matrix.Item(j, 3) = Leibrentenbetrag2
                    Matrix.Item(j, 4) = Leibrentenbetrag2
                    Matrix.Item(j, 5) = 0
                End If

                aktuelledat = Hilfsdat


                If check3 = True And aktuelledat > höchstdatum6 Then
                    Matrix.Item(j, 2) = 0
                    Matrix.Item(j, 3) = 0
                    Matrix.Item(j, 4) = 0
                    Matrix.Item(j, 5) = 0
                    ' Past Höchstdatum and outside the guaranteed period, this row is still
                    ' finished with zero payments, and the loop exits at the next date.
                    If Not (check2 = True And aktuelledat <= mindestdatum6) Then abbruch = True
                End If

                If check2 = True And aktuelledat <= mindestdatum6 Then
                    Matrix.Item(j, 2) = Leibrentenbetrag2
                    Matrix.Item(j, 3) = Leibrentenbetrag2
                    Matrix.Item(j, 4) = Leibrentenbetrag2
                    Matrix.Item(j, 5) = Leibrentenbetrag2

                End If


                ' The date has to be in column 1 before the mortality call, because the call reads
                ' it back from the grid.
                Matrix.Item(j, 1) = Hilfsdat
                sterbetafelBerechnungen(stichtag, gebdatum1, CType(Matrix.Item(j, 1), Date), Matrix.Item(j, 6), alter, ex, q20px, px, P1)
                Matrix.Item(j, 6) = alter
                Matrix.Item(j, 8) = q20px
                Matrix.Item(j, 10) = px
                Matrix.Item(j, 12) = Matrix.Item(j, 10)
                'Berechnung Überlebenswahrscheinlichkeiten

                If check1 = True Then
                    sterbetafelBerechnungen(stichtag, gebdatum2, CType(Matrix.Item(j, 1), Date), Matrix.Item(j, 7), alter, ex, q20px, px, P2)
                    Matrix.Item(j, 7) = alter
                    Matrix.Item(j, 9) = q20px
                    Matrix.Item(j, 11) = px

                    Matrix.Item(j, 12) = Matrix.Item(j, 10) * Matrix.Item(j, 11)
                    Matrix.Item(j, 13) = Matrix.Item(j, 10) * (1 - Matrix.Item(j, 11))
                    Matrix.Item(j, 14) = (1 - Matrix.Item(j, 10)) * Matrix.Item(j, 11)
                    Matrix.Item(j, 15) = (1 - Matrix.Item(j, 10)) * (1 - Matrix.Item(j, 11))
                Else
                    Matrix.Item(j, 15) = (1 - Matrix.Item(j, 10))
                End If 'Wahrscheinlichkeiten berechnet

                If check1 = True Then
                    Matrix.Item(j, 16) = Matrix.Item(j, 2) * Matrix.Item(j, 12) + Matrix.Item(j, 3) * Matrix.Item(j, 13) + Matrix.Item(j, 4) * Matrix.Item(j, 14) + Matrix.Item(j, 5) * Matrix.Item(j, 15)
                Else
                    Matrix.Item(j, 16) = Matrix.Item(j, 2) * Matrix.Item(j, 10) + Matrix.Item(j, 5) * Matrix.Item(j, 15)
                End If


                ' Each row is discounted from stichtag on its own; only the cumulative column
                ' links one row to the next.
                ZinstagePANGV(stichtag, Matrix.Item(j, 1), tage)

                Matrix.Item(j, 17) = tage

                Jahre = Fix(tage / 360)


                tage = tage - (Jahre * 360)

                wbarwert = ((1 + zinsspanne) ^ (Jahre)) * (1 + (tage * zinsspanne / 360))

                Matrix.Item(j, 18) = Matrix.Item(j, 16) / wbarwert
                ' Row j − 1 is always filled by this point, because row 1 is written before the
                ' loop.
                Matrix.Item(j, 19) = Matrix.Item(j - 1, 19) + Matrix.Item(j, 18)
                kumbarwert = Matrix.Item(j, 19)

            End While
            Matrix.Rows.Count = j

            If allhilfe <> 0 Then GoTo 171

171:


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
            Matrix.Width = 980
            ' Without check1 the second person's columns are collapsed to width zero rather than
            ' removed, so every column index used above stays valid.
            If check1 = False Then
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
            ' Amount columns show two decimals, ages and lx four, and probabilities ten.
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

            Matrix.Font = New Font("Tahoma", 8.25, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

            Exit Sub

        Catch ex As Exception

            ' The exception reaches the caller with its stack trace intact; by then the grid may
            ' already be cleared and only partly filled.
            Throw

        End Try

    End Sub


End Module
