' Three menu handlers export calculation tables. Each one builds header and footer text from flags
' and values in column 1 of the settings grid fgVW. If row 22 holds "1", it first asks for an
' extra headline in a modal dialog. The first handler renders MatrixB to PDF through
' FlexPdfCreator. The other two write MatrixB or MatrixC to Excel through ExcelExport1. All three
' share the form fields docname, Fußzeile, Kopfzeile and Extra_Headline, which each handler
' rebuilds from scratch on every click.
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Partial Public Class Prämie_LV
    Inherits System.Windows.Forms.Form

    Private Sub BerechnungstableauERlebensfallversicherungToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauERlebensfallversicherungToolStripMenuItem.Click
        Dim A, B, D, F As Integer

        Try
            docname = toolname & "     " & Dateiname
            ' Clears the highlight colour and the grid selection before rendering, and shows the
            ' wait cursor while the PDF is built.
            TTs.BackColor = Color.Empty
            MatrixB.Select(0, 0, 0, 0)
            Cursor = Cursors.WaitCursor

            Fußzeile = ""
            ' Only this flag sets the footer outright; the later flags append with vbCr. If row 14
            ' is empty but row 15 is set, the footer therefore starts with an empty line.
            If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = docname
            If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(11, 1)
            If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(16, 1)
            Fußzeile = Fußzeile + vbCr + Fußtext

            Extra_Headline = ""
            ' ShowDialog is modal, so the headline text is read only after the user closes the
            ' dialog; an empty entry leaves Extra_Headline empty.
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If

            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then Kopfzeile = Extra_Headline
            If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile = Kopfzeile & vbCr & docname
            If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
            If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)

            ' Rows whose index is a multiple of F get "*" as UserData and all others get Nothing.
            ' With F = 40, rows 40, 80, 120 and so on are marked, starting from the first
            ' non-fixed row.
            F = 40
            B = MatrixB.Cols.Count
            For D = MatrixB.Rows.Fixed To MatrixB.Rows.Count - 1
                MatrixB.Rows(D).UserData = IIf(D Mod F = 0, "*", Nothing)
            Next
            For A = MatrixB.Cols.Fixed To MatrixB.Cols.Count - 1
                MatrixB.Cols(A).UserData = IIf(A Mod B = 0, "*", Nothing)
            Next

            ' The header and footer are handed in directly, so every value built above must be
            ' complete before this call.
            Dim pdf As New FlexPdfCreator(MatrixB, Kopfzeile, Fußzeile, True)
            pdf.Save(1)

            Cursor = Cursors.Default
        Catch ex As Exception
            ' Restores the cursor on failure as well, since the success path that resets it is
            ' skipped.
            Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub


    Private Sub BerechnungstableauERlebensfallversicherungToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauERlebensfallversicherungToolStripMenuItem1.Click
        Try
            ' Unlike the PDF handler, docname here also includes Programmname.
            docname = toolname & Programmname & "     " & Dateiname
            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = "&L" & docname
            If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(11, 1)
            If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(16, 1)
            Fußzeile = Fußzeile + vbCr + Fußtext
            ' "&D", "&R", "&P" and "&N" are Excel header/footer codes for the date, the right
            ' section, the page number and the page count, so the last footer line puts the date
            ' on the left and "Seite: p/n" on the right.
            Fußzeile = Fußzeile + vbCr + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"

            Extra_Headline = ""
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If

            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then Kopfzeile = "&L" & Extra_Headline
            If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = "&L" + Kopfzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile = Kopfzeile & vbCr & docname
            If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
            If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)
            ' Types column 1 as DateTime before exporting, so the export handles that column as
            ' dates rather than text.
            MatrixB.Cols(1).DataType = GetType(DateTime)
            ExcelExport1.Excel_Export(MatrixB, Excel_Speicherort, True)
            ' Clears the selection left on the grid once the export finishes.
            MatrixB.Select(0, 0, 0, 0)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

    Private Sub BerechnungstableauPrämieToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauPrämieToolStripMenuItem1.Click
        Try
            docname = toolname & Programmname & "     " & Dateiname
            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = "&L" & docname
            If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(11, 1)
            If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(16, 1)
            Fußzeile = Fußzeile + vbCr + Fußtext
            Fußzeile = Fußzeile + vbCr + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"

            Extra_Headline = ""
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If

            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then Kopfzeile = "&L" & Extra_Headline
            If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = "&L" + Kopfzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile = Kopfzeile & vbCr & docname
            If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
            If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)
            ' Same sequence as the MatrixB export, applied to MatrixC; its column 1 is typed as
            ' DateTime in the same way.
            MatrixC.Cols(1).DataType = GetType(DateTime)
            ExcelExport1.Excel_Export(MatrixC, Excel_Speicherort, True)
            MatrixC.Select(0, 0, 0, 0)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub


End Class
