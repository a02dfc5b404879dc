' Exports a FlexGrid to an .xls file, then reopens it with C1Excel to freeze the first row and set
' orientation, margins, and the Kopfzeile and Fußzeile header and footer. It then saves the file
' again and opens it with the shell. The grid's fixed-row count is 0 during the export, so the
' header row is written as data; afterwards it is set to 1.
Imports C1.Win.C1FlexGrid

Imports C1.C1Excel
Module ExcelExport1
    '*****  Excel  **************************************************************************

    Public Sub Excel_Export(ByRef fg As C1FlexGrid, ByVal Speicherort As String, ByVal Querformat As Boolean)
        Dim c1Xlbook1 As New C1XLBook
        Dim printSettings1 As XLPrintSettings
        Dim booDateiGeoeffnet As Boolean
        Dim FrischZähler As Integer = 0

        fg.Rows.Fixed = 0
        Do
            Try
                booDateiGeoeffnet = False
                ' If the save fails (for example while the file is open elsewhere), the name is
                ' retried as Excel_Speicherort plus "_1", "_2" and so on until a save succeeds.
                fg.SaveExcel(Speicherort & ".xls", FileFlags.IncludeMergedRanges)
            Catch
                booDateiGeoeffnet = True
                FrischZähler += 1
                Speicherort = Excel_Speicherort & "_" & FrischZähler
            End Try
        Loop Until booDateiGeoeffnet = False

        c1Xlbook1.Load(Speicherort & ".xls")
        Dim sheet As XLSheet = c1Xlbook1.Sheets(0)
        sheet.Rows.Frozen = 1


        printSettings1 = sheet.PrintSettings

        If Querformat = True Then
            printSettings1.Landscape = True
        Else
            printSettings1.Landscape = False
        End If
        printSettings1.MarginTop = 1.0
        printSettings1.MarginBottom = 1.2

        printSettings1.Header = Kopfzeile
        printSettings1.Footer = Fußzeile

        printSettings1.MarginHeader = 0.3
        printSettings1.MarginFooter = 0.3

        c1Xlbook1.Save(Speicherort & ".xls")

        fg.Rows.Fixed = 1
        Process.Start(Speicherort & ".xls")
    End Sub

End Module
