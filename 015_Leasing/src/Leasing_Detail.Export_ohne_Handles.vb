' Builds the header and footer texts for printed output and exports one of three grids to PDF.
' ToolStripExcel_Click fills the shared Kopfzeile and Fußzeile fields from the settings grid fgVW,
' and PDF_Export_Click passes whatever those fields last held to FlexPdfCreator. So the header and
' footer must be built first, or the PDF gets stale or empty texts.
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input

Partial Public Class Leasing_Detail
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            ' docname becomes part of the footer and, when fgVW(3, 1) is set, of the header.
            docname = "Leasing - Gesamtkosten und Effektivzins " & Programmname & "     " & Dateiname
            Fußzeile = ""
            ' Column 1 of fgVW works as switches: a non-empty cell turns a part on. Rows 14 and 16
            ' add themselves or docname, while rows 15 and 13 pull in the texts of rows 2 and 11.
            ' If row 14 is empty, the footer starts with a line break and no "&L" code.
            If CStr(fgVW(14, 1)) <> "" Then Fußzeile = "&L" & docname
            If CStr(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(2, 1)

            If CStr(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(11, 1)

            If CStr(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(16, 1)

            Fußzeile = Fußzeile + vbCr + Fußtext
            ' Excel-style codes: &L and &R open the left and right sections, &D is the date, and
            ' &P/&N give page number and page count, such as "Seite: 2/5".
            Fußzeile = Fußzeile + vbCr + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"
            Kopfzeile = ""
            ' The header follows the same pattern as the footer; row 15 controls the text of row 2
            ' in both.
            If CStr(fgVW(15, 1)) <> "" Then Kopfzeile = "&L" + fgVW(2, 1)
            If CStr(fgVW(3, 1)) <> "" Then Kopfzeile = Kopfzeile & vbCr & docname

            If CStr(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
            If CStr(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub PDF_Export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
            ' A SelectedIndex of -1 (nothing selected) also exports fg here; indexes above 4
            ' export nothing.
            If Combo5.SelectedIndex < 3 Then
                Dim pdf As FlexPdfCreator
                With fg
                    .Rows.Fixed = 1
                    .Select(0, 0, 0, 0)
                    Dim r As Integer

                    Dim maxRow As Integer = 40
                    For r = .Rows.Fixed To .Rows.Count - 1
                        ' Every pass rewrites all rows, so marks from an earlier export are
                        ' cleared. With 95 rows, only rows 40 and 80 get "*".
                        .Rows(r).UserData = IIf(r Mod maxRow = 0, "*", Nothing)
                    Next

                    Dim c As Integer
                    Dim cols As Integer = .Cols.Count
                    For c = .Cols.Fixed To .Cols.Count - 1
                        ' c Mod Cols.Count is zero only for c = 0, so only column 0 can be marked,
                        ' and only when the grid has no fixed columns.
                        .Cols(c).UserData = IIf(c Mod cols = 0, "*", Nothing)
                    Next
                    pdf = New FlexPdfCreator(fg, Kopfzeile, Fußzeile, True)

                    pdf.Save(1)
                End With

            ElseIf Combo5.SelectedIndex = 3 Then
                Dim pdf As FlexPdfCreator
                With fgEffzins
                    .Rows.Fixed = 1
                    .Select(0, 0, 0, 0)
                    Dim r As Integer
                    Dim maxRow As Integer = 40
                    For r = .Rows.Fixed To .Rows.Count - 1
                        .Rows(r).UserData = IIf(r Mod maxRow = 0, "*", Nothing)
                    Next
                    Dim c As Integer
                    Dim cols As Integer = .Cols.Count
                    For c = .Cols.Fixed To .Cols.Count - 1
                        .Cols(c).UserData = IIf(c Mod cols = 0, "*", Nothing)
                    Next
                    pdf = New FlexPdfCreator(fgEffzins, Kopfzeile, Fußzeile, True)

                    pdf.Save(1)
                End With
            ElseIf Combo5.SelectedIndex = 4 Then
                Dim pdf As FlexPdfCreator
                With fgG
                    .Rows.Fixed = 1
                    .Select(0, 0, 0, 0)
                    Dim r As Integer
                    Dim maxRow As Integer = 40
                    For r = .Rows.Fixed To .Rows.Count - 1
                        .Rows(r).UserData = IIf(r Mod maxRow = 0, "*", Nothing)
                    Next
                    Dim c As Integer
                    Dim cols As Integer = .Cols.Count
                    For c = .Cols.Fixed To .Cols.Count - 1
                        .Cols(c).UserData = IIf(c Mod cols = 0, "*", Nothing)
                    Next
                    ' This grid is created with False and saved with 0, where the other two pass
                    ' True and 1.
                    pdf = New FlexPdfCreator(fgG, Kopfzeile, Fußzeile, False)

                    pdf.Save(0)
                End With
            End If
        Catch ex As Exception
            ' Any error ends the export and only shows its message.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
End Class
