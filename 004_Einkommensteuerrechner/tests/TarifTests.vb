Imports Einkommensteuerrechner

''' <summary>
''' The tariff routine against the § 32a EStG formulas computed by hand (basic table; splitting =
''' twice the tax on half the income), the SolZ exemption limit and zone, and what the callers pass
''' besides (progression proviso, § 35 credit, euro amounts in a DM year).
''' </summary>
Public Class TarifTests

    Private Shared Function Steuer(jahr As Integer, zve As Double, Optional art As Integer = 1, Optional prog As Double = 0,
                                   Optional gew As Double = 0, Optional messbetrag As Double = 0, Optional gewst As Double = 0) As Double()
        Dim est, soli As Double
        EstModul(Nothing, zve, prog, art, jahr, est, soli, gew, messbetrag, 0, 0, gewst)
        Return {est, soli}
    End Function

    <Fact>
    Public Sub Tariff_1998_in_DM_basic_and_splitting()
        Dim est, soli As Double
        ' zvE 50.000 DM → 49.950 (steps of 54 DM): y = (49.950 − 12.312)/10.000, (91,19·y + 2.590)·y = 11.040
        EstModul_vor2001(Nothing, 0, 50000, 0, 1, 1998, est, soli, 0, 0)
        Assert.Equal({11040.0, 607.2}, {est, soli})
        ' 100.000 DM: z = (99.954 − 58.590)/10.000, (151,96·z + 3.434)·z + 13.938 = 30.742
        EstModul_vor2001(Nothing, 0, 100000, 0, 1, 1998, est, soli, 0, 0)
        Assert.Equal(30742.0, est)
        ' splitting 100.000 DM = 2 · 11.040
        EstModul_vor2001(Nothing, 0, 100000, 0, 2, 1998, est, soli, 0, 0)
        Assert.Equal(22080.0, est)
        ' the same income given in euro (Währungsindex 1) gives the DM tax in euro
        EstModul_vor2001(Nothing, 1, 25564.59, 0, 1, 1998, est, soli, 0, 0)
        Assert.Equal(11040 / 1.95583, est, 2)
    End Sub

    <Fact>
    Public Sub Tariff_2005_basic_and_splitting()
        ' 30.000 €: z = (30.000 − 12.739)/10.000, (228,74·z + 2.397)·z + 989 = 5.807
        Assert.Equal(5807.0, Steuer(2005, 30000)(0))
        Assert.Equal(11614.0, Steuer(2005, 60000, 2)(0))
        ' 60.000 €: 0,42·x − 7.914 = 17.286
        Assert.Equal(17286.0, Steuer(2005, 60000)(0))
    End Sub

    <Fact>
    Public Sub Tariff_2016_basic_and_splitting_up_to_the_45_percent_zone()
        Assert.Equal(12636.0, Steuer(2016, 50000)(0))
        Assert.Equal(25272.0, Steuer(2016, 100000, 2)(0))
        ' 0,42·100.000 − 8.394,14 and 0,45·300.000 − 16.027,52, down to whole euro
        Assert.Equal(33605.0, Steuer(2016, 100000)(0))
        Assert.Equal(118972.0, Steuer(2016, 300000)(0))
        ' the basic allowance 8.652 €
        Assert.Equal(0.0, Steuer(2016, 8652)(0))
    End Sub

    <Fact>
    Public Sub Solidarity_surcharge_exemption_limit_and_zone()
        ' ESt 796 € is below 972 €: no SolZ
        Assert.Equal({796.0, 0.0}, Steuer(2016, 13000))
        ' ESt 1.032 €: 20 % of (1.032 − 972) = 12,00 € is less than 5,5 % = 56,76 €
        Assert.Equal({1032.0, 12.0}, Steuer(2016, 14000))
        ' splitting doubles the limit: 20 % of (2.064 − 1.944) = 24,00 €
        Assert.Equal({2064.0, 24.0}, Steuer(2016, 28000, 2))
        ' 2001 in DM: ESt 2.273 DM, 20 % of (2.273 − 1.836) = 87,40 DM
        Dim est, soli As Double
        EstModul(Nothing, 0, 24000, 0, 1, 2001, est, soli, 0, 0, 0, 0, 0)
        Assert.Equal({2273.0, 87.4}, {est, soli})
    End Sub

    <Fact>
    Public Sub Progression_proviso_and_trade_tax_credit()
        ' § 32b: rate of 60.000 € (16.805/60.000) on 50.000 € = 14.004
        Assert.Equal(14004.0, Steuer(2016, 50000, prog:=10000)(0))
        ' § 35 from 2008: 3,8 · 1.000 € Messbetrag = 3.800 € off 33.605 €; SolZ on the rest
        Assert.Equal({29805.0, 1639.27}, Steuer(2016, 100000, gew:=100000, messbetrag:=1000, gewst:=4000))
        ' ... at most the trade tax to pay
        Assert.Equal(30605.0, Steuer(2016, 100000, gew:=100000, messbetrag:=1000, gewst:=3000)(0))
        ' 2005: 1,8 · 10.000 € = 18.000 €, at most the tax on the trade share 30.000/60.000 of 17.286 €
        Assert.Equal(8643.0, Steuer(2005, 60000, gew:=30000, messbetrag:=10000)(0))
    End Sub

End Class
