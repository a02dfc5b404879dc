' Exports the form's calculation tables, MatrixB as PDF and MatrixB or MatrixC to Excel, each from
' its own menu click. Every handler first fills the shared docname, Fußzeile and Kopfzeile strings
' from flags and texts in row 1 of the settings grid fgVW. When column 22 holds "1", it also asks
' for an extra headline through the ÜbSchrift dialog. The PDF path tags rows of MatrixB through
' UserData before handing the grid to FlexPdfCreator, while the Excel paths type column 1 as
' DateTime and pass the grid to ExcelExport1. Errors are shown in a message box rather than passed
' on.
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid


Partial Public Class Prämie_Erlebensfall
    Inherits System.Windows.Forms.Form

    ' !berechnungstableau erlebensfallversicherung
    Private Sub BerechnungstableauERlebensfallversicherungToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauERlebensfallversicherungToolStripMenuItem.Click
        '!Dieses Printscript funktioniert auch
        Try

            Dim x, second As Integer
            docname = toolname + "     " + Dateiname
            TTs.BackColor = Color.Empty
            ' Collapses the selection to the single cell 0,0 before the grid is handed to the PDF
            ' creator, so no selected range remains.
            MatrixB.Select(0, 0, 0, 0)
            Cursor = Cursors.WaitCursor
            '!Kopf und Fußzeile
            Fußzeile = ""
            ' Columns 13 to 16 of fgVW act as flags, and a non-empty cell adds one line. Column 15
            ' adds the text from column 2 and column 13 the text from column 11. If column 14 is
            ' empty, the footer starts with a bare Chr(13), because every later part prepends one.
            If Convert.ToString(fgVW.Item(14, 1)) <> "" Then Fußzeile = docname
            If Convert.ToString(fgVW.Item(15, 1)) <> "" Then Fußzeile = Fußzeile + Chr(13) + fgVW.Item(2, 1)
            If Convert.ToString(fgVW.Item(13, 1)) <> "" Then Fußzeile = Fußzeile + Chr(13) + fgVW.Item(11, 1)
            If Convert.ToString(fgVW.Item(16, 1)) <> "" Then Fußzeile = Fußzeile + Chr(13) + fgVW.Item(16, 1)
            Fußzeile = Fußzeile + Chr(13) + Fußtext
            ' The dialog opens only when column 22 is exactly "1". A blank dialog text leaves
            ' Extra_Headline empty, so the header then begins with a line break, like the footer.
            Extra_Headline = "" : If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If
            Kopfzeile = "" : If Trim(Extra_Headline) <> "" Then Kopfzeile = Extra_Headline
            If Convert.ToString(fgVW.Item(17, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(13) + fgVW.Item(2, 1)
            If Convert.ToString(fgVW.Item(3, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(13) + docname
            If Convert.ToString(fgVW.Item(18, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(13) + fgVW.Item(18, 1)
            If Convert.ToString(fgVW.Item(19, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(13) + fgVW.Item(19, 1)

            ' Seitenwechsel einfügen
            second = 40
            Dim colanzahl As Integer = MatrixB.Cols.Count

            ' Every row whose index is a multiple of 40 gets "*" and all other rows are cleared.
            ' For example, with one fixed row and 100 rows, only rows 40 and 80 are tagged.
            For x = MatrixB.Rows.Fixed To MatrixB.Rows.Count - 1
                MatrixB.Rows(x).UserData = IIf(x Mod second = 0, "*", Nothing)
            Next

            ' colanzahl equals Cols.Count and x never reaches it, so x Mod colanzahl is zero only
            ' for x = 0. At most column 0 is tagged, and every other column's UserData is set to
            ' Nothing.
            For x = MatrixB.Cols.Fixed To MatrixB.Cols.Count - 1
                MatrixB.Cols(x).UserData = IIf(x Mod colanzahl = 0, "*", Nothing)
            Next

            Dim p As New FlexPdfCreator(MatrixB, Kopfzeile, CStr(Fußzeile), True)
            p.Save(1)

            Cursor = Cursors.Default
        Catch ex As Exception
            ' The wait cursor is reset on the failure path too, so it does not stay active after
            ' an error.
            Cursor = Cursors.Default
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub

    Private Sub BerechnungstableauERlebensfallversicherungToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauERlebensfallversicherungToolStripMenuItem1.Click
        '!Dieser Bereich funktioniert
        Try

            docname = toolname + Programmname + "     " + Dateiname
            Fußzeile = ""
            ' &L, &D, &R, &P and &N are Excel header/footer codes for the left section, current
            ' date, right section, page number and page count. The last footer line therefore
            ' shows the date on the left and "Seite: p/n" on the right.
            If Convert.ToString(fgVW.Item(14, 1)) <> "" Then Fußzeile = "&L" + docname
            If Convert.ToString(fgVW.Item(15, 1)) <> "" Then Fußzeile = Fußzeile + Chr(13) + fgVW.Item(2, 1)
            If Convert.ToString(fgVW.Item(13, 1)) <> "" Then Fußzeile = Fußzeile + Chr(13) + fgVW.Item(11, 1)
            If Convert.ToString(fgVW.Item(16, 1)) <> "" Then Fußzeile = Fußzeile + Chr(13) + fgVW.Item(16, 1)
            Fußzeile = Fußzeile + Chr(13) + Fußtext
            Fußzeile = Fußzeile + Chr(13) + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"
            Extra_Headline = "" : If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If
            Kopfzeile = "" : If Trim(Extra_Headline) <> "" Then Kopfzeile = "&L" + Extra_Headline
            ' Column 17 adds the text from column 2 as a new header line behind an &L prefix.
            If Convert.ToString(fgVW.Item(17, 1)) <> "" Then Kopfzeile = "&L" + Kopfzeile + Chr(13) + fgVW.Item(2, 1)
            If Convert.ToString(fgVW.Item(3, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(13) + docname
            If Convert.ToString(fgVW.Item(18, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(13) + fgVW.Item(18, 1)
            If Convert.ToString(fgVW.Item(19, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(13) + fgVW.Item(19, 1)

            ' Column 1 is typed as DateTime before export so its cells go out as dates. Afterwards
            ' the selection is reduced to cell 0,0.
            MatrixB.Cols(1).DataType = GetType(System.DateTime)
            ExcelExport1.Excel_Export(MatrixB, Excel_Speicherort, True)
            MatrixB.Select(0, 0, 0, 0)

        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the same header and footer as the MatrixB Excel export, but exports MatrixC instead.
    ''' </summary>
    Private Sub BerechnungstableauPrämieToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauPrämieToolStripMenuItem1.Click
        Try

            docname = toolname + Programmname + "     " + Dateiname
            Fußzeile = ""

            If Convert.ToString(fgVW.Item(14, 1)) <> "" Then Fußzeile = "&L" + docname
            If Convert.ToString(fgVW.Item(15, 1)) <> "" Then Fußzeile = Fußzeile + Chr(13) + fgVW.Item(2, 1)
            If Convert.ToString(fgVW.Item(13, 1)) <> "" Then Fußzeile = Fußzeile + Chr(13) + fgVW.Item(11, 1)
            If Convert.ToString(fgVW.Item(16, 1)) <> "" Then Fußzeile = Fußzeile + Chr(13) + fgVW.Item(16, 1)
            Fußzeile = Fußzeile + Chr(13) + Fußtext
            Fußzeile = Fußzeile + Chr(13) + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"

            Extra_Headline = "" : If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If
            Kopfzeile = "" : If Trim(Extra_Headline) <> "" Then Kopfzeile = "&L" + Extra_Headline
            If Convert.ToString(fgVW.Item(17, 1)) <> "" Then Kopfzeile = "&L" + Kopfzeile + Chr(13) + fgVW.Item(2, 1)
            If Convert.ToString(fgVW.Item(3, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(13) + docname
            If Convert.ToString(fgVW.Item(18, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(13) + fgVW.Item(18, 1)
            If Convert.ToString(fgVW.Item(19, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(13) + fgVW.Item(19, 1)

            Me.MatrixC.Cols(1).DataType = GetType(System.DateTime)
            ExcelExport1.Excel_Export(MatrixC, Excel_Speicherort, True)
            MatrixC.Select(0, 0, 0, 0)

        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try

    End Sub

End Class
