Imports Leibrenten

' Trial mode: interest 10 %, table 0 (Tabelle 1 of sterbetafelDaten, men l60 = 83.767,
' l61 = 82.439, l62 = 81.014, l63 = 79.486), annuity 1.000 €. A man born 01.01.1960 insured from
' 01.01.2020 pays yearly premiums from then until the annuity starts on 01.01.2022; the annuity is
' paid yearly up to 01.01.2023. By hand:
'   annuity   1000 * 81014/83767 / 1,1^2 + 1000 * 79486/83767 / 1,1^3 = 1.512,20
'   premiums  1 + 82439/83767 / 1,1                                  = 1,894679 per 1 € premium
'   costs     A 100, C1 2 % of 1.512,20 = 30,24, B 10 * 1,894679 = 18,95; sum 1.661,39
'   premium   1.661,39 / 1,894679 = 876,87 before, / (1 - 5 %) = 923,03 incl. collection costs
Public Class PraemieLeibrenteTests

    ''' <summary>
    ''' Tests the deferred-annuity premium form by driving its controls. Start clears the form with
    ''' New, picks the Profi tab and types the header case. Prämie_stimmt checks the seven figures
    ''' that both the Profi run and the Einfach run must produce. Each test then changes inputs,
    ''' clicks Berechnen or a menu item, and reads labels, the premium grid Matrixb or an exported
    ''' sheet. Input checks are judged by the text left in TTs and by Ergbox2 staying hidden. Cases
    ''' are saved as .L4R, and an .L5R file must be refused.
    ''' </summary>
    Private Shared Function Start() As Prämie_Leibrente
        Dim f = Open(Of Prämie_Leibrente)("Prämie einer Leibrentenversicherung")
        f.NeuToolStripMenuItem.PerformClick()
        f.TabC.SelectedIndex = 1   ' Profi-Version
        f.Stichtag.Value = #1/1/2020#
        f.P_Datum1.Value = #1/1/2020#
        f.Combo7.SelectedIndex = 11
        ' A birth on 1.1.1960 with valuation on 1.1.2020 gives age 60, which the l60 of the header
        ' needs.
        f.Gebdatum1.Value = #1/1/1960#
        ' The annuity starts two years on, so the yearly premiums of 2020 and 2021 come before it.
        f.Datum1.Value = #1/1/2022#
        f.combo2.SelectedIndex = 11
        f.check3.Checked = True
        ' The end 1.1.2023 allows annuity payments on 1.1.2022 and 1.1.2023, which are the two
        ' terms of the header's annuity value.
        f.Höchstdatum.Value = #1/1/2023#
        f.A_Kosten.Value = 100
        f.B_Kosten.Value = 10
        ' C1 = 2 is a percent of the annuity's present value: 2 % of 1.512,20 = 30,24.
        f.C1_Kosten.Value = 2
        f.D1_Kosten.Value = 5
        Ui.Reset()
        Return f
    End Function

    ''' <summary>
    ''' The parts add up as shown: 1.512,20 + 100,00 + 30,24 + 18,95 = 1.661,39. The net and gross
    ''' premiums are derived from that sum as in the header.
    ''' </summary>
    Private Shared Sub Prämie_stimmt(f As Prämie_Leibrente)
        Assert.Equal("1.512,20", f.L_Barwert.Text)
        Assert.Equal("100,00", f.A_Ko.Text)
        Assert.Equal("30,24", f.C1_Barwert.Text)
        Assert.Equal("18,95", f.B_Barwert.Text)
        Assert.Equal("1.661,39", f.Summe_Barwerte.Text)
        Assert.Equal("876,87", f.PZ_Wert.Text)
        Assert.Equal("923,03", f.P_Wert.Text)
    End Sub

    <Fact>
    Public Sub Premium_of_a_deferred_annuity()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.Berechnen.PerformClick()
                   ' Single() fails on any message besides the trial notice.
                   Assert.StartsWith(Trial, Ui.Messages.Single())
                   Prämie_stimmt(f)
                   Assert.True(f.Ergbox2.Visible)
                   ' the premium tableau: two premiums, their present value is the sum above
                   Assert.Equal(#1/1/2021#, CDate(f.Matrixb(2, 1)))
                   Assert.Equal(876.87, CDbl(f.Matrixb(2, 2)), 2)
                   ' The row after the second premium carries none, because premiums stop where
                   ' the annuity starts.
                   Assert.Equal(0.0, CDbl(f.Matrixb(3, 2)))
                   ' Column 19 of the last row is the premiums' present value, which equals the
                   ' sum to be covered.
                   Assert.Equal(1661.39, CDbl(f.Matrixb(f.Matrixb.Rows.Count - 1, 19)), 2)
               End Sub)
    End Sub

    <Fact>
    Public Sub A_number_typed_into_an_empty_box_counts_as_a_change()
        Ui.Run(Sub()
                   Dim f = Start()
                   Leeres_Zahlenfeld_geändert(f.Zins, f.NeuToolStripMenuItem)
               End Sub)
    End Sub

    <Fact>
    Public Sub Einfach_Version_takes_ages_and_years()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.TabC.SelectedIndex = 0
                   f.ALa.Value = 60
                   f.combo1b.SelectedIndex = 0
                   f.Combo7b.SelectedIndex = 11
                   f.combo2b.SelectedIndex = 11
                   ' Two deferral years and MaxJahre = 1 place the annuity start at the beginning
                   ' plus 2 years and the end at plus 3, as checked below.
                   f.Aufschubjahre.Value = 2
                   f.check3b.Checked = True
                   f.MaxJahre.Value = 1
                   f.A_Kostenb.Value = 100
                   f.B_Kostenb.Value = 10
                   f.C1_Kostenb.Value = 2
                   f.D1_Kostenb.Value = 5
                   ' Cancel on the warning that the Profi inputs are overwritten stops the run
                   Ui.Answers.Enqueue(DialogResult.OK)
                   Ui.Answers.Enqueue(DialogResult.Cancel)
                   f.Berechnen.PerformClick()
                   ' After the Cancel there is no result, and the Profi valuation date is still
                   ' 1.1.2020.
                   Assert.False(f.Ergbox2.Visible)
                   Assert.Equal(#1/1/2020#, CDate(f.Stichtag.Value))
                   ' No answers are queued for this second click, and the asserts below show that
                   ' it overwrites the Profi inputs.
                   f.Berechnen.PerformClick()
                   Assert.Equal(4, Ui.Messages.Count)
                   ' insured from 1 January of this year, aged 60
                   Dim beginn = New Date(Today.Year, 1, 1)
                   Assert.Equal(beginn, CDate(f.Stichtag.Value))
                   Assert.Equal(beginn.AddYears(-60), CDate(f.Gebdatum1.Value))
                   Assert.Equal(beginn.AddYears(2), CDate(f.Datum1.Value))
                   Assert.Equal(beginn.AddYears(3), CDate(f.Höchstdatum.Value))
                   ' The figures match the Profi case because age 60, the whole-year spacing and
                   ' the same costs give identical present values.
                   Prämie_stimmt(f)
               End Sub)
    End Sub

    ''' <summary>
    ''' No deferral: the annuity starts with the insurance on 01.01.2020, one premium that day buys it.
    '''   annuity   1000 + 1000 * 82439/83767 / 1,1 = 1.894,68; costs A 100, C1 37,89, B 10 once
    '''   premium   the sum 2.042,57, / (1 - 5 %) = 2.150,08 incl. collection costs
    ''' </summary>
    <Fact>
    Public Sub Without_deferral_one_premium_on_the_annuity_start_buys_it()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.Datum1.Value = #1/1/2020#
                   f.Höchstdatum.Value = #1/1/2021#
                   f.Berechnen.PerformClick()
                   Assert.Equal("1.894,68", f.L_Barwert.Text)
                   ' With a single premium on the valuation date the premium factor is 1, so the
                   ' net premium equals the sum of present values.
                   Assert.Equal("2.042,57", f.PZ_Wert.Text)
                   Assert.Equal("2.042,57", f.Summe_Barwerte.Text)
                   Assert.Equal("2.150,08", f.P_Wert.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Inputs_that_do_not_fit_stop_the_calculation()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.P_Datum1.Value = #12/1/2019#
                   ' The premium date 1.12.2019 is one month before the insurance start 1.1.2020.
                   f.Berechnen.PerformClick()
                   Assert.Equal("Die erste Prämienzahlung darf nicht vor dem Versicherungsbeginn liegen.", f.TTs.Text)
                   Assert.False(f.Ergbox2.Visible)
                   f.P_Datum1.Value = #1/1/2020#
                   f.Datum1.Value = #12/1/2019#
                   f.Berechnen.PerformClick()
                   Assert.Equal("Das Datum der 1. Rentenzahlung darf nicht vor Versicherungsbeginn liegen.", f.TTs.Text)
                   f.Gebdatum1.Value = #1/1/2021#
                   ' A birth on 1.1.2021 lies after the valuation date 1.1.2020.
                   f.Berechnen.PerformClick()
                   Assert.Equal("Das Geburtsdatum darf nicht nach dem Bewertungsstichtag liegen.", f.TTs.Text)
                   Assert.False(f.Ergbox2.Visible)
                   ' a field changed after a calculation hides the result that no longer fits
                   f.Gebdatum1.Value = #1/1/1960#
                   f.Datum1.Value = #1/1/2022#
                   ' These are the header inputs again, so a result is showing before the change.
                   f.Berechnen.PerformClick()
                   Assert.True(f.Ergbox2.Visible)
                   f.Zins.Focus()
                   f.Zins.Text = "6"
                   ' Focus leaves Zins for EG after the new text is set, as it would when a user
                   ' tabs away.
                   f.EG.Focus()
                   Assert.False(f.Ergbox2.Visible)
                   Assert.False(f.p.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub Print_Excel_and_Pdf_of_the_result()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.Berechnen.PerformClick()
                   Ui.Reset()
                   f.p.PerformButtonClick()
                   f.BerechnungstableauToolStripMenuItem1.PerformClick()
                   f.BerechnungstableauPrämieToolStripMenuItem.PerformClick()
                   Assert.Equal(3, Ui.PreviewPages.Count)
                   Assert.All(Ui.PreviewPages, Sub(n) Assert.True(n >= 1))
                   ' The returned path is then read back as a sheet.
                   Dim xls = Exporte(f.ToolStripExcel, f.PDF_Export)
                   Dim back = Ui.ReadExcel(xls)
                   ' The cell is trimmed before comparing; the term-insurance export's title ends
                   ' with a space.
                   Assert.Equal("Prämie einer Leibrentenversicherung", CStr(back(0, 0)).Trim())
                   ' The gross premium sits in the last row, as text with the euro sign.
                   Assert.Equal("923,03 €", CStr(back(back.Rows.Count - 1, 1)))
               End Sub)
    End Sub

    <Fact>
    Public Sub New_save_and_open()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.Namen.Value = "Max Muster"
                   Dim file = Speichern_unter(f.SpeichernUnterToolStripMenuItem1, "fall.L4R")
                   ' No is preset as the answer to any question that New asks.
                   Ui.Answer = DialogResult.No
                   f.NeuToolStripMenuItem.PerformClick()
                   Assert.Equal("", CStr(f.Namen.Value))
                   ' New sets the first premium date to today and clears the costs and the check
                   ' box.
                   Assert.Equal(Today, CDate(f.P_Datum1.Value))
                   Assert.Equal(0.0, CDbl(f.C1_Kosten.Value))
                   Assert.False(f.check3.Checked)
                   Datei_öffnen(f.ÖffnenToolStripMenuItem, file)
                   Assert.Equal("Max Muster", CStr(f.Namen.Value))
                   Assert.Equal(#1/1/1960#, CDate(f.Gebdatum1.Value))
                   ' Dates, a check box, a combo index and two cost figures must come back as they
                   ' were saved.
                   Assert.Equal(#1/1/2023#, CDate(f.Höchstdatum.Value))
                   Assert.True(f.check3.Checked)
                   Assert.Equal(11, f.Combo7.SelectedIndex)
                   Assert.Equal(2.0, CDbl(f.C1_Kosten.Value))
                   Assert.Equal(5.0, CDbl(f.D1_Kosten.Value))
                   Assert.Empty(Ui.Messages)
                   ' An .L5R file, the term-insurance form's type, must be refused.
                   Fremdtyp_abgelehnt(f.ÖffnenToolStripMenuItem, f.TTs, file, "fall.L5R")
               End Sub)
    End Sub

    <Fact>
    Public Sub Opening_a_file_offers_to_save_the_changed_inputs_first()
        Ui.Run(Sub()
                   Dim f = Start()
                   Öffnen_speichert_erst(f.SpeichernUnterToolStripMenuItem1, f.ÖffnenToolStripMenuItem, f.Namen, "fall.L4R")
               End Sub)
    End Sub

    <Fact>
    Public Sub Dynamisation_with_a_step_limit_needs_a_step()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' no minimum term ticked: the limit of 0 steps is still refused
                   f.check4.Checked = True
                   f.Anzahl.Value = 12
                   f.check7.Checked = True
                   f.DynAnz.Value = 0
                   ' Dynamisation is chosen with DynAnz at 0, and the check must refuse it before
                   ' any result appears.
                   f.Berechnen.PerformClick()
                   Assert.StartsWith("Sie haben Dynamisierung gewählt. Die Anzahl der Dynamisierungsstufen", f.TTs.Text)
                   ' The offending box is coloured 255,160,122, the same colour the birth-date
                   ' check gives Gebdatum1 in the term-insurance tests.
                   Assert.Equal(Drawing.Color.FromArgb(255, 160, 122), f.DynAnz.BackColor)
                   Assert.False(f.Ergbox2.Visible)
               End Sub)
    End Sub
End Class
