' Part of the Witwenrente form that relabels two option lists when Combo10 changes and sends grids
' to Excel or to the printer. Each export or print routine first rebuilds the shared fields
' docname, Fußzeile and Kopfzeile from flag cells in column 1 of fgVW. When asked to, it also gets
' an extra headline through the ÜbSchrift dialog, and only then hands fgG or Matrix on. The Excel
' routines build header and footer with Excel's &-section codes and vbCr breaks, while the print
' routine uses line feeds, tabs and page placeholders for the grid's own printing. After each
' export or print the grid selection is moved back to its top-left cell.
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Object
Imports System.Math
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Partial Public Class Witwenrente
    Inherits System.Windows.Forms.Form

#Region "Ereignisse"

    ''' <summary>
    ''' Runs on selection change, loss of focus and click, so the lists are rebuilt often. The last
    ''' three entries of combo6 and combo6b carry Combo10's text as a prefix.
    ''' </summary>
    Private Sub Combo10_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo10.SelectedIndexChanged, Combo10.LostFocus, Combo10.Click
        Try

            W1.Text = Combo10.Text
            W2.Text = Combo10.Text
            W3.Text = Combo10.Text
            W4.Text = Combo10.Text

            Dim n As Integer
            ' The selected index is saved because removing the items clears the selection, and it
            ' is restored once the four new entries exist. Items are removed from index 3 down to
            ' 0 so each removal leaves the lower indices valid. With fewer than four items
            ' RemoveAt throws and the Catch shows the message.
            n = combo6.SelectedIndex
            combo6.Items.RemoveAt(3)
            combo6.Items.RemoveAt(2)
            combo6.Items.RemoveAt(1)
            combo6.Items.RemoveAt(0)
            combo6.Items.Add("% der vollen Rente")
            combo6.Items.Add(W1.Text + " Fixrente (unveränderlich)")
            combo6.Items.Add(W1.Text + " Reduzierung der Rente")
            combo6.Items.Add(W1.Text + " Erhöhung der Rente")
            combo6.SelectedIndex = n

            Dim m As Integer
            ' Same rebuild for combo6b, with its own saved index.
            m = combo6b.SelectedIndex
            combo6b.Items.RemoveAt(3)
            combo6b.Items.RemoveAt(2)
            combo6b.Items.RemoveAt(1)
            combo6b.Items.RemoveAt(0)
            combo6b.Items.Add("% der vollen Rente")
            combo6b.Items.Add(W1.Text + " Fixrente (unveränderlich)")
            combo6b.Items.Add(W1.Text + " Reduzierung der Rente")
            combo6b.Items.Add(W1.Text + " Erhöhung der Rente")
            combo6b.SelectedIndex = m

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
#End Region

