Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
''' <summary>
''' Writes the visible grid to an .xls file, adds print settings, and opens the file.
''' </summary>
Module ExcelExport1

    ''' <summary>
    ''' ''''''''''''''' Excel_Export_from_FlexGrid'''''''''''''''''''''''''''''''
    ''' </summary>
    ''' <param name="fg"></param>
    ''' <param name="Speicherort"></param>
    ''' <remarks></remarks>
    Public Sub Excel_Export(ByRef fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Speicherort As String, ByVal Querformat As Boolean)

        'Excel Export*
        Dim book1 As New C1.C1Excel.C1XLBook()          'Excel export
        Dim filenotopen As Boolean                      'auch nötig?
        Dim Zähler As Integer = 0


        'Kopfzeile wird nicht exportiert
        fg.Rows.Fixed = 0

        ' If SaveExcel fails, for example because the file is open, the retry uses the name
        ' Excel_Speicherort plus _1, _2 and so on, not the passed Speicherort. The loop ends only
        ' after a successful save.
        Do
            Try
                filenotopen = False
                ' VisibleOnly skips rows of zero height, which is why callers show all rows first.
                fg.SaveExcel(Speicherort & ".xls", FileFlags.VisibleOnly)

            Catch
                filenotopen = True
                Zähler += 1
                Speicherort = Excel_Speicherort & "_" & Zähler
            End Try
        Loop Until filenotopen = False

        ' The file is loaded again so the print settings can be added, then it is saved over the
        ' same name.
        book1.Load(Speicherort & ".xls")             'Excel export
        Dim sheet As C1.C1Excel.XLSheet = book1.Sheets(0)
        ' Freeze hat die Kopfzeile beim Drucken fixiert
        sheet.Rows.Frozen = 1
        'Kopf und Fußzeile für den Export formatieren
        Dim Settings As XLPrintSettings = sheet.PrintSettings
        If Querformat = True Then
            Settings.Landscape = True
        Else
            Settings.Landscape = False
        End If
        Settings.MarginTop = 1
        Settings.MarginBottom = 1.2
        Settings.Header = Kopfzeile
        Settings.Footer = Fußzeile
        Settings.MarginHeader = 0.3
        Settings.MarginFooter = 0.3

        ' speichern und Öffnen
        book1.Save(Speicherort & ".xls")
        ' This restores the fixed header row once the file is written.
        fg.Rows.Fixed = 1
        'Excel öffnen
        Process.Start(Speicherort & ".xls")

    End Sub
End Module
