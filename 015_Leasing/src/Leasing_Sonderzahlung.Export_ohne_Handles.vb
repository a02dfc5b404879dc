' Builds page header and footer texts for the leasing special-payment screen and exports one of
' its grids to PDF with them. ToolStripExcel_Click reads switches from row 1 of fgVW and writes
' the results into the shared fields Fußzeile and Kopfzeile. PDF_Export_Click picks a grid from
' Combo5, marks rows and columns in their UserData, and passes that grid with both fields to
' FlexPdfCreator. The export uses whatever the fields last held, so the header builder must run
' first.
Partial Public Class Leasing_Sonderzahlung
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripExcel_Click(sender As Object, e As EventArgs)
        Try
            '-------------------------------------------------------------------------------------------
            docname = "Leasing - Sonderzahlung " & Programmname & "     " & Dateiname
            Fußzeile = ""
            ' Row 1 of fgVW acts as a switch row: a non-empty cell in column 14, 15, 13 or 16
            ' enables a footer part, whose text comes from column 2, 11 or 16. Each part after the
            ' first is appended after vbCr so it starts a new line.
            If CStr(fgVW.Item(14, 1)) <> "" Then
                Fußzeile = "&L" & docname
            End If
            If CStr(fgVW.Item(15, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW.Item(2, 1)
            End If
            If CStr(fgVW.Item(13, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW.Item(11, 1) ' Kunden-Nr
            End If
            If CStr(fgVW.Item(16, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW.Item(16, 1) ' Tel-Nr
            End If
            ' Fußtext and the date/page part are always appended, so the footer is never empty. In
            ' Excel header codes &D is the date, &R starts the right section, and &P/&N give the
            ' page number and page count, e.g. "Seite: 2/5".
            Fußzeile = Fußzeile + vbCr + Fußtext
            Fußzeile = Fußzeile + vbCr + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"
            '------------------------------------------------------------------------------------------
            Kopfzeile = ""
            If CStr(fgVW.Item(15, 1)) <> "" Then
                Kopfzeile = "&L" + fgVW.Item(2, 1)
            End If
            If CStr(fgVW.Item(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + docname
            End If
            If CStr(fgVW.Item(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW.Item(18, 1)
            End If
            If CStr(fgVW.Item(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW.Item(19, 1)
            End If

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub PDF_Export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' SelectedIndex 0–2, and -1 when nothing is selected, export fg; 3 exports fgEffzins;
            ' 4 exports fgG. Higher values export nothing.
            If Combo5.SelectedIndex < 3 Then
                fg.Rows.Fixed = 1
                fg.Select(0, 0, 0, 0)
                Dim GridZeilenzahl As Integer = 40
                Dim GridSpaltenzahl As Integer
                GridSpaltenzahl = fg.Cols.Count
                For Zeile_i As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
                    ' Every row whose index is a multiple of 40 gets "*" and all other rows are
                    ' cleared, so with one fixed row, rows 40, 80 and 120 are marked.
                    fg.Rows(Zeile_i).UserData = IIf(Zeile_i Mod GridZeilenzahl = 0, "*", Nothing)
                Next
                For Zeile_i As Integer = fg.Cols.Fixed To fg.Cols.Count - 1
                    ' A column gets "*" only when its index is a multiple of the column count.
                    ' Within Fixed..Count-1 that holds only for index 0, so 6 columns starting at
                    ' index 1 get no mark.
                    fg.Cols(Zeile_i).UserData = IIf(Zeile_i Mod GridSpaltenzahl = 0, "*", Nothing)
                Next
                Dim pdf As New FlexPdfCreator(fg, Kopfzeile, Fußzeile, True)
                pdf.Save(1)
            ElseIf Combo5.SelectedIndex = 3 Then               'Effektiver Zinssatz
                fgEffzins.Rows.Fixed = 1
                fgEffzins.Select(0, 0, 0, 0)
                Dim GridZeilenzahl As Integer = 40
                Dim GridSpaltenzahl As Integer
                GridSpaltenzahl = fgEffzins.Cols.Count
                For Zeile_i As Integer = fgEffzins.Rows.Fixed To fgEffzins.Rows.Count - 1
                    fgEffzins.Rows(Zeile_i).UserData = IIf(Zeile_i Mod GridZeilenzahl = 0, "*", Nothing)
                Next
                For Zeile_i As Integer = fgEffzins.Cols.Fixed To fgEffzins.Cols.Count - 1
                    fgEffzins.Cols(Zeile_i).UserData = IIf(Zeile_i Mod GridSpaltenzahl = 0, "*", Nothing)
                Next
                Dim pdf As New FlexPdfCreator(fgEffzins, Kopfzeile, Fußzeile, True)
                pdf.Save(1)

            ElseIf Combo5.SelectedIndex = 4 Then
                fgG.Rows.Fixed = 1
                fgG.Select(0, 0, 0, 0)
                Dim GridZeilenzahl As Integer = 40
                Dim GridSpaltenzahl As Integer
                GridSpaltenzahl = fgG.Cols.Count
                For Zeile_i As Integer = fgG.Rows.Fixed To fgG.Rows.Count - 1
                    fgG.Rows(Zeile_i).UserData = IIf(Zeile_i Mod GridZeilenzahl = 0, "*", Nothing)
                Next
                For Zeile_i As Integer = fgG.Cols.Fixed To fgG.Cols.Count - 1
                    fgG.Cols(Zeile_i).UserData = IIf(Zeile_i Mod GridSpaltenzahl = 0, "*", Nothing)
                Next
                ' fgG passes False and Save(0), where the other two grids pass True and Save(1).
                Dim pdf As New FlexPdfCreator(fgG, Kopfzeile, Fußzeile, False)
                pdf.Save(0)
            End If
        Catch ex As Exception
            ' Any exception stops the export and is shown in a message box.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
End Class
