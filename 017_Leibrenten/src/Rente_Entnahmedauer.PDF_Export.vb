' Exports one of the form's result grids to PDF and switches a group box on or off from a check
' box. The export handler reads switches and texts from column 1 of the settings grid fgVW to
' build a footer and a header, and can ask the user for an extra headline through ÜbSchrift.
' Combo5's index picks the grid: below 3 exports fg, 3 exports fgEffzins, 4 exports fgG, and any
' other index exports nothing. The chosen grid gets one fixed row and UserData marks before
' FlexPdfCreator saves it.
Partial Public Class Rente_Entnahmedauer
    Inherits System.Windows.Forms.Form

    '    --------------------------- PDF Export----------------------------
    '-------------------------------------------------------------------------

    Private Sub PDF_Export_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PDF_Export.Click
        Try

            Dim pdf As FlexPdfCreator
            Dim spaltenzahl As Integer
            Dim c As Integer
            Dim zeile_pos As Integer
            ' Joins a fixed title, Programmname, five spaces and Dateiname; the result can appear
            ' in both footer and header.
            docname = "Entnahmedauer einer Zeitrente" + Programmname + "     " + Dateiname

            ' All three branches build identical footer and header texts and differ only in the
            ' grid passed and, for fgG, the False flag and Save(0).
            If Combo5.SelectedIndex < 3 Then
                Fußzeile = ""
                ' Footer parts are joined with vbCr, one per line; a blank fgVW(14,1) makes the
                ' footer start with vbCr. Cell 15 gates the text of cell 2 and cell 13 gates cell
                ' 11, while cell 16 gates itself.
                If Convert.ToString(fgVW(14, 1)) <> "" Then
                    Fußzeile = docname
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
                ' Fußtext is always appended, so the footer is never empty.
                Fußzeile = Fußzeile + vbCr + Fußtext
                Extra_Headline = ""
                ' Only the exact string "1" opens the headline dialog modally; empty dialog text
                ' leaves Extra_Headline empty.
                If fgVW(22, 1) = "1" Then
                    ÜbSchrift.ShowDialog()
                    If ÜbSchrift.Plus_Headline.Text <> "" Then Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If

                Kopfzeile = ""
                ' A headline of only spaces is ignored, so the header then begins with vbCr if a
                ' later part is added.
                If Trim(Extra_Headline) <> "" Then
                    Kopfzeile = Extra_Headline
                End If

                ' Cell 17 gates the text of cell 2, cell 3 gates docname, and cells 18 and 19 add
                ' their own text.
                If Convert.ToString(fgVW(17, 1)) <> "" Then
                    Kopfzeile = Kopfzeile + vbCr + fgVW(2, 1)
                End If
                If Convert.ToString(fgVW(3, 1)) <> "" Then
                    Kopfzeile = Kopfzeile + vbCr + docname
                End If
                If Convert.ToString(fgVW(18, 1)) <> "" Then
                    Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
                End If
                If Convert.ToString(fgVW(19, 1)) <> "" Then
                    Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)
                End If

                ' Sets exactly one fixed row and moves the selection to cell (0,0) before handing
                ' the grid to the PDF creator.
                fg.Rows.Fixed = 1
                fg.Select(0, 0, 0, 0)

                zeile_pos = 40
                spaltenzahl = fg.Cols.Count


                ' Each non-fixed row whose index is a multiple of 40 gets "*" and every other row
                ' is cleared to Nothing; for rows 1 to 100, rows 40 and 80 are marked.
                For r As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
                    fg.Rows(r).UserData = IIf(r Mod zeile_pos = 0, "*", Nothing)
                Next
                ' Since spaltenzahl equals Cols.Count and c stays below it, c Mod spaltenzahl is 0
                ' only for c = 0, reached only when the grid has no fixed columns.
                For c = fg.Cols.Fixed To fg.Cols.Count - 1
                    fg.Cols(c).UserData = IIf(c Mod spaltenzahl = 0, "*", Nothing)
                Next
                ' The grid, header, footer and a True flag go to FlexPdfCreator, then Save(1) is
                ' called.
                pdf = New FlexPdfCreator(fg, Kopfzeile, Fußzeile, True)
                pdf.Save(1)

            ElseIf Combo5.SelectedIndex = 3 Then

                ' Same footer and header steps, here for fgEffzins.
                Fußzeile = ""
                If Convert.ToString(fgVW(14, 1)) <> "" Then
                    Fußzeile = docname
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
                Extra_Headline = ""
                If fgVW(22, 1) = "1" Then
                    ÜbSchrift.ShowDialog()
                    If ÜbSchrift.Plus_Headline.Text <> "" Then Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If

                Kopfzeile = ""
                If Trim(Extra_Headline) <> "" Then
                    Kopfzeile = Extra_Headline
                End If

                If Convert.ToString(fgVW(17, 1)) <> "" Then
                    Kopfzeile = Kopfzeile + vbCr + fgVW(2, 1)
                End If
                If Convert.ToString(fgVW(3, 1)) <> "" Then
                    Kopfzeile = Kopfzeile + vbCr + docname
                End If
                If Convert.ToString(fgVW(18, 1)) <> "" Then
                    Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
                End If
                If Convert.ToString(fgVW(19, 1)) <> "" Then
                    Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)
                End If

                fgEffzins.Rows.Fixed = 1
                fgEffzins.Select(0, 0, 0, 0)

                zeile_pos = 40
                spaltenzahl = fgEffzins.Cols.Count

                For r As Integer = fgEffzins.Rows.Fixed To fgEffzins.Rows.Count - 1
                    fgEffzins.Rows(r).UserData = IIf(r Mod zeile_pos = 0, "*", Nothing)
                Next
                For c = fgEffzins.Cols.Fixed To fgEffzins.Cols.Count - 1
                    fgEffzins.Cols(c).UserData = IIf(c Mod spaltenzahl = 0, "*", Nothing)
                Next
                pdf = New FlexPdfCreator(fgEffzins, Kopfzeile, Fußzeile, True)
                pdf.Save(1)
            ElseIf Combo5.SelectedIndex = 4 Then
                ' Same footer and header steps, here for fgG.
                Fußzeile = ""
                If Convert.ToString(fgVW(14, 1)) <> "" Then
                    Fußzeile = docname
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
                Extra_Headline = ""
                If fgVW(22, 1) = "1" Then
                    ÜbSchrift.ShowDialog()
                    If ÜbSchrift.Plus_Headline.Text <> "" Then Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If

                Kopfzeile = ""
                If Trim(Extra_Headline) <> "" Then
                    Kopfzeile = Extra_Headline
                End If

                If Convert.ToString(fgVW(17, 1)) <> "" Then
                    Kopfzeile = Kopfzeile + vbCr + fgVW(2, 1)
                End If
                If Convert.ToString(fgVW(3, 1)) <> "" Then
                    Kopfzeile = Kopfzeile + vbCr + docname
                End If
                If Convert.ToString(fgVW(18, 1)) <> "" Then
                    Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
                End If
                If Convert.ToString(fgVW(19, 1)) <> "" Then
                    Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)
                End If

                fgG.Rows.Fixed = 1
                fgG.Select(0, 0, 0, 0)

                zeile_pos = 40
                spaltenzahl = fgG.Cols.Count

                For r As Integer = fgG.Rows.Fixed To fgG.Rows.Count - 1
                    fgG.Rows(r).UserData = IIf(r Mod zeile_pos = 0, "*", Nothing)
                Next
                For c = fgG.Cols.Fixed To fgG.Cols.Count - 1
                    fgG.Cols(c).UserData = IIf(c Mod spaltenzahl = 0, "*", Nothing)
                Next
                ' Unlike the other branches, fgG is passed with False and saved with Save(0).
                pdf = New FlexPdfCreator(fgG, Kopfzeile, Fußzeile, False)
                pdf.Save(0)

            End If
        Catch ex As Exception
            ' Any exception from the texts, the dialog or the export is shown with the prefix
            ' "Fehler: " and ends the export.
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub

    '----------------------------checker 2---------------------------------
    Private Sub check2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles check2.Click
        ' Wired to check2.Click despite its name, and hands the work to checker2.
        checker2()
    End Sub

    Private Sub checker2()

        Try
            ' GroupBox2, and with it the controls inside it, is enabled exactly when check2 is
            ' checked.
            If check2.Checked = True Then
                GroupBox2.Enabled = True
            Else
                GroupBox2.Enabled = False
            End If
        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub
End Class
