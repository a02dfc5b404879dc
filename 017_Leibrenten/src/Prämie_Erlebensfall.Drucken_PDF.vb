' Prints and exports the form's results, and tracks whether the user has changed any input. The
' calculation table in Matrix goes to the FlexGrid print preview. Table_Zoom shrinks it before
' printing and restores it afterwards. The short result in fgG is written to PDF through
' FlexPdfCreator. Both outputs build their header and footer from switches and values in row 1 of
' fgVW. Focus handlers copy a control's value into the shared fields wertalt, comboindexalt or
' checkindexalt when it gains focus and compare on exit; a difference sets datenänderung, which
' the exit menu item later reads.
Imports C1.C1Pdf
Imports C1.Win.C1FlexGrid
Imports System.Drawing.Printing
Partial Public Class Prämie_Erlebensfall
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the header and footer text and sends the calculation table to the print preview. Any
    ''' exception, including one from the headline dialog, ends in a single message box.
    ''' </summary>
    Private Sub drucken_Berechnungsherleitung()

        Try
            Dim ppd As System.Drawing.Printing.PrintDocument
            Dim pp As System.Windows.Forms.Form

            ' Unlike the PDF export, the printed document name also contains Programmname.
            docname = toolname + Programmname + "     " + Dateiname

            '- Fußzeile belegen
            Fußzeile = ""
            ' Columns 13 to 16 of fgVW row 1 act as switches: a non-empty cell adds one piece.
            ' Columns 15 and 13 add the values from columns 2 and 11 instead of their own text.
            ' Each piece starts with Chr(10), except column 13, which continues the same line
            ' after " - ".
            If Not Convert.ToString(fgVW.Item(14, 1)) = "" Then
                Fußzeile = Fußzeile + Chr(10) + docname
            End If
            If Not Convert.ToString(fgVW.Item(15, 1)) = "" Then
                Fußzeile = Fußzeile + Chr(10) + fgVW.Item(2, 1)
            End If
            If Not Convert.ToString(fgVW.Item(13, 1)) = "" Then
                Fußzeile = Fußzeile + " - " + fgVW.Item(11, 1)
            End If

            If Not Convert.ToString(fgVW.Item(16, 1)) = "" Then
                Fußzeile = Fußzeile + Chr(10) + fgVW.Item(16, 1)
            End If

            ' {0} and {1} stay literal here; the grid's printer fills them with the page number
            ' and page count. The date uses the current culture's short date pattern.
            Fußzeile = Fußzeile + Chr(10) + Fußtext + Chr(10) + Format(Now, "d") + Chr(9) + Chr(9) + "Seite {0} / {1}"

            'Überschrift festlegen
            Extra_Headline = ""
            ' A value of "1" in column 22 opens the headline dialog. A blank answer, or one of
            ' only spaces, adds nothing, and the header then starts with the line break of the
            ' next piece.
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
                Kopfzeile = Kopfzeile + Chr(10) + fgVW.Item(2, 1)
            End If
            If Not Convert.ToString(fgVW.Item(3, 1)) = "" Then
                Kopfzeile = Kopfzeile + Chr(10) + docname
            End If
            If Not Convert.ToString(fgVW.Item(18, 1)) = "" Then
                Kopfzeile = Kopfzeile + Chr(10) + fgVW.Item(18, 1)
            End If
            If Not Convert.ToString(fgVW.Item(19, 1)) = "" Then
                Kopfzeile = Kopfzeile + Chr(10) + fgVW.Item(19, 1)
            End If

            Kopfzeile = Kopfzeile + Chr(10)

            ' PrintGrid prints through this PrintDocument, so the page settings changed below
            ' apply to the preview.
            ppd = Matrix.PrintParameters.PrintDocument
            pp = Matrix.PrintParameters.PrintPreviewDialog
            pp.Text = toolname 'Titelleiste des Printpreview
            pp.StartPosition = FormStartPosition.Manual
            pp.WindowState = FormWindowState.Maximized

            ' Reduces the selection to the single cell 0,0 so that no multi-cell selection is
            ' carried into the printout.
            Matrix.Select(0, 0, 0, 0)

            Matrix.PrintParameters.HeaderFont = New Font("Tahoma", 10) 'Schrift verändern für Berechnungstableau
            ' Margins are in hundredths of an inch: 50 is half an inch on the left and 180 is 1.8
            ' inches at the bottom, below which the multi-line footer sits.
            With ppd.DefaultPageSettings
                .Margins.Left = 50
                .Margins.Bottom = 180
                .Landscape = True
            End With

            Matrix.PrintGrid(docname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile) 'Druck Berechnungstableau


        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Toggles the table between normal and reduced size, with Fak_zoom recording the current
    ''' factor. From 1, with check1 set, the font shrinks to 5.5 pt and widths to 60 percent. From
    ''' any other factor, everything goes back to 8.25 pt and the widths are divided by that factor.
    ''' </summary>
    Private Sub Table_Zoom()
        Try
            If Fak_zoom = 1 Then
                If check1.Checked = True Then 'für Alterfeld
                    Matrix.Font = New Font("Arial", 5.5, FontStyle.Regular, GraphicsUnit.Point, 0)

                    ' Column 0 keeps its width. Widths are integers, so a column of 100 becomes
                    ' 60.
                    For i = 1 To Matrix.Cols.Count - 1 Step 1
                        Matrix.Cols(i).Width = 0.6 * Matrix.Cols(i).Width
                    Next
                    Fak_zoom = 0.6
                Else
                    Matrix.Font = New Font("Arial", 8.25, FontStyle.Regular, GraphicsUnit.Point, 0)

                    For i = 1 To Matrix.Cols.Count - 1 Step 1
                        ' A factor of 1 leaves the widths as they are; only the font is reset, and
                        ' Fak_zoom stays 1.
                        Matrix.Cols(i).Width = 1 * Matrix.Cols(i).Width
                    Next
                    Fak_zoom = 1
                End If
            Else
                Matrix.Font = New Font("Arial", 8.25, FontStyle.Regular, GraphicsUnit.Point, 0)
                For i = 1 To Matrix.Cols.Count - 1 Step 1
                    ' Undoes the shrink: 60 * (1 / 0.6) gives back 100.
                    Matrix.Cols(i).Width = (1 / Fak_zoom) * Matrix.Cols(i).Width
                Next
                Fak_zoom = 1
            End If
        Catch ex As Exception
            ' Errors here go to the status text instead of a message box, so the print flow
            ' continues.
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Both the toolbar button and this menu item lead to the same short-result print.
    ''' </summary>
    Private Sub p_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles p.ButtonClick

        drucken_Kurzergebnis()

    End Sub

    Private Sub KurzergebnisToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KurzergebnisToolStripMenuItem1.Click
        drucken_Kurzergebnis()

    End Sub

    ''' <summary>
    ''' Shrinks the table only if it is at normal size, prints, then calls Table_Zoom again. With
    ''' check1 set this restores factor 1 after printing. If the table was already reduced on entry,
    ''' it prints reduced and ends at normal size.
    ''' </summary>
    Private Sub BerechnungstableauToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Fak_zoom = 1 Then
            Table_Zoom()
        End If

        drucken_Berechnungsherleitung()
        Table_Zoom()

    End Sub

    ''' <summary>
    ''' Sets a simpler document name and a footer without the page counter.
    ''' </summary>
    Private Sub Druckformatierung()
        Try

            docname = toolname

            Fußzeile = Dateiname + Chr(10) + Fußtext + Chr(10) + Format(Now, "d")

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Exports the short result in fgG to PDF. Header and footer follow the same switches as the
    ''' print, but the pieces are separated with Chr(13). The wait cursor is reset on success and in
    ''' the error path alike.
    ''' </summary>
    Private Sub pdf_Kurzergebnis()
        Try
            Dim i, hj As Integer
            docname = toolname + "     " + Dateiname

            TTs.BackColor = Color.Empty
            fgG.Select(0, 0, 0, 0)

            Me.Cursor = Cursors.WaitCursor  'Sanduhr, dass der Anwender auf den Ablauf warten muss

            Fußzeile = ""
            ' Column 14 replaces the footer with docname instead of appending it, so the footer
            ' never starts with a separator.
            If Not Convert.ToString(fgVW.Item(14, 1)) = "" Then
                Fußzeile = docname
            End If

            If Not Convert.ToString(fgVW.Item(15, 1)) = "" Then
                Fußzeile = Fußzeile + Chr(13) + fgVW.Item(2, 1)
            End If
            If Not Convert.ToString(fgVW.Item(13, 1)) = "" Then
                Fußzeile = Fußzeile + Chr(13) + fgVW.Item(11, 1)
            End If
            If Not Convert.ToString(fgVW.Item(16, 1)) = "" Then
                Fußzeile = Fußzeile + Chr(13) + fgVW.Item(16, 1)
            End If

            Fußzeile = Fußzeile + Chr(13) + Fußtext

            'Überschrift festlegen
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
                Kopfzeile = Kopfzeile + Chr(13) + fgVW.Item(2, 1)
            End If
            If Not Convert.ToString(fgVW.Item(3, 1)) = "" Then
                Kopfzeile = Kopfzeile + Chr(13) + docname
            End If
            If Not Convert.ToString(fgVW.Item(18, 1)) = "" Then
                Kopfzeile = Kopfzeile + Chr(13) + fgVW.Item(18, 1)
            End If
            If Not Convert.ToString(fgVW.Item(19, 1)) = "" Then
                Kopfzeile = Kopfzeile + Chr(13) + fgVW.Item(19, 1)
            End If

            'PDF-Export Kurzergebnis
            Dim pdf As FlexPdfCreator

            Dim j As Integer = 40 ' höchste zulässige Anzahl an Zeilen pro Seite
            ' The counter starts at 1 and rises only on visible rows. The 39th visible row
            ' therefore brings it to 40 and gets "*", then every further 40th count does. Any row,
            ' hidden or not, where the count sits on a multiple of 40 gets the marker. All other
            ' rows are set to Nothing.
            Dim zaehler As Integer = 1
            Dim k As Integer = fgG.Cols.Count
            For i = fgG.Rows.Fixed To fgG.Rows.Count - 1
                If fgG.Rows(i).Height > 0 Then zaehler += 1
                fgG.Rows(i).UserData = IIf(zaehler Mod j = 0, "*", Nothing)

            Next i

            ' k equals the column count and hj never reaches it. So hj Mod k is 0 only when hj is
            ' 0, which happens only with no fixed columns. For example, with 8 columns and 1
            ' fixed, every column gets Nothing.
            For hj = fgG.Cols.Fixed To fgG.Cols.Count - 1
                fgG.Cols(hj).UserData = IIf(hj Mod k = 0, "*", Nothing)

            Next hj

            pdf = New FlexPdfCreator(fgG, Kopfzeile, Fußzeile, False)
            pdf.Save(0)
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)

        End Try
    End Sub
    ''' <summary>
    ''' grunddaten runs before the PDF export starts.
    ''' </summary>
    Private Sub KurzergebnisToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        grunddaten()
        pdf_Kurzergebnis()

    End Sub

    ''' <summary>
    ''' With unsaved changes, asks Yes/No/Cancel: Cancel keeps the form open, No closes it without
    ''' saving. Without changes the form closes at once.
    ''' </summary>
    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click

        Try
            If datenänderung = True Then
                Dim ergebnis
                ergebnis = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & Chr(13) & _
                                  "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & Chr(13) & Chr(13) & _
                                  "Möchten Sie nun speichern ?", MsgBoxStyle.YesNoCancel, "Speichern")
                If ergebnis = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
                If ergebnis = MsgBoxResult.No Then
                    Me.Close()
                    Exit Sub
                End If
                ' Yes saves but does not close; the user has to choose exit again.
                If ergebnis = MsgBoxResult.Yes Then
                    Call speichern()
                    Exit Sub
                End If
            Else
                Me.Close()
                Exit Sub
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub
    ''' <summary>
    ''' Runs when a numeric box is left. An empty box is set to 0 so that CDbl can compare it. Text
    ''' that is not a number makes CDbl throw; the message then goes to the status text and
    ''' datenänderung stays unchanged.
    ''' </summary>
    Private Sub TextBox_Leave_Zahl(ByVal sender As Object, ByVal e As System.EventArgs) Handles B_Kosten.Leave, _
    A_Kosten.Leave, D1_Kosten.Leave, B_Kostenb.Leave, A_Kostenb.Leave, D1_Kostenb.Leave, _
     Zins.Leave, zinsb.Leave, Betrag3.Leave, Betrag3b.Leave, Betragb.Leave, Anpassung.Leave, Anpassung2.Leave, Anpassungb.Leave, Anpassung2b.Leave, Anzahl.Leave, Delta.Leave, Delta2.Leave, DynAnz.Leave, Maxsparrate.Leave, Minsparrate.Leave, ALa.Leave, ALb.Leave, GebJahr.Leave, MinJahre.Leave, MaxJahre.Leave, Aufschubjahre.Leave
        Try
            tb = sender
            If tb.Text = "" Then
                tb.Text = 0
            End If

            ' The old value counts as 0 when empty. Entering "05" where "5" stood gives 5 = 5, so
            ' no change is recorded.
            If CDbl(IIf(wertalt = "", 0, wertalt)) <> CDbl(tb.Text) Then
                datenänderung = True
                Call Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Same check for LostFocus. Leave and LostFocus both fire when focus moves, so the comparison
    ''' can run twice against the same wertalt.
    ''' </summary>
    Private Sub TextBox_lostfocus_Zahl(ByVal sender As Object, ByVal e As System.EventArgs) Handles B_Kosten.LostFocus, _
     A_Kosten.LostFocus, D1_Kosten.LostFocus, B_Kostenb.LostFocus, A_Kostenb.LostFocus, D1_Kostenb.LostFocus, _
     Zins.LostFocus, zinsb.LostFocus, Betrag3.LostFocus, Betrag3b.LostFocus, Betragb.LostFocus, Anpassung.LostFocus, Anpassung2.LostFocus, Anpassungb.LostFocus, Anpassung2b.LostFocus, Anzahl.LostFocus, Delta.LostFocus, Delta2.LostFocus, DynAnz.LostFocus, Maxsparrate.LostFocus, Minsparrate.LostFocus, ALa.LostFocus, ALb.LostFocus, GebJahr.LostFocus, MinJahre.LostFocus, MaxJahre.LostFocus, Aufschubjahre.LostFocus
        Try

            tb = sender
            If tb.Text = "" Then
                tb.Text = 0
            End If

            If CDbl(IIf(wertalt = "", 0, wertalt)) <> CDbl(tb.Text) Then
                datenänderung = True
                Call Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Stores the text at the moment a control gains focus. Numeric, name and date controls all
    ''' share the one wertalt, which each exit handler compares against the control being left.
    ''' </summary>
    Private Sub TextBox_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles B_Kosten.GotFocus, _
     A_Kosten.GotFocus, D1_Kosten.GotFocus, B_Kostenb.GotFocus, A_Kostenb.GotFocus, D1_Kostenb.GotFocus, _
     Zins.GotFocus, zinsb.GotFocus, Betrag3.GotFocus, Betrag3b.GotFocus, Betragb.GotFocus, Anpassung.GotFocus, Anpassung2.GotFocus, Anpassungb.GotFocus, Anpassung2b.GotFocus, Anzahl.GotFocus, Delta.GotFocus, Delta2.GotFocus, DynAnz.GotFocus, Maxsparrate.GotFocus, Minsparrate.GotFocus, ALa.GotFocus, ALb.GotFocus, GebJahr.GotFocus, MinJahre.GotFocus, MaxJahre.GotFocus, Aufschubjahre.GotFocus, Namen.GotFocus, Namen2.GotFocus, Gebdatum1.GotFocus, Gebdatum2.GotFocus, Stichtag.GotFocus, Mindestdatum.GotFocus, Höchstdatum.GotFocus, Auszdatum.GotFocus, P_Datum1.GotFocus


        tb = sender
        wertalt = tb.Text

    End Sub
    ''' <summary>
    ''' Name fields are compared as plain strings, so even a change in case or spacing marks the
    ''' data as changed.
    ''' </summary>
    Private Sub TextBox_Leave_Text(ByVal sender As Object, ByVal e As System.EventArgs) Handles Namen.Leave, Namen2.Leave

        Try
            tb = sender
            If wertalt <> tb.Text Then
                datenänderung = True
                Call Ausblenden()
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
                Call Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Date fields compare their displayed text against the stored text.
    ''' </summary>
    Private Sub TextBox_Leave_Datum(ByVal sender As Object, ByVal e As System.EventArgs) Handles Gebdatum1.Leave, Gebdatum2.Leave, Stichtag.Leave, Mindestdatum.Leave, Höchstdatum.Leave, Auszdatum.Leave, P_Datum1.Leave

        Try
            tb = sender
            If wertalt <> tb.Text Then
                datenänderung = True
                Call Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub

    Private Sub TextBox_lostfocus_Datum(ByVal sender As Object, ByVal e As System.EventArgs) Handles Gebdatum1.LostFocus, Gebdatum2.LostFocus, Stichtag.LostFocus, Mindestdatum.LostFocus, Höchstdatum.LostFocus, Auszdatum.LostFocus, P_Datum1.LostFocus
        Try
            tb = sender
            If wertalt <> tb.Text Then
                datenänderung = True
                Call Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Stores the selected index on entry; combo_leave compares against it.
    ''' </summary>
    Private Sub combo_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo7.GotFocus, Combo7b.GotFocus, combo1.GotFocus, combo3.GotFocus, combo5.GotFocus, combo6.GotFocus, combo6b.GotFocus, Combo10.GotFocus, combo1b.GotFocus, combo3b.GotFocus, combo5b.GotFocus, combo6neu.GotFocus, combo6bneu.GotFocus, comboV.GotFocus, combo2b.GotFocus
        tk = sender
        comboindexalt = tk.SelectedIndex

    End Sub

    Private Sub combo_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo7.Leave, Combo7b.Leave, combo1.Leave, combo3.Leave, combo5.Leave, combo6.Leave, combo6b.Leave, Combo10.Leave, combo1b.Leave, combo3b.Leave, combo5b.Leave, combo6neu.Leave, combo6bneu.Leave, comboV.Leave, combo2b.Leave

        Try
            tk = sender
            If tk.SelectedIndex <> comboindexalt Then
                datenänderung = True
                Call Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Stores the checked state on entry for checkbox_leave.
    ''' </summary>
    Private Sub checkbox_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles check1.GotFocus, check2.GotFocus, check3.GotFocus, check4.GotFocus, check5.GotFocus, check6.GotFocus, check7.GotFocus, check8.GotFocus, check1b.GotFocus, check2b.GotFocus, check3b.GotFocus

        tc = sender
        checkindexalt = tc.Checked

    End Sub

    Private Sub checkbox_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles check1.Leave, check2.Leave, check3.Leave, check4.Leave, check5.Leave, check6.Leave, check7.Leave, check8.Leave, check1b.Leave, check2b.Leave, check3b.Leave

        ' Unlike the other exit handlers, this one has no Try block.
        tc = sender
        If tc.Checked <> checkindexalt Then
            datenänderung = True
            Call Ausblenden()
        End If
    End Sub

    ''' <summary>
    ''' Opens the life-table dialog for the entry selected in combo5 and rebuilds combo5 after the
    ''' dialog closes.
    ''' </summary>
    Private Sub AnzeigenUndErstellenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnzeigenUndErstellenToolStripMenuItem.Click
        Try

            Me.Cursor = Cursors.WaitCursor
            Dim Stafl As New Sterbetafel_Anlegen

            ' Keeps the index in merk before combo5_aufbauen rebuilds the list.
            merk = combo5.SelectedIndex

            Stafl.laden(fixcombo, combo5.SelectedIndex, Gebdatum1.Value)
            Stafl.ShowDialog()
            ' A form shown with ShowDialog is not disposed when it closes, so Dispose is called
            ' explicitly.
            Stafl.Dispose()
            Call combo5_aufbauen()

            Me.Cursor = Cursors.Default


        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)

        End Try
    End Sub
End Class
