' Builds the page header and footer text for the result grids, then hands a grid either to an
' Excel export or to the FlexGrid print routine. The class fields docname, Fußzeile, Kopfzeile and
' Extra_Headline are shared: each export or print method overwrites them before the output call.
' Column 1 of the settings grid fgVW supplies them, with a non-empty cell acting as an on switch
' and rows 2 and 11 supplying text. A separate handler keeps four labels and the items of two
' combo boxes in step with the text of Combo10.
Imports C1.Win.C1FlexGrid
Partial Public Class BewGLeibrente
    Inherits System.Windows.Forms.Form

    Private Sub Combo10_SelectedIndexChanged(ByVal sender As Object, ByVal e As _
System.EventArgs) Handles Combo10.SelectedIndexChanged, Combo10.LostFocus, Combo10.Click
        'Change Control Text
        Try
            ' Each change, click or focus loss copies Combo10's text into the four labels and
            ' rebuilds both combos, so the same rebuild can run several times in a row.
            W1.Text = Combo10.Text
            W2.Text = Combo10.Text
            W3.Text = Combo10.Text
            W4.Text = Combo10.Text
            ' The selected index is saved first because removing items drops the selection; items
            ' are removed from index 3 down to 0 so the remaining indices stay valid. A combo with
            ' fewer than four items makes RemoveAt throw, which the Catch below reports.
            Dim selection1 As Integer
            selection1 = combo6.SelectedIndex
            combo6.Items.RemoveAt(3)
            combo6.Items.RemoveAt(2)
            combo6.Items.RemoveAt(1)
            combo6.Items.RemoveAt(0)
            combo6.Items.Add("% der vollen Rente")
            ' With Combo10 showing "EUR", this item reads "EUR Fixrente (unveränderlich)"; item 0
            ' carries no prefix, so the restored index keeps pointing at the same kind of entry.
            combo6.Items.Add(W1.Text + " Fixrente (unveränderlich)")
            combo6.Items.Add(W1.Text + " Reduzierung der Rente")
            combo6.Items.Add(W1.Text + " Erhöhung der Rente")
            combo6.SelectedIndex = selection1
            Dim selection As Integer
            selection = combo6b.SelectedIndex
            combo6b.Items.RemoveAt(3)
            combo6b.Items.RemoveAt(2)
            combo6b.Items.RemoveAt(1)
            combo6b.Items.RemoveAt(0)
            combo6b.Items.Add("% der vollen Rente")
            combo6b.Items.Add(W1.Text + " Fixrente (unveränderlich)")
            combo6b.Items.Add(W1.Text + " Reduzierung der Rente")
            combo6b.Items.Add(W1.Text + " Erhöhung der Rente")
            combo6b.SelectedIndex = selection
        Catch ex As Exception
            ' Errors are only shown in a message box and are not rethrown.
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub


    Private Sub ToolStripExcel_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripExcel.ButtonClick
        Excel_Kurzergebnis()

    End Sub
