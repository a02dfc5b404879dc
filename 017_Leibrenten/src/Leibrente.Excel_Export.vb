' Keeps the W1 to W4 labels and the option lists of combo6 and combo6b in step with the text
' chosen in Combo10, and exports or prints the form's result grids. The Excel paths build a header
' and a footer from switch cells in row 1 of fgVW, using Excel page codes, and store them in the
' form-level fields Kopfzeile and Fußzeile before handing a grid to ExcelExport1. The short result
' exports fgG, while the calculation table exports Matrix or fgT depending on
' Barwerttabelle_rechnen. The print path builds the same texts with line feeds and FlexGrid
' placeholders and shows fgG in a print preview. In every path, a "1" in column 22 opens ÜbSchrift
' to ask for an extra headline before the header is built.
Partial Public Class Leibrente
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on selection change, on click and on leaving the box, so the labels and lists are
    ''' refreshed even when the selection event does not fire.
    ''' </summary>
    Private Sub Combo10_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo10.SelectedIndexChanged, Combo10.LostFocus, Combo10.Click
        Try
            W1.Text = Combo10.Text
            W2.Text = Combo10.Text
            W3.Text = Combo10.Text
            W4.Text = Combo10.Text

            'combo 6 ändern
            Dim ind As Integer = combo6.SelectedIndex
            ' The selected index is saved first because removing items can clear the selection.
            ' Items go from index 3 down to 0 so that each removal leaves the lower indices in
            ' place; with fewer than four items RemoveAt throws, the catch shows the message, and
            ' the list stays partly emptied.
            combo6.Items.RemoveAt(3)
            combo6.Items.RemoveAt(2)
            combo6.Items.RemoveAt(1)
            combo6.Items.RemoveAt(0)
            ' The four entries are rebuilt in a fixed order so the saved index still points at the
            ' same kind of choice, e.g. index 2 stays the reduction option, now showing the new
            ' Combo10 text.
            combo6.Items.Add("% der vollen Rente")
            combo6.Items.Add(W1.Text + " Fixrente (unveränderlich)")
            combo6.Items.Add(W1.Text + " Reduzierung der Rente")
            combo6.Items.Add(W1.Text + " Erhöhung der Rente")
            combo6.SelectedIndex = ind

            'combo 6b ändern
            Dim ind2 As Integer = combo6b.SelectedIndex
            ' Same rebuild for combo6b, using its own saved index.
            combo6b.Items.RemoveAt(3)
            combo6b.Items.RemoveAt(2)
            combo6b.Items.RemoveAt(1)
            combo6b.Items.RemoveAt(0)
            combo6b.Items.Add("% der vollen Rente")
            combo6b.Items.Add(W1.Text + " Fixrente (unveränderlich)")
            combo6b.Items.Add(W1.Text + " Reduzierung der Rente")
            combo6b.Items.Add(W1.Text + " Erhöhung der Rente")
            combo6b.SelectedIndex = ind2
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub ToolStripExcel_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExcel.ButtonClick
        Excel_Kurzergebnis()
    End Sub
    ''' <summary>
    ''' Calls grunddaten first, then builds the header and footer and exports fgG.
    ''' </summary>
    Private Sub Excel_Kurzergebnis()
        Try
            grunddaten()

            docname = toolname + Programmname + "     " + Dateiname

            ' Each of the cells 13 to 16 acts as a switch: when it is non-empty a line is added.
            ' Column 15 adds the text from column 2, column 13 adds the text from column 11, and
            ' column 16 adds its own text. "&L" opens the left section only when column 14 is set.
            Fußzeile = ""
            If Convert.ToString(fgVW.Item(14, 1)) <> "" Then
                Fußzeile = "&L" + docname
            End If
            If Convert.ToString(fgVW.Item(15, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW.Item(2, 1)
            End If
            If Convert.ToString(fgVW.Item(13, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW.Item(11, 1)
            End If
            If Convert.ToString(fgVW.Item(16, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW.Item(16, 1)
            End If
            ' Fußtext is always added; the last line puts the date (&D) first and then "Seite:
            ' p/n" in the right section (&R, &P page, &N page count).
            Fußzeile = Fußzeile + vbCr + Fußtext
            Fußzeile = Fußzeile + vbCr + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"

            Extra_Headline = ""
            ' ShowDialog blocks until ÜbSchrift closes; a blank Plus_Headline leaves
            ' Extra_Headline empty.
            If fgVW.Item(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If
            Kopfzeile = ""
            ' Trim makes a headline of only spaces add nothing. Column 17 adds the column 2 text
            ' behind a new "&L" prefix, while columns 3, 18 and 19 add docname and their own
            ' texts.
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = "&L" + Extra_Headline
            End If
            If Convert.ToString(fgVW.Item(17, 1)) <> "" Then
                Kopfzeile = "&L" + Kopfzeile + vbCr + fgVW.Item(2, 1)
            End If
            If Convert.ToString(fgVW.Item(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + docname
            End If
            If Convert.ToString(fgVW.Item(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW.Item(18, 1)
            End If
            If Convert.ToString(fgVW.Item(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW.Item(19, 1)
            End If

            ' The header and footer are set in form fields before this call; only the grid, the
            ' target path and a flag are passed.
            ExcelExport1.Excel_Export(fgG, Excel_Speicherort, False)

            ' Collapses the selection to the top-left cell after the export.
            fgG.Select(0, 0, 0, 0)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the same header and footer as Excel_Kurzergebnis, but grunddaten is not called here.
    ''' </summary>
    Private Sub Excel_Berechnungstabelle()

        Try
            docname = toolname + Programmname + "     " + Dateiname

            Fußzeile = ""
            If Convert.ToString(fgVW.Item(14, 1)) <> "" Then
                Fußzeile = "&L" + docname
            End If
            If Convert.ToString(fgVW.Item(15, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW.Item(2, 1)
            End If
            If Convert.ToString(fgVW.Item(13, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW.Item(11, 1)
            End If
            If Convert.ToString(fgVW.Item(16, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW.Item(16, 1)
            End If

            Fußzeile = Fußzeile + vbCr + Fußtext
            Fußzeile = Fußzeile + vbCr + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"

            Extra_Headline = ""
            If fgVW.Item(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If
            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = "&L" + Extra_Headline
            End If
            If Convert.ToString(fgVW.Item(17, 1)) <> "" Then
                Kopfzeile = "&L" + Kopfzeile + vbCr + fgVW.Item(2, 1)
            End If
            If Convert.ToString(fgVW.Item(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + docname
            End If
            If Convert.ToString(fgVW.Item(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW.Item(18, 1)
            End If
            If Convert.ToString(fgVW.Item(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW.Item(19, 1)
            End If

            ' Matrix is exported when Barwerttabelle_rechnen is false, fgT when it is true. Column
            ' 1 of the chosen grid gets the DateTime type right before its export; Matrix goes
            ' with the flag True, fgT with False.
            If Not Barwerttabelle_rechnen Then
                Matrix.Cols(1).DataType = GetType(System.DateTime)    'Datentyp definieren
                ExcelExport1.Excel_Export(Matrix, Excel_Speicherort, True)
                Matrix.Select(0, 0, 0, 0)
            Else
                fgT.Cols(1).DataType = GetType(System.DateTime)    'Datentyp definieren
                ExcelExport1.Excel_Export(fgT, Excel_Speicherort, False)
                fgT.Select(0, 0, 0, 0)
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub KurzergebnisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KurzergebnisToolStripMenuItem.Click
        Excel_Kurzergebnis()
    End Sub
    Private Sub BerechnungstableauToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauToolStripMenuItem.Click
        ' Table_Zoom runs before the export only when Fak_zoom is 1, and after it in every case.
        If Fak_zoom = 1 Then
            Table_Zoom()
        End If
        Excel_Berechnungstabelle()
        Table_Zoom()
    End Sub
    ''' <summary>
    ''' Uses the same switch cells as the Excel paths, but joins lines with line feeds instead of
    ''' Excel codes and sends fgG to the FlexGrid print preview.
    ''' </summary>
    Private Sub drucken_Kurzergebnis()
        Try
            grunddaten()

            docname = toolname + Programmname + "     " + Dateiname

            Fußzeile = ""
            If Convert.ToString(fgVW.Item(14, 1)) <> "" Then
                Fußzeile = Fußzeile + ControlChars.Lf + docname
            End If
            If Convert.ToString(fgVW.Item(15, 1)) <> "" Then
                Fußzeile = Fußzeile + ControlChars.Lf + fgVW.Item(2, 1)
            End If
            If Convert.ToString(fgVW.Item(13, 1)) <> "" Then
                ' Unlike the Excel footer, the column 11 text joins the previous line with " - "
                ' instead of starting a new one.
                Fußzeile = Fußzeile + " - " + fgVW.Item(11, 1)
            End If
            If Convert.ToString(fgVW.Item(16, 1)) <> "" Then
                Fußzeile = Fußzeile + ControlChars.Lf + fgVW.Item(16, 1)
            End If

            ' Format "d" gives the short date of the current culture. In PrintGrid headers and
            ' footers, tabs separate the left, center and right parts, so two tabs put the page
            ' text on the right, where {0} and {1} become the page number and the page count.
            Fußzeile = Fußzeile + ControlChars.Lf + Fußtext + ControlChars.Lf + Format(Date.Now, "d") + Chr(9) + Chr(9) + "Seite {0} / {1}"

            Extra_Headline = ""
            If fgVW.Item(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If
            ' Without an extra headline the header starts with a line feed, since each later part
            ' is prefixed with one; a final line feed closes it.
            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = Extra_Headline
            End If
            If Convert.ToString(fgVW.Item(17, 1)) <> "" Then
                Kopfzeile = Kopfzeile + ControlChars.Lf + fgVW.Item(2, 1)
            End If
            If Convert.ToString(fgVW.Item(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile + ControlChars.Lf + docname
            End If
            If Convert.ToString(fgVW.Item(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + ControlChars.Lf + fgVW.Item(18, 1)
            End If
            If Convert.ToString(fgVW.Item(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + ControlChars.Lf + fgVW.Item(19, 1)
            End If
            Kopfzeile = Kopfzeile + ControlChars.Lf

            ' Drucker refers to the grid's own PrintDocument, so the page settings below apply to
            ' the PrintGrid call.
            Dim Drucker As System.Drawing.Printing.PrintDocument = fgG.PrintParameters.PrintDocument
            With fgG.PrintParameters.PrintPreviewDialog
                .Text = docname
                .StartPosition = FormStartPosition.Manual
                .WindowState = FormWindowState.Maximized
            End With

            fgG.Select(0, 0, 0, 0) 'Editmode beenden vor Druck begin!!!
            fgG.PrintParameters.HeaderFont = New Font("Tahoma", 10)

            'drucker-defaults setzen
            With Drucker.DefaultPageSettings
                ' PrintDocument margins are in hundredths of an inch: 50 gives half an inch on the
                ' left and 180 gives 1.8 inches at the bottom, where the multi-line footer is
                ' printed.
                .Margins.Left = 50
                .Margins.Bottom = 180
                .Landscape = False
            End With

            ' Opens the maximized preview titled docname, with the header and footer built above.
            fgG.PrintGrid(docname, C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, Kopfzeile, CStr(Fußzeile))

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

End Class
