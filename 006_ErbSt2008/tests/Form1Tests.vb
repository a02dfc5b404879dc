Imports System.Reflection
Imports ErbSt2008

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The assembly attribute above turns off parallel runs, so these tests drive one shared UI at a
''' time. Most tests build a form, click its buttons, then check the grid fgE, the status text TTs
''' and the messages the Ui helper collected.
''' </summary>
Public Class Form1Tests

    ''' <summary>
    ''' Several tests expect exactly this one notice in the collected messages, so any change to the
    ''' program's wording or to the vbCr line breaks makes them fail.
    ''' </summary>
    Private Const Trial As String = "In der Testversion werden einige Eingabefelder überschrieben:" & vbCr & "Verhältnis zum Schenker = Nichte" & vbCr & "Vorgang = Schenkung"

    Private Shared Function Start() As Form1
        ' Clicking the Neu button first means each test starts from the inputs that button sets.
        Return Ui.Fresh(Of Form1)(Sub(f) f.ToolStripButtonNeu.PerformClick())
    End Function

    ' A gift of 100.000 € in securities, dated under the new law (2012) and under the old law (2008).
    Private Shared Function Computed() As Form1
        Dim f = Start()
        f.Erbdatum.Value = #6/15/2012#
        f.SV1.Value = 100000
        ' The export tests use this computed form, so the result rows already hold a full new-law
        ' result before anything is printed or exported.
        f.Berechnen.PerformClick()
        Return f
    End Function

    <Fact>
    Public Sub Tax_under_new_and_old_law_in_trial_is_a_niece_gift()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.c1b.SelectedIndex = 0   ' Ehegatte, Erbschaft: the trial overrides both
                   f.Erbdatum.Value = #6/15/2012#
                   f.SV1.Value = 100000
                   f.Berechnen.PerformClick()
                   ' Exactly one message is expected: the trial notice. Any extra dialog, such as
                   ' an error, would make the arrays differ.
                   Assert.Equal({Trial}, Ui.Messages.ToArray())
                   Assert.Equal("Nichte/Neffe", f.c1b.Text)
                   Assert.Equal("Schenkung", f.c5b.Text)
                   Assert.Equal("Schenkungssteuer", f.Label46.Text)
                   ' § 16 (1) Nr. 5 n.F.: 20.000 €; 80.000 € in class II (2010 table) is 20 %, but
                   ' § 19 (3): 75.000 × 15 % + half of 5.000 = 13.750 €
                   Assert.Equal(20000D, CDec(f.fgE(37, 2)))
                   ' Row 41 receives BGL from Steuerdarstellung2008. Here it is the 100000 gift
                   ' minus the 20000 allowance of row 37, so 80000.
                   Assert.Equal(80000D, CDec(f.fgE(41, 2)))
                   Assert.Equal(2D, CDec(f.fgE(42, 2)))
                   ' Row 43 is the text that Steuerdarstellung2008 builds from CStr(Steuersatz)
                   ' and " %", so it is compared as a string, not as a number.
                   Assert.Equal("20 %", f.fgE(43, 2))
                   ' Row 46 is row 44 minus row 45, so it holds the tax after the relief, not the
                   ' plain 20 % of 80000.
                   Assert.Equal(13750D, CDec(f.fgE(46, 2)))
                   ' The expected text uses a dot for thousands and a comma for decimals, so this
                   ' check depends on the number format the program applies.
                   Assert.Equal("13.750,00 €", f.NR.Text)
                   Assert.True(f.NR.Visible)
                   ' The Catch blocks of the calculation methods write fehlertext into TTs, so an
                   ' empty TTs shows that none of them was reached.
                   Assert.Equal("", f.TTs.Text)

                   Ui.Reset()
                   f.Erbdatum.Value = #6/15/2008#
                   ' Old-law inputs live in separate fields such as SV1a, which
                   ' SteuerpflichtigerErwerb2007 reads. Its results always land in column 5.
                   f.SV1a.Value = 100000
                   f.Berechnen.PerformClick()
                   Assert.Equal({Trial}, Ui.Messages.ToArray())
                   ' § 16 (1) Nr. 5 a.F.: 10.300 €; 89.700 € in class II is 17 % = 15.249 €
                   Assert.Equal(10300D, CDec(f.fgE(37, 5)))
                   ' 100000 minus the old 10300 allowance gives 89700. At 17 % that is 15249, the
                   ' amount in NR below.
                   Assert.Equal(89700D, CDec(f.fgE(41, 5)))
                   Assert.Equal("17 %", f.fgE(43, 5))
                   Assert.Equal("15.249,00 €", f.NR.Text)
                   ' Column 4 holds the row captions, and it changes with the law that applies, so
                   ' the old-law caption is checked here.
                   Assert.Equal("Steuerpflichtiger Erwerb (abgerundet)", f.fgE(41, 4))
               End Sub)
    End Sub

    <Fact>
    Public Sub Date_typed_into_the_emptied_date_box_sets_the_law()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.Erbdatum.Value = #6/15/2008#
                   f.Erbdatum.Focus()
                   f.Erbdatum.SelectAll()
                   ' Backspace on the fully selected box empties it, so the typed date is the only
                   ' value the box can take.
                   Ui.Press(f.Erbdatum, Keys.Back)
                   Ui.Type(f.Erbdatum, "15.03.2010")
                   ' Tab moves the focus out of the date box, so the typed date is taken before
                   ' the calculation runs.
                   Ui.Press(f.Erbdatum, Keys.Tab)
                   f.SV1.Value = 100000
                   f.Berechnen.PerformClick()
                   ' Row 37 of column 2 holds the new 20000 allowance, which shows that the typed
                   ' 2010 date chose the new law.
                   Assert.Equal({Trial}, Ui.Messages.ToArray())
                   ' new law: § 16 (1) Nr. 5 n.F. 20.000 €
                   Assert.Equal(20000D, CDec(f.fgE(37, 2)))
               End Sub)
    End Sub

    <Fact>
    Public Sub Wrong_share_or_tab_stops_with_the_programs_hint()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' A share of 0 would make EF zero in the calculation. The program rejects it
                   ' with a hint in TTs, shows no dialog and keeps NR hidden.
                   f.Proz.Value = 0
                   f.Berechnen.PerformClick()
                   Assert.Equal("Die Erbquote muss größer 0% und nicht größer 100% sein.", f.TTs.Text)
                   Assert.Empty(Ui.Messages)
                   Assert.False(f.NR.Visible)

                   f.Erbdatum.Value = #6/15/2008#
                   ' With an old-law date, choosing tab 1 brings up a single hint and moves the
                   ' selection on to tab 2.
                   f.TabC1.SelectedIndex = 1
                   Assert.StartsWith("Hinweis: Bei dem Erbfall/Schenkungsdatum müssen Sie die Eingaben im Register ´Vermögen (Alte Rechtslage)´", Ui.Messages.Single())
                   Assert.Equal(2, f.TabC1.SelectedIndex)
               End Sub)
    End Sub

    <Fact>
    Public Sub Save_and_open_a_case_file()
        Ui.Run(Sub()
                   Dim f = Start()
                   Dim file = Ui.TestFile("erbst2008_fall.ESS")
                   f.c1b.SelectedIndex = 12
                   f.Proz.Value = 50
                   f.Erbdatum.Value = #3/1/2011#
                   f.SV1.Value = 123456
                   ' rb5 chooses the Haus- u. Grundvermögen branch, so the radio buttons are part
                   ' of what the file must restore.
                   f.rb5.Checked = True
                   ' The file name is queued before the click, because the save dialog takes its
                   ' answer from this queue.
                   Ui.Files.Enqueue(file)
                   f.ToolStripButtonSpeichern.PerformClick()
                   Assert.True(IO.File.Exists(file))

                   f.ToolStripButtonNeu.PerformClick()
                   ' Neu sets SV1 back to 0, so the values checked after opening can only come
                   ' from the file.
                   Assert.Equal(0D, CDec(f.SV1.Value))
                   Ui.Files.Enqueue(file)
                   f.ÖffnenToolStripMenuItem.PerformClick()
                   Assert.Equal(12, f.c1b.SelectedIndex)
                   Assert.Equal(50D, CDec(f.Proz.Value))
                   Assert.Equal(123456D, CDec(f.SV1.Value))
                   Assert.Equal(#3/1/2011#, CDate(f.Erbdatum.Value))
                   Assert.True(f.rb5.Checked)
                   ' After opening, the status text shows the file path and the window title ends
                   ' with it.
                   Assert.Equal(file, f.TTs.Text)
                   Assert.EndsWith(file, f.Text)
                   IO.File.Delete(file)
               End Sub)
    End Sub

    <Fact>
    Public Sub Closing_with_Yes_saves_an_opened_case_and_closes_after_a_cancelled_Save_As()
        Ui.Run(Sub()
                   Dim f = Start()
                   Dim file = Ui.TestFile("erbst2008_schliessen.ESS")
                   Ui.Files.Enqueue(file)
                   f.SpeichernUnterToolStripMenuItem1.PerformClick()
                   ' Queuing Nothing stands for a cancelled Save As dialog. The case file saved by
                   ' the first Save As is then opened again.
                   Ui.Files.Enqueue(Nothing)
                   f.SpeichernUnterToolStripMenuItem1.PerformClick()
                   Ui.Files.Enqueue(file)
                   f.ÖffnenToolStripMenuItem.PerformClick()
                   ' Typing into Versorgungsbezug and tabbing away changes the opened case, so
                   ' closing asks whether to save. The queued Yes answers that question.
                   Ui.Type(f.Versorgungsbezug, "5")
                   Ui.Press(f.Versorgungsbezug, Keys.Tab)
                   Ui.Answers.Enqueue(DialogResult.Yes)
                   f.Close()
                   Assert.Single(Ui.Messages)
                   Assert.True(f.IsDisposed)
                   IO.File.Delete(file)
               End Sub)
    End Sub

    <Fact>
    Public Sub Print_shows_the_preview_of_the_result()
        Ui.Run(Sub()
                   Dim f = Computed()
                   Ui.Reset()
                   f.p.PerformClick()
                   Assert.Equal({"Erbschaftsteuer-Rechner - dalbera.com"}, Ui.Dialogs.ToArray())
                   ' The print button leads to the preview dialog with the title checked above,
                   ' and the preview needs at least one page.
                   Assert.True(Ui.PreviewPages(0) >= 1)
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Pdf_export_writes_a_pdf()
        Ui.Run(Sub()
                   Dim f = Computed()
                   ' DataPath gives the file the export writes to, so the file read below is the
                   ' one Export produced.
                   Dim file = Ui.Deleted(DataPath(".pdf"))
                   Ui.Reset()
                   f.Export.PerformClick()
                   ' Mono hands no document to the desktop's opener (README): the export's own message
                   Assert.Equal({"Es ist bereits eine Datei mit gleichem Namen geöffnet !"}, Ui.Messages.ToArray())
                   ' A PDF file starts with the bytes %PDF, and that is all that is checked of its
                   ' content.
                   Assert.StartsWith("%PDF", IO.File.ReadAllText(file).Substring(0, 4))
               End Sub)
    End Sub

    <Fact>
    Public Sub Pdf_of_a_grid_cut_at_a_marked_column_shows_each_column_block_once()
        Ui.Run(Sub()
                   Dim f = Computed()
                   Dim file = Ui.Deleted(DataPath(".pdf"))
                   ' A "*" in a column's UserData marks where FlexPdfCreator cuts the grid into
                   ' column blocks.
                   f.fgE.Cols(1).UserData = "*"
                   Call New FlexPdfCreator(f.fgE, "", "", False).Save(0)
                   ' breite returns a column's displayed width. The expected image widths are the
                   ' sums of the widths in each block.
                   Dim breite = Function(c As Integer) f.fgE.Cols(c).WidthDisplay
                   ' the grid has no fixed column: the first block is columns 0 and 1, the second columns 2 to the last
                   ' (rows marked by an earlier export cut each block into pages of the same width)
                   Assert.Equal({breite(0) + breite(1), Enumerable.Range(2, f.fgE.Cols.Count - 2).Sum(breite)}, Ui.PdfImageWidths(file).Distinct().ToArray())
               End Sub)
    End Sub

    <Fact>
    Public Sub Excel_export_writes_the_result_rows()
        Ui.Run(Sub()
                   Dim f = Computed()
                   Dim file = Ui.Deleted(DataPath(".xls"))
                   Ui.Reset()
                   f.ToolStripExcel.PerformClick()
                   ' The export reports an access error, yet the workbook is still read back. Its
                   ' row 46 must match the 13750 of the grid.
                   Assert.Equal({"Fehler: Access denied"}, Ui.Messages.ToArray())
                   Dim back = Ui.ReadExcel(file)
                   Assert.Equal("zu zahlende Steuer", back(46, 1))
                   Assert.Equal(13750.0, CDbl(back(46, 2)))
               End Sub)
    End Sub

    <Fact>
    Public Sub Tax_table_of_section_19_old_and_new_with_hardship_rule()
        ' Each call writes the tax into st and the rate into satz, and the assertions after it
        ' read those values.
        Dim st As Double, satz As Double
        ' § 19 (1) a.F.: class I up to 52.000 € 7 %
        Erbschaft.Erbschaftsteuer2007(52000, 1, st, satz) : Assert.Equal(3640.0, st, 2)
        ' 53.000 € is 11 % = 5.830 €, § 19 (3): 3.640 + 50 % of 1.000 = 4.140 €
        Erbschaft.Erbschaftsteuer2007(53000, 1, st, satz) : Assert.Equal(11.0, satz) : Assert.Equal(4140.0, st, 2)
        ' class III 520.000 € is 35 % = 182.000 €; over 30 %: 512.000 × 29 % + 75 % of 8.000 = 154.480 €
        Erbschaft.Erbschaftsteuer2007(520000, 3, st, satz) : Assert.Equal(154480.0, st, 2)
        ' class II above 25.565.000 €: 40 %
        Erbschaft.Erbschaftsteuer2007(30000000, 2, st, satz) : Assert.Equal(40.0, satz) : Assert.Equal(12000000.0, st, 2)

        ' § 19 (1) n.F. 2009: class II 30 % up to 6.000.000 €, 50 % above;
        ' 6.010.000 €: 6.000.000 × 30 % + 75 % of 10.000 = 1.807.500 €
        Erbschaft.Erbschaftsteuer2008(#6/1/2009#, 6010000, 2, st, satz) : Assert.Equal(50.0, satz) : Assert.Equal(1807500.0, st, 2)
        ' from 2010: class II 15/20/25/30/35/40/43 %
        Erbschaft.Erbschaftsteuer2008(#6/1/2010#, 600000, 2, st, satz) : Assert.Equal(25.0, satz) : Assert.Equal(150000.0, st, 2)
        ' Only the top rate is checked here, with no amount.
        Erbschaft.Erbschaftsteuer2008(#6/1/2010#, 30000000, 2, st, satz) : Assert.Equal(43.0, satz)
        ' class I 300.000 € on the limit: 11 %; class III 1.000.000 €: 30 %
        Erbschaft.Erbschaftsteuer2008(#6/1/2010#, 300000, 1, st, satz) : Assert.Equal(33000.0, st, 2)
        ' 1000000 at 30 % gives 300000, with no hardship reduction at this limit.
        Erbschaft.Erbschaftsteuer2008(#6/1/2010#, 1000000, 3, st, satz) : Assert.Equal(300000.0, st, 2)
    End Sub

    <Fact>
    Public Sub Allowances_per_class_under_old_and_new_law()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' rows: Verhältnis → (class, § 16 allowance, § 17 allowance), inheritance
                   Dim neu = Table(f, "DatenSteuerklassen2008", relation:=1, kind:=0, age:=2)
                   ' Row returns columns 1 to 3 of StKl: tax class, § 16 allowance, § 17
                   ' allowance.
                   Assert.Equal({1.0, 500000, 256000}, Row(neu, 0))      ' Ehegatte
                   Assert.Equal({1.0, 400000, 30700}, Row(neu, 1))       ' Kind 10–15 Jahre
                   Assert.Equal({1.0, 200000, 0}, Row(neu, 2))           ' Enkel
                   Assert.Equal({1.0, 100000, 0}, Row(neu, 5))           ' Eltern (Erbschaft)
                   Assert.Equal({2.0, 20000, 0}, Row(neu, 7))            ' Nichte/Neffe
                   Assert.Equal({3.0, 20000, 0}, Row(neu, 17))           ' sonstige Personen
                   Assert.Equal({3.0, 500000, 256000}, Row(neu, 15))     ' Lebenspartner
                   Dim alt = Table(f, "DatenSteuerklassen2007", relation:=1, kind:=0, age:=0)
                   Assert.Equal({1.0, 307000, 256000}, Row(alt, 0))
                   Assert.Equal({1.0, 205000, 52000}, Row(alt, 1))       ' Kind bis 5 Jahre
                   Assert.Equal({1.0, 51200, 0}, Row(alt, 2))
                   Assert.Equal({2.0, 10300, 0}, Row(alt, 7))
                   Assert.Equal({3.0, 5200, 0}, Row(alt, 15))
                   ' gifts: no § 17 allowance; parents fall into class II
                   Dim gift = Table(f, "DatenSteuerklassen2008", relation:=0, kind:=1, age:=0)
                   Assert.Equal({1.0, 500000, 0}, Row(gift, 0))
                   Assert.Equal({2.0, 20000, 0}, Row(gift, 5))
               End Sub)
    End Sub

    Private Shared Function Table(f As Form1, name As String, relation As Integer, kind As Integer, age As Integer) As Double(,)
        ' Relation, case type and age are set in c1b, c5b and c2b before the private method runs,
        ' because it takes them from these combo boxes.
        f.c1b.SelectedIndex = relation : f.c5b.SelectedIndex = kind : f.c2b.SelectedIndex = age
        GetType(Form1).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, Nothing)
        ' The table is copied with Clone, so a later Table call on the same form does not change
        ' the arrays the test has already taken.
        Return CType(CType(GetType(Form1).GetField("StKl", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), Double(,)).Clone(), Double(,))
    End Function

    Private Shared Function Row(t As Double(,), i As Integer) As Double()
        ' Column 0 of StKl is skipped, and only class and the two allowances are compared.
        Return {t(i, 1), t(i, 2), t(i, 3)}
    End Function

    Private Shared Function DataPath(ext As String) As String
        ' The PDF and Excel tests share this folder and base name and differ only in the
        ' extension.
        Return Ui.AppData("Erbschaftsteuer_Rechner", "Erbschaftsteuerrechner" & ext)
    End Function
End Class
