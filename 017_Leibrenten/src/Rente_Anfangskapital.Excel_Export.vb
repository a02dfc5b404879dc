' Assembles Excel page footer and header strings from option values held in column 1 of the fgVW
' grid, optionally asks the user for an extra headline, then exports one of three grids chosen by
' Combo5. The header and footer strings use Excel's section codes (&L left, &R right, &D date, &P
' page, &N page count), and lines are joined with vbCr. Any exception raised along the way is
' reported in a message box.
Partial Public Class Rente_Anfangskapital
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripExcel.Click
        Try

            docname = "Anfangskapital einer Zeitrente " & Programmname & "     " & Dateiname
            Fußzeile = ""
            ' The "&L" left-section code is added only here, so when cell 14 is empty the
            ' following footer lines are appended without it.
            If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = "&L" & docname
            If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(11, 1)
            If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(16, 1)

            Fußzeile = Fußzeile + vbCr + Fußtext
            ' The last footer line reads, for example, the date on the left and "Seite: 2/5" on
            ' the right.
            Fußzeile = Fußzeile + vbCr + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"

            Extra_Headline = ""
            ' The headline dialog appears only when cell 22 holds exactly "1".
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If
            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then Kopfzeile = "&L" & Extra_Headline
            ' This puts "&L" in front of whatever header text has been built so far.
            If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = "&L" + Kopfzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile = Kopfzeile & vbCr & docname
            If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
            If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)
            ' Indexes 0 to 2 export fg, 3 exports fgEffzins and 4 exports fgG, while any other
            ' index exports nothing.
            If Combo5.SelectedIndex < 3 Then
                fg.Cols(1).DataType = GetType(System.DateTime) ' Spalte auf Datum formatieren
                ExcelExport1.Excel_Export(fg, Excel_Speicherort, True)
            Else
                If Combo5.SelectedIndex = 3 Then
                    fgEffzins.Cols(1).DataType = GetType(System.DateTime)
                    ExcelExport1.Excel_Export(fgEffzins, Excel_Speicherort, True)
                Else
                    If Combo5.SelectedIndex = 4 Then
                        ' In fgG the dates lie in rows 2, 3 and 9, so rows rather than a column
                        ' are typed as DateTime.
                        fgG.Rows(2).DataType = GetType(System.DateTime)
                        fgG.Rows(3).DataType = GetType(System.DateTime)
                        fgG.Rows(9).DataType = GetType(System.DateTime)
                        ExcelExport1.Excel_Export(fgG, Excel_Speicherort, True)
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

End Class
