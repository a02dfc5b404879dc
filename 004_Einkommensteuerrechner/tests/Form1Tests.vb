Imports Einkommensteuerrechner

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test works Form1 through its menu items and buttons, so the form's own handlers run as they
''' would for a user. Datei gives the same file name on every run, so tests that export the same
''' format write to one file, and the assembly attribute makes the tests run one after another.
''' </summary>
Public Class Form1Tests

    ''' <summary>
    ''' The program reset through New. Its first run copies the icon from its own folder, which under
    ''' the test host is the host's, so it is placed where that copy would put it.
    ''' </summary>
    Private Shared Function Start() As Form1
        ' Form1_Load loads the window icon from the copy in appdatapath. If that file is missing,
        ' New Icon throws, and the title, tooltips and neu() are skipped.
        Ui.Seed(appdatapath, False, "Prideno2.ico")
        ' The Neu click runs neu(). It clears Dateiname and datenänderung, sets combo1 to index 18
        ' and the other combos to 0, and zeroes every number field, so each test starts from the
        ' same inputs.
        Return Ui.Fresh(Of Form1)(Sub(f) f.NeuToolStripMenuItem.PerformClick())
    End Function

    Private Shared Sub Eingabe(f As Form1, jahr As String, zve As String)
        ' The year is picked by its item text, not by a fixed index. If the text is not in the
        ' list, IndexOf returns -1 and the selection is cleared.
        f.combo1.SelectedIndex = f.combo1.Items.IndexOf(jahr)
        f.zve.Text = zve
    End Sub

    ''' <summary>The value beside the last row captioned so (results come after the input echo).</summary>
    Private Shared Function Ergebnis(f As Form1, caption As String) As String
        ' Caption is in column 1 and value in column 2. If no row has that caption, the function
        ' returns Nothing and the assertion that uses it fails.
        For r = f.fg.Rows.Count - 1 To 0 Step -1
            If CStr(f.fg(r, 1)) = caption Then Return CStr(f.fg(r, 2))
        Next
        Return Nothing
    End Function

    Private Shared Function Datei(ext As String) As String
        Return Ui.AppData("Einkommensteuer_Rechner", "ExcelExport" & ext)
    End Function

    <Fact>
    Public Sub Income_tax_surcharge_and_church_tax_of_a_year_in_the_result_grid()
        Ui.Run(Sub()
                   Dim f = Start()
                   Eingabe(f, "2016", "50000")
                   f.combo5.SelectedIndex = 2
                   f.Berechnen.PerformClick()
                   ' 2016: (225,40·z + 2.397)·z + 952,48 with z = (50.000 − 13.669)/10.000 → 12.636 €;
                   ' SolZ 5,5 % = 694,98 €; church tax 9 % = 1.137,24 €
                   Assert.True(f.fg.Visible)
                   ' the start ran through (the title is set after the icon is loaded)
                   Assert.Equal("Einkommensteuerrechner - Version 2016.1 - syvibex-soft.de", f.Text)
                   Assert.Equal("12.636,00 €", Ergebnis(f, "Einkommensteuer"))
                   Assert.Equal("694,98 €", Ergebnis(f, "Solidaritätszuschlag"))
                   Assert.Equal("1.137,24 €", Ergebnis(f, "Kirchensteuer"))
                   ' 12.636,00 + 694,98 + 1.137,24 = 14.468,22.
                   Assert.Equal("14.468,22 €", Ergebnis(f, "Summe Steuern"))
                   ' Average rate 12.636 / 50.000 = 0,25272.
                   Assert.Equal(0.25272, CDbl(Ergebnis(f, "Durchschnitts-Einkommenssteuersatz")))
                   ' 100 € more at the 2016 marginal rate: (225,40·2·3,6331 + 2.397)/100 = 40,35 %
                   Assert.Equal("40,00 €", Ergebnis(f, "Einkommensteuer für die nächsten 100 €"))
                   ' Empty because neu() cleared TTs and nothing has written fehlertext there
                   ' since.
                   Assert.Equal("", f.TTs.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Save_and_open_an_ESR_file_gives_back_the_inputs()
        Ui.Run(Sub()
                   Dim f = Start()
                   Dim file = Ui.TestFile("est_test.ESR")
                   Eingabe(f, "2005", "60000")
                   f.Combo2.SelectedIndex = 1
                   f.combo3.SelectedIndex = 2
                   f.combo5.SelectedIndex = 1
                   f.Gewko.Text = "30000"
                   Ui.Files.Enqueue(file)
                   ' speichernunter() first copies the inputs into EG with Eingabedaten, then
                   ' writes the binary file. On success it sets Dateiname and clears datenänderung
                   ' and abbruch.
                   f.SpeichernUnterToolStripMenuItem1.PerformClick()
                   Assert.True(IO.File.Exists(file))
                   f.NeuToolStripMenuItem.PerformClick()
                   ' neu() sets index 18, which here is the item "2016", so the saved year 2005 is
                   ' gone before the file is opened.
                   Assert.Equal("2016", f.combo1.Text)
                   Ui.Files.Enqueue(file)
                   ' öffnen() reads rows 1 to 14 of column 2 back. Combos are converted through
                   ' Byte, and a number field changes only when its cell is not empty.
                   f.ÖffnenToolStripMenuItem.PerformClick()
                   Assert.Equal("2005", f.combo1.Text)
                   Assert.Equal(1, f.Combo2.SelectedIndex)
                   Assert.Equal(2, f.combo3.SelectedIndex)
                   Assert.Equal(1, f.combo5.SelectedIndex)
                   Assert.Equal(60000.0, CDbl(f.zve.Value))
                   ' Gewko comes back as 30000 because its cell was not empty. An empty cell would
                   ' have kept the 0 that neu() set.
                   Assert.Equal(30000.0, CDbl(f.Gewko.Value))
                   ' öffnen's Catch writes fehlertext here, so an empty text shows that every
                   ' conversion succeeded.
                   Assert.Equal("", f.TTs.Text)
                   IO.File.Delete(file)
               End Sub)
    End Sub

    <Fact>
    Public Sub Closing_asks_again_after_the_save_dialog_was_cancelled()
        Ui.Run(Sub()
                   Dim f = Start()
                   Ui.Type(f.zve, "1")
                   f.combo1.Focus()
                   Ui.Pump()
                   Ui.Answers.Enqueue(DialogResult.Yes)
                   Ui.Files.Enqueue(Nothing)
                   ' Dateiname is empty after neu(), so Yes leads through speichern() to
                   ' speichernunter(). The dialog does not return OK, so abbruch is set, e.Cancel
                   ' stops the close, and datenänderung stays True.
                   f.Close()
                   Ui.Answers.Enqueue(DialogResult.Cancel)
                   ' Because the flag was kept, this close prompts again, and Cancel stops it once
                   ' more.
                   f.Close()
                   ' One prompt for each Close call.
                   Assert.Equal(2, Ui.Messages.Count)
                   Assert.True(f.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub A_second_calculation_with_fewer_inputs_shows_its_tax()
        Ui.Run(Sub()
                   Dim f = Start()
                   Eingabe(f, "2016", "50000")
                   f.Berechnen.PerformClick()
                   Eingabe(f, "1998", "50000")
                   f.Berechnen.PerformClick()
                   ' Last takes the final Einkommensteuer row, so the row for the 1998 result is
                   ' checked, not an echoed input.
                   Dim r = Enumerable.Range(0, f.fg.Rows.Count).Last(Function(i) CStr(f.fg(i, 1)) = "Einkommensteuer")
                   ' A row of height 0 would be hidden. The print test checks the same way for the
                   ' input rows.
                   Assert.NotEqual(0, f.fg.Rows(r).Height)
               End Sub)
    End Sub

    <Fact>
    Public Sub Print_prints_the_inputs_and_the_tax_on_the_printer_of_the_print_dialog()
        ' Taken before the run, so only output printed during this test is read back.
        Dim since = Date.Now
        Ui.Run(Sub()
                   Dim f = Start()
                   Eingabe(f, "2016", "50000")
                   f.Berechnen.PerformClick()
                   Ui.PrintAnswer = DialogResult.OK
                   f.p.PerformClick()
                   Assert.Single(Ui.Dialogs)
                   Assert.Empty(Ui.Messages)
                   ' the input rows are hidden again after printing
                   Assert.Equal(0, f.fg.Rows(2).Height)
               End Sub)
        Dim text = Ui.Printed(since, "Einkommensteuerrechner")
        Assert.Contains("zu versteuerndes Einkommen", text)
        Assert.Contains("12.636,00 €", text)
    End Sub

    <Fact>
    Public Sub Pdf_export_writes_a_pdf()
        Ui.Run(Sub()
                   Dim f = Start()
                   Dim file = Ui.Deleted(Datei(".pdf"))
                   Eingabe(f, "2016", "50000")
                   f.Berechnen.PerformClick()
                   f.Export.PerformClick()
                   ' Mono hands no document to the desktop's opener (README): the export's own message
                   Assert.Equal({"Es ist bereits eine Datei mit gleichem Namen geöffnet !"}, Ui.Messages.ToArray())
                   ' Every PDF file begins with the bytes "%PDF".
                   Assert.StartsWith("%PDF", IO.File.ReadAllText(file).Substring(0, 4))
               End Sub)
    End Sub

    <Fact>
    Public Sub Pdf_of_a_grid_cut_at_a_marked_column_shows_each_column_block_once()
        Ui.Run(Sub()
                   Dim f = Start()
                   Dim file = Ui.Deleted(Datei(".pdf"))
                   Eingabe(f, "2016", "50000")
                   f.Berechnen.PerformClick()
                   ' the caption column (220 px) closes the first block, the value column (120 px) is the second
                   f.fg.Cols(1).UserData = "*"
                   Call New FlexPdfCreator(f.fg, "", "", False).Save(0)
                   ' Sorting makes the check independent of the order in which the blocks are
                   ' written.
                   Assert.Equal({120, 220}, Ui.PdfImageWidths(file).OrderBy(Function(b) b).ToArray())
               End Sub)
    End Sub

    <Fact>
    Public Sub Excel_export_writes_inputs_and_results()
        Ui.Run(Sub()
                   Dim f = Start()
                   Dim file = Ui.Deleted(Datei(".xls"))
                   Eingabe(f, "2016", "50000")
                   f.Berechnen.PerformClick()
                   f.ToolStripExcel.PerformClick()
                   Assert.Equal({"Fehler: Access denied"}, Ui.Messages.ToArray())
                   Assert.Equal(1, f.fg.Rows.Fixed)
                   Dim back = Ui.ReadExcel(file)
                   Dim texte = Enumerable.Range(0, back.Rows.Count).Select(Function(r) CStr(back(r, 0))).ToList()
                   Assert.Contains("zu versteuerndes Einkommen", texte)
                   ' LastIndexOf picks the results row rather than the input echo, as Ergebnis
                   ' does.
                   Assert.Equal("12.636,00 €", CStr(back(texte.LastIndexOf("Einkommensteuer"), 1)))
               End Sub)
    End Sub

    <Fact>
    Public Sub Church_tax_uses_the_child_allowances_and_its_cap()
        Ui.Run(Sub()
                   Dim f = Start()
                   Eingabe(f, "2016", "100000")
                   f.combo3.SelectedIndex = 2  ' 1,0 child allowance: 1,0 · 2.304 € · 2 = 4.608 €
                   f.combo5.SelectedIndex = 1
                   f.Berechnen.PerformClick()
                   ' ESt on 100.000: 0,42·x − 8.394,14 = 33.605; SolZ and church tax on 95.392: 31.670
                   Assert.Equal("33.605,00 €", Ergebnis(f, "Einkommensteuer"))
                   ' 5,5 % of 31.670 = 1.741,85.
                   Assert.Equal("1.741,85 €", Ergebnis(f, "Solidaritätszuschlag"))
                   ' combo5 index 1 gives 8 %: 8 % of 31.670 = 2.533,60.
                   Assert.Equal("2.533,60 €", Ergebnis(f, "Kirchensteuer"))
                   ' cap of 2 % of the zvE
                   f.combo6.SelectedIndex = 4
                   f.Berechnen.PerformClick()
                   ' 2 % of 100.000 = 2.000,00 is below the uncapped 2.533,60, so the cap decides.
                   Assert.Equal("2.000,00 €", Ergebnis(f, "Kirchensteuer"))
               End Sub)
    End Sub

    <Fact>
    Public Sub Years_before_2002_compute_in_DM()
        Ui.Run(Sub()
                   Dim f = Start()
                   Eingabe(f, "1998", "50000")
                   ' Index 0 of ComboW gives results in DM for 1998.
                   f.ComboW.SelectedIndex = 0
                   f.Berechnen.PerformClick()
                   ' 1998: zvE down to 49.950 (steps of 54 DM), (91,19·y + 2.590)·y, y = 3,7638 → 11.040 DM
                   Assert.Equal("11.040,00 DM", Ergebnis(f, "Einkommensteuer"))
                   ' 5,5 % of 11.040 = 607,20.
                   Assert.Equal("607,20 DM", Ergebnis(f, "Solidaritätszuschlag"))
                   ' one child allowance 1998 is 6.912 DM: SolZ and church tax on 43.088 DM → 8.818 DM
                   f.combo3.SelectedIndex = 2
                   f.combo5.SelectedIndex = 2
                   f.Berechnen.PerformClick()
                   ' 5,5 % of 8.818 = 484,99.
                   Assert.Equal("484,99 DM", Ergebnis(f, "Solidaritätszuschlag"))
                   ' combo5 index 2 gives 9 %: 9 % of 8.818 = 793,62.
                   Assert.Equal("793,62 DM", Ergebnis(f, "Kirchensteuer"))
                   Eingabe(f, "2002", "50000")
                   ' Picking 2002 is enough, with no calculation, for ComboW to move to index 1
                   ' and be disabled.
                   Assert.Equal(1, f.ComboW.SelectedIndex)
                   Assert.False(f.ComboW.Enabled)
               End Sub)
    End Sub

End Class
