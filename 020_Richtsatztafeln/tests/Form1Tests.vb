Imports System.IO
Imports C1.Win.C1FlexGrid
Imports Richtsatztafeln

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The tests share fixed paths, the AppData folder filled by Start and temp folders such as
''' rst_test, so the assembly attribute runs them one after another; in parallel, one test's
''' Neuer_Ordner could delete another test's files.
''' </summary>
Public Class Form1Tests

    ''' <summary>
    ''' Evaluated once for the class; Start seeds the table and icons into this folder, and the
    ''' export test looks for Richtsatzrechner.xls and .pdf in the same place.
    ''' </summary>
    Private Shared ReadOnly AppData As String = Ui.AppData("Richtsatzrechner_ALLEVIO")
    ''' <summary>
    ''' The exact text of the yellow-cell rule; the key-press test compares whole message lists
    ''' against it, so any change to the wording must be made here too.
    ''' </summary>
    Private Const OnlyYellow As String = "Eine Eingabe ist nur in den gelben Feldern möglich !"

    ''' <summary>
    ''' The program's Form1 after New. Its load copies the table and icons from its own folder,
    ''' which under the test host is the host's, so they are placed where that copy puts them.
    ''' </summary>
    Private Shared Function Start() As Form1
        Ui.Seed(AppData, True, "RT2014.xls", "Prideno2.ico", "ALLEVIO.ico")
        ' The lambda presses Neu on the new form, so each test begins from an empty case, with no
        ' client name and no summary amounts, as the checks after Neu in the save test show.
        Dim f = Ui.Fresh(Of Form1)(Sub(x) x.ToolStripButtonNeu.PerformClick())
        Ui.Reset()
        Return f
    End Function

    ''' <summary>An empty folder of that name in the temp folder: a case is saved there with its companion files.</summary>
    Private Shared Function Neuer_Ordner(name As String) As String
        ' The names under the temp folder are fixed, so a rerun finds the same folder again.
        Dim dir = Path.Combine(Path.GetTempPath(), name)
        ' The folder is deleted recursively first so that companion files from an earlier run
        ' cannot make the File.Exists checks pass or let an Open find files this run never wrote.
        If Directory.Exists(dir) Then Directory.Delete(dir, True)
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    ''' <summary>Answers the next headline dialog with the given text.</summary>
    Private Shared Sub Headline(text As String)
        ' This must be called before the click that shows the headline dialog; every print and
        ' export test here calls it first.
        Ui.WhenShown(Of ÜbSchrift)(Sub(d)
                                       d.Plus_Headline.Text = text
                                       d.OK_Button.PerformClick()
                                   End Sub)
    End Sub

    ''' <summary>Types the amounts into the yellow cells of the summary and leaves the cell.</summary>
    Private Shared Sub Summary(f As Form1, umsatz As Double, waren As Double, löhne As Double, allg As Double, besondere As Double)
        ' Rows 4, 5, 7, 9 and 11 of column 4 are the inputs Umsatz, Waren, Löhne, allgemeine and
        ' besondere Kosten; the rows between them, 6, 8, 10 and 12, hold the results that the
        ' tests read.
        f.fg6(4, 4) = umsatz
        f.fg6(5, 4) = waren
        f.fg6(7, 4) = löhne
        f.fg6(9, 4) = allg
        f.fg6(11, 4) = besondere
        ' Writing through the indexer does not go through the grid's editor, so the selection is
        ' moved from one yellow cell to the next; the calculated cells read afterwards depend on
        ' that move.
        f.fg6.Select(4, 4)
        f.fg6.Select(5, 4)
    End Sub

    <Fact>
    Public Sub Benchmark_comparison_gives_the_rates_and_deviations_of_the_band()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.Combo1.SelectedIndex = 0
                   f.Combo2.SelectedIndex = 2
                   f.Mandant.Text = "Muster"
                   Summary(f, 300000, 120000, 60000, 45000, 30000)
                   ' band up to 500.000 €: Rohgewinn I 67/80/74, II 46/64/55, Halbrein 22/41/31, Rein 8/25/16
                   Assert.Equal({67.0, 80.0, 74.0}, {CDbl(f.fg6(6, 6)), CDbl(f.fg6(6, 7)), CDbl(f.fg6(6, 8))})
                   ' Row 12 is Reingewinn, and the asserted 16 is the last of the Rein rates
                   ' 8/25/16, so column 8 carries the third rate of each trio and is the rate that
                   ' columns 9 and 10 measure from.
                   Assert.Equal(16.0, CDbl(f.fg6(12, 8)))
                   ' own rate 180.000/300.000 = 60 %: 60 - 74 = -14; 180.000 - 74 % of 300.000 = -42.000
                   Assert.Equal(60.0, CDbl(f.fg6(6, 5)), 6)
                   ' Column 9 is the own rate minus column 8 in percentage points; column 10 is
                   ' the difference in euros, the profit minus that rate applied to Umsatz.
                   Assert.Equal(-14.0, CDbl(f.fg6(6, 9)), 6)
                   Assert.Equal(-42000.0, CDbl(f.fg6(6, 10)), 6)
                   ' Reingewinn 45.000 = 15 %: 15 - 16 = -1; 45.000 - 48.000 = -3.000
                   Assert.Equal(-1.0, CDbl(f.fg6(12, 9)), 6)
                   Assert.Equal(-3000.0, CDbl(f.fg6(12, 10)), 6)
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Revenue_set_back_to_zero_gives_zero_shares()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.Combo1.SelectedIndex = 0
                   f.Combo2.SelectedIndex = 2
                   Summary(f, 300000, 120000, 60000, 45000, 30000)
                   Assert.Equal(60.0, CDbl(f.fg6(6, 5)), 6)
                   ' Summary types all five cells again and leaves the cell, so the recalculation
                   ' runs with Umsatz 0.
                   Summary(f, 0, 120000, 60000, 45000, 30000)
                   ' All four shares come out as 0, not as a division error or infinity, so a
                   ' revenue of zero is treated as no share at all.
                   Assert.Equal({0.0, 0.0, 0.0, 0.0}, {CDbl(f.fg6(6, 5)), CDbl(f.fg6(8, 5)), CDbl(f.fg6(10, 5)), CDbl(f.fg6(12, 5))})
                   ' the deviation from the benchmark then starts from 0 %, not from the old 60 %
                   Assert.Equal(-CDbl(f.fg6(6, 8)), CDbl(f.fg6(6, 9)), 6)
               End Sub)
    End Sub

    <Fact>
    Public Sub Benchmark_rules_bands_trades_years_and_the_missing_year()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' trade "Bäckerei" maps to class 3 "Bäckerei, Konditorei"
                   f.Combo3.SelectedIndex = 5
                   ' Choosing a trade moves Combo2, so the class follows the trade without the
                   ' class box being touched.
                   Assert.Equal(2, f.Combo2.SelectedIndex)
                   ' lowest band (up to 200.000 €) and the top band (no limit)
                   Summary(f, 150000, 0, 0, 0, 0)
                   Assert.Equal(75.0, CDbl(f.fg6(6, 8)))
                   Summary(f, 900000, 0, 0, 0, 0)
                   Assert.Equal(73.0, CDbl(f.fg6(6, 8)))
                   ' every year of the table gives rates
                   For y = 0 To f.Combo1.Items.Count - 1
                       f.Combo1.SelectedIndex = y
                       Assert.True(CDbl(f.fg6(8, 8)) > 0, f.Combo1.Text)
                   Next
                   Assert.Empty(Ui.Messages)
                   ' a class without figures for the year: the message, then the first class
                   f.Combo2.SelectedIndex = 1
                   ' Index 8 of Combo1 is the year 2004, as the expected message shows.
                   f.Combo1.SelectedIndex = 8
                   f.Combo2.SelectedIndex = 0
                   ' Exactly one message is expected although both the year and then the class
                   ' changed; after it the class box stands at 0.
                   Assert.Equal({"Für das Jahr 2004 gibt es keine Daten für die ausgewählte Gewerbeklasse !"}, Ui.Messages.ToArray())
                   Assert.Equal(0, f.Combo2.SelectedIndex)
               End Sub)
    End Sub

    <Fact>
    Public Sub Worksheets_carry_their_results_into_the_summary()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' TabC index 2 shows the fg1 worksheet; its rows 4 and 5 are summed, 250.000 +
                   ' 50.000 = 300.000, into the Umsatz row of the summary.
                   f.TabC.SelectedIndex = 2
                   f.fg1(4, 4) = 250000
                   f.fg1(5, 4) = 50000
                   f.Übernehmen1.PerformClick()
                   Assert.Equal(300000.0, CDbl(f.fg6(4, 4)))
                   ' Übernehmen also switches back to tab 0, the summary, so each later step
                   ' selects its own tab again first.
                   Assert.Equal(0, f.TabC.SelectedIndex)
                   f.TabC.SelectedIndex = 3
                   f.fg2(4, 4) = 120000
                   f.Übernehmen2.PerformClick()
                   Assert.Equal(120000.0, CDbl(f.fg6(5, 4)))
                   f.TabC.SelectedIndex = 4
                   f.fg3(3, 3) = 20000
                   f.fg3(4, 3) = 25000
                   ' 20.000 + 25.000 − 5.000 = 40.000 in allgemeine Kosten, so row 17 of fg3 is
                   ' subtracted rather than added.
                   f.fg3(17, 3) = 5000
                   f.Übernehmen3.PerformClick()
                   Assert.Equal(40000.0, CDbl(f.fg6(9, 4)))
                   ' wages: production column 3 (grid col 6) and administration column 5 (col 8)
                   f.TabC.SelectedIndex = 1
                   f.fg5(11, 6) = 60000
                   f.fg5(11, 8) = 18000
                   f.Übernehmen5.PerformClick()
                   ' Only the production wages reach Löhne; the 18.000 administration wages do
                   ' not.
                   Assert.Equal(60000.0, CDbl(f.fg6(7, 4)))
                   f.TabC.SelectedIndex = 5
                   f.fg4(5, 3) = 12000
                   f.übernehmen4.PerformClick()
                   ' The 30.000 expected in besondere Kosten exceeds the 12.000 typed into fg4 by
                   ' exactly the 18.000 administration wages left out of Löhne.
                   Assert.Equal(30000.0, CDbl(f.fg6(11, 4)))
                   ' 300.000 - 120.000 - 60.000 - 40.000 - 30.000
                   Assert.Equal(50000.0, CDbl(f.fg6(12, 4)))
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Cell_rules_only_yellow_cells_and_digits_in_the_head_counts()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' KeyPressEditEventArgs takes a row, a column and a key; row 9, column 4 of fg1
                   ' is not a yellow cell, so the key is swallowed and the message is raised.
                   Dim e As New KeyPressEditEventArgs(9, 4, "5"c)
                   f.fg1_KeyPressEdit(f.fg1, e)
                   Assert.True(e.Handled)
                   Assert.Equal({OnlyYellow}, Ui.Messages.ToArray())
                   Ui.Reset()
                   ' Row 4, the revenue input that the worksheet test also uses, lets the key
                   ' through.
                   e = New KeyPressEditEventArgs(4, 4, "5"c)
                   f.fg1_KeyPressEdit(f.fg1, e)
                   Assert.False(e.Handled)
                   e = New KeyPressEditEventArgs(6, 4, "5"c)
                   ' Row 6 of the summary holds a computed result, so typing there is refused like
                   ' in any other non-input cell.
                   f.fg6_KeyPressEdit(f.fg6, e)
                   Assert.True(e.Handled)
                   ' head counts take digits only, silently
                   e = New KeyPressEditEventArgs(11, 5, "a"c)
                   f.fg5_KeyPressEdit(f.fg5, e)
                   Assert.True(e.Handled)
                   e = New KeyPressEditEventArgs(11, 7, "3"c)
                   f.fg5_KeyPressEdit(f.fg5, e)
                   Assert.False(e.Handled)
                   ' The one expected text comes from the fg6 refusal; the head-count refusal adds
                   ' none.
                   Assert.Equal({OnlyYellow}, Ui.Messages.ToArray())
               End Sub)
    End Sub

    <Fact>
    Public Sub Trade_tax_estimate_before_2008()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' Index 5 of Combo1 is 2007, a year before 2008, which makes the fg7 trade-tax
                   ' grid visible on tab 5.
                   f.Combo1.SelectedIndex = 5
                   Assert.Equal("2007", f.Combo1.Text)
                   f.TabC.SelectedIndex = 5
                   Assert.True(f.fg7.Visible)
                   ' Row 4 takes the Gewinn and row 13 the Hebesatz in percent; the results come
                   ' back in column 5.
                   f.fg7(4, 3) = 100000
                   f.fg7(13, 3) = 400
                   ' Combo4 chooses the legal form: index 1 gives the flat 5 % with no Freibetrag,
                   ' and index 0 gives the stepped rates after 24.500 €.
                   f.Combo4.SelectedIndex = 1
                   ' corporation: 5 % of 100.000
                   Assert.Equal(5000.0, CDbl(f.fg7(12, 5)), 6)
                   f.Combo4.SelectedIndex = 0
                   ' 100.000 - 24.500 = 75.500: 120 + 240 + 360 + 480 + 5 % of 27.500 = 2.575
                   Assert.Equal(75500.0, CDbl(f.fg7(11, 5)), 6)
                   Assert.Equal(2575.0, CDbl(f.fg7(12, 5)), 6)
                   ' Hebesatz 400 % = 10.300, five sixths = 8.583,33 into fg4b row 8
                   Assert.Equal(10300.0, CDbl(f.fg7(13, 5)), 6)
                   ' The Gewerbesteuer of 10.300 is carried into fg4b row 8 as five sixths,
                   ' 8.583,33.
                   Assert.Equal(10300.0 * 5 / 6, CDbl(f.fg4b(8, 3)), 6)
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    ''' <summary>
    ''' Each case calls the module directly, and the Gewerbeertrag is first floored to full 100 €.
    ''' 30.099 becomes 30.000, giving 120 + 240 + 3 % of 6.000 = 540 for Rechtsform 0 and 5 % =
    ''' 1.500 for Rechtsform 1; −5.000 is cut to 0; 100.000 gives 1.200 for the four steps plus 5 %
    ''' of 52.000, which is 3.800.
    ''' </summary>
    <Theory>
    <InlineData(0, 0, 0)>
    <InlineData(-5000, 0, 0)>
    <InlineData(12000, 0, 120)>
    <InlineData(30099, 0, 540)>
    <InlineData(48000, 0, 1200)>
    <InlineData(100000, 0, 3800)>
    <InlineData(30099, 1, 1500)>
    Public Sub Messbetrag_staffel_of_section_11_GewStG_before_2008(ertrag As Double, rechtsform As Integer, expected As Double)
        ' Messbetrag is ByRef As Object, so the result comes back in mb boxed as a Double and is
        ' converted with CDbl for the comparison.
        Dim mb As Object = Nothing
        Gewerbesteuer_light.Gewerbesteuermessbetrag(ertrag, rechtsform, mb)
        Assert.Equal(expected, CDbl(mb), 6)
    End Sub

    <Fact>
    Public Sub Save_as_save_and_open_with_companion_files_and_new()
        Ui.Run(Sub()
                   Dim f = Start()
                   Dim dir = Neuer_Ordner("rst_test")
                   ' Saving Fall.RST writes eight companion files next to it, each named grid plus
                   ' "_" plus the file name without its extension, which the loop below checks one
                   ' by one.
                   Dim file = Path.Combine(dir, "Fall.RST")
                   f.Combo2.SelectedIndex = 2
                   f.Mandant.Text = "Muster GmbH"
                   f.TabC.SelectedIndex = 2
                   f.fg1(4, 4) = 300000
                   f.Übernehmen1.PerformClick()
                   ' The path is queued before the click that asks for a file name.
                   Ui.Files.Enqueue(file)
                   f.SpeichernUnterToolStripMenuItem1.PerformClick()
                   Assert.True(IO.File.Exists(file))
                   For Each g In {"fg1", "fg2", "fg3", "fg4", "fg4b", "fg5", "fg6", "fg7"}
                       Assert.True(IO.File.Exists(Path.Combine(dir, g & "_Fall")), g)
                   Next
                   ' save again under the same name without a dialog
                   f.Mandant.Text = "Muster AG"
                   ' No path is queued here because the toolbar save reuses the name from Save as;
                   ' opening later shows "Muster AG", which proves this second save replaced the
                   ' first.
                   f.ToolStripButtonSpeichern.PerformClick()
                   f.ToolStripButtonNeu.PerformClick()
                   Assert.Equal("", f.Mandant.Text)
                   Assert.Null(f.fg6(4, 4))
                   Ui.Files.Enqueue(file)
                   f.ÖffnenToolStripMenuItem.PerformClick()
                   Assert.Equal("Muster AG", f.Mandant.Text)
                   Assert.Equal(2, f.Combo2.SelectedIndex)
                   Assert.Equal(300000.0, CDbl(f.fg6(4, 4)))
                   Assert.Equal(74.0, CDbl(f.fg6(6, 8)))
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Open_with_a_missing_companion_file_loads_nothing()
        Ui.Run(Sub()
                   Dim f = Start()
                   Dim dir = Neuer_Ordner("rst_missing")
                   Dim file = Path.Combine(dir, "Fall.RST")
                   f.Mandant.Text = "Muster GmbH"
                   f.TabC.SelectedIndex = 2
                   f.fg1(4, 4) = 300000
                   f.Übernehmen1.PerformClick()
                   Ui.Files.Enqueue(file)
                   f.SpeichernUnterToolStripMenuItem1.PerformClick()
                   ' Removing one companion file is enough for Open to load nothing at all: the
                   ' client, the summary and the title stay as after Neu, and the status text
                   ' names the missing file.
                   IO.File.Delete(Path.Combine(dir, "fg7_Fall"))
                   f.ToolStripButtonNeu.PerformClick()
                   Ui.Files.Enqueue(file)
                   f.ÖffnenToolStripMenuItem.PerformClick()
                   Assert.Equal("", f.Mandant.Text)
                   Assert.Null(f.fg6(4, 4))
                   Assert.DoesNotContain("Fall.RST", f.Text)
                   Assert.StartsWith("Zugehörige Datei fehlt: ", f.TTs.Text)
                   Assert.EndsWith("fg7_Fall", f.TTs.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Trade_chosen_after_opening_a_file_without_one_sets_the_class()
        Ui.Run(Sub()
                   Dim f = Start()
                   Dim dir = Neuer_Ordner("rst_trade")
                   Dim file = Path.Combine(dir, "Fall.RST")
                   ' Class 0 is saved first, so the later jump to 2 shows that picking the trade
                   ' still sets the class.
                   f.Combo2.SelectedIndex = 0
                   Ui.Files.Enqueue(file)
                   f.SpeichernUnterToolStripMenuItem1.PerformClick()
                   ' the same case saved with no trade selected
                   Dim eg As New C1FlexGrid()
                   ' The .RST file is itself an Excel grid; cell (4, 2) holds the trade index, and
                   ' −1 is written there to mean no trade.
                   eg.LoadGrid(file, FileFormatEnum.Excel, FileFlags.AsDisplayed)
                   eg(4, 2) = -1
                   eg.SaveGrid(file, FileFormatEnum.Excel, FileFlags.AsDisplayed)
                   Ui.Files.Enqueue(file)
                   f.ÖffnenToolStripMenuItem.PerformClick()
                   Assert.Equal(0, f.Combo2.SelectedIndex)
                   ' trade "Bäckerei" maps to class 3 "Bäckerei, Konditorei"
                   f.Combo3.SelectedIndex = 5
                   Assert.Equal(2, f.Combo2.SelectedIndex)
               End Sub)
    End Sub

    <Fact>
    Public Sub Open_rejects_other_extensions_and_warns_on_an_older_version()
        Ui.Run(Sub()
                   Dim f = Start()
                   Dim dir = Neuer_Ordner("rst_old")
                   Dim file = Path.Combine(dir, "Alt.RST")
                   f.Combo2.SelectedIndex = 2
                   Ui.Files.Enqueue(file)
                   f.SpeichernUnterToolStripMenuItem1.PerformClick()
                   Dim eg As New C1FlexGrid()
                   eg.LoadGrid(file, FileFormatEnum.Excel, FileFlags.AsDisplayed)
                   ' Cell (7, 2) holds the version marker; writing 2013 into a copy makes Open
                   ' treat that copy as older.
                   eg(7, 2) = "2013"
                   ' the same case with the marker of an older version, under another name
                   Dim older = Path.Combine(dir, "Vorjahr.RST")
                   eg.SaveGrid(older, FileFormatEnum.Excel, FileFlags.AsDisplayed)
                   ' Open needs every companion file, so they are copied under the new base name.
                   For Each g In {"fg1", "fg2", "fg3", "fg4", "fg4b", "fg5", "fg6", "fg7"}
                       IO.File.Copy(Path.Combine(dir, g & "_Alt"), Path.Combine(dir, g & "_Vorjahr"))
                   Next
                   Ui.Files.Enqueue(older)
                   f.ÖffnenToolStripMenuItem.PerformClick()
                   Assert.Single(Ui.Messages)
                   Assert.StartsWith("Die Daten wurden mit einer älteren Programmversion gespeichert.", Ui.Messages(0))
                   ' After the warning the class is 0, even though the case was saved with class
                   ' 2.
                   Assert.Equal(0, f.Combo2.SelectedIndex)
                   ' The content is the same but the extension is lowercase, and Open rejects it,
                   ' so the extension check is case-sensitive.
                   IO.File.Copy(file, Path.Combine(dir, "Anders.rst"))
                   Ui.Files.Enqueue(Path.Combine(dir, "Anders.rst"))
                   f.ÖffnenToolStripMenuItem.PerformClick()
                   Assert.Equal("Kein zulässiger Dateityp. Nur Dateien mit der Endung .RST sind zulässig.", f.TTs.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Print_shows_the_preview_of_the_summary()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.TabC.SelectedIndex = 0
                   f.Mandant.Text = "Muster"
                   Headline("Prüfung 2012")
                   f.p.PerformClick()
                   ' the print dialog (answered Cancel here) for a document headed by the headline,
                   ' the tab, the client and the class; its pages render
                   Assert.Single(Ui.Dialogs)
                   Dim doc = f.fg6.PrintParameters.PrintDocument
                   ' The document name joins the headline, the tab name, the client and the class
                   ' with line feeds; the headline is the text passed to Headline.
                   Assert.Equal("Prüfung 2012" & vbLf & "Zusammenstellung" & vbLf & "Muster" & vbLf & f.Combo2.Text, doc.DocumentName)
                   Assert.True(doc.DefaultPageSettings.Landscape)
                   Assert.True(Ui.CountPages(doc) >= 1)
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Print_puts_every_header_line_on_paper()
        ' The time is taken before the run so that only printouts made by this test are searched.
        Dim since = Date.Now
        Dim klasse As String = Nothing
        Ui.Run(Sub()
                   Dim f = Start()
                   f.TabC.SelectedIndex = 0
                   f.Mandant.Text = "Muster GmbH"
                   ' The class text is kept in the outer variable so that it can be checked after
                   ' Run returns.
                   klasse = f.Combo2.Text
                   Headline("Prüfung 2012")
                   Ui.PrintAnswer = DialogResult.OK
                   f.p.PerformClick()
                   Assert.Empty(Ui.Messages)
               End Sub)
        ' the four header lines: headline, tab, client and class
        Dim text = Ui.Printed(since, "Prüfung 2012")
        Assert.Contains("Muster GmbH", text)
        Assert.Contains(klasse, text)
    End Sub

    <Fact>
    Public Sub Excel_and_pdf_exports_write_their_files()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.TabC.SelectedIndex = 0
                   f.Mandant.Text = "Muster"
                   Dim xls = Ui.Deleted(Path.Combine(AppData, "Richtsatzrechner.xls"))
                   Dim pdf = Ui.Deleted(Path.Combine(AppData, "Richtsatzrechner.pdf"))
                   Headline("")
                   f.ToolStripExcel.PerformClick()
                   ' Mono hands no document to the desktop's opener (README): the program's own message
                   Assert.Equal({"Fehler: Access denied"}, Ui.Messages.ToArray())
                   Dim back = Ui.ReadExcel(xls)
                   ' Row 4, column 1 of the exported sheet carries the label of the Umsatz row,
                   ' the same row the summary uses for input.
                   Assert.Equal("Wirtschaftlicher Umsatz", back(4, 1))
                   ' After the export the summary must still have a single fixed row.
                   Assert.Equal(1, f.fg6.Rows.Fixed)
                   Ui.Reset()
                   Headline("")
                   f.Export.PerformClick()
                   ' The PDF is written even though this message appears, as the %PDF header check
                   ' shows.
                   Assert.Equal({"Es ist bereits eine Datei mit gleichem Namen geöffnet !"}, Ui.Messages.ToArray())
                   Assert.StartsWith("%PDF", IO.File.ReadAllText(pdf).Substring(0, 4))
               End Sub)
    End Sub
End Class
