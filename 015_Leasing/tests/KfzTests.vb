Imports System.IO
Imports C1.Win.C1FlexGrid
Imports Leasing

''' <summary>Kfz_Finanzierung: the dealer's loan against cash with the bank's loan.</summary>
Public Class KfzTests

    ''' <summary>Dealer: 10.000 € at 0 %, 12 monthly rates. Bank: 1.000 € cash discount, 12 rates at 0,5 % p.m. flat.</summary>
    Private Shared Function Kfz() As Kfz_Finanzierung
        Form1Tests.Start()
        Dim f = Ui.Show(Of Kfz_Finanzierung)()
        f.NeuToolStripMenuItem.PerformClick()
        Ui.Reset()
        f.Combo1.SelectedIndex = 1
        f.AK.Value = 10000 : f.Anzahlung.Value = 0
        f.Ratenzahl.Value = 12 : f.combo3.SelectedIndex = 0 : f.zins.Value = 0 : f.BebGeb.Value = 0
        f.Combo4.SelectedIndex = 0 : f.Combo7.SelectedIndex = 0 : f.Combo8.SelectedIndex = 0
        f.Combo1B.SelectedIndex = 1
        f.Rabatt.Value = 1000 : f.Anzahlung_B.Value = 0
        f.Ratenzahl_B.Value = 12 : f.Combo3b.SelectedIndex = 0 : f.zins_B.Value = 0.5 : f.BebGeb_B.Value = 0
        f.Combo4b.SelectedIndex = 0 : f.Combo7b.SelectedIndex = 0 : f.Combo8b.SelectedIndex = 0
        Return f
    End Function

    <Fact>
    Public Sub Kfz_compares_dealer_loan_and_cash_with_bank_loan()
        Ui.Run(Sub()
                   Dim f = Kfz()
                   f.Berechnen.PerformClick()
                   Assert.Empty(Ui.Messages)
                   ' bank: 10.000 − 1.000 = 9.000 credit, + 0,5 % × 12 × 9.000 = 540 interest
                   Assert.Equal(9000.0, CDbl(f.Kreditbedarf_B.Value))
                   Assert.Equal(10000.0, CDbl(f.H_Gesamtkosten.Value))
                   Assert.Equal(9540.0, CDbl(f.B_Gesamtkosten.Value))
                   Assert.True(f.p.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub Kfz_saves_opens_prints_and_exports()
        Ui.Run(Sub()
                   Dim f = Kfz()
                   f.Berechnen.PerformClick()
                   Dim file = Form1Tests.SpeichernNeuÖffnen(f.SpeichernUnterToolStripMenuItem1, f.NeuToolStripMenuItem, f.ÖffnenToolStripMenuItem, "kfz.KvB")
                   Assert.Equal(1000.0, CDbl(f.Rabatt.Value))
                   Assert.Equal(0.5, CDbl(f.zins_B.Value))
                   f.Berechnen.PerformClick()
                   Form1Tests.DruckenExportieren(f.p, f.ToolStripExcel, f.PDF_Export)
                   IO.File.Delete(file)
               End Sub)
    End Sub
End Class
