' Exports the grid selected in Combo5 either to PDF through FlexPdfCreator or to Excel through
' ExcelExport1, and handles editing in the fgGewSt grid. Both export handlers first build the
' shared Kopfzeile and Fußzeile texts from flag cells in column 1 of fgVW, ask for an extra
' headline through ÜbSchrift when enabled, then branch on Combo5.SelectedIndex to pick fg,
' fgEffzins, fgG, fgSteu or fgnSt. For fgGewSt, the key-press handler filters typed characters and
' checks commas against the shared field inhalt, which zahl receives with each key and which the
' leave-cell handler resets. The Delete handler empties and resorts a row while the shared flag
' löschen is set.
Partial Public Class Leasing_Restwert
    Inherits System.Windows.Forms.Form

    Private Sub PDF_Export_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PDF_Export.Click
        Try

            Dim RS, CS As Integer
            ' docname is built first because both the footer (flag row 14) and the header (flag
            ' row 3) may include it.
            docname = "Leasing - Restwert" + Programmname + "     " + Dateiname


            'Kopfzeile
            'Fußzeilenabfrageeeee

            Fußzeile = ""

            ' Each line tests a flag cell in fgVW column 1 and appends text only if that cell is
            ' non-empty; flags 15 and 13 append the texts of rows 2 and 11, flag 16 appends its
            ' own text. If flag 14 is empty, the footer starts with vbCr.
            If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = docname
            If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(11, 1)
            If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(16, 1)
            ' Fußtext is appended unconditionally, so the footer always ends with it.
            Fußzeile = Fußzeile + vbCr + Fußtext


            'Kopfzeilenabfrageeeeeeee

            Extra_Headline = ""
            ' The dialog is shown modally only when fgVW(22,1) is "1"; Plus_Headline is read after
            ' it closes, and an empty text leaves Extra_Headline empty.
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If
            Kopfzeile = ""

            ' Header order: extra headline (skipped if only whitespace), row 2 text (flag 17),
            ' docname (flag 3), then the own texts of rows 18 and 19.
            If Trim(Extra_Headline) <> "" Then Kopfzeile = Extra_Headline
            If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr & docname
            If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
            If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)

            ' Index 0 exports fg, 1 and 5 fgEffzins, 2 fgG, 3 fgSteu, 4 fgnSt; the first two save
            ' in landscape, the rest in portrait. Any other index exports nothing.
            If Combo5.SelectedIndex = 0 Then

                ' One fixed row is forced before the markers are set, so the row loop below always
                ' starts at row 1.
                fg.Rows.Fixed = 1
                fg.Select(0, 0, 0, 0)
                Dim RM, CM, i, j As Integer
                RM = 40 'Linien alle 40 Zeilen

                RS = fg.Cols.Count
                For i = fg.Rows.Fixed To fg.Rows.Count - 1
                    ' Example with 100 rows: rows 40 and 80 get "*", every other data row gets
                    ' Nothing, replacing any earlier UserData.
                    fg.Rows(i).UserData = IIf(i Mod RM = 0, "*", Nothing)
                Next
                For j = fg.Cols.Fixed To fg.Cols.Count - 1
                    ' Because j stays below Cols.Count, j Mod Cols.Count equals j, so only column
                    ' 0 can receive "*", and only when no column is fixed.
                    fg.Cols(j).UserData = IIf(j Mod RS = 0, "*", Nothing)
                Next


                ' The landscape branches pass True here, the portrait branches pass False.
                Dim Pdf As New FlexPdfCreator(fg, Kopfzeile, Fußzeile, True)
                Pdf.Save(1)             ' 0 = Hochformat, 1 = Querformat 
                Exit Sub

            ElseIf Combo5.SelectedIndex = 1 Or Combo5.SelectedIndex = 5 Then

                fgEffzins.Rows.Fixed = 1
                fgEffzins.Select(0, 0, 0, 0)
                Dim RM, CM, i, j As Integer
                RM = 40 'Linien alle 40 Zeilen

                CM = fgEffzins.Cols.Count
                For i = fgEffzins.Rows.Fixed To fgEffzins.Rows.Count - 1
                    fgEffzins.Rows(i).UserData = IIf(i Mod RM = 0, "*", Nothing)
                Next
                For j = fgEffzins.Cols.Fixed To fgEffzins.Cols.Count - 1
                    fgEffzins.Cols(j).UserData = IIf(j Mod CM = 0, "*", Nothing)
                Next

                Dim Pdf As New FlexPdfCreator(fgEffzins, Kopfzeile, Fußzeile, True)
                Pdf.Save(1)             ' 0 = Hochformat, 1 = Querformat 
                Exit Sub
            ElseIf Combo5.SelectedIndex = 2 Then

                fgG.Rows.Fixed = 1
                fgG.Select(0, 0, 0, 0)
                Dim RM, CM, i, j As Integer
                RM = 40 'Linien alle 40 Zeilen

                RS = fgG.Cols.Count
                For i = fgG.Rows.Fixed To fgG.Rows.Count - 1
                    fgG.Rows(i).UserData = IIf(i Mod RM = 0, "*", Nothing)
                Next
                For j = fgG.Cols.Fixed To fgG.Cols.Count - 1
                    fgG.Cols(j).UserData = IIf(j Mod RS = 0, "*", Nothing)
                Next
                Dim Pdf As New FlexPdfCreator(fgG, Kopfzeile, Fußzeile, False)
                Pdf.Save(0)             ' 0 = Hochformat, 1 = Querformat 
                Exit Sub
            ElseIf Combo5.SelectedIndex = 3 Then
                fgSteu.Rows.Fixed = 1
                fgSteu.Select(0, 0, 0, 0)
                Dim RM, CM, i, j As Integer
                RM = 40 'Linien alle 40 Zeilen

                CS = fgSteu.Cols.Count
                For i = fgSteu.Rows.Fixed To fgSteu.Rows.Count - 1
                    fgSteu.Rows(i).UserData = IIf(i Mod RM = 0, "*", Nothing)
                Next
                For j = fgSteu.Cols.Fixed To fgSteu.Cols.Count - 1
                    fgSteu.Cols(j).UserData = IIf(j Mod CS = 0, "*", Nothing)
                Next
                Dim Pdf As New FlexPdfCreator(fgSteu, Kopfzeile, Fußzeile, False)
                Pdf.Save(0)             ' 0 = Hochformat, 1 = Querformat 
            ElseIf Combo5.SelectedIndex = 4 Then
                fgnSt.Rows.Fixed = 1
                fgnSt.Select(0, 0, 0, 0)
                Dim RM, CM, i, j As Integer
                RM = 40 'Linien alle 40 Zeilen

                CM = fgnSt.Cols.Count
                For i = fgnSt.Rows.Fixed To fgnSt.Rows.Count - 1
                    fgnSt.Rows(i).UserData = IIf(i Mod RM = 0, "*", Nothing)
                Next
                For j = fgnSt.Cols.Fixed To fgnSt.Cols.Count - 1
                    fgnSt.Cols(j).UserData = IIf(j Mod CM = 0, "*", Nothing)
                Next
                Dim Pdf As New FlexPdfCreator(fgnSt, Kopfzeile, Fußzeile, False)
                Pdf.Save(0)             ' 0 = Hochformat, 1 = Querformat 
                Exit Sub
            End If
        Catch f As Exception
            MsgBox("Fehler: " + f.Message)

        End Try
    End Sub

    Private Sub ToolStripExcel_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExcel.Click
        Try

            docname = "Leasing - Restwert" + Programmname + "     " + Dateiname


            'Kopfzeile
            'Fußzeilenabfrageeeee

            Fußzeile = ""

            ' "&L" places the footer in the left section of the Excel page footer.
            If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = "&L" + docname
            If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(11, 1)
            If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(16, 1)
            Fußzeile = Fußzeile + vbCr + Fußtext
            ' Adds the print date (&D) and, in the right section (&R), the current page (&P) out
            ' of the total pages (&N).
            Fußzeile = Fußzeile + vbCr + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"

            'Kopfzeilenabfrageeeeeeee

            Extra_Headline = ""
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If
            Kopfzeile = ""

            ' Same header order as the PDF export, prefixed with the Excel left-section code "&L".
            If Trim(Extra_Headline) <> "" Then Kopfzeile = "&L" + Extra_Headline
            If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = "&L" + Kopfzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr & docname
            If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
            If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)

            If Combo5.SelectedIndex = 0 Then
                ' Date columns are typed as DateTime before the grid goes to Excel_Export: column
                ' 1 here and for fgEffzins and fgnSt, rows 2, 3 and 9 for fgG, nothing for fgSteu.
                fg.Cols(1).DataType = GetType(DateTime)
                ' The file goes to Excel_Speicherort.
                ExcelExport1.Excel_Export(fg, Excel_Speicherort, True)
                Exit Sub

            ElseIf Combo5.SelectedIndex = 1 Or Combo5.SelectedIndex = 5 Then

                fgEffzins.Cols(1).DataType = GetType(DateTime)
                ExcelExport1.Excel_Export(fgEffzins, Excel_Speicherort, True)
                Exit Sub
            ElseIf Combo5.SelectedIndex = 2 Then 'Gewinn und Verlust

                fgG.Rows(2).DataType = GetType(DateTime)
                fgG.Rows(3).DataType = GetType(DateTime)
                fgG.Rows(9).DataType = GetType(DateTime)
                ExcelExport1.Excel_Export(fgG, Excel_Speicherort, True)
                Exit Sub
            ElseIf Combo5.SelectedIndex = 3 Then 'Steuern
                ExcelExport1.Excel_Export(fgSteu, Excel_Speicherort, True)
                Exit Sub
            ElseIf Combo5.SelectedIndex = 4 Then 'Niederst
                fgnSt.Cols(1).DataType = GetType(DateTime)
                ExcelExport1.Excel_Export(fgnSt, Excel_Speicherort, True)
                Exit Sub
            End If
        Catch f As Exception
            MsgBox("Fehler: " + f.Message)

        End Try

    End Sub

    Public Sub fgGewSt_Keydown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles fgGewSt.KeyDown
        Try
            ' Only the Delete key is handled; any other key leaves the grid unchanged.
            If e.KeyCode = Keys.Delete Then
                löschen = True
                ' Starts at column 1, so column 0 of the current row keeps its content.
                For i = 1 To fgGewSt.Cols.Count - 1
                    fgGewSt(fgGewSt.Row, i) = ""
                Next

                Dim RR As C1.Win.C1FlexGrid.CellRange

                RR = fgGewSt.GetCellRange(fgGewSt.Row, 1, fgGewSt.Row, fgGewSt.Cols.Count - 1)

                ' The emptied cells are restyled with "white".
                RR.Style = fgGewSt.Styles("white")
                ' The row is cleared and restyled before sorting, because the grid is reordered by
                ' sortiergrid_Zahl with column 1.
                Call sortiergrid_Zahl(fgGewSt, 1)
                löschen = False

            End If
        Catch f As Exception
            ' Resetting löschen here as well keeps the flag from staying True after an exception
            ' during clearing or sorting.
            löschen = False
            TTs.Text = "Fehler: " + f.Message
        End Try
    End Sub
    Public Sub fgGewSt_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgGewSt.KeyPressEdit
        Dim i As Integer
        Dim vz As Integer
        Dim C_ As Object
        Try

            C_ = Asc(e.KeyChar)


            ' Column 1 accepts only digits, DEL (127) and Backspace (8); any other key is marked
            ' handled and replaced by Chr(0).
            If e.Col = 1 Then
                If e.KeyChar <> "0"c And e.KeyChar <> "1"c And e.KeyChar <> "2"c And e.KeyChar <> "3"c And e.KeyChar <> "4"c And e.KeyChar <> "5"c And e.KeyChar <> "6"c And e.KeyChar <> "7"c And e.KeyChar <> "8"c And e.KeyChar <> "9"c And e.KeyChar <> Chr(127) And e.KeyChar <> Chr(8) Then
                    e.Handled = True
                    e.KeyChar = Chr(0)
                End If
            ElseIf e.Col = 2 Or e.Col = 3 Or e.Col = 4 Then
                ' Columns 2 to 4 also accept a comma. Other rejected keys are marked handled, but
                ' their KeyChar is not cleared. Columns above 4 are not filtered.
                If e.KeyChar <> ","c And e.KeyChar <> "0"c And e.KeyChar <> "1"c And e.KeyChar <> "2"c And e.KeyChar <> "3"c And e.KeyChar <> "4"c And e.KeyChar <> "5"c And e.KeyChar <> "6"c And e.KeyChar <> "7"c And e.KeyChar <> "8"c And e.KeyChar <> "9"c And e.KeyChar <> Chr(127) And e.KeyChar <> Chr(8) Then
                    e.Handled = True

                ElseIf e.KeyChar = ","c Then
                    ' A comma is refused while inhalt is empty, so a value cannot start with a
                    ' comma.
                    If Len(inhalt) = 0 Then
                        e.Handled = True
                        e.KeyChar = Chr(0)
                        Exit Sub
                    End If
                    vz = Len(inhalt)
                    ' Only one comma is allowed: with inhalt "12" a comma is accepted, with "12,5"
                    ' a second comma is refused.
                    For i = 0 To Len(inhalt) - 1
                        If inhalt.Substring(i, 1) = "," Then
                            e.Handled = True
                            e.KeyChar = Chr(0)
                            Exit Sub
                        End If
                    Next

                End If
            End If


            ' Reached by accepted keys and by rejected keys that did not exit, so zahl may get
            ' Chr(0), for example from a letter typed in column 1; the refused-comma paths leave
            ' earlier and skip it.
            datenänderung = True
            Call zahl(inhalt, e.KeyChar)

        Catch f As Exception
            TTs.Text = "Fehler: " + f.Message
        End Try

    End Sub

    Private Sub fgGewSt_cellleave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgGewSt.LeaveCell

        ' Clearing inhalt on leaving a cell makes the comma checks for the next cell start from an
        ' empty value.
        inhalt = ""
    End Sub

End Class
