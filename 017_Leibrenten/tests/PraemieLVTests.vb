Imports System.IO
Imports Leibrenten

' Trial mode: interest 10 %, 10.000 € on death, 100.000 € on survival. Table 0 (BRD 1986/88,
' Tabelle 1 of sterbetafelDaten), men: l40 = 95.834, l41 = 95.624, l42 = 95.394. A man exactly 40
' on 31.12.2024, insured to 31.12.2026, death paid at the year end, yearly premiums from
' 31.12.2024 on every premium date up to the end (30/360 days, so whole years):
'   death     10.000 × (210 / 95.834 / 1,1 + 230 / 95.834 / 1,21)        =     39,76
'   survival 100.000 × 95.394 / 95.834 / 1,21                             = 82.265,18
'   premium factor ä = 1 + 95.624 / 95.834 / 1,1 + 95.394 / 95.834 / 1,21 = 2,729751
'   B costs 20 a premium: 20 × ä = 54,60; A costs 500
'   net premium (39,76 + 82.265,18 + 54,60 + 500) / ä = 82.859,53 / 2,729751 = 30.354,25
'   gross premium with 5 % collection costs: 30.354,25 / 0,95 = 31.951,84
Public Class PraemieLVTests

    ''' <summary>
    ''' Drives the endowment-insurance premium form through its controls, so that each test starts
    ''' from the same inputs. Start opens the form, clears it with New, switches to the Profi tab
    ''' and types the case from the header. The tests read results back as German-formatted label
    ''' text, and by row and column from the tableau grids MatrixB and MatrixC. PraemieLVRuleTests
    ''' reuses this Start and changes one input at a time. That covers period ends, the input checks
    ''' and the simple version.
    ''' </summary>
    Private Const Titel = "Prämie einer Lebensversicherung (Todes u. Erlebensfall)"

    Friend Shared Function Start() As Prämie_LV
        Dim f = Open(Of Prämie_LV)(Titel)
        ' New runs first because it resets the fields, as the save test shows for Namen, A_Kosten
        ' and Höchstdatum. Any value set before it would be lost.
        f.NeuToolStripMenuItem.PerformClick()
        f.TabC.SelectedIndex = 1   ' Profi-Version
        f.combo1.SelectedIndex = 0
        f.combo5.SelectedIndex = 0
        ' A birth on 31.12.1984 with valuation on 31.12.2024 gives the exact age 40 that l40
        ' needs. Under 30/360, every later year-end date is a whole number of years away.
        f.Gebdatum1.Value = #12/31/1984#
        f.Stichtag.Value = #12/31/2024#
        f.Datum1.Value = #12/31/2024#
        f.combo2.SelectedIndex = 3   ' zum Jahresende nach Tod
        ' The insurance end and the payout date both fall two years on, so survival uses l42 / l40
        ' and is discounted by 1,1².
        f.Höchstdatum.Value = #12/31/2026#
        f.Auszdatum.Value = #12/31/2026#
        f.P_Datum1.Value = #12/31/2024#
        f.Combo7.SelectedIndex = 11  ' every 12 months
        f.A_Kosten.Value = 500
        f.B_Kosten.Value = 20
        ' D1 is the 5 % collection charge. It turns net into gross by dividing by 1 - 0,05 = 0,95.
        f.D1_Kosten.Value = 5
        Ui.Reset()
        Return f
    End Function

    <Fact>
    Public Sub Premium_of_an_endowment_insurance()
        Ui.Run(Sub()
                   Dim f = Start()
                   Einbeziehen = False   ' as another form's Abfrage may leave it: the first premium still counts
                   f.Berechnen.PerformClick()
                   ' Single() fails if the run raises any message besides the trial notice, so an
                   ' extra warning also breaks this test.
                   Assert.StartsWith(Trial, Ui.Messages.Single())
                   Assert.Equal("39,76", f.L_Barwert.Text)
                   Assert.Equal("82.265,18", f.L_Barwert2.Text)
                   ' The combined present value is the sum of the two before it: 39,76 + 82.265,18
                   ' = 82.304,94.
                   Assert.Equal("82.304,94", f.L_Barwert3.Text)
                   Assert.Equal("54,60", f.B_Barwert.Text)
                   Assert.Equal("500,00", f.A_Ko.Text)
                   ' The total is formed from unrounded parts. Adding the shown figures 82.304,94
                   ' + 54,60 + 500,00 gives 82.859,54, one cent above the asserted total.
                   Assert.Equal("82.859,53", f.Summe_Barwerte.Text)
                   Assert.Equal("30.354,25", f.PZ_Wert.Text)
                   Assert.Equal("31.951,84", f.P_Wert.Text)
                   Assert.True(f.Ergbox1.Visible)
                   Assert.Equal(2, f.combo9.SelectedIndex)
                   ' survival tableau: the benefit at the end with l42 / l40
                   Assert.Equal(#12/31/2026#, CDate(f.MatrixB(2, 1)))
                   Assert.Equal(100000.0, CDbl(f.MatrixB(2, 2)))
                   ' Column 10 holds the survival probability to the end, l42 / l40 ≈ 0,995409,
                   ' and is compared to nine decimals.
                   Assert.Equal(95394 / 95834, CDbl(f.MatrixB(2, 10)), 9)
                   ' premium tableau: three premiums, none after the end; their present value is the target
                   Assert.Equal(5, f.MatrixC.Rows.Count)
                   ' The fourth date, 31.12.2027, lies past the end 31.12.2026, yet the grid still
                   ' lists it, with a zero premium.
                   Assert.Equal({#12/31/2024#, #12/31/2025#, #12/31/2026#, #12/31/2027#}, Enumerable.Range(1, 4).Select(Function(r) CDate(f.MatrixC(r, 1))).ToArray())
                   ' The first premium is held unrounded, so a window of ±0,005 around the shown
                   ' 30.354,25 is used.
                   Assert.InRange(CDbl(f.MatrixC(1, 2)), 30354.245, 30354.255)
                   Assert.Equal(0.0, CDbl(f.MatrixC(4, 2)))
                   ' Column 19 of the last row is the premiums' total present value, which must
                   ' match Summe_Barwerte to within a cent.
                   Assert.InRange(CDbl(f.MatrixC(4, 19)), 82859.52, 82859.54)
               End Sub)
    End Sub

    <Fact>
    Public Sub A_number_typed_into_an_empty_box_counts_as_a_change()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' This is the same call, with the interest box and the New item, as in the
                   ' annuity and term-insurance tests, so the three forms are held to one rule.
                   Leeres_Zahlenfeld_geändert(f.Zins, f.NeuToolStripMenuItem)
               End Sub)
    End Sub

    <Fact>
    Public Sub Print_with_preview_Excel_and_Pdf()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.Berechnen.PerformClick()
                   Ui.Reset()
                   ' The four clicks here must leave four preview entries, each with at least one
                   ' page.
                   f.p.PerformButtonClick()
                   f.BerechnungstableauToolStripMenuItem1.PerformClick()
                   f.BerechnungstableauErlebensfallversicherungToolStripMenuItem2.PerformClick()
                   f.BerechnungstableauPrämieToolStripMenuItem2.PerformClick()
                   Assert.Equal(4, Ui.PreviewPages.Count)
                   Assert.True(Ui.PreviewPages.All(Function(n) n >= 1))
                   ' Export returns the path that the next export writes to, and the Excel button
                   ' then fills it with the short result sheet.
                   Dim xls = Export(".xls")
                   f.ToolStripExcel.PerformButtonClick()
                   Dim kurz = Ui.ReadExcel(xls)
                   Assert.StartsWith("Prämie einer Lebensversicherung", CStr(kurz(0, 0)))
                   ' The gross premium appears in column 1 as formatted text with the euro sign,
                   ' on whichever row it falls.
                   Assert.Contains(Enumerable.Range(0, kurz.Rows.Count), Function(r) CStr(kurz(r, 1)) = "31.951,84 €")
                   ' The file is deleted so that the read below can only see what the
                   ' premium-tableau export writes to the same path.
                   File.Delete(xls)
                   f.BerechnungstableauPrämieToolStripMenuItem1.PerformClick()
                   ' Here cell (1,1) holds the first premium as a number rather than text, hence
                   ' the range instead of an exact string.
                   Assert.InRange(CDbl(Ui.ReadExcel(xls)(1, 1)), 30354.245, 30354.255)
                   Dim pdf = Export(".pdf")
                   f.PDF_Export.PerformButtonClick()
                   ' More than 1000 bytes is taken as a PDF with content rather than an empty
                   ' file.
                   Assert.True(New FileInfo(pdf).Length > 1000)
                   ' The three messages and their order are pinned exactly, so any added, dropped
                   ' or reordered message fails the test.
                   Assert.Equal({"Fehler: Access denied", "Fehler: Access denied", "Es ist bereits eine Datei mit gleichem Namen geöffnet !"}, Ui.Messages.ToArray())
               End Sub)
    End Sub

    <Fact>
    Public Sub New_and_save_open_in_one_format()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.Namen.Value = "Max Muster"
                   ' The case is saved as .L6R, and the same file is then read as a sheet, with
                   ' the name at row 2, column 1.
                   Dim file = Speichern_unter(f.SpeichernUnterToolStripMenuItem1, "fall.L6R")
                   Assert.Equal("Max Muster", CStr(Ui.ReadExcel(file)(2, 1)))
                   ' The toolbar New must clear the name, costs and end date and hide the result
                   ' box; otherwise the reopen below could not prove anything was restored.
                   f.ToolStripButtonNeu.PerformClick()
                   Assert.Equal("", CStr(f.Namen.Value))
                   Assert.Equal(0.0, CDbl(f.A_Kosten.Value))
                   Assert.Equal(Today, CDate(f.Höchstdatum.Value))
                   Assert.False(f.Ergbox1.Visible)
                   ' The restored controls cover a text, dates, combo indexes and a number.
                   Datei_öffnen(f.ÖffnenToolStripMenuItem, file)
                   Assert.Equal("Max Muster", CStr(f.Namen.Value))
                   Assert.Equal(#12/31/2026#, CDate(f.Höchstdatum.Value))
                   Assert.Equal(#12/31/2024#, CDate(f.P_Datum1.Value))
                   Assert.Equal(11, f.Combo7.SelectedIndex)
                   Assert.Equal(3, f.combo2.SelectedIndex)
                   Assert.Equal(5.0, CDbl(f.D1_Kosten.Value))
                   Assert.Empty(Ui.Messages)
                   ' The .L5R extension belongs to the term-insurance form, whose tests save
                   ' fall.L5R.
                   Fremdtyp_abgelehnt(f.ÖffnenToolStripMenuItem, f.TTs, file, "fall.L5R")
               End Sub)
    End Sub

    <Fact>
    Public Sub Deleting_the_chosen_user_table_leaves_both_table_lists_alike()
        Ui.Run(Sub()
                   Dim f = Start()
                   Gewählte_Tafel_löschen(f.AnzeigenUndErstellenToolStripMenuItem, f.combo5, f.combo5b)
               End Sub)
    End Sub

End Class

''' <summary>
''' Single-rule tests, each starting from the case that PraemieLVTests.Start builds and changing one
''' or a few inputs.
''' </summary>
Public Class PraemieLVRuleTests

    Private Shared Function Start() As Prämie_LV
        Return PraemieLVTests.Start()
    End Function

    <Fact>
    Public Sub Payout_dates_follow_the_chosen_period_end()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' Index 1 pays at the quarter end after death, where Start's index 3 pays at
                   ' the year end.
                   f.combo2.SelectedIndex = 1   ' zum Quartalsende nach Tod
                   f.Berechnen.PerformClick()
                   ' row 1 the valuation date, row 2 the waiting date, then the quarter ends
                   ' after the valuation and waiting dates, one row every three months
                   Assert.Equal(#3/31/2025#, CDate(f.Matrix(4, 1)))
                   Assert.Equal(#6/30/2025#, CDate(f.Matrix(5, 1)))
                   ' death in the first quarter (age 40,25): a quarter of the year's deaths, linear between ages
                   Assert.Equal(10000 * 0.25 * 210 / 95834, CDbl(f.Matrix(4, 16)), 6)
               End Sub)
    End Sub

    <Fact>
    Public Sub Checks_stop_the_computation()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' 1.1.2027 is one day past the end 31.12.2026, the nearest date that fails.
                   f.Datum1.Value = #1/1/2027#
                   f.Berechnen.PerformClick()
                   Assert.Equal("Das Karenzdatum darf nicht nach dem Versicherungsende liegen.", f.TTs.Text)
                   ' A failed check must keep the result box hidden, so that no figures from other
                   ' inputs show.
                   Assert.False(f.Ergbox1.Visible)
                   ' no premium date before the end: no premium balances the benefits
                   f.Datum1.Value = #12/31/2024#
                   f.P_Datum1.Value = #1/1/2027#
                   Ui.Reset()
                   f.Berechnen.PerformClick()
                   ' Only the last message is checked, so any notices raised earlier in the run do
                   ' not matter.
                   Assert.Equal("Es wurde keine Lösung gefunden. Prüfen Sie die Eingabedaten.", Ui.Messages.Last())
               End Sub)
    End Sub

    <Fact>
    Public Sub Simple_version_fills_the_full_inputs_and_keeps_the_equivalence()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.TabC.SelectedIndex = 0   ' Einfach-Version
                   f.ALa.Value = 40
                   f.check3b.Checked = True
                   f.MaxJahre.Value = 2
                   ' Three waiting years exceed the two insured years; the second click reports
                   ' this.
                   f.Aufschubjahre.Value = 3
                   f.Combo7b.SelectedIndex = 11
                   f.A_Kostenb.Value = 500
                   f.D1_Kostenb.Value = 5
                   ' The first click shows two dialogs. OK goes to the first, and Cancel on the
                   ' second stops before the full inputs are overwritten.
                   Ui.Answers.Enqueue(DialogResult.OK) : Ui.Answers.Enqueue(DialogResult.Cancel)
                   f.Berechnen.PerformClick()
                   ' Cancel on the warning leaves the full inputs as they were
                   Assert.Equal(#12/31/1984#, CDate(f.Gebdatum1.Value))
                   f.Berechnen.PerformClick()
                   Assert.Equal("Die Karenzzeit darf nicht größer als die Versicherungsdauer sein.", f.TTs.Text)
                   f.Aufschubjahre.Value = 0
                   ' With no waiting years the check passes, and the simple inputs are copied onto
                   ' the full ones.
                   f.Berechnen.PerformClick()
                   ' The expected dates start from 1 January of the year the test runs, so they
                   ' move with the run date.
                   Dim vjb = New Date(Today.Year, 1, 1)
                   Assert.Equal(vjb.AddYears(-40), CDate(f.Gebdatum1.Value))
                   ' Both the end date and the payout date lie MaxJahre = 2 years after that
                   ' start.
                   Assert.Equal(vjb.AddYears(2), CDate(f.Höchstdatum.Value))
                   Assert.Equal(vjb.AddYears(2), CDate(f.Auszdatum.Value))
                   Assert.Equal(vjb, CDate(f.P_Datum1.Value))
                   ' The copy also selects year-end payment after death, index 3, as Start does
                   ' for the Profi case.
                   Assert.Equal(3, f.combo2.SelectedIndex)
                   ' premiums' present value = benefits + costs; gross = net / 0,95
                   Dim net = CDbl(f.PZ_Wert.Text)
                   Assert.InRange(CDbl(f.MatrixC(f.MatrixC.Rows.Count - 1, 19)) - CDbl(f.Summe_Barwerte.Text), -0.01, 0.01)
                   ' No B costs are typed in the simple inputs, so the sum is the combined benefit
                   ' plus A_Kostenb's 500.
                   Assert.Equal(CDbl(f.L_Barwert3.Text) + 500, CDbl(f.Summe_Barwerte.Text), 2)
                   ' D1_Kostenb = 5 gives the divisor 0,95.
                   Assert.Equal(net / 0.95, CDbl(f.P_Wert.Text), 2)
               End Sub)
    End Sub

    <Fact>
    Public Sub Monthly_payments_start_at_the_first_month_end_after_the_valuation_date()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.Stichtag.Value = #3/31/2025#
                   f.Datum1.Value = #3/31/2025#
                   f.P_Datum1.Value = #3/31/2025#
                   ' The valuation, waiting and premium dates are all moved to 31.3.2025 before
                   ' the shared month-end check runs.
                   Monatsenden_nach_Tod(f.combo2, f.Berechnen, f.Matrix, 2025)
               End Sub)
    End Sub
End Class
