' Builds page header and footer texts from option cells in column 1 of the fgVW grid, then either
' exports a grid to Excel or prints fgG through the FlexGrid print preview. Each routine refills
' the shared fields docname, Fußzeile, Kopfzeile and Extra_Headline just before its export or
' print call. The Excel routines use Excel header/footer codes (&L, &R, &D, &P, &N) with
' carriage-return line breaks. The print routine uses line feeds and tab-separated text instead.
' Errors are caught and shown in a message box rather than passed to the caller.
Imports C1.Win.C1FlexGrid
Imports System.Drawing.Printing

Partial Public Class Prämie_Erlebensfall
    Inherits System.Windows.Forms.Form

#Region "Excel Kurzergebnis"
    Private Sub Excel_Kurzergebnis()
        Try
            grunddaten()
            docname = toolname & Programmname & Space(5) & Dateiname
            Fußzeile = ""
            ' A non-empty option cell switches each footer line on, and row 13 adds the text of
            ' row 11. For example, with only rows 14 and 15 set the footer is "&L"+docname, CR,
            ' fgVW(2,1), CR, Fußtext, CR, "&D&RSeite: &P/&N".
            If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = "&L" & docname
            If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(11, 1)
            If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(16, 1)
            Fußzeile = Fußzeile + vbCr + Fußtext
            ' Puts the date in the left section and "page number/page count" in the right section.
            Fußzeile = Fußzeile + vbCr + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"       'Druckdatum und Datum
            Extra_Headline = ""                                                 'neue Kopfzeile übergeben
            ' The headline dialog opens only when row 22 holds exactly "1"; otherwise
            ' Extra_Headline stays empty.
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If
            Kopfzeile = ""
            ' Header lines follow the same pattern: the extra headline, then the value of row 2,
            ' docname, and the texts of rows 18 and 19.
            If Trim(Extra_Headline) <> "" Then Kopfzeile = "&L" + Extra_Headline
            If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = "&L" + Kopfzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + docname
            If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
            If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)
            ' Runs only after both header and footer have been assigned; the third argument is
            ' False here and True for the calculation table.
            ExcelExport1.Excel_Export(fgG, Excel_Speicherort, False)
            ' Resets the selection to the top-left cell after the export.
            fgG.Select(0, 0, 0, 0)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Builds the same header and footer as the short result but does not call grunddaten first,
    ''' then exports Matrix instead of fgG.
    ''' </summary>
    Private Sub Excel_Berechnungstabelle()
        Try
            docname = toolname & Programmname & Space(5) & Dateiname
            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = "&L" & docname
            If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(11, 1)
            If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(16, 1)
            Fußzeile = Fußzeile + vbCr + Fußtext
            Fußzeile = Fußzeile + vbCr + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"
            Extra_Headline = ""                                                 'neue Kopfzeile übergeben
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If
            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then Kopfzeile = "&L" + Extra_Headline
            If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = "&L" + Kopfzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + docname
            If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
            If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)
            ' Sets column 1 of Matrix to type DateTime before the export.
            Matrix.Cols(1).DataType = GetType(DateTime)
            ExcelExport1.Excel_Export(Matrix, Excel_Speicherort, True)
            Matrix.Select(0, 0, 0, 0)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub KurzergebnisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KurzergebnisToolStripMenuItem.Click
        Excel_Kurzergebnis()
    End Sub


    Private Sub BerechnungstableauToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Calls Table_Zoom before the export only when Fak_zoom is 1, and always calls it once
        ' more afterwards.
        If Fak_zoom = 1 Then Table_Zoom()
        Excel_Berechnungstabelle()
        Table_Zoom()
    End Sub

    Private Sub drucken_Kurzergebnis()
        Try
            ' Kopf- und Fusszeilen initialisieren (-> kein Druck)
            grunddaten()
            docname = toolname & Programmname & Space(5) & Dateiname
            Fußzeile = ""
            ' Each enabled line starts with Chr(10), so the printed footer begins with a line
            ' feed. Row 13 adds row 11 to the current line after " - " instead of starting a new
            ' line.
            If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = Fußzeile + Chr(10) + docname
            If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + Chr(10) + fgVW(2, 1)
            If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + " - " + fgVW(11, 1)
            If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + Chr(10) + fgVW(16, 1)
            ' Formats the print date as the current culture's short date. The two tabs and the
            ' {0}/{1} placeholders are passed to PrintGrid unformatted.
            Fußzeile = Fußzeile + Chr(10) + Fußtext + Chr(10) + Format(DateTime.Now, "d") + Chr(9) + Chr(9) + "Seite {0} / {1}"
            ' ~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~

            'neue Kopfzeile übergeben
            Extra_Headline = ""
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If
            ' Kopfzeile deklarieren
            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then Kopfzeile = Extra_Headline
            If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(10) + fgVW(2, 1)
            If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(10) + docname
            If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(10) + fgVW(18, 1)
            If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(10) + fgVW(19, 1)
            ' Drucken...
            Kopfzeile = Kopfzeile & vbLf
            ' Takes the print document and preview dialog from the grid's own print parameters, so
            ' the settings below apply to the PrintGrid call.
            Dim printDoc As PrintDocument = fgG.PrintParameters.PrintDocument
            Dim ppd As Form = fgG.PrintParameters.PrintPreviewDialog

            ppd.Text = docname
            ppd.StartPosition = FormStartPosition.Manual
            ppd.WindowState = FormWindowState.Maximized

            ' printing area has to be deffined
            fgG.Select(0, 0, 0, 0)
            fgG.PrintParameters.HeaderFont = New Font("Tahoma", 10)
            With printDoc.DefaultPageSettings
                ' Margins are in hundredths of an inch: 0.5 inch on the left and 1.8 inches at the
                ' bottom.
                .Margins.Left = 50
                .Margins.Bottom = 180
                .Landscape = False
            End With
            ' Shows the print dialog with the composed header and footer, passing docname as the
            ' document name.
            fgG.PrintGrid(docname, PrintGridFlags.ShowPrintDialog, Kopfzeile, Fußzeile)
            ' ~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
End Class
