' Exports the calculation grids of this form: MatrixB to PDF through FlexPdfCreator, and MatrixB
' or MatrixC to an Excel file through ExcelExport1. Before each export a handler rebuilds the
' shared form fields docname, Fußzeile, Kopfzeile and Extra_Headline from the flag cells in row 1
' of fgVW, and may open the ÜbSchrift dialog for an extra headline. Because these fields are
' shared, each handler resets them to empty first. Only the MatrixC handler is bound here by a
' Handles clause; the other two carry none.
Partial Public Class Prämie_Todesfallversicherung
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds plain footer and header text, sets page-break marks on MatrixB and saves it as PDF.
    ''' Here docname does not include Programmname, unlike the Excel handlers.
    ''' </summary>
    Private Sub BerechnungstableauERlebensfallversicherungToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim Seitenumbruch As Integer
            Dim i As Integer
            Dim k As Integer
            'PDF erstellen
            Dim FPdf As FlexPdfCreator
            Dim Anzahl_Volljahre As Integer
            Dim Spalten As Integer
            'Name für Druckuntermenü
            docname = toolname + "     " + Dateiname
            TTs.BackColor = Color.Empty
            ' Collapses the grid selection to cell (0,0) before rendering.
            MatrixB.Select(0, 0, 0, 0)
            Cursor = Cursors.WaitCursor
            Fußzeile = ""
            ' Each non-empty flag cell adds one vbCr-separated line: flag 14 adds docname, flag 15
            ' adds cell 2, flag 13 adds cell 11, and flag 16 adds its own text. Fußtext is always
            ' appended last, so with only flag 15 set the footer is vbCr + cell 2 + vbCr +
            ' Fußtext.
            If Convert.ToString(fgVW.Item(14, 1)) <> "" Then
                Fußzeile = docname
            End If
            If Convert.ToString(fgVW.Item(15, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW.Item(2, 1)
            End If
            If Convert.ToString(fgVW.Item(13, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW.Item(11, 1)
            End If
            If Convert.ToString(fgVW.Item(16, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW.Item(16, 1)
            End If
            Fußzeile = Fußzeile + vbCr + Fußtext
            'Übschrift
            Extra_Headline = ""
            ' The dialog only opens when cell 22 is exactly "1". A headline that Trim reduces to
            ' nothing is ignored below.
            If fgVW.Item(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If
            ' The header is built in the same way. Without a headline, a set flag still adds its
            ' line after a vbCr, so the header then starts with a line break.
            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = Extra_Headline
            End If
            If Convert.ToString(fgVW.Item(17, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW.Item(2, 1)
            End If
            If Convert.ToString(fgVW.Item(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + docname
            End If
            If Convert.ToString(fgVW.Item(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW.Item(18, 1)
            End If
            If Convert.ToString(fgVW.Item(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW.Item(19, 1)
            End If
            ' The row index counts fixed rows too. With one fixed row, rows 40, 80 and so on get
            ' the "*" mark, and every other row is cleared to Nothing.
            Seitenumbruch = 40
            Spalten = MatrixB.Cols.Count
            For i = MatrixB.Rows.Fixed To MatrixB.Rows.Count - 1
                MatrixB.Rows(i).UserData = IIf(i Mod Seitenumbruch = 0, "*", Nothing)
            Next
            ' Spalten equals Cols.Count and k stays below it, so k Mod Spalten is just k. That
            ' means only column 0 can be marked, and only when there are no fixed columns.
            For k = MatrixB.Cols.Fixed To MatrixB.Cols.Count - 1
                MatrixB.Cols(k).UserData = IIf(k Mod Spalten = 0, "*", Nothing)
            Next
            ' The header and footer built above are passed along with the grid before saving.
            FPdf = New FlexPdfCreator(MatrixB, Kopfzeile, CStr(Fußzeile), True)
            FPdf.Save(1)
            Cursor = Cursors.Default
        Catch ex As Exception
            ' Restores the cursor so a failed export does not leave the wait cursor showing.
            Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Excel variant for MatrixB. Its header and footer use the Excel page-setup codes &amp;L (left
    ''' section), &amp;R (right section), &amp;D (date), &amp;P (page number) and &amp;N (page
    ''' count). The footer ends with a line holding the date on the left and "Seite: page/total" on
    ''' the right.
    ''' </summary>
    Private Sub BerechnungstableauERlebensfallversicherungToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            'Name für Druckuntermenü
            docname = toolname + Programmname + "     " + Dateiname
            Fußzeile = ""
            If Convert.ToString(fgVW.Item(14, 1)) <> "" Then
                Fußzeile = "&L" + docname
            End If
            If Convert.ToString(fgVW.Item(15, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW.Item(2, 1)
            End If
            If Convert.ToString(fgVW.Item(13, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW.Item(11, 1)
            End If
            If Convert.ToString(fgVW.Item(16, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW.Item(16, 1)
            End If
            Fußzeile = Fußzeile + vbCr + Fußtext
            Fußzeile = Fußzeile + vbCr + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"
            'überschrift 22
            Extra_Headline = ""
            If fgVW.Item(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If
            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = "&L" + Extra_Headline
            End If
            If Convert.ToString(fgVW.Item(17, 1)) <> "" Then
                Kopfzeile = "&L" + Kopfzeile + vbCr + fgVW.Item(2, 1)
            End If
            If Convert.ToString(fgVW.Item(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + docname
            End If
            If Convert.ToString(fgVW.Item(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW.Item(18, 1)
            End If
            If Convert.ToString(fgVW.Item(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW.Item(19, 1)
            End If
            'EXCEL-EXPORT
            MatrixB.Cols(1).DataType = GetType(DateTime)
            ' Column 1 has just been typed as DateTime for the export, and that type stays on the
            ' grid afterwards.
            ExcelExport1.Excel_Export(MatrixB, Excel_Speicherort, True)
            MatrixB.Select(0, 0, 0, 0)
        Catch ex As Exception
            ' This handler never sets the wait cursor, so the catch only reports the error.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same header and footer construction as the MatrixB Excel handler, but it exports MatrixC
    ''' instead.
    ''' </summary>
    Private Sub BerechnungstableauPrämieToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BerechnungstableauPrämieToolStripMenuItem1.Click
        Try
            'Name für Druckuntermenü
            docname = toolname + Programmname + "     " + Dateiname
            Fußzeile = ""
            If Convert.ToString(fgVW.Item(14, 1)) <> "" Then
                Fußzeile = "&L" + docname
            End If
            If Convert.ToString(fgVW.Item(15, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW.Item(2, 1)
            End If
            If Convert.ToString(fgVW.Item(13, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW.Item(11, 1)
            End If
            If Convert.ToString(fgVW.Item(16, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW.Item(16, 1)
            End If
            Fußzeile = Fußzeile + vbCr + Fußtext
            Fußzeile = Fußzeile + vbCr + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"
            'überschrift 22
            Extra_Headline = ""
            If fgVW.Item(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If
            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = "&L" + Extra_Headline
            End If
            If Convert.ToString(fgVW.Item(17, 1)) <> "" Then
                Kopfzeile = "&L" + Kopfzeile + vbCr + fgVW.Item(2, 1)
            End If
            If Convert.ToString(fgVW.Item(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + docname
            End If
            If Convert.ToString(fgVW.Item(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW.Item(18, 1)
            End If
            If Convert.ToString(fgVW.Item(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW.Item(19, 1)
            End If
            'EXCEL-EXPORT

            MatrixC.Cols(1).DataType = GetType(DateTime)
            ' As with MatrixB, column 1 of MatrixC keeps its DateTime type after the export.
            ExcelExport1.Excel_Export(MatrixC, Excel_Speicherort, True)
            MatrixC.Select(0, 0, 0, 0)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
End Class
