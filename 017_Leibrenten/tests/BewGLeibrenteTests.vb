Imports Leibrenten

' Anlage 9 BewG for valuation dates from 01.01.2016 (BMF table of the Statistisches Bundesamt's
' life table 2012/2014): a woman of 70 has the multiplier 11,005. Trial mode: female, 1.000 € a
' month (12.000 € a year) or a capital of 100.000 €.
Public Class BewGLeibrenteTests

    ''' <summary>
    ''' Takes the title because one form serves both the present-value case and the capital case.
    ''' Birth on 01.01.1946 and valuation on 01.01.2016 give the woman of 70 from the header. The
    ''' trial mode replaces combo1 0 and Betrag 500.
    ''' </summary>
    Private Shared Function Start(titel As String) As BewGLeibrente
        Dim f = Open(Of BewGLeibrente)(titel)
        f.NeuToolStripMenuItem.PerformClick()
        f.TabC.SelectedIndex = 1   ' Profi-Version
        f.Stichtag.Value = #1/1/2016#
        f.Datum1.Value = #1/1/2016#
        f.Gebdatum1.Value = #1/1/1946#
        f.combo1.SelectedIndex = 0
        f.Betrag.Value = 500
        Ui.Reset()
        Return f
    End Function

    <Fact>
    Public Sub Life_annuity_by_Anlage_9_and_the_annuity_a_capital_buys()
        Ui.Run(Sub()
                   Dim f = Start("Barwert einer Leibrente (gem. Bewertungsgesetz)")
                   f.Berechnen.PerformButtonClick()
                   Assert.StartsWith(Trial, Ui.Messages.Single())
                   ' Start chose index 0; the trial mode has moved combo1 to 1 before the
                   ' calculation.
                   Assert.Equal(1, f.combo1.SelectedIndex)
                   ' Rows 9 and 10 of fgB's column 2 show the age and the Anlage 9 multiplier the
                   ' result is built from.
                   Assert.Equal("70", CStr(f.fgB(9, 2)))
                   Assert.Equal(11.005, CDbl(f.fgB(10, 2)))
                   ' 11,005 x 12.000
                   Assert.Equal("132.060,00", f.L_Barwert.Text)

                   ' A second Open within the same run. Common's Open resets the counters and
                   ' answers No to saving, so the first case is dropped without a save.
                   f = Start("Leibrente aus vorhandenem Kapital (gem. Bewertungsgesetz)")
                   f.Berechnen.PerformButtonClick()
                   ' 100.000 / 11,005 / 12 a month
                   Assert.Equal("757,23", f.L_Barwert.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Present_value_table_starts_at_the_valuation_date()
        Ui.Run(Sub()
                   Dim f = Start("Barwert einer Leibrente (gem. Bewertungsgesetz)")
                   f.BarwerttabelleToolStripMenuItem.PerformClick()
                   ' One Abfrage serves the whole table.
                   Assert.Equal(1, Abfragen)
                   Assert.Equal(#1/1/2016#, CDate(f.fgT(1, 1)))
                   Assert.Equal(132060.0, CDbl(f.fgT(1, 2)), 2)
                   ' The next row is a year later: the woman is 71 and has a lower multiplier, so
                   ' the value falls.
                   Assert.True(CDbl(f.fgT(2, 2)) < CDbl(f.fgT(1, 2)))
                   ' the result shown is the valuation date's value, not the last table year's
                   Assert.Equal("132.060,00", f.L_Barwert.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Save_and_open_restore_the_inputs()
        Ui.Run(Sub()
                   Dim f = Start("Barwert einer Leibrente (gem. Bewertungsgesetz)")
                   f.Namen.Value = "Erika Muster"
                   Dim file = Speichern_unter(f.SpeichernUnterToolStripMenuItem1, "fall.L1R")
                   Ui.Answer = DialogResult.No   ' New: do not save again
                   f.NeuToolStripMenuItem.PerformClick()
                   ' Answering No skipped the save, so New cleared the name.
                   Assert.Equal("", CStr(f.Namen.Value))
                   Ui.Type(f.Namen, "Max Muster")
                   Ui.Answer = DialogResult.Yes   ' New: save, but the Save As dialog is cancelled
                   f.NeuToolStripMenuItem.PerformClick()
                   ' Cancelling the Save As dialog cancels New as well, so the typed name stays.
                   Assert.Equal("Max Muster", CStr(f.Namen.Value))
                   ' Clears the earlier save question so that Single() below sees only the one
                   ' from Open.
                   Ui.Reset()
                   Ui.Answer = DialogResult.No   ' Open: the unsaved name is not saved
                   Datei_öffnen(f.ÖffnenToolStripMenuItem, file)
                   Assert.Equal("Erika Muster", CStr(f.Namen.Value))
                   Assert.Equal(#1/1/1946#, CDate(f.Gebdatum1.Value))
                   Assert.Equal(#1/1/2016#, CDate(f.Stichtag.Value))
                   Assert.Equal(500.0, CDbl(f.Betrag.Value))
                   ' The single message is Open's save question. Answered No, the file's values
                   ' replace the unsaved name.
                   Assert.StartsWith("Nicht gespeicherte Daten", Ui.Messages.Single())
                   ' The same file under ".Z1R", the ending BewGZeitrenteFileTests saves, is
                   ' refused here.
                   Fremdtyp_abgelehnt(f.ÖffnenToolStripMenuItem, f.TTs, file, "fall.Z1R")
               End Sub)
    End Sub

    <Fact>
    Public Sub Print_Excel_and_Pdf_of_the_result()
        Ui.Run(Sub()
                   Dim f = Start("Barwert einer Leibrente (gem. Bewertungsgesetz)")
                   f.Berechnen.PerformButtonClick()
                   ' Removes the trial message so that the dialog and export checks start empty.
                   Ui.Reset()
                   ' the short result goes to the print dialog (answered Cancel), the tableau to the preview
                   f.p.PerformButtonClick()
                   ' Ui.Dialogs holds one entry, the print dialog, and no preview was counted for
                   ' it.
                   Assert.Single(Ui.Dialogs)
                   f.BerechnungstableauToolStripMenuItem1.PerformClick()
                   Assert.True(Ui.PreviewPages.Single() >= 1)
                   Dim xls = Exporte(f.ToolStripExcel, f.PDF_Export)
                   ' Cell (0,0) of the sheet read back holds the calculator's title.
                   Assert.Equal("Barwert einer Leibrente", CStr(Ui.ReadExcel(xls)(0, 0)))
               End Sub)
    End Sub

    <Fact>
    Public Sub Dynamisation_with_a_step_limit_needs_a_step()
        Ui.Run(Sub()
                   Dim f = Start("Barwert einer Leibrente (gem. Bewertungsgesetz)")
                   ' Together, check4 with Anzahl 12 and check7 with a step count of 0 make the
                   ' dynamisation case that the check refuses.
                   f.check4.Checked = True
                   f.Anzahl.Value = 12
                   f.check7.Checked = True
                   f.DynAnz.Value = 0
                   f.Berechnen.PerformButtonClick()
                   Assert.StartsWith("Sie haben Dynamisierung gewählt. Die Anzahl der Dynamisierungsstufen", f.TTs.Text)
                   ' The field at fault gets the colour 255/160/122, the same mark
                   ' BewGZeitrenteTests checks on Datum1.
                   Assert.Equal(Drawing.Color.FromArgb(255, 160, 122), f.DynAnz.BackColor)

                   ' an empty valuation date is named by the input check
                   f.Stichtag.Value = Nothing
                   f.Berechnen.PerformButtonClick()
                   ' The dynamisation is still wrong here, yet the date message comes, so the date
                   ' check runs before the dynamisation check.
                   Assert.StartsWith("Bitte das Bewertungsdatum eingeben.", f.TTs.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub A_number_typed_into_an_empty_box_counts_as_a_change()
        Ui.Run(Sub()
                   Dim f = Start("Barwert einer Leibrente (gem. Bewertungsgesetz)")
                   Leeres_Zahlenfeld_geändert(f.Betrag, f.NeuToolStripMenuItem)
               End Sub)
    End Sub

    <Fact>
    Public Sub Ticking_a_minimum_or_maximum_term_opens_its_field()
        Ui.Run(Sub()
                   Dim f = Start("Barwert einer Leibrente (gem. Bewertungsgesetz)")
                   f.check2.Checked = True
                   f.check3.Checked = True
                   f.check2b.Checked = True
                   f.check3b.Checked = True
                   ' Each ticked box has enabled its own input; none of them is filled here.
                   Assert.True(f.Mindestdatum.Enabled)
                   Assert.True(f.Höchstdatum.Enabled)
                   Assert.True(f.MinJahre.Enabled)
                   Assert.True(f.MaxJahre.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub Present_value_table_counts_the_maximum_term_from_each_date()
        Ui.Run(Sub()
                   Dim f = Start("Barwert einer Leibrente (gem. Bewertungsgesetz)")
                   f.check3.Checked = True
                   ' check3 with 31.12.2025 sets the maximum term the table counts down.
                   f.Höchstdatum.Value = #12/31/2025#
                   f.BarwerttabelleToolStripMenuItem.PerformClick()
                   ' Anlage 9a caps the life factor: 10 years left on 01.01.2016 (7,745), 9 on 01.01.2017 (7,143)
                   Assert.Equal(92940.0, CDbl(f.fgT(1, 2)), 2)
                   ' 7,143 x 12.000 = 85.716: the cap is counted again from 01.01.2017 and not
                   ' kept at the first row's factor.
                   Assert.Equal(85716.0, CDbl(f.fgT(2, 2)), 2)
               End Sub)
    End Sub
End Class
