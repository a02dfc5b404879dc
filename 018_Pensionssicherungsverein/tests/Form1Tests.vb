Imports System.Drawing
Imports Pensionssicherungsverein

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' 15 yearly PSV instalments of 100 € from 31.03.2007 to 31.03.2021, discounted on 30/360 days:
''' HB at the trial's 10 % (whole years compound, the rest linear), StB at 5,5 % where an
''' instalment due within 360 days stays undiscounted.
''' </summary>
Public Class Form1Tests

    ''' <summary>
    ''' Prefix of the single message the trial version shows when it overwrites inputs; tests check
    ''' only the start, because the list of overwritten fields that follows may vary.
    ''' </summary>
    Private Const Trial As String = "In der Testversion werden einige Eingabefelder überschrieben:"
    ''' <summary>
    ''' Colour the form paints into a failed input. It is compared through ToArgb, because Color
    ''' equality also compares whether a colour is named, so only the ARGB values are meant to
    ''' match.
    ''' </summary>
    Private Shared ReadOnly Salmon As Color = Color.FromArgb(255, 160, 122)

    ''' <summary>
    ''' Gets a form from Ui.Fresh, whose delegate clicks New so the inputs start from defaults. It
    ''' then types the instalment and the balance-sheet day and month (without a year, as "DD.MM.")
    ''' into the text boxes, so their own parsing and checks run on Berechnen.
    ''' </summary>
    Private Shared Function Start(rate As String, stichtag As String) As Form1
        Dim f = Ui.Fresh(Of Form1)(Sub(x) x.ToolStripButtonNeu.PerformClick())
        f.Rate.Text = rate
        f.Bilstichtag.Text = stichtag
        Return f
    End Function

    <Fact>
    Public Sub Present_values_for_15_balance_dates_at_10_and_5_5_percent()
        Ui.Run(Sub()
                   Dim f = Start("100", "31.12.")
                   f.Berechnen.PerformClick()
                   Assert.StartsWith(Trial, Ui.Messages.Single())
                   Assert.Equal("10", f.zins.Text)
                   Assert.True(f.fg.Visible)
                   Assert.Equal("Ansatz HB 10%", f.fg(0, 2))
                   ' 31.12.2006: 90 + 360k days; HB 100 / (1,1^k * 1,025), StB 100 + 100 / (1,055^k * 1,01375) for k >= 1
                   Assert.Equal(#12/31/2006#, CDate(f.fg(1, 1)))
                   ' 816,26 = 100 / 1,025 × (1 − 1,1^−15) / (1 − 1/1,1) = 97,561 × 8,3667. Here
                   ' 1,025 = 1 + 0,10 × 90/360 for the odd 90 days.
                   Assert.Equal(816.26, CDbl(f.fg(1, 2)), 2)
                   Assert.Equal(1045.96, CDbl(f.fg(1, 3)), 2)
                   ' Column 4 is HB minus StB: 816,26 − 1.045,96 = −229,70.
                   Assert.Equal(-229.7, CDbl(f.fg(1, 4)), 2)
                   ' On the first date there is no earlier difference, so the correction equals
                   ' the difference itself.
                   Assert.Equal(-229.7, CDbl(f.fg(1, 5)), 2)
                   ' 31.12.2007: the 14 instalments from 2008, correction = change of the difference
                   Assert.Equal(#12/31/2007#, CDate(f.fg(2, 1)))
                   Assert.Equal(790.57, CDbl(f.fg(2, 2)), 2)
                   Assert.Equal(999.34, CDbl(f.fg(2, 3)), 2)
                   ' 20,93 = (790,57 − 999,34) − (−229,70).
                   Assert.Equal(20.93, CDbl(f.fg(2, 5)), 2)
                   ' 31.12.2020: the last instalment only; 15 dates, row 16 stays empty
                   Assert.Equal(#12/31/2020#, CDate(f.fg(15, 1)))
                   Assert.Equal(97.56, CDbl(f.fg(15, 2)), 2)
                   Assert.Equal(100.0, CDbl(f.fg(15, 3)), 2)
                   ' The grid has a row 16, but with 15 dates nothing is written into it.
                   Assert.Null(f.fg(16, 1))
               End Sub)
    End Sub

    <Fact>
    Public Sub Balance_date_more_than_360_days_before_the_first_instalment_gives_16_dates()
        Ui.Run(Sub()
                   Dim f = Start("100", "15.01.")
                   f.Berechnen.PerformClick()
                   ' 15.01.2006 to 31.03.2007 is 435 days: every instalment is discounted in both balances
                   Assert.Equal(745.09, CDbl(f.fg(1, 2)), 2)
                   Assert.Equal(992.39, CDbl(f.fg(1, 3)), 2)
                   ' 15.01.2021: 75 days to the last instalment
                   Assert.Equal(#1/15/2021#, CDate(f.fg(16, 1)))
                   ' 97,96 = 100 / (1 + 0,10 × 75/360). StB keeps 100 because 75 days lie within
                   ' 360.
                   Assert.Equal(97.96, CDbl(f.fg(16, 2)), 2)
                   Assert.Equal(100.0, CDbl(f.fg(16, 3)), 2)
               End Sub)
    End Sub

    <Fact>
    Public Sub Rate_of_50_or_less_gives_the_first_date_only_rounded_as_chosen()
        Ui.Run(Sub()
                   Dim f = Start("50", "31.12.")
                   ' Index 2 of combo1 rounds to 10 €, as 408,13 → 410 and 522,98 → 520 show.
                   f.combo1.SelectedIndex = 2
                   f.Berechnen.PerformClick()
                   ' 408,13 and 522,98 rounded to 10 €
                   Assert.Equal(410.0, CDbl(f.fg(1, 2)))
                   Assert.Equal(520.0, CDbl(f.fg(1, 3)))
                   ' −110 matches 410 − 520, the difference of the rounded values.
                   Assert.Equal(-110.0, CDbl(f.fg(1, 5)))
                   Assert.Null(f.fg(2, 1))
               End Sub)
    End Sub

    <Fact>
    Public Sub Checks_mark_empty_rate_and_interest_and_reset_an_invalid_day_month()
        Ui.Run(Sub()
                   Dim f = Start("", "29.02.")
                   f.zins.Text = ""
                   f.Berechnen.PerformClick()
                   ' Faulty inputs are reported through the status text and the salmon colour, not
                   ' through a message box, and the result grid stays hidden.
                   Assert.Empty(Ui.Messages)
                   Assert.False(f.fg.Visible)
                   Assert.Equal("Fehlerhafte Dateneingaben", f.TTs.Text)
                   Assert.Equal(Salmon.ToArgb(), f.Rate.BackColor.ToArgb())
                   Assert.Equal(Salmon.ToArgb(), f.zins.BackColor.ToArgb())
                   ' 2006 has no 29 February
                   Assert.Equal("31.12.", f.Bilstichtag.Text)
                   Assert.Equal(Salmon.ToArgb(), f.Bilstichtag.BackColor.ToArgb())
               End Sub)
    End Sub

    <Fact>
    Public Sub Save_as_new_open_and_save_round_trip_the_inputs()
        ' The path is taken outside Ui.Run so the file can be read and deleted after the form work
        ' has finished.
        Dim file = Ui.TestFile("psv_test.PSV")
        Ui.Run(Sub()
                   Dim f = Start("250", "30.06.")
                   f.combo1.SelectedIndex = 3
                   ' The queued path answers the next file dialog, so it must be queued before
                   ' each click that opens one.
                   Ui.Files.Enqueue(file)
                   f.SpeichernUnterToolStripMenuItem1.PerformClick()
                   Assert.True(IO.File.Exists(file))
                   f.NeuToolStripMenuItem.PerformClick()
                   Assert.Equal("", f.Rate.Text)
                   Ui.Files.Enqueue(file)
                   f.ÖffnenToolStripMenuItem.PerformClick()
                   Assert.Equal(250.0, CDbl(f.Rate.Value))
                   Assert.Equal("30.06.", f.Bilstichtag.Text)
                   ' No calculation runs in this test, so the interest shows 4 as reopened, not
                   ' the 10 the trial writes on Berechnen.
                   Assert.Equal("4", f.zins.Text)
                   Assert.Equal(3, f.combo1.SelectedIndex)
                   ' Speichern writes to the opened file without a dialog
                   f.Rate.Text = "300"
                   f.ToolStripButtonSpeichern.PerformClick()
                   ' Only the save-as and open dialogs were counted; Speichern added none.
                   Assert.Equal(2, Ui.Dialogs.Count)
               End Sub)
        ' Read after Ui.Run returns, so the write from Speichern has completed.
        Assert.Contains("300", IO.File.ReadAllText(file))
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub Exit_asks_to_save_and_cancel_keeps_the_program_open()
        Ui.Run(Sub()
                   Dim f = Start("100", "31.12.")
                   ' Each close request asks once, and each answer is queued ahead of the request
                   ' that consumes it.
                   Ui.Answers.Enqueue(DialogResult.Cancel)
                   f.BeendenToolStripMenuItem.PerformClick()
                   Ui.Answers.Enqueue(DialogResult.Cancel)
                   f.Close()
                   Assert.Equal(2, Ui.Messages.Count)
                   Assert.All(Ui.Messages, Sub(m) Assert.Contains("Möchten Sie Ihre Daten speichern ?", m))
                   Assert.True(f.Visible)
                   ' Yes, then the save dialog cancelled
                   Ui.Answers.Enqueue(DialogResult.Yes)
                   f.Close()
                   Assert.True(f.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub Print_preview_shows_header_table_and_page_footer()
        Ui.Run(Sub()
                   Dim f = Start("100", "31.12.")
                   f.Berechnen.PerformClick()
                   Dim pages As New List(Of String)
                   ' Ui.Shows clicks p, hands the opened preview to the second delegate to read,
                   ' then to the third to close it.
                   Ui.Shows(Of Druckvorschau)(AddressOf f.p.PerformClick, Sub(d)
                                                                              Dim doc = d.Form2.Document
                                                                              For i = 0 To doc.Pages.Count - 1
                                                                                  pages.Add(doc.Pages(i).Text)
                                                                              Next
                                                                          End Sub, Sub(d) d.Close())
                   ' Single requires the whole table to fit on exactly one page.
                   Dim text = pages.Single()
                   Assert.StartsWith("Beiträge zu Pensionssicherungsvereinen", text)
                   Assert.Contains("Ansatz StB 5,5%", text)
                   ' Page text joins consecutive cells with vbLf, so this checks the first row's
                   ' values in column order.
                   Assert.Contains("31.12.2006" & vbLf & "816,26" & vbLf & "1.045,96" & vbLf & "-229,70", text)
                   Assert.Contains("31.12.2020", text)
                   Assert.Contains("Seite 1 / 1", text)
               End Sub)
    End Sub

    ' Share of white pixels in what the preview's page view shows (its page).
    Private Shared Function Weiß(pane As Control) As Double
        Using bmp As New Bitmap(pane.Width, pane.Height)
            pane.DrawToBitmap(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height))
            Dim n = 0
            ' Samples every 8th pixel on both axes, so the ratio is an estimate and cheap on large
            ' panes.
            For x = 0 To bmp.Width - 1 Step 8
                For y = 0 To bmp.Height - 1 Step 8
                    If bmp.GetPixel(x, y).ToArgb() = Color.White.ToArgb() Then n += 1
                Next
            Next
            ' The denominator counts the sampled points: for a width of 100, x runs 0, 8, …, 96,
            ' which is 13 points, and (100 + 7) \ 8 = 13.
            Return n / (((bmp.Width + 7) \ 8) * ((bmp.Height + 7) \ 8))
        End Using
    End Function

    <Fact>
    Public Sub Print_in_the_preview_prints_the_table_and_keeps_the_page_shown()
        ' Taken before the run, so Ui.Printed only looks at output printed by this test.
        Dim since = Date.Now
        Ui.Run(Sub()
                   Dim f = Start("100", "31.12.")
                   f.Berechnen.PerformClick()
                   ' Confirms the print dialog, so printing actually goes ahead.
                   Ui.PrintAnswer = DialogResult.OK
                   Ui.Shows(Of Druckvorschau)(AddressOf f.p.PerformClick, Sub(d)
                                                                              Dim pane = d.Form2.PreviewPane
                                                                              Dim vorher = Weiß(pane)
                                                                              ' More than a fifth white means a page is drawn, not
                                                                              ' an empty pane.
                                                                              Assert.True(vorher > 0.2)
                                                                              d.Form2.ToolBars.File.Print.PerformClick()
                                                                              ' Lets pending window messages run, so any repaint
                                                                              ' caused by printing happens before the second
                                                                              ' measurement.
                                                                              Ui.Pump()
                                                                              Assert.Equal(vorher, Weiß(pane))
                                                                          End Sub, Sub(d) d.Close())
                   ' The one dialog is the print dialog opened from the preview.
                   Assert.Single(Ui.Dialogs)
               End Sub)
        Dim text = Ui.Printed(since, "Beiträge zu Pensionssicherungsvereinen")
        Assert.Contains("1.045,96", text)
        Assert.Contains("Seite 1 / 1", text)
    End Sub
End Class