#Region "Excel"
    ''' <summary>
    ''' Unlike the calculation-table export, this calls grunddaten before assembling the texts.
    ''' </summary>
    Private Sub Excel_Kurzergebnis()
        'Export ins Excel Nur Kurzergebnis

        Try

            grunddaten()
            docname = toolname + Programmname + "     " + Dateiname
            Fußzeile = ""
            ' The footer uses Excel header/footer codes: &L opens the left section and vbCr starts
            ' a new line. Row 14 switches on the document name, row 15 the text of row 2, row 13
            ' the text of row 11, and row 16 both switches and supplies its own text.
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

            ' With these codes a footer on page 1 of 3 shows the date on the left and "Seite: 1/3"
            ' on the right.
            Fußzeile = Fußzeile + vbCr + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"

            ' The headline is reset first so text from an earlier run does not carry over when the
            ' dialog is skipped.
            Extra_Headline = ""

            ' The headline dialog opens only when row 22 holds exactly "1"; an empty answer leaves
            ' no extra headline.
            If fgVW(22, 1) = "1" Then ' Single Scroll für Ausdruck anzeigen 
                ÜbSchrift.ShowDialog()


                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text

                End If
            End If



            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then Kopfzeile = "&L" & Extra_Headline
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


            ' The header and footer fields are set before this call; the call itself receives only
            ' the grid, the target location and a flag. The selection is then moved back to the
            ' top-left cell.
            ExcelExport1.Excel_Export(fgG, Excel_Speicherort, False)
            fgG.Select(0, 0, 0, 0)

        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' This method relies on docname inputs and settings already being current, because it does not
    ''' call grunddaten.
    ''' </summary>
    Private Sub Excel_Berechnungstabelle()
        'Export ins Excel Berechnungstabelle
        Try


            docname = toolname + Programmname + "     " + Dateiname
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

            If fgVW(22, 1) = "1" Then ' Single Scroll für Ausdruck anzeigen 
                ÜbSchrift.ShowDialog()


                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text

                End If
            End If




            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then Kopfzeile = "&L" & Extra_Headline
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

            ' Barwerttabelle_rechnen chooses which table is exported: fgB with flag True or fgT
            ' with flag False. In both cases column 1 is typed as DateTime before the export.
            If Barwerttabelle_rechnen = False Then

                fgB.Cols(1).DataType = GetType(System.DateTime)

                ExcelExport1.Excel_Export(fgB, Excel_Speicherort, True)
                fgB.Select(0, 0, 0, 0)
            Else
                fgT.Cols(1).DataType = GetType(System.DateTime)

                ExcelExport1.Excel_Export(fgT, Excel_Speicherort, False)
                fgT.Select(0, 0, 0, 0)
            End If
        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub


    Private Sub KurzergebnisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KurzergebnisToolStripMenuItem.Click
        Excel_Kurzergebnis()

    End Sub

    Private Sub BerechnungstableauToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauToolStripMenuItem.Click
        ' Table_Zoom runs before the export only when Fak_zoom equals 1, and it always runs after
        ' the export.
        If Fak_zoom = 1 Then
            Table_Zoom()
        End If
        Excel_Berechnungstabelle()

        Table_Zoom()
    End Sub
#End Region

#Region "Druck Kurzergebnis"
    ''' <summary>
    ''' The printed version builds the same texts for PrintGrid, with line-feed line breaks instead
    ''' of Excel codes.
    ''' </summary>
    Private Sub drucken_Kurzergebnis()
        'Druck am Drucker Nur Kurzergebnis

        Try
            grunddaten()

            docname = toolname + Programmname + "     " + Dateiname
            Fußzeile = ""


            If Convert.ToString(fgVW(14, 1)) <> "" Then

                Fußzeile = Fußzeile + ControlChars.Lf + docname


            End If
            If Convert.ToString(fgVW(15, 1)) <> "" Then
                Fußzeile = Fußzeile + ControlChars.Lf + fgVW(2, 1)


            End If

            If Convert.ToString(fgVW(13, 1)) <> "" Then
                ' Unlike the Excel footer, the row 11 text is appended to the current line after "
                ' - " rather than on a new line.
                Fußzeile = Fußzeile + " - " + fgVW(11, 1)


            End If
            If Convert.ToString(fgVW(16, 1)) <> "" Then
                Fußzeile = Fußzeile + ControlChars.Lf + fgVW(16, 1)



            End If

            ' The tab characters split the last footer line into sections, and PrintGrid fills {0}
            ' and {1} with the page number and page count. The date uses the current culture's
            ' short format.
            Fußzeile = Fußzeile + ControlChars.Lf + Fußtext + ControlChars.Lf + Format(DateTime.Now, "d") + ControlChars.Tab + ControlChars.Tab + "Seite {0} / {1}"

            Extra_Headline = ""
            If fgVW(22, 1) = "1" Then ' Single Scroll für Ausdruck anzeigen 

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
            ' A trailing line feed ends the header block.
            Kopfzeile = Kopfzeile + ControlChars.Lf


            ' Page settings are applied to the grid's own PrintDocument so that PrintGrid uses
            ' them: margins are in hundredths of an inch, and the orientation is forced to
            ' portrait.
            Dim doc As Printing.PrintDocument = fgG.PrintParameters.PrintDocument

            Dim preview As Form = fgG.PrintParameters.PrintPreviewDialog
            preview.Text = docname
            preview.StartPosition = System.Windows.Forms.FormStartPosition.Manual
            preview.WindowState = System.Windows.Forms.FormWindowState.Maximized

            fgG.Select(0, 0, 0, 0)
            fgG.PrintParameters.HeaderFont = New Font("Tahoma", 10)
            With doc.DefaultPageSettings
                .Margins.Left = 50
                .Margins.Bottom = 180
                .Landscape = False
            End With

            ' The ShowPrintDialog flag shows the printer dialog before anything is printed.
            fgG.PrintGrid(docname, PrintGridFlags.ShowPrintDialog, Kopfzeile, Fußzeile)

        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try

    End Sub


#End Region
End Class
