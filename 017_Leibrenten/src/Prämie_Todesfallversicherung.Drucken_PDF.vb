' Prints and exports the form's grids and tracks whether the user has changed any input. Header
' and footer text for both printing and PDF export is assembled from flag cells in row 1 of fgVW,
' so a part is included only when its flag cell is non-empty. Matrix is printed with a preview
' through PrintGrid, with Table_Zoom and the shared Fak_zoom factor shrinking it first and
' restoring it afterwards. fgG is exported through FlexPdfCreator after its rows and columns are
' tagged in UserData. The input handlers record a control's value on GotFocus in shared fields,
' then compare it on Leave or LostFocus to set datenänderung, which the close menu checks before
' asking to save.
Option Strict Off
Option Explicit On
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports VB = Microsoft.VisualBasic
Partial Public Class Prämie_Todesfallversicherung
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the footer and then the header from fgVW flags, prompting for an extra headline if
    ''' enabled, and prints Matrix in landscape with a preview dialog; any exception is reported in
    ''' a message box and nothing is printed.
    ''' </summary>
    Private Sub drucken_Berechnungsherleitung()
        Dim doc As Drawing.Printing.PrintDocument
        Dim dialog As Form
        Try
            ' docname is reused in both the footer and the header, so it must be set before either
            ' is built.
            docname = toolname & Programmname & "     " & Dateiname
            Fußzeile = ""
            ' Each included part is prefixed with Chr(10), so the footer begins with a line feed
            ' whenever the first flagged part is present.
            If CStr(fgVW.Item(14, 1)) <> "" Then
                Fußzeile = Fußzeile & Chr(10) & docname
            End If
            If CStr(fgVW.Item(15, 1)) <> "" Then
                Fußzeile = Fußzeile & Chr(10) & fgVW.Item(2, 1)
            End If
            ' Unlike the other parts, column 11 is appended on the same line after " - ", not on a
            ' new line.
            If CStr(fgVW.Item(13, 1)) <> "" Then
                Fußzeile = Fußzeile & " - " & fgVW.Item(11, 1)
            End If
            If CStr(fgVW.Item(16, 1)) <> "" Then
                Fußzeile = Fußzeile & Chr(10) & fgVW.Item(16, 1)
            End If
            ' PrintGrid fills {0} with the current page and {1} with the page count; the two tab
            ' characters place the page counter in the right-hand section, while the date stays on
            ' the left.
            Fußzeile = Fußzeile & Chr(10) & Fußtext & Chr(10) & Format(Now, "d") & Chr(9) & Chr(9) & "Seite {0} / {1}"
            Extra_Headline = ""
            ' Only the exact value "1" in column 22 opens the ÜbSchrift dialog, modally, before
            ' anything is printed.
            If fgVW.Item(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If
            Kopfzeile = ""
            ' A headline of only spaces is ignored, so the header then starts with a line feed
            ' from the next flagged part.
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = Extra_Headline
            End If
            If CStr(fgVW.Item(17, 1)) <> "" Then
                Kopfzeile = Kopfzeile & vbLf & fgVW.Item(2, 1)
            End If
            If CStr(fgVW.Item(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile & vbLf & docname
            End If
            If CStr(fgVW.Item(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile & vbLf & fgVW.Item(18, 1)
            End If
            If CStr(fgVW.Item(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile & vbLf & fgVW.Item(19, 1)
            End If
            ' The trailing line feed separates the header from the grid on the printout.
            Kopfzeile = Kopfzeile & vbLf

            'Druckparameter einstellen
            doc = Matrix.PrintParameters.PrintDocument

            'Drucklayout einstellen
            dialog = Matrix.PrintParameters.PrintPreviewDialog
            'Text in Titelzeile
            dialog.Text = toolname
            ' Manual start position together with Maximized keeps the preview filling the screen,
            ' not at a default location.
            dialog.StartPosition = FormStartPosition.Manual
            dialog.WindowState = FormWindowState.Maximized

            'Aktivierte Zelle normalisieren
            Matrix.Select(0, 0, 0, 0)
            'Schriftart für Überschrift festlegen
            Matrix.PrintParameters.HeaderFont = New Font("Tahoma", 10)
            'Textrand links
            doc.DefaultPageSettings.Margins.Left = 50
            ' Margins are in hundredths of an inch; the larger bottom margin leaves room for the
            ' multi-line footer.
            doc.DefaultPageSettings.Margins.Bottom = 180
            'Drucken im Querformat
            doc.DefaultPageSettings.Landscape = True
            'Schicken an den Drucker
            Matrix.PrintGrid(docname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles Matrix between normal (8.25 pt, Fak_zoom = 1) and reduced size (5.5 pt, widths ×
    ''' 0.6) and keeps the current factor in Fak_zoom so the next call can undo it.
    ''' </summary>
    Private Sub Table_Zoom()
        Try
            If Fak_zoom = 1 Then
                ' Shrinks only when check1 is checked; otherwise the font is reset and widths stay
                ' as they are.
                If check1.Checked Then
                    Matrix.Font = New Font("Arial", 5.5, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                    ' Column 0 is skipped, so only columns from 1 on are scaled.
                    For i = 1 To Matrix.Cols.Count - 1
                        ' Example: a 100-pixel column becomes 60 pixels.
                        Matrix.Cols(i).Width = 0.6 * Matrix.Cols(i).Width
                    Next
                    Fak_zoom = 0.6
                Else
                    Matrix.Font = New Font("Arial", 8.25, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                    For i = 1 To Matrix.Cols.Count - 1
                        Matrix.Cols(i).Width = 1 * Matrix.Cols(i).Width
                    Next
                    Fak_zoom = 1
                End If
            Else
                ' Undoes any earlier reduction: with Fak_zoom = 0.6 a 60-pixel column is
                ' multiplied by 1/0.6 and returns to 100.
                Matrix.Font = New Font("Arial", 8.25, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                For i = 1 To Matrix.Cols.Count - 1
                    Matrix.Cols(i).Width = (1 / Fak_zoom) * Matrix.Cols(i).Width
                Next
                Fak_zoom = 1
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub p_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles p.ButtonClick
        drucken_Kurzergebnis()
    End Sub

    Private Sub KurzergebnisToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KurzergebnisToolStripMenuItem1.Click
        drucken_Kurzergebnis()
    End Sub

    ''' <summary>
    ''' Prints Matrix at reduced size when check1 is checked and leaves it at normal size
    ''' afterwards: from Fak_zoom 1 it shrinks, prints and restores; from 0.6 it prints as is and
    ''' then restores.
    ''' </summary>
    Private Sub BerechnungstableauToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BerechnungstableauToolStripMenuItem1.Click
        If Fak_zoom = 1 Then
            Table_Zoom()
            drucken_Berechnungsherleitung()
            Table_Zoom()
        Else
            drucken_Berechnungsherleitung()
            Table_Zoom()
        End If
    End Sub

    ''' <summary>
    ''' Sets a simpler three-line footer of file name, footer text and date, with docname set to the
    ''' tool name alone.
    ''' </summary>
    Private Sub Druckformatierung()
        Try
            docname = toolname
            Fußzeile = Dateiname & vbLf & Fußtext & vbLf & Format(Now, "d")
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Exports fgG to PDF with the same flag-driven header and footer as printing, but joined by
    ''' Chr(13) and without the date or page counter.
    ''' </summary>
    Private Sub pdf_Kurzergebnis()
        Dim Spalten_n As Integer
        Dim pdf As FlexPdfCreator
        Dim spalte, zeile, zähler, seitenweise As Integer
        Try
            zähler = 1
            docname = toolname & "     " & Dateiname
            TTs.BackColor = Color.Empty
            fgG.Select(0, 0, 0, 0)
            ' The wait cursor is reset in both the success path and the error path.
            Me.Cursor = Cursors.WaitCursor
            Fußzeile = ""

            ' Here the footer starts with docname itself, not with a separator, and column 11 goes
            ' on its own line.
            If CStr(fgVW.Item(14, 1)) <> "" Then
                Fußzeile = docname
            End If
            If CStr(fgVW.Item(15, 1)) <> "" Then
                Fußzeile = Fußzeile & Chr(13) & fgVW.Item(2, 1)
            End If
            If CStr(fgVW.Item(13, 1)) <> "" Then
                Fußzeile = Fußzeile & Chr(13) & fgVW.Item(11, 1)
            End If
            If CStr(fgVW.Item(16, 1)) <> "" Then
                Fußzeile = Fußzeile & Chr(13) & fgVW.Item(16, 1)
            End If
            Fußzeile = Fußzeile & Chr(13) & Fußtext
            Extra_Headline = ""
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
            If CStr(fgVW.Item(17, 1)) <> "" Then
                Kopfzeile = Kopfzeile & Chr(13) & fgVW.Item(2, 1)
            End If
            If CStr(fgVW.Item(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile & Chr(13) & docname
            End If
            If CStr(fgVW.Item(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile & Chr(13) & fgVW.Item(18, 1)
            End If
            If CStr(fgVW.Item(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile & Chr(13) & fgVW.Item(19, 1)
            End If

            ' Tags the visible rows: zähler starts at 1 and counts only rows with height above 0,
            ' so the 39th visible row reaches 40 and gets "*", then every 40th visible row after
            ' it.
            seitenweise = 40
            Spalten_n = fgG.Cols.Count
            For zeile = fgG.Rows.Fixed To fgG.Rows.Count - 1
                If fgG.Rows(zeile).Height > 0 Then
                    zähler = zähler + 1
                End If
                ' Hidden rows do not advance zähler but take the current result, so a hidden row
                ' directly after a tagged row is tagged as well; all other rows are cleared to
                ' Nothing.
                fgG.Rows(zeile).UserData = IIf(zähler Mod seitenweise = 0, "*", Nothing)
            Next zeile
            For spalte = fgG.Cols.Fixed To fgG.Cols.Count - 1
                ' spalte is always below Cols.Count, so the remainder is zero only for column 0;
                ' every other column has its UserData cleared.
                fgG.Cols(spalte).UserData = IIf(spalte Mod Spalten_n = 0, "*", Nothing)
            Next spalte


            pdf = New FlexPdfCreator(fgG, Kopfzeile, Fußzeile, False)
            pdf.Save(0)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)

        End Try

    End Sub

    Private Sub KurzergebnisToolStripMenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        grunddaten()
        pdf_Kurzergebnis()

    End Sub


    Private Sub Datum1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Monatsende_Überprüfen()
    End Sub

    ''' <summary>
    ''' Reads monatsende after monatsletzter is called with Datum1's value; check8 is shown only
    ''' when it is true, and is unchecked when hidden so it cannot stay active out of sight.
    ''' </summary>
    Private Sub Monatsende_Überprüfen()
        monatsletzter(Datum1.Value, monatsende)
        If monatsende Then
            check8.Visible = True
        Else
            check8.Visible = False
            check8.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Closing with unsaved changes offers three choices: Cancel keeps the form, No closes without
    ''' saving, and Yes calls speichern but leaves the form open.
    ''' </summary>
    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Try
            If datenänderung Then
                Dim fehlermeldung
                fehlermeldung = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & Chr(13) & _
                                    "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & Chr(13) & Chr(13) & _
                                    "Möchten Sie nun speichern ?", MsgBoxStyle.YesNoCancel, "Speichern")

                If fehlermeldung = MsgBoxResult.Cancel Then
                    Exit Sub
                ElseIf fehlermeldung = MsgBoxResult.No Then
                    Me.Close()
                ElseIf fehlermeldung = MsgBoxResult.Yes Then
                    speichern()
                End If
            Else

                Me.Close()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Numeric fields are handled by both Leave and LostFocus with the same comparison, so
    ''' Ausblenden may run twice for one focus change.
    ''' </summary>
    Private Sub TextBox_Leave_Zahl(ByVal sender As Object, ByVal e As System.EventArgs) Handles Anpassung2.Leave, zinsb.Leave, D1_Kostenb.Leave, _
            B_Kostenb.Leave, A_Kostenb.Leave, Anpassung.Leave, Zins.Leave, D1_Kosten.Leave, B_Kosten.Leave, A_Kosten.Leave, ALb.Leave, Anpassung2b.Leave, _
            MinJahre.Leave

        Try
            tb = sender
            ' An empty field is turned into 0 first so CDbl cannot fail on it; non-numeric text
            ' makes CDbl throw, which is shown in TTs and leaves datenänderung unchanged.
            If tb.Text = "" Then
                tb.Text = 0
            End If
            ' Values are compared as numbers, so a different spelling of the same value is not a
            ' change. If the field was empty on focus, the old value counts as 0.
            If CDbl(IIf(wertalt = "", 0, wertalt)) <> CDbl(tb.Text) Then
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    Private Sub TextBox_lostfocus_Zahl(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles A_Kosten.LostFocus, A_Kostenb.LostFocus, _
                D1_Kosten.LostFocus, D1_Kostenb.LostFocus, Zins.LostFocus, zinsb.LostFocus, _
                B_Kosten.LostFocus, B_Kostenb.LostFocus, ALb.LostFocus, Anpassung.LostFocus, Anpassungb.LostFocus, Anpassung2.LostFocus, _
        Anpassung2b.LostFocus, MinJahre.LostFocus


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
    ''' Stores the text on entry in the single shared wertalt; this works because the Leave and
    ''' LostFocus handlers of the same control compare against it before another control takes
    ''' focus.
    ''' </summary>
    Private Sub TextBox_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles A_Kosten.GotFocus, A_Kostenb.GotFocus, Namen.GotFocus, _
         MinJahre.GotFocus, Anpassung.GotFocus, Anpassungb.GotFocus, Anpassung2.GotFocus, Anpassung2b.GotFocus, Zins.GotFocus, zinsb.GotFocus, B_Kosten.GotFocus, B_Kostenb.GotFocus, _
         ALb.GotFocus, Namen2.GotFocus, D1_Kosten.GotFocus, D1_Kostenb.GotFocus
        tb = sender
        wertalt = tb.Text
    End Sub
    Private Sub TextBox_Leave_Text(ByVal sender As Object, ByVal e As System.EventArgs) Handles Namen.Leave, Namen2.Leave
        Try
            tb = sender
            ' Text is compared as strings, so any edit, even to spaces or letter case, marks the
            ' data as changed.
            If wertalt <> tb.Text Then
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub TextBox_lostfocus_Text(ByVal sender As Object, ByVal e As System.EventArgs) Handles Namen.LostFocus, Namen2.LostFocus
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


    Private Sub TextBox_Leave_Datum(ByVal sender As Object, ByVal e As System.EventArgs) Handles Gebdatum1.Leave, Gebdatum2.Leave
        Try
            tb = sender
            ' Dates are also compared as text, so a different spelling of the same date counts as
            ' a change.
            If wertalt <> tb.Text Then
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub TextBox_lostfocus_Datum(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles Gebdatum1.LostFocus, Gebdatum2.LostFocus, Datum1.LostFocus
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
    ''' Remembers the selected index on entry; a change is detected by index only, so choosing
    ''' another entry and going back before leaving is not a change.
    ''' </summary>
    Private Sub combo_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo5.GotFocus, combo6neu.GotFocus, combo6b.GotFocus, combo6.GotFocus, combo6bneu.GotFocus, combo5b.GotFocus, combo3b.GotFocus, combo3.GotFocus, combo1.GotFocus, Combo7b.GotFocus, Combo7.GotFocus
        tk = sender
        comboindexalt = tk.SelectedIndex
    End Sub

    Private Sub combo_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo5.Leave, combo6neu.Leave, combo6b.Leave, combo6.Leave, combo6bneu.Leave, combo5b.Leave, combo3b.Leave, combo3.Leave, combo1.Leave, Combo7b.Leave, Combo7.Leave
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
    ''' Stores the checked state on entry so the Leave handler can detect a toggle.
    ''' </summary>
    Private Sub checkbox_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles check1.GotFocus, check1b.GotFocus
        tc = sender
        checkindexalt = tc.Checked
    End Sub

    ''' <summary>
    ''' Unlike the other Leave handlers this one has no Try, so an exception from Ausblenden is not
    ''' caught here.
    ''' </summary>
    Private Sub checkbox_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles check1.Leave, check1b.Leave
        tc = sender
        If tc.Checked <> checkindexalt Then
            datenänderung = True
            Ausblenden()
        End If
    End Sub

    ''' <summary>
    ''' Opens Sterbetafel_Anlegen modally, loaded with fixcombo, the current combo5 index and
    ''' Gebdatum1's date, then disposes it and rebuilds combo5 with combo5_aufbauen; merk keeps the
    ''' index from before the dialog.
    ''' </summary>
    Private Sub AnzeigenUndErstellenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnzeigenUndErstellenToolStripMenuItem.Click
        Dim st As Sterbetafel_Anlegen
        Try
            Me.Cursor = Cursors.WaitCursor
            st = New Sterbetafel_Anlegen
            merk = combo5.SelectedIndex
            st.laden(fixcombo, combo5.SelectedIndex, Gebdatum1.Value)
            st.ShowDialog()
            st.Dispose()
            combo5_aufbauen()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' The cursor is reset here too, so a failure in the dialog or the rebuild does not
            ' leave the wait cursor showing.
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

End Class
