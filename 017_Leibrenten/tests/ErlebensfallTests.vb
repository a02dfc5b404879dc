Imports System.IO
Imports Leibrenten

' A man born 31.12.1950 is 65 on the valuation date 31.12.2015; he is paid on 31.12.2025 if he is
' alive then. Table "1986/1988 BRD Allgemein": l65 = 76.106, l75 = 51.273. Trial mode: 10 % and
' 100.000 €. Present value 100.000 x 51.273 / 76.106 / 1,1^10 = 25.974,25; the payout that a
' capital of 100.000 € buys: 100.000 x 1,1^10 x 76.106 / 51.273 = 384.996,71.
Public Class ErlebensfallTests

    ''' <summary>
    ''' Prepares the calculator used by every test here and returns it. The title picks which of the
    ''' form's two calculations runs: the present value for a given payout, or the payout a given
    ''' capital buys. Both use the same inputs.
    ''' </summary>
    Private Shared Function Start(titel As String) As Erlebensfall
        Dim f = Open(Of Erlebensfall)(titel)
        ' Clicking New first means each test begins from the inputs New sets. The values below are
        ' then set on top of them.
        f.NeuToolStripMenuItem.PerformClick()
        ' The dates and the table can only be entered on the Profi tab. The simple tab takes ages
        ' and years instead.
        f.TabC.SelectedIndex = 1   ' Profi-Version
        f.combo1.SelectedIndex = 0
        ' These dates make the man exactly 65 at valuation and 75 at payout. That is why the table
        ' values l65 and l75 drive the result.
        f.Gebdatum1.Value = #12/31/1950#
        f.Stichtag.Value = #12/31/2015#
        f.Höchstdatum.Value = #12/31/2025#
        f.Auszdatum.Value = #12/31/2025#
        f.combo5.SelectedIndex = 0
        ' The 5000 is deliberately not the trial amount. The test then shows that trial mode
        ' replaces it with 100.000.
        f.Betrag3.Value = 5000
        ' The set-up's own messages are cleared here. Later `Messages.Single()` checks then see
        ' only what the calculation click records.
        Ui.Reset()
        Return f
    End Function

    <Fact>
    Public Sub Present_value_of_a_pure_endowment_and_the_payout_a_capital_buys()
        Ui.Run(Sub()
                   Dim f = Start("Barwert einer Erlebensfallversicherung")
                   ' This single click validates the inputs, forces the trial values and fills
                   ' both the result boxes and the tableau.
                   f.Berechnen.PerformClick()
                   ' Trial mode reports every value it forces, one per line joined by `vbCr`, in a
                   ' single message.
                   Assert.Equal(Trial & vbCr & "Zins = 10 %" & vbCr & "Auszahlungsbetrag = 100.000 €", Ui.Messages.Single())
                   ' The 5000 entered in Start has been overwritten by the trial amount.
                   Assert.Equal(100000.0, CDbl(f.Betrag3.Value))
                   ' Results are formatted the German way: a dot groups the thousands and a comma
                   ' marks the decimals.
                   Assert.Equal("25.974,25", f.L_Barwert2.Text)
                   Assert.Equal("100.000,00", f.A_Betrag.Text)
                   Assert.True(f.Ergbox1.Visible)
                   ' the tableau: the payment, its chance of survival and ten years of interest
                   Assert.Equal(#12/31/2025#, CDate(f.MatrixB(2, 1)))
                   ' Column 10 of the tableau holds the survival probability l75 / l65 as an
                   ' unrounded ratio. It is compared to 10 decimal places.
                   Assert.Equal(51273 / 76106, CDbl(f.MatrixB(2, 10)), 10)
                   Assert.Equal(3600, CInt(f.MatrixB(2, 17)))

                   ' Opening the form again runs Start's New click, which clears the present-value
                   ' run. The same inputs then feed the inverse calculation.
                   f = Start("Auszahlungsbetrag einer Erlebensfallversicherung")
                   f.Berechnen.PerformClick()
                   ' In this mode the trial 100.000 € is read as the capital on the valuation
                   ' date, not as the payout.
                   Assert.EndsWith("Anfangskapital am Bewertungsstichtag = 100.000 €", Ui.Messages.Single())
                   ' The payout is the inverse of the present value above: 100.000 × 100.000 /
                   ' 25.974,25 = 384.996,71.
                   Assert.Equal("384.996,71", f.A_Betrag.Text)
                   ' The same box that held the present value now shows the capital the payout was
                   ' derived from.
                   Assert.Equal("100.000,00", f.L_Barwert2.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub A_number_typed_into_an_empty_box_counts_as_a_change()
        Ui.Run(Sub()
                   Dim f = Start("Barwert einer Erlebensfallversicherung")
                   ' The shared helper receives the interest box and the New item. It checks that
                   ' a number typed into an emptied box counts as a change.
                   Leeres_Zahlenfeld_geändert(f.Zins, f.NeuToolStripMenuItem)
               End Sub)
    End Sub

    <Fact>
    Public Sub Dynamisation_with_a_step_limit_needs_a_step()
        Ui.Run(Sub()
                   Dim f = Start("Barwert einer Erlebensfallversicherung")
                   ' Dynamisation is switched on with 12 steps and a step limit. The limit of 0
                   ' steps is what the calculation refuses.
                   f.check4.Checked = True
                   f.Anzahl.Value = 12
                   f.check7.Checked = True
                   f.DynAnz.Value = 0
                   f.Berechnen.PerformClick()
                   Assert.StartsWith("Sie haben Dynamisierung gewählt. Die Anzahl der Dynamisierungsstufen", f.TTs.Text)
                   ' The refused input gets the highlight colour that every failed check in these
                   ' tests asserts.
                   Assert.Equal(Drawing.Color.FromArgb(255, 160, 122), f.DynAnz.BackColor)
               End Sub)
    End Sub

    <Fact>
    Public Sub Print_Excel_and_Pdf_of_the_result()
        Ui.Run(Sub()
                   Dim f = Start("Barwert einer Erlebensfallversicherung")
                   f.Berechnen.PerformClick()
                   Ui.Reset()
                   ' the short result goes to the print dialog (Cancel), the tableau to the preview
                   f.p.PerformButtonClick()
                   Assert.Equal({"Print"}, Ui.Dialogs.ToArray())
                   ' The short-result grid keeps the present value, with its € sign, in the
                   ' second-to-last row.
                   Assert.Equal("25.974,25 €", CStr(f.fgG(f.fgG.Rows.Count - 2, 2)))
                   f.BerechnungstableauErlebensfallversicherungToolStripMenuItem2.PerformClick()
                   Assert.True(Ui.PreviewPages.Single() >= 1)
                   ' `Export` hands out the path the next export will write to. It must be called
                   ' before each click that saves a file.
                   Dim xls = Export(".xls")
                   f.ToolStripExcel.PerformButtonClick()
                   ' The title cell may carry a trailing space, as the Lebensversicherung export
                   ' shows, so it is trimmed before comparing.
                   Assert.Equal("Barwert einer Erlebensfallversicherung", CStr(Ui.ReadExcel(xls)(0, 0)).Trim())
                   xls = Export(".xls")
                   f.BerechnungstableauERlebensfallversicherungToolStripMenuItem1.PerformClick()
                   ' The tableau export starts with its column heading rather than the form's
                   ' title.
                   Assert.Equal("Datum", CStr(Ui.ReadExcel(xls)(0, 0)))
                   Dim pdf = Export(".pdf")
                   f.PDF_Export.PerformButtonClick()
                   ' More than 1000 bytes shows that a document with content was written, not just
                   ' an empty file.
                   Assert.True(New FileInfo(pdf).Length > 1000)
                   pdf = Export(".pdf")
                   f.BerechnungstableauERlebensfallversicherungToolStripMenuItem.PerformClick()
                   Assert.True(New FileInfo(pdf).Length > 1000)
                   ' The messages come in click order: the two Excel exports first, then the two
                   ' PDF exports. The cancelled print adds none.
                   Assert.Equal({"Fehler: Access denied", "Fehler: Access denied", "Es ist bereits eine Datei mit gleichem Namen geöffnet !", "Es ist bereits eine Datei mit gleichem Namen geöffnet !"}, Ui.Messages.ToArray())
               End Sub)
    End Sub

    <Fact>
    Public Sub New_save_and_open_restore_the_inputs()
        Ui.Run(Sub()
                   Dim f = Start("Barwert einer Erlebensfallversicherung")
                   ' A name and a note are set on top of Start's inputs, so the saved file differs
                   ' from what New produces.
                   f.Namen.Value = "Erika Muster"
                   f.Notiz.Text = "Notiz, mit Komma"
                   ' The helper saves through Save-As under the given name and returns the full
                   ' path. The `.L7R` ending is the one this form accepts.
                   Dim file = Speichern_unter(f.SpeichernUnterToolStripMenuItem1, "fall.L7R")
                   ' After saving, the window title ends with the saved file's path.
                   Assert.EndsWith(file, f.Text)
                   ' New resets the fields checked next: an empty name, today's payout date and an
                   ' amount of 0. This proves the restored values come from the file.
                   f.NeuToolStripMenuItem.PerformClick()
                   Assert.Equal("", CStr(f.Namen.Value))
                   Assert.Equal(Today, CDate(f.Auszdatum.Value))
                   Assert.Equal(0.0, CDbl(f.Betrag3.Value))
                   Datei_öffnen(f.ÖffnenToolStripMenuItem, file)
                   Assert.Empty(Ui.Messages)
                   ' After a successful open, the status line shows the opened path.
                   Assert.Equal(file, f.TTs.Text)
                   Assert.Equal("Erika Muster", CStr(f.Namen.Value))
                   ' A note containing a comma has to come back whole.
                   Assert.Equal("Notiz, mit Komma", f.Notiz.Text)
                   Assert.Equal(#12/31/1950#, CDate(f.Gebdatum1.Value))
                   Assert.Equal(#12/31/2025#, CDate(f.Auszdatum.Value))
                   Assert.Equal(#12/31/2025#, CDate(f.Höchstdatum.Value))
                   ' The table choice is restored as well as the dates and the amount.
                   Assert.Equal(0, f.combo5.SelectedIndex)
                   Assert.Equal(5000.0, CDbl(f.Betrag3.Value))
                   ' Opening restores inputs only. No result is shown until the next calculation.
                   Assert.False(f.Ergbox1.Visible)
                   ' A file with a different calculator's ending is refused with this message,
                   ' which names the only accepted ending.
                   Fremdtyp_abgelehnt(f.ÖffnenToolStripMenuItem, f.TTs, file, "fall.L5R", "Kein zulässiger Dateityp. Nur Dateien mit der Endung .L7R")
               End Sub)
    End Sub

    <Fact>
    Public Sub Checks_stop_the_calculation()
        Ui.Run(Sub()
                   Dim f = Start("Barwert einer Erlebensfallversicherung")
                   ' With check1 set, the second birth date is checked too. One day after the
                   ' valuation date is enough to stop the calculation.
                   f.check1.Checked = True
                   f.Gebdatum2.Value = #1/1/2016#
                   f.Berechnen.PerformClick()
                   Assert.Equal("Das Geburtsdatum darf nicht nach dem Bewertungsstichtag liegen.", f.TTs.Text)
                   Assert.Equal(Drawing.Color.FromArgb(255, 160, 122), f.Gebdatum2.BackColor)
                   Assert.False(f.Ergbox1.Visible)

                   ' the generation table 2009 holds the birth years 1910 to 2009
                   f = Start("Barwert einer Erlebensfallversicherung")
                   ' `AnzahlFix_Tafeln - 1` is the last built-in table, the generation table whose
                   ' range the message names.
                   f.combo5.SelectedIndex = AnzahlFix_Tafeln - 1
                   ' 1909 lies one year before the table's first birth year.
                   f.Gebdatum1.Value = #1/1/1909#
                   f.Berechnen.PerformClick()
                   Assert.Equal("Die ausgewählte Generationensterbetafel gilt nur für Geburtsjahre von 1910 bis 2009", f.TTs.Text)

                   ' simple version: the generation tables need a four-digit year, then its range
                   f = Start("Barwert einer Erlebensfallversicherung")
                   f.TabC.SelectedIndex = 0
                   f.combo5b.SelectedIndex = AnzahlFix_Tafeln - 1
                   ' In the simple version the year is typed as a number. A two-digit 49 is
                   ' refused before any range check.
                   f.GebJahr.Value = 49
                   f.Berechnen.PerformClick()
                   Assert.Equal("Sie haben eine Generationensterbetafel gewählt. Geben Sie daher das Geburtsjahr ein: z.B. 1949", f.TTs.Text)
                   ' 2010 is four digits but lies one year past the table's range, so the range
                   ' message follows.
                   f.GebJahr.Value = 2010
                   f.Berechnen.PerformClick()
                   Assert.Equal("Die ausgewählte Generationensterbetafel gilt nur für Geburtsjahre von 1910 bis 2009", f.TTs.Text)
                   Assert.Equal(Drawing.Color.FromArgb(255, 160, 122), f.GebJahr.BackColor)
                   Assert.False(f.Ergbox1.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub Simple_version_takes_ages_and_years()
        Ui.Run(Sub()
                   Dim f = Start("Barwert einer Erlebensfallversicherung")
                   f.TabC.SelectedIndex = 0   ' Einfach-Version
                   ' The simple tab has its own sex and table lists (`combo1b`, `combo5b`) next to
                   ' the Profi ones.
                   f.combo1b.SelectedIndex = 0
                   f.ALa.Value = 65
                   f.combo5b.SelectedIndex = 0
                   f.MaxJahre.Value = 10
                   f.Berechnen.PerformClick()
                   ' The notice about the simple version is the last message of the click, after
                   ' the trial message.
                   Assert.StartsWith("Sie nutzen die 'Einfach-Version' des Programms.", Ui.Messages.Last())
                   ' The simple version turns ages and years into 1 January dates of the current
                   ' year. The expected dates are built from today's year, so the test holds in
                   ' any year.
                   Dim jahr = Year(Today)
                   Assert.Equal(New Date(jahr - 65, 1, 1), CDate(f.Gebdatum1.Value))
                   Assert.Equal(New Date(jahr + 10, 1, 1), CDate(f.Auszdatum.Value))
                   ' the same ages and years as above, from 1 January
                   Assert.Equal("25.974,25", f.L_Barwert2.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub A_missing_valuation_date_is_named()
        Ui.Run(Sub()
                   Dim f = Start("Barwert einer Erlebensfallversicherung")
                   ' Clearing the date's text leaves the valuation date empty, which the first
                   ' check catches.
                   f.Stichtag.Text = ""
                   f.Berechnen.PerformClick()
                   Assert.Equal("Bitte das Bewertungsdatum eingeben. Der Barwert wird auf dieses Datum bezogen berechnet.", f.TTs.Text)
                   Assert.Equal(Drawing.Color.FromArgb(255, 160, 122), f.Stichtag.BackColor)
               End Sub)
    End Sub
End Class
