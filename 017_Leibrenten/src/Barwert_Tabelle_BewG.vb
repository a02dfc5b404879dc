''' <summary>
''' Turns a payment schedule in fgZ (date in column 1, amount per payment in column 4) into a
''' present-value table in fgB, and hands back the total present value and the sum of payments in
''' the year after stichtag. Both routines follow the same path. They find the first schedule row on
''' or after the key date and add an fgB row each time the amount changes. Each row gets the
''' annualised amount, its step from the previous level and a deferral factor from
''' AufschubundLaufbeginn, ZinstagePANGV and Anlage9a. The step is then valued and added to a
''' running total. Barwerttabelle values steps with life factors, which may be split across two
''' lives and bounded by minimum and maximum factors; Barwerttabelle_Zeitrente uses Höchstfaktor9a
''' alone.
''' </summary>
Module Barwert_Tabelle_BewG
    ''' <summary>
    ''' Rebuilds fgB on every call. The caller's Barwert_Ergebnis and RentenJahreszahlung are
    ''' overwritten only when at least one schedule date qualifies.
    ''' </summary>
    Sub Barwerttabelle(ByVal verbundrente As Boolean, ByVal combo6index As Integer, ByVal combo6bindex As Integer, ByVal Anpassung As Double, ByVal Anpassung2 As Double, ByVal stichtag As Date,
                       ByVal Zahlungsabstand As Integer, ByVal check2 As Boolean, ByVal check3 As Boolean, ByVal enddatum As Date, ByVal Lebfaktor1 As Double, ByVal Lebfaktor2 As Double, ByVal Mindestfaktor9a As Double,
                       ByVal Höchstfaktor9a As Double, ByVal fgZ As C1.Win.C1FlexGrid.C1FlexGrid, ByVal einbeziehen As Boolean, ByRef fgB As C1.Win.C1FlexGrid.C1FlexGrid, ByRef Barwert_Ergebnis As Double,
                       ByRef RentenJahreszahlung As Double)
        Dim Jahre, Monate, Tage As Integer
        Dim Faktor, Lebfaktor_1, Lebfaktor_2 As Double
        Dim Barwert1, Barwert2, Barwert, Barwert1_alt As Double
        Dim Mindestbarwert, Höchstbarwert, Barwert_normal As Double
        Dim i, m, n, ZinsTage As Integer
        Dim Pos, Pos2 As Integer
        Dim Renteneinfügungstage, Renteneinfügungsmonate, Renteneinfügungsjahre As Integer
        Dim Veränderung As Double
        Dim Vorzug As Short
        Dim Zinstage_Aufschub_aktuell As Integer
        Dim Rentenende_zukünftig As Boolean

        ' The one-year window for RentenJahreszahlung is measured from stichtag, not from the
        ' first payment.
        Dim vergleichsdatum As Date = DateAdd(DateInterval.Year, 1, stichtag)

        fgB.Clear()
        ' The grid is sized generously first and cut back to the rows actually written once the
        ' loop ends.
        fgB.Rows.Count = 1391
        fgB.Cols.Count = 12
        fgB(0, 1) = "Datum"
        fgB(0, 2) = "Jahresbetrag"
        fgB(0, 3) = "Veränderung"
        fgB(0, 4) = "Laufzeitbeginn"
        fgB(0, 5) = "Aufschubfaktor"
        fgB(0, 6) = "Barwert"
        fgB(0, 7) = "Rechenweg"
        fgB(0, 8) = "BW (Mindestlaufzeit)"
        fgB(0, 9) = "BW (Höchstlaufzeit)"
        fgB(0, 10) = "massgeblicher BW"
        fgB(0, 11) = "kumul. Barwert"
        fgB.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fgB.Cols(0).Width = 0
        fgB.Cols(1).Width = 70
        fgB.Cols(2).Width = 80
        fgB.Cols(3).Width = 80
        fgB.Cols(4).Width = 80
        fgB.Cols(5).Width = 80
        fgB.Cols(6).Width = 80
        fgB.Cols(7).Width = 280
        fgB.Cols(8).Width = 110
        fgB.Cols(9).Width = 110
        fgB.Cols(10).Width = 100
        fgB.Cols(11).Width = 100
        fgB.Width = 975
        n = 0
        ' einbeziehen decides whether a payment dated exactly on stichtag is still counted (>=) or
        ' already past (>).
        For m = 1 To fgZ.Rows.Count - 1
            If einbeziehen Then
                If CDate(fgZ(m, 1)) >= stichtag Then
                    Pos2 = m
                    Exit For
                End If
            Else
                If CDate(fgZ(m, 1)) > stichtag Then
                    Pos2 = m
                    Exit For
                End If
            End If
        Next m
        ' If no date qualifies, fgB keeps only its headers and empty rows, and both ByRef results
        ' keep whatever the caller passed.
        If Pos2 = 0 Then Exit Sub
        For m = Pos2 To fgZ.Rows.Count - 1
            ' A row is written for the first qualifying payment and after that only where the
            ' amount differs from the previous schedule row. Each fgB row therefore marks a level
            ' change, not a single payment.
            If m = Pos2 Or fgZ(m, 4) <> fgZ(m - 1, 4) Then
                n = n + 1
                fgB(n, 1) = fgZ(m, 1)
                ' Annualises the payment. Zahlungsabstand 1 gives ×12 and 3 gives ×4, so 500 per
                ' month becomes 6000.
                fgB(n, 2) = fgZ(m, 4) * (12 / Zahlungsabstand)
                runden(fgB(n, 2), 2)
                If n > 1 Then
                    ' Column 3 holds the step against the previous level. Only steps are valued,
                    ' so the cumulative column adds up to the value of the whole stream.
                    fgB(n, 3) = fgB(n, 2) - fgB(n - 1, 2)
                Else
                    fgB(n, 3) = fgB(n, 2)
                End If
                runden(fgB(n, 3), 2)
                ' Vorzug records the sign of the step, so that values whose sign disagrees with it
                ' can be zeroed below.
                If fgB(n, 3) < 0 Then
                    Vorzug = -1
                Else
                    Vorzug = 1
                End If
                'Neu: Automatische Ermittlung Aufschubfaktor 4.2.2019
                AufschubundLaufbeginn(0, stichtag, fgB(n, 1), Zahlungsabstand, enddatum, fgB(n, 4), "")
                ' Days from stichtag to the row's start date in column 4, as filled in by
                ' AufschubundLaufbeginn.
                ZinstagePANGV(stichtag, fgB(n, 4), Zinstage_Aufschub_aktuell)
                ' Splits the day count into 360-day years and 30-day months. For example, 800 days
                ' gives Jahre 2, a remainder of 80, Monate 2 and Tage 20.
                Jahre = Fix(Zinstage_Aufschub_aktuell / 360)
                Zinstage_Aufschub_aktuell = Zinstage_Aufschub_aktuell - Jahre * 360
                Monate = Fix(Zinstage_Aufschub_aktuell / 30)
                Tage = Zinstage_Aufschub_aktuell - Monate * 30
                Anlage9a(Jahre, Monate, Tage, Faktor)
                fgB(n, 5) = Faktor
                ' For two lives, the smaller life factor always goes into Lebfaktor_1. The combo
                ' index and adjustment come from the side whose factor is smaller.
                If verbundrente Then
                    If Lebfaktor1 < Lebfaktor2 Then
                        Lebfaktor_1 = Lebfaktor1
                        Lebfaktor_2 = Lebfaktor2
                        ' Splits the step into Barwert2 (valued with Lebfaktor_1) and Veränderung
                        ' (valued with Lebfaktor_2). Case 0 takes a percentage: a step of 1200 at
                        ' 60 gives 720 and 480. Case 1 leaves the whole step in Barwert2. Case 2
                        ' leaves exactly Anpassung2 in Barwert2. Case 3 leaves minus Anpassung2 in
                        ' it.
                        Select Case combo6bindex
                            Case 0
                                Veränderung = fgB(n, 3) * Anpassung2 / 100
                            Case 1
                                Veränderung = fgB(n, 3) * 0
                            Case 2
                                Veränderung = fgB(n, 3) - Anpassung2
                            Case 3
                                Veränderung = fgB(n, 3) + Anpassung2
                        End Select
                        Barwert2 = fgB(n, 3) - Veränderung
                    Else
                        Lebfaktor_1 = Lebfaktor2
                        Lebfaktor_2 = Lebfaktor1
                        Select Case combo6index
                            Case 0
                                Veränderung = fgB(n, 3) * Anpassung / 100
                            Case 1
                                Veränderung = fgB(n, 3) * 0
                            Case 2
                                Veränderung = fgB(n, 3) - Anpassung
                            Case 3
                                Veränderung = fgB(n, 3) + Anpassung
                        End Select
                        Barwert2 = fgB(n, 3) - Veränderung
                    End If
                Else
                    ' With a single life, the whole step is valued with Lebfaktor1 and the second
                    ' term drops out.
                    Lebfaktor_1 = Lebfaktor1
                    Lebfaktor_2 = Lebfaktor2
                    Barwert2 = fgB(n, 3)
                    Veränderung = 0
                End If
                ' Example: Lebfaktor_1 15.0, Faktor 1.9, Barwert2 1000 and Veränderung 0 give 13.1
                ' × 1000 = 13100.
                Barwert1 = (Lebfaktor_1 - Faktor) * Barwert2 + (Lebfaktor_2 - Faktor) * Veränderung
                ' When the deferral factor exceeds the life factor, the product takes the opposite
                ' sign to the step, and it is set to 0 rather than reversing the step's effect.
                If Barwert1 * Vorzug < 0 Then Barwert1 = 0
                runden(Barwert1, 2)
                fgB(n, 6) = Barwert1
                fgB(n, 7) = "(" & Lebfaktor_1 & " - " & Faktor & ") x " & Barwert2 & " + (" & Lebfaktor_2 & " - " & Faktor & ") x " & Veränderung
                ' Bounds for the step computed from the minimum and maximum factors, with the same
                ' zeroing rule on the sign.
                Mindestbarwert = (Mindestfaktor9a - Faktor) * fgB(n, 3)
                If Mindestbarwert * Vorzug < 0 Then Mindestbarwert = 0
                fgB(n, 8) = Mindestbarwert
                runden(fgB(n, 8), 2)
                Höchstbarwert = (Höchstfaktor9a - Faktor) * fgB(n, 3)
                If Höchstbarwert * Vorzug < 0 Then Höchstbarwert = 0
                fgB(n, 9) = Höchstbarwert
                runden(fgB(n, 9), 2)
                Barwert_normal = Barwert1
                ' The minimum bound is tested first and the maximum second, so when both check
                ' boxes are set and both apply, the maximum value wins. The comparison uses
                ' absolute values, so it works for falling steps too.
                If check2 = True And Math.Abs(Mindestbarwert) > Math.Abs(Barwert_normal) Then
                    Barwert_normal = Mindestbarwert
                End If
                If check3 = True And Math.Abs(Höchstbarwert) < Math.Abs(Barwert_normal) Then
                    Barwert_normal = Höchstbarwert
                End If
                Barwert_Ergebnis = Barwert_normal
                fgB(n, 10) = Barwert_Ergebnis
                runden(fgB(n, 10), 2)
                ' Running total of the chosen values. The last row holds the present value of the
                ' whole schedule.
                If n = 1 Then
                    fgB(n, 11) = Barwert_Ergebnis
                Else
                    fgB(n, 11) = fgB(n - 1, 11) + Barwert_Ergebnis
                End If
                runden(fgB(n, 11), 2)
            End If
        Next m
        ' Leaves the header row plus the n rows actually written.
        fgB.Rows.Count = n + 1
        ' Replaces the last row's value, left by the loop, with the cumulative total.
        Barwert_Ergebnis = fgB(n, 11)
        RentenJahreszahlung = 0
        ' Sums the raw amounts per payment, not annualised, that fall within one year of stichtag
        ' and no later than enddatum. Which window end is open mirrors the einbeziehen rule used
        ' for the search.
        If einbeziehen = False Then
            For m = Pos2 To fgZ.Rows.Count - 1
                If CDate(fgZ(m, 1)) > stichtag And CDate(fgZ(m, 1)) <= vergleichsdatum And CDate(fgZ(m, 1)) <= enddatum Then RentenJahreszahlung += fgZ(m, 4)
            Next m
        Else
            ' Starts one row before Pos2. When Pos2 is 1 that row is the header, which IsDate
            ' skips.
            For m = Pos2 - 1 To fgZ.Rows.Count - 1
                If IsDate(fgZ(m, 1)) Then
                    If CDate(fgZ(m, 1)) >= stichtag And CDate(fgZ(m, 1)) < vergleichsdatum And CDate(fgZ(m, 1)) <= enddatum Then RentenJahreszahlung += fgZ(m, 4)
                End If
            Next m
        End If
        ' Only display formats are set here. The stored values are untouched.
        fgB.Cols(2).Format = "###,##.00"
        fgB.Cols(3).Format = "###,##.00"
        fgB.Cols(6).Format = "###,##.00"
        fgB.Cols(8).Format = "###,##.00"
        fgB.Cols(9).Format = "###,##.00"
        fgB.Cols(10).Format = "###,##.00"
        fgB.Cols(11).Format = "###,##.00"
    End Sub
    ''' <summary>
    ''' Term-annuity version: each step is valued with Höchstfaktor9a in place of life factors.
    ''' There is no two-life split and no minimum bound.
    ''' </summary>
    Sub Barwerttabelle_Zeitrente(ByVal stichtag As Date, ByVal Zahlungsabstand As Integer, ByVal enddatum As Date, ByVal Höchstfaktor9a As Double, ByVal fgZ As C1.Win.C1FlexGrid.C1FlexGrid,
                                 ByVal einbeziehen As Boolean, ByRef fgB As C1.Win.C1FlexGrid.C1FlexGrid, ByRef Barwert_Ergebnis As Double, ByRef RentenJahreszahlung As Double)
        Dim Jahre, Monate, Tage As Integer
        Dim Faktor As Double
        Dim Barwert, Barwert1, Barwert1_alt As Double
        Dim Pos, Pos2, i, m, n As Integer
        Dim Renteneinfügungstage, Renteneinfügungsmonate, Renteneinfügungsjahre As Integer
        Dim Vorzug As Short
        Dim Zinstage_Aufschub_aktuell As Integer
        Dim Rentenende_zukünftig As Boolean
        Dim vergleichsdatum As Date

        vergleichsdatum = DateAdd(DateInterval.Year, 1, stichtag)
        fgB.Clear()
        ' Same grid preparation as the life-annuity table, with ten columns because the minimum,
        ' maximum and chosen-value columns are left out.
        fgB.Rows.Count = 1391
        fgB.Cols.Count = 10
        fgB(0, 1) = "Datum"
        fgB(0, 2) = "Jahresbetrag"
        fgB(0, 3) = "Veränderung"
        fgB(0, 4) = "Laufzeitbeginn"
        fgB(0, 5) = "Aufschubfaktor"
        fgB(0, 6) = "Laufzeitfaktor"
        fgB(0, 7) = "Barwert"
        fgB(0, 8) = "Rechenweg"
        fgB(0, 9) = "kumul. Barwert"
        fgB.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fgB.Cols(0).Width = 0
        fgB.Cols(1).Width = 70
        fgB.Cols(2).Width = 80
        fgB.Cols(3).Width = 80
        fgB.Cols(4).Width = 80
        fgB.Cols(5).Width = 90
        fgB.Cols(6).Width = 90
        fgB.Cols(7).Width = 110
        fgB.Cols(8).Width = 160
        fgB.Cols(9).Width = 110
        fgB.Width = 895
        n = 0
        For m = 1 To fgZ.Rows.Count - 1
            If einbeziehen Then
                If CDate(fgZ(m, 1)) >= stichtag Then
                    Pos2 = m
                    Exit For
                End If
            Else
                If CDate(fgZ(m, 1)) > stichtag Then
                    Pos2 = m
                    Exit For
                End If
            End If
        Next m
        ' With no qualifying date, the ByRef results are left unchanged here as well.
        If Pos2 = 0 Then Exit Sub
        For m = Pos2 To fgZ.Rows.Count - 1
            If m = Pos2 Or fgZ(m, 4) <> fgZ(m - 1, 4) Then
                n = n + 1
                fgB(n, 1) = fgZ(m, 1)
                fgB(n, 2) = fgZ(m, 4) * (12 / Zahlungsabstand)
                runden(fgB(n, 2), 2)
                If n > 1 Then
                    fgB(n, 3) = fgB(n, 2) - fgB(n - 1, 2)
                Else
                    fgB(n, 3) = fgB(n, 2)
                End If
                runden(fgB(n, 3), 2)
                If fgB(n, 3) < 0 Then
                    Vorzug = -1
                Else
                    Vorzug = 1
                End If
                'Neu: Automatische Ermittlung Aufschubfaktor 4.2.2019
                AufschubundLaufbeginn(1, stichtag, fgB(n, 1), Zahlungsabstand, enddatum, fgB(n, 4), "")
                ' Same deferral derivation as in Barwerttabelle, except that AufschubundLaufbeginn
                ' is called with 1 as its first argument instead of 0.
                ZinstagePANGV(stichtag, fgB(n, 4), Zinstage_Aufschub_aktuell)
                Jahre = Fix(Zinstage_Aufschub_aktuell / 360)
                Zinstage_Aufschub_aktuell = Zinstage_Aufschub_aktuell - Jahre * 360
                Monate = Fix(Zinstage_Aufschub_aktuell / 30)
                Tage = Zinstage_Aufschub_aktuell - Monate * 30
                Anlage9a(Jahre, Monate, Tage, Faktor)
                fgB(n, 5) = Faktor
                ' The same Höchstfaktor9a is shown on every row as the term factor.
                fgB(n, 6) = Höchstfaktor9a
                ' Example: a step of 6000, Höchstfaktor9a 8.5 and Faktor 1.2 give 7.3 × 6000 =
                ' 43800. A result whose sign disagrees with the step is then zeroed.
                Barwert = fgB(n, 3) * (Höchstfaktor9a - Faktor)
                If Barwert * Vorzug < 0 Then Barwert = 0
                runden(Barwert, 2)
                fgB(n, 7) = Barwert
                fgB(n, 8) = "(" & Höchstfaktor9a & " - " & Faktor & ") x " & fgB(n, 3)
                If n > 1 Then
                    fgB(n, 9) = Barwert + fgB(n - 1, 9)
                Else
                    fgB(n, 9) = Barwert
                End If
                runden(fgB(n, 9), 2)
            End If
        Next m
        fgB.Rows.Count = n + 1
        ' The result is the last cumulative value, taken before the one-year payment sum is worked
        ' out.
        Barwert_Ergebnis = fgB(n, 9)
        RentenJahreszahlung = 0
        If einbeziehen = False Then
            For m = Pos2 To fgZ.Rows.Count - 1
                If CDate(fgZ(m, 1)) > stichtag And CDate(fgZ(m, 1)) <= vergleichsdatum And CDate(fgZ(m, 1)) <= enddatum Then RentenJahreszahlung += fgZ(m, 4)
            Next m
        Else
            ' As in the life-annuity routine, starts one row early and skips the header through
            ' IsDate.
            For m = Pos2 - 1 To fgZ.Rows.Count - 1
                If IsDate(fgZ(m, 1)) Then
                    If CDate(fgZ(m, 1)) >= stichtag And CDate(fgZ(m, 1)) < vergleichsdatum And CDate(fgZ(m, 1)) <= enddatum Then RentenJahreszahlung += fgZ(m, 4)
                End If
            Next m
        End If

        fgB.Cols(2).Format = "###,##.00"
        fgB.Cols(3).Format = "###,##.00"
        fgB.Cols(6).Format = "###,##.00"
        fgB.Cols(7).Format = "###,##.00"
        fgB.Cols(8).Format = "###,##.00"
        fgB.Cols(9).Format = "###,##.00"
    End Sub
End Module
