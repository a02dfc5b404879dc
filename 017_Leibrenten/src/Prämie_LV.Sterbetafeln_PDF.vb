' Builds the table lists for two combo boxes and exports result grids to PDF, with a header and
' footer assembled from the settings grid fgVW. combo5_aufbauen fills combo5 with the fixed tables
' and then the table names read from a file, and copies that list into combo5b. Setting combo5b's
' selection raises combo5b_SelectedIndexChanged, which shows or hides the GebJahr input. The
' Berechnungstableau handlers share the form fields docname, Fußzeile, Kopfzeile and
' Extra_Headline, which each export overwrites before building a FlexPdfCreator. combo9 picks
' which of Matrix, MatrixB and MatrixC sits at the visible position.
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Partial Public Class Prämie_LV
    Inherits System.Windows.Forms.Form

    'Auflistung Combolisten auf Formularseite
    Private Sub combo5_aufbauen()              ' Combo Formelüberprüfung
        Try

            ' The list is rebuilt from scratch each time: first the AnzahlFix_Tafeln fixed entries
            ' taken from fixcombo, then the names read from the file.
            combo5.Items.Clear()
            For i = 0 To AnzahlFix_Tafeln - 1
                combo5.Items.Add(fixcombo.Items(i))
            Next


            Try
                ' Header row 0 of the comma-separated file at StTafel_path holds one table name
                ' per column from column 1 on. If the load fails, the empty Catch leaves combo5
                ' with only the fixed entries.
                fgSpeich.LoadGrid(StTafel_path, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                For i = 1 To fgSpeich.Cols.Count - 1
                    ' Reading stops at the first empty header cell, so names after a gap are not
                    ' added.
                    If Len(fgSpeich(0, i)) <= 0 Then Exit For
                    combo5.Items.Add(fgSpeich(0, i))

                Next
            Catch

            End Try
            ' Restores the earlier selection. If merk is outside the new item range, combo5 is
            ' left without a selection and combo5b is still rebuilt below.
            If merk >= -1 AndAlso merk < combo5.Items.Count Then
                combo5.SelectedIndex = merk
            End If


            ' combo5b receives the same entries in the same order, so an index means the same
            ' table in both boxes.
            combo5b.Items.Clear()
            For i = 0 To combo5.Items.Count - 1
                combo5b.Items.Add(combo5.Items(i))
            Next

            ' With fewer than three entries this assignment throws, and the outer Catch ends the
            ' method without a message. Otherwise it raises combo5b_SelectedIndexChanged.
            combo5b.SelectedIndex = 2



        Catch ex As Exception
        End Try
    End Sub
    Private Sub combo5b_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo5b.SelectedIndexChanged
        ' Only the last two fixed entries show GebJahr and Label39. For example, with
        ' AnzahlFix_Tafeln = 5 that is indices 3 and 4, while any file table at index 5 or higher
        ' hides them.
        If combo5b.SelectedIndex = AnzahlFix_Tafeln - 1 Or combo5b.SelectedIndex = AnzahlFix_Tafeln - 2 Then
            GebJahr.Visible = True
            Label39.Visible = True
        Else
            GebJahr.Visible = False
            Label39.Visible = False
        End If

    End Sub
    Private Sub check3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check3.CheckedChanged

        checker()

    End Sub
    Private Sub check3b_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check3b.CheckedChanged

        checkerb()

    End Sub

    Private Sub PDF_Export_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs)


        ' grunddaten runs before pdf_Kurzergebnis, the same order used by all four Kurzergebnis
        ' entry points in this file.
        grunddaten()
        pdf_Kurzergebnis()

    End Sub
    Private Sub KurzergebnisToolStripMenuItem2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        grunddaten()
        pdf_Kurzergebnis()
    End Sub
    Private Sub BerechnungstableauToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


        Dim S As Integer
        Dim limit As Integer


        Try
            S = 1
            Dim sw As Integer = 1
            ' docname is stored in a shared field, so the header and footer below, and any later
            ' reader of docname, see this export's file name.
            docname = toolname & Space(5) & Dateiname
            TTs.BackColor = System.Drawing.Color.Empty

            Matrix.Select(0, 0, 0, 0)

            Me.Cursor = Cursors.WaitCursor


            Fußzeile = ""

            ' Each footer line depends on a flag cell in column 1 of fgVW. Row 14 adds docname,
            ' row 15 adds row 2's value, row 13 adds row 11's value, and row 16 adds its own
            ' value. If the first flag is empty, the footer starts with a vbCr.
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


            ' Fußtext is appended on every export, whatever the flags say.
            Fußzeile = Fußzeile + vbCr + Fußtext
            Extra_Headline = ""
            ' Only the exact text "1" in fgVW row 22 opens the modal ÜbSchrift dialog. Its
            ' non-empty Plus_Headline text then becomes the first header line.
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If


            Kopfzeile = ""

            ' A headline made only of spaces is ignored here, so the header then starts from the
            ' fgVW lines below.
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = Extra_Headline
            End If


            If Convert.ToString(fgVW(17, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile & vbCr & docname
            End If
            If Convert.ToString(fgVW(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
            End If

            If Convert.ToString(fgVW(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)
            End If


            limit = 40
            Dim cc As Integer
            cc = Matrix.Cols.Count
            Dim r As Integer
            ' S counts only rows with a height above zero, starting from 1, so hidden rows do not
            ' advance it.
            For r = Matrix.Rows.Fixed To Matrix.Rows.Count - 1
                If Matrix.Rows(r).Height > 0 Then
                    S = S + 1
                End If
                ' A row gets "*" when the visible count reaches a multiple of 40. The 39th visible
                ' row makes S = 40, and hidden rows that follow it keep S at 40 and are marked
                ' too. All other rows are reset to Nothing, clearing earlier marks.
                Matrix.Rows(r).UserData = IIf((S Mod limit) = 0, "*", Nothing)
            Next


            Dim c As Integer

            For c = Matrix.Cols.Fixed To Matrix.Cols.Count - 1
                Matrix.Cols(c).UserData = IIf((c Mod cc) = 0, "*", Nothing)
            Next
            ' The grid is passed with its UserData marks and the assembled header and footer, and
            ' Save receives sw = 1.
            Dim fgPdf As New FlexPdfCreator(Me.Matrix, Kopfzeile, Fußzeile, True)
            fgPdf.Save(sw)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' The wait cursor is reset on both the success path and the error path before the
            ' message is shown.
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try


    End Sub
    Private Sub KurzergebnisToolStripMenuItem2_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KurzergebnisToolStripMenuItem2.Click
        grunddaten()
        pdf_Kurzergebnis()
    End Sub
    Private Sub BerechnungstableauToolStripMenuItem2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauToolStripMenuItem2.Click

        Dim limit As Integer


        Try
            Dim sw As Integer = 1
            docname = toolname & Space(5) & Dateiname
            TTs.BackColor = System.Drawing.Color.Empty

            Matrix.Select(0, 0, 0, 0)

            Me.Cursor = Cursors.WaitCursor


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
                Kopfzeile = Kopfzeile & vbCr & docname
            End If
            If Convert.ToString(fgVW(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
            End If

            If Convert.ToString(fgVW(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)
            End If


            limit = 40
            Dim cc As Integer
            cc = Matrix.Cols.Count
            Dim r As Integer
            For r = Matrix.Rows.Fixed To Matrix.Rows.Count - 1
                ' Unlike the version that counts visible rows, this marks by absolute row index:
                ' rows 40, 80 and so on, whether or not they are hidden.
                Matrix.Rows(r).UserData = IIf((r Mod limit) = 0, "*", Nothing)
            Next

            Dim c As Integer

            For c = Matrix.Cols.Fixed To Matrix.Cols.Count - 1
                Matrix.Cols(c).UserData = IIf((c Mod cc) = 0, "*", Nothing)
            Next

            ' Matrix is exported here, the same grid as the visible-row version, but with the
            ' index-based row marks.
            Dim fgPdf As New FlexPdfCreator(Me.Matrix, Kopfzeile, Fußzeile, True)
            fgPdf.Save(sw)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub BerechnungstableauPrämieToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauPrämieToolStripMenuItem.Click

        Dim limit As Integer


        Try
            Dim sw As Integer = 1
            docname = toolname & Space(5) & Dateiname
            TTs.BackColor = System.Drawing.Color.Empty

            MatrixC.Select(0, 0, 0, 0)

            Me.Cursor = Cursors.WaitCursor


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
                Kopfzeile = Kopfzeile & vbCr & docname
            End If
            If Convert.ToString(fgVW(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
            End If

            If Convert.ToString(fgVW(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)
            End If


            limit = 40
            Dim cc As Integer
            cc = MatrixC.Cols.Count
            Dim r As Integer
            For r = MatrixC.Rows.Fixed To MatrixC.Rows.Count - 1
                ' MatrixC gets the same index-based marking as Matrix, so every row index that is
                ' a multiple of 40 is marked.
                MatrixC.Rows(r).UserData = IIf((r Mod limit) = 0, "*", Nothing)
            Next


            Dim c As Integer

            For c = MatrixC.Cols.Fixed To MatrixC.Cols.Count - 1
                MatrixC.Cols(c).UserData = IIf((c Mod cc) = 0, "*", Nothing)
            Next
            ' The header and footer are built the same way as for Matrix, so the same fgVW flags
            ' control both exports.
            Dim fgPdf As New FlexPdfCreator(Me.MatrixC, Kopfzeile, Fußzeile, True)
            fgPdf.Save(sw)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub
    Private Sub PDF_Export_ButtonClick_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PDF_Export.ButtonClick

        grunddaten()
        pdf_Kurzergebnis()

    End Sub
    Private Sub combo9_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo9.SelectedIndexChanged
        ' The chosen grid is placed at (6, 47) and the other two are moved to (10000, 10000). Any
        ' index other than 0 to 2 leaves all positions unchanged.
        Select Case combo9.SelectedIndex
            Case 0
                Matrix.Location = New System.Drawing.Point(6, 47)
                MatrixB.Location = New System.Drawing.Point(10000, 10000)
                MatrixC.Location = New System.Drawing.Point(10000, 10000)
            Case 1
                MatrixB.Location = New System.Drawing.Point(6, 47)
                Matrix.Location = New System.Drawing.Point(10000, 10000)
                MatrixC.Location = New System.Drawing.Point(10000, 10000)
            Case 2
                MatrixC.Location = New System.Drawing.Point(6, 47)
                MatrixB.Location = New System.Drawing.Point(10000, 10000)
                Matrix.Location = New System.Drawing.Point(10000, 10000)
        End Select
    End Sub
    ''' <summary>
    ''' Empty handler, so entering GroupBox1 has no effect.
    ''' </summary>
    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub
End Class
