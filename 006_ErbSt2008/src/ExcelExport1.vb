' Writes a FlexGrid to an .xls file, then reopens that file with C1XLBook to freeze the top row
' and set page orientation, margins, header and footer. The finished file is then opened with the
' default application. Saving is retried under numbered names while the target already exists and
' cannot be written.
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input


Module ExcelExport1

    ' @@@@@@@@@@@@@@ Export an Excel Datei @@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@
    Public Sub Excel_Export(ByRef fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Speicherort As String, ByVal Querformat As Boolean)

        Dim C1XLbook1 As New C1XLBook
        Dim notsaved As Boolean
        Dim Dateizähler As Integer = 0
        ' Zero fixed rows make the header row export as ordinary data, which the sheet then
        ' freezes as its first row; the grid gets its fixed row back after saving.
        fg.Rows.Fixed = 0

        Do
            Try

                notsaved = False
                fg.SaveExcel(Speicherort & ".xls", FileFlags.SaveMergedRanges)
            Catch ex As Exception When System.IO.File.Exists(Speicherort & ".xls")
                ' Reached only when saving failed and the file exists; the next name is
                ' Excel_Speicherort plus a counter, e.g. "_1", then "_2". Other errors leave the
                ' Sub.
                notsaved = True
                Dateizähler = Dateizähler + 1
                Speicherort = Excel_Speicherort & "_" & Dateizähler
            End Try
        Loop While notsaved

        C1XLbook1.Load(Speicherort & ".xls")

        Dim sheet As C1.C1Excel.XLSheet = C1XLbook1.Sheets(0)
        sheet.Rows.Frozen = 1

        Dim printsettings As C1.C1Excel.XLPrintSettings = sheet.PrintSettings
        If Querformat = True Then
            printsettings.Landscape = True
        Else
            printsettings.Landscape = False
        End If
        printsettings.MarginTop = 1
        printsettings.MarginBottom = 1.2
        printsettings.Header = Module1.Kopfzeile
        printsettings.Footer = Fußzeile

        printsettings.MarginHeader = 0.3
        printsettings.MarginFooter = 0.3

        C1XLbook1.Save(Speicherort & ".xls")

        fg.Rows.Fixed = 1

        System.Diagnostics.Process.Start(Speicherort & ".xls")

    End Sub


End Module
