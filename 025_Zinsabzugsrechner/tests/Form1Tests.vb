Imports System.IO
Imports System.Reflection
Imports Zinsabzugsrechner

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Form1Tests

    ''' <summary>
    ''' OnKeyPress is protected on Control, so it is fetched through reflection with Instance and
    ''' NonPublic flags; Tippe calls it to raise a key press on the grid or on its open editor, and
    ''' any handler on that control can then set Handled to reject the key.
    ''' </summary>
    Private Shared ReadOnly KeyPress As MethodInfo = GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic)

    ' The settings file of the partner count (Module1 is touched on the UI thread only)
    Private Shared Function Anzahl() As String
        Return Path.Combine(Module1.appdatapath, "Gesellschafter_Anzahl")
    End Function

    ''' <summary>The program after its start (behind the licence check), reset through Neu.</summary>
    Private Shared Function Start(Optional jahr As String = "2010", Optional partner As Integer = 2) As Form1
        ' The partner-count settings file is removed first so that Neu uses the program's own
        ' default and a count stored by an earlier test cannot change this one.
        Ui.Deleted(Anzahl)
        Dim f = Ui.Fresh(Of Form1)(Sub(x) x.ToolStripButtonNeu.PerformClick())
        ' The combo index is the partner count minus one, so the default of 2 partners selects
        ' index 1, which the save-and-open test expects again after reopening.
        f.combo1.SelectedIndex = partner - 1
        ' Setting Text picks the matching year entry, so the year-change handlers run just as when
        ' a user chooses the year, including the save of the old year and the load of the new one.
        f.Combo2.Text = jahr
        Return f
    End Function

    ''' <summary>Types text into a cell key by key through the grid's editor, then leaves the cell.</summary>
    Private Shared Sub Tippe(f As Form1, row As Integer, col As Integer, text As String)
        f.fg1.Select(row, col)
        For Each ch In text
            ' The two-argument If returns the first value that is not Nothing: before the first
            ' key the grid has no editor and the key goes to the grid, while later keys go to the
            ' editor it opened.
            Dim target As Control = If(f.fg1.Editor, f.fg1)
            Dim e As New KeyPressEventArgs(ch)
            KeyPress.Invoke(target, {e})
            ' Raising OnKeyPress directly inserts no character into a TextBox, so a key left
            ' unhandled is written in by hand; a key the form's filter marked Handled is dropped,
            ' as a rejected keystroke would be.
            If target IsNot f.fg1 AndAlso Not e.Handled Then CType(target, TextBox).SelectedText = ch
        Next
        ' Moving to another cell ends the edit, so the typed value is in the grid before the test
        ' reads any result.
        f.fg1.Select(3, 1)
    End Sub

    Private Shared Function N(f As Form1, row As Integer, col As Integer) As Double
        ' An empty cell is Nothing and counts as 0, so a test can assert 0 on a cell the form left
        ' blank.
        Return CDbl(If(f.fg1(row, col), 0))
    End Function

    Private Shared Sub Gleich(expected As Double, actual As Double)
        ' xUnit rounds both values to 2 decimals before comparing, so 12.53 and 12.534 count as
        ' equal.
        Assert.Equal(expected, actual, 2)
    End Sub

    ' Partner 1: drawings 150.000, contributions 10.000, profit 60.000, interest 20.000 of which
    ' 5.000 on fixed assets; partner 2: drawings 40.000, profit 60.000, interest 10.000.
    Private Shared Sub Beispiel(f As Form1)
        ' Rows 10, 15, 20, 46 and 49 take drawings, contributions, profit, interest and interest
        ' on fixed assets; partners use every second column from 11, so 11, 13, 15 are partners 1
        ' to 3.
        Tippe(f, 10, 11, "150000") : Tippe(f, 15, 11, "10000") : Tippe(f, 20, 11, "60000")
        Tippe(f, 46, 11, "20000") : Tippe(f, 49, 11, "5000")
        Tippe(f, 10, 13, "40000") : Tippe(f, 20, 13, "60000") : Tippe(f, 46, 13, "10000")
    End Sub

    <Fact>
    Public Sub Start_runs_the_licence_check_and_ends_in_trial_mode()
        Ui.Run(Sub()
                   Dim f = Start()
                   Assert.False(Module1.KZOT)
                   Assert.Equal("Testversion", f.ToolStripStatusLabel1.Text)
                   Assert.True(File.Exists(Path.Combine(Module1.CheckDateiPfad, "RTUGHI")))
               End Sub)
    End Sub

    <Fact>
    Public Sub Interest_add_back_for_a_partnership_of_two()
        Ui.Run(Sub()
                   Dim f = Start()
                   Beispiel(f)
                   ' over-withdrawal 150.000 - 10.000 - 60.000 = 80.000, 6 % = 4.800
                   Gleich(80000, N(f, 41, 11)) : Gleich(4800, N(f, 42, 11))
                   ' partner 2: under-withdrawal 20.000, nothing to add back
                   Gleich(20000, N(f, 40, 13)) : Gleich(0, N(f, 54, 13))
                   ' 2.050 split by the interest shares 15.000 : 10.000 = 60 % : 40 %
                   Gleich(60, N(f, 53, 11)) : Gleich(1230, N(f, 51, 11)) : Gleich(820, N(f, 51, 13))
                   ' cap 15.000 - 1.230 = 13.770 > 4.800: 4.800 added back, profit 64.800
                   Gleich(13770, N(f, 52, 11)) : Gleich(4800, N(f, 54, 11))
                   ' Column 10 holds the total over the partners: 64.800 for partner 1 plus the
                   ' unchanged 60.000 of partner 2 gives 124.800.
                   Gleich(64800, N(f, 61, 11)) : Gleich(124800, N(f, 61, 10))
                   ' trade tax (from 2008): interest booked 30.000 less the 4.800 not deductible
                   Gleich(25200, N(f, 79, 10))
                   ' Row 7 shows the currency of the year: "DM" up to 2001 and "€" from 2002, as
                   ' the year-switch test checks.
                   Assert.Equal("€", f.fg1(7, 11))
               End Sub)
    End Sub

    <Fact>
    Public Sub Trade_tax_share_of_uncovered_debts_rounds_a_half_up()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' as Beispiel, but drawings 130.450 (over-withdrawal 60.450, 6 % = 3.627 added back)
                   ' and interest 15.000, so 25.000 less 5.000 on fixed assets
                   Tippe(f, 10, 11, "130450") : Tippe(f, 15, 11, "10000") : Tippe(f, 20, 11, "60000")
                   Tippe(f, 46, 11, "15000") : Tippe(f, 49, 11, "5000")
                   Tippe(f, 10, 13, "40000") : Tippe(f, 20, 13, "60000") : Tippe(f, 46, 13, "10000")
                   Gleich(3627, N(f, 54, 11))
                   ' 100 x 16.373 / 20.000 = 81,865 %, so 81,87 % of 20.000 = 16.374 plus the 5.000
                   Gleich(21374, N(f, 79, 10))
               End Sub)
    End Sub

    <Fact>
    Public Sub Trade_tax_add_back_of_2007_takes_half_of_the_long_term_interest_and_2008_none()
        Ui.Run(Sub()
                   Dim f = Start("2007")
                   Beispiel(f)
                   Tippe(f, 65, 11, "8000")
                   ' 80,8 % of the long-term interest 8.000 less the 5.000 on fixed assets = 2.424
                   Gleich(2424, N(f, 78, 10)) : Gleich(7424, N(f, 79, 10)) : Gleich(3712, N(f, 80, 10))
                   f.Combo2.Text = "2008"
                   Gleich(0, N(f, 80, 10))
               End Sub)
    End Sub

    <Fact>
    Public Sub Partner_count_switch_in_2001_keeps_the_DM_reduction_amount()
        Ui.Run(Sub()
                   Dim f = Start("2001", 3)
                   f.combo1.SelectedIndex = 1
                   ' Column 10 is the total of the reduction amount; in 2001 the grid is in DM,
                   ' and the total stays 4.000 after dropping from 3 partners to 2, while 2010
                   ' splits 2.050.
                   Gleich(4000, N(f, 51, 10))
               End Sub)
    End Sub

    <Fact>
    Public Sub Cell_rules_lock_cells_and_filter_keys()
        Ui.Run(Sub()
                   Dim f = Start()
                   Tippe(f, 41, 11, "5")
                   ' Row 41 is a computed row, so the typed 5 is refused, the tooltip TTs shows
                   ' the warning and the cell stays empty.
                   Assert.Equal("Gesperrte Zelle ! Eingabe nur in den gelben Feldern möglich !", f.TTs.Text)
                   Gleich(0, N(f, 41, 11))
                   ' Column 12 lies between two partner columns and is locked as well.
                   Tippe(f, 10, 12, "7")
                   Assert.Equal("Gesperrte Zelle ! Eingabe nur in den gelben Feldern möglich !", f.TTs.Text)
                   ' In the drawings row the minus, the letter and the second comma are dropped,
                   ' so "12,53" is left and read as 12.53; the profit row below accepts a leading
                   ' minus, giving -500.
                   Tippe(f, 10, 11, "-1a2,5,3")
                   Gleich(12.53, N(f, 10, 11))
                   ' A valid entry clears the warning again.
                   Assert.Equal("", f.TTs.Text)
                   Tippe(f, 20, 11, "-500")
                   Gleich(-500, N(f, 20, 11))
                   ' the loss leaves the whole 12,53 drawn as over-withdrawal and 500 loss to carry
                   Gleich(12.53, N(f, 41, 11)) : Gleich(500, N(f, 39, 11))
               End Sub)
    End Sub

    <Fact>
    Public Sub Partner_count_switch_asks_before_clearing_special_balances()
        Ui.Run(Sub()
                   Dim f = Start()
                   Tippe(f, 11, 13, "900")
                   ' Ui.Answers queues the reply to the next message box; Cancel refuses the
                   ' switch to one partner, so combo1 returns to index 1 and partner 2's 900 in
                   ' row 11 stays.
                   Ui.Answers.Enqueue(DialogResult.Cancel)
                   f.combo1.SelectedIndex = 0
                   Assert.StartsWith("Sie haben als Anzahl Gesellschafter = 1 gewählt", Ui.Messages.Single())
                   Assert.Equal(1, f.combo1.SelectedIndex)
                   Gleich(900, N(f, 11, 13))
                   ' The second attempt asks again and goes through: row 11 of partner 2 is
                   ' emptied and the row is hidden with height 0.
                   f.combo1.SelectedIndex = 0
                   Assert.Equal(2, Ui.Messages.Count)
                   Assert.Null(f.fg1(11, 13))
                   Assert.Equal(0, f.fg1.Rows(11).Height)
               End Sub)
    End Sub

    <Fact>
    Public Sub Partner_count_switch_cancelled_asks_once_and_keeps_every_partners_balances()
        Ui.Run(Sub()
                   Dim f = Start(partner:=3)
                   Tippe(f, 11, 13, "900") : Tippe(f, 11, 15, "700")
                   Ui.Answers.Enqueue(DialogResult.Cancel)
                   f.combo1.SelectedIndex = 0
                   ' Partners 2 and 3 both hold a row 11 balance, yet the form asks only once and
                   ' a single Cancel keeps both.
                   Assert.Single(Ui.Messages)
                   Assert.Equal(2, f.combo1.SelectedIndex)
                   Gleich(900, N(f, 11, 13)) : Gleich(700, N(f, 11, 15))
               End Sub)
    End Sub

    <Fact>
    Public Sub Default_partner_count_from_the_settings_dialog_is_used_by_New()
        Ui.Run(Sub()
                   Dim f = Start()
                   Dim dlg = Ui.DefaultInstance(Of Gesellschafter)()
                   ' The settings dialog is modal, so a Shown handler picks 3 partners (index 2)
                   ' and confirms it, closing the dialog without user input.
                   AddHandler dlg.Shown, Sub()
                                             dlg.combo1.SelectedIndex = 2
                                             dlg.Button1.PerformClick()
                                         End Sub
                   f.ToolStripMenuItem4.PerformClick()
                   Assert.Equal({"Die Einstellung wird erst beim Neustart oder Neuanlage eines Mandanten wirksam."}, Ui.Messages.ToArray())
                   f.NeuToolStripMenuItem.PerformClick()
                   ' Only Neu applies the stored default: 3 partners, the third column labelled 3
                   ' in row 5 and the fourth partner column 17 hidden with width 0.
                   Assert.Equal(2, f.combo1.SelectedIndex)
                   Assert.Equal(3, f.fg1(5, 15))
                   Assert.Equal(0, f.fg1.Cols(17).Width)
                   ' The stored default is removed again; Start also deletes it before each test.
                   File.Delete(Anzahl)
               End Sub)
    End Sub

    <Fact>
    Public Sub Year_switch_stores_each_year_and_converts_DM_into_euro()
        Ui.Run(Sub()
                   Dim f = Start("2001")
                   Assert.Equal("DM", f.fg1(7, 11))
                   Tippe(f, 10, 11, "195583")
                   f.Combo2.Text = "2002"
                   Assert.Equal("€", f.fg1(7, 11))
                   Assert.Null(f.fg1(10, 11))
                   ' 195.583 DM carried over at the fixed rate 1,95583 = 100.000 €
                   Gleich(100000, N(f, 34, 11))
                   ' Row 42 is 6 % of that 100.000, that is 6.000.
                   Gleich(6000, N(f, 42, 11))
                   f.Combo2.Text = "2001"
                   ' Back in 2001 the stored amount is shown in DM again, unconverted.
                   Gleich(195583, N(f, 10, 11))
               End Sub)
    End Sub

    <Fact>
    Public Sub Delete_leaves_a_computed_carry_over_and_its_result_alone()
        Ui.Run(Sub()
                   Dim f = Start("2009")
                   Tippe(f, 10, 11, "80000") : Tippe(f, 20, 11, "30000")
                   f.Combo2.Text = "2010"
                   f.fg1.Select(34, 11)
                   ' The carry-over in row 34 comes from 2009, 80.000 drawn less 30.000 profit;
                   ' pressing Delete there removes neither it nor the row 41 result built on it.
                   Ui.Press(f.fg1, Keys.Delete)
                   f.fg1.Select(3, 1)
                   Gleich(50000, N(f, 34, 11)) : Gleich(50000, N(f, 41, 11))
               End Sub)
    End Sub

    <Fact>
    Public Sub Kurzergebnis_tab_and_notes_per_year()
        Ui.Run(Sub()
                   Dim f = Start()
                   Beispiel(f)
                   f.TabC.SelectedIndex = 2
                   f.QE.Text = "Notiz 2010"
                   ' combo2_SelectedIndexChanged writes this caption on each year change.
                   Assert.Equal("Notizen für 2010", f.Groupbox_Notizen.Text)
                   f.TabC.SelectedIndex = 1
                   ' One header row plus one row per partner gives 3 rows for two partners.
                   Assert.Equal(3, f.fg2.Rows.Count)
                   Assert.Equal("G 2 :", f.fg2(2, 0))
                   Gleich(150000, f.fg2(1, 1)) : Gleich(80000, f.fg2(1, 4))
                   Gleich(4800, f.fg2(1, 6)) : Gleich(64800, f.fg2(1, 7))
                   ' Column 5 holds partner 2's under-withdrawal of 20.000, matching grid row 40.
                   Gleich(20000, f.fg2(2, 5))
                   f.TabC.SelectedIndex = 0
                   f.Combo2.Text = "2011"
                   ' Notes are kept per year: 2011 starts empty and 2010 gets its note back.
                   Assert.Equal("", f.QE.Text)
                   f.Combo2.Text = "2010"
                   Assert.Equal("Notiz 2010", f.QE.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Save_as_save_open_and_new()
        Ui.Run(Sub()
                   Dim datei = Ui.TestFile("zar_test.ZAR")
                   Dim f = Start()
                   Beispiel(f)
                   ' closing with the changes: Yes, then the save dialog cancelled, keeps them
                   Ui.Answers.Enqueue(DialogResult.Yes)
                   f.Close()
                   Assert.True(f.Visible)
                   Ui.Answers.Enqueue(DialogResult.Yes)
                   Ui.Answers.Enqueue(DialogResult.Yes)
                   f.BeendenToolStripMenuItem.PerformClick()
                   ' The exit menu item takes both Yes answers; with no file queued for the save
                   ' dialog the program stays open.
                   Assert.True(f.Visible)
                   ' The messages so far are cleared, so the empty check at the end covers only
                   ' saving, new and opening.
                   Ui.Messages.Clear()
                   ' Ui.Files queues the file name the next file dialog returns.
                   Ui.Files.Enqueue(datei)
                   f.SpeichernUnterToolStripMenuItem1.PerformClick()
                   Assert.True(File.Exists(datei))
                   Assert.Equal(datei, f.TTs.Text)
                   Tippe(f, 24, 11, "1000")
                   ' No file name is queued here, yet the 1.000 of row 24 is there after
                   ' reopening, so a plain save writes to the file chosen by save-as.
                   f.ToolStripButtonSpeichern.PerformClick()

                   f.NeuToolStripMenuItem.PerformClick()
                   ' Neu goes back to 1999 with an empty grid.
                   Assert.Equal("1999", f.Combo2.Text)
                   Assert.Null(f.fg1(10, 11))

                   Ui.Files.Enqueue(datei)
                   f.ÖffnenToolStripMenuItem.PerformClick()
                   Assert.Equal("2010", f.Combo2.Text)
                   Assert.Equal(1, f.combo1.SelectedIndex)
                   Gleich(150000, N(f, 10, 11)) : Gleich(1000, N(f, 24, 11))
                   ' the non-deductible 1.000 adds to profit: over-withdrawal 79.000, 6 % = 4.740
                   Gleich(4740, N(f, 54, 11))
                   Assert.Empty(Ui.Messages)
                   File.Delete(datei)
               End Sub)
    End Sub

    <Fact>
    Public Sub Cancelled_open_leaves_the_year_switch_storing_each_year()
        Ui.Run(Sub()
                   Dim f = Start()
                   Tippe(f, 10, 11, "150000")
                   ' Nothing stands for a cancelled open dialog.
                   Ui.Files.Enqueue(Nothing)
                   f.ÖffnenToolStripMenuItem.PerformClick()
                   ' While öffnenstart is set, combo2_indexwechsel skips saving and loading; had
                   ' that stayed on after the cancelled open, 2010's 150.000 would be lost on the
                   ' way to 2011 and back.
                   f.Combo2.Text = "2011"
                   Assert.Null(f.fg1(10, 11))
                   f.Combo2.Text = "2010"
                   Gleich(150000, N(f, 10, 11))
               End Sub)
    End Sub

    <Fact>
    Public Sub Print_Excel_and_Pdf_are_refused_in_trial_mode()
        Ui.Run(Sub()
                   Dim f = Start()
                   Beispiel(f)
                   ' The export targets are deleted first, so the final existence checks can only
                   ' fail if the trial mode still wrote a file.
                   Dim xls = Ui.Deleted(Module1.Excel_Speicherort & ".xls"), pdf = Ui.Deleted(Module1.Excel_Speicherort & ".pdf")
                   ' Print, Excel and PDF are each tried through the toolbar button and the
                   ' short-result menu item, six attempts, one refusal message each.
                   f.p.PerformButtonClick()
                   f.KurzergebnisToolStripMenuItem2.PerformClick()
                   f.ToolStripExcel.PerformButtonClick()
                   f.KurzergebnisToolStripMenuItem1.PerformClick()
                   f.PDF_Export.PerformButtonClick()
                   f.KurzergebnisToolStripMenuItem.PerformClick()
                   Assert.Equal(Enumerable.Repeat("In der Testversion ist Export/Drucken nicht möglich.", 6), Ui.Messages)
                   Assert.Empty(Ui.PreviewPages)
                   Assert.Empty(Ui.Dialogs)
                   Assert.False(File.Exists(xls))
                   Assert.False(File.Exists(pdf))
               End Sub)
    End Sub

    <Fact>
    Public Sub Over_withdrawals_accumulate_over_the_years_and_the_add_back_is_capped()
        Ui.Run(Sub()
                   Dim f = Start("2009")
                   Tippe(f, 10, 11, "80000") : Tippe(f, 20, 11, "30000")
                   Gleich(50000, N(f, 41, 11))
                   f.Combo2.Text = "2010"
                   Tippe(f, 10, 11, "60000") : Tippe(f, 20, 11, "30000") : Tippe(f, 46, 11, "6000")
                   Gleich(50000, N(f, 34, 11))
                   ' 50.000 + 30.000 = 80.000, 6 % = 4.800, but only 6.000 - 2.050 = 3.950 may be added
                   Gleich(80000, N(f, 41, 11)) : Gleich(4800, N(f, 42, 11))
                   Gleich(3950, N(f, 52, 11)) : Gleich(3950, N(f, 54, 11))
                   ' an under-withdrawal next year is set against the accumulated amount
                   f.Combo2.Text = "2011"
                   Tippe(f, 20, 11, "30000")
                   Gleich(50000, N(f, 41, 11)) : Gleich(3000, N(f, 42, 11))
               End Sub)
    End Sub
End Class
