' Computes a deadline end date from a start date plus day, week, month and year offsets, opens
' help and legal files from the menu, and hands the grid fga to PDF export, Excel export or print
' preview. Deadline results are written straight back into labels on the form. The export handlers
' share the form fields Kopfzeile, Fußzeile and Extra_Headline, and they must be set before the
' exporter or PrintGrid is called. PDF export sets fga's fixed row and column to 1 only while it
' runs and puts them back to 0 both on success and on error.
Imports System.Drawing.Printing
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Imports C1.Win.C1Input.Localization
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When rba is checked, counting starts the day after Frist_Beginn. The offsets are then added
    ''' and one day is taken off. Example: start 10 Jan with rba checked gives a begin of 11 Jan;
    ''' adding 1 month gives 11 Feb, and the end is 10 Feb.
    ''' </summary>
    Private Sub Fristen_BGB_berechnen()
        Try
            Dim split_Datum1 As Date
            Dim split_Datum2 As Date
            Dim Fristende As Date
            Dim Tage, Wochen, Monate, Jahre As Object
            ' Datumsberechnung durchführen
            If rba.Checked = True Then
                ' The value goes through its string form, so DateAdd parses it back with the
                ' current culture's date format.
                split_Datum2 = DateAdd("d", 1, CStr(Frist_Beginn.Value))
            Else : split_Datum2 = CDate(Frist_Beginn.Value)
            End If
            FBa_Tag.Text = Wochentag(split_Datum2, 0)
            FBa_Datum.Text = CStr(split_Datum2)
            ' Empty fields are set to zero so the conversions below give 0 and the controls show
            ' 0.
            If TagW1.Value = Nothing Then TagW1.Value = 0
            If WochenW1.Value = Nothing Then WochenW1.Value = 0
            If MonateW1.Value = Nothing Then MonateW1.Value = 0
            If JahreW1.Value = Nothing Then JahreW1.Value = 0
            ' Str followed by Val turns each control value into a Double. Weeks are then turned
            ' into days.
            Tage = Val(Str(TagW1.Value))
            Wochen = Val(Str(WochenW1.Value)) * 7
            Monate = Val(Str(MonateW1.Value))
            Jahre = Val(Str(JahreW1.Value))
            ' The order matters because DateAdd limits a month step to the last valid day.
            ' Example: 31 Jan plus 1 day is 1 Feb, and plus 1 month is then 1 Mar; adding the
            ' month first would stop at 28 or 29 Feb.
            split_Datum1 = DateAdd("d", Tage, split_Datum2)
            split_Datum1 = DateAdd("d", Wochen, split_Datum1)
            split_Datum1 = DateAdd("m", Monate, split_Datum1)
            split_Datum1 = DateAdd("yyyy", Jahre, split_Datum1)
            ' Taking one day off makes the end the day before the matching calendar day.
            split_Datum1 = DateAdd("d", -1, split_Datum1)
            Fristende = split_Datum1
            ' With rbc checked, the end date's year and the combo16 selection (shifted to start at
            ' 1) are passed to the holiday and working-day routines.
            If rbc.Checked = True Then
                Feiertage(Year(Fristende), FFFG, 0, combo16.SelectedIndex + 1, 0)
                Arbeitstag_datum(Year(Fristende), Fristende, combo16.SelectedIndex + 1)
            End If
            FEa_Tag.Text = Wochentag(Fristende, 0)
            FEa_Datum.Text = CStr(Fristende)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub combo14_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles combo14.SelectedIndexChanged
        ' Choosing entry 1 or 2 in combo14 disables GroupBox13; any other entry enables it.
        If combo14.SelectedIndex = 1 Or combo14.SelectedIndex = 2 Then
            GroupBox13.Enabled = False
        Else
            GroupBox13.Enabled = True
        End If
    End Sub
#Region "Menü Hilfe"
    Private Sub HilfeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HilfeToolStripMenuItem.Click
        ' Sends an F1 keystroke and waits for it to be processed, so the form's own F1 help
        ' handling runs.
        My.Computer.Keyboard.SendKeys("{F1}", True)
    End Sub

    Private Sub ImpressumToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpressumToolStripMenuItem.Click
        Try
            Dim Helpfile As String
            ' syvibex selects the alternate set of imprint and terms files.
            If syvibex = False Then
                Helpfile = My.Application.Info.DirectoryPath & "\Impressum.chm"
            Else
                Helpfile = My.Application.Info.DirectoryPath & "\Impressum_SyvibexSoft.chm"
            End If
            ' Process.Start opens the .chm with its associated viewer; a missing file ends in the
            ' error message.
            System.Diagnostics.Process.Start(Helpfile)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub NutzungsbestimmungenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NutzungsbestimmungenToolStripMenuItem.Click
        Try
            Dim Helpfile As String
            If syvibex = False Then
                Helpfile = My.Application.Info.DirectoryPath & "\Nutzungsbedingungen.chm"
            Else
                Helpfile = My.Application.Info.DirectoryPath & "\Nutzungsbedingungen_SyvibexSoft.chm"
            End If
            System.Diagnostics.Process.Start(Helpfile)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub UpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateToolStripMenuItem.Click
    End Sub

    Private Sub UpdateToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateToolStripMenuItem1.Click
        Try
            ' Opens a fixed web address in the default browser.
            System.Diagnostics.Process.Start("http://datenbank.example/start/showdoi/?doi=gaaae-91764&doicheck=YOUR_DOI_CHECK&datum=20160713&starter=autoren")
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
#End Region

#Region "Aufruf der Exportmodule für Excel- und PDF-Export sowie Drucken"
    Private Sub pdf_Export_R_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pdf_Export_R.Click
        Try
            ' A fixed header row and column are needed only during PDF creation. Both are reset to
            ' 0 below and in the Catch block.
            fga.Rows.Fixed = 1
            fga.Cols.Fixed = 1
            Fußzeile = Fußtext
            fga.Select(0, 0, 0, 0)
            Kopfzeile = ""
            Extra_Headline = ""
            ÜbSchrift.ShowDialog()
            If ÜbSchrift.Plus_Headline.Text <> "" Then
                Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If
            Kopfzeile = Extra_Headline & vbLf & Tabellenname & vbLf
            Me.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            ' Rows whose index is a multiple of 58 (58, 116, …) get "*" in UserData, and all other
            ' rows are cleared.
            Const Ganzseitige_Tabelle As Integer = 58
            Dim joSpalte As Integer
            Dim jsSpalte As Integer, jsZeile As Integer
            Dim pdfErsteller As FlexPdfCreator
            joSpalte = fga.Cols.Count
            For jsZeile = fga.Rows.Fixed To fga.Rows.Count - 1
                fga.Rows(jsZeile).UserData = IIf(jsZeile Mod Ganzseitige_Tabelle = 0, "*", Nothing)
            Next jsZeile
            ' joSpalte equals Cols.Count, and every column index here is below it, so no column
            ' gets "*". Example: with 5 columns, indices 1 to 4 Mod 5 are never 0.
            For jsSpalte = fga.Cols.Fixed To fga.Cols.Count - 1
                fga.Cols(jsSpalte).UserData = IIf(jsSpalte Mod joSpalte = 0, "*", Nothing)
            Next jsSpalte
            pdfErsteller = New FlexPdfCreator(fga, Kopfzeile, Fußzeile, False)
            pdfErsteller.Save(0)
            Me.Cursor = Cursors.Default
            fga.Rows.Fixed = 0
            fga.Cols.Fixed = 0
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            fga.Rows.Fixed = 0
            fga.Cols.Fixed = 0
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub Excelexport_R_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Excelexport_R.Click
        Try
            fga.Select(0, 0, 0, 0)
            Kopfzeile = ""
            Extra_Headline = ""
            ÜbSchrift.ShowDialog()
            If ÜbSchrift.Plus_Headline.Text <> "" Then
                Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If
            Kopfzeile = Extra_Headline & vbLf & Tabellenname & vbLf
            Me.Cursor = Cursors.WaitCursor
            Excel_Export(fga, Excel_Speicherort, False)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub Drucken_R_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Drucken_R.Click
        Try
            docname = Tabellenname
            ' The footer adds today's date in the short date format "d".
            Fußzeile = Fußtext & vbLf & Format(Date.Now, "d")
            Dim printDoc As PrintDocument = fga.PrintParameters.PrintDocument
            Dim preview As Form = fga.PrintParameters.PrintPreviewDialog
            preview.Text = Tabellenname
            preview.StartPosition = FormStartPosition.Manual
            preview.WindowState = FormWindowState.Maximized
            fga.Select(0, 0, 0, 0)
            fga.PrintParameters.HeaderFont = New Font("Tahoma", 12, FontStyle.Bold)
            With printDoc.DefaultPageSettings
                .Margins.Left = 50
                .Margins.Bottom = 180
                ' Only tab index 3 of TabA prints in landscape; every other tab prints in
                ' portrait.
                If TabA.SelectedIndex <> 3 Then
                    .Landscape = False
                Else
                    .Landscape = True
                End If
            End With
            Kopfzeile = docname
            ' Shows the preview dialog with Tabellenname as the document name and header.
            fga.PrintGrid(Kopfzeile, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
#End Region


    Private Sub combo9_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo9.SelectedIndexChanged
        ' Changing combo9, Combo13 or combo15 clears the matrix through ZMatrix_löschen.
        ZMatrix_löschen()
    End Sub

    Private Sub Combo13_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo13.SelectedIndexChanged
        ZMatrix_löschen()
    End Sub

    Private Sub combo15_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo15.SelectedIndexChanged
        ZMatrix_löschen()
    End Sub

End Class
