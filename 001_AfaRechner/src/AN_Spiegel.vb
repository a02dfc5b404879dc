' Builds an asset schedule from the rows of fg_Sp in a new output grid, then shows it in a print
' preview, saves it as PDF or writes it to an Excel file, depending on Berechnen_Index1.
' anlagenspiegel lays out three header rows for one of two column layouts. It then walks the
' source rows in order and calls Merge_Modul for each, passing the output row cursor and the
' source row ByRef. Merge_Modul compares the row's columns 1, 2 and 3 with the previous row's,
' writes the subtotal and heading rows that a change calls for, and leaves the cursor on the line
' that receives the asset's amounts; it has Zwischensummen add those amounts to four running
' totals. The totals and Startspalte are module state shared by all three methods, so
' anlagenspiegel must set them before the first row is processed.
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid

Module AN_Spiegel
    ''' <summary>
    ''' First output column holding summable amounts. It is 4 in layout 1, where columns 4 to 12 are
    ''' all amounts, and 7 in layout 2, where columns 4 to 6 hold acquisition date, Afa-Art and
    ''' useful life. Every total loop and Zwischensummen start here.
    ''' </summary>
    Private Startspalte As Integer
    Private test
    ''' <summary>
    ''' Running totals per output column, sized from fg_Sp's column count when the module is first
    ''' used. ZwiSumme_1 follows groups of source column 1 (style Su1), ZwiSumme_2 groups of column
    ''' 2 (Su2), ZwiSumme_3 groups of column 3 (Su3), and ZwiSumme_4 the whole run for Gesamtsumme.
    ''' Each total is written out and set back to 0 when its group closes.
    ''' </summary>
    Private ZwiSumme_1(fg_Sp.Cols.Count) As Object
    Private ZwiSumme_2(fg_Sp.Cols.Count) As Object
    Private ZwiSumme_3(fg_Sp.Cols.Count) As Object
    Private ZwiSumme_4(fg_Sp.Cols.Count) As Object

    ''' <summary>
    ''' Any exception ends the run with a message box.
    ''' </summary>
    Public Sub anlagenspiegel()
        Try
            Dim blnFehler As Boolean = False
            Dim book As New C1XLBook()
            Dim pfad As String = appdatapath & "\Anlagenspiegel.xls"

            Dim fg_Ausgabe As New C1.Win.C1FlexGrid.C1FlexGrid
            Dim fg_FirmenStamm As New C1.Win.C1FlexGrid.C1FlexGrid
            ' The company master data is read later for the company name in the print header.
            fg_FirmenStamm.LoadGrid(Firma_Speicherort, FileFormatEnum.Excel, FileFlags.AsDisplayed, System.Text.Encoding.Default)

            With fg_Ausgabe
                .Cols.Count = fg_Sp.Cols.Count
                ' Initial estimate of five output lines per source row plus ten. The loop enlarges
                ' it whenever the cursor comes within ten rows of the end, and the count is
                ' trimmed afterwards.
                .Rows.Count = 10 + (fg_Sp.Rows.Count * 5)
                ' Column 0 and row 0 are hidden by zero size. Columns 1 and 2 are narrow indents
                ' for the column-1 and column-2 group headings, which are merged across into
                ' column 3.
                .Cols(0).Width = 0
                .Cols(1).Width = 20
                .Cols(2).Width = 20
                .Cols(3).Width = 300
                .Rows(0).Height = 0
                .Cols(1).DataType = GetType(String)
                .Cols(2).DataType = GetType(String)
                .Cols(3).DataType = GetType(String)
                .Styles.Normal.WordWrap = True

                fg_Ausgabe.AllowMerging = AllowMergingEnum.Free
                ' Setting Data on a range writes the value into every cell of it. Free merging in
                ' a row that allows it then joins the equal neighbours into one cell; group
                ' headings use the same technique.
                Dim range As CellRange = .GetCellRange(1, 1, 1, 3)


                If Berechnen_Index2 = 1 Then
                    ' Layout 1 shows movement columns from prior-year to current book value, all
                    ' amounts, so summing starts at column 4.
                    Startspalte = 4
                    .Cols.Count = 13
                    .Rows(1).TextAlign = TextAlignEnum.CenterCenter
                    .Rows(2).TextAlign = TextAlignEnum.CenterCenter
                    .Rows(3).TextAlign = TextAlignEnum.CenterCenter
                    .Rows(1).AllowMerging = True
                    ' check4 removes the column-1 and column-2 groupings: the indent columns
                    ' shrink to zero width, and Merge_Modul writes neither their headings nor
                    ' their subtotals.
                    If AnlagenspiegelAbfrage.check4.Checked = False Then
                        range.Data = "Bilanzposition"
                        .Cols(1).Width = 20
                        .Cols(2).Width = 20
                    Else
                        range.Data = "Sachkonton"
                        .Cols(1).Width = 0
                        .Cols(2).Width = 0
                    End If
                    .Item(1, 4) = "Buchwert"
                    .Item(1, 5) = "Zugänge"
                    .Item(1, 6) = "Abgänge"
                    .Item(1, 7) = "Umbuchungen"
                    .Item(1, 8) = "Zuschreibung"
                    .Item(1, 9) = "Normal-Afa"
                    .Item(1, 10) = "Sonder-Afa"
                    .Item(1, 11) = "Abschreibung"
                    .Item(1, 12) = "Buchwert"
                    .Item(2, 4) = "Vorjahr"
                    .Item(2, 6) = "Minderungen"
                    .Item(2, 11) = "(kumuliert)"
                    .Item(3, 4) = "€"
                    .Item(3, 5) = "(+) €"
                    .Item(3, 6) = "(-) €"
                    .Item(3, 7) = "(+/-) €"
                    .Item(3, 8) = "(+) €"
                    .Item(3, 9) = "€"
                    .Item(3, 10) = "€"
                    .Item(3, 11) = "(-) €"
                    .Item(3, 12) = "€"
                    For i As Integer = 4 To .Cols.Count - 1
                        .Cols(i).Format = "##,##0.00"
                    Next
                ElseIf Berechnen_Index2 = 2 Then
                    ' Layout 2 has descriptive, centred columns 4 to 6 that are not summed, so
                    ' amounts and totals start at column 7.
                    Startspalte = 7
                    .Cols.Count = 13
                    .Rows(1).TextAlign = TextAlignEnum.CenterCenter
                    .Rows(2).TextAlign = TextAlignEnum.CenterCenter
                    .Rows(3).TextAlign = TextAlignEnum.CenterCenter
                    .Cols(4).TextAlign = TextAlignEnum.CenterCenter
                    .Cols(5).TextAlign = TextAlignEnum.CenterCenter
                    .Cols(6).TextAlign = TextAlignEnum.CenterCenter
                    .Rows(1).AllowMerging = True
                    If AnlagenspiegelAbfrage.check4.Checked = False Then
                        range.Data = "Bilanzposition"
                        .Cols(1).Width = 20
                        .Cols(2).Width = 20
                    Else
                        range.Data = "Sachkonton"
                        .Cols(1).Width = 0
                        .Cols(2).Width = 0
                    End If
                    .Item(1, 7) = "Kosten der"
                    .Item(1, 5) = "Afa-Art"
                    .Item(1, 6) = "Nutzungsdauer"
                    .Item(1, 4) = "Tag der"
                    .Item(1, 8) = "Buchwert"
                    .Item(1, 9) = "Zugang/"
                    .Item(1, 10) = "Abgang/"
                    .Item(1, 11) = "Abschreibung/"
                    .Item(1, 12) = "Buchwert"
                    .Item(2, 4) = "Anschaffung"
                    .Item(2, 7) = "Anschaffung"
                    .Item(2, 6) = "(Monate)"
                    .Item(2, 8) = "Vorjahr"
                    .Item(2, 9) = "Umbuchung"
                    .Item(2, 10) = "Umbuchung"
                    .Item(2, 11) = "Zuschreibung"
                    .Item(3, 7) = "€"
                    .Item(3, 8) = "€"
                    .Item(3, 9) = "€"
                    .Item(3, 10) = "€"
                    .Item(3, 11) = "€"
                    .Item(3, 12) = "€"

                    For i As Integer = 7 To .Cols.Count - 1
                        .Cols(i).Format = "##,##0.00"
                    Next
                End If

                ' mz is the output row cursor; it starts on the last header row because
                ' Merge_Modul advances it before writing. mz2 is the current source row and starts
                ' after fg_Sp's header row 0.
                Dim mz As Integer = 3, mz2 As Integer = 1
                ' Every index from 4 upwards is set to 0 here before the first asset is added.
                For i As Integer = 4 To .Cols.Count - 1
                    ' The arrays are module fields that live across calls, so this also clears
                    ' anything left from an earlier run.
                    ZwiSumme_1(i) = 0
                    ZwiSumme_2(i) = 0
                    ZwiSumme_3(i) = 0
                    ZwiSumme_4(i) = 0
                Next

                ' z only counts iterations. mz2 tracks the source row and, after the last one,
                ' equals the row count, which triggers the closing totals.
                For z As Integer = 1 To fg_Sp.Rows.Count - 1
                    If .Rows.Count < mz + 10 Then .Rows.Count = mz + 10
                    ' Writes any subtotal and heading rows due before this asset and adds its
                    ' amounts to the totals, leaving mz on the line that receives them.
                    Merge_Modul(mz, mz2, fg_Ausgabe)
                    ' Columns 4 to 12 are copied in both layouts, so layout 2's descriptive
                    ' columns come across as well.
                    For s As Integer = 4 To 12
                        .Item(mz, s) = fg_Sp.Item(mz2, s)
                    Next
                    mz2 += 1
                    ' Closes the open groups in the same order Merge_Modul uses on a column-1
                    ' change: innermost total, then column-2 and column-1 totals, then a blank
                    ' line and the grand total.
                    If fg_Sp.Rows.Count = mz2 Then

                        ' With Check1 unchecked the innermost total gets its own labelled row.
                        ' When it is checked the cursor stays put, and the total overwrites the
                        ' group's single line.
                        If AnlagenspiegelAbfrage.Check1.Checked = False Then
                            mz += 1
                            .Item(mz, 3) = "       " & "Summe" & " # " & fg_Sp.Item(mz2 - 1, 19)
                        End If
                        For i As Integer = Startspalte To .Cols.Count - 1
                            .Item(mz, i) = ZwiSumme_3(i)
                            ZwiSumme_3(i) = 0
                            ' The Su styles exist by now, because Merge_Modul has run at least
                            ' once whenever this block is reached.
                            range = .GetCellRange(mz, Startspalte, mz, .Cols.Count - 1)
                            range.Style = .Styles.Item("Su3")
                        Next
                        If AnlagenspiegelAbfrage.check4.Checked = False Then
                            mz += 1
                            .Item(mz, 3) = "Summe"
                            For i As Integer = Startspalte To .Cols.Count - 1
                                .Item(mz, i) = ZwiSumme_2(i)
                                ZwiSumme_2(i) = 0
                                range = .GetCellRange(mz, Startspalte, mz, .Cols.Count - 1)
                                range.Style = .Styles.Item("Su2")
                            Next
                            mz += 1

                            .Item(mz, 3) = "Summe"
                            For i As Integer = Startspalte To .Cols.Count - 1
                                .Item(mz, i) = ZwiSumme_1(i)
                                ZwiSumme_1(i) = 0
                                range = .GetCellRange(mz, Startspalte, mz, .Cols.Count - 1)
                                range.Style = .Styles.Item("Su1")
                            Next
                        End If
                        ' Skipping two rows leaves a blank line before Gesamtsumme, whose row gets
                        ' no named style.
                        mz += 2

                        .Item(mz, 3) = "Gesamtsumme"
                        For i As Integer = Startspalte To .Cols.Count - 1
                            .Item(mz, i) = ZwiSumme_4(i)
                            ZwiSumme_4(i) = 0
                        Next
                    End If
                Next
                ' Trims the grid to one spare row below the grand total.
                .Rows.Count = mz + 2
            End With


            If Berechnen_Index1 = 1 Then
                With fg_Ausgabe
                    Dim pd As System.Drawing.Printing.PrintDocument = .PrintParameters.PrintDocument
                    ' Margins are in hundredths of an inch, so 15 is about 3.8 mm.
                    With pd.DefaultPageSettings
                        .Landscape = True
                        .Margins.Left = 15
                        .Margins.Right = 15
                    End With

                    fg_FirmenStamm.LoadGrid(Firma_Speicherort, FileFormatEnum.Excel, FileFlags.AsDisplayed, System.Text.Encoding.Default)

                    ' The header holds the company name from column 1 of row firmenindex, a tab,
                    ' and the title with year-end date for Berechnen_Index3.
                    Kopfzeile = fg_FirmenStamm.Item(firmenindex, 1) + ControlChars.Tab + "Anlagenspiegel 31.12." + CStr(Berechnen_Index3)

                    Dim p As String
                    Dim a As String
                    Dim fuß As Object


                    ' p and a stay Nothing when their options are off; & turns them into empty
                    ' text, so the footer keeps its tab separators.
                    If AnlagenspiegelAbfrage.Check2.Checked Then
                        p = "Datum:" + Format(Date.Now, "d")
                    End If

                    If AnlagenspiegelAbfrage.Check3.Checked Then
                        ' PrintGrid fills {0} with the page number and {1} with the page count.
                        a = "Seite {0} / {1}"
                    End If


                    fuß = vbLf & p & vbTab & vbTab & a

                    Dim theform As Form = .PrintParameters.PrintPreviewDialog
                    theform.StartPosition = FormStartPosition.Manual
                    theform.WindowState = FormWindowState.Maximized

                    ' Moves the selection to cell (0,0), which lies in the zero-height row and
                    ' zero-width column, so no visible cell prints as selected.
                    .Select(0, 0, 0, 0)
                    .PrintParameters.HeaderFont = New Font("Tahoma", 12, FontStyle.Bold)
                    .PrintGrid("" & Berechnen_Index3, PrintGridFlags.ShowPreviewDialog, Kopfzeile, fuß)
                End With
            ElseIf Berechnen_Index1 = 2 Then
                With fg_Ausgabe
                    ' PDF output.
                    .Rows.Fixed = 1
                    .Select(0, 0, 0, 0)

                    Dim rowstep As Integer = 40, colstep As Integer = .Cols.Count
                    Dim ir As Integer, ic As Integer

                    ' Every 40th row from the first non-fixed row is tagged "*", e.g. rows 40, 80
                    ' and 120. colstep equals the column count, so among the columns only index 0
                    ' can match, and only if it is not fixed.
                    For ir = .Rows.Fixed To .Rows.Count - 1
                        .Rows(ir).UserData = IIf(ir Mod rowstep = 0, "*", Nothing)
                    Next
                    For ic = .Cols.Fixed To .Cols.Count - 1
                        .Cols(ic).UserData = IIf(ic Mod colstep = 0, "*", Nothing)
                    Next

                    Dim c2p As New FlexPdfCreator(fg_Ausgabe, "", "", True)
                    c2p.Save(1)
                End With


            ElseIf Berechnen_Index1 = 3 Then
                With fg_Ausgabe
                    ' Excel output.
                    .Rows.Fixed = 0
                    ' Repeats the save as long as it throws, for instance while the file is open
                    ' elsewhere. OK tries again; Cancel leaves the method without opening
                    ' anything.
                    Do
                        Try
                            blnFehler = False
                            .SaveExcel(pfad, FileFlags.SaveMergedRanges)
                        Catch
                            blnFehler = True
                            Dim antwort1
                            antwort1 = MsgBox("Schließen Sie bitte die geöffnete Datei Anlagenspiegel.xls", _
        MsgBoxStyle.OkCancel)
                            If antwort1 = MsgBoxResult.Cancel Then Exit Sub
                        End Try
                    Loop While blnFehler
                    ' Reopens the saved file with C1XLBook to set landscape and one page across,
                    ' saves it over itself, then opens it with the application registered for the
                    ' file type.
                    book.Load(pfad)
                    Dim sheet As XLSheet = book.Sheets(0)
                    Dim ps As XLPrintSettings = sheet.PrintSettings
                    ps.Landscape = True
                    ps.FitPagesAcross = 1
                    book.Save(pfad)
                    Process.Start(pfad)
                End With
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Decides from how source row y differs from row y-1 which groups close and open, and writes
    ''' the matching total and heading rows below z. It returns with z on the row the caller fills
    ''' with the asset's amounts; y is only read.
    ''' </summary>
    Private Sub Merge_Modul(ByRef z As Integer, ByRef y As Integer, ByRef fg_ALS As C1.Win.C1FlexGrid.C1FlexGrid)
        Try
            With fg_ALS
                Dim range As Object = .GetCellRange(z, 1, z, 3)

                ' Defines the three subtotal styles: Su3 italic for the innermost groups, Su2 with
                ' a double border of width 1, and Su1 bold with a double border of width 2. Both
                ' methods' total loops look them up by name.
                Dim S1 As C1.Win.C1FlexGrid.CellStyle = .Styles.Add("Su3")

                S1.Font = New System.Drawing.Font("Sans Serif", 8, System.Drawing.FontStyle.Italic)


                Dim S2 As C1.Win.C1FlexGrid.CellStyle = .Styles.Add("Su2")
                S2.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Double
                S2.Border.Color = Color.Black
                S2.Border.Width = 1
                S2.Font = New System.Drawing.Font("Sans Serif", 8, System.Drawing.FontStyle.Regular)

                Dim S3 As C1.Win.C1FlexGrid.CellStyle = .Styles.Add("Su1")
                S3.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Double
                S3.Border.Color = Color.Black
                S3.Border.Width = 2
                S3.Font = New System.Drawing.Font("Sans Serif", 8, System.Drawing.FontStyle.Bold)

                Dim funktion As Integer
                ' funktion picks the outermost level that changed: 1 for column 1 or the first
                ' row, 2 for column 2 under the same column 1, 3 for column 3 only, and 4 when all
                ' three match and the asset joins the current group.
                If y = 1 Then
                    funktion = 1
                    ' Without heading rows the cursor is pulled back one. From 3 it goes to 2, the
                    ' increment below makes 3, and the label line lands on row 4 right after the
                    ' headers. Without check4 the headings take rows 4 and 5 and the label goes to
                    ' row 6.
                    If AnlagenspiegelAbfrage.check4.Checked Then
                        z -= 1
                    End If
                ElseIf ((y > 1) And (y <= fg_Sp.Rows.Count - 1) And (fg_Sp.Item(y, 1) <> fg_Sp.Item(y - 1, 1))) Then
                    funktion = 1
                ElseIf ((y > 1) And (y <= fg_Sp.Rows.Count - 1) And (fg_Sp.Item(y, 1) = fg_Sp.Item(y - 1, 1)) And (fg_Sp.Item(y, 2) <> fg_Sp.Item(y - 1, 2))) Then
                    funktion = 2
                ElseIf ((y > 1) And (y <= fg_Sp.Rows.Count - 1) And (fg_Sp.Item(y, 1) = fg_Sp.Item(y - 1, 1)) And (fg_Sp.Item(y, 2) = fg_Sp.Item(y - 1, 2)) And (fg_Sp.Item(y, 3) <> fg_Sp.Item(y - 1, 3))) Then
                    funktion = 3
                Else
                    funktion = 4
                End If

                ' Every case starts one row below the previous line; the Check1 branches step back
                ' when no row is to be added.
                z += 1
                Select Case funktion
                    Case = 1
                        ' Only the first row reaches case 1 with z at 4 or less, so no empty
                        ' totals are written before the first group.
                        If z > 4 Then
                            If AnlagenspiegelAbfrage.Check1.Checked = False Then
                                ' The innermost total is labelled with column 19 of the previous
                                ' row, the label of the group being closed.
                                .Item(z, 3) = "       " & "Summe" & " # " & fg_Sp.Item(y - 1, 19)
                            Else
                                z -= 1
                            End If
                            For i As Integer = Startspalte To .Cols.Count - 1
                                .Item(z, i) = ZwiSumme_3(i)
                                ZwiSumme_3(i) = 0
                                range = .GetCellRange(z, Startspalte, z, .Cols.Count - 1)
                                range.Style = .Styles.Item("Su3")
                            Next
                            If AnlagenspiegelAbfrage.check4.Checked = False Then
                                z += 1
                                .Item(z, 3) = "Summe"
                                For i As Integer = Startspalte To .Cols.Count - 1
                                    .Item(z, i) = ZwiSumme_2(i)
                                    ZwiSumme_2(i) = 0
                                    range = .GetCellRange(z, Startspalte, z, .Cols.Count - 1)
                                    range.Style = .Styles.Item("Su2")
                                Next

                                z += 1
                                .Item(z, 3) = "Summe"
                                For i As Integer = Startspalte To .Cols.Count - 1
                                    .Item(z, i) = ZwiSumme_1(i)
                                    ZwiSumme_1(i) = 0
                                    range = .GetCellRange(z, Startspalte, z, .Cols.Count - 1)
                                    range.Style = .Styles.Item("Su1")
                                Next
                                z += 1
                            End If
                        End If
                        ' A new column-1 group gets its heading merged over columns 1 to 3 and its
                        ' first column-2 heading merged over columns 2 and 3, which gives the
                        ' indentation.
                        If AnlagenspiegelAbfrage.check4.Checked = False Then
                            .Rows(z).AllowMerging = True
                            range = .GetCellRange(z, 1, z, 3)
                            range.Data = fg_Sp.Item(y, 1)
                            z += 1
                            .Rows(z).AllowMerging = True
                            range = .GetCellRange(z, 2, z, 3)
                            range.Data = fg_Sp.Item(y, 2)
                        End If
                        z += 1
                        ' The label line shows columns 19 and 13 of this row. With Check1
                        ' unchecked, the asset name from column 0 follows on its own row, which
                        ' then receives the amounts.
                        .Item(z, 3) = fg_Sp.Item(y, 19) & " " & fg_Sp.Item(y, 13)
                        ' Zwischensummen reads the amounts from fg_Sp rather than the output grid,
                        ' so calling it before the caller copies them is enough.
                        Zwischensummen(z, y, .Cols.Count)

                        If AnlagenspiegelAbfrage.Check1.Checked = False Then
                            z += 1
                            .Item(z, 3) = "       " + fg_Sp.Item(y, 0)

                        End If

                    ' Closes the innermost and column-2 groups, then opens a column-2 heading
                    ' (only without check4) and a new label line; column-1 totals keep
                    ' accumulating.
                    Case = 2
                        If AnlagenspiegelAbfrage.Check1.Checked = False Then
                            .Item(z, 3) = "       " & "Summe" & " # " & fg_Sp.Item(y - 1, 19)
                        Else
                            z -= 1
                        End If
                        For i As Integer = Startspalte To .Cols.Count - 1
                            .Item(z, i) = ZwiSumme_3(i)
                            ZwiSumme_3(i) = 0
                            range = .GetCellRange(z, Startspalte, z, .Cols.Count - 1)
                            range.Style = .Styles.Item("Su3")
                        Next


                        If AnlagenspiegelAbfrage.check4.Checked = False Then
                            z += 1
                            .Item(z, 3) = "Summe"
                            For i As Integer = Startspalte To .Cols.Count - 1
                                .Item(z, i) = ZwiSumme_2(i)
                                ZwiSumme_2(i) = 0
                                range = .GetCellRange(z, Startspalte, z, .Cols.Count - 1)
                                range.Style = .Styles.Item("Su2")
                            Next

                            z += 1
                            .Rows(z).AllowMerging = True
                            range = .GetCellRange(z, 2, z, 3)
                            range.Data = fg_Sp.Item(y, 2)
                        End If

                        z += 1
                        .Item(z, 3) = fg_Sp.Item(y, 19) & " " & fg_Sp.Item(y, 13)

                        Zwischensummen(z, y, .Cols.Count)

                        If AnlagenspiegelAbfrage.Check1.Checked = False Then
                            z += 1
                            .Item(z, 3) = "       " + fg_Sp.Item(y, 0)

                        End If

                    ' Closes only the innermost group and opens a new label line; with Check1
                    ' checked that label line itself receives the amounts.
                    Case = 3
                        If AnlagenspiegelAbfrage.Check1.Checked = False Then
                            .Item(z, 3) = "       " & "Summe" & " # " & fg_Sp.Item(y - 1, 19)
                        Else
                            z -= 1
                        End If
                        For i As Integer = Startspalte To .Cols.Count - 1
                            .Item(z, i) = ZwiSumme_3(i)
                            ZwiSumme_3(i) = 0
                            range = .GetCellRange(z, Startspalte, z, .Cols.Count - 1)
                            range.Style = .Styles.Item("Su3")
                        Next


                        z += 1
                        .Item(z, 3) = fg_Sp.Item(y, 19) & " " & fg_Sp.Item(y, 13)

                        If AnlagenspiegelAbfrage.Check1.Checked = False Then
                            z += 1
                            .Item(z, 3) = "       " + fg_Sp.Item(y, 0)
                        End If

                        Zwischensummen(z, y, .Cols.Count)

                    ' Same group as the previous row. With Check1 checked the cursor returns to
                    ' the previous line, so each asset overwrites it and the group total later
                    ' replaces them all. For example, three assets in one group leave one line
                    ' showing their sum.
                    Case = 4
                        If AnlagenspiegelAbfrage.Check1.Checked = True Then
                            z -= 1
                        Else
                            .Item(z, 3) = "       " + fg_Sp.Item(y, 0)

                        End If
                        Zwischensummen(z, y, .Cols.Count)
                End Select
            End With
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds row y's amounts from Startspalte to Spalten - 1 to all four running totals; z is not
    ''' used. A value that cannot be added raises an exception, which is shown and skips the
    ''' remaining columns of that row.
    ''' </summary>
    Private Sub Zwischensummen(ByRef z As Integer, ByRef y As Integer, ByRef Spalten As Integer)
        Try
            For i As Integer = Startspalte To Spalten - 1
                ' With Startspalte 7 and 13 columns, columns 7 to 12 are added; a row with 1000 in
                ' column 8 raises all four column-8 totals by 1000.
                ZwiSumme_1(i) += fg_Sp.Item(y, i)
                ZwiSumme_2(i) += fg_Sp.Item(y, i)
                ZwiSumme_3(i) += fg_Sp.Item(y, i)
                ZwiSumme_4(i) += fg_Sp.Item(y, i)
            Next
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

End Module
