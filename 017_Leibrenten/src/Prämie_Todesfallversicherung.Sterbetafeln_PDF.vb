' Builds the table choice lists, switches the birth-year input on or off and exports the
' calculation grids to PDF. combo5 gets the fixed entries from fixcombo plus the column headings
' read from the file at StTafel_path. combo5b then receives a copy of that list, and its selection
' decides whether GebJahr and Label39 are visible. Every export handler follows one path: it
' writes into the shared fields docname, Fußzeile, Kopfzeile and Extra_Headline from settings in
' column 1 of fgVW, tags grid rows in UserData, and passes the grid and texts to FlexPdfCreator,
' which saves the file. combo9 decides which grid sits on screen by moving the others to
' 10000,10000.
Partial Public Class Prämie_Todesfallversicherung
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds both lists from scratch on every call. The outer empty Catch swallows any
    ''' exception, so a failure partway through leaves the lists partly filled and shows no message.
    ''' </summary>
    Private Sub combo5_aufbauen()
        Try
            combo5.Items.Clear()
            ' The fixed entries always take indices 0 to AnzahlFix_Tafeln - 1, and
            ' combo5b_SelectedIndexChanged depends on that position.
            For i = 0 To AnzahlFix_Tafeln - 1
                combo5.Items.Add(fixcombo.Items(i))
            Next
            Try
                ' If the file is missing or cannot be read, the inner empty Catch drops only the
                ' file entries; the fixed entries remain.
                fgSpeich.LoadGrid(StTafel_path, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
                ' Column 0 is skipped. Row-0 headings are added from column 1 until the first
                ' empty one, so a gap ends the list. Example: headings "A", "B", "", "C" in
                ' columns 1 to 4 add only A and B.
                For i = 1 To fgSpeich.Cols.Count - 1
                    If Len(fgSpeich(0, i)) <= 0 Then
                        Exit For
                    Else
                        combo5.Items.Add(fgSpeich(0, i))
                    End If
                Next
            Catch : End Try
            ' Restores the earlier selection. If merk is outside the new item range, combo5 is
            ' left without a selection and combo5b is still rebuilt below.
            If merk >= -1 AndAlso merk < combo5.Items.Count Then
                combo5.SelectedIndex = merk
            End If

            ' combo5b gets the same items in the same order, so an index means the same table in
            ' both lists.
            combo5b.Items.Clear()
            For i = 0 To combo5.Items.Count - 1
                combo5b.Items.Add(combo5.Items(i))
            Next
            ' This can raise combo5b_SelectedIndexChanged. With fewer than three items the
            ' assignment throws, and the outer Catch ends the method silently.
            combo5b.SelectedIndex = 2

        Catch
        End Try
    End Sub
    Private Sub combo5b_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo5b.SelectedIndexChanged
        ' Example: with AnzahlFix_Tafeln = 5, only indices 3 and 4 show GebJahr and Label39. File
        ' entries from index 5 onward hide them.
        If combo5b.SelectedIndex = AnzahlFix_Tafeln - 1 Or combo5b.SelectedIndex = AnzahlFix_Tafeln - 2 Then
            GebJahr.Visible = True
            Label39.Visible = True
        Else
            GebJahr.Visible = False
            Label39.Visible = False
        End If
    End Sub
    Private Sub check3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check3.CheckedChanged
        ' Leaves all the work to checker; check3b does the same with checkerb.
        checker()
    End Sub
    Private Sub check3b_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check3b.CheckedChanged
        checkerb()
    End Sub

    ''' <summary>
    ''' Runs grunddaten before pdf_Kurzergebnis. Three other handlers here call the same pair, so a
    ''' change in order or steps belongs in all of them.
    ''' </summary>
    Private Sub PDF_Export_ButtonClick(sender As Object, e As EventArgs)
        grunddaten()
        pdf_Kurzergebnis()
    End Sub

    Private Sub KurzergebnisToolStripMenuItem2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        grunddaten()
        pdf_Kurzergebnis()
    End Sub
    ''' <summary>
    ''' Has no Handles clause. It differs from the handler that follows only in how repeated header
    ''' rows are chosen, because it counts just the rows whose Height is above 0.
    ''' </summary>
    Private Sub BerechnungstableauToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim zähler As Integer = 1
            Dim j, k, s As Integer
            docname = toolname & "     " & Dateiname
            TTs.BackColor = Color.Empty
            Matrix.Select(0, 0, 0, 0)
            Me.Cursor = Cursors.WaitCursor

            ' Each flag in fgVW rows 14, 15, 13 and 16 adds a footer line, joined with Chr(13),
            ' and Fußtext always comes last. If every flag is empty, the footer is Chr(13)
            ' followed by Fußtext, so it begins with a blank line.
            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = docname
            If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + Chr(13) + fgVW(2, 1)
            If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + Chr(13) + fgVW(11, 1)
            If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + Chr(13) + fgVW(16, 1)
            Fußzeile = Fußzeile + Chr(13) + Fußtext


            Extra_Headline = ""
            ' Only the exact text "1" opens the ÜbSchrift dialog modally. Its non-empty
            ' Plus_Headline text then becomes the first header line.
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If


            ' A headline made only of spaces is ignored because of Trim. Without a headline, the
            ' header starts with vbCr, followed by the lines chosen by rows 17, 3, 18 and 19.
            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then Kopfzeile = Extra_Headline
            If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile = Kopfzeile & vbCr & docname
            If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
            If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)

            ' "Seitenlänge" als Variable 

            Dim Seitenlänge As Integer
            Seitenlänge = 40
            k = Matrix.Cols.Count ' this was varable to store the col count
            ' determine if a row or column should appear as a Title (repeated)
            For j = Matrix.Rows.Fixed To Matrix.Rows.Count - 1
                ' zähler starts at 1, and the first visible row raises it to 2. The 39th visible
                ' row brings it to 40 and gets "*", then the 79th. Hidden rows leave the counter
                ' unchanged, so hidden rows right after a marked row are marked as well.
                If Matrix.Rows(j).Height > 0 Then ' <--- auf "Höhe > 0" überprüfen
                    zähler = zähler + 1
                End If
                ' Set jede xxte Zeile als "Überschriftzeile" (Multipage Header)
                Matrix.Rows(j).UserData = IIf(zähler Mod Seitenlänge = 0, "*", Nothing)
            Next
            ' Set jede xxte Spalte als "Überschriftspalte" (Multipage Column)
            For s = Matrix.Cols.Fixed To Matrix.Cols.Count - 1
                ' s never exceeds Cols.Count - 1, so s Mod k equals s. Only column 0 can get "*",
                ' and only when Cols.Fixed is 0.
                Matrix.Cols(s).UserData = IIf(s Mod k = 0, "*", Nothing)
            Next

            ' Jetzt das Dokument exportieren:
            Dim creator As New FlexPdfCreator(Matrix, Kopfzeile, Fußzeile, True)

            ' Und es auf der Festplatte abspeichern
            creator.Save(1)

            ' The cursor is reset on both the success and the error path, so a failed export does
            ' not leave the wait cursor showing.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub KurzergebnisToolStripMenuItem2_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KurzergebnisToolStripMenuItem2.Click
        grunddaten()
        pdf_Kurzergebnis()
    End Sub

    ''' <summary>
    ''' The PDF export that is wired to the Berechnungstableau menu item for Matrix.
    ''' </summary>
    Private Sub BerechnungstableauToolStripMenuItem2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauToolStripMenuItem2.Click
        Try
            Dim j, k, s As Integer
            docname = toolname & "     " & Dateiname
            TTs.BackColor = Color.Empty
            Matrix.Select(0, 0, 0, 0)
            Me.Cursor = Cursors.WaitCursor

            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = docname
            If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + Chr(13) + fgVW(2, 1)
            If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + Chr(13) + fgVW(11, 1)
            If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + Chr(13) + fgVW(16, 1)
            Fußzeile = Fußzeile + Chr(13) + Fußtext


            Extra_Headline = ""
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If


            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then Kopfzeile = Extra_Headline
            If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile = Kopfzeile & vbCr & docname
            If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
            If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)

            ' "Seitenlänge" als Variable 

            Dim Seitenlänge As Integer
            ' Rows here are tagged by grid index, not by visible count. With Rows.Fixed = 1, rows
            ' 40, 80 and 120 get "*", hidden rows included.
            Seitenlänge = 40
            k = Matrix.Cols.Count ' this was varable to store the col count
            ' determine if a row or column should appear as a Title (repeated)
            For j = Matrix.Rows.Fixed To Matrix.Rows.Count - 1
                ' Set jede xxte Zeile als "Überschriftzeile" (Multipage Header)
                Matrix.Rows(j).UserData = IIf(j Mod Seitenlänge = 0, "*", Nothing)
            Next
            ' Set jede xxte Spalte als "Überschriftspalte" (Multipage Column)
            For s = Matrix.Cols.Fixed To Matrix.Cols.Count - 1
                Matrix.Cols(s).UserData = IIf(s Mod k = 0, "*", Nothing)
            Next

            ' Jetzt das Dokument exportieren:
            Dim creator As New FlexPdfCreator(Matrix, Kopfzeile, Fußzeile, True)

            ' Und es auf der Festplatte abspeichern
            creator.Save(1)

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Does the same as the handler above but for MatrixC, the grid that combo9 index 1 brings on
    ''' screen.
    ''' </summary>
    Private Sub BerechnungstableauPrämieToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauPrämieToolStripMenuItem.Click
        Try
            Dim j, k, s As Integer
            docname = toolname & "     " & Dateiname
            TTs.BackColor = Color.Empty
            MatrixC.Select(0, 0, 0, 0)
            Me.Cursor = Cursors.WaitCursor

            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = docname
            If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + Chr(13) + fgVW(2, 1)
            If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + Chr(13) + fgVW(11, 1)
            If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + Chr(13) + fgVW(16, 1)
            Fußzeile = Fußzeile + Chr(13) + Fußtext


            Extra_Headline = ""
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If

            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then Kopfzeile = Extra_Headline
            If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile = Kopfzeile & vbCr & docname
            If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
            If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)

            ' "Seitenlänge" als Variable 

            Dim Seitenlänge As Integer
            Seitenlänge = 40
            k = MatrixC.Cols.Count ' this was varable to store the col count
            ' determine if a row or column should appear as a Title (repeated)
            For j = MatrixC.Rows.Fixed To MatrixC.Rows.Count - 1
                ' Row 0 can be tagged only when Rows.Fixed is 0, because j starts at Rows.Fixed.
                MatrixC.Rows(j).UserData = IIf(j Mod Seitenlänge = 0, "*", Nothing)
            Next
            For s = MatrixC.Cols.Fixed To MatrixC.Cols.Count - 1
                MatrixC.Cols(s).UserData = IIf(s Mod k = 0, "*", Nothing)
            Next

            ' Jetzt das Dokument exportieren:
            Dim creator As New FlexPdfCreator(MatrixC, Kopfzeile, Fußzeile, True)

            ' Und es auf der Festplatte abspeichern
            creator.Save(1)

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This is the only handler here with a Handles clause for PDF_Export.ButtonClick.
    ''' </summary>
    Private Sub PDF_Export_ButtonClick_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PDF_Export.ButtonClick
        grunddaten()
        pdf_Kurzergebnis()
    End Sub
    Private Sub combo9_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo9.SelectedIndexChanged
        ' Only indices 0 and 1 move grids; any other index leaves positions as they are. Both
        ' cases place the chosen grid at 6,47 and move MatrixB to 10000,10000.
        Select Case combo9.SelectedIndex
            Case 0
                Matrix.Location = New Point(6, 47)
                MatrixB.Location = New Point(10000, 10000)
                MatrixC.Location = New Point(10000, 10000)
            Case 1
                MatrixC.Location = New Point(6, 47)
                MatrixB.Location = New Point(10000, 10000)
                Matrix.Location = New Point(10000, 10000)
        End Select
    End Sub


    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub


End Class
