' Event handlers of the main form that send three grids (grid, fgE, Ffg) to a PDF, to Excel or to
' a print preview, plus a few handlers for the deadline calculation. The export handlers share
' form-level fields: Kopfzeile, Fußzeile, Extra_Headline and docname are overwritten on every run,
' and each output call reads them. The PDF and Excel handlers first show the ÜbSchrift dialog
' modally, build the header from its text, Modulname and combo box texts, and only then hand the
' grid over. The print handlers skip the dialog and use docname as the header. Button3 runs the
' deadline calculation and copies the inputs and results into the small grid fga.
Imports C1.Win.C1FlexGrid
Imports System.Drawing.Printing

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a PDF of the calendar grid. The header has three lines joined by vbLf; if the extra
    ''' headline is left empty, the first line is blank.
    ''' </summary>
    Private Sub JahreskalenderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JahreskalenderToolStripMenuItem.Click
        Try
            Dim x As Integer
            Dim y As Integer
            ' Footer for the PDF is the plain Fußtext, without the date the print handlers append.
            Fußzeile = Fußtext
            ' Collapses the selection to the single cell at row 0, column 0 before output.
            grid.Select(0, 0, 0, 0)
            Kopfzeile = ""
            ' Reset before the dialog, so an empty text box yields no headline instead of the one
            ' from the previous export.
            Extra_Headline = ""
            ÜbSchrift.ShowDialog()
            If ÜbSchrift.Plus_Headline.Text <> "" Then
                Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If
            Kopfzeile = Extra_Headline & vbLf & Modulname & vbLf & "Feiertage " & Combo4.Text
            Me.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            Dim Zeilen_je_Seite As Integer = 40
            Dim Spaltenzahl As Integer = grid.Cols.Count
            ' Gives every 40th row index a "*" in UserData and sets all others to Nothing, so
            ' marks from an earlier run do not linger. For example, with one fixed row and 100
            ' rows, x runs 1 to 99 and only rows 40 and 80 are marked. Fixed rows are never
            ' visited.
            For x = grid.Rows.Fixed To grid.Rows.Count - 1
                grid.Rows(x).UserData = IIf(x Mod Zeilen_je_Seite = 0, "*", Nothing)
            Next
            For y = grid.Cols.Fixed To grid.Cols.Count - 1
                ' Spaltenzahl equals Cols.Count and y never exceeds Cols.Count - 1, so y Mod
                ' Spaltenzahl is zero only at y = 0. With one fixed column, no column is marked
                ' and this loop just clears the marks. For example, with 13 columns y runs 1 to 12
                ' and none is divisible by 13. With no columns the loop body never runs, so the
                ' zero divisor is never used.
                grid.Cols(y).UserData = IIf(y Mod Spaltenzahl = 0, "*", Nothing)
            Next
            ' The grid, header and footer go to FlexPdfCreator and Save is called. The calendar
            ' export passes True and 1 here, while the fgE exports pass False and 0.
            Dim xport As New FlexPdfCreator(grid, Kopfzeile, Fußzeile, True)
            xport.Save(1)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' PDF export of fgE. The same steps as the calendar export, but fgE gets one fixed row and one
    ''' fixed column only for the duration of the export.
    ''' </summary>
    Private Sub SteuertermineToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SteuertermineToolStripMenuItem.Click
        Try
            ' fgE is switched to one fixed row and column here; the marking loops below start
            ' after them, and the values are set back to 0 once Save returns.
            fgE.Rows.Fixed = 1
            fgE.Cols.Fixed = 1
            Fußzeile = Fußtext
            fgE.Select(0, 0, 0, 0)
            Kopfzeile = ""
            Extra_Headline = ""
            ÜbSchrift.ShowDialog()
            If ÜbSchrift.Plus_Headline.Text <> "" Then
                Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If
            ' Combo5 and Combo4 texts are joined with no separator in this header line.
            Kopfzeile = Extra_Headline & vbLf & Modulname & vbLf & Combo5.Text & Combo4.Text
            Me.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            Dim x As Integer
            Dim y As Integer
            Dim Zeilen_je_Seite As Integer = 40
            Dim Spaltenzahl As Integer = fgE.Cols.Count
            For x = fgE.Rows.Fixed To fgE.Rows.Count - 1
                fgE.Rows(x).UserData = IIf(x Mod Zeilen_je_Seite = 0, "*", Nothing)
            Next
            ' y Mod Spaltenzahl cannot be 0 for y between 1 and Cols.Count - 1, so this loop only
            ' clears column marks.
            For y = fgE.Cols.Fixed To fgE.Cols.Count - 1
                fgE.Cols(y).UserData = IIf(y Mod Spaltenzahl = 0, "*", Nothing)
            Next
            Dim xport As New FlexPdfCreator(fgE, Kopfzeile, Fußzeile, False)
            xport.Save(0)
            Me.Cursor = Cursors.Default
            ' Reached only if Save did not throw; in the Catch branch fgE keeps its fixed row and
            ' column.
            fgE.Rows.Fixed = 0
            fgE.Cols.Fixed = 0
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Performs the same steps as the tax-dates PDF export on the same grid fgE.
    ''' </summary>
    Private Sub SpezielleJahrestageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpezielleJahrestageToolStripMenuItem.Click
        Try
            fgE.Rows.Fixed = 1
            fgE.Cols.Fixed = 1
            Fußzeile = Fußtext
            fgE.Select(0, 0, 0, 0)
            Kopfzeile = ""
            Extra_Headline = ""
            ÜbSchrift.ShowDialog()
            If ÜbSchrift.Plus_Headline.Text <> "" Then
                Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If
            Kopfzeile = Extra_Headline & vbLf & Modulname & vbLf & Combo5.Text & Combo4.Text
            Me.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            Dim x As Integer
            Dim y As Integer
            Dim Zeilen_je_Seite As Integer = 40
            Dim Spaltenzahl As Integer = fgE.Cols.Count
            For x = fgE.Rows.Fixed To fgE.Rows.Count - 1
                fgE.Rows(x).UserData = IIf(x Mod Zeilen_je_Seite = 0, "*", Nothing)
            Next
            For y = fgE.Cols.Fixed To fgE.Cols.Count - 1
                fgE.Cols(y).UserData = IIf(y Mod Spaltenzahl = 0, "*", Nothing)
            Next
            Dim xport As New FlexPdfCreator(fgE, Kopfzeile, Fußzeile, False)
            xport.Save(0)
            Me.Cursor = Cursors.Default
            fgE.Rows.Fixed = 0
            fgE.Cols.Fixed = 0
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' ShowDialog blocks until Steuerartenauswahl closes, so the three recalculations run only
    ''' after the selection made there is in place. They use the year in JahrK and fill fgE.
    ''' </summary>
    Private Sub Steuertermine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Steuertermine.Click
        Steuerartenauswahl.ShowDialog()
        Call USTVAFristen(JahrK.Text, fgE, 0)
        Call Jahreskalender()
        Call Arbeitstage(ArbTage)
    End Sub
    ''' <summary>
    ''' Excel export of the calendar grid, with today's short date as the last header line.
    ''' </summary>
    Private Sub JahreskalenderToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JahreskalenderToolStripMenuItem1.Click
        Try
            ' "d" is the short date pattern of the current culture.
            Dim h As String = Format(Date.Now, "d")
            grid.Select(0, 0, 0, 0)
            ' The export sees the grid without fixed rows or columns. The Finally block below sets
            ' both back to 1 even when Excel_Export throws.
            grid.Rows.Fixed = 0
            grid.Cols.Fixed = 0
            Kopfzeile = ""
            Extra_Headline = ""
            ÜbSchrift.ShowDialog()
            If ÜbSchrift.Plus_Headline.Text <> "" Then
                Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If
            Kopfzeile = Extra_Headline & vbLf & Modulname & vbLf & h
            Me.Cursor = Cursors.WaitCursor
            Try
                Excel_Export(grid, Excel_Speicherort, True)
            Finally
                grid.Rows.Fixed = 1
                grid.Cols.Fixed = 1
            End Try
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Excel export of the holiday grid Ffg. Unlike the calendar export, it leaves the fixed rows
    ''' and columns untouched and passes False.
    ''' </summary>
    Private Sub FeiertageToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FeiertageToolStripMenuItem1.Click
        Try
            Ffg.Select(0, 0, 0, 0)
            Kopfzeile = ""
            Extra_Headline = ""
            ÜbSchrift.ShowDialog()
            If ÜbSchrift.Plus_Headline.Text <> "" Then
                Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If
            Kopfzeile = Extra_Headline & vbLf & Modulname & vbLf & "Feiertage " & Combo4.Text
            Me.Cursor = Cursors.WaitCursor
            ' Kopfzeile is not passed here; it is set above as a form field and is the only place
            ' the header for this export comes from.
            Excel_Export(Ffg, Excel_Speicherort, False)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Excel export of fgE with the Combo5 and Combo4 texts as the last header line. It does the
    ''' same work as the handler below.
    ''' </summary>
    Private Sub SpezielleJahrestageToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpezielleJahrestageToolStripMenuItem1.Click
        Try
            fgE.Select(0, 0, 0, 0)
            Kopfzeile = ""
            Extra_Headline = ""
            ÜbSchrift.ShowDialog()
            If ÜbSchrift.Plus_Headline.Text <> "" Then
                Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If
            Kopfzeile = Extra_Headline & vbLf & Modulname & vbLf & Combo5.Text & Combo4.Text
            Me.Cursor = Cursors.WaitCursor
            Excel_Export(fgE, Excel_Speicherort, False)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Performs the same steps as the handler above on the same grid fgE.
    ''' </summary>
    Private Sub TermineSteuernUndSozialversicherungToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TermineSteuernUndSozialversicherungToolStripMenuItem.Click
        Try
            fgE.Select(0, 0, 0, 0)
            Kopfzeile = ""
            Extra_Headline = ""
            ÜbSchrift.ShowDialog()
            If ÜbSchrift.Plus_Headline.Text <> "" Then
                Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If
            Kopfzeile = Extra_Headline & vbLf & Modulname & vbLf & Combo5.Text & Combo4.Text
            Me.Cursor = Cursors.WaitCursor
            Excel_Export(fgE, Excel_Speicherort, False)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Print preview of Ffg. No header dialog is shown; the header is docname and the footer has
    ''' today's short date on a second line.
    ''' </summary>
    Private Sub FeiertageToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FeiertageToolStripMenuItem2.Click
        Try
            docname = "Feiertage " & Combo4.Text
            Fußzeile = Fußtext & vbLf & Format(Date.Now, "d")
            ' Page settings are changed on the grid's own PrintDocument, so they are still in
            ' effect on the next print of Ffg.
            Dim pd As PrintDocument = Ffg.PrintParameters.PrintDocument
            ' The preview window opens maximized, with a caption matching the document name.
            With Ffg.PrintParameters.PrintPreviewDialog
                .Text = "Feiertage " & Combo4.Text
                .StartPosition = FormStartPosition.Manual
                .WindowState = FormWindowState.Maximized
            End With
            Ffg.Select(0, 0, 0, 0)
            Ffg.PrintParameters.HeaderFont = New Font("Tahoma", 12, FontStyle.Bold)
            With pd.DefaultPageSettings
                ' 50 is half an inch on the left and 180 is 1.8 inches at the bottom.
                .Margins.Left = 50 ' margins are in 1/100ths inch
                .Margins.Bottom = 180
                .Landscape = False
            End With
            Kopfzeile = docname
            ' Kopfzeile is passed both as the document name and as the page header.
            Ffg.PrintGrid(Kopfzeile, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Print preview of fgE in portrait, named after the Combo5 and Combo4 texts separated by a
    ''' space.
    ''' </summary>
    Private Sub SpezielleJahrestageToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpezielleJahrestageToolStripMenuItem2.Click
        Try
            docname = Combo5.Text & " " & Combo4.Text
            Fußzeile = Fußtext & vbLf & Format(Date.Now, "d")
            Dim pd As PrintDocument = fgE.PrintParameters.PrintDocument
            With fgE.PrintParameters.PrintPreviewDialog
                .Text = Combo5.Text & " " & Combo4.Text
                .StartPosition = FormStartPosition.Manual
                .WindowState = FormWindowState.Maximized
            End With
            fgE.Select(0, 0, 0, 0)
            fgE.PrintParameters.HeaderFont = New Font("Tahoma", 12, FontStyle.Bold)
            With pd.DefaultPageSettings
                .Margins.Left = 50 ' margins are in 1/100ths inch
                .Margins.Bottom = 180
                .Landscape = False
            End With
            Kopfzeile = docname
            fgE.PrintGrid(Kopfzeile, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Performs the same steps as the handler above on the same grid fgE.
    ''' </summary>
    Private Sub TermineSteuernUndSozialabgabenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TermineSteuernUndSozialabgabenToolStripMenuItem.Click
        Try
            docname = Combo5.Text & " " & Combo4.Text
            Fußzeile = Fußtext & vbLf & Format(Date.Now, "d")
            Dim pd As PrintDocument = fgE.PrintParameters.PrintDocument
            With fgE.PrintParameters.PrintPreviewDialog
                .Text = Combo5.Text & " " & Combo4.Text
                .StartPosition = FormStartPosition.Manual
                .WindowState = FormWindowState.Maximized
            End With
            fgE.Select(0, 0, 0, 0)
            fgE.PrintParameters.HeaderFont = New Font("Tahoma", 12, FontStyle.Bold)
            With pd.DefaultPageSettings
                .Margins.Left = 50 ' margins are in 1/100ths inch
                .Margins.Bottom = 180
                .Landscape = False
            End With
            Kopfzeile = docname
            fgE.PrintGrid(Kopfzeile, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Print preview of the calendar grid. It is the only print handler that uses landscape.
    ''' </summary>
    Private Sub JahreskalenderToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JahreskalenderToolStripMenuItem2.Click
        Try
            ' The document name and header say "Feiertage", while the preview caption below uses
            ' the Combo5 and Combo4 texts.
            docname = "Feiertage " & Combo4.Text
            Fußzeile = Fußtext & vbLf & Format(Date.Now, "d")
            Dim pd As PrintDocument = grid.PrintParameters.PrintDocument
            With grid.PrintParameters.PrintPreviewDialog
                .Text = Combo5.Text & " " & Combo4.Text
                .StartPosition = FormStartPosition.Manual
                .WindowState = FormWindowState.Maximized
            End With
            grid.Select(0, 0, 0, 0)
            grid.PrintParameters.HeaderFont = New Font("Tahoma", 12, FontStyle.Bold)
            With pd.DefaultPageSettings
                .Margins.Left = 50 ' margins are in 1/100ths inch
                .Margins.Bottom = 180
                .Landscape = True
            End With
            Kopfzeile = docname
            grid.PrintGrid(Kopfzeile, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Index 0 captions the date field as the posting date; any other index captions it as the
    ''' delivery date. Button3 later copies this caption into the summary grid.
    ''' </summary>
    Private Sub combo8_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo8.SelectedIndexChanged
        If combo8.SelectedIndex = 0 Then
            Label20.Text = "Aufgabe zur Post (i.d.R. Datum Briefkopf)"
        Else : Label20.Text = "Zustellungsdatum"
        End If
    End Sub
    ''' <summary>
    ''' Calculates the deadline and lays out fga as a two-column summary of captions and values.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Called before the summary is built, so any control values it sets are the ones copied
        ' below.
        Call Fristen_berechnen()
        Tabellenname = combo7.Text
        ' Clear empties fga first; then the grid gets 7 rows and 3 columns, so earlier content
        ' never mixes with the new summary.
        fga.Clear()
        fga.Rows.Count = 7
        fga.Cols.Count = 3
        ' Row 0 and column 0 are hidden by size 0. Data starts at row 2, so row 1 stays empty as a
        ' spacer.
        fga.Rows(0).Height = 0
        fga.Cols(0).Width = 0
        fga.Cols(1).Width = 270
        fga.Cols(2).Width = 270
        fga.Cols(2).TextAlign = TextAlignEnum.LeftCenter
        ' Rows 2 to 6 each pair a label caption in column 1 with its value in column 2. Rows 5 and
        ' 6 combine weekday and date, for example "Montag" and a date joined by a space.
        fga(2, 1) = Label11.Text
        fga(2, 2) = combo8.Text
        fga(3, 1) = Label20.Text
        fga(3, 2) = ZustDat.Text
        fga(4, 1) = Label12.Text
        fga(4, 2) = combo9.Text
        fga(5, 1) = Label13.Text
        fga(5, 2) = FB_Tag.Text & " " & FB_Datum.Text
        fga(6, 1) = Label14.Text
        fga(6, 2) = FE_Tag.Text & " " & FE_Datum.Text
    End Sub
End Class
