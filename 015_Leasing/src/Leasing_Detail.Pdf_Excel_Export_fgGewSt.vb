' Exports whichever of five result grids Combo5 selects to PDF or Excel, and filters and clears
' entries in the fgGewSt grid. Both export handlers build the form fields Fußzeile and Kopfzeile
' from option rows in column 1 of fgVW. They may also ask the ÜbSchrift dialog for an extra
' headline, and then branch on Combo5.SelectedIndex to pick the grid. The KeyPressEdit and
' LeaveCell handlers of fgGewSt share the field inhalt, which the comma check reads and LeaveCell
' empties. The Delete handler sets löschen only while it clears a row and re-sorts.
Imports C1.Win.C1FlexGrid

Partial Public Class Leasing_Detail
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Index 1 and index 5 both export fgEffzins. Any exception ends the export and is shown in a
    ''' message box.
    ''' </summary>
    Private Sub PDF_Export_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PDF_Export.Click
        Try
            ' docname is kept in a form-level field and can appear in both the footer and the
            ' header.
            docname = "Leasing - Gesamtkosten und Effektivzins" & Programmname & "     " & Dateiname
            Fußzeile = ""
            ' A fgVW row counts as switched on when its column 1 holds any non-empty text. The
            ' switch and the printed text are not always the same row: flag 15 adds the row 2
            ' text, flag 13 adds the row 11 text, and flag 16 prints its own value.
            If Convert.ToString(fgVW(14, 1)) <> "" Then
                Fußzeile = docname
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
            ' Fußtext is always appended, so with every flag off the footer is Chr(13) followed by
            ' Fußtext.
            Fußzeile = Fußzeile + Chr(13) + Fußtext
            Extra_Headline = ""

            ' The dialog opens only when fgVW(22,1) is exactly "1". If its text box is left empty,
            ' Extra_Headline stays "".
            If fgVW(22, 1) = "1" Then 'in VW Extra_Headline abfragen!
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If
            Kopfzeile = ""
            ' Trim makes a headline made only of spaces count as empty.
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = Extra_Headline
            End If
            ' Lines are joined with Chr(13). Without an extra headline, the header therefore
            ' starts with Chr(13) before the row 2 text.
            If Convert.ToString(fgVW(17, 1)) <> "" Then
                Kopfzeile = (Kopfzeile + Chr(13)) + fgVW(2, 1)
            End If

            If Convert.ToString(fgVW(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(13) + docname
            End If
            If Convert.ToString(fgVW(18, 1)) <> "" Then
                Kopfzeile = (Kopfzeile + Chr(13)) + fgVW(18, 1)
            End If
            If Convert.ToString(fgVW(19, 1)) <> "" Then
                Kopfzeile = (Kopfzeile + Chr(13)) + fgVW(19, 1)
            End If
            If Combo5.SelectedIndex = 0 Then
                fg.Rows.Fixed = 1
                Dim seite As Integer = 40

                ' Moves the selection to the single cell 0,0 before the grid is handed to the PDF
                ' creator.
                fg.Select(0, 0, 0, 0)
                Dim zeilen_proseite As Integer

                zeilen_proseite = fg.Cols.Count
                ' Rows whose index is a multiple of 40 get "*" and all other rows get Nothing. For
                ' example, in a grid of 95 rows, rows 40 and 80 are marked.
                For i As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
                    fg.Rows(i).UserData = IIf((i Mod seite = 0), "*", Nothing)
                Next
                ' The divisor is the column count and i stays below it, so only column 0 can be
                ' marked, and only when Cols.Fixed is 0. With 6 columns and 1 fixed, i runs from 1
                ' to 5 and no column is marked.
                For i As Integer = fg.Cols.Fixed To fg.Cols.Count - 1
                    fg.Cols(i).UserData = IIf((i Mod zeilen_proseite = 0), "*", Nothing)
                Next
                Dim pdf As FlexPdfCreator
                ' fg and fgEffzins are created with True and saved with Save(1). fgG, fgSteu and
                ' fgnSt use False and Save(0).
                pdf = New FlexPdfCreator(fg, Kopfzeile, Fußzeile, True)
                pdf.Save(1)
            ElseIf Combo5.SelectedIndex = 1 Or Combo5.SelectedIndex = 5 Then
                fgEffzins.Rows.Fixed = 1
                Dim seite As Integer = 40

                fgEffzins.Select(0, 0, 0, 0)
                Dim zeilen_proseiteW As Integer

                zeilen_proseiteW = fgEffzins.Cols.Count
                For i As Integer = fgEffzins.Rows.Fixed To fgEffzins.Rows.Count - 1
                    fgEffzins.Rows(i).UserData = IIf((i Mod seite = 0), "*", Nothing)
                Next
                For i As Integer = fgEffzins.Cols.Fixed To fgEffzins.Cols.Count - 1
                    fgEffzins.Cols(i).UserData = IIf((i Mod zeilen_proseiteW = 0), "*", Nothing)
                Next
                Dim pdf As FlexPdfCreator
                pdf = New FlexPdfCreator(fgEffzins, Kopfzeile, Fußzeile, True)
                pdf.Save(1)
            ElseIf Combo5.SelectedIndex = 2 Then
                fgG.Rows.Fixed = 1
                Dim seite As Integer = 40

                fgG.Select(0, 0, 0, 0)
                Dim zeilen_proseite As Integer

                zeilen_proseite = fgG.Cols.Count
                For i As Integer = fgG.Rows.Fixed To fgG.Rows.Count - 1
                    fgG.Rows(i).UserData = IIf((i Mod seite = 0), "*", Nothing)
                Next
                For i As Integer = fgG.Cols.Fixed To fgG.Cols.Count - 1
                    fgG.Cols(i).UserData = IIf((i Mod zeilen_proseite = 0), "*", Nothing)
                Next
                Dim pdf As FlexPdfCreator
                pdf = New FlexPdfCreator(fgG, Kopfzeile, Fußzeile, False)
                pdf.Save(0)
            ElseIf Combo5.SelectedIndex = 3 Then
                fgSteu.Rows.Fixed = 1
                Dim seite As Integer = 40

                fgSteu.Select(0, 0, 0, 0)
                Dim zeilen_proseite As Integer

                zeilen_proseite = fgSteu.Cols.Count
                For i As Integer = fgSteu.Rows.Fixed To fgSteu.Rows.Count - 1
                    fgSteu.Rows(i).UserData = IIf((i Mod seite = 0), "*", Nothing)
                Next
                For i As Integer = fgSteu.Cols.Fixed To fgSteu.Cols.Count - 1
                    fgSteu.Cols(i).UserData = IIf((i Mod zeilen_proseite = 0), "*", Nothing)
                Next
                Dim pdf As FlexPdfCreator
                pdf = New FlexPdfCreator(fgSteu, Kopfzeile, Fußzeile, False)
                pdf.Save(0)
            ElseIf Combo5.SelectedIndex = 4 Then
                fgnSt.Rows.Fixed = 1
                Dim seite As Integer = 40

                fgnSt.Select(0, 0, 0, 0)
                Dim zeilen_proseite As Integer

                zeilen_proseite = fgnSt.Cols.Count
                For i As Integer = fgnSt.Rows.Fixed To fgnSt.Rows.Count - 1
                    fgnSt.Rows(i).UserData = IIf((i Mod seite = 0), "*", Nothing)
                Next
                For i As Integer = fgnSt.Cols.Fixed To fgnSt.Cols.Count - 1
                    fgnSt.Cols(i).UserData = IIf((i Mod zeilen_proseite = 0), "*", Nothing)
                Next
                Dim pdf As FlexPdfCreator
                pdf = New FlexPdfCreator(fgnSt, Kopfzeile, Fußzeile, False)
                pdf.Save(0)
            End If

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub ToolStripExcel_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExcel.Click
        Try
            docname = "Leasing - Gesamtkosten und Effektivzins" & Programmname & "     " & Dateiname
            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then
                ' "&L", "&D", "&R", "&P" and "&N" are Excel header and footer codes: left section,
                ' current date, right section, page number and total pages.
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
            ' The last footer line holds the date on the left and "Seite: page/total" on the
            ' right.
            Fußzeile = Fußzeile + Chr(13) + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"

            Extra_Headline = ""

            If fgVW(22, 1) = "1" Then 'in VW Extra_Headline abfragen!

                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If

            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then
                ' Unlike the PDF header, each part here carries Excel section codes, so the same
                ' flags yield different text.
                Kopfzeile = "&L" & Extra_Headline
            End If
            ' This header line is controlled by flag 17, the same flag the PDF header uses for the
            ' same text.
            If Convert.ToString(fgVW(17, 1)) <> "" Then
                ' Here "&L" is placed in front of everything built so far. With an extra headline,
                ' the text therefore begins with "&L" twice.
                Kopfzeile = ("&L" + Kopfzeile + Chr(13)) + fgVW(2, 1)
            End If


            If Convert.ToString(fgVW(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile & Chr(13) & docname
            End If
            If Convert.ToString(fgVW(18, 1)) <> "" Then
                Kopfzeile = (Kopfzeile + Chr(13)) + fgVW(18, 1)
            End If
            If Convert.ToString(fgVW(19, 1)) <> "" Then
                Kopfzeile = (Kopfzeile + Chr(13)) + fgVW(19, 1)
            End If

            If Combo5.SelectedIndex = 0 Then
                ' Column 1 is typed as DateTime before export so its values are passed as dates.
                fg.Cols(1).DataType = GetType(System.DateTime)
                ExcelExport1.Excel_Export(fg, Excel_Speicherort, True)

            ElseIf Combo5.SelectedIndex = 1 Or Combo5.SelectedIndex = 5 Then
                fgEffzins.Cols(1).DataType = GetType(System.DateTime)
                ExcelExport1.Excel_Export(fgEffzins, Excel_Speicherort, True)
            ElseIf Combo5.SelectedIndex = 2 Then
                ' fgG keeps its dates in rows rather than in a column, so rows 2, 3 and 9 are
                ' typed instead. fgSteu is exported without any type change.
                fgG.Rows(2).DataType = GetType(System.DateTime)
                fgG.Rows(3).DataType = GetType(System.DateTime)
                fgG.Rows(9).DataType = GetType(System.DateTime)
                ExcelExport1.Excel_Export(fgG, Excel_Speicherort, True)

            ElseIf Combo5.SelectedIndex = 3 Then
                ExcelExport1.Excel_Export(fgSteu, Excel_Speicherort, True)
            ElseIf Combo5.SelectedIndex = 4 Then
                fgnSt.Cols(1).DataType = GetType(System.DateTime)
                ExcelExport1.Excel_Export(fgnSt, Excel_Speicherort, True)
            End If

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Pressing Delete empties the current row of fgGewSt, resets its style and re-sorts the grid.
    ''' </summary>
    Public Sub fgGewSt_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgGewSt.KeyDown

        Try
            If e.KeyCode = Keys.Delete Then

                löschen = True

                ' The loop starts at 1, so column 0 of the row keeps its content.
                For i = 1 To fgGewSt.Cols.Count - 1

                    fgGewSt.Item(fgGewSt.Row, i) = ""

                Next

                Dim c1 As CellRange = fgGewSt.GetCellRange(fgGewSt.Row, 1, fgGewSt.Row, fgGewSt.Cols.Count - 1)
                ' The whole emptied row, from column 1 to the last column, gets the "white" style.
                c1.Style = fgGewSt.Styles("white")
                ' The rows are re-sorted numerically by column 1 after the row has been emptied.
                sortiergrid_Zahl(fgGewSt, 1)
                löschen = False

            End If

        Catch ex As Exception

            ' löschen is reset here too, so a failure while clearing or sorting does not leave the
            ' flag set.
            löschen = False
            ' Errors go to the TTs status text instead of a message box.
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Filters keystrokes while a cell of fgGewSt is edited. Column 1 takes digits only, columns 2
    ''' to 4 take digits and one comma, and other columns are not filtered.
    ''' </summary>
    Public Sub fgGewSt_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgGewSt.KeyPressEdit


        Try

            Dim a = Asc(e.KeyChar)

            If e.Col = 1 Then
                ' Chr(8) is Backspace and Chr(127) is Delete, so both editing keys pass.
                If (e.KeyChar <> "0" And e.KeyChar <> "1" And e.KeyChar <> "2" And e.KeyChar <> "3" And e.KeyChar <> "4" And e.KeyChar <> "5" And e.KeyChar <> "6" And e.KeyChar <> "7" And e.KeyChar <> "8" And e.KeyChar <> "9" And e.KeyChar <> Chr(127) And e.KeyChar <> Chr(8)) Then
                    e.Handled = True
                    ' A rejected key in column 1 is both marked handled and cleared. A rejected
                    ' key in columns 2 to 4 is only marked handled.
                    e.KeyChar = Nothing
                End If
            ElseIf e.Col = 2 Or e.Col = 3 Or e.Col = 4 Then
                If (e.KeyChar <> "0" And e.KeyChar <> "1" And e.KeyChar <> "2" And e.KeyChar <> "3" And e.KeyChar <> "4" And e.KeyChar <> "5" And e.KeyChar <> "6" And e.KeyChar <> "7" And e.KeyChar <> "8" And e.KeyChar <> "9" And e.KeyChar <> ",") And e.KeyChar <> Chr(127) And e.KeyChar <> Chr(8) Then
                    e.Handled = True
                ElseIf e.KeyChar = "," Then
                    ' A comma is refused when inhalt is still empty or already contains a comma.
                    ' For example, with inhalt "3,5" the scan finds "," at index 1 and the key is
                    ' dropped.
                    If Len(inhalt) = 0 Then
                        e.Handled = True
                        e.KeyChar = Nothing
                        Exit Sub

                    Else
                        Dim laenge As Integer = Len(inhalt)
                        For j As Integer = 0 To Len(inhalt) - 1
                            If inhalt.Substring(j, 1) = "," Then
                                e.Handled = True
                                e.KeyChar = Nothing
                                Exit Sub
                            End If
                        Next
                    End If
                End If
            End If

            ' Every key that does not leave through Exit Sub gets here, including keys rejected
            ' above. It marks the data as changed and passes inhalt and the key to zahl.
            datenänderung = True

            zahl(inhalt, e.KeyChar)

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub

    Private Sub fgGewSt_cellleave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgGewSt.LeaveCell
        ' Emptying inhalt when the cell is left starts the comma check fresh for the next cell.
        inhalt = ""
    End Sub
End Class
