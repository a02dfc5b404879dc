' Assembles the Excel page footer and header text from flag cells in column 1 of the settings grid
' fgVW, and may first ask for an extra headline through the ÜbSchrift dialog. It then exports one
' of three grids, chosen by Combo5, through ExcelExport1 to Excel_Speicherort. The Fußzeile and
' Kopfzeile values are set here before the export call.
Partial Public Class Rente_Rate
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExcel.Click
        Try
            'Daten für Export in Excel ermitteln    
            docname = "Rente - Rentenbetrag " + Programmname + "     " + Dateiname
            Fußzeile = ""
            ' Each footer part is added only when its flag cell is non-empty, and parts are
            ' separated by carriage returns; &L puts the text in the left section.
            If Convert.ToString(fgVW(14, 1)) <> "" Then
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
            ' &D, &P and &N are Excel header and footer codes for the date, page number and page
            ' count, and &R moves them to the right section.
            Fußzeile = Fußzeile + vbCr + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"

            Extra_Headline = ""
            ' The dialog opens only when cell 22 is exactly "1"; a blank entry leaves
            ' Extra_Headline empty.
            If fgVW(22, 1) = "1" Then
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
                Kopfzeile = "&L" + Kopfzeile + Chr(13) + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(3, 1)) <> "" Then
                Kopfzeile += "" + Chr(13) + docname
            End If
            If Convert.ToString(fgVW(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
            End If
            If Convert.ToString(fgVW(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)
            End If

            ' Indexes 0 to 2 export fg, 3 exports fgEffzins and 4 exports fgG; any other index
            ' exports nothing.
            If Combo5.SelectedIndex < 3 Then
                fg.Cols(1).DataType = GetType(DateTime)
                ExcelExport1.Excel_Export(fg, Excel_Speicherort, True)
            ElseIf Combo5.SelectedIndex = 3 Then
                fgEffzins.Cols(1).DataType = GetType(DateTime)
                ExcelExport1.Excel_Export(fgEffzins, Excel_Speicherort, True)
            ElseIf Combo5.SelectedIndex = 4 Then
                ' In fgG the dates lie in rows 2, 3 and 9, so those rows are typed rather than a
                ' column.
                fgG.Rows(2).DataType = GetType(DateTime)
                fgG.Rows(3).DataType = GetType(DateTime)
                fgG.Rows(9).DataType = GetType(DateTime)
                ExcelExport1.Excel_Export(fgG, Excel_Speicherort, True)
            End If
        Catch ex As Exception
            ' Any failure while building the text or exporting is shown to the user and not passed
            ' on.
            MsgBox("Fehler: " + ex.Message)
        End Try

    End Sub

End Class
