Imports System.Diagnostics
Imports System.IO
Imports Währungsrechner

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Starts the stand-in ECB rates server (stubs/ratesserver) on the port of the tests' App.config and stops it.</summary>
Public Class RatesServer
    Implements IDisposable
    ''' <summary>
    ''' The server process started by the constructor. Dispose kills it and waits for it to exit.
    ''' </summary>
    Private ReadOnly _server As Process

    Public Sub New()
        Dim root = AppContext.BaseDirectory
        ' Each pass drops the last path segment. Trimming the trailing "/" first keeps
        ' GetDirectoryName from returning the same directory again.
        Do Until Directory.Exists(Path.Combine(root, "stubs", "ratesserver"))
            root = Path.GetDirectoryName(root.TrimEnd("/"c))
        Loop
        ' The script path is wrapped in quotes so that a path with spaces stays one argument.
        ' 18024 is passed after it, and UseShellExecute = False starts python3 directly.
        _server = Process.Start(New ProcessStartInfo("python3", """" & Path.Combine(root, "stubs", "ratesserver", "ratesserver.py") & """ 18024") With {.UseShellExecute = False})
        ' A fixed 1500 ms pause comes before the fixture is handed to the tests.
        Threading.Thread.Sleep(1500)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Kill and then WaitForExit, so the process has ended before Dispose returns.
        _server.Kill()
        _server.WaitForExit()
    End Sub
End Class

''' <summary>
''' Through IClassFixture, xUnit creates one RatesServer for all tests of this class and disposes it
''' after the last test.
''' </summary>
Public Class Form1Tests
    Implements IClassFixture(Of RatesServer)

    Private Shared ReadOnly Dir As String = Ui.AppData("FennoLio")
    ''' <summary>
    ''' These are combo indices of the currencies. Index 0 is the euro, whose rate against USD the
    ''' tests read as 1.0666.
    ''' </summary>
    Private Const USD = 1, JPY = 2, CZK = 4, GBP = 7, PLN = 11

    ''' <summary>The program's form as it starts, with the served rates downloaded once.</summary>
    Private Shared Function Start() As Form1
        Dim f = Ui.Fresh(Of Form1)()
        ' An empty LK means no rates are loaded yet, so the download button is pressed only then.
        If f.LK.Text = "" Then f.Button4.PerformClick()
        Ui.Reset()
        Return f
    End Function

    Private Shared Sub Calc(f As Form1, rb As RadioButton, datum As String, von As Integer, nach As Integer, Optional betrag As String = "1")
        rb.Checked = True
        ' Passing Nothing keeps the current date, which the latest-rate mode needs.
        If datum IsNot Nothing Then f.WDAt.Value = CDate(datum)
        f.combo1.SelectedIndex = von : f.combo2.SelectedIndex = nach
        f.Betrag.Value = CDbl(betrag)
        f.Berechnen.PerformClick()
    End Sub

    <Fact>
    Public Sub Download_stores_the_rates_and_the_next_start_loads_them()
        Ui.Run(Sub()
                   Dim forms = Ui.DefaultInstance(Of Form1)()
                   ' The default instance is disposed and the rates file deleted, so the next form
                   ' starts without stored rates.
                   forms.Dispose()
                   File.Delete(Path.Combine(Dir, "eurofxref-hist.xml"))
                   Ui.Reset()
                   Dim f = Ui.Show(Of Form1)()
                   Assert.Equal("Keine Kurse vorhanden - Drücken Sie den Button 'aktuelle Kurse downloaden'.", f.TTs.Text)
                   ' Without rates, pressing Berechnen shows no result group.
                   f.Berechnen.PerformClick()
                   Assert.False(f.GroupBox1.Visible)
                   f.Button4.PerformClick()
                   ' newest served day, taken as the latest rate
                   Assert.True(f.rb3.Checked)
                   Assert.Equal(#12/31/2024#, CDate(f.LK.Value))
                   Assert.Equal(#12/31/2024#, CDate(f.WDAt.Value))
                   Assert.Contains("<Cube time=""2024-12-31"">", File.ReadAllText(Path.Combine(Dir, "eurofxref-hist.xml")))
                   f.Dispose()
                   ' A new form must load the stored file by itself: the status stays empty and LK
                   ' carries the newest day.
                   f = Ui.Show(Of Form1)()
                   Assert.Equal("", f.TTs.Text)
                   Assert.Equal(#12/31/2024#, CDate(f.LK.Value))
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Converts_an_amount_at_the_days_rate_and_swaps()
        Ui.Run(Sub()
                   Dim f = Start()
                   Calc(f, f.rb1, "29.12.2023", USD, GBP, "100")
                   ' 29.12.2023: 1 EUR = 1,105 USD = 0,86905 GBP
                   Assert.Equal(78.6470588, CDbl(f.fg(1, 4)), 6)
                   Assert.Equal(0.786470588, CDbl(f.fg(2, 4)), 8)
                   Assert.Equal(1.27150336, CDbl(f.fg(3, 4)), 7)
                   Assert.Equal("USD  , US dollar ", f.fg(1, 2))
                   Assert.True(f.GroupBox1.Visible)
                   ' Button1 swaps the source and target currencies.
                   f.Button1.PerformClick()
                   Assert.Equal(GBP, f.combo1.SelectedIndex)
                   Assert.Equal(USD, f.combo2.SelectedIndex)
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Every_listed_currency_has_served_rates()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' 31.12.2024: 1 EUR = 1,0389 USD = 25,185 CZK = 4,275 PLN
                   Calc(f, f.rb1, "31.12.2024", USD, CZK, "250")
                   ' Both sides are converted through the euro: 250 / 1.0389 * 25.185.
                   Assert.Equal(250 * 25.185 / 1.0389, CDbl(f.fg(1, 4)), 8)
                   Calc(f, f.rb1, "31.12.2024", USD, PLN, "250")
                   Assert.Equal(250 * 4.275 / 1.0389, CDbl(f.fg(1, 4)), 8)
                   ' 31.12.2010 quoted every currency of the lists, EEK, LTL and LVL included
                   For i = 1 To f.combo2.Items.Count - 1
                       Calc(f, f.rb1, "31.12.2010", 0, i)
                       ' The assertion message names the currency whose rate is missing.
                       Assert.True(CDbl(f.fg(2, 4)) > 0, CStr(f.combo2.Items(i)))
                   Next
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Euro_has_rate_one_and_the_latest_rate_is_the_newest_day()
        Ui.Run(Sub()
                   Dim f = Start()
                   Calc(f, f.rb1, "30.12.2022", 0, USD)
                   ' From the euro, the rate is the served USD rate itself, and row 3 holds its
                   ' inverse.
                   Assert.Equal(1.0666, CDbl(f.fg(2, 4)), 10)
                   Assert.Equal(1 / 1.0666, CDbl(f.fg(3, 4)), 10)
                   ' rb3 uses the latest rate, so Nothing leaves the date to the program.
                   Calc(f, f.rb3, Nothing, USD, JPY)
                   ' 31.12.2024: 1 EUR = 1,0389 USD = 163,06 JPY
                   Assert.False(f.WDAt.Enabled)
                   Assert.Equal(#12/31/2024#, CDate(f.WDAt.Value))
                   Assert.Equal(163.06 / 1.0389, CDbl(f.fg(2, 4)), 10)
               End Sub)
    End Sub

    <Fact>
    Public Sub Month_average_takes_the_days_of_the_month()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' December 2023 holds one served day, 29.12.2023; the month of 15.12.2023 averages it
                   Calc(f, f.rb2, "15.12.2023", GBP, USD)
                   ' With a single served day in December, the month's average equals that day's
                   ' cross rate.
                   Assert.Equal(1.105 / 0.86905, CDbl(f.fg(2, 4)), 10)
                   ' a month without served days gives no rate, so no result shows (not 0 or infinity)
                   Calc(f, f.rb2, "15.06.2023", 0, USD)
                   Assert.False(f.GroupBox1.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub Day_rate_falls_back_to_the_last_day_with_rates_up_to_ten_days()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' Sunday 31.12.2023 and ten days from Sunday 07.01.2024 reach Friday 29.12.2023
                   For Each d In {"31.12.2023", "07.01.2024"}
                       Calc(f, f.rb1, d, 0, GBP)
                       Assert.Equal(0.86905, CDbl(f.fg(2, 4)), 10)
                       ' The date field moves to the day whose rates were used.
                       Assert.Equal(#12/29/2023#, CDate(f.WDAt.Value))
                       Assert.Equal(Drawing.Color.Yellow, f.TTs.BackColor)
                       Assert.Equal("Für den Tag liegen keine Kurse vor. Daher wurden die Kurse vom 29.12.2023 herangezogen", f.TTs.Text)
                   Next
                   ' two currencies other than the euro: the second lookup keeps the notice of the first
                   Calc(f, f.rb1, "31.12.2023", USD, GBP)
                   Assert.Equal("Für den Tag liegen keine Kurse vor. Daher wurden die Kurse vom 29.12.2023 herangezogen", f.TTs.Text)
                   ' 08.01.2024: the ten days 08.01.-30.12. hold no rates; the rate of the last calculation is not used
                   Calc(f, f.rb1, "08.01.2024", 0, GBP)
                   Assert.Single(Ui.Messages)
                   Assert.StartsWith("Fehler: ", Ui.Messages(0))
                   Assert.False(f.GroupBox1.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub A_date_after_the_newest_rates_is_clamped_and_not_calculated()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' The case is reset before the out-of-range date is entered.
                   f.ToolStripButtonNeu.PerformClick()
                   Calc(f, f.rb1, "02.01.2025", 0, USD)
                   Assert.Equal(#12/31/2024#, CDate(f.WDAt.Value))
                   Assert.Equal("Das Datum ist größer als das letzte Datenbankdatum. Ggf. aktuelle Kurse downloaden.", f.TTs.Text)
                   Assert.False(f.GroupBox1.Visible)
                   ' The date is already clamped to 31.12.2024, so a second click calculates.
                   f.Berechnen.PerformClick()
                   Assert.Equal(1.0389, CDbl(f.fg(2, 4)), 10)
               End Sub)
    End Sub

    <Fact>
    Public Sub Historical_rates_download_extracts_the_csv()
        Ui.Run(Sub()
                   Dim f = Start()
                   Dim csv = Path.Combine(Dir, "eurofxref-hist.csv")
                   File.Delete(csv)
                   ' The menu downloads the historical file and then tries to open it, which
                   ' produces the message below.
                   f.AlleHistorischenWechselkurseDownlaodenUndAlsExcelTabelleAnzeigenToolStripMenuItem.PerformClick()
                   ' Mono hands no document to the desktop's opener (README): the program's own message
                   Assert.Equal({"Access denied"}, Ui.Messages.ToArray())
                   Dim lines = File.ReadAllLines(csv)
                   Assert.StartsWith("Date,USD,JPY,", lines(0))
                   ' The first data row is the newest served day.
                   Assert.StartsWith("2024-12-31,1.0389,163.06,", lines(1))
               End Sub)
    End Sub

    <Fact>
    Public Sub Print_excel_pdf_and_new()
        Ui.Run(Sub()
                   Dim f = Start()
                   Calc(f, f.rb1, "29.12.2023", USD, GBP, "100")
                   f.p.PerformClick()
                   ' One dialog opens, titled "Währungskurse".
                   Assert.Equal({"Währungskurse"}, Ui.Dialogs.ToArray())
                   Assert.True(Ui.PreviewPages(0) >= 1)
                   Dim xls = Path.Combine(Dir, "Währungsrechner.xls")
                   Dim pdf = Path.Combine(Dir, "Währungsrechner.pdf")
                   ' Old exports are deleted so the reads below see only this run's files.
                   File.Delete(xls) : File.Delete(pdf)
                   f.ToolStripExcel.PerformClick()
                   f.Export.PerformClick()
                   Assert.Equal({"Fehler: Access denied", "Es ist bereits eine Datei mit gleichem Namen geöffnet !"}, Ui.Messages.ToArray())
                   Dim back = Ui.ReadExcel(xls)
                   Assert.Equal("Betrag", back(0, 0))
                   ' Row 1, column 3 of the workbook holds the converted amount from grid cell (1,
                   ' 4).
                   Assert.Equal(CDbl(f.fg(1, 4)), CDbl(back(1, 3)), 8)
                   Assert.StartsWith("%PDF", File.ReadAllText(pdf).Substring(0, 4))
                   ' New resets the amount to 1, the source to the euro and the target to USD. It
                   ' also hides the result and disables printing.
                   f.NeuToolStripMenuItem.PerformClick()
                   Assert.Equal(1.0, CDbl(f.Betrag.Value))
                   Assert.Equal(0, f.combo1.SelectedIndex)
                   Assert.Equal(USD, f.combo2.SelectedIndex)
                   Assert.False(f.GroupBox1.Visible)
                   Assert.False(f.p.Enabled)
               End Sub)
    End Sub
End Class
