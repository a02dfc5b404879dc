Imports C1.Win.C1FlexGrid

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hides the result of step 5 and the outputs that print or export it until einblenden shows
    ''' them again after rechnen.
    ''' </summary>
    Private Sub ausblenden()
        Try
            ' GroupBox7 and every output that reads it are switched together: with the button p,
            ' the print menu item, Export and the Excel button disabled, none of the handlers
            ' below can print or export until einblenden runs.
            Me.GroupBox7.Visible = False
            Me.p.Enabled = False
            Me.DruckenToolStripMenuItem.Enabled = False
            Me.Export.Enabled = False
            Me.ToolStripExcel.Enabled = False
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Mirror of ausblenden; both must name the same controls, or an output stays hidden or
    ''' disabled after the next calculation.
    ''' </summary>
    Private Sub einblenden()
        Try
            Me.GroupBox7.Visible = True
            Me.p.Enabled = True
            Me.DruckenToolStripMenuItem.Enabled = True
            Me.Export.Enabled = True
            Me.ToolStripExcel.Enabled = True
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub p_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles p.Click, DruckenToolStripMenuItem.Click
        Try
            ' Kopfzeile is a shared field of the form; it is set from Programmname before
            ' printing, and the Excel export sets it the same way.
            Kopfzeile = Programmname
            ' Resets the selection to the single top-left cell before output; the PDF export does
            ' the same.
            fg.Select(0, 0, 0, 0)
            fg.PrintParameters.HeaderFont = New Font("Tahoma", 12, FontStyle.Bold)
            ' The flag shows a print preview dialog first; Kopfzeile serves both as the document
            ' name and as the page header, Fußzeile as the footer.
            fg.PrintGrid(Kopfzeile, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub ToolStripExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExcel.Click
        Try
            Kopfzeile = Programmname
            ExcelExport1.Excel_Export(fg, Excel_Speicherort, False)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub Export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Export.Click
        Try
            fg.Select(0, 0, 0, 0)
            Dim pdf As New FlexPdfCreator(fg, Programmname, Fußzeile, False)
            pdf.Save(0)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' No ends the program, Cancel keeps it open, Yes saves first; a cancelled first save keeps it
    ''' open, since the case then still has no file name.
    ''' </summary>
    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        reply = MsgBox("Nicht gespeicherte Daten gehen beim Beenden des Programms verloren." & Chr(13) & Chr(13) & "Möchten Sie Ihre Daten speichern ?", MsgBoxStyle.YesNoCancel, "Beenden")
        If reply = vbCancel Then
            Exit Sub
        ElseIf reply = vbYes Then
            speichern()
            ' speichern leaves dateiname empty when its save dialog is cancelled, so leaving here
            ' keeps the unsaved case open.
            If dateiname = "" Then Exit Sub
        End If
        End
    End Sub

    Private Sub AusschneidenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AusschneidenToolStripMenuItem.Click
        ' These items own Ctrl+X/C/V, so the keys typed in a text box come here too. Each acts on
        ' the whole field of the focused text box.
        Dim feld = TryCast(ActiveControl, TextBoxBase)
        If feld IsNot Nothing Then feld.SelectAll() : feld.Cut()
    End Sub
    Private Sub KopierenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KopierenToolStripMenuItem.Click
        Dim feld = TryCast(ActiveControl, TextBoxBase)
        If feld IsNot Nothing Then feld.SelectAll() : feld.Copy()
    End Sub
    Private Sub EinfügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EinfügenToolStripMenuItem.Click
        Dim feld = TryCast(ActiveControl, TextBoxBase)
        If feld IsNot Nothing Then feld.SelectAll() : feld.Paste()
    End Sub

    Private Sub HilfeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HilfeToolStripMenuItem.Click
        Try
            ' Process.Start opens the help file with the program the shell links to it; a missing
            ' file raises an exception, which is reported in a message box.
            Process.Start(HelpProvider1.HelpNamespace)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub CopyrightToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyrightToolStripMenuItem.Click
        Try
            ' The file is looked up next to the program's own executable, as on the following menu
            ' item.
            Process.Start(My.Application.Info.DirectoryPath & "\Impressum.chm")
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub NutzungsbestimmungenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NutzungsbestimmungenToolStripMenuItem.Click
        Try
            Process.Start(My.Application.Info.DirectoryPath & "\Nutzungsbedingungen.chm")
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub UpdateToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateToolStripMenuItem1.Click
        Try
            ' Opens the web address in the default browser.
            Process.Start("http://www.allevio.de")
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The modal splash of the Load closes at the first tick.
        SplashScreen1.Hide()
    End Sub
End Class
