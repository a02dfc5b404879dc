' Builds page header and footer text from switches and values held in column 1 of the settings
' grid fgVW, then either exports a grid to Excel or prints fgG with a preview. Each routine fills
' the shared fields docname, Fußzeile, Extra_Headline and Kopfzeile before it makes the export or
' print call. The Excel routines use Excel header codes (&L left section, &R right section, &D
' date, &P page, &N page count) joined by vbCr. The print routine uses line feeds, tabs and the
' {0}/{1} page placeholders of C1FlexGrid's PrintGrid. Any exception is shown in a message box and
' is not rethrown.
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input


Partial Public Class Lebensversicherung
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Calls grunddaten before building the texts, which the table export below does not do.
    ''' </summary>
    Private Sub Excel_Kurzergebnis()
        Try
            grunddaten()
            docname = toolname & Programmname & "     " & Dateiname
            Fußzeile = ""
            ' Some fgVW rows act only as switches for other rows. A non-empty row 14 adds docname,
            ' row 15 adds row 2, and row 13 adds row 11. Row 16 is both the switch and the text.
            If Convert.ToString(fgVW(14, 1)) <> "" Then
                ' The &L code is set only here, so when row 14 is empty the footer begins with
                ' vbCr and no section code.
                Fußzeile = "&L" & docname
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
            ' Ends the footer with the date on the left and, for example, "Seite: 2/5" in the
            ' right section.
            Fußzeile = Fußzeile + vbCr + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"

            Extra_Headline = ""
            ' When row 22 holds "1", the ÜbSchrift dialog asks for an extra headline. Its text is
            ' kept only if it is non-empty.
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If
            Kopfzeile = ""
            ' Trim drops a headline made only of spaces, even though such a headline was stored
            ' above.
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = "&L" & Extra_Headline
            End If
            If Convert.ToString(fgVW(17, 1)) <> "" Then
                ' Prefixes &L again so the header starts in the left section when no extra
                ' headline was set.
                Kopfzeile = "&L" + Kopfzeile + vbCr + fgVW(2, 1)
            End If

            If Convert.ToString(fgVW(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile & vbCr & docname
            End If

            If Convert.ToString(fgVW(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
            End If
            If Convert.ToString(fgVW(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)
            End If

            ' Passes False as the third argument, where the table export passes True.
            ExcelExport1.Excel_Export(fgG, Excel_Speicherort, False)
            ' Resets the selection to the single cell 0,0 after the export.
            fgG.Select(0, 0, 0, 0)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub Excel_Berechnungstabelle(ByVal Tabelle As C1FlexGrid)
        Try
            docname = toolname & Programmname & "     " & Dateiname
            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then
                Fußzeile = "&L" & docname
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
                Kopfzeile = Kopfzeile & vbCr & docname
            End If

            If Convert.ToString(fgVW(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
            End If
            If Convert.ToString(fgVW(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)
            End If
            ' Column 1 is typed as Date before export so that its values leave the grid as dates.
            Tabelle.Cols(1).DataType = GetType(Date)
            ExcelExport1.Excel_Export(Tabelle, Excel_Speicherort, True)
            Tabelle.Select(0, 0, 0, 0)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub KurzergebnisToolStripMenuItem_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles KurzergebnisToolStripMenuItem.Click
        Excel_Kurzergebnis()

        End Sub

    Private Sub BerechnungstableauToolStripMenuItem_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles BerechnungstableauToolStripMenuItem.Click
        ' Table_Zoom runs before the export only when Fak_zoom is 1, and it runs again afterwards
        ' in every case.
        If Fak_zoom = 1 Then Table_Zoom()
        Excel_Berechnungstabelle(Matrix)
        Table_Zoom()

    End Sub

    Private Sub drucken_Kurzergebnis()
        Try

            grunddaten()
            docname = toolname & Programmname & "     " & Dateiname
            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then
                ' The print footer uses line feeds instead of Excel codes. Row 11 is appended to
                ' the same line after " - " rather than on a new line.
                Fußzeile = Fußzeile + Convert.ToChar(10) + docname
            End If
            If Convert.ToString(fgVW(15, 1)) <> "" Then
                Fußzeile = Fußzeile + Convert.ToChar(10) + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(13, 1)) <> "" Then
                Fußzeile = Fußzeile + " - " + fgVW(11, 1)
            End If
            If Convert.ToString(fgVW(16, 1)) <> "" Then
                Fußzeile = Fußzeile + Convert.ToChar(10) + fgVW(16, 1)
            End If
            ' The date uses the short "d" pattern, and two tabs push the page text to the right.
            ' PrintGrid fills {0} and {1} with the page number and the page count.
            Fußzeile = Fußzeile + Convert.ToChar(10) + Fußtext + Convert.ToChar(10) + Format(Date.Now, "d") + Convert.ToChar(9) + Convert.ToChar(9) + "Seite {0} / {1}"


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
                Kopfzeile = Kopfzeile & Convert.ToChar(10) & docname
            End If

            If Convert.ToString(fgVW(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbLf + fgVW(18, 1)
            End If
            If Convert.ToString(fgVW(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbLf + fgVW(19, 1)
            End If
            ' A trailing line feed separates the header from the grid content.
            Kopfzeile &= Convert.ToChar(10)

            ' The document and the preview dialog come from fgG.PrintParameters, so the settings
            ' made here apply to the PrintGrid call.
            Dim pd As Printing.PrintDocument = fgG.PrintParameters.PrintDocument
            Dim ppv As Form = fgG.PrintParameters.PrintPreviewDialog
            ppv.Text = docname
            ppv.StartPosition = FormStartPosition.Manual
            ppv.WindowState = FormWindowState.Maximized
            fgG.Select(0, 0, 0, 0)
        fgG.PrintParameters.HeaderFont = New Font("Tahoma", 10)


        With pd.DefaultPageSettings
            ' Margins are in hundredths of an inch: 50 gives half an inch on the left and 180
            ' gives 1.8 inches at the bottom.
            .Margins.Left = 50
            .Margins.Bottom = 180
            .Landscape = False
        End With

        ' ShowPreviewDialog opens the maximized preview titled docname instead of printing
        ' directly.
        fgG.PrintGrid(docname, C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

End Class
