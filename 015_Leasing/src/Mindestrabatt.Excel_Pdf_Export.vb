' Builds page header and footer text from flag and value cells in column 1 of fgVW, then exports
' one of five grids, chosen by Combo5, to Excel through ExcelExport1 or to PDF through
' FlexPdfCreator. Both handlers fill docname, Fußzeile, Kopfzeile and Extra_Headline in the same
' order before the export call, so the text is ready before any grid is handed on. Excel_Export
' gets no header or footer argument, while FlexPdfCreator gets both in its constructor. The Excel
' footer uses Excel header/footer codes; the PDF text is plain lines joined by Chr(13).
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Partial Public Class Mindestrabatt
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Each flag cell in fgVW column 1 only switches its line on when it is non-empty. Some flags
    ''' add their own cell (16, 18, 19) and others add a different row (15 adds row 2, 13 adds row
    ''' 11).
    ''' </summary>
    Private Sub ToolStripExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExcel.Click
        Try

            ' docname is rebuilt on every click, so changes to Programmname or Dateiname since the
            ' last export are picked up.
            docname = "Mindestrabatt " & Programmname & "     " & Dateiname

            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then
                ' "&L" is the Excel code for the left footer section. It is only written when
                ' fgVW(14, 1) is set, so the other lines otherwise start without a section code.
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
            ' Example: with only fgVW(14, 1) and fgVW(16, 1) set, the footer is "&L" & docname,
            ' CR, fgVW(16, 1), CR, Fußtext, CR, then the date (&D) and, in the right section (&R),
            ' "Seite: page/total" (&P/&N). This last line is always appended.
            Fußzeile = Fußzeile + Chr(13) + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"


            Extra_Headline = ""
            ' The headline dialog opens only when the flag cell holds exactly "1". It is modal, so
            ' Plus_Headline is read after the user closes it.
            If fgVW(22, 1) = "1" Then

                ÜbSchrift.ShowDialog()

                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text


                End If

            End If

            Kopfzeile = ""
            ' The headline is tested trimmed but stored untrimmed. Text made only of blanks
            ' therefore stays in Extra_Headline but adds nothing to the header.
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = "&L" & Extra_Headline

            End If

            If Convert.ToString(fgVW(17, 1)) <> "" Then
                Kopfzeile = "&L" + Kopfzeile + Chr(13) + fgVW(2, 1)

            End If

            If Convert.ToString(fgVW(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile & Chr(13) & docname
            End If

            If Convert.ToString(fgVW(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(13) + fgVW(18, 1)
            End If

            If Convert.ToString(fgVW(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(13) + fgVW(19, 1)
            End If

            ' Index 0 to 4 maps to fg_H, fg_EffH, fg_B, fg_EFFB and fgG. Any other index, such as
            ' -1 with nothing selected, exports nothing and shows no message.
            If Combo5.SelectedIndex = 0 Then


                ' Column 1 is typed as DateTime before export, so its values are handed over as
                ' dates. The change stays on the grid after the export.
                fg_H.Cols(1).DataType = GetType(DateTime)

                ExcelExport1.Excel_Export(fg_H, Excel_Speicherort, True)

            ElseIf Combo5.SelectedIndex = 1 Then


                fg_EffH.Cols(1).DataType = GetType(DateTime)

                ExcelExport1.Excel_Export(fg_EffH, Excel_Speicherort, True)

            ElseIf Combo5.SelectedIndex = 2 Then


                fg_B.Cols(1).DataType = GetType(DateTime)

                ExcelExport1.Excel_Export(fg_B, Excel_Speicherort, True)
            ElseIf Combo5.SelectedIndex = 3 Then

                fg_EFFB.Cols(1).DataType = GetType(DateTime)

                ExcelExport1.Excel_Export(fg_EFFB, Excel_Speicherort, True)
            ElseIf Combo5.SelectedIndex = 4 Then

                ' fgG is exported without changing any column type.
                ExcelExport1.Excel_Export(fgG, Excel_Speicherort, True)


            End If

        Catch ex As Exception
            ' Any exception only shows its message. Changes already made to the grids, such as
            ' column types, are not undone.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same header and footer sequence as the Excel handler, but without Excel section codes and
    ''' without the date and page line.
    ''' </summary>
    Private Sub PDF_Export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PDF_Export.Click
        Try


            docname = "Mindestrabatt " & Programmname & "     " & Dateiname
            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then
                ' Unlike the Excel footer, docname goes in as plain text with no "&L" prefix.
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


            Fußzeile = Fußzeile + Chr(13) + Fußtext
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

            ' The PDF header tests fgVW(17, 1) before adding fgVW(2, 1), as the Excel header
            ' does.
            If Convert.ToString(fgVW(17, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(13) + fgVW(2, 1)

            End If

            If Convert.ToString(fgVW(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile & Chr(13) & docname
            End If

            If Convert.ToString(fgVW(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(13) + fgVW(18, 1)
            End If

            If Convert.ToString(fgVW(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(13) + fgVW(19, 1)
            End If

            If Combo5.SelectedIndex = 0 Then
                ' One fixed row is forced before marking, so the row loop starts at 1. Moving the
                ' selection to cell 0,0 clears any earlier selection of data cells.
                fg_H.Rows.Fixed = 1
                fg_H.Select(0, 0, 0, 0)


                Dim colI, rowI, i As Integer
                Dim colB As Integer = 40 'Welche Zahl für eine andere Zeile in Seite 2 wiederholt werden soll
                colI = fg_H.Cols.Count
                For rowI = fg_H.Rows.Fixed To fg_H.Rows.Count - 1
                    ' Only rows whose index is a multiple of colB get "*". With 100 rows that is
                    ' rows 40 and 80; every other row is reset to Nothing, removing marks left
                    ' from earlier runs.
                    fg_H.Rows(rowI).UserData = IIf(rowI Mod colB = 0, "*", Nothing) 'Ermöglicht Wiederholung von Zeilen (für jede 40, Zahl für spezifische Reihe groß-Schreiben)
                Next
                For i = fg_H.Cols.Fixed To fg_H.Cols.Count - 1
                    ' colI is Cols.Count, and i runs below it, so i Mod colI is 0 only for i = 0.
                    ' A column gets "*" only when Cols.Fixed is 0. With 5 columns and Cols.Fixed =
                    ' 1, i runs 1 to 4 and no column is marked.
                    fg_H.Cols(i).UserData = IIf(i Mod colI = 0, "*", Nothing) 'Ermöglicht Wiederholung von Spalten
                Next


                ' The header and footer built above are passed here, together with the grid whose
                ' rows and columns were just marked.
                Dim W As FlexPdfCreator = New FlexPdfCreator(fg_H, Kopfzeile, Fußzeile, True)

                W.Save(1)

            ElseIf Combo5.SelectedIndex = 1 Then

                ' The same marking steps as for fg_H, applied to fg_EffH.
                fg_EffH.Rows.Fixed = 1
                fg_EffH.Select(0, 0, 0, 0)

                Dim colI, rowI, i As Integer
                Dim colB As Integer = 40 'Welche Zahl für eine andere Zeile in Seite 2 wiederholt werden soll
                colI = fg_EffH.Cols.Count
                For rowI = fg_EffH.Rows.Fixed To fg_EffH.Rows.Count - 1
                    fg_EffH.Rows(rowI).UserData = IIf(rowI Mod colB = 0, "*", Nothing) 'Ermöglicht Wiederholung von Zeilen (für jede 40, Zahl für spezifische Reihe groß-Schreiben)
                Next
                For i = fg_EffH.Cols.Fixed To fg_EffH.Cols.Count - 1
                    fg_EffH.Cols(i).UserData = IIf(i Mod colI = 0, "*", Nothing) 'Ermöglicht Wiederholung von Spalten
                Next


                Dim W As FlexPdfCreator = New FlexPdfCreator(fg_EffH, Kopfzeile, Fußzeile, True)
                W.Save(1)

            ElseIf Combo5.SelectedIndex = 2 Then

                ' The same marking steps, applied to fg_B.
                fg_B.Rows.Fixed = 1
                fg_B.Select(0, 0, 0, 0)
                Dim colI, rowI, i As Integer
                Dim colB As Integer = 40 'Welche Zahl für eine andere Zeile in Seite 2 wiederholt werden soll
                colI = fg_B.Cols.Count
                For rowI = fg_B.Rows.Fixed To fg_B.Rows.Count - 1
                    fg_B.Rows(rowI).UserData = IIf(rowI Mod colB = 0, "*", Nothing) 'Ermöglicht Wiederholung von Zeilen (für jede 40, Zahl für spezifische Reihe groß-Schreiben)
                Next
                For i = fg_B.Cols.Fixed To fg_B.Cols.Count - 1
                    fg_B.Cols(i).UserData = IIf(i Mod colI = 0, "*", Nothing) 'Ermöglicht Wiederholung von Spalten
                Next

                Dim W As FlexPdfCreator = New FlexPdfCreator(fg_B, Kopfzeile, Fußzeile, True)
                W.Save(1)
            ElseIf Combo5.SelectedIndex = 3 Then

                ' The same marking steps, applied to fg_EFFB.
                fg_EFFB.Rows.Fixed = 1
                fg_EFFB.Select(0, 0, 0, 0)
                Dim colI, rowI, i As Integer
                Dim colB As Integer = 40 'Welche Zahl für eine andere Zeile in Seite 2 wiederholt werden soll
                colI = fg_EFFB.Cols.Count
                For rowI = fg_EFFB.Rows.Fixed To fg_EFFB.Rows.Count - 1
                    fg_EFFB.Rows(rowI).UserData = IIf(rowI Mod colB = 0, "*", Nothing) 'Ermöglicht Wiederholung von Zeilen (für jede 40, Zahl für spezifische Reihe groß-Schreiben)
                Next
                For i = fg_EFFB.Cols.Fixed To fg_EFFB.Cols.Count - 1
                    fg_EFFB.Cols(i).UserData = IIf(i Mod colI = 0, "*", Nothing) 'Ermöglicht Wiederholung von Spalten
                Next

                Dim W As FlexPdfCreator = New FlexPdfCreator(fg_EFFB, Kopfzeile, Fußzeile, True)
                W.Save(1)

            ElseIf Combo5.SelectedIndex = 4 Then

                ' The same marking steps, applied to fgG. Unlike the Excel branch, fgG also gets
                ' Rows.Fixed set to 1 here.
                fgG.Rows.Fixed = 1
                fgG.Select(0, 0, 0, 0)
                Dim colI, rowI, i As Integer
                Dim colB As Integer = 40 'Welche Zahl für eine andere Zeile in Seite 2 wiederholt werden soll
                colI = fgG.Cols.Count
                For rowI = fgG.Rows.Fixed To fgG.Rows.Count - 1
                    fgG.Rows(rowI).UserData = IIf(rowI Mod colB = 0, "*", Nothing) 'Ermöglicht Wiederholung von Zeilen (für jede 40, Zahl für spezifische Reihe groß-Schreiben)
                Next
                For i = fgG.Cols.Fixed To fgG.Cols.Count - 1
                    fgG.Cols(i).UserData = IIf(i Mod colI = 0, "*", Nothing) 'Ermöglicht Wiederholung von Spalten
                Next

                Dim W As FlexPdfCreator = New FlexPdfCreator(fgG, Kopfzeile, Fußzeile, True)
                W.Save(1)

            End If

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub


    Private Sub p_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles p.Click
        ' This handler builds no header or footer itself and leaves all the work to drucken.
        drucken()
    End Sub
End Class
