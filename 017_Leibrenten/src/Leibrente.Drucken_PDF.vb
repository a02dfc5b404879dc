' Builds print and PDF output for the form's grids and tracks whether the user has changed any
' input. The header and footer text comes from cells in column 1 of fgVW: a non-empty cell
' switches a line on, and fgVW(22, 1) = "1" asks for an extra headline through the ÜbSchrift
' dialog. drucken_Berechnungsherleitung sends Matrix or fgT to a print preview, and Table_Zoom
' shrinks and restores Matrix around that. pdf_Kurzergebnis marks rows of fgG and passes the grid
' to FlexPdfCreator. The focus handlers store a field's old value on GotFocus and compare it on
' Leave or LostFocus, setting datenänderung, which BeendenToolStripMenuItem_Click checks before
' closing.
Imports System.Drawing.Printing
Imports C1.C1Pdf
Imports C1.C1Excel

Partial Public Class Leibrente
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the header and footer text from the fgVW flags, then previews either Matrix in
    ''' landscape or fgT in portrait, depending on Barwerttabelle_rechnen.
    ''' </summary>
    Private Sub drucken_Berechnungsherleitung()
        Try
            docname = toolname & Programmname & "     " & Dateiname
            ' Fußzeile is rebuilt from empty on every call, so lines from an earlier print never
            ' carry over; each added part starts with a line feed.
            Fußzeile = ""
            ' die untere linke Ecke
            If Convert.ToString(fgVW(14, 1)) <> "" Then
                Fußzeile = Fußzeile + Chr(10) + docname
            End If
            If Convert.ToString(fgVW(15, 1)) <> "" Then
                Fußzeile = Fußzeile + Chr(10) + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(13, 1)) <> "" Then
                ' When fgVW(13, 1) is set, fgVW(11, 1) goes onto the same footer line as the
                ' previous part, joined by " - ", not onto a new line.
                Fußzeile = Fußzeile + " - " + fgVW(11, 1)
            End If
            If Convert.ToString(fgVW(16, 1)) <> "" Then
                Fußzeile = Fußzeile + Chr(10) + fgVW(16, 1)
            End If
            ' untere Mitte
            Fußzeile = Fußzeile + Chr(10) + Fußtext + Chr(10) + Format(Now, "d") + Chr(9) + Chr(9) + "Seite {0} / {1}"

            ' Reset on each call, so a headline entered for an earlier printout is not reused when
            ' the dialog is not shown or is left empty.
            Extra_Headline = ""

            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If

            Kopfzeile = ""
            ' obere linke Ecke
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = Extra_Headline
            End If
            If Convert.ToString(fgVW(17, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(10) + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(10) + docname
            End If
            If Convert.ToString(fgVW(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(10) + fgVW(18, 1)
            End If
            If Convert.ToString(fgVW(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(10) + fgVW(19, 1)
            End If
            ' A trailing line feed always ends the header, even when no header flag is set.
            Kopfzeile = Kopfzeile + Chr(10)

            If Barwerttabelle_rechnen = False Then
                Dim dokument1 As PrintDocument = Matrix.PrintParameters.PrintDocument
                Dim dialog As Form = Matrix.PrintParameters.PrintPreviewDialog
                dialog.Text = toolname
                dialog.StartPosition = FormStartPosition.Manual
                dialog.WindowState = FormWindowState.Maximized
                ' Collapses the grid selection to the single cell 0,0 before printing.
                Matrix.Select(0, 0, 0, 0)
                Matrix.PrintParameters.HeaderFont = New Font("Tahoma", 10)

                Dim pp = dokument1.DefaultPageSettings
                ' PageSettings margins are in hundredths of an inch: 50 gives a half-inch left
                ' margin, and 180 leaves 1.8 inches at the bottom for the multi-line footer.
                pp.Margins.Left = 50
                pp.Margins.Bottom = 180
                pp.Landscape = True
                ' Clearing pp only drops the local variable; the margin and orientation values
                ' were already assigned to the page settings.
                pp = Nothing
                Matrix.PrintGrid(docname, C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
            Else
                Dim dokument1 As PrintDocument = fgT.PrintParameters.PrintDocument
                Dim dialog As Form = fgT.PrintParameters.PrintPreviewDialog
                dialog.Text = toolname
                dialog.StartPosition = FormStartPosition.Manual
                dialog.WindowState = FormWindowState.Maximized
                fgT.Select(0, 0, 0, 0)
                fgT.PrintParameters.HeaderFont = New Font("Tahoma", 10)

                Dim pp = dokument1.DefaultPageSettings
                pp.Margins.Left = 50
                pp.Margins.Bottom = 180
                pp.Landscape = False
                pp = Nothing
                fgT.PrintGrid(docname, C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles Matrix between normal size and a 0.6 scale, using Fak_zoom to remember the current
    ''' state. Column 0 is never scaled because the loops start at 1. Example: at Fak_zoom = 1 with
    ''' check1 set, a 100-wide column becomes 60; the next call divides 60 by 0.6 to get back to 100
    ''' and resets Fak_zoom to 1.
    ''' </summary>
    Private Sub Table_Zoom()
        Try
            If Fak_zoom = 1 Then
                If check1.Checked = True Then
                    Matrix.Font = New Font("Arial", 5.5, FontStyle.Regular, GraphicsUnit.Point, 0)
                    For i = 1 To Matrix.Cols.Count - 1
                        Matrix.Cols(i).Width = 0.6 * Matrix.Cols(i).Width
                    Next
                    Fak_zoom = 0.6
                Else
                    Matrix.Font = New Font("Arial", 8.25, FontStyle.Regular, GraphicsUnit.Point, 0)
                    For i = 1 To Matrix.Cols.Count - 1
                        Matrix.Cols(i).Width = 1 * Matrix.Cols(i).Width
                    Next
                    Fak_zoom = 1.0
                End If
            Else
                Matrix.Font = New Font("Arial", 8.25, FontStyle.Regular, GraphicsUnit.Point, 0)
                For i = 1 To Matrix.Cols.Count - 1
                    Matrix.Cols(i).Width = 1 / Fak_zoom * Matrix.Cols(i).Width
                Next
                Fak_zoom = 1
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' The split button and the menu item below both lead to drucken_Kurzergebnis.
    ''' </summary>
    Private Sub p_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles p.ButtonClick
        drucken_Kurzergebnis()
    End Sub


    Private Sub KurzergebnisToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KurzergebnisToolStripMenuItem1.Click
        drucken_Kurzergebnis()
    End Sub

    ''' <summary>
    ''' The first Table_Zoom shrinks the grid for printing only when it is still at full size and
    ''' check1 is set. The call after printing undoes that shrink. If the grid was already shrunk on
    ''' entry, the first call is skipped and the second restores it.
    ''' </summary>
    Private Sub BerechnungstableauToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauToolStripMenuItem1.Click
        If Fak_zoom = 1 Then
            Table_Zoom()
        End If
        drucken_Berechnungsherleitung()
        Table_Zoom()
    End Sub

    ''' <summary>
    ''' Sets a simpler document name and a three-line footer made of the file name, the footer text
    ''' and today's date.
    ''' </summary>
    Private Sub Druckformatierung()
        Try
            docname = toolname
            Fußzeile = Dateiname & Chr(10) & Fußtext & Chr(10) & Format(Now, "d")
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the PDF version of the short result from fgG. The header and footer are assembled
    ''' like the printed ones but use Chr(13) as the line separator, and the footer starts directly
    ''' with docname rather than with a separator.
    ''' </summary>
    Private Sub pdf_Kurzergebnis()
        Try
            Dim i, n As Integer
            ' m is the number of visible rows per block. Every row where the visible-row count
            ' reaches a multiple of m gets "*" in its UserData.
            Dim m As Integer = 40
            Dim merk_n As Integer = 1
            Dim spalten As Integer

            docname = toolname & "     " & Dateiname
            TTs.BackColor = Color.Empty
            fgG.Select(0, 0, 0, 0)
            Me.Cursor = Cursors.WaitCursor

            Fußzeile = ""
            ' die untere linke Ecke
            If Convert.ToString(fgVW(14, 1)) <> "" Then
                Fußzeile = docname
            End If
            If Convert.ToString(fgVW(15, 1)) <> "" Then
                Fußzeile = Fußzeile + Chr(13) + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(13, 1)) <> "" Then
                Fußzeile = Fußzeile + Chr(13) + fgVW(11, 1)
            End If
            If Convert.ToString(fgVW(16, 1)) <> "" Then
                Fußzeile = Fußzeile + Chr(13) + fgVW(16, 1)
            End If
            Fußzeile = Fußzeile + Chr(13) + Fußtext
            Extra_Headline = ""
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If
            Kopfzeile = ""
            ' obere linke Ecke
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = Extra_Headline
            End If
            If Convert.ToString(fgVW(17, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(13) + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(13) + docname
            End If
            If Convert.ToString(fgVW(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(13) + fgVW(18, 1)
            End If
            If Convert.ToString(fgVW(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(13) + fgVW(19, 1)
            End If
            spalten = fgG.Cols.Count
            ' Rows with height 0 are not counted. merk_n starts at 1, so the first visible row
            ' makes it 2 and the 39th visible row makes it 40, which is the first row marked "*".
            ' Every other row gets its UserData cleared.
            For n = fgG.Rows.Fixed To fgG.Rows.Count - 1
                If fgG.Rows(n).Height > 0 Then
                    merk_n = merk_n + 1
                End If
                fgG.Rows(n).UserData = IIf(merk_n Mod m = 0, "*", Nothing)
            Next
            For i = fgG.Cols.Fixed To fgG.Cols.Count - 1
                ' Because spalten equals Cols.Count and i stays below it, i Mod spalten is 0 only
                ' for i = 0. So a column is marked only when the grid has no fixed columns, and
                ' then only column 0.
                fgG.Cols(i).UserData = IIf(i Mod spalten = 0, "*", Nothing)
            Next
            ' The grid is handed to FlexPdfCreator with its row and column marks, header and
            ' footer. The cursor is reset in both the normal path and the Catch, so it never stays
            ' on the wait cursor.
            Dim pdfCreator As FlexPdfCreator = New FlexPdfCreator(fgG, Kopfzeile, Fußzeile, False)
            pdfCreator.Save(0)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Despite its name, this handler runs on LostFocus of Datum1 and rechecks the month-end option
    ''' each time the date field is left.
    ''' </summary>
    Private Sub Datum1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Datum1.LostFocus
        Monatsende_Überprüfen()
    End Sub

#Region "Datenänderung_rot"

    ''' <summary>
    ''' monatsletzter is called with the date and the flag monatsende, and the flag then decides
    ''' whether check8 is shown. When check8 is hidden it is also unchecked, so no hidden option
    ''' stays set.
    ''' </summary>
    Private Sub Monatsende_Überprüfen()
        monatsletzter(Datum1.Value, monatsende)
        If monatsende = True Then
            check8.Visible = True
        Else
            check8.Visible = False
            check8.Checked = False
        End If
    End Sub

    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Try
            If datenänderung = True Then
                ' Cancel leaves the form open, No closes it without saving, and Yes only calls
                ' speichern; the form then stays open. Without unsaved changes the form closes at
                ' once.
                Dim antwort As Object = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & Chr(13) & "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & Chr(13) & Chr(13) & "Möchten Sie nun speichern ?", MsgBoxStyle.YesNoCancel, "Speichern")
                If antwort = MsgBoxResult.Cancel Then
                    Exit Sub
                ElseIf antwort = MsgBoxResult.No Then
                    Me.Close()
                Else
                    If antwort = MsgBoxResult.Yes Then
                        speichern()
                    End If
                End If
            Else
                Me.Close()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub TextBox_Leave_Zahl(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Minsparrate.Leave, Maxsparrate.Leave, DynAnz.Leave, Delta2.Leave, Delta.Leave, Anzahl.Leave, Zins.Leave, Betrag.Leave, Anpassung2.Leave, Anpassung.Leave, MinJahre.Leave, zinsb.Leave, ALb.Leave, Anpassung2b.Leave
        Try
            tb = sender
            ' An empty field is set to 0 so CDbl does not fail on it. Values are compared as
            ' numbers, so an equal number written differently is no change. If the field was empty
            ' on focus, the old value counts as 0.
            If tb.Text = "" Then
                tb.Text = 0
            End If
            If CDbl(IIf(wertalt = "", 0, wertalt)) <> CDbl(tb.Text) Then
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Same check as TextBox_Leave_Zahl, wired to LostFocus. A field that raises both events runs
    ''' the comparison twice, and Anpassungb runs it only here.
    ''' </summary>
    Private Sub TextBox_lostfocus_Zahl(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Minsparrate.LostFocus, Maxsparrate.LostFocus, DynAnz.LostFocus, Delta2.LostFocus, Delta.LostFocus, Anzahl.LostFocus, Zins.LostFocus, Betrag.LostFocus, Anpassung2.LostFocus, Anpassung.LostFocus, MinJahre.LostFocus, zinsb.LostFocus, ALb.LostFocus, Anpassungb.LostFocus, Anpassung2b.LostFocus
        Try
            tb = sender
            If tb.Text = "" Then
                tb.Text = 0
            End If
            If CDbl(IIf(wertalt = "", 0, wertalt)) <> CDbl(tb.Text) Then
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Stores the text on entry into the shared wertalt, which the Leave and LostFocus handlers
    ''' compare against.
    ''' </summary>
    Private Sub TextBox_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zins.GotFocus, Betrag.GotFocus, Maxsparrate.GotFocus, Minsparrate.GotFocus, DynAnz.GotFocus, Delta2.GotFocus, Anzahl.GotFocus, Delta.GotFocus, Anpassung2.GotFocus, Anpassung.GotFocus, Namen2.GotFocus, Namen.GotFocus, MinJahre.GotFocus, Anpassungb.GotFocus, Anpassung2b.GotFocus, zinsb.GotFocus, ALb.GotFocus
        tb = sender
        wertalt = tb.Text
    End Sub

    ''' <summary>
    ''' Text fields are compared as plain strings, so any edit, even a whitespace-only one, counts
    ''' as a change.
    ''' </summary>
    Private Sub TextBox_Leave_Text(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Namen2.Leave, Namen.Leave
        Try
            tb = sender
            If wertalt <> tb.Text Then
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub TextBox_lostfocus_Text(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Namen2.LostFocus, Namen.LostFocus
        Try
            tb = sender
            If wertalt <> tb.Text Then
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Date fields are compared by their text against wertalt, which holds the text stored by the
    ''' last TextBox_gotfocus call.
    ''' </summary>
    Private Sub TextBox_Leave_Datum(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stichtag.Leave, Gebdatum2.Leave, Gebdatum1.Leave, Datum1.Leave, Höchstdatum.Leave
        Try
            tb = sender
            If wertalt <> tb.Text Then
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub TextBox_lostfocus_Datum(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stichtag.LostFocus, Gebdatum2.LostFocus, Gebdatum1.LostFocus, Datum1.LostFocus, Höchstdatum.LostFocus
        Try
            tb = sender
            If wertalt <> tb.Text Then
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Stores the selected index on entry, so combo_leave can detect a different selection;
    ''' choosing the same entry again is not a change.
    ''' </summary>
    Private Sub combo_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo1.GotFocus, combo5.GotFocus, combo6b.GotFocus, combo6.GotFocus, combo3.GotFocus, combo6neu.GotFocus, combo6bneu.GotFocus, combo5b.GotFocus, combo3b.GotFocus, Combo10.GotFocus, combo2.GotFocus
        tk = sender
        comboindexalt = tk.SelectedIndex
    End Sub

    Private Sub combo_leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo1.Leave, combo5.Leave, combo6b.Leave, combo6.Leave, combo3.Leave, combo6neu.Leave, combo6bneu.Leave, combo5b.Leave, combo3b.Leave, Combo10.Leave, combo2.Leave
        Try
            tk = sender
            If tk.SelectedIndex <> comboindexalt Then
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Stores the check state on entry. checkbox_leave counts a change only if the state differs on
    ''' exit, so ticking and unticking again leaves datenänderung alone.
    ''' </summary>
    Private Sub checkbox_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check3.GotFocus, check4.GotFocus, check5.GotFocus, check1.GotFocus, check6.GotFocus, check2.GotFocus, check1b.GotFocus, check8.GotFocus, check7.GotFocus
        tc = sender
        checkindexalt = tc.Checked
    End Sub

    Private Sub checkbox_leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check3.Leave, check4.Leave, check5.Leave, check1.Leave, check6.Leave, check2.Leave, check1b.Leave, check8.Leave, check7.Leave
        tc = sender
        If tc.Checked <> checkindexalt Then
            datenänderung = True
            Ausblenden()
        End If
    End Sub

    ''' <summary>
    ''' Opens the mortality-table dialog with fixcombo, combo5's current index and the first birth
    ''' date. After the dialog closes, combo5 is rebuilt so that it lists the tables as they are
    ''' now.
    ''' </summary>
    Private Sub AnzeigenUndErstellenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnzeigenUndErstellenToolStripMenuItem.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim st As New Sterbetafel_Anlegen
            ' merk keeps the index combo5 had before the dialog opened.
            merk = combo5.SelectedIndex
            st.laden(fixcombo, combo5.SelectedIndex, Gebdatum1.Value)
            st.ShowDialog()
            ' A form shown with ShowDialog is not disposed when it closes, so it is released here
            ' explicitly.
            st.Dispose()
            combo5_aufbauen()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

#End Region

End Class
