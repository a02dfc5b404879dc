' Shows one of many result tables in fg and sends whatever fg then holds to PDF, Excel or a print
' preview. The caller first passes twenty source grids and a file name to datenübernahme, which
' only stores the references. This must happen before the form loads, because the Load handler
' selects Combo1 entry 0, and each Combo1 change runs Auswert. Auswert copies the chosen source
' grid's column types and cell values into fg and applies a fixed layout for that entry. Entries
' 8–10 and 22–24 hand off to PauschalSteuern when the source's column 15 header is "Steuersatz %".
' The three export handlers each rebuild header and footer text from switch cells in row 1 of
' fgVW, Combo1's text and the stored file name, writing shared values such as docname, Kopfzeile,
' Fußzeile and Extra_Headline before exporting.
Imports System.Drawing.Printing
Imports C1.C1Excel
Imports C1.C1Pdf
Imports System.math
Imports System.Data.OleDb
Imports System.io
Imports System.Drawing

Public Class Ergebniss_Form
    ''' <summary>
    ''' Shared loop counters: every method here reuses i and j for its own loops, so no method may
    ''' call another in the middle of a loop that still depends on these values.
    ''' </summary>
    Dim i, j As Integer
    ''' <summary>
    ''' References to the source grids passed to datenübernahme. Auswert reads from them, and on an
    ''' empty probe or an exception it also sets the chosen one's Width to 0. Because only the
    ''' reference is stored, that change is made to the caller's own grid.
    ''' </summary>
    Dim fg1_b, fg2_b, fg3_b, fg4_b, fg5_b, fg6_b, fg7_b, fg8_b, fg9_b As C1.Win.C1FlexGrid.C1FlexGrid
    Dim fg10_b, fg11_b, fg12_b, fg13_b, fg14_b, fg15_b, fg16_b, fg17_b, fg18_b, fg19_b, fg20_b As C1.Win.C1FlexGrid.C1FlexGrid
    ''' <summary>
    ''' The file name passed to datenübernahme; each export handler appends it to Combo1's text to
    ''' form docname.
    ''' </summary>
    Dim dateinam As String
    ''' <summary>
    ''' Stores the twenty grid references and the file name; nothing is copied or checked here, so a
    ''' wrong argument is not noticed until Auswert reads that grid. It has to run before the form
    ''' loads, because the Load handler's selection change reads fg8_b at once.
    ''' </summary>
    Public Sub datenübernahme(ByVal fg1 As C1.Win.C1FlexGrid.C1FlexGrid, ByVal fg2 As C1.Win.C1FlexGrid.C1FlexGrid, ByVal fg3 As C1.Win.C1FlexGrid.C1FlexGrid, ByVal fg4 As C1.Win.C1FlexGrid.C1FlexGrid, ByVal fg5 As C1.Win.C1FlexGrid.C1FlexGrid, ByVal fg6 As C1.Win.C1FlexGrid.C1FlexGrid, ByVal fg7 As C1.Win.C1FlexGrid.C1FlexGrid, ByVal fg8 As C1.Win.C1FlexGrid.C1FlexGrid, ByVal fg9 As C1.Win.C1FlexGrid.C1FlexGrid, ByVal fg10 As C1.Win.C1FlexGrid.C1FlexGrid, ByVal fg11 As C1.Win.C1FlexGrid.C1FlexGrid, ByVal fg12 As C1.Win.C1FlexGrid.C1FlexGrid, ByVal fg13 As C1.Win.C1FlexGrid.C1FlexGrid, ByVal fg14 As C1.Win.C1FlexGrid.C1FlexGrid, ByVal fg15 As C1.Win.C1FlexGrid.C1FlexGrid, ByVal fg16 As C1.Win.C1FlexGrid.C1FlexGrid, ByVal fg17 As C1.Win.C1FlexGrid.C1FlexGrid, ByVal fg18 As C1.Win.C1FlexGrid.C1FlexGrid, ByVal fg19 As C1.Win.C1FlexGrid.C1FlexGrid, ByVal fg20 As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Dateiname As String)
        fg1_b = fg1
        fg2_b = fg2
        fg3_b = fg3
        fg4_b = fg4
        fg5_b = fg5
        fg6_b = fg6
        fg7_b = fg7
        fg8_b = fg8
        fg9_b = fg9
        fg10_b = fg10
        fg11_b = fg11
        fg12_b = fg12
        fg13_b = fg13
        fg14_b = fg14
        fg15_b = fg15
        fg16_b = fg16
        fg17_b = fg17
        fg18_b = fg18
        fg19_b = fg19
        fg20_b = fg20
        dateinam = Dateiname
    End Sub


    ''' <summary>
    ''' Selects the first Combo1 entry and sets the window icon when the form loads.
    ''' </summary>
    Private Sub Ergebnisse_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Changing SelectedIndex from its unset value raises SelectedIndexChanged, so this line
        ' already fills fg from fg8_b through Auswert. If the index were already 0, no event would
        ' fire and fg would keep its contents.
        Combo1.SelectedIndex = 0
        ' geba picks which of two icon files under appdatapath is loaded. The Icon constructor
        ' reads the file at once, so a missing file raises an exception out of this handler.
        If geba = True Then
            Dim oIcon As New Icon(appdatapath & "\prideno2.ico")
            Me.Icon = oIcon
        Else
            Dim oIcon1 As New Icon(appdatapath & "\ALLEVIO.ico")
            Me.Icon = oIcon1
        End If
    End Sub
    ''' <summary>
    ''' Every Combo1 change hides Label1 first, so Label1 stays visible only when Auswert shows it
    ''' again for the new entry.
    ''' </summary>
    Private Sub Combo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo1.SelectedIndexChanged
        Label1.Visible = False
        Auswert()
    End Sub
    ''' <summary>
    ''' Fills fg from the source grid that belongs to Combo1's entry: 0 uses fg8_b, 1 fg1_b, 2
    ''' fg2_b, 3 fg4_b, 4 fg5_b, 5 fg3_b, 6 fg6_b, 7–10 fg7_b, 11 fg17_b, 12 fg18_b, 13 fg9_b, 14
    ''' fg10_b, 15 fg11_b, 16 fg12_b, 17 fg13_b, 18 fg14_b, 19 fg15_b, 20 fg16_b, 21–24 fg19_b and
    ''' 25 fg20_b. Each branch sizes fg like its source, copies types and then values, and sets its
    ''' own widths and formats. Any index outside 0–25 leaves fg cleared.
    ''' </summary>
    Private Sub Auswert()
        ' Clearing first means cells that the copy loops never write, such as column 0, do not
        ' keep content from the entry shown before.
        fg.Clear()
        Dim rng As C1.Win.C1FlexGrid.CellRange
        ' Entry 0 is the only branch without a Try, so any exception here propagates to the Load
        ' or Combo1 handler. The fixed ranges below reach row 19 and column 6 of fg.
        If Combo1.SelectedIndex = 0 Then
            Dim sty As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("Fett")
            sty.Font = New Font("Tahoma", 10, FontStyle.Bold)
            Dim sty1 As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("yellow")
            sty1.BackColor = Color.Yellow
            sty1.Font = New Font("Tahoma", 8, FontStyle.Bold)
            fg.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            ' fg takes fg8_b's exact row and column counts, so the copy loops below can use the
            ' same indexes in both grids.
            fg.Rows.Count = fg8_b.Rows.Count
            fg.Cols.Count = fg8_b.Cols.Count
            ' Types are copied before the values, so each value assigned later is held under the
            ' source column's type.
            For i = 1 To fg8_b.Cols.Count - 1
                fg.Cols(i).DataType = fg8_b.Cols(i).DataType
            Next
            fg.Width = fg8_b.Width
            ' Unlike the type loop, this width loop includes column 0, so fg mirrors the source's
            ' column layout, including any columns hidden there.
            For i = 0 To fg8_b.Cols.Count - 1
                fg.Cols(i).Width = fg8_b.Cols(i).Width
            Next
            ' Row 0 is copied too, so the header texts come from the source. Column 0 is skipped
            ' and stays empty after fg.Clear().
            For i = 0 To fg8_b.Rows.Count - 1
                For j = 1 To fg8_b.Cols.Count - 1
                    fg(i, j) = fg8_b(i, j)
                Next
            Next
            ' "##,##0.00" groups thousands and keeps two decimals; for example, 1234.5 shows as
            ' 1,234.50 with the current culture's separators. It applies to every column from 1 on
            ' and replaces any format the columns had.
            For i = 1 To fg.Cols.Count - 1
                fg.Cols(i).Format = "##,##0.00"
            Next

            ' Cell (16,2) first gets the style "Su1". The "yellow" style set on row 16, columns
            ' 1–2, further down covers the same cell, so that later assignment is the one that
            ' remains.
            Dim crgnType As Object = fg.GetCellRange(16, 2, 16, 2)
            crgnType.Style = fg.Styles("Su1")

            ' Every data row gets height 25; row 0 is left out here because it is hidden just
            ' below.
            For i = 1 To fg.Rows.Count - 1
                fg.Rows(i).Height = 25
            Next

            fg.Select(0, 0, 0, 0)
            ' Height 0 hides the copied header row, so entry 0 shows only rows 1 and up.
            fg.Rows(0).Height = 0

            ' Bold emphasis on row 1, columns 1–6, and on row 19, columns 1–4. These are fixed
            ' positions that do not depend on the data.
            rng = fg.GetCellRange(1, 1, 1, 6)
            rng.Style = fg.Styles("Fett")

            rng = fg.GetCellRange(19, 1, 19, 4)
            rng.Style = fg.Styles("Fett")

            rng = fg.GetCellRange(16, 1, 16, 2)
            rng.Style = fg.Styles("yellow")

        ElseIf Combo1.SelectedIndex = 1 Then
            ' Entries 1–25 follow one pattern. A probe cell decides whether the source holds data;
            ' a failed probe and any exception inside the Try both end in the same state: fg and
            ' the source grid get Width 0 and Label1 is shown. Here an exception can come from
            ' fixed indexes, for example a source with fewer than 9 columns when column 8 is
            ' addressed.
            Try
                ' Cell (1,2), the second column of the first data row, is the probe. When it
                ' compares equal to Nothing, the source counts as empty and nothing is copied.
                If fg1_b(1, 2) = Nothing Then
                    fg1_b.Width = 0
                    fg.Width = 0
                    Label1.Visible = True
                    Exit Sub
                End If
                fg.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                ' fg takes the source's row and column counts so the same indexes work in both
                ' grids during the copy.
                fg.Rows.Count = fg1_b.Rows.Count
                fg.Cols.Count = fg1_b.Cols.Count
                For i = 1 To fg1_b.Cols.Count - 1
                    fg.Cols(i).DataType = fg1_b.Cols(i).DataType
                Next
                fg.Width = fg1_b.Width
                For i = 0 To fg1_b.Cols.Count - 1
                    fg.Cols(i).Width = fg1_b.Cols(i).Width
                Next
                ' Rows 0 to Count − 1 and columns 1 to Count − 1 are copied cell by cell. For
                ' example, a source with 10 rows and 9 columns means 10 × 8 = 80 assignments;
                ' column 0 is never read.
                For i = 0 To fg1_b.Rows.Count - 1
                    For j = 1 To fg1_b.Cols.Count - 1
                        fg(i, j) = fg1_b(i, j)
                    Next
                Next
                ' Column 8 is hidden, and the overall width is 80 less than the source's; for
                ' example, a source 700 wide gives 620.
                fg.Cols(8).Width = 0
                fg.Width = fg1_b.Width - 80

                ' From column 5 on, values show with grouping and two decimals; this branch sets
                ' no format for columns 1–4.
                For i = 5 To fg.Cols.Count - 1
                    fg.Cols(i).Format = "##,##0.00"
                Next
                ' Puts the selection on cell (0,0), outside the copied columns 1 and up.
                fg.Select(0, 0, 0, 0)
            Catch
                ' Reached on any exception in the Try. It sets the same empty state as a failed
                ' probe, including Width 0 on fg1_b itself.
                fg1_b.Width = 0
                fg.Width = 0
                Label1.Visible = True
                Exit Sub
            End Try
        ElseIf Combo1.SelectedIndex = 2 Then
            ' Entry 2 copies from fg2_b like entry 1 but ignores the source widths: all columns
            ' are hidden, then a fixed set is shown at 80 each.
            Try
                If fg2_b(1, 2) = Nothing Then
                    fg2_b.Width = 0
                    fg.Width = 0
                    Label1.Visible = True
                    Exit Sub
                End If
                fg.Rows.Count = fg2_b.Rows.Count
                fg.Cols.Count = fg2_b.Cols.Count
                For i = 1 To fg2_b.Cols.Count - 1
                    fg.Cols(i).DataType = fg2_b.Cols(i).DataType
                Next
                fg.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                ' This width is replaced by the fixed 585 further down.
                fg.Width = fg2_b.Width
                For i = 0 To fg2_b.Rows.Count - 1
                    For j = 1 To fg2_b.Cols.Count - 1
                        fg(i, j) = fg2_b(i, j)
                    Next
                Next
                ' Hiding every column first means only the columns named below appear, whatever
                ' count the source has. The source needs at least 20 columns, since column 19 is
                ' addressed.
                For i = 0 To fg.Cols.Count - 1
                    fg.Cols(i).Width = 0
                Next
                fg.Cols(2).Width = 80
                fg.Cols(5).Width = 80
                fg.Cols(6).Width = 80
                fg.Cols(7).Width = 80
                fg.Cols(8).Width = 0
                fg.Cols(10).Width = 0
                fg.Cols(11).Width = 80
                fg.Cols(15).Width = 80
                fg.Cols(19).Width = 80
                ' Seven visible columns at 80 make 560, so a grid width of 585 leaves 25 beyond
                ' the columns.
                fg.Width = 585
                For i = 5 To fg.Cols.Count - 1
                    fg.Cols(i).Format = "##,##0.00"
                Next
                fg.Select(0, 0, 0, 0)
            Catch
                fg2_b.Width = 0
                fg.Width = 0
                Label1.Visible = True
                Exit Sub
            End Try
        ElseIf Combo1.SelectedIndex = 3 Then
            ' Entry 3 reads fg4_b and probes row 3 instead of row 1, so rows 1–2 may be empty
            ' without the source counting as empty.
            Try
                If fg4_b(3, 2) = Nothing Then
                    fg4_b.Width = 0
                    fg.Width = 0
                    Label1.Visible = True
                    Exit Sub
                End If
                fg.Rows.Count = fg4_b.Rows.Count
                fg.Cols.Count = fg4_b.Cols.Count
                For i = 1 To fg4_b.Cols.Count - 1
                    fg.Cols(i).DataType = fg4_b.Cols(i).DataType
                Next
                ' Column 1 is set to Date after the type copy and before the values arrive, so its
                ' copied values are held as dates whatever type the source column had.
                fg.Cols(1).DataType = GetType(Date)
                fg.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                For i = 0 To fg4_b.Rows.Count - 1
                    For j = 1 To fg4_b.Cols.Count - 1
                        fg(i, j) = fg4_b(i, j)
                    Next
                Next
                ' Column 0 is hidden and every other column gets 130; the source widths are not
                ' used.
                fg.Cols(0).Width = 0
                For i = 1 To fg.Cols.Count - 1
                    fg.Cols(i).Width = 130
                Next
                ' With more than six columns, columns 5–8 are hidden. For example, with 11
                ' columns, 1–4 and 9–10 stay at 130: 6 × 130 = 780, and 805 leaves 25. With six
                ' columns, columns 1–5 make 650, and 675 leaves 25.
                If fg.Cols.Count > 6 Then
                    fg.Cols(5).Width = 0
                    fg.Cols(6).Width = 0
                    fg.Cols(7).Width = 0
                    fg.Cols(8).Width = 0
                    fg.Width = 805
                Else
                    fg.Width = 675
                End If
                ' Columns 2 and up get two decimals; column 1, typed as Date above, gets no number
                ' format here.
                For i = 2 To fg.Cols.Count - 1
                    fg.Cols(i).Format = "##,##0.00"
                Next
                fg.Select(0, 0, 0, 0)
            Catch
                fg4_b.Width = 0
                fg.Width = 0
                Label1.Visible = True
                Exit Sub
            End Try
        ElseIf Combo1.SelectedIndex = 4 Then
            ' Entry 4 copies from fg5_b and takes each column's Format along with its type.
            Try
                If fg5_b(1, 2) = Nothing Then
                    fg5_b.Width = 0
                    fg.Width = 0
                    Label1.Visible = True
                    Exit Sub
                End If
                fg.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                fg.Rows.Count = fg5_b.Rows.Count
                fg.Cols.Count = fg5_b.Cols.Count
                For i = 1 To fg5_b.Cols.Count - 1
                    fg.Cols(i).DataType = fg5_b.Cols(i).DataType
                    fg.Cols(i).Format = fg5_b.Cols(i).Format
                Next
                fg.Width = fg5_b.Width
                For i = 0 To fg5_b.Cols.Count - 1
                    fg.Cols(i).Width = fg5_b.Cols(i).Width
                Next
                For i = 0 To fg5_b.Rows.Count - 1
                    For j = 1 To fg5_b.Cols.Count - 1
                        fg(i, j) = fg5_b(i, j)
                    Next
                Next

                ' This loop overwrites the copied formats from column 5 on, so source formats
                ' survive only on columns 1–4.
                For i = 5 To fg.Cols.Count - 1
                    fg.Cols(i).Format = "##,##0.00"
                Next
                fg.Select(0, 0, 0, 0)
            Catch
                fg5_b.Width = 0
                fg.Width = 0
                Label1.Visible = True
                Exit Sub
            End Try
        ElseIf Combo1.SelectedIndex = 5 Then
            ' Entries 5, 6, 12, 13, 15, 16 and 20 share this layout: the grid is 100 wider than
            ' the source, column 1 is Date, and columns 4 and 5 are narrowed to 50. Each column
            ' from 2 to 8 gets its own format, so the source needs at least 9 columns. This entry
            ' reads fg3_b.
            Try
                If fg3_b(1, 2) = Nothing Then
                    fg3_b.Width = 0
                    fg.Width = 0
                    Label1.Visible = True
                    Exit Sub
                End If
                fg.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                fg.Rows.Count = fg3_b.Rows.Count
                fg.Cols.Count = fg3_b.Cols.Count
                For i = 1 To fg3_b.Cols.Count - 1
                    fg.Cols(i).DataType = fg3_b.Cols(i).DataType
                Next
                ' The grid width is set from the source before the column widths, so it does not
                ' follow the later narrowing of columns 4 and 5; for example, a source 600 wide
                ' gives 700.
                fg.Width = fg3_b.Width + 100
                fg.Cols(1).DataType = GetType(Date)
                For i = 0 To fg3_b.Cols.Count - 1
                    fg.Cols(i).Width = fg3_b.Cols(i).Width
                Next
                ' Columns 4 and 5 are narrowed after the source widths are copied, so these two
                ' values replace the copied ones.
                fg.Cols(4).Width = 50
                fg.Cols(5).Width = 50
                For i = 0 To fg3_b.Rows.Count - 1
                    For j = 1 To fg3_b.Cols.Count - 1
                        fg(i, j) = fg3_b(i, j)
                    Next
                Next
                ' Columns 2–3 and 7–8 show two decimals and columns 4–5 whole numbers, so 12.6
                ' shows as 13. Column 6 shows five decimals, so 0.0123456 shows as 0.01235.
                fg.Cols(2).Format = "##,##0.00"
                fg.Cols(3).Format = "##,##0.00"
                fg.Cols(4).Format = "##,##0"
                fg.Cols(5).Format = "##,##0"
                fg.Cols(6).Format = "##,##0.00000"
                fg.Cols(7).Format = "##,##0.00"
                fg.Cols(8).Format = "##,##0.00"
                fg.Select(0, 0, 0, 0)
            Catch
                fg3_b.Width = 0
                fg.Width = 0
                Label1.Visible = True
                Exit Sub
            End Try
        ElseIf Combo1.SelectedIndex = 6 Then
            ' Entry 6 reads fg6_b and checks the row count first, so a source with only its header
            ' row counts as empty through the normal path rather than through an index exception.
            Try
                If fg6_b.Rows.Count > 1 Then
                    If fg6_b(1, 2) = Nothing Then
                        fg6_b.Width = 0
                        fg.Width = 0
                        Label1.Visible = True
                        Exit Sub
                    End If
                Else
                    fg6_b.Width = 0
                    fg.Width = 0
                    Label1.Visible = True
                    Exit Sub
                End If
                fg.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                fg.Rows.Count = fg6_b.Rows.Count
                fg.Cols.Count = fg6_b.Cols.Count
                For i = 1 To fg6_b.Cols.Count - 1
                    fg.Cols(i).DataType = fg6_b.Cols(i).DataType
                Next
                fg.Cols(1).DataType = GetType(Date)
                fg.Width = fg6_b.Width + 100
                For i = 0 To fg6_b.Cols.Count - 1
                    fg.Cols(i).Width = fg6_b.Cols(i).Width
                Next
                For i = 0 To fg6_b.Rows.Count - 1
                    For j = 1 To fg6_b.Cols.Count - 1
                        fg(i, j) = fg6_b(i, j)
                    Next
                Next
                fg.Cols(4).Width = 50
                fg.Cols(5).Width = 50
                fg.Cols(2).Format = "##,##0.00"
                fg.Cols(3).Format = "##,##0.00"
                fg.Cols(4).Format = "##,##0"
                fg.Cols(5).Format = "##,##0"
                fg.Cols(6).Format = "##,##0.00000"
                fg.Cols(7).Format = "##,##0.00"
                fg.Cols(8).Format = "##,##0.00"
                fg.Select(0, 0, 0, 0)
            Catch
                fg6_b.Width = 0
                fg.Width = 0
                Label1.Visible = True
                Exit Sub
            End Try
        ElseIf Combo1.SelectedIndex = 7 Then
            ' Entry 7 reads fg7_b, sets fixed widths for columns 0–9 and hides every column from
            ' 10 on, so the source needs at least 10 columns.
            Try
                If fg7_b(1, 2) = Nothing Then
                    fg7_b.Width = 0
                    fg.Width = 0
                    Label1.Visible = True
                    Exit Sub
                End If
                fg.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                fg.Rows.Count = fg7_b.Rows.Count
                fg.Cols.Count = fg7_b.Cols.Count
                For i = 1 To fg7_b.Cols.Count - 1
                    fg.Cols(i).DataType = fg7_b.Cols(i).DataType
                Next
                fg.Cols(0).Width = 0
                fg.Cols(1).Width = 50
                fg.Cols(2).Width = 100
                fg.Cols(3).Width = 100
                fg.Cols(4).Width = 0
                fg.Cols(5).Width = 100
                fg.Cols(6).Width = 100
                fg.Cols(7).Width = 100
                fg.Cols(8).Width = 0
                fg.Cols(9).Width = 120
                ' The visible widths sum to 50 + 5 × 100 + 120 = 670, so 695 leaves 25.
                fg.Width = 695
                For i = 10 To fg.Cols.Count - 1
                    fg.Cols(i).Width = 0
                Next
                For i = 0 To fg7_b.Rows.Count - 1
                    For j = 1 To fg7_b.Cols.Count - 1
                        fg(i, j) = fg7_b(i, j)
                    Next
                Next
                For i = 2 To fg.Cols.Count - 1
                    fg.Cols(i).Format = "##,##0.00"
                Next
                fg.Select(0, 0, 0, 0)
            Catch
                fg7_b.Width = 0
                fg.Width = 0
                Label1.Visible = True
                Exit Sub
            End Try
        ElseIf Combo1.SelectedIndex = 8 Then
            ' Entries 8, 9 and 10 read fg7_b like entry 7 but show different column groups;
            ' entries 22, 23 and 24 repeat them on fg19_b.
            Try
                If fg7_b(1, 2) = Nothing Then
                    fg7_b.Width = 0
                    fg.Width = 0
                    Label1.Visible = True
                    Exit Sub
                End If
                ' A source whose column 15 header is "Steuersatz %" gets PauschalSteuern's layout
                ' instead. The Exit Sub right after keeps the code below from overwriting that
                ' layout.
                If fg7_b(0, 15) = "Steuersatz %" Then
                    PauschalSteuern(fg7_b)
                    Exit Sub
                End If

                fg.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                fg.Rows.Count = fg7_b.Rows.Count
                fg.Cols.Count = fg7_b.Cols.Count

                For i = 1 To fg7_b.Cols.Count - 1
                    fg.Cols(i).DataType = fg7_b.Cols(i).DataType
                Next
                ' All columns are hidden, then column 1 and five columns at 120 are shown. The
                ' source needs at least 24 columns, since column 23 is addressed.
                For i = 0 To fg.Cols.Count - 1
                    fg.Cols(i).Width = 0
                Next
                fg.Cols(1).Width = 50
                fg.Cols(9).Width = 120
                fg.Cols(18).Width = 120
                fg.Cols(19).Width = 120
                fg.Cols(20).Width = 120
                fg.Cols(23).Width = 120
                ' 50 + 5 × 120 = 650, so 675 leaves 25.
                fg.Width = 675
                For i = 0 To fg7_b.Rows.Count - 1
                    For j = 1 To fg7_b.Cols.Count - 1
                        fg(i, j) = fg7_b(i, j)
                    Next
                Next
                For i = 2 To fg.Cols.Count - 1
                    fg.Cols(i).Format = "##,##0.00"
                Next
                fg.Select(0, 0, 0, 0)
            Catch
                fg7_b.Width = 0
                fg.Width = 0
                Label1.Visible = True
                Exit Sub
            End Try
        ElseIf Combo1.SelectedIndex = 9 Then
            ' Entry 9 needs both (1,2) and (1,14) to hold values. Or evaluates both cells even
            ' when the first is already empty, so a source with fewer than 15 columns always ends
            ' in the Catch.
            Try
                If fg7_b(1, 2) = Nothing Or fg7_b(1, 14) = Nothing Then
                    fg7_b.Width = 0
                    fg.Width = 0
                    Label1.Visible = True
                    Exit Sub
                End If
                If fg7_b(0, 15) = "Steuersatz %" Then
                    PauschalSteuern(fg7_b)
                    Exit Sub
                End If

                fg.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                fg.Rows.Count = fg7_b.Rows.Count
                fg.Cols.Count = fg7_b.Cols.Count

                For i = 1 To fg7_b.Cols.Count - 1
                    fg.Cols(i).DataType = fg7_b.Cols(i).DataType
                Next
                ' Columns 0–8 and 18 and up are hidden and 9–17 shown at 100, then column 1 is set
                ' to 40. Because that line comes after the hiding loop, column 1 stays visible.
                ' The fixed loops need at least 18 columns.
                For i = 0 To 8
                    fg.Cols(i).Width = 0
                Next
                For i = 9 To 17
                    fg.Cols(i).Width = 100
                Next
                For i = 18 To fg.Cols.Count - 1
                    fg.Cols(i).Width = 0
                Next
                fg.Cols(1).Width = 40
                ' Nine columns at 100 plus 40 make 940, so 965 leaves 25.
                fg.Width = 965
                For i = 0 To fg7_b.Rows.Count - 1
                    For j = 1 To fg7_b.Cols.Count - 1
                        fg(i, j) = fg7_b(i, j)
                    Next
                Next
                For i = 2 To fg.Cols.Count - 1
                    fg.Cols(i).Format = "##,##0.00"
                Next
                fg.Select(0, 0, 0, 0)
            Catch
                fg7_b.Width = 0
                fg.Width = 0
                Label1.Visible = True
                Exit Sub
            End Try
        ElseIf Combo1.SelectedIndex = 10 Then
            ' Entry 10 shows column 1 and columns 20–28, so the source needs at least 29 columns.
            Try
                If fg7_b(1, 2) = Nothing Then
                    fg7_b.Width = 0
                    fg.Width = 0
                    Label1.Visible = True
                    Exit Sub
                End If
                If fg7_b(0, 15) = "Steuersatz %" Then
                    PauschalSteuern(fg7_b)
                    Exit Sub
                End If

                fg.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                fg.Rows.Count = fg7_b.Rows.Count
                fg.Cols.Count = fg7_b.Cols.Count

                For i = 1 To fg7_b.Cols.Count - 1
                    fg.Cols(i).DataType = fg7_b.Cols(i).DataType
                Next
                For i = 0 To fg.Cols.Count - 1
                    fg.Cols(i).Width = 0
                Next
                fg.Cols(1).Width = 40
                fg.Cols(20).Width = 90
                fg.Cols(21).Width = 90
                fg.Cols(22).Width = 120
                fg.Cols(23).Width = 90
                fg.Cols(24).Width = 90
                fg.Cols(25).Width = 120
                fg.Cols(26).Width = 90
                fg.Cols(27).Width = 120
                fg.Cols(28).Width = 90
                ' Six columns at 90, three at 120 and column 1 at 40 make 940, so 960 leaves 20.
                fg.Width = 960
                For i = 0 To fg7_b.Rows.Count - 1
                    For j = 1 To fg7_b.Cols.Count - 1
                        fg(i, j) = fg7_b(i, j)
                    Next
                Next
                For i = 2 To fg.Cols.Count - 1
                    fg.Cols(i).Format = "##,##0.00"
                Next
                fg.Select(0, 0, 0, 0)
            Catch
                fg7_b.Width = 0
                fg.Width = 0
                Label1.Visible = True
                Exit Sub
            End Try
        ElseIf Combo1.SelectedIndex = 11 Then
            ' Entry 11 reads fg17_b and copies formats like entry 4, but here the override starts
            ' at column 2, so only column 1 keeps the source format.
            Try
                If fg17_b(1, 2) = Nothing Then
                    fg17_b.Width = 0
                    fg.Width = 0
                    Label1.Visible = True
                    Exit Sub
                End If
                fg.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                fg.Rows.Count = fg17_b.Rows.Count
                fg.Cols.Count = fg17_b.Cols.Count
                For i = 1 To fg17_b.Cols.Count - 1
                    fg.Cols(i).DataType = fg17_b.Cols(i).DataType
                    fg.Cols(i).Format = fg17_b.Cols(i).Format
                Next
                fg.Width = fg17_b.Width
                For i = 0 To fg17_b.Cols.Count - 1
                    fg.Cols(i).Width = fg17_b.Cols(i).Width
                Next
                For i = 0 To fg17_b.Rows.Count - 1
                    For j = 1 To fg17_b.Cols.Count - 1
                        fg(i, j) = fg17_b(i, j)
                    Next
                Next

                For i = 2 To fg.Cols.Count - 1
                    fg.Cols(i).Format = "##,##0.00"
                Next
                fg.Select(0, 0, 0, 0)
            Catch
                fg17_b.Width = 0
                fg.Width = 0
                Label1.Visible = True
                Exit Sub
            End Try
        ElseIf Combo1.SelectedIndex = 12 Then
            ' Entry 12 uses the entry 5 layout on fg18_b, with the row-count guard of entry 6.
            Try
                If fg18_b.Rows.Count > 1 Then
                    If fg18_b(1, 2) = Nothing Then
                        fg18_b.Width = 0
                        fg.Width = 0
                        Label1.Visible = True
                        Exit Sub
                    End If
                Else
                    fg18_b.Width = 0
                    fg.Width = 0
                    Label1.Visible = True
                    Exit Sub
                End If
                fg.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                fg.Rows.Count = fg18_b.Rows.Count
                fg.Cols.Count = fg18_b.Cols.Count
                For i = 1 To fg18_b.Cols.Count - 1
                    fg.Cols(i).DataType = fg18_b.Cols(i).DataType
                Next
                fg.Cols(1).DataType = GetType(Date)
                fg.Width = fg18_b.Width + 100
                For i = 0 To fg18_b.Cols.Count - 1
                    fg.Cols(i).Width = fg18_b.Cols(i).Width
                Next
                For i = 0 To fg18_b.Rows.Count - 1
                    For j = 1 To fg18_b.Cols.Count - 1
                        fg(i, j) = fg18_b(i, j)
                    Next
                Next
                fg.Cols(4).Width = 50
                fg.Cols(5).Width = 50
                fg.Cols(2).Format = "##,##0.00"
                fg.Cols(3).Format = "##,##0.00"
                fg.Cols(4).Format = "##,##0"
                fg.Cols(5).Format = "##,##0"
                fg.Cols(6).Format = "##,##0.00000"
                fg.Cols(7).Format = "##,##0.00"
                fg.Cols(8).Format = "##,##0.00"
                fg.Select(0, 0, 0, 0)
            Catch
                fg18_b.Width = 0
                fg.Width = 0
                Label1.Visible = True
                Exit Sub
            End Try
        ElseIf Combo1.SelectedIndex = 13 Then
            ' Entry 13 uses the entry 5 layout on fg9_b.
            Try
                If fg9_b(1, 2) = Nothing Then
                    fg9_b.Width = 0
                    fg.Width = 0
                    Label1.Visible = True
                    Exit Sub
                End If
                fg.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                fg.Rows.Count = fg9_b.Rows.Count
                fg.Cols.Count = fg9_b.Cols.Count
                For i = 1 To fg9_b.Cols.Count - 1
                    fg.Cols(i).DataType = fg9_b.Cols(i).DataType
                Next
                fg.Cols(1).DataType = GetType(Date)
                fg.Width = fg9_b.Width + 100
                For i = 0 To fg9_b.Cols.Count - 1
                    fg.Cols(i).Width = fg9_b.Cols(i).Width
                Next
                For i = 0 To fg9_b.Rows.Count - 1
                    For j = 1 To fg9_b.Cols.Count - 1
                        fg(i, j) = fg9_b(i, j)
                    Next
                Next
                fg.Cols(4).Width = 50
                fg.Cols(5).Width = 50
                fg.Cols(2).Format = "##,##0.00"
                fg.Cols(3).Format = "##,##0.00"
                fg.Cols(4).Format = "##,##0"
                fg.Cols(5).Format = "##,##0"
                fg.Cols(6).Format = "##,##0.00000"
                fg.Cols(7).Format = "##,##0.00"
                fg.Cols(8).Format = "##,##0.00"
                fg.Select(0, 0, 0, 0)
            Catch
                fg9_b.Width = 0
                fg.Width = 0
                Label1.Visible = True
                Exit Sub
            End Try
        ElseIf Combo1.SelectedIndex = 14 Then
            ' Entry 14 reads fg10_b and probes cell (1,1) rather than (1,2).
            Try
                If fg10_b(1, 1) = Nothing Then
                    fg10_b.Width = 0
                    fg.Width = 0
                    Label1.Visible = True
                    Exit Sub
                End If
                ' Sets the source grid itself to 7 columns before copying. Any columns from 7 on
                ' in fg10_b are removed, or empty ones are added, so fg then has exactly columns
                ' 0–6.
                fg10_b.Cols.Count = 7
                fg.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                fg.Rows.Count = fg10_b.Rows.Count
                fg.Cols.Count = fg10_b.Cols.Count
                For i = 1 To fg10_b.Cols.Count - 1
                    fg.Cols(i).DataType = fg10_b.Cols(i).DataType
                Next
                fg.Cols(0).Width = 0
                fg.Cols(1).Width = 70
                For i = 2 To fg.Cols.Count - 1
                    fg.Cols(i).Width = 120
                Next
                ' Column 1 at 70 and columns 2–6 at 120 make 670, so 695 leaves 25.
                fg.Width = 695
                For i = 0 To fg10_b.Rows.Count - 1
                    For j = 1 To fg10_b.Cols.Count - 1
                        fg(i, j) = fg10_b(i, j)
                    Next
                Next
                For i = 2 To fg.Cols.Count - 1
                    fg.Cols(i).Format = "##,##0.00"
                Next
                fg.Select(0, 0, 0, 0)
            Catch
                fg10_b.Width = 0
                fg.Width = 0
                Label1.Visible = True
                Exit Sub
            End Try
        ElseIf Combo1.SelectedIndex = 15 Then
            ' Entry 15 uses the entry 5 layout on fg11_b.
            Try
                If fg11_b(1, 2) = Nothing Then
                    fg11_b.Width = 0
                    fg.Width = 0
                    Label1.Visible = True
                    Exit Sub
                End If
                fg.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                fg.Rows.Count = fg11_b.Rows.Count
                fg.Cols.Count = fg11_b.Cols.Count
                For i = 1 To fg11_b.Cols.Count - 1
                    fg.Cols(i).DataType = fg11_b.Cols(i).DataType
                Next
                fg.Cols(1).DataType = GetType(Date)
                fg.Width = fg11_b.Width + 100
                For i = 0 To fg11_b.Cols.Count - 1
                    fg.Cols(i).Width = fg11_b.Cols(i).Width
                Next
                For i = 0 To fg11_b.Rows.Count - 1
                    For j = 1 To fg11_b.Cols.Count - 1
                        fg(i, j) = fg11_b(i, j)
                    Next
                Next
                fg.Cols(4).Width = 50
                fg.Cols(5).Width = 50
                fg.Cols(2).Format = "##,##0.00"
                fg.Cols(3).Format = "##,##0.00"
                fg.Cols(4).Format = "##,##0"
                fg.Cols(5).Format = "##,##0"
                fg.Cols(6).Format = "##,##0.00000"
                fg.Cols(7).Format = "##,##0.00"
                fg.Cols(8).Format = "##,##0.00"
                fg.Select(0, 0, 0, 0)
            Catch
                fg11_b.Width = 0
                fg.Width = 0
                Label1.Visible = True
                Exit Sub
            End Try
        ElseIf Combo1.SelectedIndex = 16 Then
            ' Entry 16 uses the entry 5 layout on fg12_b, with the row-count guard of entry 6.
            Try
                If fg12_b.Rows.Count > 1 Then
                    If fg12_b(1, 2) = Nothing Then
                        fg12_b.Width = 0
                        fg.Width = 0
                        Label1.Visible = True
                        Exit Sub
                    End If
                Else
                    fg12_b.Width = 0
                    fg.Width = 0
                    Label1.Visible = True
                    Exit Sub
                End If
                fg.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                fg.Rows.Count = fg12_b.Rows.Count
                fg.Cols.Count = fg12_b.Cols.Count
                For i = 1 To fg12_b.Cols.Count - 1
                    fg.Cols(i).DataType = fg12_b.Cols(i).DataType
                Next
                fg.Cols(1).DataType = GetType(Date)
                fg.Width = fg12_b.Width + 100
                For i = 0 To fg12_b.Cols.Count - 1
                    fg.Cols(i).Width = fg12_b.Cols(i).Width
                Next
                For i = 0 To fg12_b.Rows.Count - 1
                    For j = 1 To fg12_b.Cols.Count - 1
                        fg(i, j) = fg12_b(i, j)
                    Next
                Next
                fg.Cols(4).Width = 50
                fg.Cols(5).Width = 50
                fg.Cols(2).Format = "##,##0.00"
                fg.Cols(3).Format = "##,##0.00"
                fg.Cols(4).Format = "##,##0"
                fg.Cols(5).Format = "##,##0"
                fg.Cols(6).Format = "##,##0.00000"
                fg.Cols(7).Format = "##,##0.00"
                fg.Cols(8).Format = "##,##0.00"
                fg.Select(0, 0, 0, 0)
            Catch
                fg12_b.Width = 0
                fg.Width = 0
                Label1.Visible = True
                Exit Sub
            End Try
        ElseIf Combo1.SelectedIndex = 17 Then
            ' Entry 17 repeats entry 1's steps on fg13_b, including hiding column 8 and setting a
            ' width 80 less than the source's.
            Try
                If fg13_b(1, 2) = Nothing Then
                    fg13_b.Width = 0
                    fg.Width = 0
                    Label1.Visible = True
                    Exit Sub
                End If
                fg.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                fg.Rows.Count = fg13_b.Rows.Count
                fg.Cols.Count = fg13_b.Cols.Count
                For i = 1 To fg13_b.Cols.Count - 1
                    fg.Cols(i).DataType = fg13_b.Cols(i).DataType
                Next
                fg.Width = fg13_b.Width
                For i = 0 To fg13_b.Cols.Count - 1
                    fg.Cols(i).Width = fg13_b.Cols(i).Width
                Next
                For i = 0 To fg13_b.Rows.Count - 1
                    For j = 1 To fg13_b.Cols.Count - 1
                        fg(i, j) = fg13_b(i, j)
                    Next
                Next
                fg.Cols(8).Width = 0
                fg.Width = fg13_b.Width - 80
                For i = 5 To fg.Cols.Count - 1
                    fg.Cols(i).Format = "##,##0.00"
                Next
                fg.Select(0, 0, 0, 0)
            Catch
                fg13_b.Width = 0
                fg.Width = 0
                Label1.Visible = True
                Exit Sub
            End Try
        ElseIf Combo1.SelectedIndex = 18 Then
            ' Entry 18 repeats entry 2's layout on fg14_b, with seven columns at 80 and a grid
            ' width of 585.
            Try
                If fg14_b(1, 2) = Nothing Then
                    fg14_b.Width = 0
                    fg.Width = 0
                    Label1.Visible = True
                    Exit Sub
                End If
                fg.Rows.Count = fg14_b.Rows.Count
                fg.Cols.Count = fg14_b.Cols.Count
                For i = 1 To fg14_b.Cols.Count - 1
                    fg.Cols(i).DataType = fg14_b.Cols(i).DataType
                Next
                fg.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                fg.Width = fg14_b.Width
                For i = 0 To fg14_b.Rows.Count - 1
                    For j = 1 To fg14_b.Cols.Count - 1
                        fg(i, j) = fg14_b(i, j)
                    Next
                Next
                For i = 0 To fg.Cols.Count - 1
                    fg.Cols(i).Width = 0
                Next
                fg.Cols(2).Width = 80
                fg.Cols(5).Width = 80
                fg.Cols(6).Width = 80
                fg.Cols(7).Width = 80
                fg.Cols(8).Width = 0
                fg.Cols(10).Width = 0
                fg.Cols(11).Width = 80
                fg.Cols(15).Width = 80
                fg.Cols(19).Width = 80
                fg.Width = 585
                For i = 5 To fg.Cols.Count - 1
                    fg.Cols(i).Format = "##,##0.00"
                Next
                fg.Select(0, 0, 0, 0)
            Catch
                fg14_b.Width = 0
                fg.Width = 0
                Label1.Visible = True
                Exit Sub
            End Try
        ElseIf Combo1.SelectedIndex = 19 Then
            ' Entry 19 repeats entry 4's steps on fg15_b: source formats survive only on columns
            ' 1–4.
            Try
                If fg15_b(1, 2) = Nothing Then
                    fg15_b.Width = 0
                    fg.Width = 0
                    Label1.Visible = True
                    Exit Sub
                End If
                fg.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                fg.Rows.Count = fg15_b.Rows.Count
                fg.Cols.Count = fg15_b.Cols.Count
                For i = 1 To fg15_b.Cols.Count - 1
                    fg.Cols(i).DataType = fg15_b.Cols(i).DataType
                    fg.Cols(i).Format = fg15_b.Cols(i).Format
                Next
                fg.Width = fg15_b.Width
                For i = 0 To fg15_b.Cols.Count - 1
                    fg.Cols(i).Width = fg15_b.Cols(i).Width
                Next
                For i = 0 To fg15_b.Rows.Count - 1
                    For j = 1 To fg15_b.Cols.Count - 1
                        fg(i, j) = fg15_b(i, j)
                    Next
                Next
                For i = 5 To fg.Cols.Count - 1
                    fg.Cols(i).Format = "##,##0.00"
                Next
                fg.Select(0, 0, 0, 0)
            Catch
                fg15_b.Width = 0
                fg.Width = 0
                Label1.Visible = True
                Exit Sub
            End Try
        ElseIf Combo1.SelectedIndex = 20 Then
            ' Entry 20 uses the entry 5 layout on fg16_b.
            Try
                If fg16_b(1, 2) = Nothing Then
                    fg16_b.Width = 0
                    fg.Width = 0
                    Label1.Visible = True
                    Exit Sub
                End If
                fg.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                fg.Rows.Count = fg16_b.Rows.Count
                fg.Cols.Count = fg16_b.Cols.Count
                For i = 1 To fg16_b.Cols.Count - 1
                    fg.Cols(i).DataType = fg16_b.Cols(i).DataType
                Next
                fg.Width = fg16_b.Width + 100
                fg.Cols(1).DataType = GetType(Date)
                For i = 0 To fg16_b.Cols.Count - 1
                    fg.Cols(i).Width = fg16_b.Cols(i).Width
                Next
                fg.Cols(4).Width = 50
                fg.Cols(5).Width = 50
                For i = 0 To fg16_b.Rows.Count - 1
                    For j = 1 To fg16_b.Cols.Count - 1
                        fg(i, j) = fg16_b(i, j)
                    Next
                Next
                fg.Cols(2).Format = "##,##0.00"
                fg.Cols(3).Format = "##,##0.00"
                fg.Cols(4).Format = "##,##0"
                fg.Cols(5).Format = "##,##0"
                fg.Cols(6).Format = "##,##0.00000"
                fg.Cols(7).Format = "##,##0.00"
                fg.Cols(8).Format = "##,##0.00"
                fg.Select(0, 0, 0, 0)
            Catch
                fg16_b.Width = 0
                fg.Width = 0
                Label1.Visible = True
                Exit Sub
            End Try
        ElseIf Combo1.SelectedIndex = 21 Then
            ' Entry 21 uses entry 7's layout on fg19_b, except that column 4 is shown at 100
            ' instead of hidden.
            Try
                If fg19_b(1, 2) = Nothing Then
                    fg19_b.Width = 0
                    fg.Width = 0
                    Label1.Visible = True
                    Exit Sub
                End If
                fg.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                fg.Rows.Count = fg19_b.Rows.Count
                fg.Cols.Count = fg19_b.Cols.Count
                For i = 1 To fg19_b.Cols.Count - 1
                    fg.Cols(i).DataType = fg19_b.Cols(i).DataType
                Next
                fg.Cols(0).Width = 0
                fg.Cols(1).Width = 50
                fg.Cols(2).Width = 100
                fg.Cols(3).Width = 100
                fg.Cols(4).Width = 100
                fg.Cols(5).Width = 100
                fg.Cols(6).Width = 100
                fg.Cols(7).Width = 100
                fg.Cols(8).Width = 0
                fg.Cols(9).Width = 120
                ' 50 + 6 × 100 + 120 = 770, so 795 leaves 25.
                fg.Width = 795
                For i = 10 To fg.Cols.Count - 1
                    fg.Cols(i).Width = 0
                Next
                For i = 0 To fg19_b.Rows.Count - 1
                    For j = 1 To fg19_b.Cols.Count - 1
                        fg(i, j) = fg19_b(i, j)
                    Next
                Next
                For i = 2 To fg.Cols.Count - 1
                    fg.Cols(i).Format = "##,##0.00"
                Next
                fg.Select(0, 0, 0, 0)
            Catch
                fg19_b.Width = 0
                fg.Width = 0
                Label1.Visible = True
                Exit Sub
            End Try
        ElseIf Combo1.SelectedIndex = 22 Then
            ' Entry 22 repeats entry 8 on fg19_b, including the hand-off to PauschalSteuern.
            Try
                If fg19_b(1, 2) = Nothing Then
                    fg19_b.Width = 0
                    fg.Width = 0
                    Label1.Visible = True
                    Exit Sub
                End If
                If fg19_b(0, 15) = "Steuersatz %" Then
                    PauschalSteuern(fg19_b)
                    Exit Sub
                End If
                fg.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                fg.Rows.Count = fg19_b.Rows.Count
                fg.Cols.Count = fg19_b.Cols.Count
                For i = 1 To fg19_b.Cols.Count - 1
                    fg.Cols(i).DataType = fg19_b.Cols(i).DataType
                Next
                For i = 0 To fg.Cols.Count - 1
                    fg.Cols(i).Width = 0
                Next
                fg.Cols(1).Width = 50
                fg.Cols(9).Width = 120
                fg.Cols(18).Width = 120
                fg.Cols(19).Width = 120
                fg.Cols(20).Width = 120
                fg.Cols(23).Width = 120
                fg.Width = 675
                For i = 0 To fg19_b.Rows.Count - 1
                    For j = 1 To fg19_b.Cols.Count - 1
                        fg(i, j) = fg19_b(i, j)
                    Next
                Next
                For i = 2 To fg.Cols.Count - 1
                    fg.Cols(i).Format = "##,##0.00"
                Next
                fg.Select(0, 0, 0, 0)
            Catch
                fg19_b.Width = 0
                fg.Width = 0
                Label1.Visible = True
                Exit Sub
            End Try
        ElseIf Combo1.SelectedIndex = 23 Then
            ' Entry 23 repeats entry 9 on fg19_b, with the same two-cell probe.
            Try
                If fg19_b(1, 2) = Nothing Or fg19_b(1, 14) = Nothing Then
                    fg19_b.Width = 0
                    fg.Width = 0
                    Label1.Visible = True
                    Exit Sub
                End If
                If fg19_b(0, 15) = "Steuersatz %" Then
                    PauschalSteuern(fg19_b)
                    Exit Sub
                End If
                fg.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                fg.Rows.Count = fg19_b.Rows.Count
                fg.Cols.Count = fg19_b.Cols.Count

                For i = 1 To fg19_b.Cols.Count - 1
                    fg.Cols(i).DataType = fg19_b.Cols(i).DataType
                Next
                For i = 0 To 8
                    fg.Cols(i).Width = 0
                Next
                For i = 9 To 17
                    fg.Cols(i).Width = 100
                Next
                For i = 18 To fg.Cols.Count - 1
                    fg.Cols(i).Width = 0
                Next
                fg.Cols(1).Width = 40
                fg.Width = 965
                For i = 0 To fg19_b.Rows.Count - 1
                    For j = 1 To fg19_b.Cols.Count - 1
                        fg(i, j) = fg19_b(i, j)
                    Next
                Next
                For i = 2 To fg.Cols.Count - 1
                    fg.Cols(i).Format = "##,##0.00"
                Next
                fg.Select(0, 0, 0, 0)
            Catch
                fg19_b.Width = 0
                fg.Width = 0
                Label1.Visible = True
                Exit Sub
            End Try
        ElseIf Combo1.SelectedIndex = 24 Then
            ' Entry 24 repeats entry 10 on fg19_b, so the source needs at least 29 columns.
            Try
                If fg19_b(1, 2) = Nothing Then
                    fg19_b.Width = 0
                    fg.Width = 0
                    Label1.Visible = True
                    Exit Sub
                End If
                If fg19_b(0, 15) = "Steuersatz %" Then
                    PauschalSteuern(fg19_b)
                    Exit Sub
                End If
                fg.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                fg.Rows.Count = fg19_b.Rows.Count
                fg.Cols.Count = fg19_b.Cols.Count
                For i = 1 To fg19_b.Cols.Count - 1
                    fg.Cols(i).DataType = fg19_b.Cols(i).DataType
                Next
                For i = 0 To fg.Cols.Count - 1
                    fg.Cols(i).Width = 0
                Next
                fg.Cols(1).Width = 40
                fg.Cols(20).Width = 90
                fg.Cols(21).Width = 90
                fg.Cols(22).Width = 120
                fg.Cols(23).Width = 90
                fg.Cols(24).Width = 90
                fg.Cols(25).Width = 120
                fg.Cols(26).Width = 90
                fg.Cols(27).Width = 120
                fg.Cols(28).Width = 90
                fg.Width = 960
                For i = 0 To fg19_b.Rows.Count - 1
                    For j = 1 To fg19_b.Cols.Count - 1
                        fg(i, j) = fg19_b(i, j)
                    Next
                Next
                For i = 2 To fg.Cols.Count - 1
                    fg.Cols(i).Format = "##,##0.00"
                Next
                fg.Select(0, 0, 0, 0)
            Catch
                fg19_b.Width = 0
                fg.Width = 0
                Label1.Visible = True
                Exit Sub
            End Try
        ElseIf Combo1.SelectedIndex = 25 Then
            ' Entry 25 repeats entry 3 on fg20_b, probing row 3, with one difference in the wide
            ' case below.
            Try
                If fg20_b(3, 2) = Nothing Then
                    fg20_b.Width = 0
                    fg.Width = 0
                    Label1.Visible = True
                    Exit Sub
                End If
                fg.Rows.Count = fg20_b.Rows.Count
                fg.Cols.Count = fg20_b.Cols.Count
                For i = 1 To fg20_b.Cols.Count - 1
                    fg.Cols(i).DataType = fg20_b.Cols(i).DataType
                Next
                fg.Cols(1).DataType = GetType(Date)
                fg.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                For i = 0 To fg20_b.Rows.Count - 1
                    For j = 1 To fg20_b.Cols.Count - 1
                        fg(i, j) = fg20_b(i, j)
                    Next
                Next
                fg.Cols(0).Width = 0
                For i = 1 To fg.Cols.Count - 1
                    fg.Cols(i).Width = 130
                Next
                If fg.Cols.Count > 6 Then
                    ' When the source has more than six columns, fg is cut or padded to exactly 11
                    ' columns after the copy, so columns 1–4 and 9–10 remain at 130 (780 in all).
                    ' Columns beyond 10 are dropped only from fg; fg20_b keeps them.
                    fg.Cols.Count = 11
                    fg.Cols(5).Width = 0
                    fg.Cols(6).Width = 0
                    fg.Cols(7).Width = 0
                    fg.Cols(8).Width = 0
                    fg.Width = 805
                Else
                    fg.Width = 675
                End If
                For i = 2 To fg.Cols.Count - 1
                    fg.Cols(i).Format = "##,##0.00"
                Next
                fg.Select(0, 0, 0, 0)
            Catch
                fg20_b.Width = 0
                fg.Width = 0
                Label1.Visible = True
                Exit Sub
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Lays out the flat-rate tax table from fgQ, the purchase (fg7_b) or leasing (fg19_b) table of
    ''' the calling entry. It does nothing unless fgQ's column 15 header is "Steuersatz %". It needs
    ''' at least 29 columns, since it reaches index 28.
    ''' </summary>
    Private Sub PauschalSteuern(ByVal fgQ As C1.Win.C1FlexGrid.C1FlexGrid)
        ' The header check repeats the callers' test, so a call with any other grid leaves fg
        ' unchanged.
        If fgQ(0, 15) = "Steuersatz %" Then
            fg.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            ' fg is sized like fgQ and filled with its types and values from column 1 on, the same
            ' copy steps Auswert uses.
            fg.Rows.Count = fgQ.Rows.Count
            fg.Cols.Count = fgQ.Cols.Count

            For i = 1 To fgQ.Cols.Count - 1
                fg.Cols(i).DataType = fgQ.Cols(i).DataType
            Next
            For i = 0 To fgQ.Rows.Count - 1
                For j = 1 To fgQ.Cols.Count - 1
                    fg(i, j) = fgQ(i, j)
                Next
            Next
            ' Here formats are set before widths; columns 2 and up get two decimals.
            For i = 2 To fg.Cols.Count - 1
                fg.Cols(i).Format = "##,##0.00"
            Next
            ' All columns are hidden, then column 1 at 50, column 9 at 120, column 15 at 80 and
            ' columns 26–28 at 120 are shown: 50 + 120 + 80 + 360 = 610, so 635 leaves 25.
            For i = 0 To fg.Cols.Count - 1
                fg.Cols(i).Width = 0
            Next
            fg.Cols(1).Width = 50
            fg.Cols(9).Width = 120
            fg.Cols(15).Width = 80
            fg.Cols(26).Width = 120
            fg.Cols(27).Width = 120
            fg.Cols(28).Width = 120
            fg.Width = 635
        End If
    End Sub
    ''' <summary>
    ''' Builds header and footer text from the row 1 switch cells in fgVW and saves fg as a PDF
    ''' through FlexPdfCreator. Any exception shows its message in a box instead of propagating.
    ''' </summary>
    Private Sub PDF_Export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PDF_Export.Click
        Dim row As Integer
        Dim col As Integer
        Dim rowInterval As Integer
        Dim colInterval As Integer
        Dim flexPdf, flexPdf1 As FlexPdfCreator
        Try
            ' docname joins Combo1's text and the stored file name with five spaces; for example,
            ' text "A" and file "b.xls" give "A     b.xls".
            docname = Combo1.Text & "     " & dateinam
            ' Each footer line is added only when its switch cell in fgVW column 1 is not empty:
            ' row 14 adds docname, row 15 adds the text of row 2, row 13 adds the text of row 11,
            ' and row 16 adds its own text. Convert.ToString turns an empty cell into "" for these
            ' tests.
            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then
                Fußzeile = docname
            End If
            If Convert.ToString(fgVW(15, 1)) <> "" Then
                ' Each later piece starts with Chr(13), so when row 14 is empty the footer begins
                ' with a line break.
                Fußzeile = Fußzeile + Chr(13) + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(13, 1)) <> "" Then
                Fußzeile = Fußzeile + Chr(13) + fgVW(11, 1)
            End If
            If Convert.ToString(fgVW(16, 1)) <> "" Then
                Fußzeile = Fußzeile + Chr(13) + fgVW(16, 1)
            End If
            ' Fußtext always ends the footer, whatever the switches say.
            Fußzeile = Fußzeile + Chr(13) + Fußtext

            Extra_Headline = ""
            ' Only when fgVW(22,1) is "1" is the ÜbSchrift dialog shown modally; its Plus_Headline
            ' text, if not empty, then becomes Extra_Headline.
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If
            ' The header is built the same way: Extra_Headline first if it is not blank, then row
            ' 2's text when row 17 is set, docname when row 3 is set, and the texts of rows 18 and
            ' 19 when set.
            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = Extra_Headline
            End If
            If Convert.ToString(fgVW(17, 1)) <> "" Then
                Kopfzeile = (Kopfzeile) + Chr(13) + fgVW(2, 1)
            End If

            If Convert.ToString(fgVW(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile & Chr(13) & docname
            End If
            If Convert.ToString(fgVW(18, 1)) <> "" Then
                Kopfzeile = (Kopfzeile) + Chr(13) + fgVW(18, 1)
            End If
            If Convert.ToString(fgVW(19, 1)) <> "" Then
                Kopfzeile = (Kopfzeile) + Chr(13) + fgVW(19, 1)
            End If
            ' Row 0 becomes the only fixed row before the row marks below, whose loop starts at
            ' Rows.Fixed.
            fg.Rows.Fixed = 1
            fg.Select(0, 0, 0, 0)

            ' Every row whose index is a multiple of 40 gets UserData "*", for example rows 40 and
            ' 80; all other rows get Nothing.
            rowInterval = 40
            colInterval = fg.Cols.Count
            For row = fg.Rows.Fixed To fg.Rows.Count - 1
                fg.Rows(row).UserData = IIf(row Mod rowInterval = 0, "*", Nothing)
            Next row
            ' Because colInterval equals the column count, no index from Cols.Fixed to Count − 1
            ' is a nonzero multiple of it. Only column 0 can get "*", and only when the loop
            ' starts at 0.
            For col = fg.Cols.Fixed To fg.Cols.Count - 1
                fg.Cols(col).UserData = IIf(col Mod colInterval = 0, "*", Nothing)
            Next col

            ' Excel_Speicherort is set under appdatapath, named after Extra_Headline when there is
            ' one and otherwise given a fixed name.
            If Len(Extra_Headline) > 0 Then
                Excel_Speicherort = appdatapath & "\" & Extra_Headline
            Else
                Excel_Speicherort = appdatapath & "\Leasen_oder_Kaufen"
            End If
            ' Entry 0 passes False to FlexPdfCreator and saves with 0; every other entry passes
            ' True and saves with 1.
            Select Case Combo1.SelectedIndex
                Case 0
                    ' FlexPdfCreator receives fg together with the header and footer strings built
                    ' above.
                    flexPdf = New FlexPdfCreator(fg, Kopfzeile, Fußzeile, False)
                    flexPdf.Save(0)
                Case Else
                    flexPdf1 = New FlexPdfCreator(fg, Kopfzeile, Fußzeile, True)
                    flexPdf1.Save(1)
            End Select
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same header and footer rules as the PDF export, but in Excel header and footer
    ''' codes: "&amp;L" starts the left section, "&amp;R" the right one, "&amp;D" is the date,
    ''' "&amp;P" the page number and "&amp;N" the page count. The file is written through
    ''' ExcelExport1.Excel_Export.
    ''' </summary>
    Private Sub ToolStripExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExcel.Click
        Try
            docname = Combo1.Text & "     " & dateinam
            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then
                ' The "&L" prefix puts docname and the lines after it in the left section of the
                ' footer.
                Fußzeile = "&L" & docname
            End If
            If Convert.ToString(fgVW(15, 1)) <> "" Then
                Fußzeile = Fußzeile + Chr(13) + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(13, 1)) <> "" Then
                Fußzeile = Fußzeile + Chr(13) + fgVW(11, 1)
            End If
            If Convert.ToString(fgVW(16, 1)) <> "" Then
                Fußzeile = Fußzeile + Chr(13) + fgVW(16, 1)
            End If
            Fußzeile = Fußzeile + Chr(13) + Fußtext

            ' Adds a last line with the date on the left and, on the right, page text such as
            ' "Seite: 2/5".
            Fußzeile = Fußzeile + Chr(13) + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"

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
            ' Here row 15, not row 17, decides whether row 2's text joins the header, and the
            ' result is prefixed with "&L".
            If Convert.ToString(fgVW(15, 1)) <> "" Then
                Kopfzeile = "&L" & (Kopfzeile) & Chr(13) + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile & Chr(13) & docname
            End If
            If Convert.ToString(fgVW(18, 1)) <> "" Then
                Kopfzeile = (Kopfzeile) + Chr(13) + fgVW(18, 1)
            End If
            If Convert.ToString(fgVW(19, 1)) <> "" Then
                Kopfzeile = (Kopfzeile) + Chr(13) + fgVW(19, 1)
            End If

            If Len(Extra_Headline) > 0 Then
                Excel_Speicherort = appdatapath & "\" & Extra_Headline
            Else
                Excel_Speicherort = appdatapath & "\Leasen_oder_Kaufen"
            End If
            ' Entry 0 passes False as the last argument; every other entry passes True.
            Select Case Combo1.SelectedIndex
                Case 0
                    ExcelExport1.Excel_Export(fg, Excel_Speicherort, False)
                Case Else
                    ExcelExport1.Excel_Export(fg, Excel_Speicherort, True)
            End Select
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the header and footer for fg's own print routine and opens its preview dialog. Lines
    ''' here are separated with Chr(10) rather than Chr(13).
    ''' </summary>
    Private Sub p_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles p.Click
        Dim ppw As Form
        Dim pdo As PrintDocument
        Try
            docname = Combo1.Text & "     " & dateinam
            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then
                ' Every footer piece here starts with Chr(10), so the footer begins with an empty
                ' line even when row 14 is set.
                Fußzeile = Fußzeile + Chr(10) + docname
            End If
            If Convert.ToString(fgVW(15, 1)) <> "" Then
                Fußzeile = Fußzeile + Chr(10) + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(13, 1)) <> "" Then
                ' Unlike the PDF and Excel footers, row 11's text joins the current line after " -
                ' " instead of starting a new one.
                Fußzeile = Fußzeile + " - " + fgVW(11, 1)
            End If
            If Convert.ToString(fgVW(16, 1)) <> "" Then
                Fußzeile = Fußzeile + Chr(10) + fgVW(16, 1)
            End If
            ' The last line holds today's short date, two tabs and "Seite {0} / {1}". C1FlexGrid's
            ' print routine fills these placeholders with the page number and page count, and tabs
            ' separate the left, centre and right parts of the line.
            Fußzeile = Fußzeile + Chr(10) + Fußtext + Chr(10) + Format(Date.Now, "d") + Chr(9) + Chr(9) + "Seite {0} / {1}"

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
                Kopfzeile = (Kopfzeile) & Chr(10) + fgVW(2, 1)
            End If

            If Convert.ToString(fgVW(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile & Chr(10) & docname
            End If
            If Convert.ToString(fgVW(18, 1)) <> "" Then
                Kopfzeile = (Kopfzeile) & Chr(10) + fgVW(18, 1)
            End If
            If Convert.ToString(fgVW(19, 1)) <> "" Then
                Kopfzeile = (Kopfzeile) & Chr(10) + fgVW(19, 1)
            End If
            Kopfzeile = Kopfzeile & Chr(10)

            ' The preview dialog is set up before PrintGrid opens it: titled with docname, placed
            ' manually and maximized.
            ppw = fg.PrintParameters.PrintPreviewDialog
            ppw.Text = docname
            ppw.StartPosition = FormStartPosition.Manual
            ppw.WindowState = FormWindowState.Maximized
            pdo = fg.PrintParameters.PrintDocument
            With pdo.DefaultPageSettings
                ' Margins are in hundredths of an inch, so 50 is half an inch on the left and 180
                ' is 1.8 inches at the bottom. Entry 0 prints portrait and all others landscape.
                .Margins.Left = 50
                .Margins.Bottom = 180
                Select Case Combo1.SelectedIndex
                    Case 0
                        .Landscape = False
                    Case Else
                        .Landscape = True
                End Select
            End With
            fg.Select(0, 0, 0, 0)
            fg.PrintParameters.HeaderFont = New Font("Tahoma", 10)
            ' "docnam" is passed as the document name, and ShowPreviewDialog opens the preview
            ' instead of printing directly.
            fg.PrintGrid("docnam", C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Sub
End Class
