Imports System.IO
Imports C1.Win.C1FlexGrid
Imports Leasing

''' <summary>
''' The solvers of Leasing_Anschaffungswert, Leasing_Restwert and Leasing_Sonderzahlung, each on the
''' short form's case (30.000 € asset, 3.000 € special payment, 48 × 500 €, 10.000 € residual value,
''' PAngV 9,51004 %) solved for one of its figures.
''' </summary>
Public Class SolverTests

    Private Shared Function Anschaffungswert() As Leasing_Anschaffungswert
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
        Return f
    End Function

    <Fact>
    Public Sub Anschaffungswert_solves_the_asset_value()
        Ui.Run(Sub()
                   Dim f = Anschaffungswert()
                   f.Berechnen.PerformClick()
                   Assert.Empty(Ui.Messages)
                   Assert.Equal(30000.0, CDbl(f.AK_Wert.Value), 0)
               End Sub)
    End Sub

    Private Shared Function Restwert() As Leasing_Restwert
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
        Return f
    End Function

    <Fact>
    Public Sub Restwert_solves_the_residual_value()
        Ui.Run(Sub()
                   Dim f = Restwert()
                   f.Berechnen.PerformClick()
                   Assert.Empty(Ui.Messages)
                   Assert.Equal(10000.0, CDbl(f.Leas_Restwert.Value), 0)
               End Sub)
    End Sub

    Private Shared Function Sonderzahlung() As Leasing_Sonderzahlung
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
        Return f
    End Function

    <Fact>
    Public Sub Sonderzahlung_solves_the_special_payment()
        Ui.Run(Sub()
                   Dim f = Sonderzahlung()
                   f.Berechnen.PerformClick()
                   Assert.Empty(Ui.Messages)
                   Assert.Equal(3000.0, CDbl(f.Leas_Sonderzahlung.Value), 0)
               End Sub)
    End Sub

    <Fact>
    Public Sub Anschaffungswert_saves_opens_prints_and_exports()
        Ui.Run(Sub()
                   Dim f = Anschaffungswert()
                   f.Berechnen.PerformClick()
                   Dim file = Form1Tests.SpeichernNeuÖffnen(f.SpeichernUnterToolStripMenuItem1, f.NeuToolStripMenuItem, f.ÖffnenToolStripMenuItem, "asw.LRA")
                   Assert.Equal(3000.0, CDbl(f.Sz.Value))
                   f.Berechnen.PerformClick()
                   Form1Tests.DruckenExportieren(f.p, f.ToolStripExcel, f.PDF_Export)
                   IO.File.Delete(file)
               End Sub)
    End Sub

    <Fact>
    Public Sub Restwert_saves_opens_prints_and_exports()
        Ui.Run(Sub()
                   Dim f = Restwert()
                   f.Berechnen.PerformClick()
                   Dim file = Form1Tests.SpeichernNeuÖffnen(f.SpeichernUnterToolStripMenuItem1, f.NeuToolStripMenuItem, f.ÖffnenToolStripMenuItem, "rw.LRW")
                   Assert.Equal(30000.0, CDbl(f.AK.Value))
                   f.Berechnen.PerformClick()
                   Form1Tests.DruckenExportieren(f.p, f.ToolStripExcel, f.PDF_Export)
                   IO.File.Delete(file)
               End Sub)
    End Sub

    <Fact>
    Public Sub Sonderzahlung_saves_opens_prints_and_exports()
        Ui.Run(Sub()
                   Dim f = Sonderzahlung()
                   f.Berechnen.PerformClick()
                   Dim file = Form1Tests.SpeichernNeuÖffnen(f.SpeichernUnterToolStripMenuItem1, f.NeuToolStripMenuItem, f.ÖffnenToolStripMenuItem, "sz.LRS")
                   Assert.Equal(30000.0, CDbl(f.AK.Value))
                   f.Berechnen.PerformClick()
                   Form1Tests.DruckenExportieren(f.p, f.ToolStripExcel, f.PDF_Export)
                   IO.File.Delete(file)
               End Sub)
    End Sub
End Class
