' Keeps the unit text chosen in Combo10 in step with the W1–W5 labels and the two pension-type
' lists, and sends results to Excel or to the printer. The export and print routines each rebuild
' the shared fields docname, Fußzeile, Kopfzeile and Extra_Headline from switches and texts in
' column 1 of fgVW. They then hand a grid to ExcelExport1 or to the grid's own print preview. The
' short result uses fgG and first calls grunddaten(); the calculation table uses Matrix and is
' wrapped in Table_Zoom calls. Each routine catches exceptions and shows them in a message box.
Partial Public Class Todesfallversicherung
    Inherits System.Windows.Forms.Form

    'Variablen deklarieren

    'Änderungsmitteilungen an Grundbeträge neu festlegen
    Private Sub Combo10_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo10.SelectedIndexChanged
        ' Copies the selected unit text into the five labels; the list texts below read it back
        ' through W1.
        Try
            W1.Text = Combo10.Text
            W2.Text = Combo10.Text
            W3.Text = Combo10.Text
            W4.Text = Combo10.Text
            W5.Text = Combo10.Text

            'Änderungsmitteilung ändern
            Dim Merker As Integer = combo6.SelectedIndex
            ' Items are removed from index 3 down to 0 so that each index still names an original
            ' entry, since removing index 0 first would shift the rest down. A list with fewer
            ' than four items throws here, and the error ends in the message box.
            combo6.Items.RemoveAt(3)
            combo6.Items.RemoveAt(2)
            combo6.Items.RemoveAt(1)
            combo6.Items.RemoveAt(0)
            combo6.Items.Add("% der vollen Rente")
            combo6.Items.Add(W1.Text & " Fixrente (unveränderlich)")
            combo6.Items.Add(W1.Text & " Reduzierung der Rente")
            combo6.Items.Add(W1.Text & " Erhöhung der Rente")
            combo6.SelectedIndex = Merker

            ' Does the same rebuild for the second list, with its own saved index.
            Dim MerkerB As Integer = combo6b.SelectedIndex
            combo6b.Items.RemoveAt(3)
            combo6b.Items.RemoveAt(2)
            combo6b.Items.RemoveAt(1)
            combo6b.Items.RemoveAt(0)
            combo6b.Items.Add("% der vollen Rente")
            combo6b.Items.Add(W1.Text & " Fixrente (unveränderlich)")
            combo6b.Items.Add(W1.Text & " Reduzierung der Rente")
            combo6b.Items.Add(W1.Text & " Erhöhung der Rente")
            combo6b.SelectedIndex = MerkerB
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub ToolStripExcel_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExcel.ButtonClick
        Excel_Kurzergebnis()
    End Sub
    Private Sub Excel_Kurzergebnis() 'Kurzergebnis an Excel übertragen.
        Try
            grunddaten()

            'Fußzeile Excel
            docname = toolname + Programmname + "     " + Dateiname
            Fußzeile = ""
            ' Each row of fgVW column 1 acts as a switch, and a non-empty cell adds a line. Row 13
            ' switches on the text from row 11, and row 15 the text from row 2.
            If Convert.ToString(fgVW(14, 1)) <> "" Then
                Fußzeile = "&L" + docname
            End If
            If Convert.ToString(fgVW(15, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(13, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW(11, 1)
            End If
            If Convert.ToString(fgVW(16, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW(16, 1)
            End If
            ' Fußtext and the date and page line are appended whatever switches are set.
            Fußzeile = Fußzeile + vbCr + Fußtext
            Fußzeile = Fußzeile + vbCr + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"
            'Kopfzeile Excel
            Extra_Headline = ""
            ' The extra headline dialog opens modally only when row 22 holds "1"; an empty entry
            ' leaves Extra_Headline empty.
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If
            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = "&L" & Extra_Headline
            End If
            If Convert.ToString(fgVW(17, 1)) <> "" Then
                ' When row 17 is set, "&L" is placed before the header text built so far, followed
                ' by the row 2 text.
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
            ' Collapses the grid selection to cell 0,0 after the export.
            fgG.Select(0, 0, 0, 0)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub Excel_Berechnungstabelle() 'Berechnungstabelle an Excel übertragen.
        Try
            'Fußzeile Excel
            docname = toolname + Programmname + "     " + Dateiname
            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then
                Fußzeile = "&L" + docname
            End If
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
            'Kopfzeile Excel
            Extra_Headline = ""
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If
            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = "&L" & Extra_Headline
            End If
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

            ' Column 1 of Matrix is typed as DateTime before the export, so its cells are handed
            ' over as dates.
            Matrix.Cols(1).DataType = GetType(DateTime)
            ExcelExport1.Excel_Export(Matrix, Excel_Speicherort, True)
            Matrix.Select(0, 0, 0, 0)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub KurzergebnisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KurzergebnisToolStripMenuItem.Click
        Excel_Kurzergebnis()
    End Sub


    Private Sub BerechnungstableauToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauToolStripMenuItem.Click
        ' Table_Zoom runs before the export only when Fak_zoom is 1, and once afterwards in every
        ' case.
        If Fak_zoom = 1 Then
            Table_Zoom()
        End If
        Excel_Berechnungstabelle()
        Table_Zoom()
    End Sub
    ''' <summary>
    ''' Builds the same header and footer as the Kurzergebnis export, but in the grid's print format
    ''' instead of Excel codes, and opens a print preview of fgG.
    ''' </summary>
    Private Sub drucken_Kurzergebnis()
        Try
            grunddaten()

            'Fußzeile 
            docname = toolname + Programmname + "     " + Dateiname
            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then
                ' Lines are joined with line feeds, so the first line that is switched on starts
                ' with an empty line.
                Fußzeile = Fußzeile + ControlChars.Lf + docname
            End If
            If Convert.ToString(fgVW(15, 1)) <> "" Then
                Fußzeile = Fußzeile + ControlChars.Lf + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(13, 1)) <> "" Then
                ' The row 11 text goes on the same line as the text before it, joined by " - ".
                Fußzeile = Fußzeile + " - " + fgVW(11, 1)
            End If
            If Convert.ToString(fgVW(16, 1)) <> "" Then
                Fußzeile = Fußzeile + ControlChars.Lf + fgVW(16, 1)
            End If
            ' In the grid's print footer, tabs move text into the centre and right sections, and
            ' {0} and {1} are filled with the page number and page count. The "d" format gives the
            ' short date.
            Fußzeile = Fußzeile + ControlChars.Lf + Fußtext + ControlChars.Lf + Format(Date.Now, "d") + ControlChars.Tab + ControlChars.Tab + "Seite {0} / {1}"
            'Kopfzeile 
            Extra_Headline = ""
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If
            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = Extra_Headline
            End If
            If Convert.ToString(fgVW(17, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbLf + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbLf + docname
            End If
            If Convert.ToString(fgVW(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbLf + fgVW(18, 1)
            End If
            If Convert.ToString(fgVW(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbLf + fgVW(19, 1)
            End If
            ' The trailing line feed leaves an empty line between the header and the grid.
            Kopfzeile = Kopfzeile & vbLf
            Dim doc As Printing.PrintDocument = fgG.PrintParameters.PrintDocument
            Dim pv As Form = fgG.PrintParameters.PrintPreviewDialog
            pv.Text = docname
            pv.StartPosition = FormStartPosition.Manual
            pv.WindowState = FormWindowState.Maximized

            fgG.Select(0, 0, 0, 0)
            fgG.PrintParameters.HeaderFont = New Font("Tahoma", 10)
            ' PrintDocument margins are in hundredths of an inch, so the left margin is 0.5 inch
            ' and the bottom margin 1.8 inches.
            With doc.DefaultPageSettings
                .Margins.Left = 50
                .Margins.Bottom = 180
                .Landscape = False
            End With
            fgG.PrintGrid(docname, C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
End Class
