' Checks the dates and amounts entered for the starting-capital calculation, shows or hides the
' result area and its output commands, and handles the edit menu, printing and keyboard input for
' the fgV grid. datencheck sets datok to False first and sets it to True only after every check
' passes, so callers can read datok afterwards. Each failed check shows the first tab, colours the
' control and the status label TTs, focuses the control and leaves. drucken builds header and
' footer text from flag cells in fgVW and prints one of three grids, chosen by Combo5. The fgV
' handlers share the field inhalt, which the comma rule reads and which is reset when the cell or
' the grid is left.
Partial Public Class Rente_Anfangskapital
    Inherits System.Windows.Forms.Form

    Private Sub datencheck()
        Try
            ' Cleared first so that any early Exit Sub, or an exception before the end, leaves
            ' datok False.
            datok = False
            ' An emptied field is given Value 0, so the comparisons below always work on a number.
            If Endvermögen.Text = "" Then Endvermögen.Value = 0
            If Betrag.Text = "" Then Betrag.Value = 0
            If Anzahl.Text = "" Then Anzahl.Value = 0
            If Delta.Text = "" Then Delta.Value = 0
            If Delta2.Text = "" Then Delta2.Value = 0
            If DynAnz.Text = "" Then DynAnz.Value = 0
            If Maxsparrate.Text = "" Then Maxsparrate.Value = 0
            If Minsparrate.Text = "" Then Minsparrate.Value = 0
            If Zins.Text = "" Then Zins.Value = 0
            ' Test
            If ratdatum1.Value < Anfdatum.Value Then
                ' Reached only when the first rate date is strictly earlier than the start date,
                ' so the same day passes. Each failing check follows this pattern: show tab 0,
                ' colour the field and TTs salmon, put the message in TTs, focus the field, and
                ' leave with datok still False.
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Das Datum der 1. Sparrate muss nach dem Datum für das Anfangsvermögen liegen."
                ratdatum1.BackColor = Color.FromArgb(255, 160, 122)
                ratdatum1.Focus()
                Exit Sub
            Else
                ' Clearing the colours on success removes a highlight left by an earlier failed
                ' run.
                ratdatum1.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
            End If

            ' Test
            If Enddatum.Value <= Anfdatum.Value Then
                ' Unlike the first-rate check, equal dates fail here because the test is <=.
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Das Enddatum muss nach dem Datum für das Anfangsvermögen liegen."
                Enddatum.BackColor = Color.FromArgb(255, 160, 122)
                Enddatum.Focus()
                Exit Sub
            Else
                Enddatum.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
            End If

            ' Because ratdatum1 is already known not to be before Anfdatum, this is the stricter
            ' end-date test whenever the first rate falls after the start.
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
            Dim Laufzeit As Integer
            ' Counts only calendar years, not elapsed time. Anfdatum 31.12.1900 and Enddatum
            ' 01.01.2000 give 100 and trigger the warning, although barely 99 years lie between
            ' them.
            Laufzeit = Year(Enddatum.Value) - Year(Anfdatum.Value)
            If Laufzeit >= 100 Then
                Dim txt As Integer
                ' The MsgBoxResult is kept in an Integer and compared with Cancel; Cancel leaves
                ' datok False and nothing is calculated.
                txt = MsgBox("Warnung: Zwischen Anfangsdatum und Enddatum liegen " & (Laufzeit) & " Jahre. Die Berechnung ist zeitaufwendig. Wollen Sie weiterrechnen ?", MsgBoxStyle.OkCancel, "Berechnen ?")
                If txt = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
            End If
            ' The rule applies only while check2 is ticked. An interval count of 0 is then
            ' rejected.
            If Anzahl.Value = 0 And check2.Checked Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Sie haben Dynamisierung gewählt. Die Anzahl der Zahlungen, nach denen eine Anpassung der Sparrate erfolgt muss gößer 0 sein."
                Anzahl.BackColor = Color.FromArgb(255, 160, 122)
                Anzahl.Focus()
                Exit Sub
            Else
                Anzahl.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
            End If

            ' Checked only when check2 and check3 are both ticked.
            If (check2.Checked And check3.Checked) And DynAnz.Value = 0 Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Sie haben Dynamisierung gewählt und Begrenzung der Dynamisierungsstufen. Die Anzahl der Dynamisierungsstufen muss größer 0 sein."
                DynAnz.BackColor = Color.FromArgb(255, 160, 122)
                DynAnz.Focus()
                Exit Sub
            Else
                DynAnz.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
            End If

            ' The maximum must be strictly larger than Betrag; an equal amount fails.
            If (check4.Checked And check2.Checked) And Maxsparrate.Value <= Betrag.Value Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Der maximale Sparbetrag muss größer sein als der Anfangssparbetrag"
                Maxsparrate.BackColor = Color.FromArgb(255, 160, 122)
                Maxsparrate.Focus()
                Exit Sub
            Else
                Maxsparrate.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
            End If

            ' The minimum must be strictly smaller than Betrag; an equal amount fails.
            If (check5.Checked And check2.Checked) And Minsparrate.Value >= Betrag.Value Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Der minimale Sparbetrag muss kleiner sein als der Anfangssparbetrag"
                Minsparrate.BackColor = Color.FromArgb(255, 160, 122)
                Minsparrate.Focus()
                Exit Sub
            Else
                Minsparrate.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
            End If
            ' Reached only after every check has passed. TTs is emptied so no old message stays
            ' visible.
            datok = True
            TTs.BackColor = Color.Empty
            TTs.Text = ""
        Catch ex As Exception
            ' Errors appear in a message box. datok keeps whatever value it had when the exception
            ' occurred.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Hides the results and disables printing, PDF and Excel export. einblenden reverses exactly
    ''' the same five controls, so the two lists must stay in step.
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

    Private Sub RückgängigToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RückgängigToolStripMenuItem.Click
        ' Undoes the last edit of the focused field. Ctrl+Z is not sent, as it is this item's own
        ' shortcut and would only call this handler again.
        If TypeOf ActiveControl Is TextBoxBase Then CType(ActiveControl, TextBoxBase).Undo()
    End Sub


    ''' <summary>
    ''' Home followed by Shift+End selects the whole text of the focused field before Ctrl+X. Cut
    ''' therefore always takes the entire content, not just the current selection.
    ''' </summary>
    Private Sub AusschneidenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AusschneidenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(X)")
    End Sub
    ''' <summary>
    ''' Same whole-field selection as cut, followed by Ctrl+C.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem4.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(C)")
    End Sub
    ''' <summary>
    ''' The whole field is selected before Ctrl+V, so pasting replaces the entire content instead of
    ''' inserting at the caret.
    ''' </summary>
    Private Sub EinfügenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles EinfügenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(V)")
    End Sub
    Private Sub HilfeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HilfeToolStripMenuItem.Click
        ' Sends F1 to the focused window and waits until it has been processed, so help opens as
        ' if the key had been pressed.
        My.Computer.Keyboard.SendKeys("{F1}", True)
    End Sub
    ''' <summary>
    ''' The toolbar button and the menu item both print through drucken.
    ''' </summary>
    Private Sub p_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles p.Click
        drucken()
    End Sub

    Private Sub DruckenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DruckenToolStripMenuItem.Click
        drucken()
    End Sub

    Private Sub drucken()
        Try
            ' docname is reused in both the footer and the header.
            docname = "Anfangskapital einer Zeitrente" & Programmname & "     " & Dateiname
            Fußzeile = ""

            ' erste Zeile
            If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = Fußzeile + vbLf + docname
            ' Cells in column 1 of fgVW act as switches. A non-empty cell adds its line or text to
            ' the footer, and vbLf starts each new line.
            If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + vbLf + fgVW(2, 1)
            If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + " - " + fgVW(11, 1)
            If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + vbLf + fgVW(16, 1)

            ' PrintGrid fills {0} and {1} with the page number and the page count. The tabs move
            ' that text into a later section of the footer line.
            Fußzeile = Fußzeile + vbLf + Fußtext + vbLf + Format(DateTime.Now, "d") + vbTab + vbTab + "Seite {0} / {1}"
            'Kopfzeile

            Extra_Headline = ""
            ' Only when this cell holds exactly "1" does a dialog ask for an extra headline. A
            ' non-empty answer becomes the first header line.
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If

            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then Kopfzeile = Extra_Headline
            If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = Kopfzeile + vbLf + fgVW(2, 1)
            If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile = Kopfzeile & vbLf & docname
            If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + vbLf + fgVW(18, 1)
            If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + vbLf + fgVW(19, 1)
            ' The header always ends with a line break, even when no flag cell added anything.
            Kopfzeile = Kopfzeile & vbLf
            ' Druckdokumenteneinstellung
            Select Case Combo5.SelectedIndex
                ' Index 0 prints fg in portrait, and 1 and 2 print fg in landscape. 3 prints
                ' fgEffzins and 4 prints fgG, both in portrait. Any other index prints nothing.
                Case 0, 1, 2
                    With fg.PrintParameters
                        .PrintPreviewDialog.Text = "Anfangskapital einer Zeitrente " & Programmname & "     " & Dateiname
                        .PrintPreviewDialog.StartPosition = FormStartPosition.Manual
                        .PrintPreviewDialog.WindowState = FormWindowState.Maximized

                        With .PrintDocument.DefaultPageSettings
                            ' Margins are in hundredths of an inch, so the bottom margin is 1.8
                            ' inches, leaving room for the footer lines.
                            .Margins.Left = 50
                            .Margins.Bottom = 180
                            If Combo5.SelectedIndex <> 0 Then
                                .Landscape = True ' Querformat
                            Else
                                .Landscape = False ' Hochformat
                            End If
                        End With

                        fg.Select(0, 0, 0, 0)
                        .HeaderFont = New Font("Tahoma", 10)
                        ' ShowPreviewDialog opens the maximized preview; the user prints from
                        ' there.
                        fg.PrintGrid("Anfangskapital einer Zeitrente " & Programmname & "     " & Dateiname, C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
                    End With
                Case 3
                    With fgEffzins.PrintParameters
                        .PrintPreviewDialog.Text = "Anfangskapital einer Zeitrente " & Programmname & "     " & Dateiname
                        .PrintPreviewDialog.StartPosition = FormStartPosition.Manual
                        .PrintPreviewDialog.WindowState = FormWindowState.Maximized

                        With .PrintDocument.DefaultPageSettings
                            .Margins.Left = 50
                            .Margins.Bottom = 180
                            .Landscape = False ' Hochformat
                        End With

                        fgEffzins.Select(0, 0, 0, 0)
                        .HeaderFont = New Font("Tahoma", 10)
                        fgEffzins.PrintGrid("Anfangskapital einer Zeitrente " & Programmname & "     " & Dateiname, C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
                    End With
                Case 4
                    With fgG.PrintParameters
                        .PrintPreviewDialog.Text = "Anfangskapital einer Zeitrente " & Programmname & "     " & Dateiname
                        .PrintPreviewDialog.StartPosition = FormStartPosition.Manual
                        .PrintPreviewDialog.WindowState = FormWindowState.Maximized

                        With .PrintDocument.DefaultPageSettings
                            .Margins.Left = 50
                            .Margins.Bottom = 180
                            .Landscape = False ' Hochformat
                        End With

                        fgG.Select(0, 0, 0, 0)
                        .HeaderFont = New Font("Tahoma", 10)
                        fgG.PrintGrid("Anfangskapital einer Zeitrente " & Programmname & "     " & Dateiname, C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
                    End With
            End Select


        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Sub fgV_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgV.KeyDown
        Dim rng As C1.Win.C1FlexGrid.CellRange
        Try
            ' Delete empties columns 1 to 5 of the current row and sets the whole row back to the
            ' "white" style. sortiergrid is then called on column 1, and the data is marked as
            ' changed.
            If e.KeyCode = Keys.Delete Then
                For i = 1 To 5
                    fgV(fgV.Row, i) = ""
                Next
                rng = fgV.GetCellRange(fgV.Row, 1, fgV.Row, fgV.Cols.Count - 1)
                rng.Style = fgV.Styles("white")
                sortiergrid(fgV, 1)
                datenänderung = True
            End If
        Catch ex As Exception
            ' Errors go to the status label rather than a dialog, so typing in the grid is not
            ' interrupted.
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Sub fgV_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgV.KeyPressEdit
        Dim Kommas As Integer
        Dim j As Integer
        Dim Tastencode As Object
        Try
            Tastencode = Asc(e.KeyChar)
            ' Column 1 accepts only digits, the point, Delete and Backspace. Any other key is
            ' swallowed by setting Handled and blanking KeyChar.
            If e.Col = 1 Then
                If Not (e.KeyChar = "." Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Delete) Or e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Back)) Then
                    e.Handled = True
                    e.KeyChar = Chr(0)
                    Exit Sub
                End If
            ElseIf e.Col = 2 Or e.Col = 4 Or e.Col = 5 Then
                ' Columns 2, 4 and 5 accept digits, the comma, Delete and Backspace; any other key
                ' is marked handled.
                If Not (e.KeyChar = "," Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Delete) Or e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Back)) Then
                    e.Handled = True
                    Exit Sub
                ElseIf e.KeyChar = "," Then
                    ' A comma cannot come first: when inhalt is still empty, for example when
                    ' typing ",5" into a new cell, the comma is dropped.
                    If Len(inhalt) = 0 Then
                        e.Handled = True
                        e.KeyChar = Chr(0)
                        Exit Sub
                    End If
                    Kommas = Len(inhalt)
                    ' Scans inhalt for a comma already present, so a second comma is rejected.
                    ' After "12,5", another "," is dropped.
                    For j = 0 To Len(inhalt) - 1
                        If inhalt.Substring(j, 1) = "," Then
                            e.Handled = True
                            e.KeyChar = Chr(0)
                            Exit Sub
                        End If
                    Next
                End If
            End If
            ' Only accepted keys get here, so each marks the data as changed.
            datenänderung = True
            ' Each accepted key is handed to zahl together with inhalt.
            zahl(inhalt, e.KeyChar)
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub fgV_cellleave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgV.LeaveCell
        ' Resetting inhalt makes the comma rules start fresh in every cell.
        inhalt = ""
    End Sub


    Private Sub fgV_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgV.LostFocus
        Try
            ' KeyPreview was switched off while the grid had focus and is switched back on here,
            ' so form-level key handling works again.
            KeyPreview = True
            inhalt = ""
            ' Sorts the rows by the numbers in column 1, then calls fgV_Zeilenscheck on the
            ' reordered grid.
            sortiergrid_Zahl(fgV, 1)
            fgV_Zeilenscheck()

            ' The third tab shows image 0 when the first data row has text in column 1; -1 removes
            ' the image.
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
        ' With KeyPreview off, keystrokes go straight to the grid and its editor without the form
        ' seeing them first.
        KeyPreview = False
    End Sub

    ' Definition der Controls

End Class