#Region "Menü"
    Private Sub ToolStripExcel_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExcel.ButtonClick
        Excel_Kurzergebnis()
    End Sub

    Private Sub Excel_Kurzergebnis()
        Try

            grunddaten()
            ' docname joins the program name and file name with five spaces and feeds both header
            ' and footer.
            docname = toolname + Programmname + "     " + Dateiname

            ' Each footer line is added only when its flag cell in fgVW column 1 is non-empty. The
            ' row 13 flag adds the text of row 11, and the other rows add row 2 or their own text.
            ' &L, &D, &R, &P and &N are Excel codes for left section, date, right section, page
            ' number and page count, so the last line shows the date on the left and, for example,
            ' "Seite: 3/7" on the right.
            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = "&L" + docname
            If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(11, 1)
            If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(16, 1)
            Fußzeile = Fußzeile + vbCr + Fußtext

            Fußzeile = Fußzeile + vbCr + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"

            Extra_Headline = ""
            ' The headline dialog opens only when row 22 holds "1"; a blank entry leaves
            ' Extra_Headline empty.
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If

            ' Kopfzeile starts with the extra headline when one was entered, and rows 17, 3, 18
            ' and 19 each add a line when set.
            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then Kopfzeile = "&L" + Extra_Headline
            If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = "&L" + Kopfzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + docname
            If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
            If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)

            ' The third argument is False here and True for the calculation table.
            ExcelExport1.Excel_Export(fgG, Excel_Speicherort, False)
            fgG.Select(0, 0, 0, 0)


        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Builds the same header and footer as the short result but exports Matrix instead of fgG, and
    ''' calls no grunddaten first.
    ''' </summary>
    Private Sub Excel_Berechnungstabelle()
        Try


            docname = toolname + Programmname + "     " + Dateiname

            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = "&L" + docname
            If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(11, 1)
            If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(16, 1)
            Fußzeile = Fußzeile + vbCr + Fußtext

            Fußzeile = Fußzeile + vbCr + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"

            Extra_Headline = ""
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If


            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then Kopfzeile = "&L" + Extra_Headline
            If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = "&L" + Kopfzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + docname
            If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
            If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)

            ' Column 1 of Matrix is typed as DateTime before export, so its values go out as
            ' dates.
            Matrix.Cols(1).DataType = GetType(System.DateTime)
            ExcelExport1.Excel_Export(Matrix, Excel_Speicherort, True)
            Matrix.Select(0, 0, 0, 0)

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub KurzergebnisToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KurzergebnisToolStripMenuItem.Click
        Excel_Kurzergebnis()
    End Sub

    Private Sub BerechnungstableauToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BerechnungstableauToolStripMenuItem.Click
        ' Table_Zoom runs before the export only when Fak_zoom is 1, and after the export every
        ' time.
        If Fak_zoom = 1 Then
            Table_Zoom()
        End If

        Excel_Berechnungstabelle()
        Table_Zoom()
    End Sub

#End Region

#Region "Drucken"

    ''' <summary>
    ''' Prints fgG through C1FlexGrid's own print support, with header and footer built from line
    ''' feeds instead of Excel codes.
    ''' </summary>
    Private Sub drucken_Kurzergebnis()

        Try
            Dim fgDoc As PrintDocument
            Dim fgForm As Form


            grunddaten()
            docname = toolname + Programmname + "     " + Dateiname

            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = Fußzeile + ControlChars.Lf + docname
            If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + ControlChars.Lf + fgVW(2, 1)
            ' Here the row 11 text stays on the previous line after " - " instead of starting a
            ' new line.
            If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + " - " + fgVW(11, 1)
            If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + ControlChars.Lf + fgVW(16, 1)
            ' The date uses the current culture's short date pattern. In PrintGrid footers the
            ' tabs split the text into left, centre and right parts, and {0} and {1} become the
            ' page number and page count.
            Fußzeile = Fußzeile + ControlChars.Lf + Fußtext + ControlChars.Lf + Format(DateTime.Now, "d") + ControlChars.Tab + ControlChars.Tab + "Seite {0} / {1}"

            Extra_Headline = ""
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If

            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then Kopfzeile = Extra_Headline
            If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = Kopfzeile + ControlChars.Lf + fgVW(2, 1)
            If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile = Kopfzeile + ControlChars.Lf + docname
            If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + ControlChars.Lf + fgVW(18, 1)
            If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + ControlChars.Lf + fgVW(19, 1)

            Kopfzeile = Kopfzeile + ControlChars.Lf

            fgDoc = fgG.PrintParameters.PrintDocument
            fgForm = fgG.PrintParameters.PrintPreviewDialog
            fgForm.Text = docname
            fgForm.StartPosition = FormStartPosition.Manual
            fgForm.WindowState = FormWindowState.Maximized
            fgG.Select(0, 0, 0, 0)
            fgG.PrintParameters.HeaderFont = New Font("Tahoma", 10)
            ' Margins are in hundredths of an inch: 0.5 inch on the left and 1.8 inch at the
            ' bottom, leaving room for the multi-line footer. Pages print in portrait.
            With fgDoc.DefaultPageSettings
                .Margins.Left = 50
                .Margins.Bottom = 180
                .Landscape = False
            End With

            ' ShowPrintDialog lets the user choose the printer before printing, and docname names
            ' the print job.
            fgG.PrintGrid(docname, PrintGridFlags.ShowPrintDialog, Kopfzeile, Fußzeile)

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub


#End Region


End Class
