Imports System.IO
Imports C1.Win.C1FlexGrid
Imports Leasing

''' <summary>
''' The solvers of Leasing_Anschaffungswert, Leasing_Restwert and Leasing_Sonderzahlung, each on the
''' short form's case (30.000 € asset, 3.000 € special payment, 48 × 500 €, 10.000 € residual value,
''' PAngV 9,51004 %) solved for one of its figures.
''' </summary>
Public Class SolverTests

    <Fact>
    Public Sub Anschaffungswert_solves_the_asset_value()
        Ui.Run(Sub()
                   Form1Tests.Start()
                   Dim f = Ui.Show(Of Leasing_Anschaffungswert)()
                   f.NeuToolStripMenuItem.PerformClick()
                   Ui.Reset()
                   f.AK_Datum.Value = #1/1/2010#
                   f.Sz.Value = 3000 : f.Sz_Datum.Value = #1/1/2010#
                   f.Leasingrate.Value = 500 : f.Leasing_Datum.Value = #2/1/2010#
                   f.EffzivorSteu.Value = 9.51004
                   f.combo2.SelectedIndex = 0
                   f.Ratenzahl.Value = 48
                   f.check3.Checked = False
                   f.Datum_letzteRate.Value = #1/1/2014# : f.RW_Datum.Value = #1/1/2014#
                   f.restwert.Value = 10000
                   f.Combo1.SelectedIndex = 3
                   f.Berechnen.PerformClick()
                   Assert.Empty(Ui.Messages)
                   Assert.Equal(30000.0, CDbl(f.AK_Wert.Value), 0)
               End Sub)
    End Sub

    <Fact>
    Public Sub Restwert_solves_the_residual_value()
        Ui.Run(Sub()
                   Form1Tests.Start()
                   Dim f = Ui.Show(Of Leasing_Restwert)()
                   f.NeuToolStripMenuItem.PerformClick()
                   Ui.Reset()
                   f.AK.Value = 30000 : f.AK_Datum.Value = #1/1/2010#
                   f.Sz.Value = 3000 : f.Sz_Datum.Value = #1/1/2010#
                   f.Leasingrate.Value = 500 : f.Leasing_Datum.Value = #2/1/2010#
                   f.EffzivorSteu.Value = 9.51004
                   f.combo2.SelectedIndex = 0
                   f.Ratenzahl.Value = 48
                   f.check3.Checked = False
                   f.Datum_letzteRate.Value = #1/1/2014# : f.RW_Datum.Value = #1/1/2014#
                   f.Combo1.SelectedIndex = 3
                   f.Berechnen.PerformClick()
                   Assert.Empty(Ui.Messages)
                   Assert.Equal(10000.0, CDbl(f.Leas_Restwert.Value), 0)
               End Sub)
    End Sub

    <Fact>
    Public Sub Sonderzahlung_solves_the_special_payment()
        Ui.Run(Sub()
                   Form1Tests.Start()
                   Dim f = Ui.Show(Of Leasing_Sonderzahlung)()
                   f.NeuToolStripMenuItem.PerformClick()
                   Ui.Reset()
                   f.AK.Value = 30000 : f.AK_Datum.Value = #1/1/2010#
                   f.Sz_Datum.Value = #1/1/2010#
                   f.Leasingrate.Value = 500 : f.Leasing_Datum.Value = #2/1/2010#
                   f.EffzivorSteu.Value = 9.51004
                   f.combo2.SelectedIndex = 0
                   f.Ratenzahl.Value = 48
                   f.check3.Checked = False
                   f.Datum_letzteRate.Value = #1/1/2014# : f.RW_Datum.Value = #1/1/2014#
                   f.Restwert.Value = 10000
                   f.Combo1.SelectedIndex = 3
                   f.Berechnen.PerformClick()
                   Assert.Empty(Ui.Messages)
                   Assert.Equal(3000.0, CDbl(f.Leas_Sonderzahlung.Value), 0)
               End Sub)
    End Sub
End Class
