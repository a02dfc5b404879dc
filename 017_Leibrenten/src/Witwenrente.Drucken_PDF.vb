' Prints and exports the form's results, and tracks whether the user has edited any input. The
' print path builds header and footer strings from flag cells in fgVW and passes them to the
' C1FlexGrid print preview of Matrix. Before printing, Table_Zoom may shrink the grid, and a
' second call restores it afterwards. The PDF path builds similar strings and row markers on fgG
' before FlexPdfCreator saves it. The focus handlers share one pattern: GotFocus stores the old
' value in wertalt, comboindexalt or checkindexalt, and Leave or LostFocus compares it with the
' new value, setting datenänderung and calling Ausblenden on a change.
Imports System.Drawing.Printing
Imports C1.Win.C1FlexGrid

Partial Public Class Witwenrente
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the footer and header from option cells of fgVW and opens the print preview for
    ''' Matrix. Any exception ends in a message box, so nothing is printed.
    ''' </summary>
    Private Sub drucken_Berechnungsherleitung()
        Try
            Dim pd As PrintDocument
            Dim PrintPreview As Form

            docname = toolname & Programmname & "     " & Dateiname
            Fußzeile = ""
            ' Each non-empty flag cell in column 1 of fgVW switches on one footer part, while the
            ' text itself comes from other cells. For example, a mark in row 15 adds the value of
            ' row 2 on a new line, and row 13 appends row 11 on that same line after a dash.
            If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = Fußzeile + ControlChars.Lf + docname
            If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + ControlChars.Lf + fgVW(2, 1)
            If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + " - " + fgVW(11, 1)
            If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + ControlChars.Lf + fgVW(16, 1)
            ' The last lines always hold Fußtext and the short date. The two tabs move the page
            ' text into later footer sections, and PrintGrid fills {0} and {1} with the page
            ' number and the page count.
            Fußzeile = Fußzeile + ControlChars.Lf + Fußtext + ControlChars.Lf + Format(Date.Now, "d") + ControlChars.Tab + ControlChars.Tab + "Seite {0} / {1}"


            Extra_Headline = ""
            ' Only the exact value "1" in row 22 opens the ÜbSchrift dialog. An empty
            ' Plus_Headline leaves the extra headline blank.
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If

            Kopfzeile = ""
            ' A headline of only whitespace is ignored, so the header then begins with a line
            ' break if further parts follow.
            If Trim(Extra_Headline) <> "" Then Kopfzeile = Extra_Headline
            If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = Kopfzeile + ControlChars.Lf + fgVW(2, 1)
            If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile &= ControlChars.Lf & docname
            If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + ControlChars.Lf + fgVW(18, 1)
            If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + ControlChars.Lf + fgVW(19, 1)

            ' Ends the header with a line break after its last part.
            Kopfzeile &= ControlChars.Lf


            'PrintGrid konfigurieren

            'title & format footer
            pd = Matrix.PrintParameters.PrintDocument
            PrintPreview = Matrix.PrintParameters.PrintPreviewDialog

            PrintPreview.Text = toolname
            PrintPreview.StartPosition = FormStartPosition.Manual
            PrintPreview.WindowState = FormWindowState.Maximized

            ' Collapses the selection to the top-left cell before printing.
            Matrix.Select(0, 0, 0, 0)
            Matrix.PrintParameters.HeaderFont = New System.Drawing.Font("Tahoma", 10)
            With pd.DefaultPageSettings
                ' Margins are in hundredths of an inch. The large bottom margin leaves room for
                ' the multi-line footer built above.
                .Margins.Left = 50
                .Margins.Bottom = 180
                .Landscape = True
            End With

            ' ShowPreviewDialog shows the preview rather than printing directly, and docname
            ' becomes the document name.
            Matrix.PrintGrid(docname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, CStr(Fußzeile))
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles Matrix between normal and compact size, with Fak_zoom recording the current scale so
    ''' that a second call undoes the first. From scale 1 with check1 set, it applies a 5.5 pt font
    ''' and 60 % column widths, so a width of 100 becomes 60. From any other scale, it restores the
    ''' 8.25 pt font and divides widths by Fak_zoom, so 60 / 0.6 gives 100 again. Column 0 is left
    ''' as it is.
    ''' </summary>
    Private Sub Table_Zoom()
        Try
            If Fak_zoom = 1 Then
                If check1.Checked Then
                    Matrix.Font = New System.Drawing.Font("Arial", 5.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                    For i = 1 To Matrix.Cols.Count - 1
                        Matrix.Cols(i).Width = CInt(0.6 * Matrix.Cols(i).Width)
                    Next
                    Fak_zoom = 0.6
                Else
                    Matrix.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                    For i = 1 To Matrix.Cols.Count - 1
                        ' Multiplying by 1.0 keeps the widths, so only the font is reset.
                        Matrix.Cols(i).Width = CInt(1.0 * Matrix.Cols(i).Width)
                    Next
                    Fak_zoom = 1
                End If
            Else
                Matrix.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                For i = 1 To Matrix.Cols.Count - 1
                    Matrix.Cols(i).Width = CInt(1 / Fak_zoom * Matrix.Cols(i).Width)
                Next
                Fak_zoom = 1
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub p_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles p.ButtonClick
        drucken_Kurzergebnis()
    End Sub


    Private Sub KurzergebnisToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KurzergebnisToolStripMenuItem1.Click
        drucken_Kurzergebnis()
    End Sub

    Private Sub BerechnungstableauToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauToolStripMenuItem1.Click
        ' Shrinks the grid only when it is at normal size, prints, then calls Table_Zoom again to
        ' restore it. When check1 is unchecked, both calls keep scale 1 and the grid prints at
        ' normal size.
        If Fak_zoom = 1 Then
            Table_Zoom()
        End If
        drucken_Berechnungsherleitung()
        Table_Zoom()
    End Sub

    ''' <summary>
    ''' Sets docname to the tool name alone and builds a three-line footer of file name, Fußtext and
    ''' short date, without page numbers.
    ''' </summary>
    Private Sub Druckformatierung()


        Try

            docname = toolname


            Fußzeile = Dateiname & ControlChars.Lf & Fußtext & ControlChars.Lf & Format(Date.Now, "d")


        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the header and footer for the short result grid fgG and writes the grid to PDF
    ''' through FlexPdfCreator. Unlike the print path, lines here are separated by carriage returns,
    ''' and the footer has no date or page counter.
    ''' </summary>
    Private Sub pdf_Kurzergebnis()
        Try
            Dim c1pdf As FlexPdfCreator
            Dim rowcount As Int32 = 1
            Dim b_col As Int32
            Dim p_centimeter As Int32
            Dim b As Int32

            docname = toolname & "     " & Dateiname
            TTs.BackColor = Color.Empty

            fgG.Select(0, 0, 0, 0)
            Me.Cursor = Cursors.WaitCursor

            '---normalerweise entweder 1 oder 6 header-und Footerzeilen für Arbeitsblatt-----
            Fußzeile = ""
            ' Here the footer starts with docname itself, so no line break comes before it.
            If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = docname
            If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(11, 1)
            If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(16, 1)
            Fußzeile = Fußzeile + vbCr + Fußtext

            Extra_Headline = ""
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If

            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then Kopfzeile = Extra_Headline
            If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile &= vbCr & docname
            If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
            If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)


            '-----------------------------------------------------------------------------------

            'Seitenweise Ausdruck

            p_centimeter = 40

            b_col = fgG.Cols.Count
            ' rowcount starts at 1 and grows only for rows whose height is above zero. Each row at
            ' which the count is a multiple of p_centimeter gets "*" in UserData, and all other
            ' rows are cleared. With 40, the 39th counted row brings the count to 40 and is
            ' marked. A zero-height row right after it keeps the same count and is marked too.
            For b = fgG.Rows.Fixed To fgG.Rows.Count - 1
                If fgG.Rows(b).Height > 0 Then
                    rowcount += 1
                End If
                fgG.Rows(b).UserData = IIf(rowcount Mod p_centimeter = 0, "*", Nothing)

            Next
            ' Because b never reaches Cols.Count, b Mod b_col is zero only for b = 0. So at most
            ' column 0 is marked, and only when fgG has no fixed columns; all other columns get
            ' Nothing.
            For b = fgG.Cols.Fixed To fgG.Cols.Count - 1
                fgG.Cols(b).UserData = IIf(b Mod b_col = 0, "*", Nothing)
            Next

            'PDF Output
            c1pdf = New FlexPdfCreator(fgG, Kopfzeile, CStr(Fußzeile), False)
            c1pdf.Save(0)

            ' The cursor is reset both here and in the handler, so the wait cursor ends on either
            ' path.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Runs grunddaten before producing the PDF, the same sequence PDF_Export_Click uses.
    ''' </summary>
    Private Sub KurzergebnisToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        grunddaten()
        pdf_Kurzergebnis()
    End Sub

    Private Sub PDF_Export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        grunddaten()
        pdf_Kurzergebnis()
    End Sub

    Private Sub Datum1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Datum1.LostFocus
        Monatsende_Überprüfen()
    End Sub

    ''' <summary>
    ''' Passes the date from Datum1 to monatsletzter together with monatsende, which is read
    ''' afterwards. check8 is shown only when that flag is set, and it is unchecked whenever it is
    ''' hidden.
    ''' </summary>
    Private Sub Monatsende_Überprüfen()


        monatsletzter(CDate(Datum1.Value), monatsende)
        If monatsende Then
            check8.Visible = True
        Else
            check8.Visible = False
            check8.Checked = False
        End If


    End Sub

    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Try
            ' Without changes the form closes at once. With changes, Cancel keeps the form open
            ' and No closes it without saving. Yes calls speichern but leaves the form open.
            If datenänderung Then
                Dim re As Object
                re = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & _
                            Chr(13) & "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & Chr(13) & Chr(13) & "Möchten Sie nun speichern ?", MsgBoxStyle.YesNoCancel, "Speichern")
                If re = MsgBoxResult.Cancel Then Exit Sub

                If re = MsgBoxResult.No Then

                    Close()

                ElseIf re = MsgBoxResult.Yes Then

                    speichern()
                End If
            Else

                Close()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub


    ''' <summary>
    ''' An emptied box is set to "0" before comparing. The old and new values are compared as
    ''' numbers in the current culture, so under a German culture "5" against "5,00" counts as
    ''' unchanged. Text that is not a number makes CDbl throw, and the message goes to TTs. Only a
    ''' real change sets datenänderung and calls Ausblenden.
    ''' </summary>
    Private Sub TextBox_Leave_Zahl(ByVal sender As Object, ByVal e As System.EventArgs) Handles Minsparrate.Leave, Maxsparrate.Leave, DynAnz.Leave, Delta2.Leave, Delta.Leave, Anzahl.Leave, Zins.Leave, Betrag.Leave, Anpassung2.Leave, Anpassung.Leave, MinJahre.Leave, zinsb.Leave, ALb.Leave, Anpassung2b.Leave
        Try


            tb = DirectCast(sender, TextBox)
            If tb.Text = "" Then
                tb.Text = CStr(0)
            End If
            If CDbl(IIf(wertalt = "", 0, wertalt)) = CDbl(tb.Text) Then Exit Sub

            datenänderung = True
            Ausblenden()
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same check on LostFocus, which also covers Anpassungb, a box with no Leave handler
    ''' here. Because wertalt is not updated, a change already seen in Leave is seen again here,
    ''' which only sets the same flag once more.
    ''' </summary>
    Private Sub TextBox_lostfocus_Zahl(ByVal sender As Object, ByVal e As System.EventArgs) Handles Minsparrate.LostFocus, Maxsparrate.LostFocus, DynAnz.LostFocus, Delta2.LostFocus, Delta.LostFocus, Anzahl.LostFocus, Zins.LostFocus, Betrag.LostFocus, Anpassung2.LostFocus, Anpassung.LostFocus, MinJahre.LostFocus, zinsb.LostFocus, ALb.LostFocus, Anpassungb.LostFocus, Anpassung2b.LostFocus
        Try


            tb = DirectCast(sender, TextBox)
            If tb.Text = "" Then
                tb.Text = CStr(0)
            End If
            If CDbl(IIf(wertalt = "", 0, wertalt)) = CDbl(tb.Text) Then Exit Sub

            datenänderung = True
            Ausblenden()
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Stores the text on entry in wertalt, the shared reference value for the Leave and LostFocus
    ''' handlers of the text, number and date boxes.
    ''' </summary>
    Private Sub TextBox_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Zins.GotFocus, Betrag.GotFocus, Maxsparrate.GotFocus, Minsparrate.GotFocus, DynAnz.GotFocus, Delta2.GotFocus, Anzahl.GotFocus, Delta.GotFocus, Anpassung2.GotFocus, Anpassung.GotFocus, Namen2.GotFocus, Namen.GotFocus, MinJahre.GotFocus, Anpassungb.GotFocus, Anpassung2b.GotFocus, zinsb.GotFocus, ALb.GotFocus
        tb = DirectCast(sender, TextBox)
        wertalt = tb.Text
    End Sub

    ''' <summary>
    ''' Names are compared as plain text, so any edit counts as a change, even a changed space.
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

    ''' <summary>
    ''' Dates are also compared as text, so retyping the same date in another format counts as a
    ''' change.
    ''' </summary>
    Private Sub TextBox_Leave_Datum(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stichtag.Leave, Gebdatum2.Leave, Gebdatum1.Leave, Datum1.Leave, Höchstdatum.Leave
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

    Private Sub TextBox_lostfocus_Datum(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stichtag.LostFocus, Gebdatum2.LostFocus, Gebdatum1.LostFocus, Datum1.LostFocus, Höchstdatum.LostFocus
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
    ''' Remembers the selected index on entry for combo_leave to compare against.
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
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub


    Private Sub checkbox_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles check3.GotFocus, check4.GotFocus, check5.GotFocus, check1.GotFocus, check6.GotFocus, check2.GotFocus, check1b.GotFocus, check8.GotFocus, check7.GotFocus
        tc = DirectCast(sender, CheckBox)
        checkindexalt = tc.Checked
    End Sub

    ''' <summary>
    ''' Same pattern for check boxes, but unlike the other handlers it has no Try block.
    ''' </summary>
    Private Sub checkbox_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles check3.Leave, check4.Leave, check5.Leave, check1.Leave, check6.Leave, check2.Leave, check1b.Leave, check8.Leave, check7.Leave

        tc = DirectCast(sender, CheckBox)
        If tc.Checked <> checkindexalt Then
            datenänderung = True
            Ausblenden()
        End If

    End Sub


    ''' <summary>
    ''' merk keeps the combo5 index from before the dialog. st.laden receives fixcombo, that index
    ''' and the birth date from Gebdatum1. After the modal dialog closes and is disposed,
    ''' combo5_aufbauen rebuilds combo5.
    ''' </summary>
    Private Sub AnzeigenUndErstellenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnzeigenUndErstellenToolStripMenuItem.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim st As New Sterbetafel_Anlegen
            merk = combo5.SelectedIndex

            st.laden(fixcombo, CShort(combo5.SelectedIndex), CDate(Gebdatum1.Value))
            st.ShowDialog()
            st.Dispose()
            combo5_aufbauen()

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

End Class
