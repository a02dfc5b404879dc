' Shows a copy of a calculation grid as a read-only results view and offers printing, PDF export
' and Excel export of it. Erganzeigen must run first: it copies the passed grid into fg5 cell by
' cell, hides fixed row blocks plus rows chosen by the Gesfo value, applies number formats and
' fills the Vorteil text from row 56. Each output handler calls Druckformatierung beforehand,
' which sets the shared docname, Fußzeile and Excel_Speicherort values that the print and export
' calls then read.
Option Strict Off
Option Explicit On
Imports C1.Win.C1FlexGrid
Imports System.Drawing.Printing
Imports C1.Win.C1Input
Imports C1.C1Excel
Public Class Ergebnisse
    ''' <summary>
    ''' i and j serve as loop counters in Erganzeigen; Export_Click declares its own local counters,
    ''' and the local z in Erganzeigen hides this field.
    ''' </summary>
    Dim i, j, z As Integer
    Private fgZ As New C1FlexGrid
    Dim Jahre As Integer
    Dim BarwertRentenphase As Double
    Dim FaktorRentenphase As Double
    Dim barwertspeich As Double
    Dim FaktorSpeich As Double
    Dim UWert As Double
    Dim kumBarwertSpeich As Double
    Dim Jahresangabe As String
    Dim Jahresangabespeich As String
    Dim Gesform As Integer


    ''' <summary>
    ''' The fgZ parameter hides the field of the same name, so the copy always comes from the
    ''' caller's grid. Planjahre doubles as the column index for the result, so with Planjahre = 5
    ''' the Vorteil text comes from cell (56, 5); an index beyond the grid throws, and the styling
    ''' and row choices below are then skipped.
    ''' </summary>
    Public Sub Erganzeigen(ByVal fgZ As C1FlexGrid, ByVal Planjahre As Integer, ByVal Gesfo As Integer)
        Try
            Dim cs As CellStyle
            Dim r, r1, z, s4 As C1.Win.C1FlexGrid.CellRange
            Jahre = Planjahre
            Gesform = Gesfo
            fg5.Width = fgZ.Width
            fg5.Rows.Count = fgZ.Rows.Count
            fg5.Cols.Count = fgZ.Cols.Count
            For j = 0 To fgZ.Cols.Count - 1
                fg5.Cols(j).Width = fgZ.Cols(j).Width
            Next
            'Inhalt
            For i = 0 To fgZ.Rows.Count - 1
                For j = 0 To fgZ.Cols.Count - 1
                    fg5.Item(i, j) = fgZ.Item(i, j)
                Next
            Next
            ' Every row first gets height 20, so a row stays visible unless a later step sets its
            ' height to 0.
            For i = 0 To fg5.Rows.Count - 1
                fg5.Rows(i).Height = 20
            Next
            For i = 7 To 9
                fg5.Rows(i).Height = 0
            Next
            For i = 16 To 17
                fg5.Rows(i).Height = 0
            Next
            For i = 33 To 39
                fg5.Rows(i).Height = 0
            Next

            'Ergebnisse
            Vorteil.Text = Format(fg5.Item(56, Planjahre), "###,##0.00 €")

            fg5.AllowEditing = False
            'Formatierung anpassen
            'Währungsfeld
            Dim cs1 As CellStyle = fg5.Styles.Add("FormatT")
            cs1.Format = "C2"
            cs1.DataType = GetType(Decimal)
            Dim cs7 As CellStyle = fg5.Styles.Add("FormatM")
            cs7.TextAlign = TextAlignEnum.RightCenter
            'Prozentformat
            cs = fg5.Styles.Add("FormatX")
            cs.Format = "N6"
            cs.DataType = GetType(Decimal)
            'Formate zuweisen
            r = fg5.GetCellRange(1, 1, fg5.Rows.Count - 1, fg5.Cols.Count - 1)
            r.Style = fg5.Styles("FormatT")
            z = fg5.GetCellRange(13, 1, 13, fg5.Cols.Count - 1)
            z.Style = fg5.Styles("FormatX")
            s4 = fg5.GetCellRange(30, 1, 30, fg5.Cols.Count - 1)
            s4.Style = fg5.Styles("FormatX")
            r1 = fg5.GetCellRange(52, 1, 52, fg5.Cols.Count - 1)
            r1.Style = fg5.Styles("FormatX")

            ' Gesform 0 shows rows 5–6, 25–26 and 44–45 and hides row 3 and rows 10–11, 27–28 and
            ' 46–47; any other value swaps the paired rows and leaves row 3 at height 20.
            If Gesform = 0 Then
                fg5.Rows(3).Height = 0
                fg5.Rows(5).Height = 20
                fg5.Rows(6).Height = 20
                fg5.Rows(10).Height = 0
                fg5.Rows(11).Height = 0
                fg5.Rows(25).Height = 20
                fg5.Rows(26).Height = 20
                fg5.Rows(27).Height = 0
                fg5.Rows(28).Height = 0
                fg5.Rows(44).Height = 20
                fg5.Rows(45).Height = 20
                fg5.Rows(46).Height = 0
                fg5.Rows(47).Height = 0
            Else
                fg5.Rows(5).Height = 0
                fg5.Rows(6).Height = 0
                fg5.Rows(10).Height = 20
                fg5.Rows(11).Height = 20
                fg5.Rows(25).Height = 0
                fg5.Rows(26).Height = 0
                fg5.Rows(27).Height = 20
                fg5.Rows(28).Height = 20
                fg5.Rows(44).Height = 0
                fg5.Rows(45).Height = 0
                fg5.Rows(46).Height = 20
                fg5.Rows(47).Height = 20
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
        ' Runs even if the code above failed, because the Catch handles every error.
        fg5.Select(fg5.Rows.Count - 1, 0, 0, 0)
    End Sub
    Private Sub Export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Export.Click
        Try
            Dim j, offset, i As Integer

            offset = 1
            fg5.Select(0, 0, 0, 0)
            Me.Cursor = Cursors.WaitCursor

            Dim PAGEBREAK As Integer = 40


            ' number of columns per page
            Dim nCols As Integer = fg5.Cols.Count

            ' horizontal breaks
            For i = fg5.Rows.Fixed To fg5.Rows.Count - 1
                ' Only visible rows advance offset, so page breaks follow printed rows. Starting
                ' from 1, the 39th visible row brings offset to 40 and is marked "*"; hidden rows
                ' directly after it keep offset at 40 and are marked as well.
                If fg5.Rows(i).Height > 0 Then
                    offset += 1
                End If
                fg5.Rows(i).UserData = IIf((offset Mod PAGEBREAK = 0), "*", Nothing)
            Next

            ' vertical breaks
            For j = fg5.Cols.Fixed To fg5.Cols.Count - 1
                ' Because nCols equals the column count and j stays below it, j Mod nCols is 0
                ' only for j = 0, so a column break mark appears only when the grid has no fixed
                ' columns.
                fg5.Cols(j).UserData = IIf((j Mod nCols = 0), "*", Nothing)
            Next

            ' headers and footers to use on all pages

            Druckformatierung()

            ' Druckformatierung has just refreshed docname and Fußzeile; the footer text passed
            ' here is dateiname and Fußzeile joined by a line feed.
            Dim exporter As New FlexPdfCreator(fg5, 0, 8, docname, dateiname + vbLf + Fußzeile, False)
            exporter.Save(0)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The form opens at the top-left corner with the same size as Form1.
    ''' </summary>
    Private Sub Ergebnisse_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Height = Form1.Height
        Me.Width = Form1.Width
        ToolTip1.SetToolTip(GroupBox2, "Der Vorteil ist die kumulierte Differenz des Barwertes der Steuerzahlunen aus beiden Alternativen:" & Chr(13) & _
                            "Alternative 1: Kein Investitionsabzugsbetrag und keine Sonder-Afa werden in Anspruch genommen" & Chr(13) & _
                            "Alternative 2: Der Investitionsabzugsbetrag und/oder die Sonder-Afa werden entsprechend der Eingabedaten geltend gemacht.")
    End Sub

    Private Sub Combo1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Druckformatierung runs first so that drucken prints with the current docname and Fußzeile.
    ''' </summary>
    Private Sub p_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles p.Click
        Druckformatierung()
        drucken()
    End Sub
    Private Sub drucken()
        Try
            Dim pd As PrintDocument = fg5.PrintParameters.PrintDocument
            Dim dlg As Form = fg5.PrintParameters.PrintPreviewDialog
            dlg.Text = "Investitionsabzugsbetragsrechner"
            dlg.StartPosition = FormStartPosition.Manual
            dlg.WindowState = FormWindowState.Maximized
            fg5.Select(0, 0, 0, 0)

            fg5.PrintParameters.HeaderFont = New Font("Tahoma", 12, FontStyle.Bold)
            With pd.DefaultPageSettings
                ' PrintDocument margins are measured in hundredths of an inch, so these values
                ' give half an inch on the left and 1.8 inches at the bottom.
                .Margins.Left = 50
                .Margins.Bottom = 180
                .Landscape = False
            End With

            Kopfzeile = docname
            fg5.PrintGrid(Kopfzeile, PrintGridFlags.ShowPrintDialog, Kopfzeile, dateiname + vbLf + Fußzeile)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

    Private Sub ToolStripExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExcel.Click
        Try
            Druckformatierung()
            ' This overrides the footer set by Druckformatierung with Excel header/footer codes:
            ' &L and &R pick the left and right sections, &D inserts the date, and &P/&N the page
            ' number and page count.
            Fußzeile = "&L" & dateiname & Chr(13) & Fußtext & Chr(13) & "&D&RSeite: &P/&N"
            Kopfzeile = docname
            ExcelExport1.Excel_Export(fg5, Excel_Speicherort, False)
            fg5.Select(0, 0, 0, 0)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub Druckformatierung()
        Try
            ' A non-empty Extra_Headline names the Excel file under appdatapath; otherwise the
            ' fixed name "Investitionsabzugsbetrag" is used.
            If Len(Extra_Headline) > 0 Then
                Excel_Speicherort = appdatapath & "\" & Extra_Headline
            Else
                Excel_Speicherort = appdatapath & "\Investitionsabzugsbetrag"
            End If
            docname = "Investitionsabzugsbetragsrechner"   'fügt in die Kopfzeile den eigenen Text ein (0 oder leer="nur Grid Text"
            ' The "d" format gives the short date of the current culture, placed on its own line
            ' below Fußtext.
            Fußzeile = Fußtext & Chr(10) & Format(Date.Now, "d")

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
