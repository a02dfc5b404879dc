' Builds header and footer text from column 1 of fgVW and sends grids to output. Matrix goes to a
' landscape print preview, shrunk by Table_Zoom while printing. fgG goes to a PDF through
' FlexPdfCreator after rows are marked every 40 visible lines. The remaining handlers track edits:
' each GotFocus stores the control's value in a shared field (wertalt, comboindexalt,
' checkindexalt), and Leave or LostFocus compares against it, setting datenänderung and calling
' Ausblenden on a difference. The exit menu reads datenänderung to offer saving before closing.
Imports System.Drawing.Printing
Imports C1.Win.C1FlexGrid

Partial Public Class Lebensversicherung
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' A non-empty cell in fgVW column 1 acts as a switch. Rows 14, 15, 13, 17 and 3 switch other
    ''' values on, while rows 16, 18 and 19 are both switch and printed text.
    ''' </summary>
    Private Sub drucken_Berechnungsherleitung()
        Try
            docname = toolname & Programmname & "     " & Dateiname

            Fußzeile = ""

            ' Each footer part begins with vbLf, so the footer starts with a line break whenever
            ' any part is switched on.
            If CStr(fgVW(14, 1)) <> "" Then
                Fußzeile = Fußzeile & vbLf & docname
            End If
            If CStr(fgVW(15, 1)) <> "" Then
                Fußzeile = Fußzeile & vbLf & fgVW(2, 1)
            End If
            ' Row 13 appends row 11 on the same line as the previous part, joined by " - ", not on
            ' a new line.
            If CStr(fgVW(13, 1)) <> "" Then
                Fußzeile = Fußzeile & " - " & fgVW(11, 1)
            End If
            If CStr(fgVW(16, 1)) <> "" Then
                Fußzeile = Fußzeile & vbLf & fgVW(16, 1)
            End If

            ' PrintGrid treats tab-separated parts as left, center and right sections and fills
            ' {0} with the page number and {1} with the page count. With two tabs the date sits on
            ' the left and "Seite 2 / 5" on the right.
            Fußzeile = Fußzeile & vbLf & Fußtext & vbLf & Format(Date.Now(), "d") & vbTab & vbTab & "Seite {0} / {1}"

            Extra_Headline = ""

            ' Only when row 22 holds "1" does the modal ÜbSchrift dialog ask for an extra
            ' headline; a blank entry leaves Extra_Headline empty.
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If

            Kopfzeile = ""
            ' Trim makes a headline of only spaces count as none, so the header then starts with a
            ' line break instead.
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = Extra_Headline
            End If
            If CStr(fgVW(17, 1)) <> "" Then
                Kopfzeile = Kopfzeile & vbLf & fgVW(2, 1)
            End If
            If CStr(fgVW(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile & vbLf & docname
            End If
            If CStr(fgVW(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile & vbLf & fgVW(18, 1)
            End If
            If CStr(fgVW(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile & vbLf & fgVW(19, 1)
            End If

            Kopfzeile = Kopfzeile & vbLf 'nach der Überschrift und vor der Tabelle eine Zeile aussparen

            ' These settings go on the PrintDocument and preview dialog that Matrix itself uses,
            ' so they take effect in the PrintGrid call below.
            Dim p_doc As PrintDocument = Matrix.PrintParameters.PrintDocument
            Dim dialog As Form = Matrix.PrintParameters.PrintPreviewDialog
            dialog.Text = toolname
            ' Manual start position together with the maximized state opens the preview
            ' full-screen instead of at a default window location.
            dialog.StartPosition = FormStartPosition.Manual
            dialog.WindowState = FormWindowState.Maximized

            Matrix.Select(0, 0, 0, 0) 'Selektion der Druckzeilen entfernen

            Matrix.PrintParameters.HeaderFont = New Font("Tahoma", 10)
            With p_doc.DefaultPageSettings
                ' Margins are in hundredths of an inch: 50 gives a half-inch left margin, and 180
                ' leaves 1.8 inches at the bottom for the multi-line footer.
                .Margins.Left = 50
                .Margins.Bottom = 180
                .Landscape = True
            End With

            Matrix.PrintGrid(docname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, CStr(Fußzeile))
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Widths saved by Table_Zoom before shrinking, indexed by column. Slot 0 is never filled
    ''' because column 0 is not scaled, and Nothing means no widths are saved.
    ''' </summary>
    Private Zoom_Originalbreiten As Integer()

    ''' <summary>
    ''' Fak_zoom records the current scale and is either 1 or 0.6. The 0.6 case shrinks the font and
    ''' column widths, and the else branch restores the widths saved before shrinking. A column of 100
    ''' becomes 60 and then 100 again.
    ''' </summary>
    Private Sub Table_Zoom()              ' der Header kann aufgrund der eingestellten PagingMode nicht angepasst werden
        Try
            ' When check1 is unchecked the factor stays 1 and only the font is reset to 8.25
            ' points; multiplying by 1.0 leaves every width as it was.
            If Fak_zoom = 1 Then
                If check1.Checked Then
                    Matrix.Font = New Font("Arial", 5.5!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                    ' Widths are Integer, so a scaled width is rounded: 0.6 * 101 = 60.6 is stored
                    ' as 61.
                    ReDim Zoom_Originalbreiten(Matrix.Cols.Count - 1)
                    For i = 1 To Matrix.Cols.Count - 1
                        Zoom_Originalbreiten(i) = Matrix.Cols(i).Width
                        Matrix.Cols(i).Width = 0.6 * Matrix.Cols(i).Width
                    Next i
                    Fak_zoom = 0.6
                Else
                    Matrix.Font = New Font("Arial", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                    For i = 1 To Matrix.Cols.Count - 1
                        Matrix.Cols(i).Width = 1.0 * Matrix.Cols(i).Width
                    Next i
                    Fak_zoom = 1
                End If
            Else
                'zunächst die Schriftgröße wieder auf Printmode = 8.25 zurücksetzen
                Matrix.Font = New Font("Arial", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                For i = 1 To Matrix.Cols.Count - 1
                    ' Saved widths are preferred because the inverse is inexact after rounding: 61
                    ' / 0.6 = 101.67 becomes 102, not 101. Division is used only when nothing is
                    ' saved or for a column beyond the saved array.
                    If Zoom_Originalbreiten IsNot Nothing AndAlso i < Zoom_Originalbreiten.Length Then
                        Matrix.Cols(i).Width = Zoom_Originalbreiten(i)
                    Else
                        Matrix.Cols(i).Width = 1 / Fak_zoom * Matrix.Cols(i).Width
                    End If
                Next i
                Zoom_Originalbreiten = Nothing
                Fak_zoom = 1
            End If

        Catch ex As Exception

            ' Errors here are shown in TTs instead of a message box, so printing continues without
            ' a modal prompt.
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    Private Sub p_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles p.ButtonClick
        drucken_Kurzergebnis()
    End Sub

    Private Sub KurzergebnisToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KurzergebnisToolStripMenuItem1.Click
        drucken_Kurzergebnis()
    End Sub

    ''' <summary>
    ''' With check1 checked and Fak_zoom 1, the first call shrinks to 0.6, the preview shows the
    ''' small table and the second call restores the widths. With check1 unchecked both calls keep
    ''' factor 1. If the grid was already at 0.6, only the restoring call runs, after printing.
    ''' </summary>
    Private Sub BerechnungstableauToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauToolStripMenuItem1.Click
        If Fak_zoom = 1 Then
            Table_Zoom()
        End If
        drucken_Berechnungsherleitung()
        Table_Zoom()

    End Sub

    ''' <summary>
    ''' Sets a simpler docname and footer without fgVW switches or page numbering; "d" prints
    ''' today's date in the current culture's short pattern.
    ''' </summary>
    Private Sub Druckformatierung()
        Try
            docname = toolname
            Fußzeile = Dateiname & vbLf & Fußtext & vbLf & Format(Date.Now(), "d")
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Builds header and footer like drucken_Berechnungsherleitung but joins them with vbCr and
    ''' adds no date or page text. It then marks fgG rows and columns in UserData and hands grid and
    ''' texts to FlexPdfCreator. The wait cursor is reset on both the success and error paths.
    ''' </summary>
    Private Sub pdf_Kurzergebnis()
        Try
            Dim cnt As Integer 'counter for rows
            cnt = 1
            docname = toolname & "     " & Dateiname

            TTs.BackColor = Color.Empty
            fgG.Select(0, 0, 0, 0) 'Markierungshäkchen entfernen
            Me.Cursor = Cursors.WaitCursor
            Fußzeile = ""
            ' Row 14 assigns rather than appends, so docname opens the footer; without it the
            ' footer begins with vbCr from the next part.
            If CStr(fgVW(14, 1)) <> "" Then
                Fußzeile = docname
            End If
            If CStr(fgVW(15, 1)) <> "" Then
                Fußzeile = Fußzeile & vbCr & fgVW(2, 1)
            End If
            ' Unlike the print version, row 11 goes on its own line here.
            If CStr(fgVW(13, 1)) <> "" Then
                Fußzeile = Fußzeile & vbCr & fgVW(11, 1)
            End If
            If CStr(fgVW(16, 1)) <> "" Then
                Fußzeile = Fußzeile & vbCr & fgVW(16, 1)
            End If
            Fußzeile = Fußzeile & vbCr & Fußtext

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
            If CStr(fgVW(17, 1)) <> "" Then
                Kopfzeile = Kopfzeile & vbCr & fgVW(2, 1)
            End If
            If CStr(fgVW(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile & vbCr & docname
            End If
            If CStr(fgVW(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile & vbCr & fgVW(18, 1)
            End If
            If CStr(fgVW(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile & vbCr & fgVW(19, 1)
            End If

            Dim seitenzeilen, countCols, j As Integer
            'Zeilenrubrik wird nur jede 40. Zeile aufgerufen
            seitenzeilen = 40
            countCols = fgG.Cols.Count
            ' cnt starts at 1 and grows only on rows with height above 0. A row gets "*" when cnt
            ' is a multiple of 40, e.g. the 39th visible row (cnt 40), then the 79th (cnt 80).
            ' Every other row gets Nothing, which clears markers left from earlier runs.
            For j = fgG.Rows.Fixed To fgG.Rows.Count - 1
                If fgG.Rows(j).Height > 0 Then cnt = cnt + 1
                fgG.Rows(j).UserData = IIf(cnt Mod seitenzeilen = 0, "*", Nothing)

            Next
            ' countCols equals Cols.Count and j stays below it, so j Mod countCols is 0 only for j
            ' = 0. With 5 columns and 1 fixed, j = 1..4 all get Nothing; only with no fixed
            ' columns does column 0 get "*".
            For j = fgG.Cols.Fixed To fgG.Cols.Count - 1
                fgG.Cols(j).UserData = IIf(j Mod countCols = 0, "*", Nothing)
            Next

            ' The marking loops must run before this call, since FlexPdfCreator receives fgG with
            ' its UserData as set above.
            Dim vPdf As New FlexPdfCreator(fgG, Kopfzeile, CStr(Fußzeile), False)
            vPdf.Save(0)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' grunddaten runs first, so anything it sets is in place when pdf_Kurzergebnis reads fgVW and
    ''' fgG.
    ''' </summary>
    Private Sub KurzergebnisToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        grunddaten()
        pdf_Kurzergebnis()
    End Sub

    ''' <summary>
    ''' Despite the name, the handler is bound to LostFocus, so the month-end check runs when Datum1
    ''' is left, not on each keystroke.
    ''' </summary>
    Private Sub Datum1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Datum1.LostFocus

        Monatsende_Überprüfen()

    End Sub

    ''' <summary>
    ''' monatsende is passed to monatsletzter and read right after. check8 shows only for a
    ''' month-end date, and when hidden it is also unchecked so no invisible option stays on.
    ''' </summary>
    Private Sub Monatsende_Überprüfen()
        'check ob Monatsende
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
            ' datenänderung is the flag the Leave and LostFocus handlers below set when a value
            ' differs from the one stored on focus.
            If datenänderung Then

                Dim x As Object = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & vbCr & "Wir " _
                               & "empfehlen Ihnen Ihre Eingaben zu speichern." & vbCr & vbCr & "Möchten Sie nun speichern ?", MsgBoxStyle.YesNoCancel, "Speichern")
                If x = MsgBoxResult.Cancel Then
                    Exit Sub
                ElseIf x = MsgBoxResult.No Then
                    Me.Close()
                ElseIf x = MsgBoxResult.Yes Then
                    ' Yes runs speichern without the Me.Close call that the No path and the
                    ' unchanged path make.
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
    ''' Leave and LostFocus both run this comparison against wertalt, stored by TextBox_gotfocus,
    ''' and empty input becomes "0" first. Values are compared as Double, so "05" after "5" is no
    ''' change. Text that is not a number makes CDbl throw, and the error lands in TTs.
    ''' </summary>
    Private Sub TextBox_Leave_Zahl(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zins.Leave, Betrag.Leave, Betrag3.Leave, Anpassung.Leave, Anpassung2.Leave, Anzahl.Leave, Delta.Leave, Delta2.Leave, DynAnz.Leave, Maxsparrate.Leave, Minsparrate.Leave, zinsb.Leave, Betragb.Leave, Betrag3b.Leave, ALa.Leave, ALb.Leave, Anpassungb.Leave, Anpassung2b.Leave, MinJahre.Leave, MaxJahre.Leave, Aufschubjahre.Leave, GebJahr.Leave
        Try
            tb = CType(sender, TextBox)
            If tb.Text = "" Then tb.Text = 0

            ' An empty old value counts as 0, so entering an empty field and leaving it gives 0 =
            ' 0 and no change.
            If CDbl(IIf(wertalt = "", 0, wertalt)) <> CDbl(tb.Text) Then
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Same check as TextBox_Leave_Zahl; with both events wired, a change sets the flag and calls
    ''' Ausblenden a second time.
    ''' </summary>
    Private Sub TextBox_lostfocus_Zahl(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zins.LostFocus, Betrag.LostFocus, Betrag3.LostFocus, Anpassung.LostFocus, Anpassung2.LostFocus, Anzahl.LostFocus, Delta.LostFocus, Delta2.LostFocus, DynAnz.LostFocus, Maxsparrate.LostFocus, Minsparrate.LostFocus, zinsb.LostFocus, Betragb.LostFocus, Betrag3b.LostFocus, ALa.LostFocus, ALb.LostFocus, Anpassungb.LostFocus, Anpassung2b.LostFocus, MinJahre.LostFocus, MaxJahre.LostFocus, Aufschubjahre.LostFocus, GebJahr.LostFocus
        Try
            tb = CType(sender, TextBox)
            If tb.Text = "" Then tb.Text = 0

            If CDbl(IIf(wertalt = "", 0, wertalt)) <> CDbl(tb.Text) Then
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' One shared wertalt serves all text fields; it holds only the value of the field that last
    ''' got focus.
    ''' </summary>
    Private Sub TextBox_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zins.GotFocus, Betrag.GotFocus, Betrag3.GotFocus, Anpassung.GotFocus, Anpassung2.GotFocus, Anzahl.GotFocus, Delta.GotFocus, Delta2.GotFocus, DynAnz.GotFocus, Maxsparrate.GotFocus, Minsparrate.GotFocus, zinsb.GotFocus, Betragb.GotFocus, Betrag3b.GotFocus, ALa.GotFocus, ALb.GotFocus, Anpassungb.GotFocus, Anpassung2b.GotFocus, MinJahre.GotFocus, MaxJahre.GotFocus, Aufschubjahre.GotFocus, GebJahr.GotFocus, Namen.GotFocus, Namen2.GotFocus, Stichtag.GotFocus, Gebdatum1.GotFocus, Gebdatum2.GotFocus, Datum1.GotFocus, Mindestdatum.GotFocus, Höchstdatum.GotFocus, Auszdatum.GotFocus
        tb = CType(sender, TextBox)
        wertalt = tb.Text
    End Sub

    ''' <summary>
    ''' Name fields compare as exact strings, so a change in case or spacing counts as an edit.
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
        End Try
    End Sub
    ''' <summary>
    ''' Date fields are compared as text too, so a reformatted but equal date counts as a change.
    ''' </summary>
    Private Sub TextBox_Leave_Datum(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stichtag.Leave, Gebdatum1.Leave, Gebdatum2.Leave, Datum1.Leave, Mindestdatum.Leave, Höchstdatum.Leave, Auszdatum.Leave

        Try
            tb = CType(sender, TextBox)

            If wertalt <> tb.Text Then
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub TextBox_lostfocus_Datum(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stichtag.LostFocus, Gebdatum1.LostFocus, Gebdatum2.LostFocus, Datum1.LostFocus, Mindestdatum.LostFocus, Höchstdatum.LostFocus, Auszdatum.LostFocus
        Try
            tb = CType(sender, TextBox)
            If wertalt <> tb.Text Then
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Stores the index, not the text, so combo_leave reacts to a different position even if two
    ''' items read alike.
    ''' </summary>
    Private Sub combo_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo1.GotFocus, combo3.GotFocus, combo5.GotFocus, combo6.GotFocus, combo6b.GotFocus, combo2.GotFocus, Combo10.GotFocus, combo1b.GotFocus, combo3b.GotFocus, combo5b.GotFocus, combo6neu.GotFocus, combo6bneu.GotFocus, combo2b.GotFocus, comboV.GotFocus
        tk = CType(sender, ComboBox)
        comboindexalt = tk.SelectedIndex
    End Sub

    Private Sub combo_leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo1.Leave, combo3.Leave, combo5.Leave, combo6.Leave, combo6b.Leave, combo2.Leave, Combo10.Leave, combo1b.Leave, combo3b.Leave, combo5b.Leave, combo6neu.Leave, combo6bneu.Leave, combo2b.Leave, comboV.Leave

        Try
            tk = CType(sender, ComboBox)

            ' SelectedIndex is -1 with no selection, so clearing the selection also counts as a
            ' change.
            If tk.SelectedIndex <> comboindexalt Then
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub checkbox_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check1.GotFocus, check2.GotFocus, check3.GotFocus, check4.GotFocus, check5.GotFocus, check6.GotFocus, check7.GotFocus, check8.GotFocus, check1b.GotFocus, check2b.GotFocus, check3b.GotFocus
        tc = CType(sender, CheckBox)
        checkindexalt = tc.Checked
    End Sub
    ''' <summary>
    ''' Compares against checkindexalt from checkbox_gotfocus; toggling twice before leaving counts
    ''' as no change.
    ''' </summary>
    Private Sub checkbox_leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check1.Leave, check2.Leave, check3.Leave, check4.Leave, check5.Leave, check6.Leave, check7.Leave, check8.Leave, check1b.Leave, check2b.Leave, check3b.Leave
        tc = CType(sender, CheckBox)
        If tc.Checked <> checkindexalt Then
            datenänderung = True
            Ausblenden()
        End If
    End Sub

    Private Sub AnzeigenUndErstellenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnzeigenUndErstellenToolStripMenuItem.Click

        Try
            Me.Cursor = Cursors.WaitCursor

            ' A new dialog is created each time; Dispose is needed because a form shown with
            ' ShowDialog is hidden, not disposed, when closed.
            Dim neu As New Sterbetafel_Anlegen

            ' merk records combo5's index before the dialog opens and before combo5_aufbauen runs
            ' at the end.
            merk = combo5.SelectedIndex

            ' CShort keeps -1 for no selection. CDate throws on an unreadable birth date, and the
            ' catch then resets the cursor.
            neu.laden(fixcombo, CShort(combo5.SelectedIndex), CDate(Gebdatum1.Value))
            neu.ShowDialog()
            neu.Dispose()

            combo5_aufbauen()

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
End Class
