Imports System.IO
Imports Leibrenten

' Trial mode: 10 % and 1.000 € a year from 31.12.2020 out of 2.500 € on 31.12.2019; interest
' credited yearly (30/360); from 31.12.2021 the rate is 5 %; 25 % tax above 200 € a year:
'   31.12.2020: 2.500 + 250 - 0,25 x 50 - 1.000 = 1.737,50
'   31.12.2021: 1.737,50 + 173,75 - 1.000       =   911,25
'   31.12.2022: 911,25 + 45,56 - 1.000           =   -43,19 (on 30.12.2022 still 956,81)
' The capital lasts until the payment of 31.12.2022, whose balance lies nearer to 0.
Public Class RenteEntnahmedauerTests

    ''' <summary>
    ''' Starting case of the worked example above: 2.500 € on 31.12.2019, yearly payments from
    ''' 31.12.2020, a rate change to 5 % from 31.12.2021 and a tax row with a 200 € allowance. No
    ''' end date is set, since the duration is the result.
    ''' </summary>
    Friend Shared Function Start() As Rente_Entnahmedauer
        Dim f = Open(Of Rente_Entnahmedauer)("Entnahmedauer einer Zeitrente")
        f.NeuToolStripMenuItem.PerformClick()
        f.Anfvermögen.Value = 2500
        f.Anfdatum.Value = #12/31/2019#
        f.ratdatum1.Value = #12/31/2020#
        f.combo1.SelectedIndex = 11   ' every 12 months
        f.Combo4.SelectedIndex = 5    ' yearly interest
        f.fgzins(1, 1) = "31.12.2021"
        f.fgzins(1, 2) = "5"
        f.check6.Checked = True
        For Each c In {1, 2, 3, 4, 5}
            ' Columns 1 to 5 get year 2020, allowance 200, Grundtarif, 0 used and 25 %. The first,
            ' empty entry is never read.
            f.fgV(1, c) = {"", "2020", "200", "Grundtarif", "0", "25"}(c)
        Next
        Ui.Reset()
        Return f
    End Function

    ''' <summary>
    ''' Two points bracket the end. On 31.12.2022 the balance is -43,19. A day earlier it is still
    ''' 911,25 + 45,56 = 956,81. Interest totals 250 + 173,75 + 45,56 = 469,31. Only the 2020
    ''' interest of 250 exceeds the 200 € allowance, so the tax is 0,25 x 50 = 12,50.
    ''' </summary>
    <Fact>
    Public Sub Duration_with_a_rate_change_and_taxes_in_trial_mode()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.Berechnen.PerformClick()
                   Assert.StartsWith(Trial, Ui.Messages.Single())
                   Assert.Equal(#12/31/2022#, CDate(f.DatumU.Value))
                   Assert.Equal(-43.19, CDbl(f.KoStandU.Value), 2)
                   Assert.Equal(#12/30/2022#, CDate(f.DatumO.Value))
                   Assert.Equal(956.81, CDbl(f.KoStandO.Value), 2)
                   Assert.Equal(-43.19, CDbl(f.EV.Value), 2)
                   Assert.Equal(469.31, CDbl(f.Gesamtzinsen.Value), 2)
                   Assert.Equal(12.5, CDbl(f.Tax.Value), 2)
                   Assert.True(f.ErgBox.Visible)
               End Sub)
    End Sub

    ''' <summary>
    ''' Same helper call as for the other forms, with the interest box and the New item.
    ''' </summary>
    <Fact>
    Public Sub A_number_typed_into_an_empty_box_counts_as_a_change()
        Ui.Run(Sub()
                   Dim f = Start()
                   Leeres_Zahlenfeld_geändert(f.Zins, f.NeuToolStripMenuItem)
               End Sub)
    End Sub

    ''' <summary>
    ''' Same summary check as for the Anfangskapital form: method 1 is "AIDB (360)", and the
    ''' effective rate matches the effzins box.
    ''' </summary>
    <Fact>
    Public Sub The_summary_view_follows_the_calculation_method()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.Berechnen.PerformClick()
                   f.Combo5.SelectedIndex = 4
                   f.Combo6.SelectedIndex = 1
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
                   f.fgzins.Select(1, 2)
                   Ui.Press(f.fgzins, Keys.Delete)
                   Assert.Equal("", CStr(f.fgzins(1, 1)))
                   Assert.NotEqual("Das eingegebene Datum war fehlerhaft", f.TTs.Text)
                   Assert.False(f.ErgBox.Visible)
                   ' Here the existing change is dated 31.12.2021, so the earlier change typed by
                   ' the helper falls on 30.06.2021 and must sort above it.
                   Assert.Equal({"30.06.2021", "8", "31.12.2021", "5"}, Frühere_Zinsänderung_eingeben(f, f.fgzins, f.TabA, f.Zins, 2021))
               End Sub)
    End Sub

    ''' <summary>
    ''' Typing a note and leaving the tab shows no input message. The note still counts as unsaved,
    ''' because New answered No raises exactly one prompt.
    ''' </summary>
    <Fact>
    Public Sub An_edited_note_is_offered_for_saving()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.Activate()
                   f.TabA.SelectedIndex = 3
                   Ui.Type(f.Notiz, "Kunde A")
                   f.TabA.SelectedIndex = 0
                   f.Zins.Focus()
                   Ui.Pump()
                   Assert.Equal("", f.TTs.Text)
                   Ui.Answer = DialogResult.No
                   f.NeuToolStripMenuItem.PerformClick()
                   Assert.StartsWith("Nicht gespeicherte Daten", Ui.Messages.Single())
               End Sub)
    End Sub

    ''' <summary>
    ''' With 100.000 €, the yearly interest at the trial rate of 10 % is far above the 1.000 €
    ''' payment. The capital never runs out, so the 150-year limit message ends the run.
    ''' </summary>
    <Fact>
    Public Sub A_capital_that_outlasts_150_years_and_too_small_a_capital_give_messages()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.Anfvermögen.Value = 100000
                   f.Berechnen.PerformClick()
                   Assert.StartsWith("Das Programm berechnet nur bis zu 150 Jahren.", Ui.Messages.Last())
                   Assert.False(f.ErgBox.Visible)
                   ' 900 € is less than the first payment of 1.000 €, so the input check stops the
                   ' run before any schedule exists.
                   f.Anfvermögen.Value = 900
                   f.Berechnen.PerformClick()
                   Assert.Equal("Das Anfangsvermögen muss mindestens so groß sein wie die erste Rentenzahlung.", f.TTs.Text)
                   Assert.False(f.ErgBox.Visible)
               End Sub)
    End Sub
End Class

Public Class RenteEntnahmedauerFileTests

    ''' <summary>
    ''' Start plus one computation, shared by the file tests below.
    ''' </summary>
    Private Shared Function Berechnet() As Rente_Entnahmedauer
        Dim f = RenteEntnahmedauerTests.Start()
        f.Berechnen.PerformClick()
        Ui.Reset()
        Return f
    End Function

    ''' <summary>
    ''' The exported schedule must open with "Startkapital" and the typed 2.500 €, which trial mode
    ''' keeps here.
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
                   Assert.Equal(2500.0, CDbl(back(2, 3)), 2)
               End Sub)
    End Sub

    ''' <summary>
    ''' Saving as plan.ZRE writes side files tagged ZinsRE and fgVRE with the base name "plan". New
    ''' sets the starting capital to 0. Opening restores the inputs, and recomputing must reach
    ''' 31.12.2022 again.
    ''' </summary>
    <Fact>
    Public Sub Save_new_and_open_restore_inputs_rate_changes_and_taxes()
        Ui.Run(Sub()
                   Dim f = Berechnet()
                   Dim file = Speichern_unter(f.SpeichernUnterToolStripMenuItem1, "plan.ZRE")
                   Dim dir = Path.GetDirectoryName(file)
                   Assert.True(IO.File.Exists(Path.Combine(dir, "Ratenkredit_ZinsRE_plan")))
                   Assert.True(IO.File.Exists(Path.Combine(dir, "Ratenkredit_fgVRE_plan")))
                   f.ToolStripButtonNeu.PerformClick()
                   Assert.Equal(0.0, CDbl(f.Anfvermögen.Value))
                   Assert.Equal("", CStr(f.fgzins(1, 1)))
                   Assert.False(f.ErgBox.Visible)
                   Datei_öffnen(f.ÖffnenToolStripMenuItem, file)
                   Assert.Equal(2500.0, CDbl(f.Anfvermögen.Value))
                   Assert.Equal(#12/31/2019#, CDate(f.Anfdatum.Value))
                   Assert.Equal(#12/31/2020#, CDate(f.ratdatum1.Value))
                   Assert.Equal(5, f.Combo4.SelectedIndex)
                   Assert.True(f.check6.Checked)
                   Assert.Equal("31.12.2021", CStr(f.fgzins(1, 1)))
                   Assert.Equal("200", CStr(f.fgV(1, 2)))
                   Assert.Empty(Ui.Messages)
                   f.Berechnen.PerformClick()
                   Assert.Equal(#12/31/2022#, CDate(f.DatumU.Value))
                   ' The helper gets the saved file and the name plan.ZRA, the extension the
                   ' Anfangskapital tests save under.
                   Fremdtyp_abgelehnt(f.ÖffnenToolStripMenuItem, f.TTs, file, "plan.ZRA")
               End Sub)
    End Sub

    ''' <summary>
    ''' The plan is saved before the note is typed. Yes must write the note into that file before it
    ''' is opened. Otherwise opening would bring back the earlier, empty note instead of "Kunde A".
    ''' </summary>
    <Fact>
    Public Sub Open_offers_to_save_an_edited_note_first()
        Ui.Run(Sub()
                   Dim f = RenteEntnahmedauerTests.Start()
                   Dim file = Speichern_unter(f.SpeichernUnterToolStripMenuItem1, "notiz.ZRE")
                   f.Activate()
                   f.TabA.SelectedIndex = 3
                   Ui.Type(f.Notiz, "Kunde A")
                   f.TabA.SelectedIndex = 0
                   f.Zins.Focus()
                   Ui.Pump()
                   Ui.Reset()
                   Ui.Answer = DialogResult.Yes   ' save the note, then open the plan
                   Datei_öffnen(f.ÖffnenToolStripMenuItem, file)
                   Assert.StartsWith("Nicht gespeicherte Daten", Ui.Messages.Single())
                   Assert.Equal("Kunde A", f.Notiz.Text)
               End Sub)
    End Sub
End Class
