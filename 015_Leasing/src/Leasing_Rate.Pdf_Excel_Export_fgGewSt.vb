' Exports the leasing grid chosen in Combo5 to PDF or Excel, and controls editing in the fgGewSt
' grid. Both export handlers build a header and a footer from flag and value cells in column 1 of
' fgVW. They can ask for an extra headline through the ÜbSchrift dialog and store the texts in
' Kopfzeile and Fußzeile. They then hand one grid to FlexPdfCreator or Excel_Export. For fgGewSt,
' KeyPressEdit filters typed characters per column using the shared inhalt text, and LeaveCell
' clears inhalt so each cell starts fresh. KeyDown clears a whole row on Delete while löschen is
' set.
Partial Public Class Leasing_Rate
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Combo5 picks the grid: 0 is fg, 1 and 5 are fgEffzins, 2 is fgG, 3 is fgSteu and 4 is fgnSt.
    ''' Any other index, such as -1 with nothing selected, exports nothing and shows no message. An
    ''' exception in any step is shown to the user in a message box.
    ''' </summary>
    Private Sub PDF_Export_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PDF_Export.Click
        Try
            Dim j, k, Selectrow, Colzahl As Integer

            docname = "Leasing - Rate" & Programmname & "     " & Dateiname
            ' Each footer line is appended only when its flag cell in fgVW column 1 is non-empty.
            ' Flag row 15 adds the value of row 2 and flag row 13 adds row 11, while row 16 is
            ' both flag and value. Each append starts with Cr, so with only flag 15 set the footer
            ' is Cr, the row 2 value, Cr, then Fußtext.
            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then
                Fußzeile = docname
            End If
            If Convert.ToString(fgVW(15, 1)) <> "" Then
                Fußzeile = Fußzeile + ControlChars.Cr + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(13, 1)) <> "" Then
                Fußzeile = Fußzeile + ControlChars.Cr + fgVW(11, 1)
            End If
            If Convert.ToString(fgVW(16, 1)) <> "" Then
                Fußzeile = Fußzeile + ControlChars.Cr + fgVW(16, 1)
            End If


            ' Fußtext is always the last footer line, even when no flag is set.
            Fußzeile += ControlChars.Cr & Fußtext


            '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            Extra_Headline = ""
            ' The headline dialog opens only when fgVW(22,1) is exactly "1". A whitespace-only
            ' entry is stored but then dropped by the Trim check below.
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If

            ' The header is built in this order: headline, row 2 value (flag 17), docname (flag
            ' 3), then the values of rows 18 and 19.
            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = Extra_Headline
            End If

            If Convert.ToString(fgVW(17, 1)) <> "" Then
                Kopfzeile = Kopfzeile + ControlChars.Cr + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile + ControlChars.Cr & docname
            End If
            If Convert.ToString(fgVW(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + ControlChars.Cr + fgVW(18, 1)
            End If
            If Convert.ToString(fgVW(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + ControlChars.Cr + fgVW(19, 1)
            End If

            If Combo5.SelectedIndex = 0 Then
                ' One fixed row makes row 0 the heading row. Select(0,0,0,0) reduces the selection
                ' to the single top-left cell before export.
                fg.Rows.Fixed = 1
                fg.Select(0, 0, 0, 0)
                Selectrow = 40
                Colzahl = fg.Cols.Count
                ' Rows whose index is a multiple of Selectrow get "*" in UserData, and every other
                ' row is reset to Nothing, so marks from an earlier export do not remain. With 100
                ' rows, rows 40 and 80 are marked.
                For j = fg.Rows.Fixed To fg.Rows.Count - 1
                    fg.Rows(j).UserData = IIf(j Mod Selectrow = 0, "*", Nothing)
                Next
                ' Because k stays below Cols.Count, k Mod Colzahl equals k. So only column 0 can
                ' get the mark, and only when Cols.Fixed is 0; every other column's UserData
                ' becomes Nothing.
                For k = fg.Cols.Fixed To fg.Cols.Count - 1
                    fg.Cols(k).UserData = IIf(k Mod Colzahl = 0, "*", Nothing)
                Next

                ' fg and fgEffzins pass True and call Save(1).
                Dim PdfPrint1 As New FlexPdfCreator(fg, Kopfzeile, Fußzeile, True)
                PdfPrint1.Save(1)
                Exit Sub
            End If

            ' Indexes 1 and 5 share the same preparation, applied to fgEffzins.
            If (Combo5.SelectedIndex = 1) Or (Combo5.SelectedIndex = 5) Then
                fgEffzins.Rows.Fixed = 1
                fgEffzins.Select(0, 0, 0, 0)
                Selectrow = 40
                Colzahl = fgEffzins.Cols.Count
                For j = fgEffzins.Rows.Fixed To fgEffzins.Rows.Count - 1
                    fgEffzins.Rows(j).UserData = IIf(j Mod Selectrow = 0, "*", Nothing)
                Next
                For k = fgEffzins.Cols.Fixed To fgEffzins.Cols.Count - 1
                    fgEffzins.Cols(k).UserData = IIf(k Mod Colzahl = 0, "*", Nothing)
                Next

                Dim PdfPrint1 As New FlexPdfCreator(fgEffzins, Kopfzeile, Fußzeile, True)
                PdfPrint1.Save(1)
                Exit Sub
            End If

            If Combo5.SelectedIndex = 2 Then
                fgG.Rows.Fixed = 1
                fgG.Select(0, 0, 0, 0)
                Selectrow = 40
                Colzahl = fgG.Cols.Count
                For j = fgG.Rows.Fixed To fgG.Rows.Count - 1
                    fgG.Rows(j).UserData = IIf(j Mod Selectrow = 0, "*", Nothing)
                Next
                For k = fgG.Cols.Fixed To fgG.Cols.Count - 1
                    fgG.Cols(k).UserData = IIf(k Mod Colzahl = 0, "*", Nothing)
                Next
                ' fgG, fgSteu and fgnSt pass False and call Save(0), unlike the first two cases.
                Dim PdfPrint1 As New FlexPdfCreator(fgG, Kopfzeile, Fußzeile, False)
                PdfPrint1.Save(0)
                Exit Sub
            End If

            If Combo5.SelectedIndex = 3 Then
                fgSteu.Rows.Fixed = 1
                fgSteu.Select(0, 0, 0, 0)
                Selectrow = 40
                Colzahl = fgSteu.Cols.Count
                For j = fgSteu.Rows.Fixed To fgSteu.Rows.Count - 1
                    fgSteu.Rows(j).UserData = IIf(j Mod Selectrow = 0, "*", Nothing)
                Next
                For k = fgSteu.Cols.Fixed To fgSteu.Cols.Count - 1
                    fgSteu.Cols(k).UserData = IIf(k Mod Colzahl = 0, "*", Nothing)
                Next

                Dim PdfPrint1 As New FlexPdfCreator(fgSteu, Kopfzeile, Fußzeile, False)
                PdfPrint1.Save(0)
                Exit Sub
            End If

            If Combo5.SelectedIndex = 4 Then
                fgnSt.Rows.Fixed = 1
                fgnSt.Select(0, 0, 0, 0)
                Selectrow = 40
                Colzahl = fgnSt.Cols.Count
                For j = fgnSt.Rows.Fixed To fgnSt.Rows.Count - 1
                    fgnSt.Rows(j).UserData = IIf(j Mod Selectrow = 0, "*", Nothing)
                Next
                For k = fgnSt.Cols.Fixed To fgnSt.Cols.Count - 1
                    fgnSt.Cols(k).UserData = IIf(k Mod Colzahl = 0, "*", Nothing)
                Next

                Dim PdfPrint1 As New FlexPdfCreator(fgnSt, Kopfzeile, Fußzeile, False)
                PdfPrint1.Save(0)
                Exit Sub
            End If


        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
            Exit Sub
        End Try
    End Sub



    ''' <summary>
    ''' Uses the same flags and order as the PDF export. The texts carry Excel header and footer
    ''' codes: &amp;L left section, &amp;D date, &amp;R right section, &amp;P page number and &amp;N
    ''' page count.
    ''' </summary>
    Private Sub ToolStripExcel_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExcel.Click

        Try

            docname = "Leasing - Rate" & Programmname & "     " & Dateiname
            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then
                ' The left-section code starts the footer only when flag row 14 is set.
                Fußzeile = "&L" + docname
            End If
            If Convert.ToString(fgVW(15, 1)) <> "" Then
                Fußzeile = Fußzeile + ControlChars.Cr + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(13, 1)) <> "" Then
                Fußzeile = Fußzeile + ControlChars.Cr + fgVW(11, 1)
            End If
            If Convert.ToString(fgVW(16, 1)) <> "" Then
                Fußzeile = Fußzeile + ControlChars.Cr + fgVW(16, 1)
            End If


            Fußzeile += ControlChars.Cr & Fußtext
            ' On page 2 of 5 the last footer line shows the date on the left and "Seite: 2/5" on
            ' the right.
            Fußzeile += ControlChars.Cr + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"

            '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            Extra_Headline = ""
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If

            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then
                ' A headline starts the header with the left-section code.
                Kopfzeile = "&L" + Extra_Headline
            End If

            If Convert.ToString(fgVW(17, 1)) <> "" Then
                ' Prepends "&L" again, so the header starts with a left-section code whether or
                ' not a headline was set. The second-settings line is gated by flag row 17, the
                ' same flag the PDF header uses.
                Kopfzeile = "&L" + Kopfzeile + ControlChars.Cr + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile + ControlChars.Cr & docname
            End If
            If Convert.ToString(fgVW(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + ControlChars.Cr + fgVW(18, 1)
            End If
            If Convert.ToString(fgVW(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + ControlChars.Cr + fgVW(19, 1)
            End If
            ' Kopfzeile and Fußzeile are not passed to Excel_Export; they are only assigned to
            ' variables declared outside this method. Before export, column 1 of fg, fgEffzins and
            ' fgnSt is typed as DateTime.
            If Combo5.SelectedIndex = 0 Then
                fg.Cols(1).DataType = GetType(System.DateTime)
                Excel_Export(fg, Excel_Speicherort, True)
                Exit Sub
            End If

            If (Combo5.SelectedIndex = 1) Or (Combo5.SelectedIndex = 5) Then
                fgEffzins.Cols(1).DataType = GetType(System.DateTime)
                Excel_Export(fgEffzins, Excel_Speicherort, True)
                Exit Sub
            End If

            If Combo5.SelectedIndex = 2 Then
                ' For fgG, rows 2, 3 and 9 are typed as DateTime rather than a column.
                fgG.Rows(2).DataType = GetType(System.DateTime)
                fgG.Rows(3).DataType = GetType(System.DateTime)
                fgG.Rows(9).DataType = GetType(System.DateTime)
                Excel_Export(fgG, Excel_Speicherort, True)
                Exit Sub
            End If

            If Combo5.SelectedIndex = 3 Then
                ' fgSteu is exported without changing any data type.
                Excel_Export(fgSteu, Excel_Speicherort, True)
                Exit Sub
            End If

            If Combo5.SelectedIndex = 4 Then
                fgnSt.Cols(1).DataType = GetType(System.DateTime)
                Excel_Export(fgnSt, Excel_Speicherort, True)
                Exit Sub
            End If


        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
            Exit Sub
        End Try
    End Sub


    Public Sub fgGewSt_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgGewSt.KeyDown
        Try

            Dim srange As C1.Win.C1FlexGrid.CellRange

            ' Delete in any cell empties the entire current row.
            If e.KeyCode = Keys.Delete Then
                ' löschen stays True while the row is cleared and sortiergrid_Zahl runs. The Catch
                ' block also resets it, so a failure does not leave it set.
                löschen = True
                ' Starting at 1 leaves column 0 of the row untouched.
                For i = 1 To fgGewSt.Cols.Count - 1
                    fgGewSt(fgGewSt.Row, i) = ""
                Next
                srange = fgGewSt.GetCellRange(fgGewSt.Row, 1, fgGewSt.Row, fgGewSt.Cols.Count - 1)
                ' The "white" style replaces any earlier style on the cleared cells.
                srange.Style = fgGewSt.Styles("white")
                ' Called with column 1 after the row has been emptied.
                sortiergrid_Zahl(fgGewSt, 1)
                löschen = False
            End If


        Catch ex As Exception
            löschen = False
            ' Errors here go to TTs instead of a message box.
            TTs.Text = "Fehler: " & ex.Message
            Exit Sub
        End Try

    End Sub

    Public Sub fgGewSt_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgGewSt.KeyPressEdit
        Try
            Dim zeichencode As Object
            Dim Zeichenlänge, i As Integer


            zeichencode = Asc(e.KeyChar)
            ' Column 1 accepts only digits, DEL (127) and Backspace (8). Any other key is marked
            ' handled and blanked.
            If e.Col = 1 Then
                If e.KeyChar = "0" Or e.KeyChar = "1" Or
                e.KeyChar = "2" Or
                e.KeyChar = "3" Or
                e.KeyChar = "4" Or
                e.KeyChar = "5" Or
                e.KeyChar = "6" Or
                e.KeyChar = "7" Or
                e.KeyChar = "8" Or
                e.KeyChar = "9" Or
                e.KeyChar = Chr(127) Or
                e.KeyChar = Chr(8) Then
                Else
                    e.Handled = True
                    e.KeyChar = ""
                End If
            ElseIf e.Col = 2 Or e.Col = 3 Or e.Col = 4 Then

                ' Columns 2 to 4 also accept a comma as decimal separator; column 0 and columns
                ' beyond 4 are not filtered at all.
                If Not (e.KeyChar = "," Or
                e.KeyChar = "0" Or
                e.KeyChar = "1" Or
                e.KeyChar = "2" Or
                e.KeyChar = "3" Or
                e.KeyChar = "4" Or
                e.KeyChar = "5" Or
                e.KeyChar = "6" Or
                e.KeyChar = "7" Or
                e.KeyChar = "8" Or
                e.KeyChar = "9" Or
                e.KeyChar = Chr(127) Or
                    e.KeyChar = Chr(8)) Then
                    e.Handled = True
                ElseIf e.KeyChar = "," Then
                    ' A comma is rejected when inhalt is empty, so a value cannot start with one.
                    ' It is also rejected when inhalt already holds a comma: "12" followed by ","
                    ' is accepted, "12,5" followed by "," is not.
                    If Len(inhalt) = 0 Then
                        e.Handled = True
                        e.KeyChar = ""
                        Exit Sub
                    Else
                        Zeichenlänge = Len(inhalt)
                        For i = 0 To Len(inhalt) - 1
                            If inhalt.Substring(i, 1) = "," Then
                                e.Handled = True
                                e.KeyChar = ""
                                Exit Sub
                            End If
                        Next
                    End If
                End If
            End If
            ' Every key that is not a rejected comma reaches this point, including keys rejected
            ' above. The comma check depends on inhalt holding the current cell's text; this
            ' method reads inhalt and passes it to zahl but does not assign it.
            datenänderung = True
            zahl(inhalt, e.KeyChar)

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
            Exit Sub
        End Try
    End Sub

    Private Sub fgGewSt_cellleave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fgGewSt.LeaveCell
        ' Resetting on cell leave means a comma typed in one cell does not block a comma in the
        ' next cell.
        inhalt = ""
    End Sub


End Class
