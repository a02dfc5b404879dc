' Copies Combo10's text into a set of labels and combo items, and turns the grids fgG and Matrix
' into Excel exports or a print preview. Each export or print routine first builds the form fields
' Fußzeile and Kopfzeile from flag cells in column 1 of fgVW. It can also ask ÜbSchrift for an
' extra headline. It then hands the grid to ExcelExport1 or to PrintGrid. Each routine catches its
' own exceptions and shows them in a message box instead of passing them on.
Partial Public Class Prämie_Todesfallversicherung
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts Combo10's current text into eleven W controls and rebuilds the four entries of combo6
    ''' and combo6b around it; for example, the text "ABC" makes item 1 read "ABC Fixrente
    ''' (unveränderlich)".
    ''' </summary>
    Private Sub Combo10_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo10.SelectedIndexChanged
        Try
            W1.Text = Combo10.Text
            W2.Text = Combo10.Text
            W3.Text = Combo10.Text
            W4.Text = Combo10.Text
            W7.Text = Combo10.Text
            W8.Text = Combo10.Text
            W9.Text = Combo10.Text
            W10.Text = Combo10.Text
            W11.Text = Combo10.Text
            W12.Text = Combo10.Text
            W13.Text = Combo10.Text

            ' The selection is saved first because removing the items drops it. Setting it back
            ' afterwards keeps the same position, so index 2 still means the Reduzierung entry,
            ' now with the new text.
            Dim Index1 = combo6.SelectedIndex
            ' Items are removed from index 3 down to 0 so each index is still valid when reached.
            ' With fewer than four items this throws, the catch reports it, and the controls
            ' already changed keep their new text.
            combo6.Items.RemoveAt(3)
            combo6.Items.RemoveAt(2)
            combo6.Items.RemoveAt(1)
            combo6.Items.RemoveAt(0)
            ' The items must be added in the old order, because only the index, not the item, is
            ' restored.
            combo6.Items.Add("% der vollen Rente")
            combo6.Items.Add(W1.Text + " Fixrente (unveränderlich)")
            combo6.Items.Add(W1.Text + " Reduzierung der Rente")
            combo6.Items.Add(W1.Text + " Erhöhung der Rente")
            combo6.SelectedIndex = Index1
            ' The same rebuild runs for combo6b, whose selection is saved and restored on its own.
            Dim Index3 = combo6b.SelectedIndex
            combo6b.Items.RemoveAt(3)
            combo6b.Items.RemoveAt(2)
            combo6b.Items.RemoveAt(1)
            combo6b.Items.RemoveAt(0)
            combo6b.Items.Add("% der vollen Rente")
            combo6b.Items.Add(W1.Text + " Fixrente (unveränderlich)")
            combo6b.Items.Add(W1.Text + " Reduzierung der Rente")
            combo6b.Items.Add(W1.Text + " Erhöhung der Rente")
            combo6b.SelectedIndex = Index3

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub ToolStripExcel_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripExcel.ButtonClick
        Excel_Kurzergebnis()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Builds Excel page-setup header and footer strings and exports fgG. grunddaten runs first
    ''' here, unlike in Excel_Berechnungstabelle.
    ''' </summary>
    Private Sub Excel_Kurzergebnis()
        Try
            grunddaten()
            docname = toolname + Programmname + "     " + Dateiname
            Fußzeile = ""
            ' "&L" opens the left footer section, but only when fgVW(14,1) is set; otherwise the
            ' footer begins with a bare vbCr. Each further flag adds one vbCr-separated line.
            If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = "&L" + docname
            If Convert.ToString(fgVW(15, 1)) <> "" Then
                ' The flag in fgVW(15,1) only switches this line on; the text printed comes from
                ' fgVW(2,1), just as fgVW(13,1) switches on fgVW(11,1) below.
                Fußzeile = Fußzeile + vbCr + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(13, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW(11, 1)
            End If
            If Convert.ToString(fgVW(16, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW(16, 1)
            End If
            Fußzeile = Fußzeile + vbCr + Fußtext
            ' "&D" inserts the print date, "&R" moves to the right section, and "&P"/"&N" become
            ' page and page count, so page 2 of 5 reads "Seite: 2/5".
            Fußzeile = Fußzeile + vbCr + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"

            Extra_Headline = ""
            ' Extra_Headline is cleared first so an earlier headline does not carry over.
            ' ÜbSchrift is shown modally only when fgVW(22,1) equals "1", and Plus_Headline is
            ' read after it closes.
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If
            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then Kopfzeile = "&L" + Extra_Headline
            If Convert.ToString(fgVW(17, 1)) <> "" Then
                ' "&L" is prefixed again here, so with fgVW(17,1) set the header starts with a
                ' left-section code even without a headline, e.g. "&L" + vbCr + fgVW(2,1). Without
                ' the flag and without a headline, the header starts with vbCr.
                Kopfzeile = "&L" + Kopfzeile + vbCr + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + docname
            End If
            If Convert.ToString(fgVW(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
            End If
            If Convert.ToString(fgVW(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)
            End If

            ExcelExport1.Excel_Export(fgG, Excel_Speicherort, False)
            ' Resets the grid's selection to the top-left cell after the export.
            fgG.Select(0, 0, 0, 0)
            Exit Sub
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the same header and footer as Excel_Kurzergebnis, without calling grunddaten, and
    ''' exports Matrix with True as the last argument.
    ''' </summary>
    Private Sub Excel_Berechnungstabelle()
        Try
            docname = toolname + Programmname + "     " + Dateiname
            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = "&L" + docname
            If Convert.ToString(fgVW(15, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(13, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW(11, 1)
            End If
            If Convert.ToString(fgVW(16, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW(16, 1)
            End If
            Fußzeile = Fußzeile + vbCr + Fußtext
            Fußzeile = Fußzeile + vbCr + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"

            Extra_Headline = ""
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If
            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then Kopfzeile = "&L" + Extra_Headline
            If Convert.ToString(fgVW(17, 1)) <> "" Then
                Kopfzeile = "&L" + Kopfzeile + vbCr + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + docname
            End If
            If Convert.ToString(fgVW(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
            End If
            If Convert.ToString(fgVW(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)
            End If

            ' Column 1 of Matrix is typed as DateTime just before the export, so its values go out
            ' as dates.
            Matrix.Cols(1).DataType = GetType(System.DateTime)
            ExcelExport1.Excel_Export(Matrix, Excel_Speicherort, True)
            Matrix.Select(0, 0, 0, 0)
            Exit Sub
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub KurzergebnisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KurzergebnisToolStripMenuItem.Click
        Excel_Kurzergebnis()
    End Sub
    Private Sub BerechnungstableauToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauToolStripMenuItem.Click
        ' Table_Zoom runs once after the export in every case, and once before it as well when
        ' Fak_zoom is 1.
        If Fak_zoom = 1 Then Table_Zoom()
        Excel_Berechnungstabelle()
        Table_Zoom()
    End Sub
    ''' <summary>
    ''' Builds plain-text header and footer lines for C1FlexGrid's PrintGrid, separated by Lf,
    ''' instead of Excel page-setup codes.
    ''' </summary>
    Private Sub drucken_Kurzergebnis()
        Try
            grunddaten()
            docname = toolname + Programmname + "     " + Dateiname

            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = Fußzeile + ControlChars.Lf + docname
            If Convert.ToString(fgVW(15, 1)) <> "" Then
                Fußzeile = Fußzeile + ControlChars.Lf + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(13, 1)) <> "" Then
                ' Unlike the Excel footer, fgVW(11,1) is appended to the current line after " - "
                ' rather than on a new line.
                Fußzeile = Fußzeile + " - " + fgVW(11, 1)
            End If
            If Convert.ToString(fgVW(16, 1)) <> "" Then
                Fußzeile = Fußzeile + ControlChars.Lf + fgVW(16, 1)
            End If
            ' Format "d" gives the short date of the current culture. {0} and {1} are left for
            ' PrintGrid to fill with the page number and page count.
            Fußzeile = Fußzeile + ControlChars.Lf + Fußtext + ControlChars.Lf + Format(Date.Now, "d") + ControlChars.Tab + ControlChars.Tab + "Seite {0} / {1}"

            Extra_Headline = ""
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If
            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then Kopfzeile = Extra_Headline
            If Convert.ToString(fgVW(17, 1)) <> "" Then
                Kopfzeile = Kopfzeile + ControlChars.Lf + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile + ControlChars.Lf + docname
            End If
            If Convert.ToString(fgVW(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + ControlChars.Lf + fgVW(18, 1)
            End If
            If Convert.ToString(fgVW(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + ControlChars.Lf + fgVW(19, 1)
            End If
            ' The trailing Lf leaves an empty line between the header and the grid.
            Kopfzeile = Kopfzeile + ControlChars.Lf
            Dim PrintDoc As System.Drawing.Printing.PrintDocument = fgG.PrintParameters.PrintDocument
            Dim PrintPrev As Windows.Forms.Form = fgG.PrintParameters.PrintPreviewDialog
            PrintPrev.Text = docname
            PrintPrev.StartPosition = FormStartPosition.Manual
            PrintPrev.WindowState = FormWindowState.Maximized
            fgG.Select(0, 0, 0, 0)
            fgG.PrintParameters.HeaderFont = New Drawing.Font("Tahoma", 10)
            With PrintDoc.DefaultPageSettings
                ' Margins are in hundredths of an inch: 50 gives half an inch on the left, and 180
                ' gives 1.8 inches at the bottom for the multi-line footer.
                .Margins.Left = 50
                .Margins.Bottom = 180
                .Landscape = False
            End With 'PrintDocument.DefaultPageSettings

            ' ShowPreviewDialog opens the maximized preview configured above instead of printing
            ' directly.
            fgG.PrintGrid(docname, C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
End Class
