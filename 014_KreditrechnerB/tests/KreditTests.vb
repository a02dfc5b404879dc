Imports C1.Win.C1FlexGrid
Imports KreditrechnerB

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class KreditTests
    ' The grids are controls: every test makes them on the one UI thread.

    Private fgÜ, fgKE, fgRAP, fgD, fgBW As C1FlexGrid

    ' The annuity loan as 016 calls the engine: payout 01.03.2020, monthly payments, principal and
    ' interest settled from 01.04.2020, term in months, rounded to 3 decimals.
    Private Sub Einfach(art As Byte, betrag As Double, disagio As Double, zins As Double, tilgung As Double, rate As Double, rest As Double,
                        mitTilgung As Boolean, mitRate As Boolean, mitRest As Boolean, monate As Double)
        fgÜ = New C1FlexGrid : fgKE = New C1FlexGrid : fgRAP = New C1FlexGrid : fgD = New C1FlexGrid : fgBW = New C1FlexGrid
        Dim KLr As New dLL_Kredite.Form1
        KLr.Datenübernahme_KreditEinfach(fgÜ, fgKE, fgRAP, fgD, fgBW, art, betrag, disagio, 0, zins, True, True, 0, 0, tilgung, rate, rest,
            mitTilgung, mitRate, mitRest, 0, 0, 0, #3/1/2020#, #4/1/2020#, #4/1/2020#, #4/1/2020#, monate, zins, True, False, 0, False, True, 3, 3, 5, False, True, False)
    End Sub

    Private Function Spalte(fg As C1FlexGrid, c As Integer) As Double()
        Return Enumerable.Range(1, fg.Rows.Count - 1).Select(Function(r) CDbl(fg(r, c))).ToArray()
    End Function

    <Fact>
    Public Sub Annuity_loan_schedule_by_initial_principal_rate()
        Ui.Run(Sub()
                   ' 100.000 € at 6 %, 2 % initial principal: rate = 100.000 × 8 % / 12 = 666,667 a month.
                   Einfach(0, 100000, 0, 6, 2, 0, 0, True, False, False, 120)
                   Assert.Equal(122, fgÜ.Rows.Count)
                   Assert.Equal(#3/1/2020#, fgÜ(1, 2))
                   Assert.Equal(100000.0, fgÜ(1, 6))
                   Assert.Equal(500.0, fgÜ(2, 15))                        ' 100.000 × 6 % × 30/360
                   Assert.Equal(166.667, CDbl(fgÜ(2, 11)), 3)
                   Dim zahlungen = Spalte(fgÜ, 5).Skip(1).ToArray()
                   Assert.All(zahlungen, Sub(z) Assert.Equal(666.667, z, 3))
                   Assert.Equal(100000.0, Spalte(fgÜ, 11).Sum(), 3)
                   Assert.Equal(0.0, CDbl(fgÜ(121, 19)))
                   ' the balance still open after 10 years is paid off with the last rate
                   Assert.Equal(CDbl(fgÜ(120, 19)) + CDbl(fgÜ(121, 15)) - 666.667, CDbl(fgÜ(121, 20)), 3)
                   Assert.Equal(Spalte(fgÜ, 5).Sum() + CDbl(fgÜ(121, 20)), 100000 + Spalte(fgÜ, 15).Sum(), 3)
                   ' by year: 2020 has 9 rates (April to December), 2030 three (January to March, the end)
                   Assert.Equal({2020, 2021, 2022, 2023, 2024, 2025, 2026, 2027, 2028, 2029, 2030}, Spalte(fgD, 2).Select(Function(x) CInt(x)).ToArray())
                   Assert.Equal(9 * 666.667, CDbl(fgD(1, 5)), 3)
                   Assert.Equal(Spalte(fgÜ, 15).Sum(), Spalte(fgD, 15).Sum(), 3)
                   Assert.Equal(0.0, CDbl(fgD(11, 19)))
               End Sub)
    End Sub

    <Fact>
    Public Sub Annuity_for_a_given_residual_debt_is_the_annuity_formula()
        Ui.Run(Sub()
                   ' Restschuld 0 after 120 months: A = K·q^n·(q−1)/(q^n−1), q = 1 + 6 %/12
                   Einfach(0, 100000, 0, 6, 0, 0, 0, False, False, True, 120)
                   Dim q = 1.005, a = 100000 * q ^ 120 * (q - 1) / (q ^ 120 - 1)
                   Assert.InRange(CDbl(fgÜ(2, 5)) - a, -0.001, 0.001)
                   Assert.InRange(CDbl(fgÜ(121, 5)) - a, -0.1, 0.001)
                   Assert.Equal(0.0, CDbl(fgÜ(121, 20)))
                   Assert.Equal(100000.0, Spalte(fgÜ, 11).Sum(), 3)
                   ' effective rate of 6 % nominal, monthly: 1,005^12 − 1 = 6,17 %
                   Assert.Equal("6,17 %", fgKE(6, 2))
                   ' a given rate instead
                   Einfach(0, 100000, 0, 6, 0, 2000, 0, False, True, False, 120)
                   Assert.Equal(2000.0, fgÜ(2, 5))
                   Assert.True(fgÜ.Rows.Count < 122)                      ' repaid early; the last rate is what is left
                   Assert.True(CDbl(fgÜ(fgÜ.Rows.Count - 1, 5)) < 2000)
                   Assert.Equal(100000.0, Spalte(fgÜ, 11).Sum(), 3)
               End Sub)
    End Sub

    <Fact>
    Public Sub Equal_principal_and_bullet_loans()
        Ui.Run(Sub()
                   ' 120.000 € at 6 %, 10 % principal a year: 1.000 € principal a month plus the interest
                   Einfach(1, 120000, 0, 6, 10, 0, 0, True, False, False, 120)
                   Assert.Equal(1600.0, fgÜ(2, 5))
                   Assert.Equal(1595.0, fgÜ(3, 5))                        ' 1.000 + 119.000 × 0,5 %
                   Assert.All(Spalte(fgÜ, 11).Skip(1), Sub(t) Assert.Equal(1000.0, t, 3))
                   Assert.Equal(0.0, CDbl(fgÜ(121, 19)))
                   Assert.Equal(0.0, CDbl(fgÜ(121, 20)))
                   ' bullet loan: only interest, the loan is paid back at the end
                   Einfach(2, 120000, 0, 6, 0, 0, 0, True, False, False, 24)
                   Assert.Equal(600.0, fgÜ(2, 5))
                   Assert.Equal(0.0, CDbl(fgÜ(2, 11)))
                   Assert.Equal(120000.0, fgÜ(25, 20))
                   Assert.Equal(120000.0, Spalte(fgÜ, 11).Sum(), 3)
               End Sub)
    End Sub

    <Fact>
    Public Sub Disagio_is_added_to_the_loan_and_released_over_the_term()
        Ui.Run(Sub()
                   ' payout 100.000 € with 10 % Disagio: loan 111.111,111 €, Disagio 11.111,111 €
                   Einfach(0, 100000, 10, 6, 0, 0, 0, False, False, True, 60)
                   Assert.Equal(100000.0, fgÜ(1, 6))
                   Assert.Equal(11111.111, CDbl(fgÜ(1, 7)), 3)
                   Assert.Equal(111111.111, CDbl(fgÜ(1, 19)), 3)
                   Assert.Equal(111111.111, Spalte(fgÜ, 11).Sum(), 3)
                   Assert.Equal(11111.111, CDbl(fgD(1, 7)), 3)
                   ' accrual table by year (31.12.): Disagio released in proportion to the interest expense
                   Assert.Equal(11, fgRAP.Cols.Count)
                   Assert.Equal(#12/31/2020#, fgRAP(1, 1))
                   Assert.Equal(11111.111, Spalte(fgRAP, 9).Sum(), 3)
                   Assert.Equal(0.0, CDbl(fgRAP(fgRAP.Rows.Count - 1, 7)), 3)
                   Assert.Equal(Spalte(fgÜ, 15).Sum(), Spalte(fgRAP, 4).Sum(), 3)
                   ' interest of December 2020 is added on 01.01.2021: accrued at 31.12.2020, 30 days
                   Assert.Equal(Math.Round(CDbl(fgÜ(10, 19)) * 0.06 * 30 / 360, 3), CDbl(fgRAP(1, 3)), 3)
                   Assert.Equal(CDbl(fgRAP(1, 2)) + CDbl(fgRAP(1, 3)), CDbl(fgRAP(1, 4)), 3)
               End Sub)
    End Sub

    <Fact>
    Public Sub Instalment_loan_repaid_by_the_listed_payments()
        Ui.Run(Sub()
                   ' 10.000 € on 01.01.2021, repaid by 5.250 € a year later and 5.512,50 € two years later:
                   ' their present values at 5 % are 5.000 € each, so the loan bears 5 %.
                   fgÜ = New C1FlexGrid : fgKE = New C1FlexGrid : fgRAP = New C1FlexGrid : fgD = New C1FlexGrid : fgBW = New C1FlexGrid
                   Dim raten As New C1FlexGrid
                   raten(1, 1) = "01.01.2022" : raten(1, 2) = "5250" : raten(1, 3) = "12 Monate" : raten(1, 4) = "1"
                   raten(2, 1) = "01.01.2023" : raten(2, 2) = "5512,5" : raten(2, 3) = "Einmalig" : raten(2, 4) = "1"
                   Dim KLr As New dLL_Ratenkredit.Form1
                   KLr.Datenübernahme_Ratenkredit(fgÜ, fgKE, fgRAP, fgD, fgBW, 10000, #1/1/2021#, raten, 3, 5, False)
                   Assert.Equal(4, fgÜ.Rows.Count)
                   Assert.Equal(5.0, CDbl(fgÜ(2, 14)), 6)
                   Assert.Equal(500.0, CDbl(fgÜ(2, 15)), 3)
                   Assert.Equal(4750.0, CDbl(fgÜ(2, 11)), 3)
                   Assert.Equal(262.5, CDbl(fgÜ(3, 15)), 3)
                   Assert.Equal(10000.0, Spalte(fgÜ, 11).Sum(), 3)
                   Assert.Equal(0.0, CDbl(fgÜ(3, 19)))
                   Assert.Equal("5,00 %", fgKE(3, 2))
                   ' present value at 5 %: the loan itself
                   Assert.Equal(10000.0, CDbl(fgBW(fgBW.Rows.Count - 1, 8)), 2)
                   ' interest expense by year (column 5): 2021 the whole year's interest, paid on 01.01.2022
                   Assert.Equal(6, fgRAP.Cols.Count)
                   Assert.Equal(500.0, CDbl(fgRAP(1, 5)), 3)
                   Assert.Equal(262.5, CDbl(fgRAP(2, 5)), 3)
                   Assert.Equal(762.5, Spalte(fgRAP, 5).Sum(), 3)
               End Sub)
    End Sub
End Class
