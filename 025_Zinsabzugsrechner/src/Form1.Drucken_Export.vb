' Produces printed, Excel and PDF output of the grids fg1 (full table) and fg2 (short result), and
' opens the help, terms, imprint and update targets from the menu. Except EXC_Demo, every output
' routine first checks the syvibex/KZOT gate. Each routine then builds a date line from today's
' short date and Dateiname and shows the ÜbSchrift dialog modally. It then composes the shared
' Kopfzeile field from Plus_Headline and a fixed title before passing the grid to ExcelExport1,
' PrintGrid or FlexPdfCreator. Menu and toolbar handlers only forward to these routines, so
' several entry points share one implementation.
Imports System.Data
Imports C1.Win.C1FlexGrid

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub SpeichernUnterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        speichern()
    End Sub


    ''' <summary>
    ''' Lays EG out at (10,10) with a 950×700 size, every column 60 px wide and every row 20 px
    ''' high, with no fixed columns. The position and size are set again after the loops. Any
    ''' exception is shown as a message box rather than propagated.
    ''' </summary>
    Sub EG_Anzeigen2()

        Try
            EG.Location = New Point(10, 10)
            EG.Width = 950 : EG.Height = 700
            For i = 0 To EG.Cols.Count - 1
                EG.Cols(i).Width = 60
            Next
            EG.Cols.Fixed = 0
            For i = 0 To EG.Rows.Count - 1
                EG.Rows(i).Height = 20
            Next
            EG.Location = New Point(10, 10)
            EG.Width = 950 : EG.Height = 700
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Fixed columns of fg1 and fg2 are set to 2 and 1 once EXC returns, whether the export ran,
    ''' failed or was refused by the gate.
    ''' </summary>
    Private Sub GesamttabelleToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GesamttabelleToolStripMenuItem1.Click
        EXC()
        fg1.Cols.Fixed = 2
        fg2.Cols.Fixed = 1

    End Sub
    Private Sub ToolStripExcel_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExcel.ButtonClick
        EXC()
        fg1.Cols.Fixed = 2
        fg2.Cols.Fixed = 1
    End Sub

    ''' <summary>
    ''' Excel export of fg1: gate, header dialog, then ExcelExport1 writes to Excel_Speicherort.
    ''' Exceptions from any step inside the Try restore the cursor and are shown as a message.
    ''' </summary>
    Private Sub EXC()
        Try
            ' Output is refused only when syvibex is True and KZOT is False. Every other
            ' combination goes ahead.
            If syvibex = True And KZOT = False Then
                prompt = "In der Testversion ist Export/Drucken nicht möglich."
                reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")
                Exit Sub
            End If
            Dim darheute As String
            ' Format "d" gives the short date of the current culture. With Dateiname "Fall1",
            ' darheute becomes that date, four spaces, then "Fall1". With an empty Dateiname it
            ' stays the date alone.
            darheute = Format(Date.Now, "d")
            If Dateiname <> "" Then darheute = darheute & "    " & Dateiname

            fg1.Select(0, 0, 0, 0)

            ' Both fields are cleared first, so an empty Plus_Headline yields an empty first
            ' header line instead of the previous run's headline.
            Kopfzeile = "" : Extra_Headline = ""
            ÜbSchrift.ShowDialog()
            ' The dialog's result is not checked; whatever text Plus_Headline holds after it
            ' closes is used.
            If ÜbSchrift.Plus_Headline.Text <> "" Then
                Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If
            ' Always three lines joined by vbLf. For example, with no extra headline the result is
            ' an empty line, the fixed title, then darheute.
            Kopfzeile = Extra_Headline & vbLf & "Schuldzinsenabzug - § 4 Abs. 4a EStG " & vbLf & darheute

            ' The wait cursor is reset on both the success path and in the Catch, so a failed
            ' export never leaves it spinning.
            Cursor = Cursors.WaitCursor
            ExcelExport1.Excel_Export(fg1, Excel_Speicherort, True)
            Cursor = Cursors.Default

        Catch ex As Exception
            Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Same sequence as EXC, but for grid EG and without the syvibex/KZOT gate.
    ''' </summary>
    Private Sub EXC_Demo()
        Try
            Dim darheute As String
            darheute = Format(Date.Now, "d")
            If Dateiname <> "" Then darheute = darheute & "    " & Dateiname

            EG.Select(0, 0, 0, 0)

            Kopfzeile = "" : Extra_Headline = ""
            ÜbSchrift.ShowDialog()
            If ÜbSchrift.Plus_Headline.Text <> "" Then
                Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If
            Kopfzeile = Extra_Headline & vbLf & "Schuldzinsenabzug - § 4 Abs. 4a EStG " & vbLf & darheute

            Cursor = Cursors.WaitCursor
            ExcelExport1.Excel_Export(EG, Excel_Speicherort, True)
            Cursor = Cursors.Default

        Catch ex As Exception
            Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Print preview of fg1. The wait cursor is set before the header dialog opens.
    ''' </summary>
    Private Sub drucken()
        If syvibex = True And KZOT = False Then
            prompt = "In der Testversion ist Export/Drucken nicht möglich."
            reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor

        Dim pd As Printing.PrintDocument
        Dim darheute As String
        darheute = Format(Date.Now, "d")
        If Dateiname <> "" Then darheute = darheute & "    " & Dateiname

        Kopfzeile = "" : Extra_Headline = ""
        ÜbSchrift.ShowDialog()
        If ÜbSchrift.Plus_Headline.Text <> "" Then
            Extra_Headline = ÜbSchrift.Plus_Headline.Text
        End If
        Kopfzeile = Extra_Headline & vbLf & "Schuldzinsenabzug - § 4 Abs. 4a EStG " & vbLf & darheute

        Try
            ' pd is fg1's own PrintDocument, so the margins and orientation set on its
            ' DefaultPageSettings below take effect in PrintGrid.
            pd = fg1.PrintParameters.PrintDocument
            ' The preview window is titled with Dateiname and opens maximized.
            With fg1.PrintParameters.PrintPreviewDialog
                .Text = Dateiname
                .StartPosition = FormStartPosition.Manual
                .WindowState = FormWindowState.Maximized
            End With

            fg1.Select(0, 0, 0, 0)
            fg1.PrintParameters.HeaderFont = New Font("Tahoma", 10, FontStyle.Bold)
            With pd.DefaultPageSettings
                ' PrintDocument margins are in hundredths of an inch, so 30 is 0.3 inch on the
                ' left and 20 is 0.2 inch at the bottom.
                .Margins.Left = 30
                .Margins.Bottom = 20
                ' Indexes 0–3 print portrait and 4 or higher print landscape. No selection (-1)
                ' also falls under 4 and prints portrait. pdf_Gesamtexport uses the same split.
                If combo1.SelectedIndex < 4 Then
                    .Landscape = False
                Else
                    .Landscape = True
                End If
            End With
            ' Opens the preview dialog with Kopfzeile as the page header and the form's Fußzeile
            ' as the footer.
            fg1.PrintGrid(Dateiname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
            ' Color.Empty makes TTs fall back to its default back color.
            TTs.BackColor = Color.Empty
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Print preview of fg2. Tab 1 is selected before the gate, so the tab switches even when
    ''' output is refused.
    ''' </summary>
    Private Sub Drucken_Kurzergebnis()

        TabC.SelectedIndex = 1
        If syvibex = True And KZOT = False Then
            prompt = "In der Testversion ist Export/Drucken nicht möglich."
            reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor

        Dim pd As Printing.PrintDocument
        Dim darheute As String
        darheute = Format(Date.Now, "d")
        If Dateiname <> "" Then darheute = darheute & "    " & Dateiname

        Kopfzeile = "" : Extra_Headline = ""
        ÜbSchrift.ShowDialog()
        If ÜbSchrift.Plus_Headline.Text <> "" Then
            Extra_Headline = ÜbSchrift.Plus_Headline.Text
        End If
        Kopfzeile = Extra_Headline & vbLf & "Schuldzinsenabzug - § 4 Abs. 4a EStG " & vbLf & darheute

        Try
            pd = fg2.PrintParameters.PrintDocument
            With fg2.PrintParameters.PrintPreviewDialog
                .Text = Dateiname
                .StartPosition = FormStartPosition.Manual
                .WindowState = FormWindowState.Maximized
            End With

            fg2.Select(0, 0, 0, 0)
            fg2.PrintParameters.HeaderFont = New Font("Tahoma", 10, FontStyle.Bold)
            With pd.DefaultPageSettings
                .Margins.Left = 30
                .Margins.Bottom = 20
                ' Unlike drucken, the short result always prints landscape, regardless of combo1.
                .Landscape = True
            End With
            fg2.PrintGrid(Dateiname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
            TTs.BackColor = Color.Empty
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Opens a .chm file from the program folder through its associated viewer. The file name
    ''' depends on syvibex.
    ''' </summary>
    Private Sub NutzungsbestimmungenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NutzungsbestimmungenToolStripMenuItem.Click
        Try
            Dim datei As String
            ' The trial edition opens the _dalbera variant of the document.
            If syvibex = False Then
                datei = My.Application.Info.DirectoryPath & "\Nutzungsbedingungen.chm"
            Else
                datei = My.Application.Info.DirectoryPath & "\Nutzungsbedingungen_dalbera.chm"
            End If
            ' The empty Catch means a missing file or absent viewer ends the click silently.
            System.Diagnostics.Process.Start(datei)
        Catch
        End Try
    End Sub

    Private Sub HilfeToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HilfeToolStripMenuItem.Click
        ' Sends F1 to the application and waits for it to be processed, so help opens the same way
        ' as a real F1 key press.
        My.Computer.Keyboard.SendKeys("{F1}", True)
    End Sub

    Private Sub ImpressumToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpressumToolStripMenuItem.Click
        Try
            Dim datei As String
            If syvibex = False Then
                datei = My.Application.Info.DirectoryPath & "\Impressum.chm"
            Else
                ' Same selection as the terms item: syvibex True picks the alternative file name.
                datei = My.Application.Info.DirectoryPath & "\Impressum_dalbera.chm"
            End If
            System.Diagnostics.Process.Start(datei)
        Catch
        End Try
    End Sub

    Private Sub UpdateToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateToolStripMenuItem1.Click
        Try
            ' Opens a fixed web address with the system's default handler. Failures are reported
            ' in a message box.
            System.Diagnostics.Process.Start("http://www.rechner-update.example/update")
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the splash screen on each tick.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        SplashScreen1.Hide()
    End Sub

    ''' <summary>
    ''' PDF of fg1. Before FlexPdfCreator is built, row and column UserData are rewritten with "*"
    ''' marks.
    ''' </summary>
    Private Sub pdf_Gesamtexport()
        Try
            If syvibex = True And KZOT = False Then
                prompt = "In der Testversion ist Export/Drucken nicht möglich."
                reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")
                Exit Sub
            End If

            Dim darheute As String
            darheute = Format(Date.Now, "d")
            If Dateiname <> "" Then darheute = darheute & "    " & Dateiname

            fg1.Select(0, 0, 0, 0)

            Kopfzeile = "" : Extra_Headline = ""
            ÜbSchrift.ShowDialog()
            If ÜbSchrift.Plus_Headline.Text <> "" Then
                Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If
            Kopfzeile = Extra_Headline & vbLf & "Schuldzinsenabzug - § 4 Abs. 4a EStG " & vbLf & darheute


            Cursor = Cursors.WaitCursor

            ' The row step of 60 marks every 60th row index.
            Dim zeilen_schritte As Integer = 60
            Dim spalten_schritte As Integer = fg1.Cols.Count
            Dim i As Integer

            ' Fixed rows are skipped. For example, with one fixed row and 150 rows, rows 60 and
            ' 120 get "*" and every other non-fixed row gets Nothing, which clears marks left by
            ' an earlier export.
            For i = fg1.Rows.Fixed To fg1.Rows.Count - 1
                fg1.Rows(i).UserData = IIf(i Mod zeilen_schritte = 0, "*", Nothing)
            Next

            ' spalten_schritte equals Cols.Count, which i never reaches, so i Mod it is 0 only
            ' for i = 0. A column is marked only when fg1 has no fixed columns, and then only
            ' column 0.
            For i = fg1.Cols.Fixed To fg1.Cols.Count - 1
                fg1.Cols(i).UserData = IIf(i Mod spalten_schritte = 0, "*", Nothing)
            Next


            ' Portrait passes False and calls Save(0). Landscape passes True and calls Save(1).
            ' The orientation flag and the Save argument change together.
            If combo1.SelectedIndex < 4 Then
                Dim t_doc As New FlexPdfCreator(fg1, 10, 31, Kopfzeile, "", False)
                t_doc.Save(0)
                Cursor = Cursors.Default
            Else
                Dim t_doc As New FlexPdfCreator(fg1, 10, 31, Kopfzeile, "", True)
                t_doc.Save(1)
                Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub
    Private Sub GesamttabelleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GesamttabelleToolStripMenuItem.Click
        pdf_Gesamtexport()
    End Sub

    Private Sub PDF_Export_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PDF_Export.ButtonClick
        pdf_Gesamtexport()
    End Sub


    ''' <summary>
    ''' PDF of the fg2 short result, always landscape. The tab switch, gate and header steps are the
    ''' same as in Drucken_Kurzergebnis.
    ''' </summary>
    Private Sub KurzergebnisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KurzergebnisToolStripMenuItem.Click
        Try
            TabC.SelectedIndex = 1
            If syvibex = True And KZOT = False Then
                prompt = "In der Testversion ist Export/Drucken nicht möglich."
                reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")
                Exit Sub
            End If

            Dim darheute As String
            darheute = Format(Date.Now, "d")
            If Dateiname <> "" Then darheute = darheute & "    " & Dateiname

            fg2.Select(0, 0, 0, 0)

            Kopfzeile = "" : Extra_Headline = ""
            ÜbSchrift.ShowDialog()
            If ÜbSchrift.Plus_Headline.Text <> "" Then
                Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If
            Kopfzeile = Extra_Headline & vbLf & "Schuldzinsenabzug - § 4 Abs. 4a EStG " & vbLf & darheute


            Cursor = Cursors.WaitCursor
            Dim i, spalten_schritte, zeilen_schritte As Integer

            zeilen_schritte = 60
            spalten_schritte = fg2.Cols.Count

            ' Same 60-row marking as the full-table PDF, applied to fg2's non-fixed rows.
            For i = fg2.Rows.Fixed To fg2.Rows.Count - 1
                fg2.Rows(i).UserData = IIf(i Mod zeilen_schritte = 0, "*", Nothing)
            Next

            ' As with fg1, the step equals Cols.Count, so at most column 0 can receive "*".
            For i = fg2.Cols.Fixed To fg2.Cols.Count - 1
                fg2.Cols(i).UserData = IIf(i Mod spalten_schritte = 0, "*", Nothing)
            Next

            ' fg2 is created with the landscape flag True and saved with Save(1), matching the
            ' landscape branch of pdf_Gesamtexport.
            Dim t_doc As New FlexPdfCreator(fg2, 0, 1, Kopfzeile, "", True)
            t_doc.Save(1)


            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Excel export of fg2, following the same steps as EXC. Unlike the EXC callers, this handler
    ''' does not set fixed column counts afterwards.
    ''' </summary>
    Private Sub KurzergebnisToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KurzergebnisToolStripMenuItem1.Click
        Try
            TabC.SelectedIndex = 1
            If syvibex = True And KZOT = False Then
                prompt = "In der Testversion ist Export/Drucken nicht möglich."
                reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")
                Exit Sub
            End If

            Dim darheute As String
            darheute = Format(Date.Now, "d")
            If Dateiname <> "" Then darheute = darheute & "    " & Dateiname

            fg2.Select(0, 0, 0, 0)

            Kopfzeile = "" : Extra_Headline = ""
            ÜbSchrift.ShowDialog()
            If ÜbSchrift.Plus_Headline.Text <> "" Then
                Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If
            Kopfzeile = Extra_Headline & vbLf & "Schuldzinsenabzug - § 4 Abs. 4a EStG " & vbLf & darheute

            Cursor = Cursors.WaitCursor
            ExcelExport1.Excel_Export(fg2, Excel_Speicherort, True)
            Cursor = Cursors.Default

        Catch ex As Exception
            Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Forwards to Drucken_Kurzergebnis. The two Gesamttabelle print entries and the p toolbar
    ''' button below all forward to drucken.
    ''' </summary>
    Private Sub KurzergebnisToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KurzergebnisToolStripMenuItem2.Click
        Drucken_Kurzergebnis()
    End Sub

    Private Sub GesamttabelleToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GesamttabelleToolStripMenuItem2.Click
        drucken()
    End Sub

    Private Sub DruckenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DruckenToolStripMenuItem.Click
        drucken()
    End Sub

    Private Sub p_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles p.ButtonClick
        drucken()
    End Sub

    ''' <summary>
    ''' Button2 is the only caller of EXC_Demo shown here, so this is the path that exports EG
    ''' without the gate.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        EXC_Demo()
    End Sub


    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        ' Opens the Gesellschafter form as a modal dialog. The click returns only after that form
        ' closes.
        Gesellschafter.ShowDialog()
    End Sub
End Class
