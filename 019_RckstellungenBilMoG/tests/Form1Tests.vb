Imports System.IO
Imports Rückstellungen_BilMoG

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Rates from the shipped table (Bundesbank, § 253 Abs. 2 HGB, 7-year average): 15 years at
' 31.12.2014 = 4,53 %. Days are counted 30/360 as the program does; expected figures by hand.
Public Class Form1Tests

    Private Const Tabelle As String = "Abzinsungssaetze.txt"

    ''' <summary>
    ''' Builds the form every test starts from. With TabPage2 selected, Button1 fills fgT from the
    ''' rate table, which Rate_table_is_shown_and_reloaded relies on. Neu then resets the inputs, as
    ''' the save test shows when Combo2 returns to index 0 and Notiz to empty.
    ''' </summary>
    Private Shared Function Start() As Form1
        ' the program reads the table from its own folder, under the test host a shadow copy
        Ui.Seed(Path.GetDirectoryName(GetType(Form1).Assembly.Location), False, Tabelle)
        Dim f = Ui.Fresh(Of Form1)()
        f.TabA.SelectedTab = f.TabPage2
        Ui.Pump()
        f.Button1.PerformClick()
        f.NeuToolStripMenuItem.PerformClick()
        Ui.Reset()
        Return f
    End Function

    ''' <summary>
    ''' Writes the five inputs as text in this order: balance date, due date, start and end of the
    ''' obligation, and settlement amount. Dates are in dd.MM.yyyy form and the amount has no
    ''' separators.
    ''' </summary>
    Private Shared Sub Fill(f As Form1, stichtag As String, fällig As String, beginn As String, ende As String, betrag As String)
        f.Stichtag_1.Text = stichtag
        f.Fälligkeit_4.Text = fällig
        f.Fälligkeit_2.Text = beginn
        f.Fälligkeit_3.Text = ende
        f.Erfüllungsbetrag_2.Text = betrag
    End Sub

    ''' <summary>
    ''' Export files share the base name modulname and differ only by suffix, such as .xls, .pdf or
    ''' _1.pdf.
    ''' </summary>
    Private Shared Function Export(ext As String) As String
        Return Ui.AppData("RStG_BilMoG", "modulname" & ext)
    End Function

    <Fact>
    Public Sub Provision_accumulated_in_equal_instalments()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' due in 15 years; 20-year obligation from 31.12.2009, 5 years run: 100.000 * 5/20
                   Fill(f, "31.12.2014", "31.12.2029", "31.12.2009", "31.12.2029", "100000")
                   ' The balance sheet value already booked; the booking row compares the new
                   ' present value against it.
                   f.Bilanzwert.Text = "10000"
                   f.Berechnen.PerformClick()
                   ' After calculating, Berechnen switches to the result tab.
                   Assert.Same(f.TabPage6, f.TabA.SelectedTab)
                   ' 15 whole years at 31.12.2014 take 4,53 % straight from the table, with no
                   ' interpolation.
                   Assert.Equal(4.53, CDbl(f.fg(14, 2)), 6)
                   ' The factor is 1 because no cost increase is entered.
                   Assert.Equal(1.0, CDbl(f.fg(18, 2)), 9)
                   Assert.Equal(25000.0, CDbl(f.fg(27, 2)), 6)
                   ' 25.000 / 1,0453^15 ≈ 25.000 / 1,9437 ≈ 12.862.
                   Dim barwert = 25000 / 1.0453 ^ 15
                   Assert.Equal(barwert, CDbl(f.fg(31, 2)), 6)
                   ' The present value exceeds the 10.000 already booked, so the booking is an
                   ' increase of about 2.862, charged to expense.
                   Assert.Equal("Erhöhung der Rückstellung", f.fg(33, 1))
                   Assert.Equal(barwert - 10000, CDbl(f.fg(33, 2)), 6)
                   Assert.Equal("Aufwand an sonstige RStg ", f.fg(33, 4))
                   ' Row 36 holds the gap between the undiscounted 25.000 and its present value,
                   ' about 12.138.
                   Assert.Equal(25000 - barwert, CDbl(f.fg(36, 2)), 6)
                   Assert.Equal("N2", f.fg.GetCellRange(31, 2).Style.Name)
               End Sub)
    End Sub

    <Fact>
    Public Sub Rate_table_is_shown_and_reloaded()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' Row 9 is the balance date 31.12.2009. Rows go on year by year, so these tests
                   ' use row 14 for 31.12.2014. Column n + 1 holds the rate for n years: column 16
                   ' for 15 years, column 4 for 3 years.
                   Assert.Equal("31.12.2009", CStr(f.fgT(9, 1)))
                   Assert.Equal(5.25, CDbl(f.fgT(9, 16)))
                   Assert.Equal(1.74, CDbl(f.fgT(23, 16)))
                   ' The change exists only in the grid. Button1 reads the file again and brings
                   ' back 5,25, so grid edits to the table are not kept.
                   f.fgT(9, 16) = "9,99"
                   f.TabA.SelectedTab = f.TabPage2
                   Ui.Pump()
                   f.Button1.PerformClick()
                   Assert.Equal(5.25, CDbl(f.fgT(9, 16)))
               End Sub)
    End Sub

    <Fact>
    Public Sub Save_open_new_print_and_Excel()
        Dim datei = Ui.TestFile("rstg_test.RST")
        ' Deleting the file first means the existence check after the export proves that this run
        ' wrote it.
        File.Delete(Export(".xls"))
        Ui.Run(Sub()
                   Dim f = Start()
                   Fill(f, "31.12.2014", "31.12.2029", "31.12.2009", "31.12.2029", "100000")
                   ' Index 1 switches to yearly cost rates, which fgK supplies in column 3, row n
                   ' for year n, as the cost-rate tests show.
                   f.Combo2.SelectedIndex = 1
                   f.fgK(2, 3) = 2.5
                   f.Notiz.Text = "Notiz 1"
                   ' a due date without its amount: the saved grid keeps its empty amount column
                   f.fgF(1, 1) = #12/31/2029#
                   Ui.Files.Enqueue(datei)
                   f.SpeichernUnterToolStripMenuItem1.PerformClick()
                   Assert.True(File.Exists(datei))
                   ' Neu must reset the combo and the note, so the values checked after opening
                   ' can only come from the file.
                   f.NeuToolStripMenuItem.PerformClick()
                   Assert.Equal(0, f.Combo2.SelectedIndex)
                   Assert.Equal("", f.Notiz.Text)
                   Ui.Files.Enqueue(datei)
                   f.ÖffnenToolStripMenuItem.PerformClick()
                   Assert.Equal("31.12.2029", f.Fälligkeit_4.Text)
                   Assert.Equal(100000.0, CDbl(f.Erfüllungsbetrag_2.Value))
                   Assert.Equal(1, f.Combo2.SelectedIndex)
                   Assert.Equal(2.5, CDbl(f.fgK(2, 3)))
                   Assert.Equal("Notiz 1", f.Notiz.Text)
                   Assert.Equal(#12/31/2029#, CDate(f.fgF(1, 1)))
                   ' After opening, TTs shows the path of the loaded file.
                   Assert.Equal(datei, f.TTs.Text)
                   f.Berechnen.PerformClick()
                   f.p.PerformClick()
                   Assert.Single(Ui.PreviewPages)
                   Assert.True(Ui.PreviewPages(0) > 0)
                   f.ToolStripExcel.PerformClick()
                   Assert.True(File.Exists(Export(".xls")))
                   ' the desktop opener is missing here: the program's own message follows the export
                   Assert.Equal({"Fehler: Access denied"}, Ui.Messages.ToArray())
               End Sub)
        ' Deleted outside the form run, so no saved file is left behind for later runs.
        File.Delete(datei)
    End Sub

    <Fact>
    Public Sub Pdf_export_writes_the_result_grid()
        ' Both names are removed first. The final check that _1.pdf is absent then shows that the
        ' export wrote under the plain name and did not pick another one.
        File.Delete(Export(".pdf")) : File.Delete(Export("_1.pdf"))
        Ui.Run(Sub()
                   Dim f = Start()
                   Fill(f, "31.12.2014", "31.12.2029", "31.12.2009", "31.12.2029", "100000")
                   f.Berechnen.PerformClick()
                   f.PDF_Export.PerformClick()
                   ' saved once under its name, then the missing desktop opener gives the program's message
                   Assert.Equal({"Es ist bereits eine Datei mit gleichem Namen geöffnet !"}, Ui.Messages.ToArray())
               End Sub)
        ' Read as ASCII because only structural keywords are checked: the header, a single page
        ' and an embedded image.
        Dim pdf = File.ReadAllText(Export(".pdf"), Text.Encoding.ASCII)
        Assert.StartsWith("%PDF", pdf)
        Assert.Contains("/Type/Pages/Count 1", pdf)
        Assert.Contains("/Subtype/Image", pdf)
        Assert.False(File.Exists(Export("_1.pdf")))
    End Sub

    <Fact>
    Public Sub Rate_is_interpolated_between_whole_years()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' 15 years 270 days: 4,0 + 270/360 * (4,3 - 4,0) = 4,225
                   f.fgT(14, 16) = "4,0" : f.fgT(14, 17) = "4,3"
                   Fill(f, "31.12.2014", "30.09.2030", "31.12.2014", "30.09.2030", "1000")
                   f.Berechnen.PerformClick()
                   ' With 30/360 counting from 31.12.2014 to 30.09.2030, the term is 15 + 270/360
                   ' = 15,75 years.
                   Assert.Equal(15.75, CDbl(f.fg(5, 2)), 9)
                   ' Year 16 supplies the upper rate and year 15 the lower rate for the
                   ' interpolation.
                   Assert.Equal(4.3, CDbl(f.fg(9, 2)), 9)
                   Assert.Equal(4.0, CDbl(f.fg(10, 2)), 9)
                   Assert.Equal(4.225, CDbl(f.fg(14, 2)), 9)
               End Sub)
    End Sub

    <Fact>
    Public Sub Accumulated_share_with_yearly_cost_rates_is_discounted()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' 3 years to go at 2 %; costs +1 %, +2 %, +3 %; 3 of 6 years accumulated
                   f.fgT(14, 4) = "2,0"
                   Fill(f, "31.12.2014", "31.12.2017", "31.12.2011", "31.12.2017", "100000")
                   f.Combo2.SelectedIndex = 1
                   f.fgK(1, 3) = 1 : f.fgK(2, 3) = 2 : f.fgK(3, 3) = 3
                   f.Berechnen.PerformClick()
                   ' 1,01 × 1,02 × 1,03 = 1,061106, the cost growth over the three remaining
                   ' years.
                   Dim faktor = 1.01 * 1.02 * 1.03
                   Assert.Equal(faktor, CDbl(f.fg(18, 2)), 9)
                   ' One year's share of the grown amount: 106.110,60 / 6 ≈ 17.685,10.
                   Assert.Equal(100000 * faktor / 6, CDbl(f.fg(25, 2)), 6)
                   ' 3 of 6 years have passed, so 106.110,60 / 2 = 53.055,30.
                   Assert.Equal(100000 * faktor / 2, CDbl(f.fg(27, 2)), 6)
                   ' Discounted over 3 years at 2 %: 53.055,30 / 1,061208 ≈ 49.995.
                   Assert.Equal(100000 * faktor / 2 / 1.02 ^ 3, CDbl(f.fg(31, 2)), 6)
               End Sub)
    End Sub

    <Fact>
    Public Sub Yearly_cost_rate_counts_pro_rata_for_a_term_under_one_year()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' 180 days to go: half of the first year's +4 %, as the flat rate would give
                   Fill(f, "31.12.2014", "30.06.2015", "31.12.2013", "30.06.2015", "100000")
                   f.Combo2.SelectedIndex = 1
                   f.fgK(1, 3) = 4
                   f.Berechnen.PerformClick()
                   ' 180 of 360 days is 0,5 years, so the factor is 1,04^0,5 ≈ 1,019804.
                   Assert.Equal(1.04 ^ 0.5, CDbl(f.fg(18, 2)), 9)
                   ' The settlement amount grown by that factor is about 101.980,39.
                   Assert.Equal(100000 * 1.04 ^ 0.5, CDbl(f.fg(19, 2)), 6)
               End Sub)
    End Sub

End Class
