' Shows a result grid (fgE) built by Erganzeigen from two source grids and offers a summary or a
' detail view of it, which also sets the page orientation for PDF export, Excel export and print
' preview. Erganzeigen copies every cell of fg, marks December rows yellow, shows a notice when no
' corrections exist, and appends the filled rows of fgN. The view is chosen in combo1: index 0
' means the summary and portrait, any other index the detail view and landscape. Druckformatierung
' fills docname and Fußzeile, which the export and print handlers use afterwards.
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports System.Drawing.Printing

Public Class Ergebnissform1

    Dim rng As C1.Win.C1FlexGrid.CellRange
    Dim i, j, Zeilen As Integer
    Dim Korrekturen_existieren As Boolean

    Private Sub Ergebnissform1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\Vorsteuerkorrektur.chm"
            ' Index 0 puts the summary view in place at once through
            ' combo1_SelectedIndexChanged_1.
            combo1.SelectedIndex = 0
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' fg supplies the main data and fgN the extra rows; fgN is read until the first row with an
    ''' empty column 1.
    ''' </summary>
    Sub Erganzeigen(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal fgN As C1.Win.C1FlexGrid.C1FlexGrid)
        Try
            Korrekturen_existieren = False
            Dim sameStyle As C1.Win.C1FlexGrid.CellStyle

            ' New style.  
            sameStyle = fgE.Styles.Add("yellow")
            ' Set the background color of the new style to yellow.  
            sameStyle.BackColor = System.Drawing.Color.Yellow

            ' copy fg to fgE
            fgE.Rows.Count = fg.Rows.Count
            fgE.Cols.Count = fg.Cols.Count
            For i = 0 To fg.Rows.Count - 1

                ' Row 0 is the header, so only data rows with a value in column 15 count as
                ' corrections.
                If i > 0 And fg(i, 15) <> Nothing Then Korrekturen_existieren = True
                For j = 0 To fg.Cols.Count - 1

                    fgE(i, j) = fg(i, j)
                Next
                '
                If IsDate(fgE(i, 2)) Then
                    ' Only rows with a date in column 2 are checked; a December date colours the
                    ' whole row with the "yellow" style.
                    If Month(fgE(i, 2)) = 12 Then
                        Dim rng As C1.Win.C1FlexGrid.CellRange = fgE.GetCellRange(i, 0, i, fgE.Cols.Count - 1)
                        rng.Style = fgE.Styles("yellow")

                    End If
                End If

            Next
            '
            If Not Korrekturen_existieren Then
                TTs.BackColor = System.Drawing.Color.Yellow
                ' The trailing spaces widen the text so the yellow background runs further across.
                TTs.Text = "Es gibt keine Vorsteuerkorrekturen !                                                                       "

            Else

                TTs.Text = ""
                TTs.BackColor = System.Drawing.Color.Empty
            End If
            '
            For j = 0 To fg.Cols.Count - 1
                fgE.Cols(j).Width = fg.Cols(j).Width
            Next
            ' breite wie fg 
            fgE.Width = fg.Width
            fgE.Cols(4).Format = "##,##0.00"
            fgE.Cols(5).Format = "##,##0.00"
            fgE.Cols(8).Format = "##,##0.00"
            fgE.Cols(9).Format = "##,##0.00"
            fgE.Cols(10).Format = "##,##0.00"
            fgE.Cols(11).Format = "##,##0.00"
            fgE.Cols(14).Format = "##,##0.00"
            fgE.Cols(15).Format = "##,##0.00"
            fgE.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            ' The merge block is located from the end of the grid: with 30 rows, Zeilen is 18 and
            ' rows 20 to 26 are merged, which are the tenth to fourth last rows.
            Zeilen = fgE.Rows.Count - 12
            '==================================================================================================================

            fgE.Styles.Normal.WordWrap = True
            fgE.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
            For i = Zeilen + 2 To Zeilen + 8
                ' vor Datensatz
                fgE.Rows(i).AllowMerging = True
                Dim rng1 As C1.Win.C1FlexGrid.CellRange = fgE.GetCellRange(i, 1, i, 7)
                ' Writing the text of column 1 into the range 1 to 7 puts the same value in each
                ' of those cells, so free merging joins them into one wide cell.
                rng1.Data = CStr(fgE(i, 1))
            Next
            ' j starts at the last copied row, so each fgN row is added directly below it.
            j = fgE.Rows.Count - 1
            ' die anderen Datensätze
            For i = 0 To fgN.Rows.Count - 1
                If fgN(i, 1) = "" Then Exit For
                fgE.Rows.Count += 1
                j += 1
                fgE(j, 1) = fgN(i, 1)
                fgE.Rows(j).AllowMerging = True
                Dim rng2 As C1.Win.C1FlexGrid.CellRange = fgE.GetCellRange(j, 2, j, 7)
                rng2.Data = CStr(fgN(i, 2))

                ' The first fgN row is labelled "Unschädlich %", and each later row takes its
                ' percentage from column 3.
                If i > 0 Then
                    fgE(j, 8) = CStr(fgN(i, 3)) & " %"
                Else
                    fgE(j, 8) = "Unschädlich %"
                End If
            Next
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)

        End Try
    End Sub

    Private Sub combo1_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo1.SelectedIndexChanged
        Try
            ' Moving the selection to the header cell keeps no data cell highlighted after the
            ' layout changes.
            fgE.Select(0, 0, 0, 0)
            If combo1.SelectedIndex = 0 Then
                ' In the summary, rows with an empty column 14 get height 0, and columns 0 to 13
                ' get width 0, so only column 14 and any later columns stay visible.
                For i = 1 To fgE.Rows.Count - 1
                    If fgE(i, 14) = "" Then fgE.Rows(i).Height = 0
                Next
                For i = 0 To 13
                    fgE.Cols(i).Width = 0
                Next
                fgE.Focus()
                fgE.Select(0, 0, 0, 0)
            Else
                ' In the detail view, fixed widths are set, width 0 hides some columns, and each
                ' data row is set back to height 20, so rows hidden by the summary show again.
                fgE.Cols(0).Width = 0
                fgE.Cols(1).Width = 70
                fgE.Cols(2).Width = 70
                fgE.Cols(3).Width = 0
                fgE.Cols(4).Width = 70
                fgE.Cols(5).Width = 0
                fgE.Cols(6).Width = 0
                fgE.Cols(7).Width = 100
                fgE.Cols(8).Width = 100
                fgE.Cols(9).Width = 90
                fgE.Cols(10).Width = 120
                fgE.Cols(11).Width = 140
                fgE.Cols(12).Width = 0
                fgE.Cols(13).Width = 0
                fgE.Cols(14).Width = 120
                fgE.Cols(7).Width = 100
                fgE.Width = 1005
                For i = 1 To fgE.Rows.Count - 1

                    fgE.Rows(i).Height = 20

                Next
                fgE.Focus()
                fgE.Select(0, 0, 0, 0)

            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try


    End Sub
    Private Sub Druckformatierung()
        Try

            ' Sets docname and the footer text used later by drucken and Export_Click: Fußtext,
            ' dateiname and today's short date, each on its own line.
            docname = toolname
            Fußzeile = Fußtext & vbLf & dateiname & vbLf & Format(Date.Now, "d")
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try


    End Sub
    Private Sub Export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Export.Click
        Try
            Dim k, s, c As Integer
            Dim datum
            s = 1
            datum = Today & vbCr & dateiname & vbCr & Fußtext
            Dim Querformat As Boolean = False
            fgE.Select(0, 0, 0, 0)
            Me.Cursor = Cursors.WaitCursor
            '
            k = 40
            c = fgE.Cols.Count
            ' s counts only visible rows, starting at 1, so the 39th visible row makes s equal 40
            ' and gets "*"; a hidden row right after it keeps s at 40 and is marked too.
            For r = fgE.Rows.Fixed To fgE.Rows.Count - 1
                If fgE.Rows(r).Height > 0 Then s = s + 1
                fgE.Rows(r).UserData = IIf(s Mod k = 0, "*", Nothing)
            Next r
            For cx = fgE.Cols.Fixed To fgE.Cols.Count - 1
                ' cx always stays below c, so cx Mod c is 0 only for column 0, which can happen
                ' only when there are no fixed columns.
                fgE.Cols(cx).UserData = IIf(cx Mod c = 0, "*", Nothing)
            Next cx

            ' Must run before FlexPdfCreator is built, because docname is passed to it.
            Druckformatierung()
            If combo1.SelectedIndex = 0 Then
                Querformat = False
            Else
                Querformat = True
            End If

            ' The third argument carries today's date, dateiname and Fußtext, separated by
            ' carriage returns.
            Dim cs As New FlexPdfCreator(fgE, docname, datum, Querformat)
            ' gleich speichern ( save dialog öffnet sich )
            If Querformat = True Then
                cs.Save(1)

            Else
                cs.Save(0)
            End If

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try


    End Sub
    Private Sub ToolStripExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExcel.Click
        Try
            Dim Querformat As Boolean
            Querformat = False

            If combo1.SelectedIndex = 0 Then
                Querformat = False
            Else
                Querformat = True
            End If


            Druckformatierung()
            ' Replaces the footer from Druckformatierung with Excel header and footer codes: &L
            ' for the left part, &D for the date, and &R with &P/&N for page number and page count
            ' on the right.
            Fußzeile = "&L" & dateiname & vbCr & Fußtext & vbCr & "&D&RSeite: &P/&N"
            Kopfzeile = docname
            ExcelExport1.Excel_Export(fgE, Excel_Speicherort, Querformat)
            fgE.Select(0, 0, 0, 0)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub
    Private Sub drucken()
        Try

            Dim frm As Form
            ' Page settings go on the grid's own PrintDocument, so the preview and the printout
            ' both use them.
            Dim pd As PrintDocument = fgE.PrintParameters.PrintDocument
            frm = fgE.PrintParameters.PrintPreviewDialog
            frm.Text = toolname
            frm.StartPosition = FormStartPosition.Manual
            frm.WindowState = FormWindowState.Maximized

            fgE.Select(0, 0, 0, 0)
            fgE.PrintParameters.HeaderFont = New Font("Tahoma", 12, FontStyle.Bold)
            With pd.DefaultPageSettings

                .Margins.Left = 50
                ' PrintDocument margins are in hundredths of an inch, so the bottom margin of 180
                ' leaves room for the several lines of Fußzeile.
                .Margins.Bottom = 180
                If combo1.SelectedIndex = 0 Then
                    .Landscape = False
                Else
                    .Landscape = True
                End If
            End With

            ' docname is only set by Druckformatierung, so p_Click calls it before drucken.
            Kopfzeile = docname
            fgE.PrintGrid(Kopfzeile, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub p_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles p.Click
        Try
            Druckformatierung()
            drucken()

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try


    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

End Class
