' Outputs the asset directory held in the shared grid fg_Sp in one of three ways, chosen by
' Berechnen_Index1. Mode 1 prints it with a preview, mode 2 hands it to FlexPdfCreator, and mode 3
' writes Anlagenverzeichnis.xls under appdatapath and opens it. For printing, the header is built
' from the company grid loaded from Firma_Speicherort, and the footer from checkboxes on
' AnlagenverzeichnisAbfrage. Any exception is shown to the user in a message box.
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid

Module anlagenverzeichnisZ
    Public Sub anlagenverzeichnis_zeigen()
        Try


            Dim xlBook As New C1.C1Excel.C1XLBook
            Dim P As String = appdatapath & "\" & "Anlagenverzeichnis.xls"
            Dim noErr As Boolean = False
            If Berechnen_Index1 = 1 Then
                Dim fg As New C1.Win.C1FlexGrid.C1FlexGrid()
                Dim Fusszeile As Object
                Dim pd As System.Drawing.Printing.PrintDocument
                ' The page settings go to fg_Sp's print document; fg is only loaded to read the
                ' company name.
                pd = fg_Sp.PrintParameters.PrintDocument
                With pd.DefaultPageSettings
                    .Landscape = True
                    .Margins.Left = 50
                    .Margins.Right = 50
                End With
                fg.LoadGrid(Firma_Speicherort, C1.Win.C1FlexGrid.FileFormatEnum.Excel, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                ' The header is the company name from row firmenindex, column 1, then a tab, then
                ' the title with year Berechnen_Index3. For example, 2020 gives
                ' "Anlagenverzeichnis 31.12.2020".
                Kopfzeile = fg(firmenindex, 1) + vbTab + "Anlagenverzeichnis 31.12." + CType(Berechnen_Index3, String)
                Dim txth, txtf As String

                If AnlagenverzeichnisAbfrage.Check2.Checked Then
                    txth = "Datum:" & Format(Date.Now, "d")
                End If
                If AnlagenverzeichnisAbfrage.Check3.Checked Then
                    txtf = "Seite {0} / {1}"
                End If
                ' If a checkbox is unchecked, its part stays Nothing and joins as empty text. The
                ' tabs push the "Seite {0} / {1}" text right, where the grid's print routine fills
                ' in the page number and page count.
                Fusszeile = vbLf & txth & vbTab & vbTab & txtf

                Dim frm As Form = fg_Sp.PrintParameters.PrintPreviewDialog
                frm.StartPosition = FormStartPosition.Manual
                frm.WindowState = FormWindowState.Maximized
                ' Collapses the selection to the top-left cell before output.
                fg_Sp.Select(0, 0, 0, 0)
                fg_Sp.PrintParameters.HeaderFont = New Drawing.Font("Tahoma", 12, FontStyle.Bold)
                fg_Sp.PrintGrid("" & CType(Berechnen_Index3, String), PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fusszeile)

            ElseIf Berechnen_Index1 = 2 Then

                fg_Sp.Select(0, 0, 0, 0)
                Dim rowIdx As Integer
                Dim colIdx As Integer
                ' Each row whose index is a multiple of 20 (20, 40, 60…) gets "*" in UserData.
                ' Because colHidden equals the column count, only a column index of 0 can be
                ' marked.
                Dim rowHidden As Integer = 20
                Dim colHidden As Integer = fg_Sp.Cols.Count

                For rowIdx = fg_Sp.Rows.Fixed To fg_Sp.Rows.Count - 1
                    fg_Sp.Rows(rowIdx).UserData = IIf(rowIdx Mod rowHidden = 0, "*", Nothing)
                Next

                For colIdx = fg_Sp.Cols.Fixed To fg_Sp.Cols.Count - 1
                    fg_Sp.Cols(colIdx).UserData = IIf(colIdx Mod colHidden = 0, "*", Nothing)
                Next
                Dim fgpdf As New FlexPdfCreator(fg_Sp, "", "", True)
                fgpdf.Save(1)

            ElseIf Berechnen_Index1 = 3 Then
                ' The header row is saved as a plain row; the shared grid gets it back as fixed
                ' row once the file is written, so the next sort leaves it on top.
                fg_Sp.Rows.Fixed = 0
                Dim msgResult As Object
                ' The save is retried until it succeeds. A failed write asks the user to close the
                ' file, and Cancel leaves the sub without the remaining steps.
                Do

                    Try
                        noErr = False
                        fg_Sp.SaveExcel(P, FileFlags.VisibleOnly)


                    Catch
                        noErr = True
                        msgResult = MsgBox("Schließen Sie bitte die geöffnete Datei Anlagenverzeichnis.xls", MsgBoxStyle.OkCancel)
                        If msgResult = MsgBoxResult.Cancel Then
                            Exit Sub
                        End If

                    End Try
                Loop While noErr = True
                fg_Sp.Rows.Fixed = 1

                ' The written file is reloaded to turn on landscape printing for its first sheet.
                ' It is then saved again and opened with the program registered for .xls files.
                xlBook.Load(P)
                Dim xlSheet As XLSheet = xlBook.Sheets(0)
                Dim pSetting As XLPrintSettings = xlSheet.PrintSettings
                pSetting.Landscape = True

                xlBook.Save(P)
                System.Diagnostics.Process.Start(P)
            End If

        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub
End Module
