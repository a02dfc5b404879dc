' Builds page header and footer text from the option cells in column 1 of the grid fgVW, then
' either exports a calculation grid to Excel or prints a grid through the FlexGrid print preview.
' The Excel path uses Excel page codes (&L, &D, &R, &P, &N) with vbCr line breaks, while the print
' paths use line feeds, tabs and a "Seite {0} / {1}" page text. Barwerttabelle_rechnen chooses
' between fgB and fgT for both export and printing. The shared fields docname, Kopfzeile, Fußzeile
' and Extra_Headline are rebuilt from scratch on every call. The calculation-table handlers
' bracket output with Table_Zoom calls so fgB is shrunk during output and restored afterwards.
Partial Public Class BewGZeitrente
   Inherits System.Windows.Forms.Form


#Region "Ausgabe"

   ''' <summary>
   ''' Each non-empty flag cell in fgVW (rows 14, 15, 13, 16) adds one footer line. Only row 14
   ''' supplies the leading "&amp;L", so without it the footer carries no left-section code before
   ''' the first line.
   ''' </summary>
   Private Sub Excel_Berechnungstabelle()
      Try
         docname = toolname & Programmname & "     " & Dateiname
         Fußzeile = ""
         If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = "&L" & docname
         If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(2, 1)
         If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(11, 1)
         If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(16, 1)
         Fußzeile = Fußzeile + vbCr + Fußtext
         ' &D inserts the date, &R starts the right section, and &P/&N give page number and page
         ' count. With only row 14 set, the footer becomes "&L<docname>", Fußtext and "&D&RSeite:
         ' &P/&N" on three vbCr-separated lines.
         Fußzeile = Fußzeile + vbCr + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"
         Extra_Headline = ""
         ' A value of "1" in row 22 opens the ÜbSchrift dialog. An empty entry there leaves
         ' Extra_Headline as "", so no extra header line is added.
         If fgVW(22, 1) = "1" Then
            ÜbSchrift.ShowDialog()
            If ÜbSchrift.Plus_Headline.Text <> "" Then Extra_Headline = ÜbSchrift.Plus_Headline.Text
         End If
         Kopfzeile = ""
         If Trim(Extra_Headline) <> "" Then Kopfzeile = "&L" & Extra_Headline
         ' Row 17 prepends "&L", so the header is left-aligned even when no extra headline was
         ' entered.
         If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = "&L" + Kopfzeile + vbCr + fgVW(2, 1)
         If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile = Kopfzeile & vbCr & docname
         If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
         If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)
         ' Column 1 is typed as DateTime before the grid is handed to Excel_Export. Selecting cell
         ' 0,0 afterwards resets the visible selection.
         If Barwerttabelle_rechnen = False Then
            fgB.Cols(1).DataType = GetType(DateTime)
            Call Excel_Export(fgB, Excel_Speicherort, True)
            fgB.Select(0, 0, 0, 0)
         Else
            fgT.Cols(1).DataType = GetType(DateTime)
            Call Excel_Export(fgT, Excel_Speicherort, False)
            fgT.Select(0, 0, 0, 0)
         End If

      Catch ex As Exception
         ' Any failure is shown in a message box and not passed on, so callers such as the menu
         ' handler still run their final Table_Zoom.
         MsgBox("Fehler: " & ex.Message)
      End Try
   End Sub

   Private Sub KurzergebnisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KurzergebnisToolStripMenuItem.Click
      Call Excel_Kurzergebnis()
   End Sub

   Private Sub BerechnungstableauToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauToolStripMenuItem.Click
      ' Table_Zoom toggles, so it is only called here when the grid is at full size. Trace:
      ' Fak_zoom 1 becomes 0.8 for the export, and the call after it restores 1. If Fak_zoom was
      ' already 0.8, the first call is skipped and the second restores full size.
      If Fak_zoom = 1 Then Call Table_Zoom()
      Call Excel_Berechnungstabelle()
      Call Table_Zoom()
   End Sub

   Private Sub drucken_Kurzergebnis()
      Dim preview As Windows.Forms.Form
      Dim pd As System.Drawing.Printing.PrintDocument
      Dim PageSetup As System.Drawing.Printing.PageSettings
      Try
         ' Unlike drucken_Berechnungsherleitung, this refreshes the base data through grunddaten
         ' before building the printout.
         Call grunddaten()
         docname = toolname & Programmname & "     " & Dateiname
         Fußzeile = ""
         If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = Fußzeile + ControlChars.Lf + docname
         If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + ControlChars.Lf + fgVW(2, 1)
         ' Row 13 appends fgVW(11, 1) after " - " on the current footer line instead of starting a
         ' new line.
         If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + " - " + fgVW(11, 1)
         If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + ControlChars.Lf + fgVW(16, 1)
         ' The footer always ends with Fußtext, then the short date ("d" format), two tabs and the
         ' page text.
         Fußzeile = Fußzeile + ControlChars.Lf + Fußtext + ControlChars.Lf + Format(DateTime.Now, "d") + ControlChars.Tab + ControlChars.Tab + "Seite {0} / {1}"

         Extra_Headline = ""
         If fgVW(22, 1) = "1" Then
            ÜbSchrift.ShowDialog()
            If ÜbSchrift.Plus_Headline.Text <> "" Then Extra_Headline = ÜbSchrift.Plus_Headline.Text
         End If
         Kopfzeile = ""
         If Trim(Extra_Headline) <> "" Then Kopfzeile = Extra_Headline
         If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = Kopfzeile + vbLf + fgVW(2, 1)
         If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile = Kopfzeile & vbLf & docname
         If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + vbLf + fgVW(18, 1)
         If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + vbLf + fgVW(19, 1)
         ' The trailing line feed adds one empty line below the header text.
         Kopfzeile = Kopfzeile & vbLf

         pd = Me.fgG.PrintParameters.PrintDocument
         preview = Me.fgG.PrintParameters.PrintPreviewDialog
         preview.Text = docname
         preview.StartPosition = Windows.Forms.FormStartPosition.Manual
         preview.WindowState = FormWindowState.Maximized
         fgG.Select(0, 0, 0, 0)
         Me.fgG.PrintParameters.HeaderFont = New Font("Tahoma", 10)
         ' Margins are in hundredths of an inch. Left 50 gives half an inch, and bottom 180 leaves
         ' 1.8 inches for the multi-line footer. The short result prints in portrait.
         PageSetup = pd.DefaultPageSettings
         PageSetup.Margins.Left = 50
         PageSetup.Margins.Bottom = 180
         PageSetup.Landscape = False
         PageSetup = Nothing
         ' ShowPreviewDialog sends the grid to the maximised preview window configured above
         ' rather than straight to a printer.
         Me.fgG.PrintGrid(docname, C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
      Catch ex As Exception
         MsgBox("Fehler: " & ex.Message)
      End Try
   End Sub

   ''' <summary>
   ''' Header and footer are built the same way as in drucken_Kurzergebnis, but without calling
   ''' grunddaten. The preview title is toolname rather than docname.
   ''' </summary>
   Private Sub drucken_Berechnungsherleitung()
      Dim preview As Windows.Forms.Form
      Dim pd As System.Drawing.Printing.PrintDocument
      Dim PageSetup As System.Drawing.Printing.PageSettings
      Try
         docname = toolname & Programmname & "     " & Dateiname
         Fußzeile = ""
         If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = Fußzeile + ControlChars.Lf + docname
         If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + ControlChars.Lf + fgVW(2, 1)
         If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + " - " + fgVW(11, 1)
         If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + ControlChars.Lf + fgVW(16, 1)
         Fußzeile = Fußzeile + ControlChars.Lf + Fußtext + ControlChars.Lf + Format(DateTime.Now, "d") + ControlChars.Tab + ControlChars.Tab + "Seite {0} / {1}"

         Extra_Headline = ""
         If fgVW(22, 1) = "1" Then
            ÜbSchrift.ShowDialog()
            If ÜbSchrift.Plus_Headline.Text <> "" Then Extra_Headline = ÜbSchrift.Plus_Headline.Text
         End If
         Kopfzeile = ""
         If Trim(Extra_Headline) <> "" Then Kopfzeile = Extra_Headline
         If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = Kopfzeile + vbLf + fgVW(2, 1)
         If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile = Kopfzeile & vbLf & docname
         If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + vbLf + fgVW(18, 1)
         If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + vbLf + fgVW(19, 1)
         Kopfzeile = Kopfzeile & vbLf

         ' fgB is printed in landscape and fgT in portrait. Both use the same margins and header
         ' font.
         If Barwerttabelle_rechnen = False Then
            pd = Me.fgB.PrintParameters.PrintDocument
            preview = Me.fgB.PrintParameters.PrintPreviewDialog
            preview.Text = toolname
            preview.StartPosition = Windows.Forms.FormStartPosition.Manual
            preview.WindowState = FormWindowState.Maximized
            fgB.Select(0, 0, 0, 0)
            Me.fgB.PrintParameters.HeaderFont = New Font("Tahoma", 10)
            PageSetup = pd.DefaultPageSettings
            PageSetup.Margins.Left = 50
            PageSetup.Margins.Bottom = 180
            PageSetup.Landscape = True
            PageSetup = Nothing
            Me.fgB.PrintGrid(docname, C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
         Else
            pd = Me.fgT.PrintParameters.PrintDocument
            preview = Me.fgT.PrintParameters.PrintPreviewDialog
            preview.Text = toolname
            preview.StartPosition = Windows.Forms.FormStartPosition.Manual
            preview.WindowState = FormWindowState.Maximized
            fgT.Select(0, 0, 0, 0)
            Me.fgT.PrintParameters.HeaderFont = New Font("Tahoma", 10)
            PageSetup = pd.DefaultPageSettings
            PageSetup.Margins.Left = 50
            PageSetup.Margins.Bottom = 180
            PageSetup.Landscape = False
            PageSetup = Nothing
            Me.fgT.PrintGrid(docname, C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
         End If
      Catch ex As Exception
         MsgBox("Fehler: " & ex.Message)
      End Try
   End Sub

   ''' <summary>
   ''' Switches fgB between a reduced and a normal view. At Fak_zoom 1, the font drops to 6.5 pt and
   ''' each column from 1 upward is scaled to 0.8 of its width, leaving column 0 unchanged.
   ''' Otherwise the font returns to 8.25 pt and widths are divided by Fak_zoom. Example: width 100
   ''' becomes 80, then 80 / 0.8 gives 100.
   ''' </summary>
   Private Sub Table_Zoom()
      Try
         If Fak_zoom = 1 Then
            Me.fgB.Font = New System.Drawing.Font("Arial", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            For i = 1 To fgB.Cols.Count - 1
               Me.fgB.Cols.Item(i).Width = 0.8 * Me.fgB.Cols.Item(i).Width
            Next
            Fak_zoom = 0.8
         Else
            Me.fgB.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            For i = 1 To fgB.Cols.Count - 1
               Me.fgB.Cols.Item(i).Width = (1 / Fak_zoom) * Me.fgB.Cols.Item(i).Width
            Next
            Fak_zoom = 1
         End If
      Catch ex As Exception
         ' Errors here go to the status text TTs instead of a message box, so zooming never
         ' interrupts the caller with a dialog.
         Me.TTs.Text = "Fehler: " & ex.Message
      End Try
   End Sub

   ''' <summary>
   ''' The split button and the Kurzergebnis menu item both lead to the same print routine.
   ''' </summary>
   Private Sub p_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles p.ButtonClick
      Call drucken_Kurzergebnis()
   End Sub

   Private Sub KurzergebnisToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KurzergebnisToolStripMenuItem1.Click
      Call drucken_Kurzergebnis()
   End Sub

   Private Sub BerechnungstableauToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauToolStripMenuItem1.Click
      ' Uses the same zoom bracket as the Excel export, so fgB is printed in its reduced form and
      ' is back at Fak_zoom 1 afterwards.
      If Fak_zoom = 1 Then Call Table_Zoom()
      Call drucken_Berechnungsherleitung()
      Call Table_Zoom()
   End Sub

   ''' <summary>
   ''' Sets docname to toolname and builds a three-line footer from Dateiname, Fußtext and the short
   ''' date. It reads no fgVW option cells.
   ''' </summary>
   Private Sub Druckformatierung()
      Try
         docname = toolname
         Fußzeile = Dateiname & vbLf & Fußtext & vbLf & Format(DateTime.Now, "d")
      Catch ex As Exception
         MsgBox("Fehler: " & ex.Message)
      End Try
   End Sub

#End Region

End Class
