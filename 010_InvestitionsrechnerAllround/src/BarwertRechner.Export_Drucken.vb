' Exports the fgEff or fgGuV grid to Excel, turns it into a PDF or shows it in a print preview.
' The handlers choose fgEff when Barwert_Abfrage.rb2 is unchecked and fgGuV when it is checked;
' ToolStripExcel_Click_Alt always takes fgEff. Each path first asks for an optional extra headline
' in the ÜbSchrift dialog. For Excel and printing, the header and footer text is built from switch
' cells in column 1 of fgVW. The grid then goes to Excel_Export, a PDF creator class or
' C1FlexGrid's PrintGrid, and the PDF and print paths switch fgGuV to two fixed columns for that
' time.
Imports System.Resources
Imports C1.C1Excel
Imports System.Drawing.Printing
Imports C1.Win.C1FlexGrid

Partial Public Class BarwertRechner
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column 1 of fgVW holds the switches: rows 14, 15, 13 and 16 choose what goes into the
    ''' footer, and rows 15, 3, 18 and 19 choose what goes into the header. The text that is
    ''' switched on comes from rows 2, 11, 16, 18 and 19, plus docname.
    ''' </summary>
    Private Sub ToolStripExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripExcel.Click
        Try
            docname = "Investitionsrechner " & Programmname & "     " & Dateiname

            Fußzeile = ""
            ' &L, &R, &D, &P and &N are Excel header/footer codes for left section, right section,
            ' current date, page number and page count, and vbCr starts a new line. With only row
            ' 14 set, the footer is &L+docname, CR, Fußtext, CR, &D&RSeite: &P/&N.
            If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = "&L" & docname
            If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(11, 1)
            If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(16, 1)
            Fußzeile = Fußzeile + vbCr + Fußtext
            Fußzeile = Fußzeile + vbCr + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"

            ' Reset before the dialog, so an empty Plus_Headline leaves the headline empty.
            Extra_Headline = ""
            ÜbSchrift.ShowDialog()

            If ÜbSchrift.Plus_Headline.Text <> "" Then
                Extra_Headline = ÜbSchrift.Plus_Headline.Text

            End If
            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then Kopfzeile = "&L" & Extra_Headline
            If Convert.ToString(fgVW(15, 1)) <> "" Then Kopfzeile = "&L" + Kopfzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + docname
            If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
            If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)
            ' rb2 unchecked exports fgEff, and its column 1 is set to DateTime before the export.
            ' fgGuV is exported as it stands.
            If Barwert_Abfrage.rb2.Checked = False Then

                ' Kopfzeile and Fußzeile are filled before Excel_Export is called and are not
                ' passed to it as arguments.
                fgEff.Cols(1).DataType = GetType(DateTime)
                Call Excel_Export(fgEff, Module1.Excel_Speicherort, True)
            Else
                Call Excel_Export(fgGuV, Module1.Excel_Speicherort, True)
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Runs the same header and footer steps as ToolStripExcel_Click, but it has no Handles clause
    ''' and always exports fgEff, whatever rb2 shows.
    ''' </summary>
    Private Sub ToolStripExcel_Click_Alt(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            ' Daten übernehmen
            docname = "Investitionsrechner " & Programmname & "     " & Dateiname

            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = "&L" & docname
            If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(11, 1)
            If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(16, 1)
            Fußzeile = Fußzeile + vbCr + Fußtext
            Fußzeile = Fußzeile + vbCr + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"

            Extra_Headline = ""
            ÜbSchrift.ShowDialog()

            If ÜbSchrift.Plus_Headline.Text <> "" Then
                Extra_Headline = ÜbSchrift.Plus_Headline.Text

            End If
            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then Kopfzeile = "&L" & Extra_Headline
            If Convert.ToString(fgVW(15, 1)) <> "" Then Kopfzeile = "&L" + Kopfzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + docname
            If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
            If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)

            fgEff.Cols(1).DataType = GetType(DateTime)
            Call Excel_Export(fgEff, Module1.Excel_Speicherort, True)

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)

        End Try
    End Sub

    Private Sub PDF_Export_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PDF_Export.Click
        Try


            ' fgEff branch: one fixed row, selection moved to cell 0,0, then the PDF goes through
            ' FlexPdfCreator.
            If Barwert_Abfrage.rb2.Checked = False Then
                Extra_Headline = ""
                ÜbSchrift.ShowDialog()

                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text

                End If
                fgEff.Rows.Fixed = 1
                fgEff.Select(0, 0, 0, 0)

                Dim SpaltenProSeite As Integer
                Dim r, c As Integer

                Dim ZeilenProSeite As Integer
                ZeilenProSeite = 40
                SpaltenProSeite = fgEff.Cols.Count

                ' Every 40th row (40, 80, …) gets "*" in UserData and all other rows get Nothing,
                ' so marks from an earlier run are cleared.
                For r = fgEff.Rows.Fixed To fgEff.Rows.Count - 1
                    fgEff.Rows(r).UserData = IIf(r Mod ZeilenProSeite = 0, "*", Nothing)
                Next
                ' Because SpaltenProSeite equals Cols.Count, c Mod SpaltenProSeite is zero only
                ' for c = 0. With 8 columns and one fixed column, c runs 1 to 7 and every column
                ' gets Nothing.
                For c = fgEff.Cols.Fixed To fgEff.Cols.Count - 1
                    fgEff.Cols(c).UserData = IIf(c Mod SpaltenProSeite = 0, "*", Nothing)
                Next
                Dim pdf As New FlexPdfCreator(fgEff, Extra_Headline)
                pdf.Save(1)

                ' Returns before the fgGuV branch, and the outer Catch also covers this path.
                Exit Sub

            End If
            Try

                Extra_Headline = ""
                ÜbSchrift.ShowDialog()

                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text

                End If

                ' Two fixed columns are only for this export; the grid's normal state is one,
                ' restored in Finally together with the cursor, also when the export fails.
                fgGuV.Cols.Fixed = 2
                fgGuV.Select(0, 0, 0, 0)
                Me.Cursor = Cursors.WaitCursor
                Dim SpaltenProSeite As Integer
                Dim ZeilenProSeite As Integer
                Dim r, c As Integer

                ' In the fgGuV branch, rows 30, 60, … are marked. The columns follow the same rule
                ' as for fgEff but start at 2, so none of them is marked.
                ZeilenProSeite = 30
                SpaltenProSeite = fgGuV.Cols.Count

                For r = fgGuV.Rows.Fixed To fgGuV.Rows.Count - 1
                    fgGuV.Rows(r).UserData = IIf(r Mod ZeilenProSeite = 0, "*", Nothing)
                Next
                For c = fgGuV.Cols.Fixed To fgGuV.Cols.Count - 1
                    fgGuV.Cols(c).UserData = IIf(c Mod SpaltenProSeite = 0, "*", Nothing)
                Next
                ' The grid, the number 6 and the headline are passed to
                ' FlexPdfCreatorSpaltenbrecher, which saves the file.
                Dim pdf As New FlexPdfCreatorSpaltenbrecher(fgGuV, 6, Extra_Headline)
                pdf.Save(1)
            Finally
                fgGuV.Cols.Fixed = 1
                fgGuV.Select(0, 0, 0, 0)
                Me.Cursor = Cursors.Default
            End Try

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try


    End Sub
    ''' <summary>
    ''' Builds plain-text header and footer strings from the same fgVW switches as the Excel export,
    ''' then opens PrintGrid's preview for fgEff or fgGuV in landscape.
    ''' </summary>
    Private Sub drucken()
        Try
            docname = "Investitionsrechner " & Programmname & "     " & Dateiname
            Fußzeile = ""
            ' Lines are separated by Chr(10), so when row 14 is set the footer starts with a line
            ' break before docname.
            If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = Fußzeile + Chr(10) + docname
            If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + Chr(10) + fgVW(2, 1)
            ' Row 13 adds row 11's text to the current line after " - " instead of on a new line.
            If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + " - " + fgVW(11, 1)
            If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + Chr(10) + fgVW(16, 1)
            ' Format "d" gives the short date. In PrintGrid footers, tab characters move text to
            ' the centre and right sections, and {0} and {1} take the page number and the page
            ' count.
            Fußzeile = Fußzeile + Chr(10) + Fußtext + Chr(10) + Format(Date.Now, "d") + Chr(9) + Chr(9) + "Seite {0} / {1}"
            Extra_Headline = ""
            ÜbSchrift.ShowDialog()

            If ÜbSchrift.Plus_Headline.Text <> "" Then
                Extra_Headline = ÜbSchrift.Plus_Headline.Text

            End If
            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then Kopfzeile = Extra_Headline
            ' Here row 17, not row 15 as in the Excel export, switches in row 2's text.
            If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = Kopfzeile + vbLf + fgVW(2, 1)
            If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile += vbLf + docname
            If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + vbLf + fgVW(18, 1)
            If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + vbLf + fgVW(19, 1)
            ' Ends the header with a line feed after its last line.
            Kopfzeile += vbLf

            Dim pd2 As PrintDocument
            If Barwert_Abfrage.rb2.Checked = False Then
                Dim pd As Form = fgEff.PrintParameters.PrintPreviewDialog
                pd.Text = "Investitionsrechner " & Programmname & "     " + Dateiname
                ' The preview form is placed manually and opened maximized, with a title naming
                ' the program and file.
                pd.StartPosition = FormStartPosition.Manual
                pd.WindowState = FormWindowState.Maximized
                pd2 = fgEff.PrintParameters.PrintDocument
                ' PrintDocument margins are in hundredths of an inch: 0.5 in on the left and 1.8
                ' in at the bottom. They are set on the grid's own PrintDocument before PrintGrid
                ' runs.
                With pd2.DefaultPageSettings
                    .Margins.Left = 50
                    .Margins.Bottom = 180
                    .Landscape = True
                End With
                fgEff.Select(0, 0, 0, 0)
                fgEff.PrintParameters.HeaderFont = New Font("Tahoma", 10)
                ' With ShowPreviewDialog, PrintGrid shows the preview dialog, and the lines after
                ' it run only once it returns.
                fgEff.PrintGrid(docname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
            Else
                Dim pd As Form = fgGuV.PrintParameters.PrintPreviewDialog
                ' fgGuV prints with two fixed columns and is set back to one after PrintGrid
                ' returns.
                fgGuV.Cols.Fixed = 2
                pd.Text = "Steuern " & Programmname & "     " + Dateiname
                pd.StartPosition = FormStartPosition.Manual
                pd.WindowState = FormWindowState.Maximized
                pd2 = fgGuV.PrintParameters.PrintDocument
                With pd2.DefaultPageSettings
                    .Margins.Left = 50
                    .Margins.Bottom = 180
                    .Landscape = True
                End With
                fgGuV.Select(0, 0, 0, 0)
                fgGuV.PrintParameters.HeaderFont = New Font("Tahoma", 10)
                fgGuV.PrintGrid(docname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
                fgGuV.Cols.Fixed = 1

            End If

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The p button and the Drucken menu item both lead to the same drucken routine.
    ''' </summary>
    Private Sub p_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles p.Click
        Call drucken()
    End Sub

    Private Sub DruckenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DruckenToolStripMenuItem.Click
        Call drucken()
    End Sub


End Class
