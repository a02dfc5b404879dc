' Fills two drop-down lists of table choices and exports the calculation grids to PDF.
' combo5_aufbauen puts fixed entries and the column headers of a comma-separated file into combo5,
' then copies the whole list into combo5b, whose selection shows or hides GebJahr and Label39.
' Each tableau export follows the same steps. It builds footer and header text from flags in fgVW
' column 1 and may ask ÜbSchrift for an extra headline. It then tags rows and columns of Matrix or
' MatrixB through UserData and passes the grid to FlexPdfCreator. combo7 chooses which grid is on
' screen by moving the other one far away.
Imports System.Math
Imports System.Text
Imports C1.Win.C1FlexGrid

Partial Public Class Lebensversicherung
    Inherits System.Windows.Forms.Form

    Private Sub combo5_aufbauen()
        Try
            ' The list is rebuilt from scratch on each call, so repeated calls never duplicate
            ' entries. Its first AnzahlFix_Tafeln entries copy fixcombo.
            Me.combo5.Items.Clear()
            For i = 0 To AnzahlFix_Tafeln - 1
                combo5.Items.Add(fixcombo.Items(i))
            Next
            Try
                ' The inner Catch swallows any load failure, such as a missing or unreadable file.
                ' The list then holds only the fixed entries, and the rest of the method still
                ' runs.
                fgSpeich.LoadGrid(StTafel_path, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                ' Header row 0 gives one name per column, starting at column 1. The first empty
                ' header ends the scan, so names after a gap are ignored. Example: headers "",
                ' "A", "B", "", "C" add only A and B.
                For i = 1 To fgSpeich.Cols.Count - 1
                    If Len(fgSpeich(0, i)) > 0 Then
                        combo5.Items.Add(fgSpeich(0, i))
                    Else
                        Exit For
                    End If
                Next
            Catch
            End Try
            ' Restores the earlier selection. If merk is outside the new item range, combo5 is
            ' left without a selection and combo5b is still rebuilt below.
            If merk >= -1 AndAlso merk < combo5.Items.Count Then
                combo5.SelectedIndex = merk
            End If
            ' combo5b gets a full copy of combo5's final list, so the same index means the same
            ' entry in both boxes.
            combo5b.Items.Clear()
            For i = 0 To combo5.Items.Count - 1
                combo5b.Items.Add(combo5.Items(i))
            Next
            ' Index 2 is set no matter what merk is. With fewer than three items this assignment
            ' throws, and the outer Catch ends the method silently. The assignment also raises
            ' combo5b_SelectedIndexChanged.
            combo5b.SelectedIndex = 2
        Catch
        End Try
    End Sub

    Private Sub combo5b_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo5b.SelectedIndexChanged
        ' Only the last two fixed entries show GebJahr and Label39. With AnzahlFix_Tafeln = 6
        ' these are indices 4 and 5; entries loaded from the file (index 6 on) hide them.
        If combo5b.SelectedIndex = AnzahlFix_Tafeln - 1 Or combo5b.SelectedIndex = AnzahlFix_Tafeln - 2 Then
            GebJahr.Visible = True
            Label39.Visible = True
        Else
            GebJahr.Visible = False
            Label39.Visible = False
        End If
    End Sub
    Private Sub check3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles check3.CheckedChanged
        checker()
    End Sub

    Private Sub check3b_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles check3b.CheckedChanged
        checkerb()
    End Sub

    Private Sub PDF_Export_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Every short-result entry point in this class runs the same pair in the same order:
        ' grunddaten first, then pdf_Kurzergebnis.
        grunddaten()
        pdf_Kurzergebnis()
    End Sub
    Private Sub KurzergebnisToolStripMenuItem2_Click_1(ByVal sender As Object, ByVal e As System.EventArgs)
        grunddaten()
        pdf_Kurzergebnis()
    End Sub
    ''' <summary>
    ''' VAR-Tableau Lebensfallversicherungen
    ''' </summary>
    Private Sub BerechnungstableauToolStripMenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim z As Integer = 1
            docname = toolname & "     " & Dateiname
            Me.TTs.BackColor = System.Drawing.Color.Empty
            ' Collapses the selection to cell 0,0 and clears TTs' colour before the grid is
            ' rendered.
            Me.Matrix.Select(0, 0, 0, 0)
            Cursor = Cursors.WaitCursor
            Fußzeile = ""
            ' Each non-empty flag row in fgVW column 1 adds one footer piece, and the pieces are
            ' joined by carriage returns. Row 13 adds the text from row 11 and row 15 the text
            ' from row 2. If row 14 is empty, the footer starts with a line break. Fußtext is
            ' always the last line.
            If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = docname
            If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(11, 1)
            If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(16, 1)
            Fußzeile = Fußzeile + vbCr + Fußtext
            'Überschrift kürzen?
            Extra_Headline = ""
            ' The ÜbSchrift dialog is shown modally only when row 22 holds "1". Its text becomes
            ' the first header line if it is non-empty.
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If
            Kopfzeile = ""
            ' The header is built the same way. Without an extra headline it begins with a
            ' carriage return; Chr(13) is the same character as vbCr.
            If Trim(Extra_Headline) <> "" Then Kopfzeile = Extra_Headline
            If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile = Kopfzeile & Chr(13) & docname
            If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
            If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)
            Dim v As Integer = 40
            Dim w As Integer = Matrix.Cols.Count
            ' Only visible rows are counted. z starts at 1, so the 39th visible row brings z to 40
            ' and gets "*", then the 79th, and so on. A hidden row leaves z unchanged, so a hidden
            ' row right after a tagged row is tagged too. Every other row has its UserData reset
            ' to Nothing.
            For k = Matrix.Rows.Fixed To Matrix.Rows.Count - 1
                If Matrix.Rows(k).Height > 0 Then
                    z = z + 1
                End If
                Matrix.Rows(k).UserData = IIf(z Mod v = 0, "*", Nothing)
            Next
            ' j never reaches w (Cols.Count), so j Mod w equals j. Only column 0 can get "*", and
            ' only when Cols.Fixed is 0; every other column is reset to Nothing.
            For j = Matrix.Cols.Fixed To Matrix.Cols.Count - 1
                Matrix.Cols(j).UserData = IIf(j Mod (w) = 0, "*", Nothing)
            Next
            Dim MeinPDFC As New FlexPdfCreator(Matrix, Kopfzeile, Fußzeile, True)
            ' Save(1) runs only after all tags are set. The Catch restores the cursor and shows
            ' the message for a failure here or at any earlier step.
            Call MeinPDFC.Save(1)
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub KurzergebnisToolStripMenuItem2_Click_2(ByVal sender As Object, ByVal e As System.EventArgs) Handles KurzergebnisToolStripMenuItem2.Click
        grunddaten()
        pdf_Kurzergebnis()
    End Sub

    ''' <summary>
    ''' Ausdruck nur ganze Jahre
    ''' </summary>
    Private Sub BerechnungstableauToolStripMenuItem2_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles BerechnungstableauToolStripMenuItem2.Click
        Try
            docname = toolname & "     " & Dateiname
            Me.TTs.BackColor = System.Drawing.Color.Empty
            Me.Matrix.Select(0, 0, 0, 0)
            Cursor = Cursors.WaitCursor
            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = docname
            If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(11, 1)
            If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(16, 1)
            Fußzeile = Fußzeile + vbCr + Fußtext
            'Überschrift kürzen?
            Extra_Headline = ""
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If
            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then Kopfzeile = Extra_Headline
            If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile = Kopfzeile & Chr(13) & docname
            If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
            If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)
            Dim v As Integer = 40
            Dim w As Integer = Matrix.Cols.Count
            ' This version tags rows by absolute index, not by counting visible rows. Every row
            ' whose index is a multiple of 40 (40, 80, …) gets "*", whether hidden or not.
            For z = Matrix.Rows.Fixed To Matrix.Rows.Count - 1
                Matrix.Rows(z).UserData = IIf(z Mod v = 0, "*", Nothing)
            Next
            For j = Matrix.Cols.Fixed To Matrix.Cols.Count - 1
                Matrix.Cols(j).UserData = IIf(j Mod (w) = 0, "*", Nothing)
            Next
            Dim MeinPDFC As New FlexPdfCreator(Matrix, Kopfzeile, Fußzeile, True)
            Call MeinPDFC.Save(1)
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub PDF_Export_ButtonClick_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles PDF_Export.ButtonClick
        grunddaten()
        pdf_Kurzergebnis()
    End Sub
    Private Sub combo7_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo7.SelectedIndexChanged
        Select Case combo7.SelectedIndex
            Case 0
                ' One grid sits at 6,47 and the other is moved to 10000,10000, outside the visible
                ' area. Any other index leaves both positions unchanged.
                Matrix.Location = New Point(6, 47)
                MatrixB.Location = New Point(10000, 10000)
            Case 1
                MatrixB.Location = New Point(6, 47)
                Matrix.Location = New Point(10000, 10000)
        End Select
    End Sub
    Private Sub GroupBox1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub BerechnungstableauERlebensfallversicherungToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BerechnungstableauERlebensfallversicherungToolStripMenuItem.Click
        Try
            docname = toolname & "     " & Dateiname
            Me.TTs.BackColor = System.Drawing.Color.Empty
            ' This runs the same export steps as for Matrix, applied to MatrixB, with rows tagged
            ' by absolute index.
            Me.MatrixB.Select(0, 0, 0, 0)
            Cursor = Cursors.WaitCursor
            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = docname
            If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(11, 1)
            If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(16, 1)
            Fußzeile = Fußzeile + vbCr + Fußtext
            'Überschrift kürzen?
            Extra_Headline = ""
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If
            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then Kopfzeile = Extra_Headline
            If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile = Kopfzeile & Chr(13) & docname
            If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
            If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)
            Dim v As Integer = 40
            Dim w As Integer = MatrixB.Cols.Count
            For z = MatrixB.Rows.Fixed To MatrixB.Rows.Count - 1
                MatrixB.Rows(z).UserData = IIf(z Mod v = 0, "*", Nothing)
            Next
            For j = MatrixB.Cols.Fixed To MatrixB.Cols.Count - 1
                MatrixB.Cols(j).UserData = IIf(j Mod (w) = 0, "*", Nothing)
            Next
            Dim MeinPDFC As New FlexPdfCreator(MatrixB, Kopfzeile, Fußzeile, True)
            Call MeinPDFC.Save(1)
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub BerechnungstableauERlebensfallversicherungToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BerechnungstableauERlebensfallversicherungToolStripMenuItem1.Click
        ' The item of the Excel menu: the endowment part's tableau goes to Excel (printed by the
        ' Drucken items).
        Excel_Berechnungstabelle(MatrixB)
    End Sub

End Class
