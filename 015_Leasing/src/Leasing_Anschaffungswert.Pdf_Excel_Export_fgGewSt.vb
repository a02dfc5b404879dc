' Export and input handling for the Leasing_Anschaffungswert form. The PDF and Excel toolbar
' handlers both build header and footer text from column 1 of the settings grid fgVW, then pass
' whichever result grid Combo5 selects to FlexPdfCreator or ExcelExport1. The fgGewSt handlers
' clear and re-sort a row on Delete and filter typed characters per column. They share form-level
' state: inhalt is read while typing and reset on LeaveCell, and löschen and datenänderung are set
' here for the rest of the form.
Imports C1.Win.C1FlexGrid
Partial Public Class Leasing_Anschaffungswert
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the header and footer from fgVW, optionally asks for an extra headline, then marks
    ''' rows of the grid picked by Combo5 and writes it with FlexPdfCreator.
    ''' </summary>
    Private Sub PDF_Export_Click_1(sender As System.Object, e As System.EventArgs) Handles PDF_Export.Click
        Try
            Dim spalte, spaltezahl, zeile, zeilezahl, anzahl, l As Integer
            Dim pdf As FlexPdfCreator

            ' Programmname is appended directly after the fixed title with no separator, then five
            ' spaces and Dateiname.
            docname = "Leasing - Anschaffungswert" & Programmname & "     " & Dateiname

            ' Footer parts are joined with Chr(13). When the row 14 switch is empty the footer
            ' starts with that separator instead of docname, and Fußtext is always appended last.
            Fußzeile = ""

            'Falls in Zelle (IC 14) etwas steht --> Fußzeile = gesamte Überschrift (NName, WÜbschrift1 ,... WMandant)
            If Convert.ToString(fgVW(14, 1)) <> "" Then
                Fußzeile = docname
            End If

            '               --> Zeile 2 (zusätzliche Überschrift 2)
            If Convert.ToString(fgVW(15, 1)) <> "" Then
                ' The row 15 switch appends the text in fgVW(2,1), which is the same cell the
                ' header uses under the row 17 switch.
                Fußzeile = Fußzeile + Chr(13) + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(13, 1)) <> "" Then
                ' The switch in row 13 appends the text of row 11, not of row 13 itself.
                Fußzeile = Fußzeile + Chr(13) + fgVW(11, 1)
            End If
            If Convert.ToString(fgVW(16, 1)) <> "" Then
                Fußzeile = Fußzeile + Chr(13) + fgVW(16, 1)
            End If

            'am Ende Fußtext anhängen
            Fußzeile = Fußzeile + Chr(13) + Fußtext

            Extra_Headline = ""
            ' Only the exact string "1" in row 22 opens the dialog; ShowDialog blocks until the
            ' user closes it, and an empty Plus_Headline leaves Extra_Headline empty.
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If

            'Kopfzeile ist leer 
            Kopfzeile = ""
            'oder enthält Extra-Überschrift 
            If Trim(Extra_Headline) <> "" Then
                ' The headline becomes the first header line; without it the header, like the
                ' footer, begins with Chr(13) for each later part.
                Kopfzeile = Extra_Headline
            End If

            '       --> Zeile 3 (Vergleichsname)
            If Convert.ToString(fgVW(17, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(13) + fgVW(2, 1)
            End If

            'Zeile 4 = Berichtdatum + Berichit welcher Art 
            If Convert.ToString(fgVW(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(13) & docname
            End If

            'eine Zeile tiefer --> zusätzliche Überschrift 1 
            If Convert.ToString(fgVW(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(13) + fgVW(18, 1)
            End If

            'Zeile 6
            If Convert.ToString(fgVW(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(13) + fgVW(19, 1)
            End If

            ' Optionsauswahl 
            ' Seitenumbrüche
            If Combo5.SelectedIndex = 0 Then
                ' One fixed row is forced before the markers are set, so row 0 is excluded from
                ' the marking loop.
                fg.Rows.Fixed = 1
                ' Moves the selection to the top-left cell before the grid is handed over.
                fg.Select(0, 0, 0, 0)

                'Neu:
                anzahl = 40

                spaltezahl = fg.Cols.Count
                For zeile = fg.Rows.Fixed To fg.Rows.Count - 1
                    ' Sets "*" in UserData of every 40th row and clears it on all others, so
                    ' re-exports leave no stale marks. Example: with 95 rows, rows 40 and 80 are
                    ' marked.
                    fg.Rows(zeile).UserData = IIf(zeile Mod anzahl = 0, "*", Nothing)
                Next

                'Spaltenschaltungen
                For spalte = fg.Cols.Fixed To fg.Cols.Count - 1
                    ' spaltezahl equals Cols.Count and the loop stops at Count - 1, so only column
                    ' 0 can be marked, and only when the grid has no fixed columns.
                    fg.Cols(spalte).UserData = IIf(spalte Mod spaltezahl = 0, "*", Nothing)
                Next


                ' fg and fgEffzins are created with True and saved with Save(1), while fgG, fgSteu
                ' and fgnSt use False and Save(0).
                pdf = New FlexPdfCreator(fg, Kopfzeile, Fußzeile, True)
                pdf.Save(1)

            ElseIf Combo5.SelectedIndex = 1 Or Combo5.SelectedIndex = 5 Then
                ' Indexes 1 and 5 both export fgEffzins with the same marking as fg.
                fgEffzins.Rows.Fixed = 1
                Dim pdf2 As FlexPdfCreator
                fgEffzins.Select(0, 0, 0, 0)
                anzahl = 40
                spaltezahl = fgEffzins.Cols.Count

                For zeile = fgEffzins.Rows.Fixed To fgEffzins.Rows.Count - 1
                    fgEffzins.Rows(zeile).UserData = IIf(zeile Mod anzahl = 0, "*", Nothing)
                Next

                'Spaltenschaltungen
                For spalte = fgEffzins.Cols.Fixed To fgEffzins.Cols.Count - 1
                    fgEffzins.Cols(spalte).UserData = IIf(spalte Mod spaltezahl = 0, "*", Nothing)
                Next

                pdf2 = New FlexPdfCreator(fgEffzins, Kopfzeile, Fußzeile, True)
                pdf2.Save(1)
            ElseIf Combo5.SelectedIndex = 2 Then

                fgG.Rows.Fixed = 1
                Dim pdf3 As FlexPdfCreator
                fgG.Select(0, 0, 0, 0)
                anzahl = 40
                spaltezahl = fgG.Cols.Count

                For zeile = fgG.Rows.Fixed To fgG.Rows.Count - 1
                    fgG.Rows(zeile).UserData = IIf(zeile Mod anzahl = 0, "*", Nothing)
                Next

                'Spaltenschaltungen
                For spalte = fgG.Cols.Fixed To fgG.Cols.Count - 1
                    fgG.Cols(spalte).UserData = IIf(spalte Mod spaltezahl = 0, "*", Nothing)
                Next

                pdf3 = New FlexPdfCreator(fgG, Kopfzeile, Fußzeile, False)
                pdf3.Save(0)
            ElseIf Combo5.SelectedIndex = 3 Then
                fgSteu.Rows.Fixed = 1
                Dim pdf4 As FlexPdfCreator
                fgSteu.Select(0, 0, 0, 0)
                anzahl = 40
                spaltezahl = fgSteu.Cols.Count

                For zeile = fgSteu.Rows.Fixed To fgSteu.Rows.Count - 1
                    fgSteu.Rows(zeile).UserData = IIf(zeile Mod anzahl = 0, "*", Nothing)
                Next

                'Spaltenschaltungen
                For spalte = fgSteu.Cols.Fixed To fgSteu.Cols.Count - 1
                    fgSteu.Cols(spalte).UserData = IIf(spalte Mod spaltezahl = 0, "*", Nothing)
                Next

                pdf4 = New FlexPdfCreator(fgSteu, Kopfzeile, Fußzeile, False)
                pdf4.Save(0)
            ElseIf Combo5.SelectedIndex = 4 Then
                fgnSt.Rows.Fixed = 1
                Dim pdf5 As FlexPdfCreator
                fgnSt.Select(0, 0, 0, 0)
                anzahl = 40
                spaltezahl = fgnSt.Cols.Count

                For zeile = fgnSt.Rows.Fixed To fgnSt.Rows.Count - 1
                    fgnSt.Rows(zeile).UserData = IIf(zeile Mod anzahl = 0, "*", Nothing)
                Next

                'Spaltenschaltungen
                For spalte = fgnSt.Cols.Fixed To fgnSt.Cols.Count - 1
                    fgnSt.Cols(spalte).UserData = IIf(spalte Mod spaltezahl = 0, "*", Nothing)
                Next

                pdf5 = New FlexPdfCreator(fgnSt, Kopfzeile, Fußzeile, False)
                pdf5.Save(0)
            End If

        Catch ex As Exception
            ' Any error ends the export with a message box, and row markers already set stay on
            ' the grid.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the same header and footer as the PDF export but with Excel section codes, then hands
    ''' the grid chosen by Combo5 to ExcelExport1. The strings are stored only in the form fields
    ''' Kopfzeile and Fußzeile, not passed in the call.
    ''' </summary>
    Private Sub ToolStripExcel_Click_1(sender As System.Object, e As System.EventArgs) Handles ToolStripExcel.Click
        Try
            docname = "Leasing - Anschaffungswert" & Programmname & "     " & Dateiname

            Fußzeile = ""

            'Falls in Zelle (IC 14) etwas steht --> Fußzeile = gesamte Überschrift (NName, WÜbschrift1 ,... WMandant)
            If Convert.ToString(fgVW(14, 1)) <> "" Then
                ' Excel header and footer codes: &L starts the left section and &R the right
                ' section, &D is the date, &P the page number and &N the page count. The date and
                ' page line is always added at the end.
                Fußzeile = "&L" & docname
            End If

            '               --> Zeile 2 (zusätzliche Überschrift 2)
            If Convert.ToString(fgVW(15, 1)) <> "" Then
                Fußzeile = Fußzeile + Chr(13) + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(13, 1)) <> "" Then
                Fußzeile = Fußzeile + Chr(13) + fgVW(11, 1)
            End If
            If Convert.ToString(fgVW(16, 1)) <> "" Then
                Fußzeile = Fußzeile + Chr(13) + fgVW(16, 1)
            End If

            'am Ende Fußtext anhängen
            Fußzeile = Fußzeile + Chr(13) + Fußtext

            ' Datum als Letzte Zeile in Fuß
            Fußzeile = Fußzeile + Chr(13) + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"

            Extra_Headline = ""
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If

            'Kopfzeile ist leer 
            Kopfzeile = ""
            'oder enthält Extra-Überschrift 
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = "&L" & Extra_Headline
            End If

            '       --> Zeile 3 (Vergleichsname)
            If Convert.ToString(fgVW(17, 1)) <> "" Then
                ' "&L" is put in front of whatever header exists, so it can appear twice when an
                ' extra headline was entered.
                Kopfzeile = "&L" + Kopfzeile + Chr(13) + fgVW(2, 1)
            End If

            'Zeile 4 = Berichtdatum + Berichit welcher Art 
            If Convert.ToString(fgVW(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(13) & docname
            End If

            'eine Zeile tiefer --> zusätzliche Überschrift 1 
            If Convert.ToString(fgVW(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(13) + fgVW(18, 1)
            End If

            If Convert.ToString(fgVW(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(13) + fgVW(19, 1)
            End If

            ' Column 1 is typed as DateTime before export for fg, fgEffzins and fgnSt; the type
            ' change stays on the grid after the export.
            If Combo5.SelectedIndex = 0 Then
                fg.Cols(1).DataType = GetType(DateTime)
                ExcelExport1.Excel_Export(fg, Excel_Speicherort, True)
            ElseIf Combo5.SelectedIndex = 1 Or Combo5.SelectedIndex = 5 Then
                fgEffzins.Cols(1).DataType = GetType(DateTime)
                ExcelExport1.Excel_Export(fgEffzins, Excel_Speicherort, True)
            ElseIf Combo5.SelectedIndex = 2 Then
                ' In fgG the dates lie in rows 2, 3 and 9, so those rows are typed instead of a
                ' column.
                fgG.Rows(2).DataType = GetType(DateTime)
                fgG.Rows(3).DataType = GetType(DateTime)
                fgG.Rows(9).DataType = GetType(DateTime)
                ExcelExport1.Excel_Export(fgG, Excel_Speicherort, True)
            ElseIf Combo5.SelectedIndex = 3 Then
                ' fgSteu is exported without any type change.
                ExcelExport1.Excel_Export(fgSteu, Excel_Speicherort, True)
            ElseIf Combo5.SelectedIndex = 4 Then
                fgnSt.Cols(1).DataType = GetType(DateTime)
                ExcelExport1.Excel_Export(fgnSt, Excel_Speicherort, True)
            End If

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    'Kopieren und Löschen in fgGewSt
    Public Sub fgGewSt_Keydown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles fgGewSt.KeyDown
        ' Delete empties every cell of the current row from column 1 on, resets its style to
        ' "white" and re-sorts the grid by column 1 through sortiergrid_Zahl; column 0 is left as
        ' it is.
        Try
            'Wenn Entf-Taste bzw. delete-Taste gedrückt wurde, Zeile löschen 
            If e.KeyCode = Keys.Delete Then
                ' löschen stays True only while clearing and sorting, and the Catch resets it as
                ' well so an error never leaves it set.
                löschen = True
                'Zeile löschen
                For i = 1 To fgGewSt.Cols.Count - 1
                    fgGewSt.Item(fgGewSt.Row, i) = ""
                Next i
                'Zeile sortieren 
                Dim xx As CellRange = fgGewSt.GetCellRange(fgGewSt.Row, 1, fgGewSt.Row, fgGewSt.Cols.Count - 1)
                ' The whole cleared range gets the "white" style so any earlier row colouring is
                ' removed before sorting.
                xx.Style = fgGewSt.Styles("white")
                Call sortiergrid_Zahl(fgGewSt, 1)
                löschen = False
            End If

        Catch ex As Exception
            löschen = False
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Filters keys while a cell is edited: column 1 takes digits only, columns 2 to 4 take digits
    ''' and a single comma, and other columns are not filtered. ChrW(8) (backspace) and ChrW(127)
    ''' are always let through.
    ''' </summary>
    Public Sub fgGewSt_KeyPressEdit(sender As Object, e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgGewSt.KeyPressEdit
        Try
            'Detektieren gewünschter Feldinhalte je nach Spalte 
            Dim tastencode = Asc(e.KeyChar)
            If e.Col = 1 Then
                If Not (e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or _
                        e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or _
                        e.KeyChar = "8" Or e.KeyChar = "9" Or e.KeyChar = ChrW(127) Or e.KeyChar = ChrW(8)) Then
                    ' Rejected keys are marked handled and replaced by vbNullChar; this null char
                    ' still reaches zahl below.
                    e.Handled = True
                    e.KeyChar = vbNullChar ' "" 
                End If
            ElseIf (e.Col = 2 Or e.Col = 3 Or e.Col = 4) Then            ' Kommazahl 
                If Not (e.KeyChar = "," Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or _
                        e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or _
                        e.KeyChar = "8" Or e.KeyChar = "9" Or e.KeyChar = ChrW(127) Or e.KeyChar = ChrW(8)) Then
                    ' In columns 2 to 4 a rejected key is marked handled but keeps its character,
                    ' and that character is passed on to zahl.
                    e.Handled = True
                ElseIf e.KeyChar = "," Then
                    ' A comma is refused as the first character. inhalt holds the text typed so
                    ' far in the current cell.
                    If Len(inhalt) = 0 Then
                        e.Handled = True
                        e.KeyChar = vbNullChar ' "" 
                        Exit Sub
                    Else
                        Dim k As Integer
                        Dim l As Integer
                        k = Len(inhalt)
                        ' A second comma is refused. Example: inhalt "12" accepts a comma, while
                        ' "12,5" rejects another one.
                        For l = 0 To Len(inhalt) - 1
                            If inhalt.Substring(l, 1) = "," Then
                                e.Handled = True
                                e.KeyChar = vbNullChar ' "" 
                                Exit Sub
                            End If
                        Next l
                    End If
                End If
            End If
            ' Only the comma rejections above exit early; every other path sets datenänderung and
            ' calls zahl with inhalt and the key.
            datenänderung = True
            Call zahl(inhalt, e.KeyChar)
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    Private Sub fgGewSt_cellleave(sender As Object, e As System.EventArgs) Handles fgGewSt.LeaveCell
        ' Clearing inhalt on leaving a cell makes the comma checks start fresh in the next cell.
        inhalt = ""
    End Sub
End Class
