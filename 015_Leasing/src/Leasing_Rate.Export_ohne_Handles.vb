' Builds the PDF header and footer texts from flag and value cells in column 1 of fgVW, then
' exports the grid chosen in Combo5 to PDF. The two handlers share the docname, Kopfzeile and
' Fußzeile fields. The PDF export only reads Kopfzeile and Fußzeile, so the Excel handler must run
' first or the PDF gets older or empty texts. Any error ends in a message box.
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports C1.C1Pdf
Imports System.Drawing.Printing
Imports System.Drawing.Color

Partial Public Class Leasing_Rate
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' docname is kept in a shared field and also used in the header.
            docname = "Leasing - Rate " + Programmname + "     " + Dateiname
            Fußzeile = ""
            ' Each flag cell in rows 13 to 16 that is not empty adds one line to the footer. Rows
            ' 15 and 13 are flags for the values in rows 2 and 11.
            If CStr(fgVW(14, 1)) <> "" Then
                Fußzeile = "&L" + docname
            End If
            If CStr(fgVW(15, 1)) <> "" Then
                ' If row 14 is empty, the footer starts with vbCr, so its first line is blank.
                Fußzeile = Fußzeile + vbCr + fgVW(2, 1)
            End If
            If CStr(fgVW(13, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW(11, 1)
            End If
            If CStr(fgVW(16, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW(16, 1)
            End If
            Fußzeile = Fußzeile + vbCr + Fußtext
            ' &L, &D, &R, &P and &N are Excel-style header and footer codes: left section, date,
            ' right section, page number and page count.
            Fußzeile = Fußzeile + vbCr + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"

            Kopfzeile = ""
            ' The header follows the same pattern. Rows 15 and 3 are flags for the row 2 value and
            ' for docname.
            If CStr(fgVW(15, 1)) <> "" Then
                Kopfzeile = "&L" + fgVW(2, 1)
            End If
            If CStr(fgVW(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + docname
            End If
            If CStr(fgVW(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
            End If
            If CStr(fgVW(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)
            End If


        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try

    End Sub

    Private Sub PDF_Export_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Indices 0 to 2 export fg, 3 exports fgEffzins and 4 exports fgG. Any other index
            ' exports nothing.
            If Combo5.SelectedIndex < 3 Then

                ' Leaves exactly one fixed header row and moves the selection to the top-left cell
                ' before export.
                fg.Rows.Fixed = 1
                fg.Select(0, 0, 0, 0)
                Dim decimal_Rows, Rows As Integer
                Dim decimal_Cols, Cols As Integer

                Rows = 40
                Cols = fg.Cols.Count
                For decimal_Rows = fg.Rows.Fixed To fg.Rows.Count - 1
                    ' Marks every row whose index is a multiple of 40, such as rows 40 and 80,
                    ' with "*", and clears the mark on all other rows.
                    fg.Rows(decimal_Rows).UserData = IIf(decimal_Rows Mod Rows = 0, "*", Nothing)
                Next

                For decimal_Cols = fg.Cols.Fixed To fg.Cols.Count - 1
                    ' The loop never reaches Cols.Count, so only column 0 can get the mark, and
                    ' only when there are no fixed columns.
                    fg.Cols(decimal_Cols).UserData = IIf(decimal_Cols Mod Cols = 0, "*", Nothing)
                Next
                Dim pdf As New FlexPdfCreator(fg, Kopfzeile, Fußzeile, True)
                pdf.Save(Choice.Landscape)

            ElseIf Combo5.SelectedIndex = 3 Then
                fgEffzins.Rows.Fixed = 1
                fgEffzins.Select(0, 0, 0, 0)
                Dim decimal_Rows, Rows As Integer
                Dim decimal_Cols, Cols As Integer


                Rows = 40
                Cols = fgEffzins.Cols.Count
                For decimal_Rows = fgEffzins.Rows.Fixed To fgEffzins.Rows.Count - 1
                    fgEffzins.Rows(decimal_Rows).UserData = IIf(decimal_Rows Mod Rows = 0, "*", Nothing)
                Next

                For decimal_Cols = fgEffzins.Cols.Fixed To fgEffzins.Cols.Count - 1
                    fgEffzins.Cols(decimal_Cols).UserData = IIf(decimal_Cols Mod Cols = 0, "*", Nothing)
                Next
                Dim pdf As New FlexPdfCreator(fgEffzins, Kopfzeile, Fußzeile, True)
                pdf.Save(Choice.Landscape)
            ElseIf Combo5.SelectedIndex = 4 Then
                fgG.Rows.Fixed = 1
                fgG.Select(0, 0, 0, 0)
                Dim decimal_Rows, Rows As Integer
                Dim decimal_Cols, Cols As Integer


                Rows = 40
                Cols = fgG.Cols.Count
                For decimal_Rows = fgG.Rows.Fixed To fgG.Rows.Count - 1
                    fgG.Rows(decimal_Rows).UserData = IIf(decimal_Rows Mod Rows = 0, "*", Nothing)
                Next

                For decimal_Cols = fgG.Cols.Fixed To fgG.Cols.Count - 1
                    fgG.Cols(decimal_Cols).UserData = IIf(decimal_Cols Mod Cols = 0, "*", Nothing)
                Next
                ' Unlike the other two grids, fgG is exported in portrait, and the constructor
                ' gets False instead of True.
                Dim pdf As New FlexPdfCreator(fgG, Kopfzeile, Fußzeile, False)
                pdf.Save(Choice.Portrait)

            End If

        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try


    End Sub
End Class
