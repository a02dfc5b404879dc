' Builds Excel header and footer texts in shared Module1 fields, then exports one of the form's
' grids through ExcelExport1. Row 1 of Module1.fgVW works as a settings record: some columns are
' flags that decide whether a text is included, others hold that text. Header and footer are
' finished before Excel_Export runs, and Combo5 decides which grid goes out.
Imports C1.C1Excel

Partial Public Class Rente_Entnahmedauer
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripExcel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripExcel.Click
        Try
            Module1.docname = "Entnahmedauer einer Zeitrente" & Module1.Programmname & "     " & Me.Dateiname
            ' The footer is reset first so texts from an earlier export do not pile up. Each flag
            ' check below adds a Chr(13)-separated line, and "&L" starts Excel's left
            ' header/footer section.
            Leibrenten.Module1.Fußzeile = ""
            If Convert.ToString(Module1.fgVW.Item(14, 1)) <> "" Then Leibrenten.Module1.Fußzeile = "&L" & Leibrenten.Module1.docname
            If Convert.ToString(Module1.fgVW.Item(15, 1)) <> "" _
             Then Leibrenten.Module1.Fußzeile = Leibrenten.Module1.Fußzeile + Chr(13) + Module1.fgVW.Item(2, 1) 'Firma
            If Convert.ToString(Module1.fgVW.Item(13, 1)) <> "" _
             Then Leibrenten.Module1.Fußzeile = Leibrenten.Module1.Fußzeile + Chr(13) + Module1.fgVW.Item(11, 1) 'Sach.WR
            If Convert.ToString(Module1.fgVW.Item(16, 1)) <> "" _
             Then Leibrenten.Module1.Fußzeile = Leibrenten.Module1.Fußzeile + Chr(13) + Module1.fgVW.Item(16, 1) 'Erst.WR

            ' These two lines are added every time, so the footer is never empty. &D prints the
            ' date, &R switches to the right section, and &P/&N give the page number and page
            ' count.
            Leibrenten.Module1.Fußzeile = Leibrenten.Module1.Fußzeile + Chr(13) + Leibrenten.Module1.Fußtext
            Leibrenten.Module1.Fußzeile = Leibrenten.Module1.Fußzeile + Chr(13) + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"


            'Kopf_Text
            Leibrenten.Module1.Extra_Headline = ""
            ' The dialog opens only when column 22 holds exactly "1". An empty Plus_Headline
            ' leaves Extra_Headline empty.
            If Module1.fgVW.Item(22, 1) = "1" Then
                Leibrenten.ÜbSchrift.ShowDialog()
                If Leibrenten.ÜbSchrift.Plus_Headline.Text <> "" Then Leibrenten.Module1.Extra_Headline = Leibrenten.ÜbSchrift.Plus_Headline.Text
            End If

            Leibrenten.Module1.Kopfzeile = ""
            If Trim(Leibrenten.Module1.Extra_Headline) <> "" _
              Then Leibrenten.Module1.Kopfzeile = "&L" & Leibrenten.Module1.Extra_Headline

            If Convert.ToString(Module1.fgVW.Item(17, 1)) <> "" _
                Then Leibrenten.Module1.Kopfzeile = "&L" + Leibrenten.Module1.Kopfzeile + Chr(13) + Module1.fgVW.Item(2, 1) 'Firma
            If Convert.ToString(Module1.fgVW.Item(3, 1)) <> "" _
                Then Leibrenten.Module1.Kopfzeile = Leibrenten.Module1.Kopfzeile + Chr(13) + Leibrenten.Module1.docname 'Rechner
            If Convert.ToString(Module1.fgVW.Item(18, 1)) <> "" _
                Then Leibrenten.Module1.Kopfzeile = Leibrenten.Module1.Kopfzeile + Chr(13) + Module1.fgVW.Item(18, 1) 'Userüberschrift
            If Convert.ToString(Module1.fgVW.Item(19, 1)) <> "" _
                Then Leibrenten.Module1.Kopfzeile = Leibrenten.Module1.Kopfzeile + Chr(13) + Module1.fgVW.Item(19, 1) ' Beschreibung

            ' Index 0–2 exports fg, 3 exports fgEffzins and 4 exports fgG. Any other index,
            ' including -1 with nothing selected, exports nothing. The date column, or rows 2, 3
            ' and 9 of fgG, are typed as Date first.
            If Combo5.SelectedIndex < 3 Then
                fg.Cols(1).DataType = GetType(Date)
                ExcelExport1.Excel_Export(fg, Module1.Excel_Speicherort, True)
            ElseIf Combo5.SelectedIndex = 3 Then
                fgEffzins.Cols(1).DataType = GetType(Date)
                ExcelExport1.Excel_Export(fgEffzins, Module1.Excel_Speicherort, True)
            ElseIf Combo5.SelectedIndex = 4 Then
                fgG.Rows(2).DataType = GetType(Date)
                fgG.Rows(3).DataType = GetType(Date)
                fgG.Rows(9).DataType = GetType(Date)
                ExcelExport1.Excel_Export(fgG, Module1.Excel_Speicherort, True)
            End If
        Catch ex As Exception
            ' Any failure while building the texts or exporting ends here as a message box only.
            MsgBox("Fehler: " + ex.Message)
        End Try

    End Sub

End Class
