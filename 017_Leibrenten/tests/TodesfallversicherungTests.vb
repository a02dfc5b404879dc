Imports Leibrenten

' A man born 31.12.1950 is 65 on the valuation date 31.12.2015; the insurance ends 31.12.2016 and
' pays at the end of the year of death. Table "1986/1988 BRD Allgemein": l65 = 76.106,
' l66 = 74.245, so q65 = 1.861 / 76.106. Trial mode: 10 % and 100.000 €.
' Present value 100.000 x 1.861 / 76.106 / 1,1 = 2.222,98; the payout that a capital of
' 100.000 € buys: 100.000 x 1,1 x 76.106 / 1.861 = 4.498.473,94.
Public Class TodesfallversicherungTests

    ''' <summary>
    ''' Takes the title because one form class serves both present value and payout. The title
    ''' selects the mode, and a later test shows each open form keeps its own. The case is a
    ''' one-year term from 31.12.2015 to 31.12.2016, with the benefit paid at the end of the year of
    ''' death. The 5.000 typed here becomes the trial 100.000.
    ''' </summary>
    Friend Shared Function Start(titel As String) As Todesfallversicherung
        Dim f = Open(Of Todesfallversicherung)(titel)
        f.NeuToolStripMenuItem.PerformClick()
        f.TabC.SelectedIndex = 1   ' Profi-Version
        f.combo1.SelectedIndex = 0
        f.Gebdatum1.Value = #12/31/1950#
        f.Stichtag.Value = #12/31/2015#
        f.Datum1.Value = #12/31/2015#
        f.combo2.SelectedIndex = 3   ' at the end of the year of death
        f.check3.Checked = True
        f.Höchstdatum.Value = #12/31/2016#
        f.combo5.SelectedIndex = 0
        f.Betrag.Value = 5000
        Ui.Reset()
        Return f
    End Function

    <Fact>
    Public Sub Present_value_of_a_term_insurance_and_the_payout_a_capital_buys()
        Ui.Run(Sub()
                   Dim f = Start("Barwert einer Todesfall-/Risikoversicherung")
                   f.Berechnen.PerformClick()
                   ' The whole message is compared. Its three parts are joined with vbCr, so a
                   ' change in wording or separator fails the test.
                   Assert.Equal(Trial & vbCr & "Zins = 10 %" & vbCr & "Auszahlungsbetrag im Todesfall = 100.000 €", Ui.Messages.Single())
                   Assert.Equal(100000.0, CDbl(f.Betrag.Value))
                   Assert.Equal("2.222,98", f.L_Barwert.Text)
                   Assert.Equal("100.000,00", f.A_Betrag.Text)
                   Assert.True(f.Ergbox1.Visible)
                   ' the tableau: death in the year to 31.12.2016, 360 days of interest
                   Dim r = Enumerable.Range(1, f.Matrix.Rows.Count - 1).First(Function(i) CDbl(f.Matrix(i, 14)) > 0)
                   Assert.Equal(#12/31/2016#, CDate(f.Matrix(r, 1)))
                   Assert.Equal(1861 / 76106, CDbl(f.Matrix(r, 14)), 10)
                   Assert.Equal(360, CInt(f.Matrix(r, 17)))
                   Assert.Equal(2222.98, CDbl(f.Matrix(f.Matrix.Rows.Count - 1, 19)), 2)

                   f = Start("Auszahlungsbetrag einer Todesfall-/Risikoversicherung")
                   f.Berechnen.PerformClick()
                   ' In payout mode the given capital of 100.000 is the input. It is divided by
                   ' the discounted death probability: 100.000 x 1,1 / (1.861 / 76.106) =
                   ' 4.498.473,94.
                   Assert.EndsWith("Anfangskapital am Bewertungsstichtag = 100.000 €", Ui.Messages.Single())
                   Assert.Equal("100.000,00", f.L_Barwert.Text)
                   Assert.Equal("4.498.473,94", f.A_Betrag.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub A_number_typed_into_an_empty_box_counts_as_a_change()
        Ui.Run(Sub()
                   Dim f = Start("Barwert einer Todesfall-/Risikoversicherung")
                   Leeres_Zahlenfeld_geändert(f.Zins, f.NeuToolStripMenuItem)
               End Sub)
    End Sub

    ''' <summary>
    ''' Another form is opened after f. If the mode were not kept per form, f would no longer
    ''' produce the payout of 4.498.473,94.
    ''' </summary>
    <Fact>
    Public Sub Each_open_form_computes_in_the_mode_it_was_opened_with()
        Ui.Run(Sub()
                   Dim f = Start("Auszahlungsbetrag einer Todesfall-/Risikoversicherung")
                   ' another form opened beside it in mode 0
                   Open(Of Erlebensfall)("Barwert einer Erlebensfallversicherung")
                   f.Berechnen.PerformClick()
                   Assert.Equal("4.498.473,94", f.A_Betrag.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Print_Excel_and_Pdf_of_the_result()
        Ui.Run(Sub()
                   Dim f = Start("Barwert einer Todesfall-/Risikoversicherung")
                   f.Berechnen.PerformClick()
                   Ui.Reset()
                   ' the short result goes to the preview, the tableau to the print dialog (Cancel)
                   f.p.PerformButtonClick()
                   Assert.True(Ui.PreviewPages.Single() >= 1)
                   ' The header cell of the short result carries a trailing space, so the title is
                   ' compared with it. The Excel cell is compared after Trim.
                   Assert.Equal("Barwert einer Todesfall-/Risikoversicherung ", CStr(f.fgG(0, 1)))
                   f.BerechnungstableauToolStripMenuItem1.PerformClick()
                   Assert.Equal("Print", Ui.Dialogs.Last())
                   Dim xls = Exporte(f.ToolStripExcel, f.PDF_Export)
                   Dim x = Ui.ReadExcel(xls)
                   Assert.Equal("Barwert einer Todesfall-/Risikoversicherung", CStr(x(0, 0)).Trim())
               End Sub)
    End Sub

    ''' <summary>
    ''' After a computation the saved amount is the trial 100.000, which is what the reopened form
    ''' must show. New clears the name, sets the birth date to today and the amount to 0, and hides
    ''' the results.
    ''' </summary>
    <Fact>
    Public Sub New_save_and_open_restore_the_inputs()
        Ui.Run(Sub()
                   Dim f = Start("Barwert einer Todesfall-/Risikoversicherung")
                   f.Namen.Value = "Max Muster"
                   f.Notiz.Text = "Notiz, mit Komma"
                   f.Berechnen.PerformClick()
                   Ui.Reset()
                   Dim file = Speichern_unter(f.SpeichernUnterToolStripMenuItem1, "fall.L5R")
                   Assert.EndsWith(file, f.Text)
                   f.NeuToolStripMenuItem.PerformClick()
                   Assert.Equal("", CStr(f.Namen.Value))
                   Assert.Equal(Today, CDate(f.Gebdatum1.Value))
                   Assert.Equal(0.0, CDbl(f.Betrag.Value))
                   Assert.False(f.Ergbox1.Visible)
                   Datei_öffnen(f.ÖffnenToolStripMenuItem, file)
                   Assert.Empty(Ui.Messages)
                   ' After opening, the message line shows the file's path, while no message box
                   ' appears.
                   Assert.Equal(file, f.TTs.Text)
                   Assert.Equal("Max Muster", CStr(f.Namen.Value))
                   Assert.Equal("Notiz, mit Komma", f.Notiz.Text)
                   Assert.Equal(#12/31/1950#, CDate(f.Gebdatum1.Value))
                   Assert.Equal(#12/31/2016#, CDate(f.Höchstdatum.Value))
                   Assert.Equal(3, f.combo2.SelectedIndex)
                   Assert.Equal(0, f.combo5.SelectedIndex)
                   Assert.Equal(100000.0, CDbl(f.Betrag.Value))
                   ' A file with the extension of another form is refused with a message naming
                   ' .L5R as the only allowed extension.
                   Fremdtyp_abgelehnt(f.ÖffnenToolStripMenuItem, f.TTs, file, "fall.L7R", "Kein zulässiger Dateityp. Nur Dateien mit der Endung .L5R")
               End Sub)
    End Sub

    ''' <summary>
    ''' Each check starts from a fresh Start, so only one input is wrong at a time. The four checks
    ''' are: birth on 01.01.2016, after the valuation date 31.12.2015; a birth year of 1905 outside
    ''' 1910 to 2004; a minimum date of 31.12.2017 past the maximum of 31.12.2016; and dynamic
    ''' payments with a count of 0.
    ''' </summary>
    <Fact>
    Public Sub Checks_stop_the_calculation()
        Ui.Run(Sub()
                   Dim f = Start("Barwert einer Todesfall-/Risikoversicherung")
                   f.Gebdatum1.Value = #1/1/2016#
                   f.Berechnen.PerformClick()
                   Assert.Equal("Das Geburtsdatum darf nicht nach dem Bewertungsstichtag liegen.", f.TTs.Text)
                   Assert.Equal(Drawing.Color.FromArgb(255, 160, 122), f.Gebdatum1.BackColor)
                   Assert.False(f.Ergbox1.Visible)

                   ' the generation table 2004 holds the birth years 1910 to 2004
                   f = Start("Barwert einer Todesfall-/Risikoversicherung")
                   f.combo5.SelectedIndex = AnzahlFix_Tafeln - 2
                   f.Gebdatum1.Value = #12/31/1905#
                   f.Berechnen.PerformClick()
                   Assert.Equal("Die ausgewählte Generationensterbetafel gilt nur für Geburtsjahre von 1910 bis 2004", f.TTs.Text)

                   f = Start("Barwert einer Todesfall-/Risikoversicherung")
                   f.check2.Checked = True
                   f.Mindestdatum.Value = #12/31/2017#
                   f.Berechnen.PerformClick()
                   Assert.Equal("Das Mindestdatum darf nicht größer sein als das Höchstdatum", f.TTs.Text)

                   f = Start("Barwert einer Todesfall-/Risikoversicherung")
                   f.check4.Checked = True
                   f.Anzahl.Value = 0
                   f.Berechnen.PerformClick()
                   Assert.StartsWith("Sie haben Dynamisierung gewählt. Die Anzahl der Zahlungen", f.TTs.Text)
                   Assert.False(f.Ergbox1.Visible)
               End Sub)
    End Sub

    ''' <summary>
    ''' On the first run the answers OK and Cancel produce two messages, the second the
    ''' Einfach-Version notice. The birth date from Start is still in place, so no age was turned
    ''' into a date.
    ''' </summary>
    <Fact>
    Public Sub Simple_version_takes_ages_and_years()
        Ui.Run(Sub()
                   Dim f = Start("Barwert einer Todesfall-/Risikoversicherung")
                   f.TabC.SelectedIndex = 0   ' Einfach-Version
                   f.combo1b.SelectedIndex = 0
                   f.ALa.Value = 65
                   f.combo5b.SelectedIndex = 0
                   f.check3b.Checked = True
                   f.MaxJahre.Value = 0
                   ' Cancel on the warning leaves without calculating
                   Ui.Answers.Enqueue(DialogResult.OK)
                   Ui.Answers.Enqueue(DialogResult.Cancel)
                   f.Berechnen.PerformClick()
                   Assert.Equal(2, Ui.Messages.Count)
                   Assert.StartsWith("Sie nutzen die 'Einfach-Version' des Programms.", Ui.Messages(1))
                   Assert.Equal(#12/31/1950#, CDate(f.Gebdatum1.Value))
                   ' a maximum term is needed
                   f.Berechnen.PerformClick()
                   Assert.Equal("Sie haben ´Höchstlaufzeit´ für die Rente gewählt. Geben Sie einen Wert > 0 ein.", f.TTs.Text)
                   ' one year from 1 January: the chances of death over the term add up to q65
                   f.MaxJahre.Value = 1
                   ' Age 65 and one year become birth on 1 January of this year minus 65 and an
                   ' end on 1 January next year. Rows 2 to Count - 1 of column 15 must add up to
                   ' the same q65 as the one-year Profi case.
                   f.Berechnen.PerformClick()
                   Dim jahr = Year(Today)
                   Assert.Equal(New Date(jahr - 65, 1, 1), CDate(f.Gebdatum1.Value))
                   Assert.Equal(New Date(jahr + 1, 1, 1), CDate(f.Höchstdatum.Value))
                   Assert.Equal(3, f.combo2.SelectedIndex)
                   Dim summe = Enumerable.Range(2, f.Matrix.Rows.Count - 2).Sum(Function(i) CDbl(f.Matrix(i, 15)))
                   Assert.Equal(1861 / 76106, summe, 10)
                   Assert.True(f.Ergbox1.Visible)

                   ' the generation tables need the year of birth
                   f.combo5b.SelectedIndex = AnzahlFix_Tafeln - 2
                   ' A two-digit year such as 49 is refused for the generation tables, and the
                   ' message asks for four digits, as in 1949.
                   f.GebJahr.Value = 49
                   f.Berechnen.PerformClick()
                   Assert.Equal("Sie haben eine Generationensterbetafel gewählt. Geben Sie daher das Geburtsjahr ein: z.B. 1949", f.TTs.Text)
               End Sub)
    End Sub

    ''' <summary>
    ''' Typing 4 into the interest box and moving focus on hides the results. Answering No to New's
    ''' save prompt still lets New reset the form, so the rate shows 5,5 and not the typed 4.
    ''' </summary>
    <Fact>
    Public Sub A_changed_input_hides_the_result_and_New_asks_to_save()
        Ui.Run(Sub()
                   Dim f = Start("Barwert einer Todesfall-/Risikoversicherung")
                   f.Berechnen.PerformClick()
                   Assert.True(f.Ergbox1.Visible)
                   f.Activate()
                   f.Zins.Focus()
                   f.Zins.Text = "4"
                   f.EG.Focus()
                   Assert.False(f.Ergbox1.Visible)
                   Ui.Reset()
                   Ui.Answer = DialogResult.No
                   f.NeuToolStripMenuItem.PerformClick()
                   Assert.StartsWith("Nicht gespeicherte Daten gehen beim Beenden", Ui.Messages.Single())
                   Assert.Equal(5.5, CDbl(f.Zins.Value))
               End Sub)
    End Sub

    ' Tafeln.Anlage9a, driven through the BewG Zeitrente: a term of 102 years and some months
    ' takes the table's last factor, 18,6 (trial mode: 4.000 € a year).
    <Fact>
    Public Sub Anlage_9a_past_its_last_row_takes_the_last_factor()
        Ui.Run(Sub()
                   ' An end date of 30.06.2122 gives a term of 102 years, 5 months and 29 days,
                   ' past the table's last row. The last factor, 18,6, is used, so 4.000 x 18,6 =
                   ' 74.400,00.
                   Dim f = BewGZeitrenteTests.Start("Barwert einer Zeitrente (gem. Bewertungsgesetz)")
                   f.Höchstdatum.Value = #6/30/2122#
                   f.Berechnen.PerformButtonClick()
                   Assert.Equal("102/5/29", f.fgB(10, 2))
                   Assert.Equal(18.6, CDbl(f.fgB(11, 2)))
                   Assert.Equal("74.400,00", f.L_Barwert.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Monthly_payments_start_at_the_first_month_end_after_the_valuation_date()
        Ui.Run(Sub()
                   Dim f = Start("Barwert einer Todesfall-/Risikoversicherung")
                   ' With the valuation date at 31.03.2016, no tableau row may be dated before it.
                   ' The first monthly date must be a month end on or after the valuation date.
                   f.Stichtag.Value = #3/31/2016#
                   Monatsenden_nach_Tod(f.combo2, f.Berechnen, f.Matrix, 2016)
                   Assert.All(Enumerable.Range(1, f.Matrix.Rows.Count - 1), Sub(i) Assert.True(CDate(f.Matrix(i, 1)) >= #3/31/2016#))
               End Sub)
    End Sub
End Class
