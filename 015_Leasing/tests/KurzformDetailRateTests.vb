Imports System.IO
Imports Leasing

''' <summary>Leasing_Kurzform, Leasing_Detail and Leasing_Rate, opened as the launcher's default instances.</summary>
Public Class KurzformDetailRateTests

    ''' <summary>
    ''' Every Kurzform test starts here. The launcher runs first in trial mode. New clears inputs
    ''' that an earlier test may have left in the shared default instance. Ui.Reset comes after New,
    ''' so the test's later checks of Ui.Messages see nothing that the clearing itself caused.
    ''' </summary>
    Private Shared Function Kurz() As Leasing_Kurzform
        Form1Tests.Start()
        Dim f = Ui.Show(Of Leasing_Kurzform)()
        f.NeuToolStripMenuItem.PerformClick()
        Ui.Reset()
        Return f
    End Function

    ''' <summary>30.000 € asset, 3.000 € special payment, 48 rates of 500 € in arrears, 10.000 € residual value.</summary>
    Private Shared Sub KurzInput(f As Leasing_Kurzform)
        ' These are the Kurzform figures that the Detail and Rate inputs below repeat in dated
        ' form, so all three forms should land on the same 9,51004 %.
        f.AK.Value = 30000
        f.Sz.Value = 3000
        f.Leasingrate.Value = 500
        f.Combo2.SelectedIndex = 0
        f.Ratenzahl.Value = 48
        f.restwert.Value = 10000
        ' Index 3 is the effective-rate method that the redraw test later moves away from, when it
        ' picks index 1.
        f.Combo1.SelectedIndex = 3
        ' The helper ends by computing, so each caller starts from a shown result, with p enabled
        ' and ErgBox visible.
        f.Berechnen.PerformClick()
    End Sub

    <Fact>
    Public Sub Kurzform_gives_total_payments_and_effective_rate()
        Ui.Run(Sub()
                   Dim f = Kurz()
                   KurzInput(f)
                   ' KurzInput has already clicked Berechnen, so an empty Ui.Messages means the
                   ' calculation raised no message box.
                   Assert.Empty(Ui.Messages)
                   ' 3.000 + 48 × 500 + 10.000; less the 30.000 asset value
                   Assert.Equal(37000.0, CDbl(f.Gesamtzahlungen.Value))
                   Assert.Equal(7000.0, CDbl(f.Zinskosten.Value))
                   ' PAngV: 27.000 = Σ 500 · q^(−k/12), k = 1…48, + 10.000 · q^(−4): i = 9,51004 %
                   Assert.Equal(9.51004, CDbl(Replace(CStr(f.effzins.Value), " %", "")), 3)
                   ' ErgBox becomes visible only when a result is shown, so this confirms the
                   ' click produced one.
                   Assert.True(f.ErgBox.Visible)
               End Sub)
    End Sub

    ''' <summary>The effective-rate table on show, the method changed from PAngV 2000 to AIDB 360: the table shown is the new one.</summary>
    <Fact>
    Public Sub Kurzform_redraws_the_shown_rate_table_for_another_method()
        Ui.Run(Sub()
                   Dim f = Kurz()
                   KurzInput(f)
                   ' The snapshot joins every cell of fgEffzins, row by row, with "|". Two
                   ' snapshots are equal only if the tables match cell for cell.
                   Dim tabelle = Function() String.Join("|", Enumerable.Range(0, f.fgEffzins.Rows.Count).SelectMany(Function(r) Enumerable.Range(0, f.fgEffzins.Cols.Count).Select(Function(c) CStr(f.fgEffzins(r, c)))))
                   ' Index 1 of Combo5 puts the effective-rate table on show, before the method is
                   ' changed.
                   f.Combo5.SelectedIndex = 1
                   Dim pangv = tabelle()
                   ' The method changes after a result and without Berechnen. The table on show
                   ' must therefore be redrawn by the change alone.
                   f.Combo1.SelectedIndex = 1
                   Dim gezeigt = tabelle()
                   ' Switching the view away and back rebuilds the table from the current state.
                   ' The second assert needs this rebuilt table to equal the one shown right after
                   ' the change. The first assert needs that table to differ from the PAngV one.
                   f.Combo5.SelectedIndex = 0 : f.Combo5.SelectedIndex = 1
                   Assert.NotEqual(pangv, gezeigt)
                   Assert.Equal(tabelle(), gezeigt)
               End Sub)
    End Sub

    ''' <summary>After a result, moving through the fields changes nothing; a rate typed as the field left before held it is a change.</summary>
    <Fact>
    Public Sub Kurzform_compares_each_field_with_its_own_value_on_entry()
        Ui.Run(Sub()
                   Dim f = Kurz()
                   KurzInput(f)
                   ' Focusing each field in turn, then pumping, lets the enter and leave handlers
                   ' run. The print button p stays enabled only if none of them counts as changed.
                   f.Combo2.Focus() : f.AK.Focus() : f.Sz.Focus() : f.Leasingrate.Focus() : Ui.Pump()
                   Assert.True(f.p.Enabled)
                   ' The rate changes to 3.000 and focus moves on, so the leave handler sees a
                   ' changed value and disables p until the next calculation.
                   f.Leasingrate.Value = 3000 : f.restwert.Focus() : Ui.Pump()
                   Assert.False(f.p.Enabled)
                   ' New asks whether to save the changed input. No clears the form without a Save
                   ' As dialog, so the shared instance is empty for the next test.
                   Ui.Answers.Enqueue(DialogResult.No) : f.NeuToolStripMenuItem.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub Kurzform_trial_forces_48_rates()
        Ui.Run(Sub()
                   Dim f = Kurz()
                   ' The trial check runs when the field is left. That is why focus moves to AK
                   ' and the messages are pumped before the asserts.
                   f.Ratenzahl.Focus()
                   f.Ratenzahl.Value = 60
                   f.AK.Focus()
                   Ui.Pump()
                   Assert.Equal(48, CInt(f.Ratenzahl.Value))
                   ' The trial notice is the only message, and it names the forced value.
                   Assert.Equal({Form1Tests.Trial & vbCr & "Anzahl Leasingraten = 48"}, Ui.Messages.ToArray())
               End Sub)
    End Sub

    <Fact>
    Public Sub Kurzform_saves_opens_prints_and_exports()
        Ui.Run(Sub()
                   Dim f = Kurz()
                   KurzInput(f)
                   Dim file = Ui.TestFile("kurz.LRK")
                   ' Ui.Files answers the next Save As or Open dialog with this path.
                   Ui.Files.Enqueue(file)
                   f.SpeichernUnterToolStripMenuItem1.PerformClick()
                   Assert.True(IO.File.Exists(file))
                   ' No answer is queued here, because the test expects New to clear the saved
                   ' input without asking.
                   f.NeuToolStripMenuItem.PerformClick()
                   Assert.Equal(0.0, CDbl(f.AK.Value))
                   Ui.Files.Enqueue(file)
                   f.ÖffnenToolStripMenuItem.PerformClick()
                   Assert.Equal(30000.0, CDbl(f.AK.Value))
                   Assert.Equal(10000.0, CDbl(f.restwert.Value))
                   Assert.Equal(48, CInt(f.Ratenzahl.Value))
                   ' Opening restores the inputs, and KurzInput computes again, so the print and
                   ' the exports below run on a fresh result.
                   KurzInput(f)
                   Dim xls = Form1Tests.DruckenExportieren(f.p, f.ToolStripExcel, f.PDF_Export)
                   ' Cell (0, 2) of the exported sheet is the header "Betrag".
                   Assert.Equal("Betrag", Ui.ReadExcel(xls)(0, 2))
                   IO.File.Delete(file)
               End Sub)
    End Sub

    ''' <summary>
    ''' This is Friend so that tests in other classes can reuse it. It follows the same start, New
    ''' and Reset order as Kurz.
    ''' </summary>
    Friend Shared Function Detail() As Leasing_Detail
        Form1Tests.Start()
        Dim f = Ui.Show(Of Leasing_Detail)()
        f.NeuToolStripMenuItem.PerformClick()
        Ui.Reset()
        Return f
    End Function

    ''' <summary>As in the short form, from 01.01.2010: 48 monthly rates from 01.02.2010, the residual value with the last rate.</summary>
    Friend Shared Sub DetailInput(f As Leasing_Detail)
        ' The acquisition and the special payment both fall on 01.01.2010. The 48 monthly rates
        ' from 01.02.2010 end on 01.01.2014, the same date as the residual value.
        f.AK.Value = 30000 : f.AK_Datum.Value = #1/1/2010#
        f.Sz.Value = 3000 : f.Sz_Datum.Value = #1/1/2010#
        f.Leasingrate.Value = 500
        f.Leasing_Datum.Value = #2/1/2010#
        f.combo2.SelectedIndex = 0
        f.Ratenzahl.Value = 48
        f.Datum_letzteRate.Value = #1/1/2014#
        f.check3.Checked = False
        f.RW_Datum.Value = #1/1/2014#
        f.restwert.Value = 10000
        f.Combo1.SelectedIndex = 3
    End Sub

    ''' <summary>
    ''' These are DetailInput's dates and amounts, with the rate left out. The target effective rate
    ''' is Kurzform's 9,51004 %, so solving backwards should give 500 €.
    ''' </summary>
    Friend Shared Sub RateInput(f As Leasing_Rate)
        f.AK.Value = 30000 : f.AK_Datum.Value = #1/1/2010#
        f.Sz.Value = 3000 : f.Sz_Datum.Value = #1/1/2010#
        f.EffzivorSteu.Value = 9.51004
        f.Leasing_Datum.Value = #2/1/2010#
        f.combo2.SelectedIndex = 0
        f.Ratenzahl.Value = 48
        f.Datum_letzteRate.Value = #1/1/2014#
        f.check3.Checked = False
        f.RW_Datum.Value = #1/1/2014#
        f.restwert.Value = 10000
        f.Combo1.SelectedIndex = 3
    End Sub

    <Fact>
    Public Sub Detail_gives_the_effective_rate_before_taxes()
        Ui.Run(Sub()
                   Dim f = Detail()
                   DetailInput(f)
                   f.Berechnen.PerformClick()
                   Assert.Empty(Ui.Messages)
                   ' The dated schedule gives the same rate as the period-based short form, to 3
                   ' decimals.
                   Assert.Equal(9.51004, CDbl(Replace(CStr(f.effzins.Value), " %", "")), 3)
                   ' 48 × 500 = 24.000.
                   Assert.Equal(24000.0, CDbl(f.Leasingraten.Value))
                   ' 3.000 + 24.000 + 10.000 = 37.000.
                   Assert.Equal(37000.0, CDbl(f.GesZnSt.Value))
                   ' "--" is shown while no after-tax calculation was asked for. With taxes on, it
                   ' is replaced, as the next test checks.
                   Assert.Equal("--", CStr(f.EZinSt.Value))
                   Assert.Equal(3, f.Combo5.Items.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub Detail_after_taxes_uses_the_income_tax_table()
        Ui.Run(Sub()
                   Dim f = Detail()
                   DetailInput(f)
                   ' Check2 switches on the after-tax path. The two radio buttons pick the options
                   ' that the comments below read as cash basis and basic tariff.
                   f.Check2.Checked = True
                   f.rb3.Checked = True
                   f.rb6.Checked = True
                   f.Berechnen.PerformClick()
                   Assert.Empty(Ui.Messages)
                   ' With taxes on, the view list grows from 3 entries to 6.
                   Assert.Equal(6, f.Combo5.Items.Count)
                   ' 2010, cash basis: 3.000 special payment + 11 rates of 500 off the seeded 50.000 zvE (basic tariff)
                   Assert.Equal(2010, CInt(f.fgSteu(1, 1)))
                   Assert.Equal(8500.0, CDbl(f.fgSteu(1, 4)))
                   ' § 32a EStG 2010: ESt(50.000) 12.847 − ESt(41.500) 9.554; SolZ 5,5 %: 706,58 − 525,47
                   Assert.Equal(3293.0, CDbl(f.fgSteu(1, 9)))
                   Assert.Equal(181.11, CDbl(f.fgSteu(1, 10)), 2)
                   Assert.NotEqual("--", CStr(f.EZinSt.Value))
               End Sub)
    End Sub

    <Fact>
    Public Sub Detail_saves_opens_prints_and_exports()
        Ui.Run(Sub()
                   Dim f = Detail()
                   DetailInput(f)
                   f.Berechnen.PerformClick()
                   ' The helper saves, clears with New and reopens, so the asserts below read
                   ' values restored from the file.
                   Dim file = Form1Tests.SpeichernNeuÖffnen(f.SpeichernUnterToolStripMenuItem1, f.NeuToolStripMenuItem, f.ÖffnenToolStripMenuItem, "det.LRD")
                   Assert.Equal(30000.0, CDbl(f.AK.Value))
                   ' The rate date survives the round trip as a date, not only as text.
                   Assert.Equal(#2/1/2010#, CDate(f.Leasing_Datum.Value))
                   f.Berechnen.PerformClick()
                   Form1Tests.DruckenExportieren(f.p, f.ToolStripExcel, f.PDF_Export)
                   IO.File.Delete(file)
               End Sub)
    End Sub

    ''' <summary>Closing with a changed input, Yes to saving and the Save As dialog cancelled: the form stays open.</summary>
    <Fact>
    Public Sub Detail_stays_open_when_the_save_on_closing_is_cancelled()
        Ui.Run(Sub()
                   Dim f = Detail()
                   ' Focus, a change and a focus move, then a pump, let the leave handler mark the
                   ' input as changed. Without this step Close would not ask to save.
                   f.AK.Focus() : f.AK.Value = 5000 : f.Sz.Focus() : Ui.Pump()
                   ' Yes goes to the save prompt. No file is queued for the Save As dialog, so the
                   ' save does not complete and the Close is expected to stop.
                   Ui.Answers.Enqueue(DialogResult.Yes)
                   f.Close()
                   Assert.True(f.Visible)
                   Assert.Equal(5000.0, CDbl(f.AK.Value))
                   ' No discards the change, so this second Close actually closes the form.
                   Ui.Answers.Enqueue(DialogResult.No)
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub Rate_solves_the_rate_for_a_target_effective_rate()
        Ui.Run(Sub()
                   Form1Tests.Start()
                   Dim f = Ui.Show(Of Leasing_Rate)()
                   f.NeuToolStripMenuItem.PerformClick()
                   Ui.Reset()
                   RateInput(f)
                   f.Berechnen.PerformClick()
                   Assert.Empty(Ui.Messages)
                   ' the short form's case backwards: 9,51004 % gives the 500 € rate
                   Assert.Equal(500.0, CDbl(f.Leas_Rate.Value), 1)
               End Sub)
    End Sub

    <Fact>
    Public Sub Rate_saves_opens_prints_and_exports()
        Ui.Run(Sub()
                   Form1Tests.Start()
                   Dim f = Ui.Show(Of Leasing_Rate)()
                   f.NeuToolStripMenuItem.PerformClick()
                   Ui.Reset()
                   RateInput(f)
                   f.Berechnen.PerformClick()
                   Dim file = Form1Tests.SpeichernNeuÖffnen(f.SpeichernUnterToolStripMenuItem1, f.NeuToolStripMenuItem, f.ÖffnenToolStripMenuItem, "rate.LRR")
                   ' The target rate comes back from the file exactly, to 5 decimals.
                   Assert.Equal(9.51004, CDbl(f.EffzivorSteu.Value), 5)
                   f.Berechnen.PerformClick()
                   Form1Tests.DruckenExportieren(f.p, f.ToolStripExcel, f.PDF_Export)
                   IO.File.Delete(file)
               End Sub)
    End Sub
End Class
