Imports Jubiläumsrückstellung

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Expected factors: the shipped table J_Tafel.xls holds the Teilwert per 1.000 € at 5,5 %,
' 1000 * (v^(J-n) - v^J) / (1 - v^J) with v = 1/1,055, J jubilee years, n service years (by hand).
Public Class Form1Tests

    ''' <summary>
    ''' Every test begins here, so each starts from the state the New menu item leaves: combo1 at
    ''' index 0, as the save test confirms after pressing New again.
    ''' </summary>
    Private Shared Function Start() As Form1
        Ui.Reset()
        ' a change left by an earlier test is not saved
        Ui.Answer = DialogResult.No
        Dim f = Ui.Show(Of Form1)()
        f.NeuToolStripMenuItem.PerformClick()
        Ui.Reset()
        Return f
    End Function

    ''' <summary>
    ''' Fill sets the inputs in screen order and then clicks Berechnen. bilanz is the combo1 index:
    ''' 0 is the tax balance sheet and 1 is the commercial one. The dates are dd.MM.yyyy text.
    ''' PerformClick runs the click handlers before it returns, so callers can read fgR, RStG_ and
    ''' TTs as soon as Fill is done.
    ''' </summary>
    Private Shared Sub Fill(f As Form1, bilanz As Integer, eintritt As String, stichtag As String, jahre As String, betrag As String)
        f.combo1.SelectedIndex = bilanz
        f.FirmDat.Text = eintritt
        f.Bildat.Text = stichtag
        f.J_Jahre.Text = jahre
        f.Betrag.Text = betrag
        f.Berechnen.PerformClick()
    End Sub

    Private Shared Function ExportPath(ext As String) As String
        ' the export helpers are 010's and write to its Excel_Speicherort
        Return Ui.AppData("Investitionsrechner", "Investitionsrechner" & ext)
    End Function

    <Fact>
    Public Sub Provision_for_a_25_year_jubilee()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' 01.01.2005 - 31.12.2020: 15 years 359 days (30/360), rounded up to 16
                   Fill(f, 0, "01.01.2005", "31.12.2020", "25", "5000")
                   Assert.True(f.Ergbox.Visible)
                   ' Row 2 holds the service years. 15 years and 359 days is rounded up to 16, and
                   ' with 25 jubilee years that gives the factor 482 in row 3.
                   Assert.Equal(16.0, CDbl(f.fgR(2, 2)))
                   Assert.Equal(482.0, CDbl(f.fgR(3, 2)))
                   ' Row 5 is the amount times the factor per 1.000: 5000 × 482 / 1000 = 2410.
                   ' RStG_ shows the same figure, because the tax balance sheet has nothing to
                   ' deduct here.
                   Assert.Equal(2410.0, CDbl(f.fgR(5, 2)))
                   Assert.Equal(2410.0, CDbl(f.RStG_.Value))
               End Sub)
    End Sub

    <Fact>
    Public Sub Table_lookup_interpolates_and_gives_0_below_the_first_column()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' 27 years lie between the columns 25 (482) and 30 (340): 340 + 142 * 3 / 5 = 425
                   Fill(f, 0, "01.01.2005", "31.12.2020", "27", "5000")
                   Assert.Equal(425.0, CDbl(f.fgR(3, 2)))
                   ' The interpolated factor is applied in the same way: 5000 × 425 / 1000 = 2125.
                   Assert.Equal(2125.0, CDbl(f.RStG_.Value))
                   ' 12 years: no column below 15
                   Fill(f, 0, "01.01.2010", "31.12.2020", "12", "5000")
                   Assert.Equal(0.0, CDbl(f.RStG_.Value))
               End Sub)
    End Sub

    <Fact>
    Public Sub Tax_balance_sheet_deducts_the_service_up_to_1992()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' 35 years (179 days rounded down) -> 734; up to 31.12.1992 7 years -> 61
                   Fill(f, 0, "01.07.1985", "31.12.2020", "40", "2000")
                   ' 2000 × 734 / 1000 = 1468, which is the full value before the pre-1993
                   ' deduction.
                   Assert.Equal(1468.0, CDbl(f.fgR(5, 2)))
                   ' Row 9 counts the service up to 31.12.1992. From 01.07.1985 that is 7 years
                   ' and 179 days, rounded down to 7.
                   Assert.Equal(7.0, CDbl(f.fgR(9, 2)))
                   Assert.Equal(122.0, CDbl(f.fgR(12, 2)))
                   ' 1468 - 122 = 1346. The deduction in row 12 is 2000 × 61 / 1000.
                   Assert.Equal(1346.0, CDbl(f.fgR(14, 2)))
                   Assert.Equal(1346.0, CDbl(f.RStG_.Value))
                   ' the commercial balance sheet keeps the full value
                   Fill(f, 1, "01.07.1985", "31.12.2020", "40", "2000")
                   Assert.Equal(1468.0, CDbl(f.RStG_.Value))
               End Sub)
    End Sub

    <Fact>
    Public Sub Entry_checks_stop_the_calculation()
        Ui.Run(Sub()
                   Dim f = Start()
                   Fill(f, 0, "01.01.2000", "31.12.2004", "25", "1000")
                   ' The checks below run in this order, and each stops at its own message in TTs.
                   ' Each Fill makes only one check fail.
                   Assert.Equal("Das Programm ist zulässig für Bilanzstichtage ab dem 06.07.2005.", f.TTs.Text)
                   Fill(f, 0, "01.01.2021", "31.12.2020", "25", "1000")
                   Assert.Equal("Das Firmeneintrittsdatum darf nicht nach dem Bilanzstichtag liegen.", f.TTs.Text)
                   Fill(f, 0, "01.01.1990", "31.12.2020", "25", "1000")
                   ' 01.01.1990 plus 25 years is 01.01.2015, which lies before the balance date
                   ' 31.12.2020, so the jubilee has already passed.
                   Assert.StartsWith("Das Jubiläumsdatum war der 01.01.2015", f.TTs.Text)
                   Fill(f, 1, "01.01.2015", "31.12.2020", "10", "1000")
                   Assert.Equal("Eine Berechnung mit diesem Programm ist erst bei Dienstjubiläen ab 15 Jahren möglich.", f.TTs.Text)
                   Fill(f, 0, "01.01.2015", "31.12.2020", "25", "1000")
                   ' Five years of service on the tax balance sheet gives a message that starts
                   ' with the balance sheet kind, and the result box stays hidden.
                   Assert.StartsWith("Steuerbilanz:", f.TTs.Text)
                   Assert.False(f.Ergbox.Visible)
                   ' commercial balance sheet under 5 years: an advisory, the value is given (3 years -> 62)
                   Fill(f, 1, "01.01.2018", "31.12.2020", "25", "1000")
                   ' The yellow background marks this case as advisory, and a value is still
                   ' calculated.
                   Assert.Equal(Drawing.Color.Yellow, f.TTs.BackColor)
                   ' 1000 × 62 / 1000 = 62.
                   Assert.Equal(62.0, CDbl(f.RStG_.Value))
               End Sub)
    End Sub

    <Fact>
    Public Sub Save_and_open_restore_the_inputs()
        Ui.Run(Sub()
                   Dim f = Start()
                   Dim file = Ui.TestFile("jubi_test.JRS")
                   Fill(f, 1, "01.01.2005", "31.12.2020", "25", "5000")
                   Ui.Files.Enqueue(file)
                   f.SpeichernUnterToolStripMenuItem1.PerformClick()
                   Assert.Equal(&HD0, IO.File.ReadAllBytes(file)(0))
                   f.NeuToolStripMenuItem.PerformClick()
                   Assert.Equal(0, f.combo1.SelectedIndex)
                   Ui.Files.Enqueue(file)
                   f.ÖffnenToolStripMenuItem.PerformClick()
                   ' After a successful open, TTs shows the path of the file that was read.
                   Assert.Equal(file, f.TTs.Text)
                   Assert.Equal(1, f.combo1.SelectedIndex)
                   Assert.Equal("01.01.2005", f.FirmDat.Text)
                   Assert.Equal("31.12.2020", f.Bildat.Text)
                   Assert.Equal(25.0, CDbl(f.J_Jahre.Value))
                   Assert.Equal(5000.0, CDbl(f.Betrag.Value))
                   ' only the .JRS ending is taken
                   Dim other = Ui.TestFile("jubi_test.txt")
                   ' The copy has the same bytes, so the refusal below can only come from the file
                   ' ending.
                   IO.File.Copy(file, other, True)
                   Ui.Files.Enqueue(other)
                   f.ÖffnenToolStripMenuItem.PerformClick()
                   Assert.StartsWith("Kein zulässiger Dateityp.", f.TTs.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Print_shows_the_preview_of_the_calculation()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' Before any calculation this button is disabled. Fill enables it, so the click
                   ' below has a result to print.
                   Assert.False(f.p.Enabled)
                   Fill(f, 0, "01.01.2005", "31.12.2020", "25", "5000")
                   f.p.PerformClick()
                   ' The single dialog title is built from the balance sheet kind of index 0 and
                   ' the Bildat date.
                   Assert.Equal({"Jubiläumsrückstellung gem. Steuerbilanz per 31.12.2020"}, Ui.Dialogs.ToArray())
                   Assert.Equal(1, Ui.PreviewPages(0))
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Excel_export_writes_the_calculation()
        Ui.Run(Sub()
                   Dim f = Start()
                   Dim file = Ui.Deleted(ExportPath(".xls"))
                   Fill(f, 0, "01.01.2005", "31.12.2020", "25", "5000")
                   f.ToolStripExcel.PerformClick()
                   ' Mono hands no document to the desktop's opener (README): the export's own message
                   Assert.Equal({"Fehler: Access denied"}, Ui.Messages.ToArray())
                   ' fgR has one fixed row. The read-back sheet holds the label in column A and
                   ' the value in column B, so the label column is written as well.
                   Assert.Equal(1, f.fgR.Rows.Fixed)
                   Dim back = Ui.ReadExcel(file)
                   Assert.Equal("Höhe der Zuwendung", back(4, 0))
                   Assert.Equal(2410.0, back(5, 1))
               End Sub)
    End Sub

    <Fact>
    Public Sub Pdf_export_writes_a_pdf()
        Ui.Run(Sub()
                   Dim f = Start()
                   Dim file = Ui.Deleted(ExportPath(".pdf"))
                   Fill(f, 0, "01.01.2005", "31.12.2020", "25", "5000")
                   f.PDF_Export.PerformClick()
                   ' The export reports this message and still leaves a PDF file behind, which the
                   ' next line checks.
                   Assert.Equal({"Es ist bereits eine Datei mit gleichem Namen geöffnet !"}, Ui.Messages.ToArray())
                   Assert.StartsWith("%PDF", IO.File.ReadAllText(file).Substring(0, 4))
               End Sub)
    End Sub

    <Fact>
    Public Sub Beenden_closes_the_form()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' Without any change, Beenden closes the form, and it is disposed once pending
                   ' messages are processed.
                   f.BeendenToolStripMenuItem.PerformClick()
                   Ui.Pump()
                   Assert.True(f.IsDisposed)
                   ' with a change, Yes and a cancelled save dialog keep it open
                   f = Start()
                   f.Betrag.Focus()
                   f.Betrag.Text = "5000"
                   f.J_Jahre.Focus()
                   ' Yes answers the prompt about the unsaved Betrag. The save dialog that follows
                   ' is cancelled, so the form stays open.
                   Ui.Answer = DialogResult.Yes
                   f.BeendenToolStripMenuItem.PerformClick()
                   Ui.Pump()
                   Assert.True(f.Visible)
                   ' Answering No drops the change, so Close disposes the form directly.
                   Ui.Answer = DialogResult.No
                   f.Close()
                   Assert.True(f.IsDisposed)
               End Sub)
    End Sub
End Class
