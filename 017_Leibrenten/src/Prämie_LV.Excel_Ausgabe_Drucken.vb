' Builds page header and footer texts from the settings grid fgVW (column 1), then exports the
' result grid fgG or the calculation grid Matrix to Excel, or sends fgG to a print preview. The
' Excel routines use Excel page-setup codes joined by vbCr, while the print routine uses line
' feeds and C1FlexGrid placeholders. The shared fields docname, Fußzeile, Kopfzeile and
' Extra_Headline are rebuilt from scratch on every call and are not passed to Excel_Export.
Partial Public Class Prämie_LV
    Inherits System.Windows.Forms.Form

#Region "Excel-Ausgabe"

    Private Sub Excel_Kurzergebnis()
        Try

            'Grunddaten  / Fußzeile  / Kopfzeile / Extra - Headline falls gewünscht
            grunddaten()
            ' Five spaces separate the program part from Dateiname; the same name goes into the
            ' header, the footer and, when printing, the preview title.
            docname = toolname + Programmname + "     " + Dateiname
            Fußzeile = ""
            ' Convert.ToString turns an empty cell (Nothing) into "", so unset cells are skipped.
            ' The "&L" left-section code is only added when row 14 is set; each later piece starts
            ' on a new line via vbCr.
            If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = "&L" + docname
            ' Each flag row pulls text from a different row: flag 15 adds row 2, and flag 13 adds
            ' row 11.
            If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(11, 1)
            If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(16, 1)
            ' Excel codes: &D is the date, &R switches to the right section, and &P/&N give page
            ' number and page count. For example, if only row 16 holds "X", the result is
            ' vbCr+"X"+vbCr+Fußtext+vbCr+"&D&RSeite: &P/&N".
            Fußzeile = Fußzeile + vbCr + Fußtext + vbCr + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"
            ' falls gewünscht
            Extra_Headline = ""
            ' The modal dialog only opens when row 22 holds exactly "1".
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                ' An empty dialog text jumps past the assignment, so Extra_Headline stays "".
                If ÜbSchrift.Plus_Headline.Text = "" Then GoTo weiter
                Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If
weiter:
            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = "&L" + Extra_Headline
            End If
            If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = "&L" + Kopfzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + docname
            If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
            If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)

            ' Export des C1FlexGrids nach Excel mit Kopf- und Fußzeile
            ExcelExport1.Excel_Export(fgG, Excel_Speicherort, False)
            ' Resets the selection to the top-left cell after the export.
            fgG.Select(0, 0, 0, 0)

        Catch ex As Exception
            ' Any failure only shows a message box; the exception is not rethrown, so callers
            ' continue normally.
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub

    Private Sub Excel_Berechnungstabelle()
        Try

            ' Dateiname:
            docname = toolname + Programmname + "     " + Dateiname
            'Grunddaten  / Fußzeile  / Kopfzeile / Extra - Headline falls gewünscht
            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = "&L" + docname
            If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(11, 1)
            If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(16, 1)
            Fußzeile = Fußzeile + vbCr + Fußtext + vbCr + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"
            ' falls gewünscht
            Extra_Headline = ""
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text = "" Then GoTo weiter
                Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If
weiter:
            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = "&L" + Extra_Headline
            End If
            If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = "&L" + Kopfzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + docname
            If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
            If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)
            ' Column 1 of Matrix is typed as DateTime before export, so its values are handled as
            ' dates.
            Matrix.Cols(1).DataType = GetType(DateTime)


            ' Export des C1FlexGrids nach Excel mit Kopf- und Fußzeile
            ExcelExport1.Excel_Export(Matrix, Excel_Speicherort, True)
            Matrix.Select(0, 0, 0, 0)

        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub

    Private Sub KurzergebnisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KurzergebnisToolStripMenuItem.Click
        Excel_Kurzergebnis()
    End Sub

    Private Sub BerechnungstableauToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauToolStripMenuItem.Click
        ' Table_Zoom runs before the export only when Fak_zoom equals 1, and after it in every
        ' case.
        If Fak_zoom = 1 Then 'nur wenn noch im ZOOM_MOD, sonst bleibt Berechnungstabelle kLein
            Table_Zoom()
        End If
        Excel_Berechnungstabelle()
        Table_Zoom()

    End Sub

#End Region
#Region "Drucken"
    Private Sub drucken_Kurzergebnis()

        Try
            grunddaten()
            docname = toolname + Programmname + "     " + Dateiname
            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = Fußzeile + Chr(10) + docname
            If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + Chr(10) + fgVW(2, 1)
            ' Unlike in the Excel version, row 11 is appended on the same line after " - " instead
            ' of on a new line.
            If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + " - " + fgVW(11, 1)
            If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + Chr(10) + fgVW(16, 1)
            ' "d" gives the short date. The two tabs move the page text into later sections, and
            ' C1FlexGrid fills {0} with the page number and {1} with the page count.
            Fußzeile = Fußzeile + Chr(10) + Fußtext + Chr(10) + Format(System.DateTime.Now, "d") + Chr(9) + Chr(9) + "Seite {0} / {1}"
            ' falls gewünscht
            Extra_Headline = ""
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text = "" Then GoTo weiter
                Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If
weiter:

            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = Extra_Headline
            End If
            If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(10) + fgVW(2, 1)
            If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile = Kopfzeile & Chr(10) & docname
            If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(10) + fgVW(18, 1)
            If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(10) + fgVW(19, 1)

            ' The trailing line feed leaves an empty line below the header.
            Kopfzeile = Kopfzeile + Chr(10)

            ' The grid's own PrintDocument is used, so the margins set below apply to this
            ' PrintGrid call.
            Dim pd As System.Drawing.Printing.PrintDocument = fgG.PrintParameters.PrintDocument
            With fgG.PrintParameters.PrintPreviewDialog
                .Text = docname
                .StartPosition = FormStartPosition.Manual
                .WindowState = FormWindowState.Maximized
            End With

            fgG.Select(0, 0, 0, 0)
            fgG.PrintParameters.HeaderFont = New Font("Tahoma", 10)

            With pd.DefaultPageSettings

                ' PageSettings margins are in hundredths of an inch: 50 is half an inch, and 180
                ' is 1.8 inches, which leaves room for the multi-line footer.
                .Margins.Left = 50
                .Margins.Bottom = 180
                .Landscape = False
            End With
            fgG.PrintGrid(docname, C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)

        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub

#End Region


End Class
