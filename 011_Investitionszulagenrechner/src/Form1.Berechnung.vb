' Computes the discounted tax advantage of an investment deduction over Anzahljahre years and
' writes every intermediate figure into grid fg3, one column per year with the year in row 0. Each
' year column is computed twice from the profit in fg2: once with plain linear depreciation, and
' once with the deduction, its add-back, the reduced depreciation basis and special depreciation.
' Both passes run through Gewsteuer and then, depending on Combo1, either a flat 15% charge or
' EstModul. In the first column, a deduction above 40% of the actual cost also yields a reversal
' scenario with interest. Rücklage, RestAfaBGL and Restnutzungsdauer carry state from one column
' to the next, so the years must be processed in order, and the discounted differences accumulate
' in row 56, shown in Vorteil.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    Private Sub rechnen()
        Dim DiZinsFaktor As Double, DiZinsFaktor2 As Double, ESt As Double
        Dim Gewerbesteuer As Double, Messbetrag As Double
        Dim stopp As Date, Ende As Date
        Dim verbraucht As Object, Zinsen233a As Object
        Dim AnzMonateJ As Integer
        Dim AbsBgl As Double, SolZ As Double
        Dim Text1 As String, Antwort As Object
        Try
            ' Without the full version the deduction percentage is forced to 20 before any figure
            ' is computed, so every result below uses 20%.
            If Not Vollversion Then
                InvProz.Value = 20
                Text1 = "In der Testversion werden einige Eingabefelder überschrieben:" & Chr(13) & "Investitionsabzugsbetrag = 20%"
                Antwort = MsgBox(Text1, MsgBoxStyle.OkOnly, "OK")
            End If
            ' Row 0 and column 0 are skipped, which keeps the year headers and labels while
            ' clearing all results of an earlier run.
            For i = 1 To fg3.Rows.Count - 1
                For z = 1 To fg3.Cols.Count - 1
                    fg3.Item(i, z) = 0
                Next
            Next

            ' Depreciation starts on the first of the acquisition month; for example, an
            ' acquisition date of 17.07.2024 gives "01.7.2024".
            afabeginndatum = "01." & Month(CDate(ADatum.Text)) & "." & Year(CDate(ADatum.Text))

            ' Restnutzungsdauer is reduced by each year's months further down, so it must be reset
            ' here on every run.
            Restnutzungsdauer = ND.Value

            Ende = CDate(ADatum.Text)

            For z = 1 To Anzahljahre

                ' Discount factor 1/(1+rate)^(year−Planjahr); at 5% and two years after the plan
                ' year it is 1/1.1025 ≈ 0.907, and the plan year itself gets 1.
                hi4 = 1 + DiZins.Value / 100
                hi5 = fg3.Item(0, z) - Planjahr.Value
                DiZinsFaktor = 1 / (hi4 ^ hi5)
                fg3.Item(1, z) = fg2.Item(2, z)

                stopp = "31.12." + fg3.Item(0, z)

                ' Months of depreciation in this year: none before the start, from the start month
                ' through December in the start year (July gives 5+1=6), 12 in full years, and in
                ' the year of enddatum 12 plus the months from 31.12 to enddatum.
                If stopp < afabeginndatum Then
                    AnzMonateJ = 0
                ElseIf Year(stopp) = Year(afabeginndatum) Then
                    AnzMonateJ = 1 + DateDiff(DateInterval.Month, CDate(afabeginndatum), stopp)
                ElseIf Year(stopp) < Year(enddatum) Then
                    AnzMonateJ = 12
                ElseIf Year(stopp) = Year(enddatum) Then
                    AnzMonateJ = 12 + DateDiff(DateInterval.Month, stopp, enddatum)
                End If
                ' The linear share of the year is negative (an expense) and capped at −1, so one
                ' year never writes off more than the full cost.
                hi8 = -AnzMonateJ / ND.Value
                If Math.Abs(hi8) > 1 Then hi8 = -1
                fg3.Item(2, z) = hi8 * AKIst.Value
                fg3.Item(3, z) = fg3.Item(1, z) + fg3.Item(2, z)

                ' The baseline without the deduction starts here; its taxes go to rows 4–12, and
                ' the discounted total goes to row 14.
                Gewsteuer(fg3.Item(0, z), 1, fg3.Item(3, z), fg2.Item(1, z), Combo1.SelectedIndex + 1, Gewerbesteuer, 0, Messbetrag, 0, 0, 0, 0)
                fg3.Item(4, z) = Gewerbesteuer
                ' Selection 0 applies 15% to the profit after depreciation, floored at zero, plus
                ' 5.5% on that amount; selection 1 passes the profit plus fg2 row 3 to EstModul
                ' instead.
                If Combo1.SelectedIndex = 0 Then
                    fg3.Item(5, z) = fg3.Item(3, z) * 0.15
                    If fg3.Item(5, z) < 0 Then
                        fg3.Item(5, z) = 0
                    End If
                    fg3.Item(6, z) = fg3.Item(5, z) * 0.055
                    fg3.Item(10, z) = 0
                    fg3.Item(11, z) = 0
                    fg3.Item(12, z) = fg3.Item(4, z) + fg3.Item(5, z) + fg3.Item(6, z)
                ElseIf Combo1.SelectedIndex = 1 Then
                    EstModul(fg3, fg3.Item(3, z) + fg2.Item(3, z), 0, combo2.SelectedIndex + 1, fg3.Item(0, z), ESt, SolZ, fg3.Item(3, z), Messbetrag, 0, 0, Gewerbesteuer)
                    fg3.Item(5, z) = 0
                    fg3.Item(6, z) = 0
                    fg3.Item(10, z) = ESt
                    fg3.Item(11, z) = SolZ
                    fg3.Item(12, z) = fg3.Item(4, z) + fg3.Item(10, z) + fg3.Item(11, z)
                End If

                fg3.Item(13, z) = DiZinsFaktor
                fg3.Item(14, z) = DiZinsFaktor * fg3.Item(12, z)

                ' The deduction is booked only in the first column: the smaller of InvProz% of the
                ' planned cost and what remains of 200000 after RLSumme. For example, 40% of
                ' 300000 = 120000 against 200000−100000 = 100000 gives 100000.
                If z = 1 Then
                    Rücklage = 0
                    hi2 = (InvProz.Value / 100) * (AKPlan.Value)
                    hi3 = 200000 - RLSumme.Value
                    If hi3 < 0 Then hi3 = 0
                    If hi2 < hi3 Then
                        Rücklage = hi2
                    Else
                        Rücklage = hi3
                    End If
                    fg3.Item(18, z) = -Rücklage
                Else
                    fg3.Item(18, z) = 0
                End If

                ' In the start year, up to 40% of the actual cost is added back, and the basis
                ' reduction is capped by both InvProz% of the actual cost and that add-back.
                If Year(stopp) = Year(afabeginndatum) Then

                    hi6 = 0.4 * AKIst.Value

                    If hi6 < Rücklage Then
                        fg3.Item(19, z) = hi6
                    Else
                        fg3.Item(19, z) = Rücklage
                    End If

                    hi2 = (InvProz.Value / 100) * (AKIst.Value)
                    hi3 = fg3.Item(19, z)
                    If hi2 < hi3 Then
                        BAbzug = hi2
                    Else
                        BAbzug = hi3
                    End If

                    fg3.Item(20, z) = -BAbzug
                    ' Special depreciation applies SAfaProz to the basis already reduced by the
                    ' deduction.
                    fg3.Item(21, z) = -(AKIst.Value - BAbzug) * SAfaProz.Value / 100

                    RestAfaBGL = AKIst.Value + fg3.Item(20, z)

                    AbsBgl = RestAfaBGL


                End If

                ' After the first five years, a run with special depreciation spreads the
                ' remaining book value AbsBgl over the remaining months; otherwise the linear
                ' share of the reduced basis is used, capped at the remaining book value.
                If Year(stopp) > Year(CDate(afabeginndatum)) + 4 And SAfaProz.Value > 0 Then
                    hi8 = -AnzMonateJ / (Restnutzungsdauer)
                    If Math.Abs(hi8) > 1 Then hi8 = -1
                    fg3.Item(22, z) = hi8 * (AbsBgl)
                Else
                    hi8 = -AnzMonateJ / ND.Value
                    If Math.Abs(hi8) > 1 Then hi8 = -1
                    fg3.Item(22, z) = hi8 * (RestAfaBGL)
                    If -fg3.Item(22, z) > AbsBgl Then
                        fg3.Item(22, z) = -AbsBgl
                    End If
                End If
                ' AbsBgl is the running book value, lowered by this year's regular and special
                ' depreciation.
                AbsBgl = AbsBgl + fg3.Item(22, z) + fg3.Item(21, z)

                Restnutzungsdauer = Restnutzungsdauer - AnzMonateJ

                ' Profit under the deduction scenario: base profit plus deduction, add-back, basis
                ' reduction, special and regular depreciation, all already signed.
                fg3.Item(23, z) = fg3.Item(1, z) + fg3.Item(18, z) + fg3.Item(19, z) + fg3.Item(20, z) + fg3.Item(21, z) + fg3.Item(22, z)

                Gewsteuer(fg3.Item(0, z), 1, fg3.Item(23, z), fg2.Item(1, z), Combo1.SelectedIndex + 1, Gewerbesteuer, 0, Messbetrag, 0, 0, 0, 0)

                fg3.Item(24, z) = Gewerbesteuer

                If Combo1.SelectedIndex = 0 Then
                    fg3.Item(25, z) = fg3.Item(23, z) * 0.15
                    If fg3.Item(25, z) < 0 Then
                        fg3.Item(25, z) = 0
                    End If
                    fg3.Item(26, z) = fg3.Item(25, z) * 0.055
                    fg3.Item(27, z) = 0
                    fg3.Item(28, z) = 0
                    fg3.Item(29, z) = fg3.Item(24, z) + fg3.Item(25, z) + fg3.Item(26, z)
                ElseIf Combo1.SelectedIndex = 1 Then
                    EstModul(fg3, fg3.Item(23, z) + fg2.Item(3, z), 0, combo2.SelectedIndex + 1, fg3.Item(0, z), ESt, SolZ, fg3.Item(23, z), Messbetrag, 0, 0, Gewerbesteuer)
                    fg3.Item(25, z) = 0
                    fg3.Item(26, z) = 0
                    fg3.Item(27, z) = ESt
                    fg3.Item(28, z) = SolZ
                    fg3.Item(29, z) = fg3.Item(24, z) + fg3.Item(27, z) + fg3.Item(28, z)
                End If

                fg3.Item(30, z) = DiZinsFaktor
                fg3.Item(31, z) = DiZinsFaktor * fg3.Item(29, z)

                ' If the deduction exceeds 40% of the actual cost, the excess is treated as
                ' reversed in the first column, with its own taxes in rows 43–48 and interest in
                ' row 50.
                If Rücklage > 0.4 * AKIst.Value And z = 1 Then
                    If combo3.SelectedIndex = 0 Then
                        ' Months until the reversal: 36 plus Bescheidmonate for selection 0;
                        ' otherwise the whole years from Planjahr to the acquisition year, times
                        ' 12, plus Bescheidmonate.
                        verbraucht = 36 + Bescheidmonate.Value
                    Else
                        verbraucht = (Year(CDate(ADatum.Text)) - Planjahr.Value) * 12 + Bescheidmonate.Value
                    End If

                    hi5 = verbraucht - Bescheidmonate.Value
                    hi4 = 1 + DiZins.Value / 100
                    ' The reversal is discounted over the months without Bescheidmonate, as years;
                    ' for example, 36 months gives the factor 1/(1+rate)^3.
                    hi5 = (verbraucht - Bescheidmonate.Value) / 12
                    DiZinsFaktor2 = 1 / (hi4 ^ hi5)

                    fg3.Item(41, z) = 0.4 * AKIst.Value
                    fg3.Item(42, z) = fg3.Item(1, z) - fg3.Item(41, z)

                    Gewsteuer(fg3.Item(0, z), 1, fg3.Item(42, z), fg2.Item(1, z), Combo1.SelectedIndex + 1, Gewerbesteuer, 0, Messbetrag, 0, 0, 0, 0)

                    fg3.Item(43, z) = Gewerbesteuer

                    If Combo1.SelectedIndex = 0 Then
                        fg3.Item(44, z) = fg3.Item(42, z) * 0.15
                        If fg3.Item(44, z) < 0 Then
                            fg3.Item(44, z) = 0
                        End If
                        fg3.Item(45, z) = fg3.Item(44, z) * 0.055
                        fg3.Item(46, z) = 0
                        fg3.Item(47, z) = 0
                        fg3.Item(48, z) = fg3.Item(43, z) + fg3.Item(44, z) + fg3.Item(45, z)
                    ElseIf Combo1.SelectedIndex = 1 Then
                        EstModul(fg3, fg3.Item(42, z) + fg2.Item(3, z), 0, combo2.SelectedIndex + 1, fg3.Item(0, z), ESt, SolZ, fg3.Item(42, z), Messbetrag, 0, 0, Gewerbesteuer)
                        fg3.Item(44, z) = 0
                        fg3.Item(45, z) = 0
                        fg3.Item(46, z) = ESt
                        fg3.Item(47, z) = SolZ
                        fg3.Item(48, z) = fg3.Item(43, z) + fg3.Item(46, z) + fg3.Item(47, z)
                    End If

                    fg3.Item(49, z) = verbraucht

                    Zinsen233a = 0

                    hi3 = fg3.Item(43, z) - fg3.Item(24, z)
                    ' Each tax difference is truncated toward zero to a multiple of 50 and charged
                    ' 0.5% per month beyond 15. For example, a difference of 1234 becomes 1200,
                    ' and with 40 months gives 1200×25×0.005 = 150.
                    hi3 = Fix(hi3 / 50) * 50
                    Zinsen233a = Zinsen233a + (hi3 * (verbraucht - 15)) * 0.005

                    hi3 = fg3.Item(44, z) - fg3.Item(25, z)
                    hi3 = Fix(hi3 / 50) * 50
                    Zinsen233a = Zinsen233a + (hi3 * (verbraucht - 15)) * 0.005

                    hi3 = fg3.Item(45, z) - fg3.Item(26, z)
                    hi3 = Fix(hi3 / 50) * 50
                    Zinsen233a = Zinsen233a + (hi3 * (verbraucht - 15)) * 0.005

                    hi3 = fg3.Item(46, z) - fg3.Item(27, z)
                    hi3 = Fix(hi3 / 50) * 50
                    Zinsen233a = Zinsen233a + (hi3 * (verbraucht - 15)) * 0.005

                    hi3 = fg3.Item(47, z) - fg3.Item(28, z)
                    hi3 = Fix(hi3 / 50) * 50
                    Zinsen233a = Zinsen233a + (hi3 * (verbraucht - 15)) * 0.005

                    fg3.Item(50, z) = Zinsen233a

                    ' Cost of the reversal: extra tax against the deduction scenario plus
                    ' interest, discounted with DiZinsFaktor2 into row 53.
                    fg3.Item(51, z) = fg3.Item(48, z) - fg3.Item(29, z) + fg3.Item(50, z)

                    fg3.Item(52, z) = DiZinsFaktor2
                    fg3.Item(53, z) = DiZinsFaktor2 * fg3.Item(51, z)

                ElseIf Rücklage <= 0.4 * AKIst.Value And z = 1 Then

                    ' Without an excess, only the first column needs zeroing; later columns keep
                    ' the zeros from the clearing loop.
                    For j = 41 To 53
                        fg3.Item(j, z) = 0
                    Next

                End If
                ' Yearly advantage: discounted baseline tax minus discounted tax with the
                ' deduction minus the discounted reversal cost.
                fg3.Item(55, z) = fg3.Item(14, z) - fg3.Item(31, z) - fg3.Item(53, z)

                If z = 1 Then
                    fg3.Item(56, z) = fg3.Item(55, z)
                Else
                    ' Row 56 is cumulative, so the last column holds the total that is shown
                    ' below.
                    fg3.Item(56, z) = fg3.Item(56, z - 1) + fg3.Item(55, z)
                End If

            Next
            Vorteil.Text = Format(fg3.Item(56, Anzahljahre), "###,##0.00 €")


        Catch
            ' Any failure in the calculation shows fehlertext; the grid keeps whatever columns
            ' were already written.
            TTs.Text = fehlertext
            Beep()
        End Try

    End Sub


End Class
