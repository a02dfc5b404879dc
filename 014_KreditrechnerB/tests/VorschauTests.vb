Imports C1.Win.C1FlexGrid
Imports KreditrechnerB

Public Class VorschauTests

    ''' <summary>
    ''' All five grids stay Nothing until Rechnen runs, so each test calls Rechnen, directly or
    ''' through Gezeigt, before it reads them.
    ''' </summary>
    Private fgÜ, fgKE, fgRAP, fgD, fgBW As C1FlexGrid

    ' 100.000 € at 6 %, 2 % initial principal, monthly from 01.04.2020, 24 months: rate 666,667 €,
    ' first interest 500 €, first principal 166,667 €, balance 99.833,333 €.
    Private Sub Rechnen()
        ' New grids are made on each call, so the engine always writes into empty grids.
        fgÜ = New C1FlexGrid : fgKE = New C1FlexGrid : fgRAP = New C1FlexGrid : fgD = New C1FlexGrid : fgBW = New C1FlexGrid
        Dim KLr As New dLL_Kredite.Form1
        ' The engine writes its results into these five grids. The tests read fgÜ as the schedule
        ' by date, fgD as the schedule by year and fgKE as the second grid passed to the preview.
        KLr.Datenübernahme_KreditEinfach(fgÜ, fgKE, fgRAP, fgD, fgBW, 0, 100000, 0, 0, 6, True, True, 0, 0, 2, 0, 0,
            True, False, False, 0, 0, 0, #3/1/2020#, #4/1/2020#, #4/1/2020#, #4/1/2020#, 24, 6, True, False, 0, False, True, 3, 3, 5, False, True, False)
    End Sub

    ''' <summary>
    ''' Every page's text is joined with line feeds and split again, so the result is one flat array
    ''' of lines across all pages. t(0) is the first line of page 1.
    ''' </summary>
    Private Shared Function Vorschau(fg As C1FlexGrid, fgK As C1FlexGrid, rechenart As Integer, tabellenart As Integer) As String()
        Dim fgvw As New C1FlexGrid
        ' Cells (2,1), (18,1) and (19,1) are the three letterhead lines that the first test finds
        ' in the printed text.
        fgvw(17, 1) = "x" : fgvw(2, 1) = "Musterbank" : fgvw(18, 1) = "Annuitätendarlehen" : fgvw(19, 1) = "100.000 € zu 6 %"
        ' These values are set before anzeigen runs, so the header and footer that the tests
        ' assert are there when the pages are built.
        Kopfzeile = "Kreditberechnung" : FußzeileB = "Musterbank AG"
        Dim v As New Druckvorschau
        v.anzeigen(fg, fgK, fgvw, rechenart, tabellenart)
        Return String.Join(vbLf, v.doc.Pages.Select(Function(p) p.Text)).Split(ChrW(10))
    End Function

    ' The preview window of the schedule by date, shown.
    Private Function Gezeigt() As Druckvorschau
        Ui.Reset()
        Rechnen()
        Dim v As New Druckvorschau
        v.anzeigen(fgÜ, fgKE, New C1FlexGrid, 1, 1)
        v.Show()
        Ui.Pump()
        Return v
    End Function

    ' The cells printed after the first cell holding text.
    Private Shared Function Nach(zeilen As String(), text As String, anzahl As Integer) As String()
        Return zeilen.Skip(Array.IndexOf(zeilen, text)).Take(anzahl + 1).ToArray()
    End Function

    ' The 11-column layout of tabellenart 3 and 4 (1 date/year, 3 text, 4 payment, 5 payout,
    ' 6 Disagio, 7 fee, 8 interest, 9 principal, 10 balance), taken from the engine's grid.
    Private Shared Function Kurz(fg As C1FlexGrid) As C1FlexGrid
        Dim k As New C1FlexGrid
        k.Rows.Count = fg.Rows.Count
        k.Cols.Count = 11
        ' Result column c takes source column quelle(c). For example, column 8 comes from 15 and
        ' column 9 from 11. Entries of 0 leave columns 0 and 2 empty.
        Dim quelle = {0, 2, 0, 4, 5, 6, 7, 8, 15, 11, 19}
        ' Row 0 is not copied, so the header row keeps its defaults.
        For r = 1 To fg.Rows.Count - 1
            For c = 1 To 10
                If quelle(c) > 0 Then k(r, c) = fg(r, quelle(c))
            Next
        Next
        Return k
    End Function

    <Fact>
    Public Sub Preview_of_the_schedule_by_date_with_summary_letterhead_header_and_footer()
        Ui.Run(Sub()
                   Rechnen()
                   Dim t = Vorschau(fgÜ, fgKE, 1, 1)
                   Assert.Equal("Kreditberechnung", t(0))
                   Assert.Equal({"Musterbank", "Annuitätendarlehen", "100.000 € zu 6 %"}, t.Where(Function(z) z.StartsWith("Muster") Or z.StartsWith("Annu") Or z.StartsWith("100.000 € zu")).Take(3).ToArray())
                   ' The rate 666,667 € prints rounded to cents.
                   Assert.Equal({"Kreditbetrag", "100.000,00 €", "Rate", "666,67 €"}, Nach(t, "Kreditbetrag", 3))
                   Assert.Equal({"Datum", "Beschreibung", "Zahlung", "Auszahlung", "Disagio", "Gebühr", "Tilgung", "Zinsen", "Restschuld"}, Nach(t, "Datum", 8))
                   ' The payout row carries the earliest date passed in Rechnen (#3/1/2020#, March
                   ' 1), a month before the first rate.
                   Assert.Equal({"01.03.2020", "Auszahlung", "0,00", "100.000,00"}, Nach(t, "01.03.2020", 3))
                   Assert.Equal({"Rate 1", "666,67", "0,00", "0,00", "0,00", "166,67", "500,00", "99.833,33"}, Nach(t, "Rate 1", 7))
                   ' At 2 % initial principal, balance is still owed after 24 rates, so the last
                   ' rate's label includes it.
                   Assert.Contains("Rate 24 + Restschuld", t)
                   Assert.Contains("Musterbank AG", t)
                   Assert.Contains("Seite 1 von 2", t)
               End Sub)
    End Sub

    <Fact>
    Public Sub Preview_of_the_schedule_by_year()
        Ui.Run(Sub()
                   Rechnen()
                   Dim t = Vorschau(fgD, fgKE, 1, 2)
                   ' The year layout has no description column, so Zahlung follows Jahr directly.
                   Assert.Equal({"Jahr", "Zahlung", "Auszahlung", "Disagio", "Gebühr", "Tilgung", "Zinsen", "Restschuld"}, Nach(t, "Jahr", 7))
                   ' 2020: 9 rates of 666,667 €
                   Assert.Equal({"2020", "6.000,00", "100.000,00", "0,00", "0,00"}, Nach(t, "2020", 4))
                   ' Rates run from April 2020 for 24 months: 9 in 2020, 12 in 2021 and 3 in 2022.
                   Assert.Contains("2022", t)
               End Sub)
    End Sub

    <Fact>
    Public Sub Preview_of_the_short_layouts_swaps_interest_and_principal_into_place()
        Ui.Run(Sub()
                   Rechnen()
                   ' The short layout must print the same rate-1 row as the full date layout in
                   ' the first test.
                   Dim t = Vorschau(Kurz(fgÜ), fgKE, 1, 3)
                   Assert.Equal({"Rate 1", "666,67", "0,00", "0,00", "0,00", "166,67", "500,00", "99.833,33"}, Nach(t, "Rate 1", 7))
                   t = Vorschau(Kurz(fgD), fgKE, 1, 4)
                   Assert.Equal({"Jahr", "Zahlung", "Auszahlung", "Disagio", "Gebühr", "Tilgung", "Zinsen", "Restschuld"}, Nach(t, "Jahr", 7))
                   Assert.Equal({"2020", "6.000,00", "100.000,00", "0,00", "0,00"}, Nach(t, "2020", 4))
               End Sub)
    End Sub

    <Fact>
    Public Sub Rechenart_hides_the_right_summary_or_the_schedule_columns()
        Ui.Run(Sub()
                   Rechnen()
                   ' With rechenart 0, the summary's Kreditbetrag and the schedule's Tilgung stay,
                   ' but Summe Zinsen is dropped.
                   Dim t = Vorschau(fgÜ, fgKE, 0, 1)
                   Assert.Contains("Kreditbetrag", t)
                   Assert.DoesNotContain("Summe Zinsen", t)
                   Assert.Contains("Tilgung", t)
                   t = Vorschau(fgÜ, fgKE, 2, 1)
                   ' With rechenart 2, the header ends after Auszahlung, so the next cell is
                   ' already the first date.
                   Assert.Equal({"Datum", "Beschreibung", "Zahlung", "Auszahlung", "01.03.2020"}, Nach(t, "Datum", 4))
                   Assert.DoesNotContain("Restschuld", t)
               End Sub)
    End Sub

    <Fact>
    Public Sub Printed_pages_after_the_first_keep_its_scale()
        ' The handler fills this list inside Ui.Run, and the list is checked once Ui.Run returns.
        Dim scales As New List(Of Single)
        Ui.Run(Sub()
                   Dim v = Gezeigt()
                   ' the scale each page goes to the printer at, read after the page was drawn
                   Dim doc = CType(GetType(C1.C1Preview.C1PrintDocument).GetField("PrintDocument", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(v.doc), Drawing.Printing.PrintDocument)
                   ' Preview renderings are skipped, so only pages sent to the printer are
                   ' counted. Elements(0) is the matrix's horizontal scale factor.
                   AddHandler doc.PrintPage, Sub(s, e) If Not doc.PrintController.IsPreview Then scales.Add(e.Graphics.Transform.Elements(0))
                   Ui.PrintAnswer = DialogResult.OK
                   v.Form2.ToolBars.File.Print.PerformClick()
                   v.Close()
               End Sub)
        ' Two entries means both pages reached the printer. Equal entries mean page 2 printed at
        ' page 1's scale.
        Assert.Equal(2, scales.Count)
        Assert.Equal(scales(0), scales(1))
    End Sub

    <Fact>
    Public Sub Preview_window_shows_the_pages()
        Ui.Run(Sub()
                   Dim v = Gezeigt()
                   Assert.Equal("Vorschau", v.Text)
                   ' The two pages match the "Seite 1 von 2" footer checked in the first test.
                   Assert.Equal(2, v.Form2.PreviewPane.PageCount)
                   ' the designer's ZoomMode Custom shows the first page at its size: its white left
                   ' margin in the page view, no GDI+ error box
                   Dim pane = v.Form2.PreviewPane
                   Using bmp As New Drawing.Bitmap(pane.Width, pane.Height)
                       pane.DrawToBitmap(bmp, New Drawing.Rectangle(0, 0, bmp.Width, bmp.Height))
                       ' The sample point is a tenth of the width in and halfway down the pane.
                       Assert.Equal(Drawing.Color.White.ToArgb(), bmp.GetPixel(bmp.Width \ 10, bmp.Height \ 2).ToArgb())
                   End Using
                   Assert.Empty(Ui.Messages)
                   v.Close()
               End Sub)
    End Sub
End Class
