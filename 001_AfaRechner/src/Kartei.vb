''' <summary>
''' Builds one asset's card as a FlexGrid and sends it to a printer, PDF or Excel file. The header
''' is filled from the row zeile of the grid loaded from WG_Speicherort, plus location, account and
''' building-depreciation lookups. The movement rows come from the shared grid fg_K.
''' Berechnen_Index1 picks the output: 1 prints (directly or via preview, chosen by
''' Berechnen_Index2), 3 saves and opens an Excel file, and 2 passes the grid to FlexPdfCreator. Any
''' other value builds the grid but outputs nothing.
''' </summary>
Module Kartei

    ''' <summary>
    ''' zeile must be a valid row of FL_grid, and fg_K must already hold the movements. Any
    ''' exception raised below ends in a single "Fehler:" message box instead of propagating.
    ''' </summary>
    Public Sub anlagenkartei_zeigen(ByVal zeile As Integer)
        Try
            Dim fehlermeldung As Boolean = False
            Dim fg As New C1.Win.C1FlexGrid.C1FlexGrid
            Dim fg_stamm As New C1.Win.C1FlexGrid.C1FlexGrid
            Dim fgfirma As New C1.Win.C1FlexGrid.C1FlexGrid
            Dim FL_grid As New C1.Win.C1FlexGrid.C1FlexGrid
            Dim book As New C1.C1Excel.C1XLBook
            Dim filename As String = appdatapath & "\Anlagenkartei.xls"
            Dim fstyle, fstyle_title, fstyle_celltitle, fstyle1 As C1.Win.C1FlexGrid.CellStyle
            Dim rng_title, rng_celltitle, rng_cellbez, rng_format As C1.Win.C1FlexGrid.CellRange

            ' A missing or unreadable location file is ignored here, so fg_stamm stays empty and
            ' only the location lookup further down depends on it.
            Try
                fg_stamm.LoadGrid(STO_Speicherort & firmenindex, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
            Catch

            End Try

            FL_grid.LoadGrid(WG_Speicherort & firmenindex, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
            ' The six fixed rows (0-5) are followed by fg_K rows 1..n-1 at offset 5. With 11 rows
            ' in fg_K, fg gets 18 rows, data lands in rows 6-15, and the last two rows stay empty.
            fg.Rows.Count = fg_K.Rows.Count + 7
            fg.Cols.Count = 13
            fg.Rows.Fixed = 6
            ' Width zero hides column 0, so the visible card starts at column 1.
            fg.Cols(0).Width = 0
            fg.Styles.Normal.WordWrap = True
            fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
            For i As Integer = 1 To fg.Cols.Count - 1
                fg.Cols(i).Width = 80
            Next
            fg.Cols(3).Width = 150
            fg.Cols(11).Width = 100
            fg.Cols(12).Width = 100
            fstyle_title = fg.Styles.Add("Fix")
            fstyle_title.BackColor = Color.White

            For i As Integer = 0 To fg.Rows.Fixed - 1
                fg.Rows(i).Style = fg.Styles("Fix")
                fg.Rows(i).AllowMerging = True
            Next

            fg.Cols(1).DataType = GetType(Date)
            fg.Cols(2).DataType = GetType(Date)

            fstyle = fg.Styles.Add("NoBorder")
            fstyle.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None

            ' The header block (rows 0-4) is borderless. Only row 5, holding the column headings,
            ' gets the Fillet border.
            rng_title = fg.GetCellRange(0, 0, 4, fg.Cols.Count - 1)
            rng_title.Style = fg.Styles("NoBorder")

            fstyle_celltitle = fg.Styles.Add("Border")
            fstyle_celltitle.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Fillet

            rng_celltitle = fg.GetCellRange(5, 1, 5, fg.Cols.Count - 1)
            rng_celltitle.Style = fg.Styles("Border")

            ' Assigning Data to a range writes the value into each of its cells. With free merging
            ' on the fixed rows, equal neighbours in columns 2-3 then show as one wide value cell
            ' beside the label in column 1.
            rng_cellbez = fg.GetCellRange(0, 2, 0, 3)
            fg(0, 1) = "Bezeichnung"
            rng_cellbez.Data = FL_grid(zeile, 2)

            rng_cellbez = fg.GetCellRange(1, 2, 1, 3)
            fg(1, 1) = "Standort"
            ' Row indexes into fg_stamm, fg_GebAfa and fgSachKo are the stored code plus one. A
            ' stored 0 therefore reads row 1.
            rng_cellbez.Data = fg_stamm(FL_grid(zeile, 9) + 1, 1)

            rng_cellbez = fg.GetCellRange(2, 2, 2, 3)
            fg(2, 1) = "Kostenstelle"
            rng_cellbez.Data = FL_grid(zeile, 11)

            rng_cellbez = fg.GetCellRange(3, 2, 3, 3)
            fg(3, 1) = "Afa-Art"
            ' Column 17 holds the depreciation-type code, and an empty value means linear. A code
            ' outside 1-7 leaves the cell blank. For code 1, the rate from column 18 is appended
            ' with a "%" sign.
            If FL_grid(zeile, 17) = "" Then
                rng_cellbez.Data = "linear (bewegliche WG)"
            ElseIf FL_grid(zeile, 17) = "1" Then
                rng_cellbez.Data = "degressiv (bewegliche WG)    :" + FL_grid(zeile, 18) + "%"
            ElseIf FL_grid(zeile, 17) = "2" Then
                rng_cellbez.Data = "Leistungsafa"
            ElseIf FL_grid(zeile, 17) = "3" Then
                rng_cellbez.Data = "GWG"
            ElseIf FL_grid(zeile, 17) = "4" Then
                rng_cellbez.Data = "Gebäude-Afa :    " + fg_GebAfa(FL_grid(zeile, 20) + 1, 1)
            ElseIf FL_grid(zeile, 17) = "5" Then
                rng_cellbez.Data = "GWG > 150€ <= 1000€"
            ElseIf FL_grid(zeile, 17) = "6" Then
                rng_cellbez.Data = "keine Afa-Art"
            ElseIf FL_grid(zeile, 17) = "7" Then
                rng_cellbez.Data = "linear (immaterielle WG)"
            End If

            fg(0, 4) = "Inventar-Nr."
            fg(0, 5) = FL_grid(zeile, 1)

            fg(1, 4) = "Konto"
            ' CInt throws on a non-numeric account code. The outer handler then shows the error
            ' and nothing is output.
            fg(1, 5) = fgSachKo(CInt(FL_grid(zeile, 62)) + 1, 2)

            rng_cellbez = fg.GetCellRange(0, 7, 0, 8)
            rng_cellbez.Data = "Anschaffungskosten"
            ' A culture-dependent grouped format with two decimals, so 1234.5 becomes "1,234.50"
            ' under en-US and "1.234,50" under de-DE.
            fg(0, 9) = Format(CDbl(FL_grid(zeile, 6)), "##,##0.00")

            rng_cellbez = fg.GetCellRange(1, 7, 1, 8)
            rng_cellbez.Data = "Anschaffungsdatum"
            fg(1, 9) = FL_grid(zeile, 3)

            rng_cellbez = fg.GetCellRange(2, 7, 2, 8)
            rng_cellbez.Data = "Nutzungsdauer (Monate)"
            fg(2, 9) = FL_grid(zeile, 13)

            rng_cellbez = fg.GetCellRange(3, 7, 3, 8)
            rng_cellbez.Data = "Afa-Beginn"
            fg(3, 9) = FL_grid(zeile, 14)


            fg(0, 11) = "Erinnerungswert"
            fg(0, 12) = Format(CDbl(FL_grid(zeile, 59)), "##,##0.00")

            fg(1, 11) = "Schrottwert"
            fg(1, 12) = Format(CDbl(FL_grid(zeile, 16)), "##,##0.00")

            fg.Cols(1).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
            fg.Cols(2).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter

            fg(5, 1) = "Wertstellung"
            fg(5, 2) = "Bewegung"
            fg(5, 3) = "Bewegungsart"
            fg(5, 4) = "Buchwert t-1"
            fg(5, 5) = "Zugang"
            fg(5, 6) = "Abgang"
            fg(5, 7) = "Umbuchung"
            fg(5, 8) = "Abschreibung"
            fg(5, 9) = "Sonder-Afa"
            fg(5, 10) = "Zuschreibung"
            fg(5, 11) = "Buchwert"
            fg(5, 12) = "Histor. AK"

            For i As Integer = 1 To fg_K.Rows.Count - 1
                fg(i + 5, 1) = fg_K(i, 1)
                fg(i + 5, 2) = fg_K(i, 2)
                fg(i + 5, 3) = fg_K(i, 3)
                fg(i + 5, 4) = fg_K(i, 13)

                ' Zero amounts for additions, disposals and write-ups are left blank. Transfer,
                ' depreciation and special depreciation are always written, even when zero.
                If fg_K(i, 31) <> 0 Then
                    fg(i + 5, 5) = fg_K(i, 31)
                End If

                If fg_K(i, 33) <> 0 Then
                    fg(i + 5, 6) = fg_K(i, 33)
                End If

                fg(i + 5, 7) = fg_K(i, 10)
                ' Ordinary depreciation is the total in column 26 minus the special part in column
                ' 22, so each amount appears in only one of the two columns.
                fg(i + 5, 8) = fg_K(i, 26) - fg_K(i, 22)
                fg(i + 5, 9) = fg_K(i, 22)
                If fg_K(i, 28) <> 0 Then
                    fg(i + 5, 10) = fg_K(i, 28)
                End If
                ' Closing book value = previous value + additions - disposals + transfers - total
                ' depreciation + write-ups. For example, 1000 + 200 - 0 + 0 - 150 + 0 = 1050.
                fg(i + 5, 11) = fg_K(i, 13) + fg_K(i, 31) - fg_K(i, 33) + fg_K(i, 10) - fg_K(i, 26) + fg_K(i, 28)
                fg(i + 5, 12) = fg_K(i, 12)
            Next

            fstyle1 = fg.Styles.Add("FormatK")
            fstyle1.Format = "N2"
            fstyle1.DataType = GetType(Decimal)

            ' The N2 decimal style covers only the amount block, from row 6 and column 4 onward,
            ' so the date and text columns keep their own formatting.
            rng_format = fg.GetCellRange(6, 4, fg.Rows.Count - 1, fg.Cols.Count - 1)
            rng_format.Style = fg.Styles("FormatK")

            If (Berechnen_Index1 = 1) Then
                Dim PrintDocument As System.Drawing.Printing.PrintDocument = fg.PrintParameters.PrintDocument
                With PrintDocument.DefaultPageSettings
                    .Landscape = True
                    .Margins.Left = 15
                    .Margins.Right = 15
                End With

                fgfirma.LoadGrid(Firma_Speicherort, C1.Win.C1FlexGrid.FileFormatEnum.Excel, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
                ' The company name is read at row firmenindex without the +1 offset used by the
                ' other lookups.
                Kopfzeile = fgfirma(firmenindex, 1)

                ' The footer holds a line break, today's short date, and "Seite {0} / {1}", whose
                ' placeholders PrintGrid fills with the page number and page count.
                Dim param As Object = vbLf & Format(Date.Now, "d") & vbTab & vbTab & "Seite {0} / {1}"

                Dim frm As System.Windows.Forms.Form = fg.PrintParameters.PrintPreviewDialog
                frm.StartPosition = System.Windows.Forms.FormStartPosition.Manual
                frm.WindowState = System.Windows.Forms.FormWindowState.Maximized
                fg.Select(0, 0, 0, 0)

                fg.PrintParameters.HeaderFont = New Font("Tahoma", 12, FontStyle.Bold)

                ' Berechnen_Index2 = 0 prints straight away, fitted to the page width. Any other
                ' value opens the maximized preview dialog configured above.
                If Berechnen_Index2 = 0 Then
                    fg.PrintGrid("Anlagenkartei", C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth, "Anlagenkartei   " & Kopfzeile, param)
                Else
                    fg.PrintGrid("Anlagenkartei", C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, "Anlagenkartei   " & Kopfzeile, param)
                End If

            ElseIf (Berechnen_Index1 = 3) Then
                ' All rows become normal rows before the Excel save.
                fg.Rows.Fixed = 0
                ' The save is retried while it throws, and each failure asks the user to close the
                ' open workbook. Cancel leaves the method without opening anything.
                Do
                    Try
                        fehlermeldung = False
                        fg.SaveExcel(filename, C1.Win.C1FlexGrid.FileFlags.SaveMergedRanges)
                    Catch
                        fehlermeldung = True
                        Dim msg As Object = MsgBox("Schließen Sie bitte die geöffnete Datei Anlagenkartei.xls", vbOKCancel)
                        If msg = vbCancel Then
                            Exit Sub
                        End If
                    End Try
                Loop While (fehlermeldung)

                ' The saved workbook is reloaded with C1Excel only to switch its first sheet to
                ' landscape. It is then saved again and opened with the application registered for
                ' .xls.
                book.Load(filename)

                Dim xlsheet As C1.C1Excel.XLSheet = book.Sheets(0)

                Dim ps As C1.C1Excel.XLPrintSettings = xlsheet.PrintSettings
                ps.Landscape = True
                book.Save(filename)
                Process.Start(filename)

            ElseIf Berechnen_Index1 = 2 Then
                fg.Rows.Fixed = 6
                fg.Select(0, 0, 0, 0)
                Dim row As Integer
                Dim col As Integer
                Dim RowPerPage As Integer = 40
                Dim ColPerPage As Integer = fg.Cols.Count
                ' Every data row whose index is a multiple of 40 (40, 80, …) is tagged "*", and
                ' all other rows are cleared.
                For row = fg.Rows.Fixed To fg.Rows.Count - 1
                    fg.Rows(row).UserData = IIf(row Mod RowPerPage = 0, "*", Nothing)
                Next

                ' ColPerPage equals the column count, so columns 1-12 never reach a multiple of it
                ' and none are tagged.
                For col = fg.Cols.Fixed To fg.Cols.Count - 1
                    fg.Cols(col).UserData = IIf(col Mod ColPerPage = 0, "*", Nothing)
                Next

                Dim pdf As FlexPdfCreator = New FlexPdfCreator(fg, "", "", True)
                pdf.Save(1)

            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

End Module
