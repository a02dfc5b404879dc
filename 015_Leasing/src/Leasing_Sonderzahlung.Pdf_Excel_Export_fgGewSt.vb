' Exports one of the form's grids to PDF or Excel, and filters and clears input in the fgGewSt
' grid. Both export handlers build header and footer text from flag cells in column 1 of fgVW,
' optionally add a headline typed into the ÜbSchrift dialog, and then pick the grid by
' Combo5.SelectedIndex. In fgGewSt, KeyPressEdit filters keys per column and checks commas against
' the form field inhalt. LeaveCell empties inhalt, so each cell starts with an empty buffer. The
' Delete key blanks the current row and calls sortiergrid_Zahl.
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid.Util
Partial Public Class Leasing_Sonderzahlung
    Inherits System.Windows.Forms.Form

    Private Sub PDF_Export_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles PDF_Export.Click
        Try
            ' docname combines the fixed title, Programmname and Dateiname, and is used in both
            ' the footer and the header.
            docname = "Leasing - Sonderzahlung" & Programmname & "     " & Dateiname
            Fußzeile = ""
            ' Each fgVW(n,1) test is a switch: a non-empty cell adds one vbCr-separated footer
            ' line. Row 14 adds docname, row 15 adds fgVW(2,1), row 13 adds fgVW(11,1) and row 16
            ' adds its own value. If row 14 is empty, the footer starts with a vbCr.
            If Convert.ToString(fgVW(14, 1)) <> "" Then
                Fußzeile = docname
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
            ' Fußtext is appended without a condition, so it is always the last footer line.
            Fußzeile = Fußzeile + vbCr + Fußtext

            Dim Halbe, y, x, zeile As Integer
            Extra_Headline = ""
            ' The ÜbSchrift dialog opens only when fgVW(22,1) is exactly "1". A non-empty typed
            ' headline becomes the first header line.
            If fgVW(22, 1) = "1" Then ' nach Überschrift abfragen
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If

            Kopfzeile = ""
            ' Trim means a headline of only spaces is ignored. The header switches work like the
            ' footer ones: row 17 adds fgVW(2,1), row 3 adds docname, and rows 18 and 19 add their
            ' own values.
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = Extra_Headline
            End If
            If Convert.ToString(fgVW(17, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW(2, 1)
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

            ' Combo5 selects the grid: 0 is fg, 1 and 5 are fgEffzins, 2 is fgG, 3 is fgSteu and 4
            ' is fgnSt. The first two choices pass True and call Save(1); the last three pass
            ' False and call Save(0). Each branch repeats the same preparation.
            If Combo5.SelectedIndex = 0 Then
                With fg
                    ' Each grid is set to one fixed row and its selection is moved to cell 0,0
                    ' before it is passed to FlexPdfCreator.
                    .Rows.Fixed = 1
                    .Select(0, 0, 0, 0)
                    Halbe = 40

                    x = .Cols.Count

                    ' A row whose index is a multiple of Halbe gets "*" in UserData, and every
                    ' other row is cleared. For example, with 100 rows, rows 40 and 80 are marked.
                    For zeile = .Rows.Fixed To .Rows.Count - 1
                        .Rows(zeile).UserData = IIf(zeile Mod Halbe = 0, "*", Nothing)
                    Next

                    ' x holds Cols.Count and y never reaches it, so only column 0 could get "*",
                    ' and only when Cols.Fixed is 0. For example, with 6 columns and one fixed,
                    ' columns 1 to 5 all get Nothing, which removes any earlier mark.
                    For y = .Cols.Fixed To .Cols.Count - 1
                        .Cols(y).UserData = IIf(y Mod x = 0, "*", Nothing)
                    Next
                End With

                Dim doc As New FlexPdfCreator(fg, Kopfzeile, Fußzeile, True)
                doc.Save(1)

            ElseIf Combo5.SelectedIndex = 1 Or Combo5.SelectedIndex = 5 Then
                With fgEffzins
                    .Rows.Fixed = 1
                    .Select(0, 0, 0, 0)
                    Halbe = 40

                    ' This branch does the same as the fg branch with x and y swapped: here y
                    ' holds the column count.
                    y = .Cols.Count

                    For zeile = .Rows.Fixed To .Rows.Count - 1
                        .Rows(zeile).UserData = IIf(zeile Mod Halbe = 0, "*", Nothing)
                    Next

                    For x = .Cols.Fixed To .Cols.Count - 1
                        .Cols(x).UserData = IIf(x Mod y = 0, "*", Nothing)
                    Next
                End With

                Dim doc As New FlexPdfCreator(fgEffzins, Kopfzeile, Fußzeile, True)
                doc.Save(1)

            ElseIf Combo5.SelectedIndex = 2 Then
                With fgG
                    .Rows.Fixed = 1
                    .Select(0, 0, 0, 0)
                    Halbe = 40

                    x = .Cols.Count

                    For zeile = .Rows.Fixed To .Rows.Count - 1
                        .Rows(zeile).UserData = IIf(zeile Mod Halbe = 0, "*", Nothing)
                    Next

                    For y = .Cols.Fixed To .Cols.Count - 1
                        .Cols(y).UserData = IIf(y Mod x = 0, "*", Nothing)
                    Next
                End With

                Dim doc As New FlexPdfCreator(fgG, Kopfzeile, Fußzeile, False)
                doc.Save(0)

            ElseIf Combo5.SelectedIndex = 3 Then
                With fgSteu
                    .Rows.Fixed = 1
                    .Select(0, 0, 0, 0)
                    Halbe = 40

                    y = .Cols.Count

                    For zeile = .Rows.Fixed To .Rows.Count - 1
                        .Rows(zeile).UserData = IIf(zeile Mod Halbe = 0, "*", Nothing)
                    Next

                    For x = .Cols.Fixed To .Cols.Count - 1
                        .Cols(x).UserData = IIf(x Mod y = 0, "*", Nothing)
                    Next
                End With

                Dim doc As New FlexPdfCreator(fgSteu, Kopfzeile, Fußzeile, False)
                doc.Save(0)

            ElseIf Combo5.SelectedIndex = 4 Then
                With fgnSt
                    .Rows.Fixed = 1
                    .Select(0, 0, 0, 0)
                    Halbe = 40

                    y = .Cols.Count

                    For zeile = .Rows.Fixed To .Rows.Count - 1
                        .Rows(zeile).UserData = IIf(zeile Mod Halbe = 0, "*", Nothing)
                    Next

                    For x = .Cols.Fixed To .Cols.Count - 1
                        .Cols(x).UserData = IIf(x Mod y = 0, "*", Nothing)
                    Next
                End With

                Dim doc As New FlexPdfCreator(fgnSt, Kopfzeile, Fußzeile, False)
                doc.Save(0)
            End If

        Catch ex As Exception
            ' A failure in header building, the dialog or PDF creation ends in this message box.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub ToolStripExcel_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripExcel.Click
        Try
            docname = "Leasing - Sonderzahlung" & Programmname & "     " & Dateiname
            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then
                ' The Excel variant embeds Excel header/footer codes, where &L starts the left
                ' section.
                Fußzeile = "&L" + docname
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

            ' Adds the print date (&D) and, in the right section (&R), "Seite: page/total" using
            ' &P and &N.
            Fußzeile = Fußzeile + vbCr + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"

            Extra_Headline = ""
            If fgVW(22, 1) = "1" Then ' nach Überschrift abfragen
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If

            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = "&L" + Extra_Headline
            End If
            If Convert.ToString(fgVW(17, 1)) <> "" Then
                ' When fgVW(17,1) is set, "&L" is put in front of the header built so far, even if
                ' it already starts with one.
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

            ' Uses the same grid choice as the PDF export. Setting DataType to DateTime on column
            ' 1, or on rows 2, 3 and 9 of fgG, makes the grid treat those cells as dates before
            ' export. fgSteu is exported unchanged. Kopfzeile and Fußzeile are not passed to this
            ' call and stay in the form fields.
            If Combo5.SelectedIndex = 0 Then
                fg.Cols(1).DataType = GetType(DateTime)
                ExcelExport1.Excel_Export(fg, Excel_Speicherort, True)
            ElseIf Combo5.SelectedIndex = 1 Or Combo5.SelectedIndex = 5 Then
                fgEffzins.Cols(1).DataType = GetType(DateTime)
                ExcelExport1.Excel_Export(fgEffzins, Excel_Speicherort, True)
            ElseIf Combo5.SelectedIndex = 2 Then
                fgG.Rows(2).DataType = GetType(DateTime)
                fgG.Rows(3).DataType = GetType(DateTime)
                fgG.Rows(9).DataType = GetType(DateTime)
                ExcelExport1.Excel_Export(fgG, Excel_Speicherort, True)
            ElseIf Combo5.SelectedIndex = 3 Then
                ExcelExport1.Excel_Export(fgSteu, Excel_Speicherort, True)
            ElseIf Combo5.SelectedIndex = 4 Then
                fgnSt.Cols(1).DataType = GetType(DateTime)
                ExcelExport1.Excel_Export(fgnSt, Excel_Speicherort, True)
            End If


        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub
    Sub fgGewSt_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgGewSt.KeyDown
        Try
            ' löschen is True only while the row is being cleared and sorted. The Catch also
            ' resets it, so an error cannot leave it set.
            If e.KeyCode = Keys.Delete Then
                löschen = True

                ' Rechenblatt löschen
                For i = 1 To fgGewSt.Cols.Count - 1
                    ' Column 0 is left as it is; columns 1 through the last are blanked in the
                    ' current row.
                    fgGewSt(fgGewSt.Row, i) = ""
                Next

                ' und zurück auf weiß
                Dim r As CellRange = fgGewSt.GetCellRange(fgGewSt.Row, 1, fgGewSt.Row, fgGewSt.Cols.Count - 1)
                ' Restores the "white" style on the cleared range; that style must exist in
                ' fgGewSt.Styles.
                r.Style = fgGewSt.Styles("white")

                ' sortiergrid_Zahl is called on column 1 only after the row has been emptied.
                sortiergrid_Zahl(fgGewSt, 1)
                löschen = False
            End If
        Catch ex As Exception
            löschen = False
            ' Errors here go to the TTs text instead of a message box.
            TTs.Text = "Fehler: " + ex.Message
        End Try
    End Sub

    Sub fgGewSt_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgGewSt.KeyPressEdit
        Try
            Dim ch = Asc(e.KeyChar)

            ' Column 1 accepts only digits, Delete (127) and Backspace (8). Any other key is
            ' marked handled and replaced by Chr(0).
            If e.Col = 1 Then
                If e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or
                    e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or _
                                    e.KeyChar = Chr(127) Or e.KeyChar = Chr(8) Then
                Else
                    e.Handled = True
                    e.KeyChar = Chr(0)
                End If
            ElseIf e.Col = 2 Or e.Col = 3 Or e.Col = 4 Then
                ' Columns 2 to 4 also allow a comma. Other keys are marked handled, but the
                ' character itself is not reset here.
                If e.KeyChar = "," Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or
                    e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or _
                                    e.KeyChar = Chr(127) Or e.KeyChar = Chr(8) Then
                Else
                    e.Handled = True
                End If

                ' A comma is refused when inhalt is empty (no leading comma) or already holds one,
                ' which allows at most one decimal separator. For example, with inhalt "12,5", a
                ' second comma is dropped and the method exits before zahl.
                If e.KeyChar = "," Then
                    If Len(inhalt) = 0 Then
                        e.Handled = True
                        e.KeyChar = Chr(0)
                        Exit Sub
                    Else
                        Dim Länge As Integer = Len(inhalt)
                        For lauf As Integer = 0 To Len(inhalt) - 1
                            If inhalt.Substring(lauf, 1) = "," Then
                                e.Handled = True
                                e.KeyChar = Chr(0)
                                Exit Sub
                            End If
                        Next
                    End If
                End If
            End If

            ' Every key that no comma check refused reaches this point, including characters
            ' already replaced by Chr(0), so zahl receives them too. Columns other than 1 to 4
            ' pass through unfiltered.
            datenänderung = True
            zahl(inhalt, e.KeyChar)
        Catch ex As Exception
            TTs.Text = "Fehler: " + ex.Message
        End Try
    End Sub

    Private Sub fgGewSt_cellleave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgGewSt.LeaveCell
        ' Emptying inhalt when leaving a cell makes the comma check in KeyPressEdit start from
        ' nothing in the next cell.
        inhalt = ""         ' Eingabefeld löschen
    End Sub

End Class
