' Prints the calculation table (Matrix) through the grid's print preview, exports the short result
' grid fgG to PDF and tracks whether the user has changed any input since it gained focus. Header
' and footer text is assembled from column 1 of fgVW: a non-empty cell in one row switches on a
' line whose content often comes from another row. Fak_zoom is shared state between Table_Zoom and
' the table print handler, which shrinks the table before printing and restores it afterwards.
' GotFocus handlers record the old value in wertalt, comboindexalt or checkindexalt. Leave and
' LostFocus handlers compare against it, set datenänderung and call Ausblenden, and the exit
' handler reads datenänderung.
Option Explicit On

Imports C1.Win.C1FlexGrid

Partial Public Class Todesfallversicherung
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the header and footer as line-feed-separated strings and passes them with docname to
    ''' Matrix.PrintGrid, after setting the preview dialog and page layout.
    ''' </summary>
    Private Sub drucken_Berechnungsherleitung()

        Dim prt As System.Drawing.Printing.PrintDocument
        Dim dlg As Form

        Try
            docname = toolname & Programmname & "     " & Dateiname

            Fußzeile = ""
            ' Each line is added only when its switch cell in fgVW is non-empty, so with every
            ' switch cell empty the footer starts with just the fixed part added below.
            If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = Fußzeile + Chr(10) + docname
            If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + Chr(10) + fgVW(2, 1)
            ' This part goes on the same line with " - " rather than a new line, so it follows the
            ' fgVW(2, 1) text when that is present, or otherwise whatever line came before.
            If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + " - " + fgVW(11, 1)
            If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + Chr(10) + fgVW(16, 1)
            ' The two tabs move the page counter into a separate footer section, and {0} and {1}
            ' are left for PrintGrid to replace with page number and page count.
            Fußzeile = Fußzeile + Chr(10) + Fußtext + Chr(10) + Format(Date.Now(), "d") + Chr(9) + Chr(9) + "Seite {0} / {1}"

            Extra_Headline = ""
            ' The dialog's text is read after ShowDialog returns, whatever way the dialog was
            ' closed; with fgVW(22, 1) not "1", no extra headline is used.
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If

            Kopfzeile = ""
            ' A headline of only spaces does not go into the header, although Extra_Headline still
            ' holds it.
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = Extra_Headline
            End If

            If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(10) + fgVW(2, 1)
            If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile += Chr(10) & docname
            If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(10) + fgVW(18, 1)
            If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(10) + fgVW(19, 1)
            ' The header always ends with a line feed, even when no optional line was added.
            Kopfzeile += Chr(10)

            prt = Matrix.PrintParameters.PrintDocument
            dlg = Matrix.PrintParameters.PrintPreviewDialog
            dlg.Text = toolname
            dlg.StartPosition = FormStartPosition.Manual
            dlg.WindowState = FormWindowState.Maximized

            ' Reduces the selection to the single cell 0,0 before printing.
            Matrix.Select(0, 0, 0, 0)
            Matrix.PrintParameters.HeaderFont = New Font("Tahoma", 10)
            ' Margins are in hundredths of an inch, so the bottom margin of 180 is far larger than
            ' the left one of 50, leaving room for the multi-line footer.
            With prt.DefaultPageSettings
                .Margins.Left = 50
                .Margins.Bottom = 180
                .Landscape = True
            End With
            Matrix.PrintGrid(docname, PrintGridFlags.ShowPrintDialog, Kopfzeile, Fußzeile)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Switches on Fak_zoom. At 1 with check1 checked, it sets the font to 5.5 pt and scales every
    ''' column except column 0 to 60 percent, so a width of 100 becomes 60. At 1 without check1, it
    ''' only resets the 8.25 pt font. At any other value it divides the widths by Fak_zoom, so 60
    ''' becomes 100 again, and sets Fak_zoom back to 1.
    ''' </summary>
    Private Sub Table_Zoom()
        'Wandelt das Tableau in Originalgröße bzw. 60-Prozent .
        Try
            If Fak_zoom = 1 Then
                If check1.Checked = True Then
                    Matrix.Font = New Font("Arial", 5.5, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                    For i = 1 To Matrix.Cols.Count - 1
                        Matrix.Cols(i).Width = CType(0.6 * Matrix.Cols(i).Width, Integer)
                    Next
                    Fak_zoom = 0.6
                    Exit Sub
                Else
                    Matrix.Font = New Font("Arial", 8.25, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                    For i = 1 To Matrix.Cols.Count - 1
                        ' Multiplying by 1 leaves the widths unchanged.
                        Matrix.Cols(i).Width = CType(1 * Matrix.Cols(i).Width, Integer)
                    Next
                    Fak_zoom = 1
                    Exit Sub
                End If
            End If
            Matrix.Font = New Font("Arial", 8.25, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            For i = 1 To Matrix.Cols.Count - 1
                Matrix.Cols(i).Width = CType(1 / Fak_zoom * Matrix.Cols(i).Width, Integer)
            Next
            Fak_zoom = 1
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
            Exit Sub
        End Try

    End Sub

    Private Sub p_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles p.ButtonClick
        drucken_Kurzergebnis()
    End Sub

    Private Sub KurzergebnisToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KurzergebnisToolStripMenuItem1.Click
        drucken_Kurzergebnis()
    End Sub

    ''' <summary>
    ''' Trace: from Fak_zoom 1 with check1 checked, the first call shrinks to 0.6, the print runs,
    ''' and the second call restores 1. With check1 unchecked, both calls only reset the font. If
    ''' the table is already at 0.6, it prints at that size and the last call restores full size.
    ''' </summary>
    Private Sub BerechnungstableauToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauToolStripMenuItem1.Click
        If Fak_zoom = 1 Then
            Table_Zoom()
        End If
        drucken_Berechnungsherleitung()
        Table_Zoom()
    End Sub

    ''' <summary>
    ''' Sets docname and a plain three-line footer with no header and no page counter.
    ''' </summary>
    Private Sub Druckformatierung()
        Try
            docname = toolname
            Fußzeile = Dateiname + Chr(10) + Fußtext + Chr(10) + Format(Date.Now(), "d")
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same switch cells as the print path but separates lines with Chr(13), and here
    ''' fgVW(11, 1) gets its own line. Before the grid goes to FlexPdfCreator, rows and columns are
    ''' marked "*" or cleared in UserData.
    ''' </summary>
    Private Sub pdf_Kurzergebnis()
        Dim zu, zs, s, pagecounter, pr As Integer
        Dim pdf As FlexPdfCreator
        Try
            pagecounter = 1
            docname = toolname & "     " & Dateiname
            TTs.BackColor = Color.Empty
            fgG.Select(0, 0, 0, 0)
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
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = Extra_Headline
            End If

            If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(13) + fgVW(2, 1)
            If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile += Chr(13) & docname
            If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(13) + fgVW(18, 1)
            If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(13) + fgVW(19, 1)

            pr = 40
            zs = fgG.Cols.Count
            ' pagecounter starts at 1 and grows for each row whose Height is above zero, so the
            ' 39th such row reaches 40 and is marked. A row whose Height is not above zero keeps
            ' the previous counter, so it is also marked if that counter is a multiple of 40.
            ' Every other row gets Nothing, which clears marks left by an earlier run.
            For zu = fgG.Rows.Fixed To fgG.Rows.Count - 1
                If fgG.Rows(zu).Height > 0 Then pagecounter = pagecounter + 1
                fgG.Rows(zu).UserData = IIf(pagecounter Mod pr = 0, "*", Nothing)
            Next zu
            For s = fgG.Cols.Fixed To fgG.Cols.Count - 1
                ' zs equals Cols.Count and s stays below it, so s Mod zs is 0 only for s = 0,
                ' which occurs only when Cols.Fixed is 0.
                fgG.Cols(s).UserData = IIf(s Mod zs = 0, "*", Nothing)
            Next s
            pdf = New FlexPdfCreator(fgG, Kopfzeile, Fußzeile, False)
            pdf.Save(0)
            ' The cursor is reset on both the success and the error path.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
            Exit Sub
        End Try
    End Sub

    Private Sub KurzergebnisToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' grunddaten runs first, then the PDF is built.
        grunddaten()
        pdf_Kurzergebnis()
    End Sub

    ''' <summary>
    ''' Runs the month-end check when Datum1 loses focus.
    ''' </summary>
    Private Sub Datum1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Datum1.LostFocus
        Monatsende_Überprüfen()
    End Sub

    ''' <summary>
    ''' monatsende is read right after it is passed to monatsletzter together with the Datum1 date.
    ''' When the date is not a month end, check8 is hidden and also unchecked, so a hidden option
    ''' cannot stay selected.
    ''' </summary>
    Private Sub Monatsende_Überprüfen()
        monatsletzter(CDate(Datum1.Value), monatsende)
        If monatsende = True Then
            check8.Visible = True
        Else
            check8.Visible = False
            check8.Checked = False
        End If
    End Sub


    ''' <summary>
    ''' Without recorded changes the form closes at once. Cancel keeps it open, No closes without
    ''' saving, and Yes calls speichern but does not close the form.
    ''' </summary>
    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click

        Dim r As Object
        Try
            If datenänderung = True Then
                r = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & Chr(13) & _
                           "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & Chr(13) & Chr(13) & _
                           "Möchten Sie nun speichern ?", MsgBoxStyle.YesNoCancel, "Speichern")
                If r = MsgBoxResult.Cancel Then Exit Sub
                If r = MsgBoxResult.No Then
                    Me.Close()
                    Exit Sub
                End If
                If r = MsgBoxResult.Yes Then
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
    ''' An empty box is set to "0" first, so clearing a field counts as entering 0. The old value is
    ''' treated as 0 when empty, and the comparison is numeric, so "" to "0" is not a change. Text
    ''' that CDbl cannot read throws, and the message goes to TTs without setting datenänderung.
    ''' </summary>
    Private Sub TextBox_Leave_Zahl(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zins.Leave, Anpassung2.Leave, Anpassung.Leave, Anpassung2b.Leave, Anpassungb.Leave, zinsb.Leave, ALb.Leave, Betrag.Leave, Minsparrate.Leave, Maxsparrate.Leave, DynAnz.Leave, Delta2.Leave, Delta.Leave, Anzahl.Leave, GebJahr.Leave, ALa.Leave, Aufschubjahre.Leave, MaxJahre.Leave, Betragb.Leave, MinJahre.Leave
        Try
            tb = CType(sender, TextBox)
            If tb.Text = "" Then tb.Text = CStr(0)
            If CDbl(IIf(wertalt = "", 0, wertalt)) <> CDbl(tb.Text) Then
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Repeats the Leave check; both compare against the same wertalt, so a change is detected on
    ''' whichever event comes first.
    ''' </summary>
    Private Sub TextBox_lostfocus_Zahl(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zins.LostFocus, Anpassung2.LostFocus, Anpassung.LostFocus, Anpassung2b.LostFocus, Anpassungb.LostFocus, zinsb.LostFocus, ALb.LostFocus, Betrag.LostFocus, Minsparrate.LostFocus, Maxsparrate.LostFocus, DynAnz.LostFocus, Delta2.LostFocus, Delta.LostFocus, Anzahl.LostFocus, GebJahr.LostFocus, ALa.LostFocus, Aufschubjahre.LostFocus, MaxJahre.LostFocus, Betragb.LostFocus, MinJahre.LostFocus

        Try
            tb = CType(sender, TextBox)
            If tb.Text = "" Then tb.Text = CStr(0)
            If CDbl(IIf(wertalt = "", 0, wertalt)) <> CDbl(tb.Text) Then
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' tb and wertalt are single fields shared by all these boxes, so the comparison on leaving
    ''' relies on this handler having run for the same box last.
    ''' </summary>
    Private Sub TextBox_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zins.GotFocus, Anpassung2.GotFocus, Anpassung.GotFocus, Anpassung2b.GotFocus, Anpassungb.GotFocus, zinsb.GotFocus, ALb.GotFocus, Betrag.GotFocus, Minsparrate.GotFocus, Maxsparrate.GotFocus, DynAnz.GotFocus, Delta2.GotFocus, Delta.GotFocus, Anzahl.GotFocus, GebJahr.GotFocus, ALa.GotFocus, Aufschubjahre.GotFocus, MaxJahre.GotFocus, Betragb.GotFocus, MinJahre.GotFocus, Namen.GotFocus, Namen2.GotFocus, Stichtag.GotFocus, Gebdatum1.GotFocus, Gebdatum2.GotFocus, Datum1.GotFocus, Mindestdatum.GotFocus, Höchstdatum.GotFocus
        tb = CType(sender, TextBox)
        wertalt = tb.Text
    End Sub

    ''' <summary>
    ''' Compares the text exactly, so even a changed space counts as a data change.
    ''' </summary>
    Private Sub TextBox_Leave_Text(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Namen.Leave, Namen2.Leave
        Try
            tb = CType(sender, TextBox)
            If wertalt <> tb.Text Then
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
            Exit Sub
        End Try

    End Sub

    Private Sub TextBox_lostfocus_Text(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Namen.LostFocus, Namen2.LostFocus
        Try
            tb = CType(sender, TextBox)
            If wertalt <> tb.Text Then
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Dates are compared as text, not as date values.
    ''' </summary>
    Private Sub TextBox_Leave_Datum(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stichtag.Leave, Gebdatum1.Leave, Gebdatum2.Leave, Datum1.Leave, Mindestdatum.Leave, Höchstdatum.Leave
        Try
            tb = CType(sender, TextBox)
            If wertalt <> tb.Text Then
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
            Exit Sub
        End Try
    End Sub

    Private Sub TextBox_lostfocus_Datum(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stichtag.LostFocus, Gebdatum1.LostFocus, Gebdatum2.LostFocus, Datum1.LostFocus, Mindestdatum.LostFocus, Höchstdatum.LostFocus

        Try
            tb = CType(sender, TextBox)
            If wertalt <> tb.Text Then
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' SelectedIndex is -1 when nothing is selected, and that value is stored and compared like any
    ''' other index.
    ''' </summary>
    Private Sub combo_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo1.GotFocus, combo3.GotFocus, combo5.GotFocus, combo6.GotFocus, combo6b.GotFocus, combo2.GotFocus, Combo10.GotFocus, combo1b.GotFocus, combo3b.GotFocus, combo5b.GotFocus, combo6neu.GotFocus, combo6bneu.GotFocus, comboV.GotFocus, combo2b.GotFocus
        tk = CType(sender, ComboBox)
        comboindexalt = tk.SelectedIndex
    End Sub

    Private Sub combo_leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo1.Leave, combo3.Leave, combo5.Leave, combo6.Leave, combo6b.Leave, combo2.Leave, Combo10.Leave, combo1b.Leave, combo3b.Leave, combo5b.Leave, combo6neu.Leave, combo6bneu.Leave, comboV.Leave, combo2b.Leave
        Try
            tk = CType(sender, ComboBox)
            If tk.SelectedIndex <> comboindexalt Then
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
            Exit Sub
        End Try

    End Sub

    Private Sub checkbox_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check1.GotFocus, check2.GotFocus, check3.GotFocus, check4.GotFocus, check5.GotFocus, check6.GotFocus, check7.GotFocus, check8.GotFocus, check1b.GotFocus, check2b.GotFocus, check3b.GotFocus
        tc = CType(sender, CheckBox)
        checkindexalt = tc.Checked
    End Sub

    ''' <summary>
    ''' A box toggled twice before leaving ends equal to checkindexalt and is not counted as a
    ''' change.
    ''' </summary>
    Private Sub checkbox_leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check1.Leave, check2.Leave, check3.Leave, check4.Leave, check5.Leave, check6.Leave, check7.Leave, check8.Leave, check1b.Leave, check2b.Leave, check3b.Leave
        tc = CType(sender, CheckBox)
        If tc.Checked <> checkindexalt Then
            datenänderung = True
            Ausblenden()
        End If
    End Sub

    ''' <summary>
    ''' The current combo5 index is kept in merk before the template dialog opens. After the modal
    ''' dialog closes and is disposed, combo5 is rebuilt so that it reflects what the dialog may
    ''' have changed.
    ''' </summary>
    Private Sub AnzeigenUndErstellenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnzeigenUndErstellenToolStripMenuItem.Click
        Dim Vorlagedialog As Sterbetafel_Anlegen
        Try
            Me.Cursor = Cursors.WaitCursor
            Vorlagedialog = New Sterbetafel_Anlegen()
            merk = combo5.SelectedIndex
            Vorlagedialog.laden(fixcombo, CType(combo5.SelectedIndex, Short), CDate(Gebdatum1.Value))
            Vorlagedialog.ShowDialog()
            Vorlagedialog.Dispose()
            combo5_aufbauen()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' The wait cursor is reset here as well, so an error does not leave it showing.
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)

        End Try
    End Sub

End Class
