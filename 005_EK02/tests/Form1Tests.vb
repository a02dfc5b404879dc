Imports EK02

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test resets the form with its New button, types inputs as text, clicks Berechnen and reads
''' cells of the grids; the assembly attribute above turns off parallel execution, so the tests run
''' one at a time.
''' </summary>
Public Class Form1Tests

    ''' <summary>
    ''' Start of the prompt Berechnen shows when Vollversion is off; the discounting test clicks
    ''' Berechnen three times and expects three messages, each with this prefix.
    ''' </summary>
    Private Const Trial As String = "In der Testversion werden einige Eingabefelder überschrieben:"

    ''' <summary>
    ''' New restores the default inputs, which the save test relies on when it expects r1 checked
    ''' again after New.
    ''' </summary>
    Private Shared Function Start() As Form1
        Return Ui.Fresh(Of Form1)(Sub(f) f.ToolStripButtonNeu.PerformClick())
    End Function

    ''' <summary>Credit of 100.000 € (§ 37), balance date 31.12., German method, no rounding.</summary>
    Private Shared Function Credit100000() As Form1
        Dim f = Start()
        ' Only KöGu is set; rate, balance date, method and rounding stay at the defaults that New
        ' leaves.
        f.KöGu.Text = "100000"
        f.Berechnen.PerformClick()
        Return f
    End Function

    <Fact>
    Public Sub Credit_gives_the_balance_values_and_the_derivation()
        Ui.Run(Sub()
                   Dim f = Credit100000()
                   Assert.StartsWith(Trial, Ui.Messages.Single())
                   Assert.True(f.GroupBox2.Visible)
                   ' 12 balance dates 31.12.2006 to 31.12.2017
                   Assert.Equal(13, f.fgE.Rows.Count)
                   Assert.Equal(#12/31/2006#, CDate(f.fgE(1, 1)))
                   Assert.Equal(#12/31/2017#, CDate(f.fgE(12, 1)))
                   ' 31.12.2006 to 30.09.2008 is 630 days (30/360): 1 year and 270 days, divisor
                   ' 1,1^(1+k) * 1,075 for the k-th instalment: 10.000 * a(10 years; 10 %) / 1,075
                   Assert.Equal(57158.76, CDbl(f.fgE(1, 2)), 2)
                   ' By 31.12.2017 the last instalment of 30.09.2017 has been paid, so nothing is
                   ' left to carry.
                   Assert.Equal(0.0, CDbl(f.fgE(12, 2)))
                   Assert.Equal("So. Ford. an Erträge aus Steuern 57158,76", f.fgE(1, 6))
                   ' derivation of the first date: 10 instalments
                   Assert.Equal(11, f.fg.Rows.Count)
                   ' 1,1 · 1,075 = 1,1825 is the divisor of the first instalment, k = 0, in the
                   ' formula above.
                   Assert.Equal(1.1825, CDbl(f.fg(1, 6)), 10)
                   Assert.Equal(57158.76, CDbl(f.fg(10, 8)), 2)
                   ' another date chosen in Combo3: 31.12.2016, one instalment due within the year
                   f.Combo3.SelectedIndex = 10
                   Assert.Equal(2, f.fg.Rows.Count)
                   Assert.Equal(10000.0, CDbl(f.fg(1, 8)))
               End Sub)
    End Sub

    <Fact>
    Public Sub Paragraph37_credit_is_paid_in_ten_equal_instalments_2008_to_2017()
        Ui.Run(Sub()
                   Dim f = Credit100000()
                   For k = 0 To 9
                       Assert.Equal(New Date(2008 + k, 9, 30), CDate(f.fg(k + 1, 1)))
                       Assert.Equal(10000.0, CDbl(f.fg(k + 1, 2)))
                   Next
                   ' Column 3 of the tenth row is the running total of the ten instalments, 10 ·
                   ' 10.000.
                   Assert.Equal(100000.0, CDbl(f.fg(10, 3)))
                   ' payments in the fiscal year: none in 2006 and 2007, 10.000 from 2008 to 2017
                   Assert.Equal(0.0, CDbl(f.fgE(2, 3)))
                   Assert.Equal(10000.0, CDbl(f.fgE(3, 3)))
                   Assert.Equal(10000.0, CDbl(f.fgE(12, 3)))
                   Assert.Equal("Bank an So. Ford. 10000", f.fgE(3, 7))
                   ' tax effect 2017: payment 10.000 plus the change 0 - 10.000
                   Assert.Equal(0.0, CDbl(f.fgE(12, 5)), 2)
               End Sub)
    End Sub

    <Fact>
    Public Sub Paragraph38_increase_is_3_percent_of_EK02_in_ten_instalments_above_1000()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.r2.Checked = True
                   ' typed: the box's MaxLength of 3 binds no number box
                   f.EK02.Clear()
                   Ui.Type(f.EK02, "1000000")
                   f.Berechnen.PerformClick()
                   ' 11 balance dates 31.12.2007 to 31.12.2017
                   Assert.Equal(12, f.fgE.Rows.Count)
                   Assert.Equal(#12/31/2007#, CDate(f.fgE(1, 1)))
                   ' 3 % of 1.000.000 = 30.000 in 10 instalments of 3.000
                   Assert.Equal(10, f.fg.Rows.Count - 1)
                   Assert.Equal(3000.0, CDbl(f.fg(10, 2)))
                   ' 270 days to 30.09.2008 (within a year, undiscounted), then 1,1^k * 1,075:
                   ' 3.000 + 3.000 * a(9 years; 10 %) / 1,075
                   Assert.Equal(19071.69, CDbl(f.fgE(1, 2)), 2)
                   Assert.Equal("Steueraufwand an So. Vbdlk. 19071,69", f.fgE(1, 6))
                   Assert.Equal("So. Vbdlk. an Bank 3000", f.fgE(2, 7))
                   ' 3 % of 30.000 = 900 is not more than 1.000: no increase at all
                   f.EK02.Text = "30000"
                   f.Berechnen.PerformClick()
                   Assert.Equal(0.0, CDbl(f.fgE(1, 2)))
                   Assert.Equal(0.0, CDbl(f.fgE(2, 3)))
               End Sub)
    End Sub

    <Fact>
    Public Sub Discounting_at_the_trial_rate_the_one_year_rule_and_ISMA()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.KöGu.Text = "100000"
                   f.zins.Text = "5,5"
                   f.Berechnen.PerformClick()
                   ' After Berechnen the box holds 10 instead of the 5,5 typed in, so every value
                   ' in this test uses 10 %.
                   Assert.Equal(10.0, CDbl(f.zins.Value))
                   ' 31.12.2007: first instalment 270 days ahead stays undiscounted
                   ' 10.000 + 10.000 * a(9 years; 10 %) / 1,075
                   Assert.Equal(63572.31, CDbl(f.fgE(2, 2)), 2)
                   ' 31.12.2016: 270 days to the last instalment
                   Assert.Equal(10000.0, CDbl(f.fgE(11, 2)), 2)
                   ' without the one-year rule: 10.000 / (1 + 270 * 10 % / 360)
                   f.Check1.Checked = False
                   f.Berechnen.PerformClick()
                   ' Worked: 270 · 0,10 / 360 = 0,075, and 10.000 / 1,075 = 9.302,33.
                   Assert.Equal(9302.33, CDbl(f.fgE(11, 2)), 2)
                   ' ISMA: calendar days / 365, sum of 10.000 / 1,1^(days/365) over the 10
                   ' instalments seen from 31.12.2006 (639, 1004, ... days)
                   f.Combo1.SelectedIndex = 1
                   f.Berechnen.PerformClick()
                   Assert.Equal(57193.75, CDbl(f.fgE(1, 2)), 2)
                   ' The test expects the running present value in column 8 of the tenth
                   ' derivation row to equal the balance value. BarwertISMABar likewise keeps the
                   ' running Barwert in column 8.
                   Assert.Equal(CDbl(f.fgE(1, 2)), CDbl(f.fg(10, 8)), 2)
                   ' Three Berechnen clicks in this test, so three trial prompts.
                   Assert.Equal(3, Ui.Messages.Count)
                   Assert.All(Ui.Messages, Sub(m) Assert.StartsWith(Trial, m))
               End Sub)
    End Sub

    <Fact>
    Public Sub Rounding_and_the_first_balance_date()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.KöGu.Text = "100000"
                   ' The test comment below names index 3 as rounding to 100 €. Worked: 57.158,76
                   ' becomes 57.200.
                   f.combo2.SelectedIndex = 3
                   f.Berechnen.PerformClick()
                   ' 57.158,76 rounded to 100 €
                   Assert.Equal(57200.0, CDbl(f.fgE(1, 2)))
                   ' a balance date up to 30.09. starts in 2007, a later one in 2006
                   f.Bilstichtag.Text = "30.06."
                   f.Berechnen.PerformClick()
                   Assert.Equal(#6/30/2007#, CDate(f.fgE(1, 1)))
               End Sub)
    End Sub

    <Fact>
    Public Sub Save_as_and_open_restore_the_inputs()
        Ui.Run(Sub()
                   Dim f = Start()
                   Dim file = Ui.TestFile("ek02_test.EKB")
                   ' Every input is set away from its New default, so the checks after reopening
                   ' show values that came from the file.
                   f.r2.Checked = True
                   f.EK02.Text = "250000"
                   f.Bilstichtag.Text = "30.06."
                   f.Combo1.SelectedIndex = 1
                   f.combo2.SelectedIndex = 2
                   f.Check1.Checked = False
                   Ui.Files.Enqueue(file)
                   f.SpeichernUnterToolStripMenuItem1.PerformClick()
                   Assert.True(IO.File.Exists(file))
                   ' New puts r1 back before opening, so r2 being checked afterwards can only come
                   ' from the file.
                   f.ToolStripButtonNeu.PerformClick()
                   Assert.True(f.r1.Checked)
                   Ui.Files.Enqueue(file)
                   f.ÖffnenToolStripMenuItem.PerformClick()
                   Assert.True(f.r2.Checked)
                   Assert.Equal(250000.0, CDbl(f.EK02.Value))
                   Assert.Equal("30.06.", f.Bilstichtag.Text)
                   Assert.Equal(1, f.Combo1.SelectedIndex)
                   Assert.Equal(2, f.combo2.SelectedIndex)
                   Assert.False(f.Check1.Checked)
                   ' After opening, the window title ends with the file's path.
                   Assert.EndsWith(file, f.Text)
                   ' Saving and opening never click Berechnen, so no trial prompt is expected.
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Print_shows_the_previews_of_both_grids()
        Ui.Run(Sub()
                   Dim f = Credit100000()
                   Ui.Reset()
                   f.p.PerformButtonClick()
                   f.HerleitungBilanzansatzToolStripMenuItem.PerformClick()
                   ' Print and the derivation menu item each show one preview, with the same
                   ' title.
                   Assert.Equal({"EK-02 - /Körperschaftsteuerguthaben-Bilanzierung ", "EK-02 - /Körperschaftsteuerguthaben-Bilanzierung "}, Ui.Dialogs.ToArray())
                   Assert.Empty(Ui.Messages)
                   ' both print in landscape, as the code sets them: the previews' pages lie, and each
                   ' grid's columns fit one page within its margins
                   Assert.Equal({1, 1}, Ui.PreviewPages.ToArray())
                   For Each grid In {f.fgE, f.fg}
                       Assert.All(Ui.PageSizes(grid.PrintParameters.PrintDocument), Sub(s) Assert.True(s.Width > s.Height, s.ToString()))
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub Pdf_export_writes_a_pdf()
        Ui.Run(Sub()
                   Dim f = Credit100000()
                   Ui.Reset()
                   ' The export target is the path ExportPath builds below.
                   Dim file = Ui.Deleted(ExportPath(".pdf"))
                   f.Export.PerformButtonClick()
                   ' Mono hands no document to the desktop's opener (README): the export's own message
                   Assert.Equal({"Es ist bereits eine Datei mit gleichem Namen geöffnet !"}, Ui.Messages.ToArray())
                   Assert.StartsWith("%PDF", IO.File.ReadAllText(file).Substring(0, 4))
               End Sub)
    End Sub

    <Fact>
    Public Sub Excel_export_writes_the_balance_values()
        Ui.Run(Sub()
                   Dim f = Credit100000()
                   Ui.Reset()
                   Dim file = Ui.Deleted(ExportPath(".xls"))
                   f.ToolStripExcel.PerformButtonClick()
                   Assert.Equal({"Fehler: Access denied"}, Ui.Messages.ToArray())
                   Dim back = Ui.ReadExcel(file)
                   ' 13 rows match the 13 rows of fgE: the header plus twelve balance dates.
                   Assert.Equal(13, back.Rows.Count)
                   Assert.Equal("Bilanzsansatz", back(0, 1))
                   ' The first balance value exported must be the same 57.158,76 as on screen.
                   Assert.Equal(57158.76, CDbl(back(1, 1)), 2)
               End Sub)
    End Sub

    Private Shared Function ExportPath(ext As String) As String
        ' the export helpers are 006's and write to its Excel_Speicherort
        Return Ui.AppData("Erbschaftsteuer_Rechner", "Erbschaftsteuerrechner" & ext)
    End Function
End Class
