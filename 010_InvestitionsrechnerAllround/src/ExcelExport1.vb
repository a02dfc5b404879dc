' Saves a flex grid as an .xls file, then reloads it to freeze the top row and set orientation,
' margins, header and footer, saves again and opens it. A failed save is retried under a numbered
' name.
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel

Module ExcelExport1

    Sub Excel_Export(ByRef fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Speicherort As String, ByVal Querformat As Boolean)
        Dim myBook As C1.C1Excel.C1XLBook
        myBook = New C1.C1Excel.C1XLBook()
        Dim myError As Boolean
        Dim i As Integer
        i = 0
        With fg

            ' With no fixed rows the header row is exported as an ordinary row. It is set back to
            ' one after export.
            .Rows.Fixed = 0

            Do
                Try
                    myError = False
                    fg.SaveExcel((Speicherort & ".xls"), FileFlags.IncludeMergedRanges)
                Catch
                    myError = True
                    i = i + 1
                    ' Each retry builds the name from Excel_Speicherort plus the counter, so the
                    ' third failure tries "_3".
                    Speicherort = Excel_Speicherort + "_" & i
                End Try
            Loop While myError = True

            ' Speicherort now holds the name whose save succeeded.
            myBook.Load(Speicherort & ".xls")
            Dim sheet As C1.C1Excel.XLSheet = myBook.Sheets(0)
            sheet.Rows.Frozen = 1
            ' einstellung der Druckeroptionen
            Dim P As C1.C1Excel.XLPrintSettings

            P = sheet.PrintSettings
            If Querformat = True Then
                P.Landscape = True
            Else : P.Landscape = False
            End If
            P.MarginTop = 1.0
            P.MarginBottom = 1.2
            P.Header = Kopfzeile
            P.Footer = Fußzeile
            P.MarginHeader = 0.3
            P.MarginFooter = 0.3
            myBook.Save(Speicherort & ".xls")


            .Rows.Fixed = 1
            Process.Start(Speicherort & ".xls")
        End With


    End Sub


End Module
