Imports System.IO
Imports Leibrenten

' Trial mode: 10 % and 1.000 € a year, paid on 31.12.2020 and 31.12.2021; interest credited
' yearly (30/360); from 31.12.2020 the rate falls to 5 %; 25 % tax on the interest above an
' allowance of 100 € a year. The capital K on 31.12.2019 that is used up by the last payment:
'   2020: interest 0,1 K, tax 0,25 (0,1 K - 100)     -> B = 1,075 K + 25 - 1.000
'   2021: interest 0,05 B (below the allowance)      -> 1,05 B - 1.000 = 0, B = 952,38
'   K = (952,38 + 975) / 1,075 = 1.792,91; interest 179,29 + 47,62 = 226,91; tax 19,82.
Public Class RenteAnfangskapitalTests

    ''' <summary>
    ''' Builds the starting case that both test classes in this file share. The New item first puts
    ''' the form into its blank state. Then come the dates of the worked example above, yearly
    ''' payments and interest credits, one rate change and one tax row. Betrag is set to 500 here,
    ''' yet the first test expects 1.000 after computing, because trial mode uses its own amount.
    ''' </summary>
    Friend Shared Function Start() As Rente_Anfangskapital
        Dim f = Open(Of Rente_Anfangskapital)("Anfangskapital einer Zeitrente")
        f.NeuToolStripMenuItem.PerformClick()
        f.Anfdatum.Value = #12/31/2019#
        f.ratdatum1.Value = #12/31/2020#
        f.Enddatum.Value = #12/31/2021#
        ' Index 11 means every 12 months, so the payments of 31.12.2020 and 31.12.2021 are the
        ' only two up to the end date.
        f.combo1.SelectedIndex = 11   ' every 12 months
        f.Combo4.SelectedIndex = 5    ' yearly interest
        f.Betrag.Value = 500
        ' Row 1 of the rate-change grid is dated 31.12.2020 with 5 %. The 2021 step of the example
        ' therefore grows by 1,05 and not by 1,1.
        f.fgzins(1, 1) = "31.12.2020"
        f.fgzins(1, 2) = "5"
        ' Ticked together with the filled tax row, as in every case in these files that expects a
        ' tax.
        f.check6.Checked = True
        ' The array has six entries but c runs from 1 to 5, so its first, empty entry is never
        ' written. The row gets year 2020, allowance 100, tariff Grundtarif, 0 already used and 25
        ' % tax.
        For Each c In {1, 2, 3, 4, 5}
            f.fgV(1, c) = {"", "2020", "100", "Grundtarif", "0", "25"}(c)
        Next
        Ui.Reset()
        Return f
    End Function

    ''' <summary>
    ''' The tax follows from the example: only the 2020 interest of 179,29 lies above the allowance
    ''' of 100, so 0,25 x 79,29 = 19,82. The 2021 interest of 0,05 x 952,38 = 47,62 stays below the
    ''' allowance and adds no tax.
    ''' </summary>
    <Fact>
    Public Sub Capital_for_the_payments_with_a_rate_change_and_taxes_in_trial_mode()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.Berechnen.PerformClick()
                   Assert.StartsWith(Trial, Ui.Messages.Single())
                   Assert.Equal(1000.0, CDbl(f.Betrag.Value))
                   Assert.Equal(1792.91, CDbl(f.ANKap.Value), 2)
                   Assert.Equal(226.91, CDbl(f.Gesamtzinsen.Value), 2)
                   Assert.Equal(19.82, CDbl(f.Tax.Value), 2)
                   ' The capital is chosen so that the last payment uses it up, so the balance
                   ' left at the end is 0 to two decimals.
                   Assert.Equal(0.0, CDbl(f.EV.Value), 2)
                   Assert.True(f.ErgBox.Visible)
                   ' the summary view
                   f.Combo5.SelectedIndex = 4
                   ' The summary view puts labels in column 1 and formatted values in column 2.
                   ' Values use German formatting, so 1792,91 appears as "1.792,91".
                   Assert.Equal("Anfangskapital", CStr(f.fgG(1, 1)))
                   Assert.Equal("1.792,91", CStr(f.fgG(1, 2)))
               End Sub)
    End Sub

    ''' <summary>
    ''' The same helper call, with the interest box and the New item, is made for every form tested
    ''' in these files.
    ''' </summary>
    <Fact>
    Public Sub A_number_typed_into_an_empty_box_counts_as_a_change()
        Ui.Run(Sub()
                   Dim f = Start()
                   Leeres_Zahlenfeld_geändert(f.Zins, f.NeuToolStripMenuItem)
               End Sub)
    End Sub

    ''' <summary>
    ''' The three checks run in order on one form. A first payment on 30.12.2019 lies one day before
    ''' the start date and fails the first rule. Moving it to 31.12.2021 makes it equal to the end
    ''' date, which fails the second rule, so the end date must be strictly later.
    ''' </summary>
    <Fact>
    Public Sub Invalid_dates_stop_the_computation()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.ratdatum1.Value = #12/30/2019#
                   f.Berechnen.PerformClick()
                   Assert.Equal("Das Datum der 1. Sparrate muss nach dem Datum für das Anfangsvermögen liegen.", f.TTs.Text)
                   Assert.False(f.ErgBox.Visible)
                   f.ratdatum1.Value = #12/31/2021#
                   f.Berechnen.PerformClick()
                   Assert.Equal("Das Enddatum muss nach dem Datum für die nächste Rentenzahlung liegen.", f.TTs.Text)
                   ' a term of 100 years and more asks first; Cancel stops
                   f.Enddatum.Value = #12/31/2119#
                   ' Two answers are queued, OK and then Cancel. With Cancel among them, the
                   ' result box must stay hidden.
                   Ui.Answers.Enqueue(DialogResult.OK)
                   Ui.Answers.Enqueue(DialogResult.Cancel)
                   f.Berechnen.PerformClick()
                   Assert.StartsWith("Warnung: Zwischen Anfangsdatum und Enddatum liegen 100 Jahre.", Ui.Messages.Last())
                   Assert.False(f.ErgBox.Visible)
               End Sub)
    End Sub

    ''' <summary>
    ''' Row 2 gets only a year, so it is incomplete. The message appears only after focus moves from
    ''' the grid to the interest box on tab 0. The check is therefore tied to leaving the grid, not
    ''' to typing.
    ''' </summary>
    <Fact>
    Public Sub An_incomplete_tax_row_is_marked_when_the_tax_grid_is_left()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.Activate()
                   f.TabA.SelectedIndex = 2
                   f.fgV(2, 1) = "2021"
                   f.fgV.Focus()
                   Ui.Pump()
                   f.TabA.SelectedIndex = 0
                   f.Zins.Focus()
                   Ui.Pump()
                   Assert.Equal("Mindestens eine Zeile enthält unvollständige Eingaben", f.TTs.Text)
                   ' The test had switched to tab 0, yet tab 2 is selected again, which takes the
                   ' user back to the incomplete row.
                   Assert.Equal(2, f.TabA.SelectedIndex)
               End Sub)
    End Sub

    ''' <summary>
    ''' Calculation method 1 must show as "AIDB (360)" in the summary. The effective rate there must
    ''' match the text in the effzins box, so both places give one value.
    ''' </summary>
    <Fact>
    Public Sub The_summary_view_follows_the_calculation_method()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.Berechnen.PerformClick()
                   f.Combo5.SelectedIndex = 4
                   f.Combo6.SelectedIndex = 1
                   ' Searches rows 1 to Count - 1 and skips the header row. Single throws when a
                   ' label is missing or appears twice, so a duplicated label also fails the test.
                   Dim zeile = Function(t As String) Enumerable.Range(1, f.fgG.Rows.Count - 1).Single(Function(i) CStr(f.fgG(i, 1)) = t)
                   Assert.Equal("AIDB (360)", CStr(f.fgG(zeile("Berechnungsmethode"), 2)))
                   Assert.Equal(f.effzins.Text, CStr(f.fgG(zeile("Effektivzins"), 2)))
               End Sub)
    End Sub

    ' Delete on the rate cell of the only rate change empties the row and hides the results,
    ' with no date error. A rate change typed below a later one and left from its rate cell:
    ' sorting keeps both dates.
    <Fact>
    Public Sub Delete_hides_the_results_and_sorting_keeps_the_dates_of_rate_changes()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.Berechnen.PerformClick()
                   ' Row 1, column 2 is the rate cell of the only rate change.
                   f.fgzins.Select(1, 2)
                   Ui.Press(f.fgzins, Keys.Delete)
                   ' The date cell in column 1 is empty as well, so Delete on the rate cell
                   ' cleared the whole row.
                   Assert.Equal("", CStr(f.fgzins(1, 1)))
                   Assert.NotEqual("Das eingegebene Datum war fehlerhaft", f.TTs.Text)
                   Assert.False(f.ErgBox.Visible)
                   ' The expected array reads date, rate, date, rate for rows 1 and 2. The earlier
                   ' change of 30.06.2020 must come first.
                   Assert.Equal({"30.06.2020", "8", "31.12.2020", "5"}, Frühere_Zinsänderung_eingeben(f, f.fgzins, f.TabA, f.Zins, 2020))
               End Sub)
    End Sub

    ''' <summary>
    ''' The maximum of 1.000 only equals the trial payment of 1.000 € a year, so the check's
    ''' "größer" demands strictly more.
    ''' </summary>
    <Fact>
    Public Sub A_dynamic_annuity_needs_a_maximum_above_the_payment()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.check2.Checked = True
                   f.check4.Checked = True
                   f.Maxsparrate.Value = 1000
                   f.Berechnen.PerformClick()
                   Assert.Equal("Der maximale Sparbetrag muss größer sein als der Anfangssparbetrag", f.TTs.Text)
                   Assert.False(f.ErgBox.Visible)
               End Sub)
    End Sub
End Class

''' <summary>
''' Print, export and file round trips, each run on the computed starting case.
''' </summary>
Public Class RenteAnfangskapitalFileTests

    ''' <summary>
    ''' Start plus one computation, so every file test begins with the results of the worked
    ''' example.
    ''' </summary>
    Private Shared Function Berechnet() As Rente_Anfangskapital
        Dim f = RenteAnfangskapitalTests.Start()
        f.Berechnen.PerformClick()
        Ui.Reset()
        Return f
    End Function

    ''' <summary>
    ''' After the print preview, the Excel export is read back. Row 2 of the sheet must open the
    ''' schedule with the label "Startkapital" in column 7 and the computed capital 1.792,91 in
    ''' column 3.
    ''' </summary>
    <Fact>
    Public Sub Print_Excel_and_Pdf_of_the_schedule()
        Ui.Run(Sub()
                   Dim f = Berechnet()
                   f.p.PerformClick()
                   Assert.True(Ui.PreviewPages.Single() >= 1)
                   Dim xls = Exporte(f.ToolStripExcel, f.PDF_Export)
                   Dim back = Ui.ReadExcel(xls)
                   Assert.Equal("Startkapital", CStr(back(2, 7)))
                   Assert.Equal(1792.91, CDbl(back(2, 3)), 2)
               End Sub)
    End Sub

    ''' <summary>
    ''' Saving as plan.ZRA writes two more files beside it. Their names join a fixed prefix, a grid
    ''' tag (ZinsRB for rates, fgVRB for taxes) and the base name "plan" without its extension.
    ''' </summary>
    <Fact>
    Public Sub Save_new_and_open_restore_inputs_rate_changes_and_taxes()
        Ui.Run(Sub()
                   Dim f = Berechnet()
                   Dim file = Speichern_unter(f.SpeichernUnterToolStripMenuItem1, "plan.ZRA")
                   Dim dir = Path.GetDirectoryName(file)
                   Assert.True(IO.File.Exists(Path.Combine(dir, "Ratenkredit_ZinsRB_plan")))
                   Assert.True(IO.File.Exists(Path.Combine(dir, "Ratenkredit_fgVRB_plan")))
                   f.ToolStripButtonNeu.PerformClick()
                   ' New resets the start date to today rather than leaving it blank.
                   Assert.Equal(Today, CDate(f.Anfdatum.Value))
                   Assert.Equal("", CStr(f.fgzins(1, 1)))
                   Assert.False(f.ErgBox.Visible)
                   Datei_öffnen(f.ÖffnenToolStripMenuItem, file)
                   Assert.Equal(#12/31/2019#, CDate(f.Anfdatum.Value))
                   Assert.Equal(#12/31/2021#, CDate(f.Enddatum.Value))
                   Assert.Equal(11, f.combo1.SelectedIndex)
                   Assert.True(f.check6.Checked)
                   Assert.Equal("31.12.2020", CStr(f.fgzins(1, 1)))
                   Assert.Equal("Grundtarif", CStr(f.fgV(1, 3)))
                   Assert.Equal("25", CStr(f.fgV(1, 5)))
                   ' Opening a case this form saved must raise no message at all.
                   Assert.Empty(Ui.Messages)
                   ' the opened case computes as before
                   f.Berechnen.PerformClick()
                   ' Recomputing the opened case gives the same capital, so the rate change and
                   ' tax row came back from the side files.
                   Assert.Equal(1792.91, CDbl(f.ANKap.Value), 2)
               End Sub)
    End Sub

    ' A tax row of an opened case removed with Delete is a change: leaving asks to save first.
    <Fact>
    Public Sub Delete_in_the_tax_grid_of_an_opened_case_counts_as_a_change()
        ' The file is saved and then opened at once, so the case matches its file before Delete.
        Ui.Run(Sub()
                   Dim f = Berechnet()
                   Datei_öffnen(f.ÖffnenToolStripMenuItem, Speichern_unter(f.SpeichernUnterToolStripMenuItem1, "steuer.ZRA"))
                   ' Column 2 is the allowance cell. Delete there still empties the year in column
                   ' 1, which is what makes it count as a change.
                   f.fgV.Select(1, 2)
                   Ui.Press(f.fgV, Keys.Delete)
                   Assert.Equal("", CStr(f.fgV(1, 1)))
                   Ui.Reset()
                   ' No is the answer to the prompt that New raises. Exactly one message starting
                   ' "Nicht gespeicherte Daten" must appear.
                   Ui.Answer = DialogResult.No
                   f.NeuToolStripMenuItem.PerformClick()
                   Assert.StartsWith("Nicht gespeicherte Daten", Ui.Messages.Single())
               End Sub)
    End Sub
End Class
