Imports Investitionszulagenrechner

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Form1Tests

    Private Const Trial As String = "In der Testversion werden einige Eingabefelder überschrieben:" & vbCr & "Investitionsabzugsbetrag = 20%"

    ''' <summary>
    ''' Form1 as the program starts it, reset by its New button and filled as a user types: legal
    ''' form, plan year 2015, purchase on 01.01.2016, 36 months of use, 40 % deduction, 20 % special
    ''' depreciation, and for every year a trade tax multiplier of 400 and the given firm income.
    ''' </summary>
    Private Shared Function Start(Optional rechtsform As Integer = 0, Optional akPlan As Double = 100000,
                                  Optional akIst As Double = 100000, Optional rlSumme As Double = 0,
                                  Optional einkommen As Double = 100000) As Form1
        Dim f = Ui.Fresh(Of Form1)(Sub(x) x.ToolStripButtonNeu.PerformClick())
        f.TabC.SelectedIndex = 0
        f.Combo1.SelectedIndex = rechtsform
        f.Planjahr.Focus()
        f.Planjahr.Text = "2015"
        f.ADatum.Focus()
        f.ADatum.Text = "01.01.2016"
        f.ND.Focus()
        f.ND.Text = "36"
        f.AKPlan.Focus()
        Ui.Pump()
        f.AKPlan.Value = akPlan
        f.AKIst.Value = akIst
        f.RLSumme.Value = rlSumme
        f.InvProz.Value = 40
        For z = 1 To 4
            f.fg2(1, z) = 400
            f.fg2(2, z) = einkommen
        Next
        Ui.Reset()
        Return f
    End Function

    ''' <summary>Runs the calculation and hands the shown result dialog to act, then closes it.</summary>
    Private Shared Sub Calculate(f As Form1, act As Action(Of Ergebnisse))
        Assert.True(Ui.Shows(AddressOf f.Berechnen.PerformClick, act, Sub(d) d.Button1.PerformClick()), "Ergebnisse not shown: " & f.TTs.Text)
    End Sub

    <Fact>
    Public Sub Calculation_shows_deduction_depreciation_and_taxes_with_the_trial_20_percent()
        Ui.Run(Sub()
                   Dim f = Start()
                   Assert.Equal("Testversion", f.ToolStripStatusLabel1.Text)
                   Calculate(f, Sub(d)
                                    Dim g = d.fg5
                                    Assert.Equal("2015", CStr(g(0, 1)))
                                    ' 2015 without § 7g: trade tax 3.5 % × 100.000 × 400 %, corporation tax 15 %, SolZ 5.5 % of it
                                    Assert.Equal({14000.0, 15000, 825}, {CDbl(g(4, 1)), CDbl(g(5, 1)), CDbl(g(6, 1))})
                                    ' trial: 20 % (not the 40 % typed) of the planned 100.000 are deducted in 2015
                                    Assert.Equal(-20000.0, CDbl(g(18, 1)))
                                    Assert.Equal({11200.0, 12000}, {CDbl(g(24, 1)), CDbl(g(25, 1))})
                                    ' 2016: added back, written off the cost, 20 % special and 1/3 normal depreciation of the rest
                                    Assert.Equal({20000.0, -20000, -16000}, {CDbl(g(19, 2)), CDbl(g(20, 2)), CDbl(g(21, 2))})
                                    Assert.Equal(-80000 / 3, CDbl(g(22, 2)), 6)
                                    Assert.Equal(100000 - 16000 - 80000 / 3, CDbl(g(23, 2)), 6)
                                    Assert.Equal(d.Vorteil.Text, f.Vorteil.Text)
                                End Sub)
                   Assert.Equal({Trial}, Ui.Messages.ToArray())
                   Assert.Equal(20.0, CDbl(f.InvProz.Value))
               End Sub)
    End Sub

    <Fact>
    Public Sub Results_print_and_export_to_excel_and_pdf()
        Ui.Run(Sub()
                   Dim f = Start()
                   Dim xls = Ui.Deleted(Exported(".xls")), pdf = Ui.Deleted(Exported(".pdf"))
                   Calculate(f, Sub(d)
                                    Ui.Reset()
                                    d.p.PerformClick()
                                    Assert.Single(Ui.Dialogs)
                                    Dim doc = d.fg5.PrintParameters.PrintDocument
                                    Assert.Equal("Investitionsabzugsbetragsrechner", doc.DocumentName)
                                    Assert.True(Ui.CountPages(doc) >= 1)
                                    Assert.Empty(Ui.Messages)

                                    d.ToolStripExcel.PerformClick()
                                    ' Mono hands no document to the desktop's opener (README): the program's own message
                                    Assert.Equal({"Fehler: Access denied"}, Ui.Messages.ToArray())
                                    Assert.Equal(1, d.fg5.Rows.Fixed)
                                    Dim back = Ui.ReadExcel(xls)
                                    ' the fixed label column is not written (no IncludeFixedCells): the figures start in column A
                                    Assert.Equal(-20000.0, back(18, 0))

                                    Ui.Reset()
                                    d.Export.PerformClick()
                                    Assert.Single(Ui.Messages)
                                    Assert.StartsWith("Fehler: ", Ui.Messages(0))
                                    Assert.StartsWith("%PDF", IO.File.ReadAllText(pdf).Substring(0, 4))
                                End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub Pdf_of_a_grid_cut_at_a_marked_column_shows_each_column_block_once()
        Ui.Run(Sub()
                   Dim f = Start()
                   Dim pdf = Ui.Deleted(Exported(".pdf"))
                   Calculate(f, Sub(d)
                                    Dim g = d.fg5, k = d.fg5.Cols.Fixed
                                    ' the export names the file; its grid has no marked column
                                    d.Export.PerformClick()
                                    IO.File.Delete(pdf)
                                    g.Cols(k).UserData = "*"
                                    Call New FlexPdfCreator(g, 0, 8, "", "", False).Save(0)
                                    Dim breite = Function(a As Integer, z As Integer) Enumerable.Range(a, z - a + 1).Sum(Function(c) g.Cols(c).WidthDisplay)
                                    ' the fixed columns head both blocks: the first column after them, then the rest
                                    Assert.Equal({breite(0, k), breite(0, k - 1) + breite(k + 1, g.Cols.Count - 1)}, Ui.PdfImageWidths(pdf))
                                End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub Deduction_is_capped_at_200000_less_open_deductions_and_reversed_above_40_percent_of_the_cost()
        Ui.Run(Sub()
                   ' § 7g Abs. 1: 20 % of 1.000.000 planned, but only 200.000 - 190.000 still open
                   Dim f = Start(akPlan:=1000000, akIst:=1000000, rlSumme:=190000)
                   Calculate(f, Sub(d) Assert.Equal(-10000.0, CDbl(d.fg5(18, 1))))
                   ' Abs. 2: 20.000 deducted, cost only 30.000: 40 % (12.000) are added back, the cost
                   ' falls by 20 % of it (6.000); Abs. 5: 20 % of the remaining 24.000 special depreciation
                   f = Start(akIst:=30000)
                   Calculate(f, Sub(d)
                                    Dim g = d.fg5
                                    Assert.Equal({12000.0, -6000, -4800}, {CDbl(g(19, 2)), CDbl(g(20, 2)), CDbl(g(21, 2))})
                                    ' the unused 8.000 undo the 2015 assessment: 2015 is taxed with 12.000 deducted
                                    Assert.Equal({12000.0, 88000}, {CDbl(g(41, 1)), CDbl(g(42, 1))})
                                    Assert.Equal(36.0 + 12, CDbl(g(49, 1)))
                                End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub Sole_trader_pays_trade_tax_after_the_allowance_and_income_tax_less_the_trade_tax_credit()
        Ui.Run(Sub()
                   Dim f = Start(rechtsform:=1)
                   f.combo2.SelectedIndex = 0
                   Calculate(f, Sub(d)
                                    Dim g = d.fg5
                                    ' 2015: (100.000 - 24.500) × 3,5 % = 2.642,50 base, × 400 % = 10.570
                                    Assert.Equal(10570.0, CDbl(g(4, 1)))
                                    ' § 32a 2015: 0,42 × 100.000 - 8.261,29 = 33.738; § 35: less 3,8 × 2.642,50
                                    Assert.Equal(33738 - 3.8 * 2642.5, CDbl(g(10, 1)), 6)
                                    ' SolZ 5,5 %, cents dropped
                                    Assert.Equal(1303.3, CDbl(g(11, 1)), 6)
                                    Assert.Equal(0.0, CDbl(g(5, 1)))
                                End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub Editing_the_purchase_date_marks_the_result_outdated()
        Ui.Run(Sub()
                   Dim f = Start()
                   Calculate(f, Sub(d)
                                End Sub)
                   Assert.NotEqual("--", f.Vorteil.Text)
                   f.ADatum.Focus()
                   f.ADatum.Text = "01.02.2016"
                   f.ND.Focus()
                   Ui.Pump()
                   Assert.Equal("--", f.Vorteil.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Input_checks_stop_at_the_first_wrong_field()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.InvProz.Value = 41
                   f.Berechnen.PerformClick()
                   Assert.Equal("Die Höchstgrenze beträgt 40%", f.TTs.Text)
                   f.InvProz.Value = 40
                   f.Planjahr.Text = "2007"
                   f.Berechnen.PerformClick()
                   Assert.Equal("Es sind Berechnungen ab 2008 möglich.", f.TTs.Text)
                   f.Planjahr.Text = "2016"
                   f.Berechnen.PerformClick()
                   Assert.Equal("Das Anschaffungsjahr muss größer sein als das Planungsjahr", f.TTs.Text)
                   f.Planjahr.Text = "2015"
                   For z = 1 To 4
                       f.fg2(1, z) = 0
                       f.fg2(2, z) = 0
                   Next
                   f.Berechnen.PerformClick()
                   Assert.Equal("Sie müssen noch Steuerdaten eingeben !", f.TTs.Text)
                   Assert.Equal(1, f.TabC.SelectedIndex)
                   ' no calculation ran: no trial notice
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    Private Shared Function Exported(ext As String) As String
        ' 006's Module1 names the data folder; Ergebnisse names the file
        Return Ui.AppData("Erbschaftsteuer_Rechner", "Investitionsabzugsbetrag" & ext)
    End Function
End Class
