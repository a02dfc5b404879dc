' Exports one of three grids on this form to PDF, picking the grid from the Combo5 selection, and
' switches a group box on or off from a check box. The export handler builds a footer text and a
' header text from flags and values held in column 1 of fgVW. It can also ask for an extra
' headline through the ÜbSchrift dialog. It then marks every 40th grid row and hands the grid,
' header and footer to FlexPdfCreator. The document name, header and footer are stored in class
' fields, so they keep the texts of the last export after the call.
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Partial Public Class Rente_Anfangskapital
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Indices 0 to 2 export fg, 3 exports fgEffzins and 4 exports fgG. Any other index only sets
    ''' docname and exports nothing. An exception in any branch is shown in a message box and not
    ''' passed on.
    ''' </summary>
    Private Sub PDF_Export_Click(sender As System.Object, e As System.EventArgs) Handles PDF_Export.Click
        Try
            ' docname is used again below, as a possible footer line and a possible header line.
            docname = "Anfangskapital einer Zeitrente " & Programmname & "     " & Dateiname

            If Combo5.SelectedIndex < 3 Then   ' wörtlich

                ' Each footer part is added only when its flag cell in fgVW is not empty. Each
                ' added part starts with vbCr, so it begins a new line, which means the footer
                ' starts with a line break when fgVW(14,1) is empty. Fußtext is always added last.
                Fußzeile = ""
                If Convert.ToString(fgVW(14, 1)) <> "" Then
                    Fußzeile = docname
                End If
                ' Flag 15 prints the value in row 2 and flag 13 prints the value in row 11, while
                ' row 16 is both the flag and the printed text.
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

                ' The headline dialog is shown modally only when fgVW(22,1) equals "1". If the
                ' entered text is empty or only blanks, the header gets no extra headline.
                Extra_Headline = ""
                If fgVW(22, 1) = "1" Then
                    ÜbSchrift.ShowDialog()
                    If ÜbSchrift.Plus_Headline.Text <> "" Then
                        Extra_Headline = ÜbSchrift.Plus_Headline.Text
                    End If
                End If

                ' Header order is the extra headline, the row-2 value (flag 17), docname (flag 3),
                ' then rows 18 and 19, which act as their own flags.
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
                ' With one fixed row, row 0 becomes the heading row, and selecting cell (0,0)
                ' moves the selection off the data cells before the export.
                fg.Rows.Fixed = 1
                fg.Select(0, 0, 0, 0)

                Dim Schritt As Integer
                Schritt = 40 ' jede x.te Zeile ein farbiger Hintergrund

                Dim Schritt1 As Integer
                Schritt1 = fg.Cols.Count ' jede x.te Spalte ein farbiger Hintergrund

                ' Rows whose index is a multiple of 40 get "*" in UserData and all others get
                ' Nothing. For example, with 100 rows and one fixed row, only rows 40 and 80 are
                ' marked.
                For i As Integer = fg.Rows.Fixed To fg.Rows.Count - 1      ' statt Fixed = 1
                    fg.Rows(i).UserData = IIf(i Mod Schritt = 0, "*", Nothing)
                Next

                ' Schritt1 equals the column count and the loop stops at Count - 1, so i Mod
                ' Schritt1 is zero only for i = 0, which the loop reaches only when no column is
                ' fixed. For example, with 6 columns and Cols.Fixed = 1, i runs from 1 to 5 and
                ' every column gets Nothing.
                For i As Integer = fg.Cols.Fixed To fg.Cols.Count - 1   ' statt cols.Fixed = 1
                    fg.Cols(i).UserData = IIf(i Mod Schritt1 = 0, "*", Nothing)
                Next
                ' The True argument and Save(1) are the same in the fgEffzins branch, while the
                ' graph branch passes False and calls Save(0).
                Dim pdf As New FlexPdfCreator(fg, Kopfzeile, Fußzeile, True)
                pdf.Save(1)


            ElseIf Combo5.SelectedIndex = 3 Then  ' EER  Effektivzins

                ' The footer, header and row marking are built the same way as in the first
                ' branch, but applied to fgEffzins.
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
                    If ÜbSchrift.Plus_Headline.Text <> "" Then
                        Extra_Headline = ÜbSchrift.Plus_Headline.Text
                    End If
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

                Dim Schritt As Integer
                Schritt = 40 ' jede x.te Zeile ein farbiger Hintergrund

                Dim Schritt1 As Integer
                Schritt1 = fgEffzins.Cols.Count ' jede x.te Spalte ein farbiger Hintergrund

                For i As Integer = fgEffzins.Rows.Fixed To fgEffzins.Rows.Count - 1      ' statt Fixed = 1
                    fgEffzins.Rows(i).UserData = IIf(i Mod Schritt = 0, "*", Nothing)
                Next

                For i As Integer = fgEffzins.Cols.Fixed To fgEffzins.Cols.Count - 1   ' statt cols.Fixed = 1
                    fgEffzins.Cols(i).UserData = IIf(i Mod Schritt1 = 0, "*", Nothing)
                Next

                Dim pdf As New FlexPdfCreator(fgEffzins, Kopfzeile, Fußzeile, True)
                pdf.Save(1)

            ElseIf Combo5.SelectedIndex = 4 Then  ' Graph

                ' The texts are built as above, and only the grid fgG and the arguments to
                ' FlexPdfCreator and Save differ.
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
                    If ÜbSchrift.Plus_Headline.Text <> "" Then
                        Extra_Headline = ÜbSchrift.Plus_Headline.Text
                    End If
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

                Dim Schritt As Integer
                Schritt = 40 ' jede x.te Zeile ein farbiger Hintergrund

                Dim Schritt1 As Integer
                Schritt1 = fgG.Cols.Count ' jede x.te Spalte ein farbiger Hintergrund

                For i As Integer = fgG.Rows.Fixed To fgG.Rows.Count - 1      ' statt Fixed = 1
                    fgG.Rows(i).UserData = IIf(i Mod Schritt = 0, "*", Nothing)
                Next

                For i As Integer = fgG.Cols.Fixed To fgG.Cols.Count - 1   ' statt cols.Fixed = 1
                    fgG.Cols(i).UserData = IIf(i Mod Schritt1 = 0, "*", Nothing)
                Next

                Dim pdf As New FlexPdfCreator(fgG, Kopfzeile, Fußzeile, False)
                pdf.Save(0)

            End If

        Catch ex As Exception
            ' Failures from the dialog, the grid or the PDF creation end the export here, and only
            ' the exception message is shown to the user.
            MsgBox("Fehler: " & ex.Message)

        End Try

    End Sub
    ''' <summary>
    ''' Runs on each click of check2 and only forwards to checker2.
    ''' </summary>
    Private Sub check2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check2.Click
        checker2()
    End Sub
    ''' <summary>
    ''' Keeps GroupBox2 enabled exactly while check2 is checked, so the group's controls can be used
    ''' only then.
    ''' </summary>
    Private Sub checker2()
        Try
            If check2.Checked = True Then
                GroupBox2.Enabled = True
            Else : GroupBox2.Enabled = False
            End If

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

End Class
