' Builds print header and footer strings and exports one of three grids to PDF. PDF_Export_Click
' first calls ToolStripExcel_Click, which fills the shared docname, Kopfzeile and Fußzeile fields
' from flag cells in column 1 of fgVW. It then picks a grid by Combo5's index, marks every 40th
' row and hands the grid and both strings to FlexPdfCreator.
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports C1.C1Pdf

Partial Public Class Leasing_Restwert
    Inherits System.Windows.Forms.Form

#Region "ToolStripexcel Click"
    ''' <summary>
    ''' Despite its name it writes no Excel file. It only rebuilds the shared header and footer
    ''' strings, which is why the PDF export calls it first.
    ''' </summary>
    Private Sub ToolStripExcel_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try

            ' Excel Datei Name
            docname = "Leasing - Restwert " & Programmname & "     " & Dateiname

            ' Kopf- und Fußzeilen bestimmen
            Fußzeile = ""
            ' Each optional part is added only when its flag cell in fgVW column 1 is non-empty.
            ' Chr(13) starts a new line, and &L opens the left section in Excel-style header
            ' codes.
            If CStr(fgVW(14, 1)) <> "" Then Fußzeile = "&L" & docname
            If CStr(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + Chr(13) + fgVW(2, 1)
            If CStr(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + Chr(13) + fgVW(11, 1)
            If CStr(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + Chr(13) + fgVW(16, 1)
            Fußzeile = Fußzeile + Chr(13) + Fußtext
            ' &D inserts the date, &R switches to the right section, and &P/&N give the page
            ' number and page count, e.g. Seite: 2/5.
            Fußzeile = Fußzeile + Chr(13) + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"

            Kopfzeile = ""
            If CStr(fgVW(15, 1)) <> "" Then Kopfzeile = "&L" + fgVW(2, 1)
            If CStr(fgVW(3, 1)) <> "" Then Kopfzeile += Chr(13) & docname ' Dateiname ist hier in der Kopfzeile, weil Fußzeile mit Chr(13) Abschnitte belegt
            If CStr(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile & Chr(13) + fgVW(18, 1)
            If CStr(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile & Chr(13) + fgVW(19, 1)

        Catch ex As Exception
            ' Errors are shown but not rethrown, so the PDF export continues with whatever header
            ' and footer were built before the failure.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
#End Region

#Region "PDF Button Click"

    Private Sub PDF_Export_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim r, c As Integer
            Dim RowCount, ColCount As Integer

            ' Kopf- und Fußzeilen bestimmen
            ToolStripExcel_Click(sender, e)

            ' Indexes 0 to 2, and -1 when nothing is selected, export fg. Index 3 exports
            ' fgEffzins and 4 exports fgG; any higher index exports nothing.
            If Combo5.SelectedIndex < 3 Then
                fg.Rows.Fixed = 1
                fg.Select(0, 0, 0, 0)

                ' Zeilen gruppieren
                RowCount = 40 ' Zeilenanzahl pro PDF-Seite
                ColCount = fg.Cols.Count

                For r = fg.Rows.Fixed To fg.Rows.Count - 1
                    ' Marks rows 40, 80, ... with "*" and clears the rest. For example, a grid of
                    ' 100 rows gets markers on rows 40 and 80 only.
                    fg.Rows(r).UserData = IIf(r Mod RowCount = 0, "*", Nothing)
                Next r

                ' Spalten gruppieren
                For c = fg.Cols.Fixed To fg.Cols.Count - 1
                    ' Because c stays below ColCount, c Mod ColCount is zero only for column 0, so
                    ' no other column gets a marker.
                    fg.Cols(c).UserData = IIf(c Mod ColCount = 0, "*", Nothing)
                Next c

                ' create the PDF
                Dim pdfc As FlexPdfCreator
                ' This uses the header and footer built in ToolStripExcel_Click at the start of
                ' this export.
                pdfc = New FlexPdfCreator(fg, Kopfzeile, Fußzeile, True)
                pdfc.Save(1)

            ElseIf Combo5.SelectedIndex = 3 Then
                fgEffzins.Rows.Fixed = 1
                fgEffzins.Select(0, 0, 0, 0)

                ' Zeilen gruppieren
                RowCount = 40 ' Zeilenanzahl pro PDF-Seite
                ColCount = fgEffzins.Cols.Count

                For r = fgEffzins.Rows.Fixed To fgEffzins.Rows.Count - 1
                    fgEffzins.Rows(r).UserData = IIf(r Mod RowCount = 0, "*", Nothing)
                Next r

                ' Spalten gruppieren
                For c = fgEffzins.Cols.Fixed To fgEffzins.Cols.Count - 1
                    fgEffzins.Cols(c).UserData = IIf(c Mod ColCount = 0, "*", Nothing)
                Next c

                ' create the PDF
                Dim pdfc As FlexPdfCreator
                pdfc = New FlexPdfCreator(fgEffzins, Kopfzeile, Fußzeile, True)
                pdfc.Save(1)

            ElseIf Combo5.SelectedIndex = 4 Then
                fgG.Rows.Fixed = 1
                fgG.Select(0, 0, 0, 0)

                ' Zeilen gruppieren
                RowCount = 40 ' Zeilenanzahl pro PDF-Seite
                ColCount = fgG.Cols.Count

                For r = fgG.Rows.Fixed To fgG.Rows.Count - 1
                    fgG.Rows(r).UserData = IIf(r Mod RowCount = 0, "*", Nothing)
                Next r

                ' Spalten gruppieren
                For c = fgG.Cols.Fixed To fgG.Cols.Count - 1
                    fgG.Cols(c).UserData = IIf(c Mod ColCount = 0, "*", Nothing)
                Next c

                ' create the PDF
                Dim pdfc As FlexPdfCreator
                ' Unlike the other two branches, fgG is passed with False and saved with 0 instead
                ' of True and 1.
                pdfc = New FlexPdfCreator(fgG, Kopfzeile, Fußzeile, False)
                pdfc.Save(0)
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub


#End Region

End Class
