' Opens landscape print previews of two grids, MatrixB and MatrixC, and wires the menu items that
' start these and the other print routines. Each preview routine rebuilds the shared fields
' docname, Fußzeile, Extra_Headline and Kopfzeile from column 1 of fgVW, then hands them to the
' grid's PrintGrid call. Both menu variants of each tableau call the same routine. The note boxes
' turn form-level key preview off while they have focus.
Partial Public Class Prämie_LV
    Inherits System.Windows.Forms.Form

#Region "Variablendeklaration..."

#End Region

    ''' <summary>
    ''' Footer and header lines are separated by Chr(10). Any exception is caught and shown in a
    ''' message box, so nothing reaches the caller.
    ''' </summary>
    Private Sub Tableau_Erlebensfallversicherung()
        Try
            docname = toolname & Programmname & "     " & Dateiname
            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = Fußzeile + Chr(10) + docname
            If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + Chr(10) + fgVW(2, 1)
            ' This adds no line break, so the fgVW(11, 1) text goes on whatever footer line came
            ' last, even when the row-15 line was not added.
            If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + " - " + fgVW(11, 1)
            If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + Chr(10) + fgVW(16, 1)
            ' The date, two tabs and the "Seite {0} / {1}" placeholders for page number and page
            ' count always form the last footer line, whatever the flags above.
            Fußzeile = Fußzeile + Chr(10) + Fußtext + Chr(10) + Format(Date.Now, "d") + Chr(9) + Chr(9) + "Seite {0} / {1}"
            Extra_Headline = ""

            ' The extra headline is asked for only when fgVW(22, 1) is exactly "1". An empty
            ' dialog entry leaves Extra_Headline empty.
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If

            Kopfzeile = ""
            ' Trim makes a headline of only spaces count as empty, so the header then starts with
            ' Chr(10) from the first enabled line.
            If Trim(Extra_Headline) <> "" Then Kopfzeile = Extra_Headline
            If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(10) + fgVW(2, 1)
            If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(10) + docname
            If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(10) + fgVW(18, 1)
            If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(10) + fgVW(19, 1)
            ' The trailing line break separates the header from the printed grid.
            Kopfzeile += Chr(10)

            Dim gen = MatrixB.PrintParameters.PrintDocument
            Dim preview = MatrixB.PrintParameters.PrintPreviewDialog
            preview.Text = toolname
            preview.StartPosition = FormStartPosition.Manual
            preview.WindowState = FormWindowState.Maximized
            ' The selection is set to the single top-left cell before printing.
            MatrixB.Select(0, 0, 0, 0)
            MatrixB.PrintParameters.HeaderFont = New Font("Tahoma", 10)
            With gen.DefaultPageSettings
                ' Margins are in hundredths of an inch, so 180 leaves 1.8 inches at the bottom for
                ' the footer, which can run to five lines.
                .Margins.Left = 50
                .Margins.Bottom = 180
                .Landscape = True
            End With
            MatrixB.PrintGrid(docname, C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, _
                Kopfzeile, Fußzeile)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub BerechnungstableauErlebensfallversicherungToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauErlebensfallversicherungToolStripMenuItem2.Click
        Tableau_Erlebensfallversicherung()
    End Sub

    ''' <summary>
    ''' Does the same as Tableau_Erlebensfallversicherung, but prints MatrixC instead of MatrixB.
    ''' </summary>
    Private Sub Tableau_Prämie()
        Try
            docname = toolname & Programmname & "     " & Dateiname
            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = Fußzeile + Chr(10) + docname
            If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + Chr(10) + fgVW(2, 1)
            If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + " - " + fgVW(11, 1)
            If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + Chr(10) + fgVW(16, 1)
            Fußzeile = Fußzeile + Chr(10) + Fußtext + Chr(10) + Format(Date.Now, "d") + Chr(9) + Chr(9) + "Seite {0} / {1}"
            Extra_Headline = ""

            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If

            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then Kopfzeile = Extra_Headline
            If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(10) + fgVW(2, 1)
            If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(10) + docname
            If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(10) + fgVW(18, 1)
            If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(10) + fgVW(19, 1)
            Kopfzeile += Chr(10)

            Dim gen = MatrixC.PrintParameters.PrintDocument
            Dim preview = MatrixC.PrintParameters.PrintPreviewDialog
            preview.Text = toolname
            preview.StartPosition = FormStartPosition.Manual
            preview.WindowState = FormWindowState.Maximized
            MatrixC.Select(0, 0, 0, 0)
            MatrixC.PrintParameters.HeaderFont = New Font("Tahoma", 10)
            With gen.DefaultPageSettings
                .Margins.Left = 50
                .Margins.Bottom = 180
                .Landscape = True
            End With
            MatrixC.PrintGrid(docname, C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, _
                Kopfzeile, Fußzeile)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub BerechnungstableauPrämieToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauPrämieToolStripMenuItem2.Click
        Tableau_Prämie()
    End Sub

    ''' <summary>
    ''' While either note box has focus, KeyPreview is off, so the form's key handlers do not
    ''' receive the keys typed into the note.
    ''' </summary>
    Private Sub Notiz_Gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Notizb.GotFocus, Notiz.GotFocus
        Me.KeyPreview = False
    End Sub

    ''' <summary>
    ''' Key preview is switched back on when either note box loses focus.
    ''' </summary>
    Private Sub Notiz_lostfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Notizb.LostFocus, Notiz.LostFocus
        Me.KeyPreview = True
    End Sub

    Private Sub KurzergebnisToolStripMenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KurzergebnisToolStripMenuItem3.Click
        drucken_Kurzergebnis()
    End Sub

    Private Sub BerechnungstableauRisikoversicherungToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BerechnungstableauRisikoversicherungToolStripMenuItem.Click
        ' Table_Zoom runs before printing only when Fak_zoom is exactly 1.0, but it runs after
        ' printing in every case.
        If Fak_zoom = 1.0 Then
            Call Table_Zoom()
        End If

        Call drucken_Berechnungsherleitung()

        Call Table_Zoom()
    End Sub

    Private Sub BerechnungstableauErlebensfallversicherungToolStripMenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BerechnungstableauErlebensfallversicherungToolStripMenuItem3.Click
        Tableau_Erlebensfallversicherung()
    End Sub

    Private Sub BerechnungstableauPrämieToolStripMenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BerechnungstableauPrämieToolStripMenuItem3.Click
        Tableau_Prämie()
    End Sub

End Class
