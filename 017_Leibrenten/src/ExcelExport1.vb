' Saves a FlexGrid as an .xls file, reopens it with C1XLBook to freeze the first row and set
' orientation, margins, header and footer, saves it again and opens it with the associated
' program. The grid's fixed rows are set to 0 for the export and set back to 1 at the end.
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid

Module ExcelExport1

    Public Sub Excel_Export(ByRef fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Speicherort As String, ByVal Querformat As Boolean)
        Dim xlBook As New C1XLBook
        Dim xlSheet As C1.C1Excel.XLSheet
        Dim Nummer As Integer

        Dim printSettings As XLPrintSettings

        fg.Rows.Fixed = 0


        Nummer = 0
SichernExcel:
        Try


            fg.SaveExcel(Speicherort & ".xls", C1.Win.C1FlexGrid.FileFlags.SaveMergedRanges)

        Catch When System.IO.File.Exists(Speicherort & ".xls")

            ' If the save fails while the file already exists, numbered names are tried in turn
            ' (_1, _2, …). These names are built from Excel_Speicherort, not from the path that
            ' was passed in.
            Nummer += 1

            Speicherort = Excel_Speicherort & "_" & Nummer
            GoTo SichernExcel
        End Try

        xlBook.Load(Speicherort & ".xls")

        xlSheet = xlBook.Sheets(0)

        xlSheet.Rows.Frozen = 1

        printSettings = xlSheet.PrintSettings

        If Querformat = True Then
            printSettings.Landscape = True
        Else
            printSettings.Landscape = False
        End If
        printSettings.MarginTop = 1
        printSettings.MarginBottom = 1.2
        printSettings.Header = Kopfzeile
        printSettings.Footer = Fußzeile
        printSettings.MarginHeader = 0.3
        printSettings.MarginFooter = 0.3

        xlBook.Save(Speicherort & ".xls")

        System.Diagnostics.Process.Start(Speicherort & ".xls")
        fg.Rows.Fixed = 1
    End Sub
End Module
