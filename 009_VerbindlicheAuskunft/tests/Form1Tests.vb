Imports VerbindlicheAuskunft

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Tests drive the fee form by setting Combo1 and the Wert text, then check the fee label, the
''' status text, the preview, printing, and the Excel and PDF exports. Parallelization is off for
''' the assembly, so the tests run one after another.
''' </summary>
Public Class Form1Tests

    Private Shared Function Start() As Form1
        Return Ui.Fresh(Of Form1)()
    End Function

    <Fact>
    Public Sub Fee_for_750000_from_2013_uses_the_extended_table()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.Combo1.SelectedIndex = 0
                   ' typed
                   Ui.Type(f.Wert, "750000")
                   ' GKG table from 01.08.2013: 3.536 € at 500.000, +180 € per 50.000 above
                   Assert.Equal("4.436,00 €", f.Label3.Text)
                   ' 750.000 - 500.000 = 250.000 is five steps of 50.000, 5 x 180 = 900, and 3.536
                   ' + 900 = 4.436; a valid value makes GroupBox3 visible.
                   Assert.True(f.GroupBox3.Visible)
                   Assert.Equal("Werte über 500.000 werden rechnerisch ermittelt.", f.TSL.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Start_shows_the_table_of_the_period_it_selects()
        Ui.Run(Sub()
                   ' Created and shown directly instead of through Start, so Combo1's index is the
                   ' one the form chooses itself.
                   Dim f As New Form1()
                   f.Show()
                   Ui.Pump()
                   Assert.Equal(0, f.Combo1.SelectedIndex)
                   ' the table from 01.08.2013 starts at 500 €, the older one at 300 €
                   Assert.Equal(500, CDbl(f.fg(1, 1)))
                   f.Dispose()
               End Sub)
    End Sub

    <Fact>
    Public Sub Fee_rules_threshold_minimum_and_cap()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.Combo1.SelectedIndex = 1
                   f.Wert.Text = "9000"
                   ' Under Combo1 index 1, a value of 9.000 yields no fee.
                   Assert.Equal("0,00 €", f.Label3.Text)
                   f.Combo1.SelectedIndex = 2
                   f.Wert.Text = "1000"
                   Assert.Equal("Der Mindest-Gegenstandswert beträgt 5.000 € nach § 89 AO.", f.TSL.Text)
                   ' For 1.000, which is below the minimum, the grid's selected row must carry the
                   ' same fee as row 12.
                   Assert.Equal(f.fg(12, 2), CInt(f.fg(f.fg.Row, 2)))
                   f.Wert.Text = "40000000"
                   Assert.Equal("Der maximale Gegenstandswert beträgt € 30 Mio.", f.TSL.Text)
                   f.Wert.Text = "abc"
                   ' A value that is not a number hides the result box.
                   Assert.False(f.GroupBox3.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub Print_shows_the_preview_of_the_table()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.Wert.Text = "100000"
                   f.P.PerformClick()
                   ' The preview's title is the only dialog expected, and printing shows no
                   ' message.
                   Assert.Equal({"Gebührenrechnung - Verbindliche Auskunft"}, Ui.Dialogs.ToArray())
                   Assert.True(Ui.PreviewPages(0) >= 1)
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Printer_button_of_the_preview_prints_the_table()
        ' Taken before the run; Ui.Printed is given it together with the document title once the
        ' run is over.
        Dim since = Date.Now
        Dim pressed As Boolean
        Ui.Run(Sub()
                   Dim f = Start()
                   f.Combo1.SelectedIndex = 0
                   f.Wert.Text = "100000"
                   ' The handler is attached to the dialog's Shown event before the click, so it
                   ' runs while the preview is open, and it is removed right after.
                   Dim dlg = f.fg.PrintParameters.PrintPreviewDialog
                   ' the preview's printer button: the first button of Mono's tool bar
                   Dim press As EventHandler = Sub()
                                                   Dim bar = dlg.Controls.OfType(Of ToolBar)().Single()
                                                   ' OnButtonClick is not public, so reflection calls
                                                   ' it with the first toolbar button as if that button
                                                   ' were clicked.
                                                   GetType(ToolBar).GetMethod("OnButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(bar, {New ToolBarButtonClickEventArgs(bar.Buttons(0))})
                                                   pressed = True
                                               End Sub
                   AddHandler dlg.Shown, press
                   f.P.PerformClick()
                   RemoveHandler dlg.Shown, press
                   Assert.Empty(Ui.Messages)
               End Sub)
        ' pressed shows that the Shown handler ran; the printed text is read only after Ui.Run
        ' returns.
        Assert.True(pressed)
        Dim text = Ui.Printed(since, "Gebührenrechnung - Verbindliche Auskunft")
        ' the table's last row: 3.536 € at 500.000 €
        Assert.Contains("500.000,00", text)
        Assert.Contains("3.536,00", text)
    End Sub

    <Fact>
    Public Sub Printed_pages_after_the_first_keep_its_scale()
        Dim scales As New List(Of Single)
        Ui.Run(Sub()
                   Dim f = Start()
                   ' the fee table of the old law: two pages
                   f.Combo1.SelectedIndex = 2
                   Dim doc = f.fg.PrintParameters.PrintDocument
                   ' the scale each page goes to the printer at, read after the grid drew it
                   Dim seen As Drawing.Printing.PrintPageEventHandler = Sub(s, e) If Not doc.PrintController.IsPreview Then scales.Add(e.Graphics.Transform.Elements(0))
                   AddHandler doc.PrintPage, seen
                   Ui.PrintFromPreview(f.fg.PrintParameters.PrintPreviewDialog, AddressOf f.P.PerformClick)
                   RemoveHandler doc.PrintPage, seen
               End Sub)
        ' Exactly two entries, one for each page of the two-page table, and both pages must share
        ' the first page's scale.
        Assert.Equal(2, scales.Count)
        Assert.Equal(scales(0), scales(1))
    End Sub

    <Fact>
    Public Sub Excel_export_writes_the_table_rows()
        Ui.Run(Sub()
                   Dim f = Start()
                   Dim file = Ui.Deleted(ErbSt2008Path(".xls"))
                   f.ToolStripExcel.PerformClick()
                   ' Mono hands no document to the desktop's opener (README): the export's own message
                   Assert.Equal({"Fehler: Access denied"}, Ui.Messages.ToArray())
                   ' With one fixed row, grid rows and sheet rows align by index, and the row
                   ' count and last-row checks depend on that.
                   Assert.Equal(1, f.fg.Rows.Fixed)
                   Dim back = Ui.ReadExcel(file)
                   Assert.Equal(f.fg.Rows.Count, back.Rows.Count)
                   ' Sheet column 1 holds grid column 2, because the header row is written but the
                   ' first grid column is not.
                   Assert.Equal("Gebühr  €", back(0, 1))
                   Dim last = f.fg.Rows.Count - 1
                   Assert.Equal(CDbl(f.fg(last, 2)), back(last, 1))
               End Sub)
    End Sub

    <Fact>
    Public Sub Pdf_export_writes_a_pdf()
        Ui.Run(Sub()
                   Dim f = Start()
                   Dim file = Ui.Deleted(ErbSt2008Path(".pdf"))
                   f.Export.PerformClick()
                   Assert.Equal({"Es ist bereits eine Datei mit gleichem Namen geöffnet !"}, Ui.Messages.ToArray())
                   ' The first four characters must be the PDF header, so a file was written
                   ' despite the message.
                   Assert.StartsWith("%PDF", IO.File.ReadAllText(file).Substring(0, 4))
               End Sub)
    End Sub

    ''' <summary>
    ''' Same folder and base name as the valuation tests' ExportPath, so both test projects' exports
    ''' go to the same file for each extension.
    ''' </summary>
    Private Shared Function ErbSt2008Path(ext As String) As String
        ' the export helpers are 006's and write to its Excel_Speicherort
        Return Ui.AppData("Erbschaftsteuer_Rechner", "Erbschaftsteuerrechner" & ext)
    End Function
End Class
