' Fills the two table pickers, combo5 and combo5b, from a fixed list plus column headers read from
' a comma-separated file, and shows GebJahr and Label39 only for certain combo5b choices. It also
' drives two PDF exports. The short-result export always runs grunddaten and then
' pdf_Kurzergebnis. The tableau export builds header and footer text from flag cells in column 1
' of fgVW, marks every 40th row of Matrix with "*", and hands the grid to FlexPdfCreator.
' Rebuilding combo5 reads the shared merk index, and setting combo5b's index raises that control's
' SelectedIndexChanged handler.
Imports C1.C1Excel
Imports C1.Win.C1Input
Imports System.Text
Imports C1.Win.C1FlexGrid


Partial Class Todesfallversicherung
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' combo5b is a copy of combo5, so it is filled only after combo5 is complete. The outer Catch
    ''' swallows any exception, including the one raised when combo5b has fewer than three items and
    ''' index 2 is set.
    ''' </summary>
    Private Sub combo5_aufbauen()
        Try
            combo5.Items.Clear()
            For i = 0 To AnzahlFix_Tafeln - 1
                combo5.Items.Add(fixcombo.Items(i))
            Next
            ' If StTafel_path is missing or unreadable, this Catch leaves only the fixed entries
            ' taken from fixcombo.
            Try
                fgSpeich.LoadGrid(StTafel_path, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
                ' Reads the header cells of row 0 from column 1 onward and stops at the first
                ' empty one, so columns after a gap are never listed.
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
            combo5b.Items.Clear()
            For i = 0 To combo5.Items.Count - 1
                combo5b.Items.Add(combo5.Items(i))
            Next
            ' Setting index 2 raises combo5b_SelectedIndexChanged, which sets the visibility of
            ' GebJahr and Label39.
            combo5b.SelectedIndex = 2
        Catch
        End Try
    End Sub
    Private Sub combo5b_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo5b.SelectedIndexChanged
        ' Only the last two fixed entries show the controls. For example, with AnzahlFix_Tafeln =
        ' 5, indices 3 and 4 show them, while entries loaded from file (index 5 on) hide them.
        If combo5b.SelectedIndex = (AnzahlFix_Tafeln - 1) Or combo5b.SelectedIndex = (AnzahlFix_Tafeln - 2) Then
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

    ''' <summary>
    ''' Every short-result entry point calls grunddaten before pdf_Kurzergebnis; keep that order if
    ''' either one changes.
    ''' </summary>
    Private Sub PDF_Export_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        grunddaten()
        pdf_Kurzergebnis()
    End Sub
    Private Sub KurzergebnisToolStripMenuItem2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        grunddaten()
        pdf_Kurzergebnis()
    End Sub
    ''' <summary>
    ''' Unlike BerechnungstableauToolStripMenuItem2_Click_1, which carries the Handles clause, this
    ''' version counts only visible rows toward the page marks.
    ''' </summary>
    Private Sub BerechnungstableauToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim max1, Row_setzen As Integer
            Dim row_f As Integer = 1
            docname = toolname & "     " & Dateiname
            TTs.BackColor = Nothing
            Matrix.Select(0, 0, 0, 0)
            Me.Cursor = Cursors.WaitCursor
            Fußzeile = ""
            ' Each non-empty flag cell in column 1 of fgVW adds one footer line. Flags 15 and 13
            ' add the values from rows 2 and 11, not their own. If flag 14 is empty, the footer
            ' starts with a line break.
            If Convert.ToString(fgVW(14, 1)) = "" Then
            Else : Fußzeile = docname
            End If
            If Convert.ToString(fgVW(15, 1)) = "" Then
            Else : Fußzeile = Fußzeile + vbCr + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(13, 1)) = "" Then
            Else : Fußzeile = Fußzeile + vbCr + fgVW(11, 1)
            End If
            If Convert.ToString(fgVW(16, 1)) = "" Then
            Else : Fußzeile = Fußzeile + vbCr + fgVW(16, 1)
            End If
            ' Fußtext always ends the footer, even when no flag is set.
            Fußzeile = Fußzeile + vbCr + Fußtext
            Extra_Headline = ""
            ' When flag 22 is "1", the ÜbSchrift dialog is shown modally, and its Plus_Headline
            ' text becomes the first header line.
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text = "" Then : Else : Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            Else
            End If
            Kopfzeile = ""
            If Trim(Extra_Headline) = "" Then
            Else : Kopfzeile = Extra_Headline
            End If
            If (Convert.ToString(fgVW(17, 1)) = "") Then
            Else : Kopfzeile = Kopfzeile + vbCr + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(3, 1)) = "" Then
            Else : Kopfzeile = Kopfzeile & vbCr & docname
            End If
            If Convert.ToString(fgVW(18, 1)) = "" Then
            Else : Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
            End If
            If Convert.ToString(fgVW(19, 1)) = "" Then
            Else : Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)
            End If
            Row_setzen = 40
            max1 = Matrix.Cols.Count
            Dim a As Integer
            For a = Matrix.Rows.Fixed To Matrix.Rows.Count - 1
                ' row_f starts at 1 and grows by one per visible row, so the 39th visible row
                ' brings it to 40 and is marked "*". Hidden rows do not advance row_f, so they get
                ' the same mark state as the row before them.
                If Matrix.Rows(a).Height > 0 Then
                    row_f = row_f + 1
                End If
                Matrix.Rows(a).UserData = IIf(row_f Mod Row_setzen = 0, "*", Nothing)
            Next
            ' a never reaches Cols.Count, so a Mod max1 is zero only when a = 0. No column is
            ' marked unless the grid has no fixed columns.
            For a = Matrix.Cols.Fixed To Matrix.Cols.Count - 1
                Matrix.Cols(a).UserData = IIf(a Mod max1 = 0, "*", Nothing)
            Next
            Dim creator As New FlexPdfCreator(Matrix, Kopfzeile, CStr(Fußzeile), True)
            creator.Save(1)

            Me.Cursor = Cursors.Default
            Exit Sub
        Catch ex As Exception
            ' The wait cursor is reset on both the success path and the error path; here it
            ' happens before the message box appears.
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub KurzergebnisToolStripMenuItem2_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KurzergebnisToolStripMenuItem2.Click
        grunddaten()
        pdf_Kurzergebnis()
    End Sub

    ''' <summary>
    ''' The Handles-wired tableau export; its header and footer logic is the same as in the version
    ''' above.
    ''' </summary>
    Private Sub BerechnungstableauToolStripMenuItem2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauToolStripMenuItem2.Click
        Try
            Dim max1, Row_setzen As Integer
            docname = toolname & "     " & Dateiname
            TTs.BackColor = Nothing
            Matrix.Select(0, 0, 0, 0)
            Me.Cursor = Cursors.WaitCursor
            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) = "" Then
            Else : Fußzeile = docname
            End If
            If Convert.ToString(fgVW(15, 1)) = "" Then
            Else : Fußzeile = Fußzeile + vbCr + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(13, 1)) = "" Then
            Else : Fußzeile = Fußzeile + vbCr + fgVW(11, 1)
            End If
            If Convert.ToString(fgVW(16, 1)) = "" Then
            Else : Fußzeile = Fußzeile + vbCr + fgVW(16, 1)
            End If
            Fußzeile = Fußzeile + vbCr + Fußtext
            Extra_Headline = ""
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text = "" Then : Else : Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            Else
            End If
            Kopfzeile = ""
            If Trim(Extra_Headline) = "" Then
            Else : Kopfzeile = Extra_Headline
            End If
            If (Convert.ToString(fgVW(17, 1)) = "") Then
            Else : Kopfzeile = Kopfzeile + vbCr + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(3, 1)) = "" Then
            Else
                Kopfzeile = Kopfzeile & vbCr & docname
            End If
            If Convert.ToString(fgVW(18, 1)) = "" Then
            Else : Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
            End If
            If Convert.ToString(fgVW(19, 1)) = "" Then
            Else : Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)
            End If
            Row_setzen = 40
            max1 = Matrix.Cols.Count
            Dim a As Integer
            For a = Matrix.Rows.Fixed To Matrix.Rows.Count - 1
                ' Marks rows by index, hidden rows included, so rows 40, 80 and so on get "*"
                ' whatever their height.
                Matrix.Rows(a).UserData = IIf(a Mod Row_setzen = 0, "*", Nothing)
            Next
            For a = Matrix.Cols.Fixed To Matrix.Cols.Count - 1
                Matrix.Cols(a).UserData = IIf(a Mod max1 = 0, "*", Nothing)
            Next
            Dim creator As New FlexPdfCreator(Matrix, Kopfzeile, CStr(Fußzeile), True)
            creator.Save(1)
            Me.Cursor = Cursors.Default
            Exit Sub
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Toolbar path for the short result, following the same call order as the menu item.
    ''' </summary>
    Private Sub PDF_Export_ButtonClick_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PDF_Export.ButtonClick
        grunddaten()
        pdf_Kurzergebnis()
    End Sub
End Class
