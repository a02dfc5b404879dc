' Assembles Excel-style header and footer strings and exports one of three grids to PDF.
' ToolStripExcel_Click builds Kopfzeile and Fußzeile from flag cells and text cells in column 1 of
' fgVW. PDF_Export_Click passes those shared fields to FlexPdfCreator, so the PDF shows whatever
' the header and footer held after their last assembly. Combo5's selection picks the grid. Before
' export, each grid gets one fixed row, a reset selection and UserData marks on its rows and
' columns. Errors in either handler end in a message box and are not rethrown.
Imports C1.C1Excel

Partial Public Class Leasing_Anschaffungswert
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            '-------------- ToolStripExcel_Click ----------------
            '----------------------------------------------------

            ' Userdefinierte Kopf- & Fußzeile
            ' behandeln:
            docname = "Leasing - Anschaffungswert " & Programmname & "     " & Dateiname

            'Fußzeile aus fgVW generieren
            Fußzeile = ""

            ' Each check reads a flag cell in column 1 of fgVW, and a non-empty flag adds a
            ' section that may come from another row, e.g. flag 15 adds row 2 and flag 13 adds row
            ' 11. &L opens the left section, so if flag 14 is empty the footer starts with vbCr
            ' and no &L.
            If CStr(fgVW(14, 1)) <> "" Then Fußzeile = "&L" & docname 'Programmname

            If CStr(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(2, 1) 'Mandantname

            If CStr(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(11, 1) 'Vertragsnummer und Option

            If CStr(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(16, 1) 'Benutzerliste-> Benutzer
            ' Fußtext and the date/page line are appended unconditionally, so the footer is never
            ' empty. &D inserts the date, &R switches to the right section and &P/&N give e.g.
            ' "Seite: 3/7".
            Fußzeile = Fußzeile + vbCr + Fußtext
            Fußzeile = Fußzeile + vbCr + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"

            Kopfzeile = ""

            ' The header only opens with &L when flag 15 is set; otherwise its first part begins
            ' with a line break.
            If CStr(fgVW(15, 1)) <> "" Then Kopfzeile = "&L" + fgVW(2, 1) 'Mandantname

            If CStr(fgVW(3, 1)) <> "" Then Kopfzeile = Kopfzeile & vbCr & docname

            If CStr(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)

            If CStr(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)

        Catch ex As Exception
            ' A failure while reading fgVW, e.g. an index outside the grid, stops assembly and
            ' leaves Fußzeile or Kopfzeile as far as it had got.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub PDF_Export_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' 01.06.2010
            '-------------- PDF_Export_Click -------------
            '---------------------------------------------
            '---------PDF erzeugen--------------------------
            '---------------------------------------------
            If Combo5.SelectedIndex < 3 Then

                ' 30.01.2014
                fg.Rows.Fixed = 1      ' -> 1
                ' Selecting the single cell 0,0 drops any range the user had selected before the
                ' grid is handed to the exporter.
                fg.Select(0, 0, 0, 0)

                Dim zaehler As Integer
                Dim r2 As Integer
                Dim r1 As Integer
                Dim c2 As Integer
                Dim c1 As Integer

                ' Rows whose index is a multiple of zaehler get "*" in UserData and all others get
                ' Nothing, e.g. rows 40, 80 and 120 with zaehler 40. Because c1 stays below c2, c1
                ' Mod c2 equals c1, so only column 0 can be marked, and only when the grid has no
                ' fixed columns.
                zaehler = 40
                c2 = fg.Cols.Count
                For r2 = fg.Rows.Fixed To fg.Rows.Count - 1
                    fg.Rows(r2).UserData = IIf(r2 Mod zaehler = 0, "*", Nothing)
                Next
                For c1 = fg.Cols.Fixed To fg.Cols.Count - 1
                    fg.Cols(c1).UserData = IIf(c1 Mod c2 = 0, "*", Nothing)
                Next

                '28.12.09 - neu erstellt
                Dim pdfcreator As New FlexPdfCreator(fg, Kopfzeile, Fußzeile, True)

                pdfcreator.Save(1)
            ElseIf Combo5.SelectedIndex = 3 Then
                ' Index 3 runs the same preparation and export on fgEffzins.
                fgEffzins.Rows.Fixed = 1     ' 30.01.2014
                fgEffzins.Select(0, 0, 0, 0)

                Dim zaehler As Integer
                Dim r2 As Integer
                Dim r1 As Integer
                Dim c2 As Integer
                Dim c1 As Integer

                zaehler = 40
                c2 = fgEffzins.Cols.Count
                For r2 = fgEffzins.Rows.Fixed To fgEffzins.Rows.Count - 1
                    fgEffzins.Rows(r2).UserData = IIf(r2 Mod zaehler = 0, "*", Nothing)
                Next
                For c1 = fgEffzins.Cols.Fixed To fgEffzins.Cols.Count - 1
                    fgEffzins.Cols(c1).UserData = IIf(c1 Mod c2 = 0, "*", Nothing)
                Next

                '28.12.09 - neu erstellt
                Dim pdfcreator As New FlexPdfCreator(fgEffzins, Kopfzeile, Fußzeile, True)

                pdfcreator.Save(1)
            ElseIf Combo5.SelectedIndex = 4 Then

                ' Index 4 exports fgG with False and Save(0) instead of True and Save(1); any
                ' index above 4 exports nothing.
                fgG.Rows.Fixed = 1      ' 30.01.2014
                fgG.Select(0, 0, 0, 0)

                ' 01.06.2010
                '---------------- PDF_Export_Click ------------
                '-------------------------------------------
                '---------PDF erzeugen--------------------------
                '---------------------------------------------
                Dim zaehler As Integer
                Dim r4 As Integer
                Dim r3 As Integer
                Dim c4 As Integer
                Dim c3 As Integer

                zaehler = 40
                c4 = fgG.Cols.Count
                For r4 = fgG.Rows.Fixed To fgG.Rows.Count - 1
                    fgG.Rows(r4).UserData = IIf(r4 Mod zaehler = 0, "*", Nothing)
                Next
                For c3 = fgG.Cols.Fixed To fgG.Cols.Count - 1
                    fgG.Cols(c3).UserData = IIf(c3 Mod c4 = 0, "*", Nothing)
                Next

                '28.12.09 - neu erstellt
                Dim pdfcreator As New FlexPdfCreator(fgG, Kopfzeile, Fußzeile, False)

                pdfcreator.Save(0)
            End If

        Catch ex As Exception

            ' Exceptions from grid preparation or from FlexPdfCreator are shown to the user here
            ' and not rethrown.
            MsgBox("Fehler: " & ex.Message)

        End Try
    End Sub
End Class
