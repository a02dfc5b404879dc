' Prints, exports to Excel or exports to PDF the result grid that belongs to the selected tab of
' TabC. Tabs 0 to 4 map to fg6, fg5, fg1, fg2 and fg3. Tab 5 maps to fg4 when Combo1 holds a value
' of 2008 or more, otherwise to fg4b with fg7 as a second table. Each routine first calls its own
' formatting step (druckformatierung, Excel_Formatierung, pdf_formatierung) and then hands the
' chosen grid on. Printing and PDF share the texts Kopfzeile and Fußzeile, and any exception ends
' the routine with a message box.
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every branch repeats the same preview setup for its grid, so a change to margins, font or
    ''' dialog behaviour has to be made in each grid block, including the two blocks for fg4b and
    ''' fg7.
    ''' </summary>
    Private Sub drucken()

        Try
            ' Formatting runs before the tab is checked, so it is applied even when the tab index
            ' matches no branch and nothing is printed.
            druckformatierung()
            If TabC.SelectedIndex = 0 Then

                ' The document and preview dialog are reached through the grid's PrintParameters,
                ' and this block adjusts them in place before PrintGrid uses them.
                Dim PrintDoc As Printing.PrintDocument = fg6.PrintParameters.PrintDocument  'init printing parameters
                Dim PrintDia As Form = fg6.PrintParameters.PrintPreviewDialog
                'eigenen Text einfügen:
                PrintDia.Text = toolname
                ' A manual start position stops the form from being placed by its centring logic,
                ' and Maximized makes the preview open filling the screen.
                PrintDia.StartPosition = FormStartPosition.Manual
                PrintDia.WindowState = FormWindowState.Maximized
                ' Collapses any user selection to the single cell at row 0, column 0 before the
                ' grid is rendered.
                fg6.Select(0, 0, 0, 0)
                'reduce font size for header & footer
                fg6.PrintParameters.HeaderFont = New Font("Tahoma", 10)
                ' Margins are in hundredths of an inch, so left 50 is half an inch and bottom 180
                ' is 1.8 inches; top and right keep the document's defaults.
                With PrintDoc.DefaultPageSettings 'set margins
                    .Margins.Left = 50
                    .Margins.Bottom = 180
                    .Landscape = True
                End With
                ' Kopfzeile is passed both as the document name and as the page header, and
                ' Fußzeile as the footer; ShowPrintDialog lets the user choose the printer before
                ' output.
                fg6.PrintGrid(Kopfzeile, PrintGridFlags.ShowPrintDialog, Kopfzeile, Fußzeile)
            ElseIf TabC.SelectedIndex = 1 Then
                Dim PrintDoc As Printing.PrintDocument = fg5.PrintParameters.PrintDocument  'init printing parameters
                Dim PrintDia As Form = fg5.PrintParameters.PrintPreviewDialog
                'eigenen Text einfügen:
                PrintDia.Text = toolname
                PrintDia.StartPosition = FormStartPosition.Manual
                PrintDia.WindowState = FormWindowState.Maximized
                fg5.Select(0, 0, 0, 0)
                'reduce font size for header & footer
                fg5.PrintParameters.HeaderFont = New Font("Tahoma", 10)
                With PrintDoc.DefaultPageSettings 'set margins
                    .Margins.Left = 50
                    .Margins.Bottom = 180
                    .Landscape = True
                End With
                fg5.PrintGrid(Kopfzeile, PrintGridFlags.ShowPrintDialog, Kopfzeile, Fußzeile)
            ElseIf TabC.SelectedIndex = 2 Then

                Dim PrintDoc As Printing.PrintDocument = fg1.PrintParameters.PrintDocument  'init printing parameters
                Dim PrintDia As Form = fg1.PrintParameters.PrintPreviewDialog
                'eigenen Text einfügen:
                PrintDia.Text = toolname
                PrintDia.StartPosition = FormStartPosition.Manual
                PrintDia.WindowState = FormWindowState.Maximized
                fg1.Select(0, 0, 0, 0)
                'reduce font size for header & footer
                fg1.PrintParameters.HeaderFont = New Font("Tahoma", 10)
                ' set margins
                With PrintDoc.DefaultPageSettings
                    .Margins.Left = 50
                    .Margins.Bottom = 180
                    .Landscape = True
                End With
                fg1.PrintGrid(Kopfzeile, PrintGridFlags.ShowPrintDialog, Kopfzeile, Fußzeile)

            ElseIf TabC.SelectedIndex = 3 Then
                Dim PrintDoc As Printing.PrintDocument = fg2.PrintParameters.PrintDocument  'init printing parameters
                Dim PrintDia As Form = fg2.PrintParameters.PrintPreviewDialog
                'eigenen Text einfügen:
                PrintDia.Text = toolname
                PrintDia.StartPosition = FormStartPosition.Manual
                PrintDia.WindowState = FormWindowState.Maximized
                fg2.Select(0, 0, 0, 0)
                'reduce font size for header & footer
                fg2.PrintParameters.HeaderFont = New Font("Tahoma", 10)
                With PrintDoc.DefaultPageSettings 'set margins
                    .Margins.Left = 50
                    .Margins.Bottom = 180
                    .Landscape = True
                End With
                fg2.PrintGrid(Kopfzeile, PrintGridFlags.ShowPrintDialog, Kopfzeile, Fußzeile)

            ElseIf TabC.SelectedIndex = 4 Then
                Dim PrintDoc As Printing.PrintDocument = fg3.PrintParameters.PrintDocument  'init printing parameters
                Dim PrintDia As Form = fg3.PrintParameters.PrintPreviewDialog
                'eigenen Text einfügen:
                PrintDia.Text = toolname
                PrintDia.StartPosition = FormStartPosition.Manual
                PrintDia.WindowState = FormWindowState.Maximized
                fg3.Select(0, 0, 0, 0)
                'reduce font size for header & footer
                fg3.PrintParameters.HeaderFont = New Font("Tahoma", 10)
                With PrintDoc.DefaultPageSettings 'set margins
                    .Margins.Left = 50
                    .Margins.Bottom = 180
                    .Landscape = True
                End With
                fg3.PrintGrid(Kopfzeile, PrintGridFlags.ShowPrintDialog, Kopfzeile, Fußzeile)


            ElseIf TabC.SelectedIndex = 5 Then


                ' CInt throws on text that is not a number, and that exception lands in the Catch
                ' below, so nothing on this tab is printed.
                If CInt(Combo1.Text) >= 2008 Then
                    Dim PrintDoc As Printing.PrintDocument = fg4.PrintParameters.PrintDocument  'init printing parameters
                    Dim PrintDia As Form = fg4.PrintParameters.PrintPreviewDialog
                    'eigenen Text einfügen:
                    PrintDia.Text = toolname
                    PrintDia.StartPosition = FormStartPosition.Manual
                    PrintDia.WindowState = FormWindowState.Maximized
                    fg4.Select(0, 0, 0, 0)
                    'reduce font size for header & footer
                    fg4.PrintParameters.HeaderFont = New Font("Tahoma", 10)
                    With PrintDoc.DefaultPageSettings 'set margins
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        .Landscape = True
                    End With
                    fg4.PrintGrid(Kopfzeile, PrintGridFlags.ShowPrintDialog, Kopfzeile, Fußzeile)
                Else
                    ' For values below 2008 the tab's output is split over two grids, and each one
                    ' is printed as its own job.
                    Dim PrintDoc As Printing.PrintDocument = fg4b.PrintParameters.PrintDocument  'init printing parameters
                    Dim PrintDia As Form = fg4b.PrintParameters.PrintPreviewDialog
                    'eigenen Text einfügen:
                    PrintDia.Text = toolname
                    PrintDia.StartPosition = FormStartPosition.Manual
                    PrintDia.WindowState = FormWindowState.Maximized
                    fg4b.Select(0, 0, 0, 0)
                    'reduce font size for header & footer
                    fg4b.PrintParameters.HeaderFont = New Font("Tahoma", 10)
                    With PrintDoc.DefaultPageSettings 'set margins
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        .Landscape = True
                    End With
                    fg4b.PrintGrid(Kopfzeile, PrintGridFlags.ShowPrintDialog, Kopfzeile, Fußzeile)

                    ' PrintDoc and PrintDia are reassigned to fg7's objects, so fg7 is printed
                    ' right after fg4b with its own printer dialog.
                    PrintDoc = fg7.PrintParameters.PrintDocument  'init printing parameters
                    PrintDia = fg7.PrintParameters.PrintPreviewDialog
                    'eigenen Text einfügen:
                    PrintDia.Text = toolname
                    PrintDia.StartPosition = FormStartPosition.Manual
                    PrintDia.WindowState = FormWindowState.Maximized
                    fg7.Select(0, 0, 0, 0)
                    'reduce font size for header & footer
                    fg7.PrintParameters.HeaderFont = New Font("Tahoma", 10)
                    With PrintDoc.DefaultPageSettings 'set margins
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        .Landscape = True
                    End With
                    fg7.PrintGrid(Kopfzeile, PrintGridFlags.ShowPrintDialog, Kopfzeile, Fußzeile)

                End If
            End If
        Catch ex As Exception
            ' Errors are only reported; settings already applied to a grid before the failure stay
            ' as they are.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Exports the current tab's grid through ExcelExport1, always to the location in
    ''' Excel_Speicherort; only the grid argument differs between branches.
    ''' </summary>
    Private Sub ToolStripExcel_Click(sender As Object, e As EventArgs) Handles ToolStripExcel.Click
        Try
            ' Runs before the tab check, so formatting happens even if no branch matches.
            Excel_Formatierung()
            If TabC.SelectedIndex = 0 Then

                ExcelExport1.Excel_Export(fg6, Excel_Speicherort, True)
            ElseIf TabC.SelectedIndex = 1 Then

                ExcelExport1.Excel_Export(fg5, Excel_Speicherort, True)
            ElseIf TabC.SelectedIndex = 2 Then

                ExcelExport1.Excel_Export(fg1, Excel_Speicherort, True)
            ElseIf TabC.SelectedIndex = 3 Then

                ExcelExport1.Excel_Export(fg2, Excel_Speicherort, True)
            ElseIf TabC.SelectedIndex = 4 Then

                ExcelExport1.Excel_Export(fg3, Excel_Speicherort, True)

            ElseIf TabC.SelectedIndex = 5 Then


                ' A non-numeric Combo1 text makes CInt throw, which skips every export on this tab
                ' and shows the error message.
                If CInt(Combo1.Text) >= 2008 Then


                    ExcelExport1.Excel_Export(fg4, Excel_Speicherort, True)


                Else

                    ExcelExport1.Excel_Export(fg4b, Excel_Speicherort, True)
                    ' antwort is an Object, so the comparison with MsgBoxResult.Yes is late-bound;
                    ' any answer but Yes skips fg7.
                    Dim antwort As Object
                    ' The question is reached only after fg4b's export returns without error; if
                    ' that export throws, the user is never asked.
                    antwort = MsgBox("Gewerbesteuertabelle ebenfalls exportieren ?", MsgBoxStyle.YesNo, "Export")
                    If antwort = MsgBoxResult.Yes Then
                        ExcelExport1.Excel_Export(fg7, Excel_Speicherort, True)
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Saves the current tab's grid as PDF through FlexPdfCreator, after pdf_formatierung and after
    ''' writing marks into row and column UserData. The marks are rewritten on every run, so markers
    ''' left from an earlier export are replaced.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As EventArgs) Handles Export.Click

        Try
            pdf_formatierung()
            If TabC.SelectedIndex = 0 Then
                ' Forces exactly one fixed row, so row 0 is the header and the marking loops below
                ' begin at data row 1.
                fg6.Rows.Fixed = 1
                fg6.Select(0, 0, 0, 0)
                Dim _rows As Integer = 40
                Dim _cols As Integer = fg6.Cols.Count
                ' Rows whose index is a multiple of 40 get "*" and all others Nothing. With 100
                ' rows, rows 40 and 80 are marked, and row 0 is never touched because the loop
                ' starts at 1.
                For x As Integer = fg6.Rows.Fixed To fg6.Rows.Count - 1
                    fg6.Rows(x).UserData = IIf(x Mod _rows = 0, "*", Nothing)
                Next
                ' _cols equals Cols.Count and x stays below it, so x Mod _cols is zero only for x
                ' = 0. With any fixed column no column is marked; with none, only column 0 is
                ' marked.
                For x As Integer = fg6.Cols.Fixed To fg6.Cols.Count - 1
                    fg6.Cols(x).UserData = IIf(x Mod _cols = 0, "*", Nothing)
                Next
                ' The marks set above must already be on the grid when the creator is built and
                ' saved.
                Dim pdf As New FlexPdfCreator(fg6, Kopfzeile, Fußzeile, True)
                pdf.Save(1)

            ElseIf TabC.SelectedIndex = 1 Then
                fg5.Rows.Fixed = 1
                fg5.Select(0, 0, 0, 0)
                Dim _rows As Integer = 40
                Dim _cols As Integer = fg5.Cols.Count
                For x As Integer = fg5.Rows.Fixed To fg5.Rows.Count - 1
                    fg5.Rows(x).UserData = IIf(x Mod _rows = 0, "*", Nothing)
                Next
                For x As Integer = fg5.Cols.Fixed To fg5.Cols.Count - 1
                    fg5.Cols(x).UserData = IIf(x Mod _cols = 0, "*", Nothing)
                Next
                Dim pdf As New FlexPdfCreator(fg5, Kopfzeile, Fußzeile, True)
                pdf.Save(1)

            ElseIf TabC.SelectedIndex = 2 Then
                fg1.Rows.Fixed = 1
                fg1.Select(0, 0, 0, 0)
                Dim _rows As Integer = 40
                Dim _cols As Integer = fg1.Cols.Count
                For x As Integer = fg1.Rows.Fixed To fg1.Rows.Count - 1
                    fg1.Rows(x).UserData = IIf(x Mod _rows = 0, "*", Nothing)
                Next
                For x As Integer = fg1.Cols.Fixed To fg1.Cols.Count - 1
                    fg1.Cols(x).UserData = IIf(x Mod _cols = 0, "*", Nothing)
                Next
                Dim pdf As New FlexPdfCreator(fg1, Kopfzeile, Fußzeile, True)
                pdf.Save(1)
            ElseIf TabC.SelectedIndex = 3 Then
                fg2.Rows.Fixed = 1
                fg2.Select(0, 0, 0, 0)
                Dim _rows As Integer = 40
                Dim _cols As Integer = fg2.Cols.Count
                For x As Integer = fg2.Rows.Fixed To fg2.Rows.Count - 1
                    fg2.Rows(x).UserData = IIf(x Mod _rows = 0, "*", Nothing)
                Next
                For x As Integer = fg2.Cols.Fixed To fg2.Cols.Count - 1
                    fg2.Cols(x).UserData = IIf(x Mod _cols = 0, "*", Nothing)
                Next
                Dim pdf As New FlexPdfCreator(fg2, Kopfzeile, Fußzeile, True)
                pdf.Save(1)

            ElseIf TabC.SelectedIndex = 4 Then
                fg3.Rows.Fixed = 1
                fg3.Select(0, 0, 0, 0)
                Dim _rows As Integer = 40
                Dim _cols As Integer = fg3.Cols.Count
                For x As Integer = fg3.Rows.Fixed To fg3.Rows.Count - 1
                    fg3.Rows(x).UserData = IIf(x Mod _rows = 0, "*", Nothing)
                Next
                For x As Integer = fg3.Cols.Fixed To fg3.Cols.Count - 1
                    fg3.Cols(x).UserData = IIf(x Mod _cols = 0, "*", Nothing)
                Next
                Dim pdf As New FlexPdfCreator(fg3, Kopfzeile, Fußzeile, True)
                pdf.Save(1)


            ElseIf TabC.SelectedIndex = 5 Then

                If CInt(Combo1.Text) >= 2008 Then
                    fg4.Rows.Fixed = 1
                    fg4.Select(0, 0, 0, 0)
                    Dim _rows As Integer = 40
                    Dim _cols As Integer = fg4.Cols.Count
                    For x As Integer = fg4.Rows.Fixed To fg4.Rows.Count - 1
                        fg4.Rows(x).UserData = IIf(x Mod _rows = 0, "*", Nothing)
                    Next
                    For x As Integer = fg4.Cols.Fixed To fg4.Cols.Count - 1
                        fg4.Cols(x).UserData = IIf(x Mod _cols = 0, "*", Nothing)
                    Next
                    Dim pdf As New FlexPdfCreator(fg4, Kopfzeile, Fußzeile, True)
                    pdf.Save(1)

                Else
                    ' Zeile and Spalte are declared once so the same counters serve the loops for
                    ' both fg4b and fg7.
                    Dim Zeile As Integer
                    Dim Spalte As Integer
                    fg4b.Rows.Fixed = 1
                    fg4b.Select(0, 0, 0, 0)
                    Dim _rows As Integer = 40
                    Dim _cols As Integer = fg4b.Cols.Count
                    For Zeile = fg4b.Rows.Fixed To fg4b.Rows.Count - 1
                        fg4b.Rows(Zeile).UserData = IIf(Zeile Mod _rows = 0, "*", Nothing)
                    Next
                    For Spalte = fg4b.Cols.Fixed To fg4b.Cols.Count - 1
                        fg4b.Cols(Spalte).UserData = IIf(Spalte Mod _cols = 0, "*", Nothing)
                    Next
                    ' fg4b is saved before the user is asked about fg7, so its PDF exists whatever
                    ' the answer.
                    Dim pdf As New FlexPdfCreator(fg4b, Kopfzeile, Fußzeile, True)
                    pdf.Save(1)
                    ' antwort is an Object, so the comparison with MsgBoxResult.Yes is late-bound;
                    ' any other answer ends the routine with only fg4b's PDF written.
                    Dim antwort As Object
                    antwort = MsgBox("Gewerbesteuertabelle ebenfalls exportieren ?", MsgBoxStyle.YesNo, "Export")
                    If antwort = MsgBoxResult.Yes Then

                        ' fg7 gets the same one-fixed-row setup and selection reset as the other
                        ' grids before it is marked.
                        fg7.Rows.Fixed = 1
                        fg7.Select(0, 0, 0, 0)
                        ' The row interval stays 40, while _cols is reset to fg7's own column
                        ' count, so fg7's columns follow the same marking rule as above.
                        _rows = 40
                        _cols = fg7.Cols.Count
                        For Zeile = fg7.Rows.Fixed To fg7.Rows.Count - 1
                            fg7.Rows(Zeile).UserData = IIf(Zeile Mod _rows = 0, "*", Nothing)
                        Next
                        For Spalte = fg7.Cols.Fixed To fg7.Cols.Count - 1
                            fg7.Cols(Spalte).UserData = IIf(Spalte Mod _cols = 0, "*", Nothing)
                        Next
                        ' A separate FlexPdfCreator and Save call produce fg7's output,
                        ' independent of the fg4b save above.
                        Dim pdf2 As New FlexPdfCreator(fg7, Kopfzeile, Fußzeile, True)
                        pdf2.Save(1)
                    End If

                End If
            End If
        Catch ex As Exception
            ' Failures in formatting, marking or saving are only reported; grid changes such as
            ' Rows.Fixed and UserData marks made before the error remain on the grid.
            MsgBox("Fehler: " & ex.Message)
        End Try


    End Sub

End Class
