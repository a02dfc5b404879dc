' Handles the form's PDF and print commands for the calculation tableau and the short result. The
' tableau export builds footer and header text from flags and values in row 1 of fgVW, and can ask
' for an extra headline through the ÜbSchrift dialog. It then tags rows and columns through
' UserData and passes either Matrix or fgT to FlexPdfCreator, depending on Barwerttabelle_rechnen.
' Both short-result handlers call grunddaten before pdf_Kurzergebnis.
Imports C1.C1Excel
Imports C1.C1Excel.XlPageSize
Imports System.Resources

Partial Public Class Leibrente
    Inherits System.Windows.Forms.Form


    Private Sub BerechnungstableauToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles BerechnungstableauToolStripMenuItem2.Click
        Try
            Dim i As Integer = 1
            Dim Zeile As Integer
            docname = toolname & "     " & Dateiname
            TTs.BackColor = Color.Empty
            Matrix.Select(0, 0, 0, 0)
            Cursor = Cursors.WaitCursor

            ' Footer lines are joined with vbCr, and each optional part is added when its flag
            ' column in fgVW row 1 is not empty; Fußtext is always appended last.
            Fußzeile = ""
            If Convert.ToString(fgVW.Item(14, 1)) <> "" Then
                Fußzeile = docname
            End If
            If Convert.ToString(fgVW.Item(15, 1)) <> "" Then
                ' The flag is in column 15, but the value added comes from column 2; likewise flag
                ' 13 adds column 11, while column 16 is both the flag and the value.
                Fußzeile = Fußzeile + vbCr + fgVW.Item(2, 1)
            End If
            If Convert.ToString(fgVW.Item(13, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW.Item(11, 1)
            End If
            If Convert.ToString(fgVW.Item(16, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW.Item(16, 1)
            End If
            Fußzeile = Fußzeile + vbCr + Fußtext


HeadlinePlus:
            Extra_Headline = ""
            ' When column 22 equals "1", ÜbSchrift opens modally, and its text becomes the first
            ' header line only when it is not empty.
            If fgVW.Item(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If

            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = Extra_Headline
            End If
            If Convert.ToString(fgVW.Item(17, 1)) <> "" Then
                Kopfzeile = Kopfzeile & vbCr + fgVW.Item(2, 1)
            End If
            If Convert.ToString(fgVW.Item(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile & vbCr & docname
            End If
            If Convert.ToString(fgVW.Item(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile & vbCr + fgVW.Item(18, 1)
            End If
            If Convert.ToString(fgVW.Item(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile & vbCr + fgVW.Item(19, 1)
            End If

            If Barwerttabelle_rechnen = False Then
                ' Every row whose index is a multiple of 40 gets "*" in UserData and the others
                ' get Nothing; with one fixed row and 100 rows, rows 40 and 80 are marked.
                Dim SpaltenChek As Integer = 40
                Zeile = Matrix.Cols.Count
                For j = Matrix.Rows.Fixed To Matrix.Rows.Count - 1
                    Matrix.Rows(j).UserData = IIf(j Mod SpaltenChek = 0, "*", Nothing)
                Next

                ' Zeile holds the column count, so k Mod Zeile is zero only for k = 0, which the
                ' loop reaches only when there are no fixed columns.
                For k = Matrix.Cols.Fixed To Matrix.Cols.Count - 1
                    Matrix.Cols(k).UserData = IIf(k Mod Zeile = 0, "*", Nothing)
                Next
                Dim writer As New FlexPdfCreator(Matrix, Kopfzeile, Fußzeile, True)
                writer.Save(i)

            Else
                ' This applies the same row and column tagging to fgT.
                Dim SpaltenChek As Integer = 40
                Zeile = fgT.Cols.Count
                For j = fgT.Rows.Fixed To fgT.Rows.Count - 1
                    fgT.Rows(j).UserData = IIf(j Mod SpaltenChek = 0, "*", Nothing)
                Next

                For k = fgT.Cols.Fixed To fgT.Cols.Count - 1
                    fgT.Cols(k).UserData = IIf(k Mod Zeile = 0, "*", Nothing)
                Next
                Dim writer As New FlexPdfCreator(fgT, Kopfzeile, Fußzeile, False)
                writer.Save(0)

            End If

            Cursor = Cursors.Default

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        Finally
            ' Finally restores the default cursor even after an exception has been shown in the
            ' message box.
            Cursor = Cursors.Default
        End Try



    End Sub

    Private Sub KurzergebnisToolStripMenuItem2_Click_1(sender As Object, e As EventArgs) Handles KurzergebnisToolStripMenuItem2.Click
        grunddaten()
        pdf_Kurzergebnis()
    End Sub

    Private Sub PDF_Export_ButtonClick(sender As Object, e As EventArgs) Handles PDF_Export.ButtonClick
        grunddaten()
        pdf_Kurzergebnis()
    End Sub

    Private Sub KurzergebnisToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles KurzergebnisToolStripMenuItem3.Click
        drucken_Kurzergebnis()
    End Sub

    Private Sub BerechnungstableauToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles BerechnungstableauToolStripMenuItem3.Click
        ' Table_Zoom runs before printing only when Fak_zoom is 1, and it runs once more
        ' afterwards in every case.
        If Fak_zoom = 1 Then
            Table_Zoom()
        End If
        drucken_Berechnungsherleitung()
        Table_Zoom()
    End Sub
End Class
