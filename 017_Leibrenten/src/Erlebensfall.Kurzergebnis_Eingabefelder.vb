' Outputs the short result from grid fgG to Excel, to the printer or to a PDF, and tracks edits in
' the input fields of the Erlebensfall form. Each of the three outputs builds the shared fields
' Kopfzeile and Fußzeile from row 1 of fgVW: one cell decides whether a part is included, and
' often another cell supplies the text. If fgVW column 22 holds "1", the ÜbSchrift dialog also
' asks for an extra headline. The focus and leave handlers share wertalt and tb: GotFocus saves
' the old text, and Leave or LostFocus compares it with the new text, setting datenänderung and
' calling Ausblenden on a change. BeendenToolStripMenuItem_Click reads datenänderung to decide
' whether to ask about saving before the form closes.
Imports C1.C1Excel
Imports C1.Win.C1Input
Imports C1.Win.C1FlexGrid

Partial Public Class Erlebensfall
    Inherits System.Windows.Forms.Form

#Region "Kurzergebnis"

    ''' <summary>
    ''' Alle Ergebnisse ohne Monatsrenten
    ''' in Excel anzeigen.
    ''' </summary>
    Private Sub Excel_Kurzergebnis()
        Try
            Dim I As Integer
            ' grunddaten runs before docname is built from toolname, Programmname and Dateiname.
            Call grunddaten()
            docname = toolname & Programmname & "     " & Dateiname
            ' The footer uses Excel page-setup codes: &L opens the left section, &R the right one,
            ' &D inserts the date, and &P and &N insert the page number and page count.
            Fußzeile = "" 'Fußzeile vorbereiten
            ' In fgVW row 1, columns 14, 15, 13 and 16 work as switches: any non-empty value adds
            ' a part. Column 15 adds the text in column 2, column 13 adds the text in column 11,
            ' and column 16 adds its own text.
            If Not Convert.ToString(fgVW.Item(14, 1)) = "" Then
                Fußzeile = "&L" & docname
            End If
            If Not Convert.ToString(fgVW.Item(15, 1)) = "" Then
                Fußzeile = Fußzeile + vbCr + fgVW.Item(2, 1)
            End If
            If Not Convert.ToString(fgVW.Item(13, 1)) = "" Then
                Fußzeile = Fußzeile + vbCr + fgVW.Item(11, 1)
            End If
            If Not Convert.ToString(fgVW.Item(16, 1)) = "" Then
                Fußzeile = Fußzeile + vbCr + fgVW.Item(16, 1)
            End If
            ' Fußtext is always added, whatever the switches say, so the footer is never empty
            ' before the date and page part is appended.
            Fußzeile = Fußzeile + vbCr + Fußtext
            Fußzeile = Fußzeile _
            + vbCr + "&D" _
            + "&R" + "Seite: " + "&P" + "/" + "&N"

            Extra_Headline = ""
            ' The prompt for an extra headline appears only when the cell is exactly "1".
            ' Extra_Headline is cleared first so a headline from an earlier output is not reused.
            If fgVW.Item(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If Not ÜbSchrift.Plus_Headline.Text = "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If
            Kopfzeile = ""
            If Not Trim(Extra_Headline) = "" Then
                Kopfzeile = "&L" & Extra_Headline
            End If
            ' For the header, column 17 switches in the text of column 2, column 3 switches in
            ' docname, and columns 18 and 19 add their own text.
            If Not Convert.ToString(fgVW.Item(17, 1)) = "" Then
                Kopfzeile = "&L" + Kopfzeile + vbCr + fgVW.Item(2, 1)
            End If
            If Not Convert.ToString(fgVW.Item(3, 1)) = "" Then
                Kopfzeile = Kopfzeile + vbCr + docname
            End If
            If Not Convert.ToString(fgVW.Item(18, 1)) = "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW.Item(18, 1)
            End If
            If Not Convert.ToString(fgVW.Item(19, 1)) = "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW.Item(19, 1)
            End If

            ' Excel export
            ExcelExport1.Excel_Export(fgG, Excel_Speicherort, False)

            ' Resets the grid selection to cell 0,0 after the export.
            fgG.Select(0, 0, 0, 0)

        Catch ex As Exception
            ' Any error in building or exporting is shown in a message box instead of being passed
            ' to the menu handler.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' in Excel_Kurzergebnis umleiten
    ''' </summary>
    Private Sub KurzergebnisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KurzergebnisToolStripMenuItem.Click
        Call Excel_Kurzergebnis()
    End Sub

    ''' <summary>
    ''' Builds the same header and footer as the Excel variant, but with line feeds and plain text
    ''' instead of Excel codes. It then opens the grid's print dialog with a maximised preview.
    ''' </summary>
    Private Sub drucken_Kurzergebnis()
        Try
            Call grunddaten()
            docname = toolname & Programmname & "     " & Dateiname
            Fußzeile = ""
            If Not Convert.ToString(fgVW.Item(14, 1)) = "" Then
                Fußzeile = Fußzeile + vbLf + docname
            End If
            If Not Convert.ToString(fgVW.Item(15, 1)) = "" Then
                Fußzeile = Fußzeile + vbLf + fgVW.Item(2, 1)
            End If
            If Not Convert.ToString(fgVW.Item(13, 1)) = "" Then
                ' Unlike the other outputs, the text from column 11 goes on the same footer line,
                ' after " - ".
                Fußzeile = Fußzeile + " - " + fgVW.Item(11, 1)
            End If
            If Not Convert.ToString(fgVW.Item(16, 1)) = "" Then
                Fußzeile = Fußzeile + vbLf + fgVW.Item(16, 1)
            End If
            ' The footer ends with the short date in the current culture and "Seite {0} / {1}".
            ' PrintGrid fills those placeholders with the page number and page count, and the tabs
            ' move that text across the page.
            Fußzeile = Fußzeile + vbLf + Fußtext _
            + vbLf + Format(Date.Now, "d") + vbTab + vbTab + "Seite {0} / {1}"

            Extra_Headline = ""
            If fgVW.Item(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If Not ÜbSchrift.Plus_Headline.Text = "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If
            Kopfzeile = ""
            If Not Trim(Extra_Headline) = "" Then
                Kopfzeile = Extra_Headline
            End If
            If Not Convert.ToString(fgVW.Item(17, 1)) = "" Then
                Kopfzeile = Kopfzeile + vbLf + fgVW.Item(2, 1)
            End If
            If Not Convert.ToString(fgVW.Item(3, 1)) = "" Then
                Kopfzeile = Kopfzeile + vbLf + docname
            End If
            If Not Convert.ToString(fgVW.Item(18, 1)) = "" Then
                Kopfzeile = Kopfzeile + vbLf + fgVW.Item(18, 1)
            End If
            If Not Convert.ToString(fgVW.Item(19, 1)) = "" Then
                Kopfzeile = Kopfzeile + vbLf + fgVW.Item(19, 1)
            End If
            ' The trailing line feed leaves a blank line between the header and the grid.
            Kopfzeile = Kopfzeile + vbLf

            ' PrintDocument1 and printprev are the grid's own print objects, so changes made to
            ' them here apply to the PrintGrid call below.
            Dim PrintDocument1 As Printing.PrintDocument = fgG.PrintParameters.PrintDocument
            Dim printprev As Form = fgG.PrintParameters.PrintPreviewDialog
            printprev.Text = docname
            printprev.StartPosition = FormStartPosition.Manual
            printprev.WindowState = FormWindowState.Maximized


            fgG.Select(0, 0, 0, 0) 'wichtig für richtige Darstellung
            fgG.PrintParameters.HeaderFont = New System.Drawing.Font("Tahoma", 10)
            With PrintDocument1.DefaultPageSettings
                ' PrintDocument margins are in hundredths of an inch: 50 is half an inch on the
                ' left and 180 is 1.8 inches at the bottom.
                .Margins.Left = 50
                .Margins.Bottom = 180 ' zusätzlichen Platz für Infos im Footer schaffen
                .Landscape = False
            End With
            fgG.PrintGrid(docname, PrintGridFlags.ShowPrintDialog, Kopfzeile, Fußzeile)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The button p and both short-result print menu items lead to the same drucken_Kurzergebnis.
    ''' </summary>
    Private Sub p_ButtonClick(sender As Object, e As EventArgs) Handles p.ButtonClick
        drucken_Kurzergebnis()
    End Sub
    ''' <summary>
    ''' Kurdruck
    ''' </summary>
    Private Sub KurzergebnisToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KurzergebnisToolStripMenuItem1.Click
        Call drucken_Kurzergebnis()
    End Sub

    ''' <summary>
    ''' Sets docname to toolname alone and gives a three-line footer: file name, Fußtext and today's
    ''' short date.
    ''' </summary>
    Private Sub Druckformatierung()
        Try
            docname = toolname
            'Fußzeile vorbereiten
            Fußzeile = Dateiname + vbLf + Fußtext + vbLf + Format(Date.Now, "d")
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the header and footer like the other outputs but joins parts with vbCr and leaves out
    ''' the date and page codes. It then tags grid rows and columns in UserData and saves through
    ''' FlexPdfCreator. This method does not call grunddaten itself, so docname depends on values
    ''' already set; the menu handler calls grunddaten first.
    ''' </summary>
    Private Sub pdf_Kurzergebnis()
        Try
            Dim n As Integer
            Dim cols As Integer
            Dim i As Integer
            Dim row As Integer = 1
            Dim fa As Integer         'Faktor für den Ausdruck der Row

            docname = toolname & "     " & Dateiname
            ' The status field's colour is reset and a wait cursor shown. The cursor is restored
            ' both after saving and in the error path.
            TTs.BackColor = Color.Empty
            fgG.Select(0, 0, 0, 0)
            Me.Cursor = Cursors.WaitCursor
            Fußzeile = ""
            If Not Convert.ToString(fgVW.Item(14, 1)) = "" Then
                Fußzeile = docname
            End If
            If Not Convert.ToString(fgVW.Item(15, 1)) = "" Then
                Fußzeile = Fußzeile + vbCr + fgVW.Item(2, 1)
            End If
            If Not Convert.ToString(fgVW.Item(13, 1)) = "" Then
                Fußzeile = Fußzeile + vbCr + fgVW.Item(11, 1)
            End If
            If Not Convert.ToString(fgVW.Item(16, 1)) = "" Then
                Fußzeile = Fußzeile + vbCr + fgVW.Item(16, 1)
            End If
            Fußzeile = Fußzeile + vbCr + Fußtext

            Extra_Headline = ""
            If fgVW.Item(22, 1) = "1" Then '1 für ja, 2 dort bin
                ÜbSchrift.ShowDialog()
                If Not ÜbSchrift.Plus_Headline.Text = "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If
            Kopfzeile = ""
            If Not Trim(Extra_Headline) = "" Then
                Kopfzeile = Extra_Headline
            End If
            If Not Convert.ToString(fgVW.Item(17, 1)) = "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW.Item(2, 1)
            End If
            If Not Convert.ToString(fgVW.Item(3, 1)) = "" Then
                Kopfzeile = Kopfzeile + vbCr + docname
            End If
            If Not Convert.ToString(fgVW.Item(18, 1)) = "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW.Item(18, 1)
            End If
            If Not Convert.ToString(fgVW.Item(19, 1)) = "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW.Item(19, 1)
            End If

            fa = 40
            cols = fgG.Cols.Count
            ' row starts at 1 and counts only rows with a height above 0. Each row whose running
            ' count is a multiple of 40 gets "*" in UserData; all others get Nothing. Example: the
            ' 39th visible row raises row to 40 and is tagged. A hidden row right after it keeps
            ' row at 40 and is tagged too.
            For n = fgG.Rows.Fixed To fgG.Rows.Count - 1
                If fgG.Rows(n).Height > 0 Then row = row + 1
                fgG.Rows(n).UserData = IIf(row Mod fa = 0, "*", Nothing)
            Next

            ' Alle 40 Zeilen, die Überschrift zeigen (oder eine leere Seite)
            For i = fgG.Cols.Fixed To fgG.Cols.Count - 1
                ' i always stays below cols, so i Mod cols is 0 only when i is 0. A column can
                ' therefore be tagged only when the grid has no fixed columns.
                fgG.Cols(i).UserData = IIf(i Mod cols = 0, "*", Nothing)
            Next

            ' Save a pdf.
            Dim pdf As New FlexPdfCreator(fgG, Kopfzeile, Fußzeile, False)
            ' Me.Cursor is reset right after Save, so the wait cursor stays up during the whole
            ' save.
            pdf.Save(0)
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub KurzergebnisToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call grunddaten()

        Call pdf_Kurzergebnis()
    End Sub

#End Region
    ''' <summary>
    ''' Runs when Datum1 loses focus, despite the handler's name.
    ''' </summary>
    Private Sub Datum1_TextChanged(sender As Object, e As EventArgs) Handles Datum1.LostFocus
        'Monatsende Überprüfen
        Call Monatsende_Überprüfen()
    End Sub
    Private Sub Monatsende_Überprüfen()
        'Monatsende Überprüfen
        Call monatsletzter(CDate(Datum1.Value), monatsende)
        ' When Datum1 is not the last day of a month, check8 is hidden and also unchecked, so a
        ' hidden option cannot stay selected.
        If monatsende = True Then
            check8.Visible = True
        Else
            check8.Visible = False
            check8.Checked = False
        End If
    End Sub





#Region "Programm beenden"

    ''' <summary>
    ''' Speicherabfrage bei Änderung und dann beenden
    ''' </summary>
    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Try
            ' The save prompt appears only when some handler below has set datenänderung. Without
            ' changes the form closes at once.
            If datenänderung = True Then
                Dim erg
                erg = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & vbCr _
                & "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & vbCr & vbCr & _
                                   "Möchten Sie nun speichern ?", MsgBoxStyle.YesNoCancel, "Speichern")
                ' Cancel leaves the form open with nothing changed. No closes the form without
                ' saving, and Yes only calls speichern, leaving the form open.
                If erg = vbCancel Then Exit Sub
                If erg = vbNo Then
                    Me.Close()
                End If
                If erg = vbYes Then
                    Call speichern()
                End If
            Else
                Me.Close() 'beenden
            End If
        Catch ex As Exception
            ' Errors here go to the status field TTs rather than to a message box.
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub


#End Region

#Region "Allgemeine Textboxbehandlung"

    ''' <summary>
    ''' Allgemeine Eingabeüberprüfung Parameterdialog zahlen
    ''' </summary>
    Private Sub TextBox_Leave_Zahl(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zins.Leave, Anpassung2.Leave, Anpassung.Leave, Anpassung2b.Leave, Anpassungb.Leave, zinsb.Leave, ALb.Leave, Betrag.Leave, Minsparrate.Leave, Maxsparrate.Leave, DynAnz.Leave, Delta2.Leave, Delta.Leave, Anzahl.Leave, GebJahr.Leave, ALa.Leave, Aufschubjahre.Leave, MaxJahre.Leave, Betragb.Leave, MinJahre.Leave, Betrag3.Leave, Betrag3b.Leave
        ' tb and wertalt are form fields shared by every handler here. The result is only right if
        ' GotFocus for the same field ran first and stored wertalt.
        Try
            tb = sender
            ' An empty field is filled with 0 so that CDbl does not fail on it. Non-numeric text
            ' still makes CDbl throw, and the message goes to TTs.
            If tb.Text = "" Then
                tb.Text = 0
            End If
            ' The values are compared as numbers, not text. With a comma decimal separator, "2"
            ' and "2,00" compare equal and no change is flagged. If the field was empty on entry,
            ' the old value counts as 0.
            If CDbl(IIf(wertalt = "", 0, wertalt)) <> CDbl(tb.Text) Then
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message

        End Try
    End Sub

    ''' <summary>
    ''' Allgemeine Eingabeüberprüfung Parameterdialog zahlen (wobei "lostfocus"
    ''' im Gegensatz zu leave sich auch auf Drucksteuerknöpfe bezieht
    ''' </summary>
    Private Sub TextBox_lostfocus_Zahl(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zins.LostFocus, Anpassung2.LostFocus, Anpassung.LostFocus, Anpassung2b.LostFocus, Anpassungb.LostFocus, zinsb.LostFocus, ALb.LostFocus, Betrag.LostFocus, Minsparrate.LostFocus, Maxsparrate.LostFocus, DynAnz.LostFocus, Delta2.LostFocus, Delta.LostFocus, Anzahl.LostFocus, GebJahr.LostFocus, ALa.LostFocus, Aufschubjahre.LostFocus, MaxJahre.LostFocus, Betragb.LostFocus, MinJahre.LostFocus, Betrag3.LostFocus, Betrag3b.LostFocus
        ' The same check as the Leave handler. Because both events fire, the comparison can run
        ' twice per exit; setting datenänderung again changes nothing, but Ausblenden may be
        ' called twice.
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
    ''' Text-Feld empfängt Focus und wird dadurch kenntlich gemacht
    ''' Ursprungswert wird für Rückabgleich sichergestellt
    ''' </summary>
    Private Sub TextBox_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zins.GotFocus, Anpassung2.GotFocus, Anpassung.GotFocus, Anpassung2b.GotFocus, Anpassungb.GotFocus, zinsb.GotFocus, ALb.GotFocus, Betrag.GotFocus, Minsparrate.GotFocus, Maxsparrate.GotFocus, DynAnz.GotFocus, Delta2.GotFocus, Delta.GotFocus, Anzahl.GotFocus, GebJahr.GotFocus, ALa.GotFocus, Aufschubjahre.GotFocus, MaxJahre.GotFocus, Betragb.GotFocus, MinJahre.GotFocus, Betrag3.GotFocus, Betrag3b.GotFocus, Namen.GotFocus, Namen2.GotFocus, Stichtag.GotFocus, Gebdatum1.GotFocus, Gebdatum2.GotFocus, Datum1.GotFocus, Mindestdatum.GotFocus, Höchstdatum.GotFocus, Auszdatum.GotFocus
        ' Also covers the name and date fields, so wertalt always holds the text of the field that
        ' most recently gained focus.
        tb = sender
        wertalt = tb.Text
    End Sub

    ''' <summary>
    ''' bei Textfeldern ohne "lostfocus"
    ''' </summary>
    Private Sub TextBox_Leave_Text(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Namen.Leave, Namen2.Leave
        ' Name fields are compared as plain text, with no numeric conversion, so any change in
        ' case or spacing counts as a change.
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
    ''' bei Textfeldern mit "lostfocus"
    ''' </summary>
    Private Sub TextBox_lostfocus_Text(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Namen.LostFocus, Namen2.LostFocus
        ' A text comparison like the Leave handler above. It is bound to the LostFocus events of
        ' the same two name fields.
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


#End Region

End Class
