Imports System.IO
Imports Ustberichtigung

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test rebuilds its form through Start, so no case data carries over between tests. The
''' helper Korrektur calls Ust_Korrekturen directly, and those tests read the monthly table fgL
''' without opening the results window. Rows of fgL count months from the first month of use, so
''' with first use in January 2014, row 13 is January 2015 and row 25 is January 2016.
''' </summary>
Public Class Form1Tests

    ''' <summary>Form1 as the program starts it, on a new case: purchase and first use 01.01.2014,
    ''' other asset, useful life 60 months, monthly returns.</summary>
    Private Shared Function Start() As Form1
        ' The case is reset through the New menu before the fields are filled, so the values below
        ' are the only input the calculation sees.
        Dim f = Ui.Fresh(Of Form1)(Sub(x) x.NeuToolStripMenuItem.PerformClick())
        ' Purchase and first use fall on the same day, which keeps the check that first use may
        ' not precede the purchase satisfied.
        f.Anschaff.Value = CDate("01.01.2014")
        f.AD.Value = CDate("01.01.2014")
        f.Vorst_Gesamt.Value = 12000
        f.Vorst_abgezogen.Value = 12000
        f.ND.Value = 60
        Return f
    End Function

    ''' <summary>Types a change row as a user does: the date as typed, the type picked from the
    ''' column's list, then the percentage unless the type set it.</summary>
    Private Shared Sub Change(f As Form1, r As Integer, typed As String, option_ As Integer, Optional pct As String = Nothing)
        ' The grid cursor is moved onto each cell before that cell is written, so every write
        ' happens on the current cell in the order a user's edit would follow.
        f.fg.Row = r : f.fg.Col = 1
        f.fg(r, 1) = typed
        f.fg.Col = 2
        ' option_ is an index into the column's pipe-separated ComboList, so option 0 picks the
        ' first listed change type.
        f.fg(r, 2) = f.fg.Cols(2).ComboList.Split("|"c)(option_)
        If pct IsNot Nothing Then
            f.fg.Col = 3
            f.fg(r, 3) = pct
        End If
    End Sub

    ''' <summary>Runs the calculation and hands the shown results window to act, then closes it.</summary>
    Private Shared Sub Calculate(f As Form1, act As Action(Of Ergebnissform1))
        ' The failure text joins the status bar with every collected message, so a check that
        ' stops the calculation shows its reason in the failed assertion.
        Assert.True(Ui.Shows(AddressOf f.Berechnen.PerformClick, act, Sub(d) d.Button1.PerformClick()), "Ergebnissform1 not shown: " & f.TTs.Text & String.Join("|", Ui.Messages))
    End Sub

    Private Shared Function Reports(d As Ergebnissform1) As String()
        ' Only rows with a nonzero height count, so rows hidden by the corrections view drop out.
        ' Column 14 gives the label and column 15 the amount, and Format writes the amount with
        ' the culture's decimal comma, as in "-960,00".
        Return Enumerable.Range(1, d.fgE.Rows.Count - 1).Where(Function(r) d.fgE.Rows(r).Height <> 0) _
            .Select(Function(r) CStr(d.fgE(r, 14)) & " " & Format(CDbl(d.fgE(r, 15)), "0.00")).ToArray()
    End Function

    <Fact>
    Public Sub Change_of_use_gives_monthly_table_and_yearly_reports()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' The date is typed as six digits with no separators; the assertion on fg(1, 1)
                   ' further down shows it stored as "01.01.2016".
                   Change(f, 1, "010116", 0, "60")
                   Calculate(f, Sub(d)
                                    ' corrections view: 12000 € / 60 months * (60 % - 100 %) = -80 € a month,
                                    ' -960 € a year; at most 6000 € a year goes into the annual return (§ 44 (3) UStDV)
                                    Assert.Equal({"USt-Erklärung 2016 -960,00", "USt-Erklärung 2017 -960,00", "USt-Erklärung 2018 -960,00"}, Reports(d))
                                End Sub)
                   ' trial mode overwrites both amounts with 12.000 €
                   Assert.Equal("In der Testversion werden einige Eingabefelder überschrieben:" & vbCr & "Vorsteuer Gesamt = 12.000 €" & vbCr & "Vorsteuer abgezogen: 12.000 €", Ui.Messages(0))
                   ' The trial overwrite sets 12000, the same value Start entered, so the amount
                   ' stays unchanged.
                   Assert.Equal(12000.0, CDbl(f.Vorst_Gesamt.Value))
                   ' This confirms that the typed "010116" was normalised to a full date.
                   Assert.Equal("01.01.2016", f.fg(1, 1))
                   ' 60 months 01.2014 to 12.2018; January 2016 is row 25
                   Assert.Equal(CDate("31.12.2018"), CDate(fgL(60, 2)))
                   ' January 2016 is the 25th month counted from January 2014, so it sits in row
                   ' 25.
                   Assert.Equal(CDate("31.01.2016"), CDate(fgL(25, 2)))
                   ' December 2015 (row 24) comes before the change, so its correction is still 0.
                   Assert.Equal(0.0, CDbl(fgL(24, 9)))
                   ' From the change month on, column 9 holds 12000 / 60 * (-40 %) = -80.
                   Assert.Equal(-80.0, CDbl(fgL(25, 9)))
                   ' Row 36 closes 2016, and its column 11 holds the year's sum: 12 * -80 = -960.
                   Assert.Equal(-960.0, CDbl(fgL(36, 11)))
                   ' The label row comes three rows after the 60 month rows.
                   Assert.Equal("Anschaffungsdatum", fgL(63, 1))
               End Sub)
    End Sub

    <Fact>
    Public Sub Results_window_views_print_excel_and_pdf_under_the_programs_own_name()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' The window title is checked before any input is made.
                   Assert.Equal("Vorsteuerkorrektur - syvibex-soft.com", f.Text)
                   Change(f, 1, "01.01.2016", 0, "60")
                   ' xls and pdf hold the export paths, which are read back after the results
                   ' window has closed.
                   Dim xls = Ui.Deleted(Ui.AppData("Richtsatzrechner_ALLEVIO", "Richtsatzrechner.xls")), pdf = Ui.Deleted(Ui.AppData("Richtsatzrechner_ALLEVIO", "Richtsatzrechner.pdf"))
                   Calculate(f, Sub(d)
                                    ' Index 1 of combo1 switches to the derivation view.
                                    d.combo1.SelectedIndex = 1
                                    ' derivation view: every month row shows again
                                    Assert.True(Enumerable.Range(1, 72).All(Function(r) d.fgE.Rows(r).Height <> 0))
                                    ' The first column has a width of 70 in this view.
                                    Assert.Equal(70, d.fgE.Cols(1).Width)
                                    ' Messages from earlier steps are cleared, so the assertion
                                    ' after the export sees only what printing and exporting
                                    ' report.
                                    Ui.Messages.Clear()
                                    d.p.PerformClick()
                                    Assert.True(Ui.PreviewPages(0) >= 1)
                                    ' Exactly one dialog opens, and it carries the title
                                    ' "Vorsteuerkorrektur".
                                    Assert.Equal({"Vorsteuerkorrektur"}, Ui.Dialogs.ToArray())
                                    d.ToolStripExcel.PerformClick()
                                    ' Both exports run inside the results window, before its
                                    ' closing button is pressed.
                                    d.Export.PerformClick()
                                    ' the PDF's headline
                                    Assert.Equal("Vorsteuerkorrektur", docname)
                                    ' Mono hands no document to the desktop's opener: the programs' own messages
                                    Assert.Equal({"Fehler: Access denied", "Es ist bereits eine Datei mit gleichem Namen geöffnet !"}, Ui.Messages.ToArray())
                                End Sub)
                   ' The workbook's row 0 is the header row, so data rows line up with the table's
                   ' month rows.
                   Dim back = Ui.ReadExcel(xls)
                   Assert.Equal("Vorst.-Korrektur", back(0, 8))
                   ' Row 25 (January 2016) carries the same -80 that the monthly table shows.
                   Assert.Equal(-80.0, CDbl(back(25, 8)))
                   ' The first four characters are the PDF signature.
                   Assert.StartsWith("%PDF", File.ReadAllText(pdf).Substring(0, 4))
                   ' the Drucken menu of Form1 previews the same table
                   Ui.PreviewPages.Clear()
                   ' The preview pages are cleared just before, so this check sees only the pages
                   ' from the Form1 menu.
                   f.DruckenToolStripMenuItem.PerformClick()
                   Assert.True(Ui.PreviewPages(0) >= 1)
               End Sub)
    End Sub

    <Fact>
    Public Sub Monthly_table_prints_every_page_in_landscape()
        ' This time stamp is taken before the run and is handed to Ui.Printed, together with the
        ' label expected in the printed output.
        Dim since = Date.Now
        Ui.Run(Sub()
                   Dim f = Start()
                   Change(f, 1, "01.01.2016", 0, "60")
                   ' The assertion checks three reports, one for each year from 2016 to 2018.
                   Calculate(f, Sub(d) Assert.Equal(3, Reports(d).Length))
                   Ui.PrintFromPreview(fgL.PrintParameters.PrintPreviewDialog, AddressOf f.DruckenToolStripMenuItem.PerformClick)
               End Sub)
        Dim pdf As String = Nothing
        Ui.Printed(since, "USt-Erklärung 2018", pdf)
        ' the 72 rows on three landscape pages, as the code sets them; none turned upright
        Dim raw = File.ReadAllText(pdf, Text.Encoding.GetEncoding(28591))
        ' 841 x 595 points is A4 in landscape orientation, and exactly three pages must carry that
        ' size.
        Assert.Equal(3, Text.RegularExpressions.Regex.Matches(raw, "/MediaBox \[0 0 841 595\]").Count)
        Assert.DoesNotContain("/Rotate 90", raw)
    End Sub

    <Fact>
    Public Sub Save_new_and_open_a_USK_case()
        Ui.Run(Sub()
                   Dim f = Start()
                   Dim file = Ui.TestFile("ust023.USK")
                   ' Every field saved below differs from Start's values, so reading the file back
                   ' proves that each field was restored.
                   f.Vorst_Gesamt.Value = 5000
                   f.Vorst_abgezogen.Value = 4000
                   f.Combo1.SelectedIndex = 1
                   f.QE.Text = "Lager"
                   Change(f, 1, "15.03.2017", 0, "40")
                   ' closing with a change: Yes, then the save dialog cancelled, keeps the case
                   f.ND.Focus()
                   f.ND.Text = "48"
                   f.QE.Focus()
                   ' Both rounds answer Yes and the form stays open, so a second close attempt
                   ' behaves like the first.
                   For Each attempt In {1, 2}
                       Ui.Answers.Enqueue(DialogResult.Yes)
                       f.Close()
                       Assert.True(f.Visible)
                   Next
                   ' One message per close attempt.
                   Assert.Equal(2, Ui.Messages.Count)
                   Ui.Messages.Clear()
                   Ui.Files.Enqueue(file)
                   ' The queued path is used by Save As, and the file must exist afterwards.
                   f.SpeichernUnterToolStripMenuItem1.PerformClick()
                   Assert.True(IO.File.Exists(file))
                   f.NeuToolStripMenuItem.PerformClick()
                   ' New empties the change grid and resets Combo1 to index 0.
                   Assert.Equal("", f.fg(1, 1))
                   Assert.Equal(0, f.Combo1.SelectedIndex)
                   Ui.Files.Enqueue(file)
                   f.ÖffnenToolStripMenuItem.PerformClick()
                   Assert.Equal(5000.0, CDbl(f.Vorst_Gesamt.Value))
                   Assert.Equal(4000.0, CDbl(f.Vorst_abgezogen.Value))
                   Assert.Equal(1, f.Combo1.SelectedIndex)
                   Assert.Equal("Lager", f.QE.Text)
                   ' The purchase date was never changed after Start, so it comes back as
                   ' 01.01.2014.
                   Assert.Equal(CDate("01.01.2014"), CDate(f.Anschaff.Value))
                   ' the file is written and read in the system's default encoding (Encoding.Default); where
                   ' the de_DE.UTF-8 locale is not installed, Mono makes that US-ASCII and umlauts come back as "?"
                   Dim typ = Text.Encoding.Default.GetString(Text.Encoding.Default.GetBytes("Nutzungsänderung"))
                   ' The expected type text is passed through the same default encoding, so the
                   ' comparison holds whether or not that encoding can represent umlauts.
                   Assert.Equal({"15.03.2017", typ, "40"}, {f.fg(1, 1), f.fg(1, 2), f.fg(1, 3)})
                   Assert.Empty(Ui.Messages)
                   IO.File.Delete(file)
               End Sub)
    End Sub

    <Fact>
    Public Sub Closing_asks_to_save_after_only_the_purchase_date_or_the_note_changed()
        Ui.Run(Sub()
                   For Each feld In {"Anschaff", "QE"}
                       ' A fresh form is used for each field, so each round changes just that one
                       ' field.
                       Dim f = Start()
                       If feld = "Anschaff" Then
                           f.Anschaff.Focus()
                           f.Anschaff.Value = CDate("01.02.2014")
                       Else
                           f.QE.Focus()
                           f.QE.Text = "Lager"
                       End If
                       ' Moving focus away finishes the edit of the changed field.
                       f.ND.Focus()
                       ' Cancel keeps the form open after the save question.
                       Ui.Answers.Enqueue(DialogResult.Cancel)
                       f.Close()
                       Assert.True(f.Visible, feld)
                       ' The only message is the save question, so changing that single field
                       ' counts as a change.
                       Assert.Single(Ui.Messages)
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub Checks_stop_the_calculation_with_their_message()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.Anschaff.Value = CDate("31.12.2001")
                   f.Berechnen.PerformClick()
                   ' Each check writes its text to the status bar, and the input is corrected
                   ' afterwards so that the next check can be reached.
                   Assert.Equal("Datum der Anschaffung des Wirtschaftsgutes muss nach dem 31.12.2001 liegen.", f.TTs.Text)
                   f.Anschaff.Value = CDate("01.01.2014")
                   ' One euro more than the total input VAT triggers the check.
                   f.Vorst_abgezogen.Value = 12001
                   f.Berechnen.PerformClick()
                   Assert.Equal("Die geltend gemachte Vorsteuer ist größer als die Gesamtvorsteuer !", f.TTs.Text)
                   f.Vorst_abgezogen.Value = 12000
                   f.ND.Value = 0
                   f.Berechnen.PerformClick()
                   Assert.Equal("Geben Sie eine Nutzungsdauer > 0 Monate ein.", f.TTs.Text)
                   f.ND.Value = 60
                   ' First use (01.01.2014) is now one day before the purchase date.
                   f.Anschaff.Value = CDate("02.01.2014")
                   f.Berechnen.PerformClick()
                   Assert.Equal("Es kann keine erstmalige Nutzung geben, die vor dem Anschaffungsdatum liegt.", f.TTs.Text)
                   f.Anschaff.Value = CDate("01.01.2014")
                   ' Month 13 is rejected while the cell is written, without pressing Berechnen.
                   f.fg.Row = 1 : f.fg.Col = 1 : f.fg(1, 1) = "31.13.2016"
                   Assert.Equal("Das eingegebene Datum war fehlerhaft", f.TTs.Text)
                   ' No percentage is given, so the change row is incomplete.
                   Change(f, 1, "01.01.2016", 0)
                   f.Berechnen.PerformClick()
                   Assert.Equal("Unvollständige Daten !", f.TTs.Text)
                   f.fg(1, 3) = "80"
                   ' Row 2 falls in January 2016, the same month as row 1.
                   Change(f, 2, "20.01.2016", 0, "70")
                   f.Berechnen.PerformClick()
                   Assert.Equal("Sie dürfen pro Monat nur eine Nutzungsänderung eingeben !", f.TTs.Text)
                   ' a sale without VAT sets 0 %, a VAT-liable one 100 %; nothing may follow a sale
                   Change(f, 2, "01.06.2016", 1)
                   ' Picking option 1 fills the percentage itself.
                   Assert.Equal("0", f.fg(2, 3))
                   Change(f, 2, "01.06.2016", 2)
                   Assert.Equal("100", f.fg(2, 3))
                   ' Row 3 follows the sale of row 2.
                   Change(f, 3, "01.07.2016", 0, "50")
                   f.Berechnen.PerformClick()
                   Assert.Equal("Nach einer Veräußerung/Entnahme kann es keine weiteren Vorgänge mehr geben !", f.TTs.Text)
                   ' Every check reports through the status bar only, so no message was collected.
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Deducted_share_rounds_a_half_cent_up()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.Vorst_Gesamt.Value = 100000
                   ' 1005 / 100000 * 100 = 1,005.
                   f.Vorst_abgezogen.Value = 1005
                   ' 100 x 1.005 / 100.000 = 1,005 %
                   Assert.Equal("1,01 %", f.NDProz.Text)
               End Sub)
    End Sub

    ''' <summary>Calls the calculation as Berechnen does, with amounts the trial would overwrite.</summary>
    Private Shared Sub Korrektur(f As Form1, anschaff As String, gesamt As Double, abgezogen As Double, nd As Integer, wg As Byte, va As Byte)
        ' The same date is passed for both dates, so purchase and first use coincide in each call.
        ' The result goes into fgL.
        Ust_Korrekturen(f.fg, CDate(anschaff), CDate(anschaff), gesamt, abgezogen, nd, wg, va, fgL)
    End Sub

    Private Shared Function Reported() As String()
        ' Unlike Reports, this counts rows by a nonempty label in column 14 and not by row height.
        Return Enumerable.Range(1, fgL.Rows.Count - 1).Where(Function(r) CStr(fgL(r, 14)) <> "") _
            .Select(Function(r) CStr(fgL(r, 14)) & " " & Format(CDbl(fgL(r, 15)), "0.00")).ToArray()
    End Function

    <Fact>
    Public Sub Correction_period_is_5_years_or_10_for_real_estate_and_the_shorter_useful_life()
        Ui.Run(Sub()
                   Dim f = Start()
                   Change(f, 1, "01.01.2015", 0, "50")
                   ' building, useful life 240 months: 120 months; 12000 / 120 * (50 % - 100 %) = -50
                   Korrektur(f, "01.01.2014", 12000, 12000, 240, 1, 0)
                   ' 120 months from January 2014 end in December 2023.
                   Assert.Equal(CDate("31.12.2023"), CDate(fgL(120, 2)))
                   ' Row 13 is January 2015, the first month of the change.
                   Assert.Equal(-50.0, CDbl(fgL(13, 9)))
                   ' other asset, 120 months: 60 months; 12000 / 60 * (-50 %) = -100
                   Korrektur(f, "01.01.2014", 12000, 12000, 120, 0, 0)
                   Assert.Equal(CDate("31.12.2018"), CDate(fgL(60, 2)))
                   ' The label row follows the 60 month rows again, not the 120 rows of the call
                   ' before, so each call rebuilds the table.
                   Assert.Equal("Anschaffungsdatum", fgL(63, 1))
                   Assert.Equal(-100.0, CDbl(fgL(13, 9)))
                   ' useful life 36 months: 12000 / 36 * (-50 %) = -166,67 over 36 months
                   Korrektur(f, "01.01.2014", 12000, 12000, 36, 0, 0)
                   Assert.Equal(CDate("31.12.2016"), CDate(fgL(36, 2)))
                   ' 12000 / 36 = 333,33, and -50 % of that is -166,67.
                   Assert.Equal(-166.67, CDbl(fgL(13, 9)))
                   ' first use after the 15th counts from the next month: 20.03.2014 -> 04.2014 to 03.2019
                   Ust_Korrekturen(f.fg, CDate("20.03.2014"), CDate("20.03.2014"), 12000, 12000, 60, 0, 0, fgL)
                   ' The first month row starts on the 1st of April.
                   Assert.Equal(CDate("01.04.2014"), CDate(fgL(1, 1)))
                   Assert.Equal(CDate("31.03.2019"), CDate(fgL(60, 2)))
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub De_minimis_limits_of_44_UStDV()
        Ui.Run(Sub()
                   Dim f = Start()
                   Change(f, 1, "01.01.2015", 0, "50")
                   ' total input VAT of at most 1000 € (from 2012; 250 € before 2005): no correction
                   Korrektur(f, "01.01.2014", 1000, 1000, 60, 0, 0)
                   Assert.Equal({"Keine Vorsteuerkorrektur nach §15a UStG, da die Gesamtvorsteuer bei Anschaffung nicht mehr als 1000 € beträgt."}, Ui.Messages.ToArray())
                   ' No result is produced in this case.
                   Assert.False(ergebnis_existiert)
                   Ui.Reset()
                   ' The purchase falls in 2004, where the lower limit applies, so the same 1000 €
                   ' are corrected.
                   Korrektur(f, "01.06.2004", 1000, 1000, 60, 0, 0)
                   Assert.True(ergebnis_existiert)
                   Assert.Empty(Ui.Messages)
                   ' change below 10 points and below 1000 € a year: 12000 / 60 * (95 % - 100 %) * 12 = -120, not corrected
                   f.fg(1, 3) = "95"
                   Korrektur(f, "01.01.2014", 12000, 12000, 60, 0, 0)
                   ' 12000 / 60 = 200, and -5 % of that is -10 a month.
                   Assert.Equal(-10.0, CDbl(fgL(13, 9)))
                   ' The sum for 2015 (row 24) is set to 0.
                   Assert.Equal(0.0, CDbl(fgL(24, 11)))
                   Assert.Empty(Reported())
                   ' below 10 points but 300000 / 60 * (-5 %) * 12 = -3000 € a year: corrected in the annual return
                   Korrektur(f, "01.01.2014", 300000, 300000, 60, 0, 0)
                   Assert.Equal(-3000.0, CDbl(fgL(24, 11)))
                   Assert.Equal("USt-Erklärung 2015 -3000,00", Reported()(0))
                   ' above 6000 € a year: 300000 / 60 * (-50 %) * 12 = -30000, reported in the monthly returns
                   f.fg(1, 3) = "50"
                   ' -50 % of 5000 is -2500 a month.
                   Korrektur(f, "01.01.2014", 300000, 300000, 60, 0, 0)
                   ' The first monthly report is the return for January 2015.
                   Assert.Equal("USt-VA 31.01.2015 -2500,00", Reported()(0))
               End Sub)
    End Sub

    <Fact>
    Public Sub A_sale_reports_all_remaining_corrections_in_the_return_of_its_month()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' Option 1 sets 0 %, so the whole correction applies.
                   Change(f, 1, "01.07.2016", 1)
                   ' 30 months 07.2016 to 12.2018 at 12000 / 60 * (0 % - 100 %) = -200: -6000
                   Korrektur(f, "01.01.2014", 12000, 12000, 60, 0, 0)
                   ' Row 31 is July 2016: rows 1 to 12 cover 2014, rows 13 to 24 cover 2015, and
                   ' July is the seventh row of 2016.
                   Assert.Equal(-200.0, CDbl(fgL(31, 9)))
                   Assert.Equal({"USt-VA 31.07.2016 -6000,00"}, Reported())
                   ' quarterly returns: the return of the quarter ending 30.09.2016
                   Korrektur(f, "01.01.2014", 12000, 12000, 60, 0, 1)
                   Assert.Equal({"USt-VA 30.09.2016 -6000,00"}, Reported())
                   ' a sale in the first calendar year of a first use in June: 57 months 09.2014 to 05.2019
                   Change(f, 1, "01.09.2014", 1)
                   ' The period runs from June 2014 to May 2019, and the sale in September 2014
                   ' leaves 4 + 48 + 5 = 57 months, 57 * -200 = -11400.
                   Korrektur(f, "01.06.2014", 12000, 12000, 60, 0, 0)
                   Assert.Equal({"USt-VA 30.09.2014 -11400,00"}, Reported())
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub A_first_or_last_year_of_one_month_reports_its_correction()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' first use in December: 12000 / 60 * (50 % - 100 %) = -100 in 2014 alone
                   Change(f, 1, "01.12.2014", 0, "50")
                   ' The period runs from December 2014 to November 2019, so 2019 holds 11 months,
                   ' 11 * -100 = -1100.
                   Korrektur(f, "01.12.2014", 12000, 12000, 60, 0, 0)
                   Assert.Equal({"USt-Erklärung 2014 -100,00", "USt-Erklärung 2015 -1200,00", "USt-Erklärung 2016 -1200,00", "USt-Erklärung 2017 -1200,00", "USt-Erklärung 2018 -1200,00", "USt-Erklärung 2019 -1100,00"}, Reported())
                   Assert.Equal(-50.0, CDbl(fgL(1, 8)))
                   ' first use in February: the period ends with January 2019
                   Change(f, 1, "01.01.2016", 0, "50")
                   ' The period runs from February 2014 to January 2019, so 2019 has one month of
                   ' -100.
                   Korrektur(f, "01.02.2014", 12000, 12000, 60, 0, 0)
                   Assert.Equal({"USt-Erklärung 2016 -1200,00", "USt-Erklärung 2017 -1200,00", "USt-Erklärung 2018 -1200,00", "USt-Erklärung 2019 -100,00"}, Reported())
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub
End Class
