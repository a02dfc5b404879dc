' Builds the short-result printout and PDF export for the life-expectancy form, and tracks whether
' the user has changed any input. Both output paths assemble a header and footer from on/off flags
' in column 1 of the fgVW grid and then hand the fgG grid to the printer preview or to
' FlexPdfCreator. The focus handlers record a control's value when it gains focus and compare it
' when focus leaves; any difference sets datenänderung and calls Ausblenden. The close handler
' reads that flag to decide whether to offer saving. The tables list in combo5 is rebuilt from
' fixed entries plus the names stored in the file at StTafel_path.
Imports System.Text
Partial Public Class Lebensdauer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by any focus-leave handler that sees a changed value; BeendenToolStripMenuItem_Click
    ''' reads it to decide whether to ask about saving.
    ''' </summary>
    Dim datenänderung As Boolean
    ''' <summary>
    ''' Shared by every text box: holds the text recorded by the last GotFocus handler, so each
    ''' Leave/LostFocus compare uses the value from when the current box was entered.
    ''' </summary>
    Dim wertalt As Object
    ''' <summary>
    ''' SelectedIndex of the combo box that last got focus; compared against on Leave.
    ''' </summary>
    Dim comboindexalt As Object
    ''' <summary>
    ''' Checked state of check1 when it got focus.
    ''' </summary>
    Dim checkindexalt As Object


    ''' <summary>
    ''' Refreshes data through grunddaten, builds header and footer text, sets page layout and opens
    ''' the C1FlexGrid print preview for fgG. Each optional line is added only when its flag cell in
    ''' fgVW column 1 is non-empty.
    ''' </summary>
    Private Sub drucken_Kurzergebnis()
        Try
            grunddaten()

            ' docname is reused as the print job title, the preview window caption and, depending
            ' on flags, a header or footer line.
            docname = toolname & Programmname & "     " & Dateiname

            ' Lines are joined with Chr(10). With every flag set, the footer reads: blank line,
            ' docname, fgVW(2,1) - fgVW(11,1), fgVW(16,1), Fußtext, then the date and the page
            ' counter.
            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then
                Fußzeile = Fußzeile + Chr(10) + docname
            End If
            If Convert.ToString(fgVW(15, 1)) <> "" Then
                Fußzeile = Fußzeile + Chr(10) + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(13, 1)) <> "" Then
                ' Flag 13 appends fgVW(11,1) to the current last line after " - " rather than
                ' starting a new line.
                Fußzeile = Fußzeile + " - " + fgVW(11, 1)
            End If
            If Convert.ToString(fgVW(16, 1)) <> "" Then
                Fußzeile = Fußzeile + Chr(10) + fgVW(16, 1)
            End If
            ' {0} and {1} are the placeholders PrintGrid fills with the current page number and
            ' the page count.
            Fußzeile = Fußzeile + Chr(10) + Fußtext + Chr(10) + Format(Date.Now, "d") + vbTab + _
                        vbTab + "Seite {0} / {1}"

            Extra_Headline = ""
            ' Only the exact string "1" in fgVW(22,1) opens the headline dialog. A blank entry
            ' there leaves Extra_Headline empty.
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If

            Kopfzeile = ""
            ' A headline of only spaces is ignored, so the header then starts with the line break
            ' of the next enabled line.
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = Extra_Headline
            End If
            If Convert.ToString(fgVW(17, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(10) + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(3, 1)) <> "" Then
                Kopfzeile += Chr(10) & docname
            End If
            If Convert.ToString(fgVW(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(10) + fgVW(18, 1)
            End If
            If Convert.ToString(fgVW(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(10) + fgVW(19, 1)
            End If
            ' The trailing line break separates the header block from the grid body.
            Kopfzeile += Chr(10)

            ' Print document.
            Dim doc As System.Drawing.Printing.PrintDocument = fgG.PrintParameters.PrintDocument
            Dim pvd As Form = fgG.PrintParameters.PrintPreviewDialog
            pvd.Text = docname

            pvd.StartPosition = FormStartPosition.Manual
            ' Zoom.
            pvd.WindowState = FormWindowState.Maximized

            ' Collapses the selection to the single cell 0,0 before printing.
            fgG.Select(0, 0, 0, 0)

            ' Set font for headers.
            fgG.PrintParameters.HeaderFont = New Font("Tahoma", 10)

            ' Set printer settings. 
            With doc.DefaultPageSettings
                ' Margins are in hundredths of an inch (0.5 in left, 1.8 in bottom). They are
                ' applied to the grid's own PrintDocument, so they last for later prints too.
                .Margins.Left = 50
                ' Lots of room at bottom of page to print signature.
                .Margins.Bottom = 180
                ' Landscape.
                .Landscape = True
            End With

            ' ShowPreviewDialog makes PrintGrid open the preview dialog configured above instead
            ' of printing directly.
            fgG.PrintGrid(docname, _
                C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, _
                         Kopfzeile, Fußzeile)

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try


    End Sub

    Private Sub p_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles p.ButtonClick
        drucken_Kurzergebnis()

    End Sub

    Private Sub KurzergebnisToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KurzergebnisToolStripMenuItem1.Click
        drucken_Kurzergebnis()
    End Sub


    ''' <summary>
    ''' Sets a simpler title (toolname only) and a three-line footer: file name, Fußtext and date.
    ''' </summary>
    Private Sub Druckformatierung()
        Try
            docname = toolname
            Fußzeile = Dateiname & Chr(10) & Fußtext & Chr(10) & Format(Date.Now, "d")
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Writes the short result to PDF. Unlike drucken_Kurzergebnis it does not call grunddaten, so
    ''' callers must do that first. Lines are joined with vbCr here instead of Chr(10), and the
    ''' footer has no page counter.
    ''' </summary>
    Private Sub pdf_Kurzergebnis()
        Try
            ' Counts visible rows starting at 1. Used below to tag every 40th visible row.
            Dim Max_Lines = 1

            docname = toolname & "     " & Dateiname

            ' TTs also shows the error text in other handlers; its background colour is reset
            ' before exporting.
            TTs.BackColor = Drawing.Color.Empty
            fgG.Select(0, 0, 0, 0)
            Cursor = Cursors.WaitCursor

            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then
                ' Here docname replaces any earlier footer content instead of being appended, so
                ' with flag 14 set the footer starts directly with it.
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
                Kopfzeile += vbCr & docname
            End If
            If Convert.ToString(fgVW(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
            End If
            If Convert.ToString(fgVW(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)
            End If

            Dim i As Integer
            Dim aw As Integer = 40
            Dim nc As Integer = fgG.Cols.Count
            ' Only rows with height > 0 advance the counter, so hidden rows do not count. Example:
            ' the 39th visible row raises Max_Lines to 40 and gets "*". Any hidden rows right
            ' after it also get "*", because the counter stays at 40 until the next visible row.
            For i = fgG.Rows.Fixed To fgG.Rows.Count - 1
                If fgG.Rows(i).Height > 0 Then Max_Lines += 1
                fgG.Rows(i).UserData = IIf(Max_Lines Mod aw = 0, "*", Nothing)
            Next
            ' i runs from Cols.Fixed to nc - 1, so i Mod nc is 0 only for i = 0. Column 0 is
            ' tagged "*" only when the grid has no fixed columns; every other column's UserData is
            ' cleared.
            For i = fgG.Cols.Fixed To fgG.Cols.Count - 1
                fgG.Cols(i).UserData = IIf(i Mod nc = 0, "*", Nothing)
            Next

            ' The header, footer and row/column tags set above are passed to FlexPdfCreator
            ' together with fgG.
            Dim FlexPC As FlexPdfCreator = New FlexPdfCreator(fgG, Kopfzeile, Fußzeile, True)
            FlexPC.Save(1)

            Cursor = Cursors.Default
        Catch ex As Exception
            ' The cursor is restored on both paths so a failed export does not leave the wait
            ' cursor showing.
            Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub KurzergebnisToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        grunddaten()
        pdf_Kurzergebnis()

    End Sub

    Private Sub Datum1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Monatsende_Überprüfen()
    End Sub

    ''' <summary>
    ''' monatsletzter fills monatsende for Datum1's date. check8 is shown only then, and it is
    ''' unchecked when hidden so a hidden box cannot stay checked.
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

    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Try
            ' Cancel keeps the form open, No closes without saving, and Yes saves but leaves the
            ' form open.
            If datenänderung = True Then
                Dim result = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." _
                    & Chr(13) & "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & Chr(13) & Chr(13) & "Möchten Sie nun speichern ?", MsgBoxStyle.YesNoCancel, "Speichern")
                If result = MsgBoxResult.Cancel Then
                    Exit Sub
                ElseIf result = MsgBoxResult.No Then
                    Me.Close()
                ElseIf result = MsgBoxResult.Yes Then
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
    ''' Leave and LostFocus both run this same numeric check, so a change may set the flag and call
    ''' Ausblenden twice. An empty box is set to 0 first.
    ''' </summary>
    Private Sub TextBox_Leave_Zahl(ByVal sender As Object, ByVal e As System.EventArgs) Handles Zins.Leave, Anpassung2.Leave, Anpassung.Leave, MinJahre.Leave
        Try
            tb = DirectCast(sender, TextBox)
            If tb.Text = "" Then
                tb.Text = 0
            End If
            ' An empty starting value counts as 0. Example: entering a blank box (wertalt "") and
            ' leaving it blank gives 0 = 0, so nothing is flagged.
            If Convert.ToString(wertalt) = "" Then wertalt = 0
            ' The comparison is numeric, so text that differs only in format but converts to the
            ' same number is not a change. Non-numeric text makes CDbl throw, and the message goes
            ' to TTs.
            If CDbl(wertalt) <> CDbl(tb.Text) Then
                datenänderung = True
                Ausblenden()
            End If


        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub TextBox_lostfocus_Zahl(ByVal sender As Object, ByVal e As System.EventArgs) Handles Zins.LostFocus, Anpassung2.LostFocus, Anpassung.LostFocus, MinJahre.LostFocus
        Try
            tb = DirectCast(sender, TextBox)
            If tb.Text = "" Then
                tb.Text = 0
            End If
            If Convert.ToString(wertalt) = "" Then wertalt = 0
            If CDbl(wertalt) <> CDbl(tb.Text) Then
                datenänderung = True
                Ausblenden()
            End If


        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub TextBox_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Zins.GotFocus, Anpassung2.GotFocus, Anpassung.GotFocus, Namen2.GotFocus, Namen.GotFocus, MinJahre.GotFocus
        tb = DirectCast(sender, TextBox)
        wertalt = tb.Text
    End Sub

    ''' <summary>
    ''' Name fields compare text directly, so adding only a space counts as a change.
    ''' </summary>
    Private Sub TextBox_Leave_Text(ByVal sender As Object, ByVal e As System.EventArgs) Handles Namen2.Leave, Namen.Leave
        Try
            tb = DirectCast(sender, TextBox)
            If wertalt <> tb.Text Then
                datenänderung = True
                Ausblenden()
            End If


        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub TextBox_lostfocus_Text(ByVal sender As Object, ByVal e As System.EventArgs) Handles Namen2.LostFocus, Namen.LostFocus
        Try
            tb = DirectCast(sender, TextBox)
            If wertalt <> tb.Text Then
                datenänderung = True
                Ausblenden()
            End If


        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub TextBox_Leave_Datum(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stichtag.Leave, Gebdatum2.Leave, Gebdatum1.Leave
        Try
            tb = DirectCast(sender, TextBox)
            If wertalt <> tb.Text Then
                datenänderung = True
                Ausblenden()
            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub TextBox_lostfocus_Datum(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stichtag.LostFocus, Gebdatum2.LostFocus, Gebdatum1.LostFocus, Datum1.LostFocus
        Try
            tb = DirectCast(sender, TextBox)
            If wertalt <> tb.Text Then
                datenänderung = True
                Ausblenden()
            End If


        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Records the index on entry so combo_leave only flags a real change of selection.
    ''' </summary>
    Private Sub combo_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo5.GotFocus, combo6b.GotFocus, combo6.GotFocus, combo3.GotFocus, combo1.GotFocus
        tk = DirectCast(sender, ComboBox)
        comboindexalt = tk.SelectedIndex
    End Sub
    Private Sub combo_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo5.Leave, combo6b.Leave, combo6.Leave, combo3.Leave, combo1.Leave
        Try
            tk = DirectCast(sender, ComboBox)
            If tk.SelectedIndex <> comboindexalt Then
                datenänderung = True
                Ausblenden()
            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub checkbox_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles check1.GotFocus
        tc = DirectCast(sender, CheckBox)
        checkindexalt = tc.Checked
    End Sub

    Private Sub checkbox_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles check1.Leave
        tc = DirectCast(sender, CheckBox)
        If tc.Checked <> checkindexalt Then
            datenänderung = True
            Ausblenden()
        End If

    End Sub

    Private Sub AnzeigenUndErstellenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnzeigenUndErstellenToolStripMenuItem.Click
        Try
            Cursor = Cursors.WaitCursor
            Dim StSt_resp As New Sterbetafel_Anlegen
            ' merk keeps the current selection because combo5_aufbauen clears the list and uses
            ' merk to restore it.
            merk = combo5.SelectedIndex
            StSt_resp.laden(fixcombo, combo5.SelectedIndex, Gebdatum1.Value)
            StSt_resp.ShowDialog()
            StSt_resp.Dispose()
            combo5_aufbauen()
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills combo5 with the first AnzahlFix_Tafeln entries of fixcombo, then appends the names
    ''' from row 0 of the file at StTafel_path, from column 1 onward, stopping at the first empty
    ''' cell. Example: 3 fixed entries and a row 0 of "", "A", "B", "" give 5 items.
    ''' </summary>
    Private Sub combo5_aufbauen()
        Try
            combo5.Items.Clear()
            For i = 0 To AnzahlFix_Tafeln - 1
                combo5.Items.Add(fixcombo.Items(i))
            Next
            Try
                ' A missing or unreadable file is silently skipped, leaving only the fixed
                ' entries.
                fgSpeich.LoadGrid(StTafel_path, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, Encoding.Default)
                For i = 1 To fgSpeich.Cols.Count - 1
                    If Len(fgSpeich(0, i)) <= 0 Then
                        Exit For
                    Else
                        combo5.Items.Add(fgSpeich(0, i))
                    End If
                Next
            Catch
            End Try
            ' If merk is beyond the rebuilt list, the exception is swallowed by the outer Catch
            ' and combo5 is left with no selection.
            combo5.SelectedIndex = merk

        Catch
        End Try
    End Sub

    Private Sub check3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check3.CheckedChanged
        checker()
    End Sub

    Private Sub PDF_Export_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        grunddaten()
        pdf_Kurzergebnis()
    End Sub

    Private Sub KurzergebnisToolStripMenuItem2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        grunddaten()
        pdf_Kurzergebnis()
    End Sub

    ''' <summary>
    ''' grunddaten must run before pdf_Kurzergebnis, because the PDF routine does not refresh the
    ''' data itself.
    ''' </summary>
    Private Sub KurzergebnisToolStripMenuItem2_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KurzergebnisToolStripMenuItem2.Click
        grunddaten()

        pdf_Kurzergebnis()
    End Sub

    Private Sub PDF_Export_ButtonClick_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PDF_Export.ButtonClick
        grunddaten()
        pdf_Kurzergebnis()
    End Sub
End Class
