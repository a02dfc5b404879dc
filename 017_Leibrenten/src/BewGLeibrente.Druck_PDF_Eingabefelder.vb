' Prints and exports the form's result grids and tracks whether the user has changed any input.
' Before each print or PDF export, the header and footer text is built from flags and texts in
' column 1 of the settings grid fgVW. Printing sends fgB or fgT to the FlexGrid preview, while the
' PDF path marks rows and columns of fgG and hands the grid to FlexPdfCreator. The input handlers
' share one pattern: GotFocus stores the old value in a shared field, and Leave or LostFocus
' compares against it, sets datenänderung and calls Ausblenden. Table_Zoom shrinks the calculation
' table for printing and restores it afterwards.
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports C1.Win.C1Input

Partial Public Class BewGLeibrente
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the job name, footer and header, then prints either fgB in landscape or fgT in
    ''' portrait through the grid's preview dialog, depending on Barwerttabelle_rechnen; any
    ''' exception is only reported in a message box.
    ''' </summary>
    Private Sub drucken_Berechnungsherleitung()
        'Druckt den Zusatzblock der Auszahlungen
        Try
            ' The job name combines tool, program and file name and is reused as the print
            ' document name and optionally as a header or footer line.
            docname = toolname & Programmname & "     " & Dateiname

            'Seiten-Fußzeile definieren
            Fußzeile = ""
            ' Each non-empty flag cell in fgVW column 1 adds a line, separated by line feeds
            ' (Chr(10)); row 13 differs, appending fgVW(11,1) after " - " on the current line
            ' instead of starting a new one.
            If Convert.ToString(fgVW(14, 1)) <> "" Then
                Fußzeile = Fußzeile + Chr(10) + docname
            End If
            If Convert.ToString(fgVW(15, 1)) <> "" Then
                Fußzeile = Fußzeile + Chr(10) + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(13, 1)) <> "" Then
                Fußzeile = Fußzeile + " - " + fgVW(11, 1)
            End If
            If Convert.ToString(fgVW(16, 1)) <> "" Then
                Fußzeile = Fußzeile + Chr(10) + fgVW(16, 1)
            End If
            ' The last footer line always holds Fußtext, then today's short date and the page
            ' counter; the two tabs move the counter to the right-hand section, and {0} and {1}
            ' are filled with page number and page count when the grid prints.
            Fußzeile = Fußzeile + Chr(10) + Fußtext + Chr(10) + Format(Date.Now, "d") + Chr(9) + Chr(9) + "Seite {0} / {1}"

            '******
            Dim oDoc As System.Drawing.Printing.PrintDocument
            Dim Init As Form

            'Seiten-Ueberschrift aufbauen (Headline)
            '   bei Mehrfachdruck nicht mehrmals abfragen!
            Extra_Headline = ""
            ' Extra_Headline is cleared first so a headline from an earlier print does not carry
            ' over; only when fgVW(22,1) is "1" is the user asked for a new one.
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()  'Neue Headline erfassen, Unternehmen und Druckdatum voreingestellt
                If ÜbSchrift.Plus_Headline.Text <> "" Then Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If
            Kopfzeile = ""
            ' Example: with no extra headline and only rows 17 and 3 flagged, the header becomes
            ' LF, fgVW(2,1), LF, docname, and the trailing LF leaves a blank line under it.
            If Trim(Extra_Headline) <> "" Then Kopfzeile = Extra_Headline
            If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(10) + fgVW(2, 1)
            If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(10) + docname
            If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(10) + fgVW(18, 1)
            If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(10) + fgVW(19, 1)
            Kopfzeile = Kopfzeile + Chr(10)

            ' Both branches apply identical preview, font and margin settings; they differ only in
            ' the grid printed and the page orientation.
            If Barwerttabelle_rechnen = False Then

                ' oDoc and Init refer to the grid's own print objects, so the settings made on
                ' them take effect in the following PrintGrid call; Init is typed as Form so
                ' caption, position and window state can be set.
                oDoc = fgB.PrintParameters.PrintDocument
                Init = fgB.PrintParameters.PrintPreviewDialog
                Init.Text = toolname
                Init.StartPosition = FormStartPosition.Manual
                Init.WindowState = FormWindowState.Maximized

                ' Auswahl unterdrücken             
                fgB.Select(0, 0, 0, 0)

                ' Font
                fgB.PrintParameters.HeaderFont = New Font("Tahoma", 10)

                With oDoc.DefaultPageSettings
                    ' Ränder
                    .Margins.Left = 50
                    ' PrintDocument margins are in hundredths of an inch, so this gives half an
                    ' inch on the left and 1.8 inches at the bottom, room for a multi-line footer.
                    .Margins.Bottom = 180

                    'Landscape
                    .Landscape = True
                End With

                fgB.PrintGrid(docname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)

            Else

                oDoc = fgT.PrintParameters.PrintDocument
                Init = fgT.PrintParameters.PrintPreviewDialog
                Init.Text = toolname
                Init.StartPosition = FormStartPosition.Manual
                Init.WindowState = FormWindowState.Maximized

                ' Auswahl unterdrücken             
                fgT.Select(0, 0, 0, 0)

                ' Font
                fgT.PrintParameters.HeaderFont = New Font("Tahoma", 10)

                With oDoc.DefaultPageSettings
                    ' Ränder
                    .Margins.Left = 50
                    .Margins.Bottom = 180

                    'Landscape
                    .Landscape = False
                End With

                fgT.PrintGrid(docname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)

            End If

        Catch ex As Exception

            ' Errors during printing are reported and nothing is retried.
            MsgBox("Fehler: " + ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles fgB between full size (Fak_zoom 1, 8.25 pt) and reduced size (Fak_zoom 0.8, 6.5 pt);
    ''' column 0 is never rescaled.
    ''' </summary>
    Private Sub Table_Zoom()
        Try
            If Fak_zoom = 1 Then
                fgB.Font = New Font("Arial", 6.5, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                For i = 1 To fgB.Cols.Count - 1
                    ' Example: a 100-pixel column becomes 80 on shrinking and 1/0.8 × 80 = 100 on
                    ' restoring.
                    fgB.Cols(i).Width = 0.8 * fgB.Cols(i).Width
                Next
                Fak_zoom = 0.8
            Else
                fgB.Font = New Font("Arial", (8.25), FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                For i = 1 To fgB.Cols.Count - 1
                    fgB.Cols(i).Width = 1 / Fak_zoom * fgB.Cols(i).Width
                Next
                Fak_zoom = 1
            End If
        Catch ex As Exception
            ' Zoom errors go to the status text rather than a dialog.
            TTs.Text = "Fehler: " + ex.Message
        End Try
    End Sub

    Private Sub p_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles p.ButtonClick
        drucken_Kurzergebnis()
    End Sub

    Private Sub KurzergebnisToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KurzergebnisToolStripMenuItem1.Click
        drucken_Kurzergebnis()
    End Sub

    ''' <summary>
    ''' Guarantees the table is printed in reduced size: it shrinks only if currently at full size,
    ''' prints, then toggles once more, so the grid ends at full size either way.
    ''' </summary>
    Private Sub BerechnungstableauToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauToolStripMenuItem1.Click

        If Fak_zoom = 1 Then
            Table_Zoom()
        End If
        drucken_Berechnungsherleitung()
        Table_Zoom()
    End Sub

    ''' <summary>
    ''' Default job name and footer (file name, Fußtext, date) without the configurable lines used
    ''' by the print and PDF routines.
    ''' </summary>
    Private Sub Druckformatierung()
        Try
            'Vorbelegung Druck Fuß- und Kopzeilen
            docname = toolname
            Fußzeile = Dateiname & Chr(10) + Fußtext & Chr(10) + Format(Date.Now, "d")

        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Sub

    ''' <summary>
    ''' Builds header and footer with carriage returns (Chr(13)) instead of line feeds, marks rows
    ''' and columns of fgG through UserData, and passes everything to FlexPdfCreator.
    ''' </summary>
    Private Sub pdf_Kurzergebnis()
        'exportiert die Kapitalisierungsliste als pdf-File
        Try
            Dim i As Integer = 1
            docname = toolname + "     " + Dateiname
            TTs.BackColor = Color.Empty
            fgG.Select(0, 0, 0, 0)
            Cursor = Cursors.WaitCursor

            ' Unlike the printed footer, row 14 replaces the footer with docname instead of
            ' appending, row 13 puts fgVW(11,1) on its own line, and no date or page counter is
            ' added.
            Fußzeile = ""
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

            '******
            'Seiten-Ueberschrift aufbauen (Headline)
            '   bei Mehrfachdruck nicht mehrmals abfragen!
            Extra_Headline = ""
            ' Same headline prompt as for printing, controlled by fgVW(22,1).
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()  'Neue Headline erfassen, Unternehmen und Druckdatum voreingestellt
                If ÜbSchrift.Plus_Headline.Text <> "" Then Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If
            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then Kopfzeile = Extra_Headline
            If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(13) + fgVW(2, 1)
            If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(13) + docname
            If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(13) + fgVW(18, 1)
            If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(13) + fgVW(19, 1)

            '******
            Dim col_count As Integer
            Dim rowline As Integer
            ' i starts at 1 and counts only visible rows (height above 0), so "*" is first set at
            ' the 39th visible row and then every 40 counted rows; every other row is reset to
            ' Nothing.
            Dim row_count As Integer = 40

            'fixieren der Watermark-Zeilen
            col_count = fgG.Cols.Count
            For rowline = fgG.Rows.Fixed To fgG.Rows.Count - 1
                If fgG.Rows(rowline).Height > 0 Then
                    i = i + 1
                End If
                fgG.Rows(rowline).UserData = IIf(i Mod row_count = 0, "*", Nothing)
            Next

            'fixieren der Watermark-Spalten
            For col As Integer = fgG.Cols.Fixed To fgG.Cols.Count - 1
                fgG.Cols(col).UserData = IIf(col Mod col_count = 0, "*", Nothing)
            Next

            ' Cursor is reset on both the success and the error path so the wait cursor cannot
            ' remain.
            Dim c As New FlexPdfCreator(fgG, Kopfzeile, Fußzeile, False)
            c.Save(0)
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            MsgBox("Fehler: " + ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Sub

    ''' <summary>
    ''' grunddaten runs before the export so the grid is filled from the current inputs.
    ''' </summary>
    Private Sub KurzergebnisToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KurzergebnisToolStripMenuItem2.Click
        grunddaten()
        pdf_Kurzergebnis()
    End Sub

    ''' <summary>
    ''' Same sequence as the menu entry; this method has no Handles clause.
    ''' </summary>
    Private Sub PDF_Export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        grunddaten()
        pdf_Kurzergebnis()
    End Sub

    ''' <summary>
    ''' Despite its name it handles LostFocus of Datum1, which also triggers
    ''' TextBox_lostfocus_Datum.
    ''' </summary>
    Private Sub Datum1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Datum1.LostFocus
        'auslösen der Suche eines Monatsletzten bei Eingabe
        Monatsende_Überprüfen()
    End Sub

    ''' <summary>
    ''' monatsende is read right after monatsletzter, which is expected to set it for Datum1.Value;
    ''' check8 is offered only on a month's last day, and hiding it also unchecks it so a stale tick
    ''' cannot stay active.
    ''' </summary>
    Private Sub Monatsende_Überprüfen()
        'Monatsende prüfen
        monatsletzter(Datum1.Value, monatsende)
        If monatsende = True Then
            check8.Visible = True
        Else
            check8.Visible = False
            check8.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' With unsaved changes: Cancel keeps the form open, No closes without saving, and Yes calls
    ''' speichern but leaves the form open; without changes it closes at once.
    ''' </summary>
    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Try
            If datenänderung Then
                Dim antwort As Object = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." + Chr(13) +
                                  "Wir empfehlen Ihnen Ihre Eingaben zu speichern." + Chr(13) + Chr(13) +
                                  "Möchten Sie nun speichern ?", MsgBoxStyle.YesNoCancel, "Speichern")
                If antwort = vbCancel Then
                    Exit Sub
                ElseIf antwort = vbNo Then
                    Me.Close()
                ElseIf antwort = vbYes Then
                    speichern()
                End If
            Else
                Me.Close()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " + ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' An empty field is set to 0 first; old and new values are compared as numbers, with an empty
    ''' old value treated as 0, so "5" and "5,0" count as unchanged; non-numeric text throws inside
    ''' CDbl and only shows the error, leaving datenänderung untouched.
    ''' </summary>
    Private Sub TextBox_Leave_Zahl(ByVal sender As Object, ByVal e As System.EventArgs) Handles Minsparrate.Leave, Maxsparrate.Leave, DynAnz.Leave, Delta2.Leave, Delta.Leave, Anzahl.Leave, Zins.Leave, Betrag.Leave, Anpassung2.Leave, Anpassung.Leave, MinJahre.Leave, zinsb.Leave, ALb.Leave, Anpassung2b.Leave
        Try
            tb = DirectCast(sender, TextBox)
            If tb.Text = "" Then tb.Text = 0
            If CDbl(IIf(wertalt = "", 0, wertalt)) <> CDbl(tb.Text) Then
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " + ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Same check as on Leave; running twice is harmless because both compare with the value stored
    ''' on GotFocus. This list also includes Anpassungb, which the Leave list does not.
    ''' </summary>
    Private Sub TextBox_lostfocus_Zahl(ByVal sender As Object, ByVal e As System.EventArgs) Handles Minsparrate.LostFocus, Maxsparrate.LostFocus, DynAnz.LostFocus, Delta2.LostFocus, Delta.LostFocus, Anzahl.LostFocus, Zins.LostFocus, Betrag.LostFocus, Anpassung2.LostFocus, Anpassung.LostFocus, MinJahre.LostFocus, zinsb.LostFocus, ALb.LostFocus, Anpassungb.LostFocus, Anpassung2b.LostFocus
        Try
            tb = DirectCast(sender, TextBox)
            If tb.Text = "" Then tb.Text = 0
            If CDbl(IIf(wertalt = "", 0, wertalt)) <> CDbl(tb.Text) Then
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " + ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' wertalt is a single shared field; this works because only one control has focus at a time
    ''' and its Leave/LostFocus runs before the next GotFocus overwrites it.
    ''' </summary>
    Private Sub TextBox_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Zins.GotFocus, Betrag.GotFocus, Maxsparrate.GotFocus, Minsparrate.GotFocus, DynAnz.GotFocus, Delta2.GotFocus, Anzahl.GotFocus, Delta.GotFocus, Anpassung2.GotFocus, Anpassung.GotFocus, Namen2.GotFocus, Namen.GotFocus, MinJahre.GotFocus, Anpassungb.GotFocus, Anpassung2b.GotFocus, zinsb.GotFocus, ALb.GotFocus
        tb = DirectCast(sender, TextBox)
        wertalt = tb.Text
    End Sub

    ''' <summary>
    ''' Text fields are compared as plain strings, so any edit, including whitespace, marks a
    ''' change.
    ''' </summary>
    Private Sub TextBox_Leave_Text(ByVal sender As Object, ByVal e As System.EventArgs) Handles Namen2.Leave, Namen.Leave
        Try
            tb = DirectCast(sender, TextBox)
            If wertalt <> tb.Text Then
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " + ex.Message
        End Try
    End Sub

    Private Sub TextBox_lostfocus_Text(ByVal sender As Object, ByVal e As System.EventArgs) Handles Namen2.LostFocus, Namen.LostFocus
        'suche Cursorverbleib
        Try
            tb = DirectCast(sender, TextBox)
            If wertalt <> tb.Text Then
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " + ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Dates are compared as text, so a reformatted but equal date still counts as a change.
    ''' </summary>
    Private Sub TextBox_Leave_Datum(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stichtag.Leave, Gebdatum2.Leave, Gebdatum1.Leave, Datum1.Leave, Höchstdatum.Leave
        Try
            tb = DirectCast(sender, TextBox)
            If wertalt <> tb.Text Then
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " + ex.Message
        End Try
    End Sub

    Private Sub TextBox_lostfocus_Datum(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stichtag.LostFocus, Gebdatum2.LostFocus, Gebdatum1.LostFocus, Datum1.LostFocus, Höchstdatum.LostFocus
        Try
            tb = DirectCast(sender, TextBox)
            If wertalt <> tb.Text Then
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " + ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Combo boxes are tracked by SelectedIndex, not by the displayed text.
    ''' </summary>
    Private Sub combo_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo1.GotFocus, combo5.GotFocus, combo6b.GotFocus, combo6.GotFocus, combo3.GotFocus, combo6neu.GotFocus, combo6bneu.GotFocus, combo5b.GotFocus, combo3b.GotFocus, Combo10.GotFocus, combo2.GotFocus
        tk = DirectCast(sender, ComboBox)
        comboindexalt = tk.SelectedIndex
    End Sub

    Private Sub combo_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo1.Leave, combo5.Leave, combo6b.Leave, combo6.Leave, combo3.Leave, combo6neu.Leave, combo6bneu.Leave, combo5b.Leave, combo3b.Leave, Combo10.Leave, combo2.Leave
        Try
            tk = DirectCast(sender, ComboBox)
            If tk.SelectedIndex <> comboindexalt Then
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " + ex.Message
        End Try
    End Sub

    Private Sub checkbox_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles check3.GotFocus, check4.GotFocus, check5.GotFocus, check1.GotFocus, check6.GotFocus, check2.GotFocus, check1b.GotFocus, check8.GotFocus, check7.GotFocus
        tc = DirectCast(sender, CheckBox)
        checkindexalt = tc.Checked
    End Sub

    ''' <summary>
    ''' Unlike the other handlers, there is no Try block here.
    ''' </summary>
    Private Sub checkbox_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles check3.Leave, check4.Leave, check5.Leave, check1.Leave, check6.Leave, check2.Leave, check1b.Leave, check8.Leave, check7.Leave
        tc = DirectCast(sender, CheckBox)
        If tc.Checked <> checkindexalt Then
            datenänderung = True
            Ausblenden()
        End If
    End Sub

    ''' <summary>
    ''' Opens the mortality table dialog preloaded with fixcombo, the current combo5 selection and
    ''' Gebdatum1; merk keeps the selected index, and combo5 is rebuilt afterwards so tables created
    ''' in the dialog appear.
    ''' </summary>
    Private Sub AnzeigenUndErstellenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AnzeigenUndErstellenToolStripMenuItem.Click
        Try
            Cursor = Cursors.WaitCursor

            Dim Sta As New Sterbetafel_Anlegen
            merk = combo5.SelectedIndex
            Sta.laden(fixcombo, combo5.SelectedIndex, Gebdatum1.Value) 'Combolist der Sterbetafeln füllen
            Sta.ShowDialog()
            ' A form shown with ShowDialog is not disposed on closing, so it is disposed
            ' explicitly after reading its results.
            Sta.Dispose()
            combo5_aufbauen()
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

End Class
