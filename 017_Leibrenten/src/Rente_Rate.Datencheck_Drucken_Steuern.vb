' Validates the pension-rate inputs and reports problems, switches the result and output controls
' on or off, and sends the print output to a preview. It also filters and checks keyboard entry in
' the fgV grid. The shared flag datok ends up True only after a check passes, and each failing
' check colours the offending field and TTs and stops. inhalt holds the text typed into the
' current fgV cell. It is reset whenever the cell or the grid is left, and the comma rules during
' editing depend on it. KeyPreview is switched off while fgV has focus and back on when it loses
' focus.
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic

Partial Public Class Rente_Rate
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks the dates and the dynamisation inputs in a fixed order and stops at the first
    ''' failure. That field is highlighted in salmon (255,160,122), the first tab is selected and
    ''' the field gets focus. datok is cleared first and set only at the end, so after any early
    ''' Exit Sub it still reads False.
    ''' </summary>
    Private Sub datencheck()
        Try

            datok = False

            ' Empty text in a numeric field becomes 0, so the later comparisons such as
            ' Anzahl.Value = 0 work on a defined number.
            If Anfvermögen.Text = "" Then Anfvermögen.Value = 0
            If Endvermögen.Text = "" Then Endvermögen.Value = 0
            If Anzahl.Text = "" Then Anzahl.Value = 0
            If Delta.Text = "" Then Delta.Value = 0
            If Delta2.Text = "" Then Delta2.Value = 0
            If DynAnz.Text = "" Then DynAnz.Value = 0
            If Maxsparrate.Text = "" Then Maxsparrate.Value = 0
            If Minsparrate.Text = "" Then Minsparrate.Value = 0
            If Zins.Text = "" Then Zins.Value = 0

            ' Without a starting capital the start date is set to the first payment date. This
            ' lets the next check pass however the start date was set.
            If Anfvermögen.Value = 0 Then Anfdatum.Value = ratdatum1.Value

            If ratdatum1.Value < Anfdatum.Value Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Das Datum der 1. Rentenzahlung muss nach dem Datum für das Anfangsvermögen liegen."
                ratdatum1.BackColor = Color.FromArgb(255, 160, 122)
                ratdatum1.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            Else
                ratdatum1.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
            End If

            If Enddatum.Value <= Anfdatum.Value Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Das Enddatum muss nach dem Datum für das Anfangsvermögen liegen."
                Enddatum.BackColor = Color.FromArgb(255, 160, 122)
                Enddatum.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            Else
                Enddatum.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
            End If

            If Enddatum.Value <= ratdatum1.Value Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Das Enddatum muss nach dem Datum für die nächste Rentenzahlung liegen."
                Enddatum.BackColor = Color.FromArgb(255, 160, 122)
                Enddatum.Focus()
                Exit Sub
            Else
                Enddatum.BackColor = Color.Empty
                TTs.BackColor = Color.Empty

            End If

            ' Only the calendar years are subtracted, not whole elapsed years. For example,
            ' 15.12.2000 to 01.01.2100 gives 100 and triggers the warning, although less than 100
            ' full years lie between them.
            Dim Sparzeitraum1 As Integer = Year(Enddatum.Value) - Year(Anfdatum.Value)


            If Sparzeitraum1 >= 100 Then
                Dim xx As Integer
                ' OkCancel returns Ok or Cancel. Only Cancel aborts; on Ok the checks continue.
                xx = MsgBox("Warnung: Zwischen Anfangsdatum und Enddatum liegen " & Sparzeitraum1 & " Jahre. Die Berechnung ist zeitaufwendig. Wollen Sie weiterrechnen ?", MsgBoxStyle.OkCancel, "Berechnen ?")
                If xx = MsgBoxResult.Cancel Then Me.Cursor = Cursors.Default : Exit Sub

            End If

            ' A dynamised payment (check2) needs a positive number of payments between
            ' adjustments. Without dynamisation a zero count passes.
            If Anzahl.Value = 0 And check2.Checked Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Sie haben Dynamisierung gewählt. Die Anzahl der Zahlungen, nach denen eine Anpassung der Rentenzahlung erfolgt muss gößer 0 sein."
                Anzahl.BackColor = Color.FromArgb(255, 160, 122)
                Anzahl.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            Else
                Anzahl.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
            End If

            ' The number of dynamisation steps must be positive only when both dynamisation and
            ' its step limit (check3) are chosen.
            If check2.Checked And check3.Checked And DynAnz.Value = 0 Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Sie haben Dynamisierung gewählt und Begrenzung der Dynamisierungsstufen. Die Anzahl der Dynamisierungsstufen muss größer 0 sein."
                DynAnz.BackColor = Color.FromArgb(255, 160, 122)
                DynAnz.Focus()
                Me.Cursor = Cursors.Default
                Exit Sub
            Else
                DynAnz.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
            End If

            ' Reached only after every check passed. The status text is cleared so no earlier
            ' message stays visible.
            datok = True

            TTs.BackColor = Color.Empty
            TTs.Text = ""

        Catch ex As Exception
            ' Any unexpected exception leaves datok False and restores the cursor before
            ' reporting.
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Hides the result box and disables p and the print, PDF and Excel entries, so output cannot
    ''' be requested while no result is shown. einblenden below reverses each of these settings.
    ''' </summary>
    Private Sub Ausblenden()
        Try
            ErgBox.Visible = False
            p.Enabled = False
            DruckenToolStripMenuItem.Enabled = False
            PDF_Export.Enabled = False
            ToolStripExcel.Enabled = False

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)

        End Try
    End Sub

    Private Sub einblenden()
        Try
            ErgBox.Visible = True
            p.Enabled = True
            DruckenToolStripMenuItem.Enabled = True
            PDF_Export.Enabled = True
            ToolStripExcel.Enabled = True

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)

        End Try
    End Sub

    Private Sub RückgängigToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RückgängigToolStripMenuItem.Click
        ' Undoes the last edit of the focused field. Ctrl+Z is not sent, as it is this item's own
        ' shortcut and would only call this handler again.
        If TypeOf ActiveControl Is TextBoxBase Then CType(ActiveControl, TextBoxBase).Undo()
    End Sub

    ''' <summary>
    ''' Home, then Shift+End, selects the whole line of the focused control before cutting. The cut
    ''' always takes the full field content, not just the current selection.
    ''' </summary>
    Private Sub AusschneidenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AusschneidenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(X)")
    End Sub

    ''' <summary>
    ''' Same select-all-by-keystrokes sequence as cut, followed by Ctrl+C.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(C)")
    End Sub

    ''' <summary>
    ''' The full line is selected first, so the pasted text replaces the whole field content instead
    ''' of being inserted at the caret.
    ''' </summary>
    Private Sub EinfügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EinfügenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(V)")

    End Sub


    Private Sub HilfeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HilfeToolStripMenuItem.Click
        ' Sends F1 and waits for it to be processed, so the help request is handled as if the key
        ' had been pressed in the focused control.
        My.Computer.Keyboard.SendKeys("{F1}", True)

    End Sub

    Private Sub p_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles p.Click

        drucken()

    End Sub

    Private Sub DruckenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DruckenToolStripMenuItem.Click
        drucken()

    End Sub

    ''' <summary>
    ''' Builds the footer and header text from settings in column 1 of fgVW and then prints the grid
    ''' chosen by Combo5 through a maximised preview. Each non-empty flag cell adds its line; for
    ''' example, rows 14 and 16 both filled gives a footer of a line feed, docname, a line feed and
    ''' the text of row 16, before the fixed tail.
    ''' </summary>
    Private Sub drucken()
        Try
            docname = "Rente - Rentenbetrag" & Programmname & "     " & Dateiname
            Fußzeile = ""

            If Convert.ToString(fgVW(14, 1)) <> "" Then
                Fußzeile += vbLf & docname

            End If


            If Convert.ToString(fgVW(15, 1)) <> "" Then
                ' The flag in row 15 adds the value from row 2, and the flag in row 13 appends the
                ' value from row 11 to that same line, joined by " - ".
                Fußzeile = Fußzeile + vbLf + fgVW(2, 1)

            End If

            If Convert.ToString(fgVW(13, 1)) <> "" Then
                Fußzeile = Fußzeile + " - " + fgVW(11, 1)

            End If

            If Convert.ToString(fgVW(16, 1)) <> "" Then
                Fußzeile = Fußzeile + vbLf + fgVW(16, 1)
            End If

            ' The tail is always added: Fußtext, then the current date in short format, then tabs
            ' and "Seite {0} / {1}". The braces are placeholders that the grid's print routine
            ' fills with the page number and page count.
            Fußzeile += vbLf & Fußtext & vbLf & Format(DateTime.Now, "d") & vbTab & vbTab & "Seite {0} / {1}"


            Extra_Headline = ""
            ' Only when row 22 holds "1" is the headline dialog shown modally. A non-empty
            ' headline entered there becomes the first header line.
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
                Kopfzeile = Kopfzeile + vbLf + fgVW(2, 1)

            End If
            If Convert.ToString(fgVW(3, 1)) <> "" Then
                Kopfzeile += vbLf & docname
            End If
            If Convert.ToString(fgVW(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbLf + fgVW(18, 1)

            End If
            If Convert.ToString(fgVW(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbLf + fgVW(19, 1)

            End If
            Kopfzeile += vbLf

            ' The selected index decides which grid is printed. An index outside 0 to 4 prints
            ' nothing and raises no message.
            Select Case Combo5.SelectedIndex

                Case 0, 1, 2

                    ' Indices 0 to 2 share one target. Index 1 prints portrait and indices 0 and 2
                    ' print landscape.
                    Dim ppd As Form = fg.PrintParameters.PrintPreviewDialog
                    ppd.Text = "Rente - Rentenbetrag " & Programmname & "     " & Dateiname
                    ppd.StartPosition = FormStartPosition.Manual
                    ppd.WindowState = FormWindowState.Maximized

                    Dim doc As PrintDocument = fg.PrintParameters.PrintDocument
                    Dim ps As Printing.PageSettings = doc.DefaultPageSettings
                    ' PageSettings margins are in hundredths of an inch: 50 gives half an inch on
                    ' the left and 180 leaves 1.8 inches at the bottom for the multi-line footer.
                    ' They are set on the document's default page settings, so they also apply to
                    ' later print runs of this grid.
                    ps.Margins.Left = 50
                    ps.Margins.Bottom = 180
                    If Combo5.SelectedIndex <> 1 Then
                        ps.Landscape = True
                    Else
                        ps.Landscape = False
                    End If

                    fg.Select(0, 0, 0, 0)
                    fg.PrintParameters.HeaderFont = New System.Drawing.Font("Tahoma", 10)
                    fg.PrintGrid("Rente - Rentenbetrag " & Programmname & "     " & Dateiname, C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)


                Case 3
                    Dim ppd As Form = fgEffzins.PrintParameters.PrintPreviewDialog
                    ppd.Text = "Rente - Rentenbetrag " & Programmname & "     " & Dateiname
                    ppd.StartPosition = FormStartPosition.Manual
                    ppd.WindowState = FormWindowState.Maximized

                    Dim doc As PrintDocument = fgEffzins.PrintParameters.PrintDocument
                    Dim ps As Printing.PageSettings = doc.DefaultPageSettings
                    ps.Margins.Left = 50
                    ps.Margins.Bottom = 180
                    ps.Landscape = False

                    ' Moving the selection to the top-left cell before printing keeps the user's
                    ' current selection from showing up highlighted in the output.
                    fgEffzins.Select(0, 0, 0, 0)
                    fgEffzins.PrintParameters.HeaderFont = New System.Drawing.Font("Tahoma", 10)
                    fgEffzins.PrintGrid("Rente - Rentenbetrag " & Programmname & "     " & Dateiname, C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)


                Case 4
                    Dim ppd As Form = fgG.PrintParameters.PrintPreviewDialog
                    ppd.Text = "Rente - Rentenbetrag " & Programmname & "     " & Dateiname
                    ppd.StartPosition = FormStartPosition.Manual
                    ppd.WindowState = FormWindowState.Maximized

                    Dim doc As PrintDocument = fgG.PrintParameters.PrintDocument
                    Dim ps As Printing.PageSettings = doc.DefaultPageSettings
                    ps.Margins.Left = 50
                    ps.Margins.Bottom = 180
                    ps.Landscape = False

                    fgG.Select(0, 0, 0, 0)
                    fgG.PrintParameters.HeaderFont = New System.Drawing.Font("Tahoma", 10)
                    fgG.PrintGrid("Rente - Rentenbetrag " & Programmname & "     " & Dateiname, C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)

            End Select


        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Delete clears cells 1 to 5 of the current row and resets the row's style to "white". It then
    ''' re-sorts the grid by column 1 so the emptied row moves to its sorted place, and marks the
    ''' data as changed.
    ''' </summary>
    Public Sub fgV_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgV.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                For i = 1 To 5
                    fgV(fgV.Row, i) = ""
                Next
                Dim rng As C1.Win.C1FlexGrid.CellRange = fgV.GetCellRange(fgV.Row, 1, fgV.Row, fgV.Cols.Count - 1)
                rng.Style = fgV.Styles("white")
                sortiergrid(fgV, 1)
                datenänderung = True
            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message

        End Try
    End Sub

    ''' <summary>
    ''' Filters each key typed while a cell is being edited. Setting e.Handled discards the key.
    ''' Column 1 accepts digits, '.', Delete (127) and Backspace (8). Columns 2, 4 and 5 accept
    ''' digits, ',', Delete and Backspace, and any other column is not filtered.
    ''' </summary>
    Public Sub fgV_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgV.KeyPressEdit
        Try
            Dim zeichencode = Asc(e.KeyChar)

            If e.Col = 1 Then 'Datumsspalte
                If e.KeyChar = "." Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8) Then


                Else
                    e.Handled = True
                    e.KeyChar = vbNullChar 'Zahlen
                    Exit Sub
                End If
            ElseIf e.Col = 2 Or e.Col = 4 Or e.Col = 5 Then 'Rentenspalte
                If e.KeyChar = "," Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8) Then  'Zahlen + Komma

                    ' A comma is refused as the first character of the cell and when inhalt
                    ' already contains one. For example, with inhalt "12,5" a second comma is
                    ' dropped.
                    If e.KeyChar = "," Then
                        If Len(inhalt) = 0 Then
                            e.Handled = True
                            e.KeyChar = vbNullChar
                            Exit Sub
                        End If

                        Dim i, j As Integer
                        j = Len(inhalt)
                        For i = 0 To Len(inhalt) - 1
                            If inhalt.Substring(i, 1) = "," Then
                                e.Handled = True
                                e.KeyChar = vbNullChar
                                Exit Sub
                            End If

                        Next
                    End If
                Else
                    e.Handled = True
                    Exit Sub
                End If
            End If

            ' This is set for every accepted key.
            datenänderung = True

            ' Only keys that got through the filter reach this point. They mark the data as
            ' changed and are passed to zahl together with inhalt.
            zahl(inhalt, e.KeyChar)

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message

        End Try
    End Sub

    Private Sub fgV_cellleave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgV.LeaveCell
        ' Clearing inhalt here makes the comma rules start fresh in each new cell.
        inhalt = ""
    End Sub

    Private Sub fgV_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgV.LostFocus
        Try
            ' KeyPreview was switched off in fgV_gotfocus so form-level key handling does not
            ' catch keys meant for the grid. It is switched back on here. The rows are then sorted
            ' by column 1 and checked for completeness.
            Me.KeyPreview = True
            inhalt = ""

            sortiergrid_Zahl(fgV, 1)

            fgV_Zeilenscheck()
            ' The third tab shows image 0 as soon as the first row has something in column 1, and
            ' no image otherwise.
            If Len(fgV(1, 1)) > 0 Then
                TabA.TabPages(2).ImageIndex = 0
            Else
                TabA.TabPages(2).ImageIndex = -1
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message

        End Try

    End Sub

    Private Sub fgV_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgV.GotFocus
        Me.KeyPreview = False

    End Sub

    ''' <summary>
    ''' Counts the usable cells in each row. Column 1 counts only when its text is exactly four
    ''' characters long, for example "2030" but not "12.2030"; any other column counts when it is
    ''' not empty. A row with a count of 0 (empty) or 5 (filled) passes.
    ''' </summary>
    Private Sub fgV_Zeilenscheck()
        Try

            ' datok becomes True only when every row has passed the check.
            datok = False

            For i = 1 To fgV.Rows.Count - 1

                hi3 = 0
                For j = 1 To fgV.Cols.Count - 1
                    If j > 1 Then
                        If Len(fgV(i, j)) > 0 Then hi3 += 1
                    Else
                        If Len(fgV(i, j)) = 4 Then hi3 += 1
                    End If

                Next

                ' For example, "2030" in column 1 with only two value cells filled gives a count
                ' of 3. That row is coloured red, the third tab and the grid get focus, and the
                ' check stops there, so rows below it are not checked.
                If hi3 = 0 Or hi3 = 5 Then
                    Dim rng As C1.Win.C1FlexGrid.CellRange = fgV.GetCellRange(i, 1, i, fgV.Cols.Count - 1)
                    rng.Style = fgzins.Styles("White")

                    TTs.Text = ""
                    TTs.BackColor = Color.Empty

                Else
                    TabA.SelectedIndex = 2

                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Mindestens eine Zeile enthält unvollständige Eingaben"

                    Dim rng1 As C1.Win.C1FlexGrid.CellRange = fgV.GetCellRange(i, 1, i, fgV.Cols.Count - 1)
                    rng1.Style = fgzins.Styles("red")

                    TabA.SelectedIndex = 2

                    fgV.Focus()

                    datok = False
                    Exit Sub

                End If

            Next
            ' Reached only when no row failed. A passing row also clears the status text, so a
            ' message from an earlier check does not stay visible.
            datok = True

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message

        End Try
    End Sub


End Class
