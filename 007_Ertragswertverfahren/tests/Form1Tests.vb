Imports System.IO
Imports Ertragswertverfahren

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Tests drive Form1 through its menu items and buttons and compare grid cells, labels and exported
''' files with hand-computed tax figures. Parallelization is switched off for the whole assembly, so
''' the tests run one after another.
''' </summary>
Public Class Form1Tests

    ''' <summary>The program's form after its start (trial mode), with a new case: 2014, GmbH, 3 plan years.</summary>
    Private Shared Function Start() As Form1
        ' New asks before it drops the last test's changes: No
        Return Ui.Fresh(Of Form1)(Sub(f)
                                      Ui.Answer = DialogResult.No
                                      ' Ui.Answer has to be set before this click, since New asks
                                      ' while the click runs.
                                      f.NeuToolStripMenuItem.PerformClick()
                                      Ui.Reset()
                                  End Sub)
    End Function

    <Fact>
    Public Sub Valuation_of_a_corporation_with_the_trial_rates()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.combo2.SelectedIndex = 0
                   ' Rows 1 and 2 of plan columns 1 and 2 add up to the 100.100 result before
                   ' taxes that the worked figures below start from.
                   For z = 1 To 2
                       f.fg2(1, z) = "100000"
                       f.fg2(2, z) = "100"
                   Next
                   ' The trial status is checked first because the single message after Berechnen
                   ' and the overwritten rates depend on it.
                   Assert.Equal("Testversion", f.ToolStripStatusLabel1.Text)
                   f.Berechnen.PerformClick()
                   ' Single also fails if there is no message or more than one.
                   Assert.StartsWith("In der Testversion werden einige Eingabefelder überschrieben:", Ui.Messages.Single())
                   ' Trial mode puts 20 into fg1 row 5, column 1 and 200 into row 6, column 2, and
                   ' the expected value is computed with these rates.
                   Assert.Equal(20, CDbl(f.fg1(5, 1)))
                   Assert.Equal(200, CDbl(f.fg1(6, 2)))
                   ' Both interest fields end at 4, the rate that gives the factor 25 in the
                   ' worked value below.
                   Assert.Equal(4, CDbl(f.DiZins.Value))
                   Assert.Equal(4, CDbl(f.DiZins2.Value))
                   ' EBT 100.100: GewSt 3,5 % x 200 % = 7.007, KSt 20 % = 20.020, Soli 1.101,10;
                   ' 71.971,90 distributed, less 26,375 % = 52.989,311375 a year;
                   ' value = net / 1,04 + net / (0,04 x 1,04) = 25 x net = 1.324.732,784375
                   Assert.Equal("1.324.732,78 €", f.UWert.Text)
                   ' A finished calculation switches TabC to its second page.
                   Assert.Equal(1, f.TabC.SelectedIndex)
               End Sub)
    End Sub

    <Fact>
    Public Sub Print_preview_pdf_and_excel_export_of_the_plan()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' Four plan columns of profit give the plan figures to preview and export.
                   For z = 1 To 4
                       f.fg2(1, z) = "50000"
                   Next
                   f.Berechnen.PerformClick()
                   ' Called between calculating and printing, so the Ui.Dialogs and Ui.Messages
                   ' checks below concern only the print step.
                   Ui.Reset()
                   f.p.PerformClick()
                   Assert.Equal({"Ertragswertverfahren - Beispielsoft"}, Ui.Dialogs.ToArray())
                   ' Only a lower bound on the page count is required.
                   Assert.True(Ui.PreviewPages(0) >= 1)
                   Assert.Empty(Ui.Messages)

                   ' The PDF and the later Excel file both come from ExportPath and differ only in
                   ' extension; each file is read back once its click returns.
                   Dim pdf = Ui.Deleted(ExportPath(".pdf"))
                   f.Export.PerformClick()
                   ' Mono hands no document to the desktop's opener (README): the export's own message
                   Assert.Equal({"Es ist bereits eine Datei mit gleichem Namen geöffnet !"}, Ui.Messages.ToArray())
                   ' The PDF header in the first four characters shows that the file was written
                   ' even though the export reported a message.
                   Assert.StartsWith("%PDF", File.ReadAllText(pdf).Substring(0, 4))

                   Ui.Reset()
                   Dim xls = Ui.Deleted(ExportPath(".xls"))
                   f.ToolStripExcel.PerformClick()
                   ' This is the only message expected from the Excel export.
                   Assert.Equal({"Fehler: Access denied"}, Ui.Messages.ToArray())
                   ' One fixed row means grid row numbers and sheet row numbers match, and the row
                   ' 23 comparison below relies on that.
                   Assert.Equal(1, f.fg2.Rows.Fixed)
                   Dim back = Ui.ReadExcel(xls)
                   ' the fixed label column is not written (no IncludeFixedCells): the figures start in column A
                   Assert.Equal(CDbl(f.fg2(23, 1)), CDbl(back(23, 0)), 2)
               End Sub)
    End Sub

    <Fact>
    Public Sub Trade_tax_rounds_the_base_down_and_grants_the_allowance_to_partnerships()
        ' Gewsteuer writes gs, the trade tax, and mb, the amount before the Hebesatz, through its
        ' arguments, and both are read after each call.
        Dim gs, mb As Double
        ' Gewerbeertrag rounded down to 100.000 (§ 11 (1) GewStG), x 3,5 % = 3.500, x 400 % = 14.000
        Gewsteuer1.Gewsteuer(2014, 1, "100050", "400", 1, gs, 0, mb, 0, 0, 0, 0)
        ' mb is a product of doubles, so it is compared to six decimals; 3.500 x 400 % gives gs =
        ' 14.000.
        Assert.Equal(3500, mb, 6)
        Assert.Equal(14000, gs)
        ' Partnership: 24.500 allowance first: 75.500 x 3,5 % = 2.642,50, x 400 % = 10.570
        Gewsteuer1.Gewsteuer(2014, 1, "100050", "400", 2, gs, 0, mb, 0, 0, 0, 0)
        ' Only the fifth argument differs from the call above: 2 instead of 1.
        Assert.Equal(2642.5, mb, 6)
        Assert.Equal(10570, gs)
        ' Allowance already used up: as for a corporation
        Gewsteuer1.Gewsteuer(2014, 1, "100050", "400", 2, gs, 0, mb, 0, 0, 0, 0, 24500)
        ' The thirteenth argument is the 24.500 allowance already used, so none is left and
        ' 100.000 x 3,5 % x 400 % gives 14.000 again.
        Assert.Equal(14000, gs)
        ' A negative Gewerbeertrag leaves both outputs at zero, not negative.
        Gewsteuer1.Gewsteuer(2014, 1, "-5000", "400", 1, gs, 0, mb, 0, 0, 0, 0)
        Assert.Equal(0, gs)
        Assert.Equal(0, mb)
    End Sub

    <Fact>
    Public Sub Partnership_credits_trade_tax_up_to_the_tax_charged_and_freelancers_pay_none()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' Going by the figures asserted, Combo1 index 1 is the partnership case and
                   ' index 2, set below, the freelancer case.
                   f.Combo1.SelectedIndex = 1
                   f.combo2.SelectedIndex = 0
                   f.fg2(1, 1) = "100000"
                   f.Berechnen.PerformClick()
                   ' (100.000 - 24.500) x 3,5 % = 2.642,50 x 200 % = 5.285; § 35 EStG: 3,8 x 2.642,50
                   ' = 10.041,50, capped at the trade tax; ESt 35 % of 100.000
                   Assert.Equal(5285, CDbl(f.fg2(12, 1)))
                   Assert.Equal(35000, CDbl(f.fg2(18, 1)))
                   Assert.Equal(5285, CDbl(f.fg2(19, 1)))
                   ' 65.000 = 100.000 - 35.000 ESt - 5.285 GewSt + 5.285 credit, so the capped
                   ' credit cancels the trade tax exactly.
                   Assert.Equal(65000, CDbl(f.fg2(20, 1)), 6)
                   f.Combo1.SelectedIndex = 2
                   ' Recalculating after the type change rewrites the rows, so the zeros below
                   ' come from this run.
                   f.Berechnen.PerformClick()
                   Assert.Equal(0, CDbl(f.fg2(12, 1)))
                   Assert.Equal(0, CDbl(f.fg2(19, 1)))
                   ' With no trade tax and no credit, row 15 keeps the full 100.000.
                   Assert.Equal(100000, CDbl(f.fg2(15, 1)))
               End Sub)
    End Sub

    <Fact>
    Public Sub Corporation_tax_and_soli_on_the_adjusted_profit_and_none_on_a_loss()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.combo2.SelectedIndex = 0
                   f.fg2(1, 1) = "100000"
                   ' fg1 row 9 raises year 1's tax base by 10.000, as the worked taxes below show.
                   f.fg1(9, 1) = "10000"
                   ' Row 4 of year 2 takes 50.000 off that year's result, which gives the loss
                   ' checked below.
                   f.fg2(4, 2) = "50000"
                   f.Berechnen.PerformClick()
                   ' 100.000 + 10.000 non-deductible = 110.000: KSt 20 % = 22.000, Soli 5,5 % = 1.210,
                   ' GewSt 110.000 x 3,5 % x 200 % = 7.700
                   Assert.Equal(22000, CDbl(f.fg2(13, 1)), 6)
                   Assert.Equal(1210, CDbl(f.fg2(14, 1)), 6)
                   Assert.Equal(7700, CDbl(f.fg2(12, 1)))
                   ' 69.090 = 100.000 - 7.700 - 22.000 - 1.210, so the 10.000 raises the taxes but
                   ' is not deducted from the profit.
                   Assert.Equal(69090, CDbl(f.fg2(15, 1)), 6)
                   ' Loss of 50.000: no taxes, no distribution
                   Assert.Equal(-50000, CDbl(f.fg2(11, 2)))
                   Assert.Equal(0, CDbl(f.fg2(12, 2)))
                   Assert.Equal(0, CDbl(f.fg2(13, 2)))
                   Assert.Equal(0, CDbl(f.fg2(14, 2)))
                   Assert.Equal(0, CDbl(f.fg2(16, 2)))
               End Sub)
    End Sub

    <Fact>
    Public Sub Plan_years_are_discounted_by_year_and_the_perpetuity_capitalised_after_them()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' The freelancer case pays no trade tax, and fg1 row 3 is set to 0 in each
                   ' column; the expected value shows each year's 10.000 reaching the valuation
                   ' untaxed.
                   f.Combo1.SelectedIndex = 2
                   For z = 1 To 4
                       f.fg1(3, z) = "0"
                       f.fg2(1, z) = "10000"
                   Next
                   f.Berechnen.PerformClick()
                   ' 4 %: 1/1,04, 1/1,04², 1/1,04³, then 1 / (0,04 x 1,04³)
                   Assert.Equal(0.961538, CDbl(f.fg2(21, 1)), 6)
                   Assert.Equal(0.924556, CDbl(f.fg2(21, 2)), 6)
                   Assert.Equal(0.888996, CDbl(f.fg2(21, 3)), 6)
                   ' 1,04³ = 1,124864, so 1 / (0,04 x 1,124864) = 22,224909; the four factors sum
                   ' to 25, and 25 x 10.000 gives the value below.
                   Assert.Equal(22.224909, CDbl(f.fg2(21, 4)), 6)
                   ' 10.000 a year for ever from the first year at 4 %: 10.000 / 0,04
                   Assert.Equal("250.000,00 €", f.UWert.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Sale_year_before_2008_stops_the_valuation_and_a_hebesatz_of_1000_is_flagged()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' 2007 is below the lowest sale year the program accepts, so Berechnen stops
                   ' before valuing.
                   f.Kaufjahr.Value = 2007
                   f.Berechnen.PerformClick()
                   Assert.Equal("Das Programm berechnet Unternehmenswerte für Verkäufe ab 2008", f.TTs.Text)
                   Assert.Equal(Drawing.Color.LightSalmon, f.Kaufjahr.BackColor)
                   ' The rejection shows in TTs and by colour only, with no message.
                   Assert.Empty(Ui.Messages)
                   Assert.Equal("--", f.UWert.Text)
                   ' A grid value out of range marks its cell and stops the valuation
                   f.Kaufjahr.Value = 2014
                   ' fg1 row 6 holds the Hebesatz, which is 200 in trial mode; 1000 in column 2
                   ' lies above the range the hint names.
                   f.fg1(6, 2) = "1000"
                   f.Berechnen.PerformClick()
                   Assert.Equal("Hebesätze bewegen sich i.d.R. zwischen 200 und 500", f.TTs.Text)
                   ' The grid's current column moves to the offending column 2, and its focus
                   ' style turns OrangeRed.
                   Assert.Equal(2, f.fg1.Col)
                   Assert.Equal(Drawing.Color.OrangeRed, f.fg1.Styles.Focus.BackColor)
                   Assert.Empty(Ui.Messages)
                   Assert.Equal("--", f.UWert.Text)
               End Sub)
    End Sub

    ''' <summary>
    ''' Used for both the PDF and the Excel file; only the extension changes.
    ''' </summary>
    Private Shared Function ExportPath(ext As String) As String
        ' the export helpers are 006's and write to its Excel_Speicherort
        Return Ui.AppData("Erbschaftsteuer_Rechner", "Erbschaftsteuerrechner" & ext)
    End Function
End Class
