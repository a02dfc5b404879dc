' Validates the annuity inputs, shows or hides the result area, routes the edit and help menu
' items to simulated keystrokes, and prints the current result grid with a configurable header and
' footer. datencheck reports its outcome through the form field datok. einblenden and drucken both
' use Barwerttabelle_rechnen to choose between grids fg and fgT, and drucken uses Tableau_Zeigen
' to choose grid fgG instead. The header and footer text comes from column 1 of the fgVW grid,
' where each row acts as an on/off switch or supplies text.
Partial Public Class Barwert_Zeitrente
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the checks in a fixed order and stops at the first one that fails. On a failure it
    ''' switches TabA to its first tab, writes the message into TTs, colours that control and TTs,
    ''' and focuses the control. Only when every check passes does datok become True and the message
    ''' get cleared.
    ''' </summary>
    Private Sub datencheck()
        Try
            ' Reset at entry, so that an early Exit Sub or a caught exception leaves datok False.
            datok = False

            ' Empty input boxes are set to zero, so the comparisons below work on a value rather
            ' than a blank field.
            If Betrag.Text = "" Then
                Betrag.Value = 0
            End If
            If Anzahl.Text = "" Then
                Anzahl.Value = 0
            End If
            If Delta.Text = "" Then
                Delta.Value = 0
            End If
            If Delta2.Text = "" Then
                Delta2.Value = 0
            End If

            If DynAnz.Text = "" Then
                DynAnz.Value = 0
            End If
            If Maxsparrate.Text = "" Then
                Maxsparrate.Value = 0
            End If
            If Minsparrate.Text = "" Then
                Minsparrate.Value = 0
            End If
            If Zins.Text = "" Then
                Zins.Value = 0
            End If

            ' This date rule applies whatever the check boxes say.
            If ratdatum1.Value < Anfdatum.Value Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Das Datum der 1. Rentenzahlung darf nicht vor dem Bewertungsstichtag liegen."
                ratdatum1.BackColor = Color.FromArgb(255, 160, 122)
                ratdatum1.Focus()
                Exit Sub
            End If
            ' Each check that passes removes its own highlight and TTs's highlight, so colour left
            ' over from an earlier failed run does not stay.
            ratdatum1.BackColor = Color.Empty
            TTs.BackColor = Color.Empty

            ' Anzahl must be above zero only when check2 (dynamisation) is ticked. Without check2,
            ' zero is accepted.
            If Anzahl.Value = 0 And check2.Checked = True Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Sie haben Dynamisierung gewählt. Die Anzahl der Zahlungen, nach denen eine Anpassung der Rentenrate erfolgt muss gößer 0 sein."
                Anzahl.BackColor = Color.FromArgb(255, 160, 122)
                Anzahl.Focus()
                Exit Sub
            End If

            Anzahl.BackColor = Color.Empty
            TTs.BackColor = Color.Empty

            ' DynAnz is required above zero only when both check2 and check3 are ticked.
            If check2.Checked = True And check3.Checked = True And DynAnz.Value = 0 Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Sie haben Dynamisierung gewählt und Begrenzung der Dynamisierungsstufen. Die Anzahl der Dynamisierungsstufen muss größer 0 sein."
                DynAnz.BackColor = Color.FromArgb(255, 160, 122)
                DynAnz.Focus()
                Exit Sub
            End If
            DynAnz.BackColor = Color.Empty
            TTs.BackColor = Color.Empty

            ' Both bounds are strict. With Betrag 1000, a Maxsparrate of 1000 fails and 1001
            ' passes, while a Minsparrate of 999 passes and 1000 fails. Each bound is checked only
            ' when its own box and check2 are ticked.
            If check4.Checked = True And check2.Checked = True And Maxsparrate.Value <= Betrag.Value Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Der maximale Rentenbetrag muss größer sein als der Anfangsrentenbetrag"
                Maxsparrate.BackColor = Color.FromArgb(255, 160, 122)
                Maxsparrate.Focus()
                Exit Sub
            End If
            Maxsparrate.BackColor = Color.Empty
            TTs.BackColor = Color.Empty
            If check5.Checked = True And check2.Checked = True And Minsparrate.Value >= Betrag.Value Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Der minimale Rentenbetrag muss kleiner sein als der Anfangsrentenbetrag"
                Minsparrate.BackColor = Color.FromArgb(255, 160, 122)
                Minsparrate.Focus()
                Exit Sub
            End If
            Minsparrate.BackColor = Color.Empty
            TTs.BackColor = Color.Empty

            ' Reached only after all checks have passed.
            datok = True
            TTs.BackColor = Color.Empty
            TTs.Text = ""
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the result box and disables p, printing, PDF and Excel export. It is the reverse of
    ''' einblenden, except that it leaves the grid positions alone.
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

    ''' <summary>
    ''' Instead of being hidden, the unused grid is moved to a far-off point outside the form. The
    ''' active grid takes the shared position (6, 25). Label22 and Barwert are shown only when fg is
    ''' the active grid.
    ''' </summary>
    Private Sub einblenden()
        Try
            If Barwerttabelle_rechnen = False Then
                Label22.Visible = True
                Barwert.Visible = True
                fg.Location = New System.Drawing.Point(6, 25)
                fgT.Location = New System.Drawing.Point(10000, 10000)
            Else
                Label22.Visible = False
                Barwert.Visible = False
                fgT.Location = New System.Drawing.Point(6, 25)
                ' Puts fgT's selection on the top-left cell.
                fgT.Select(0, 0, 0, 0)
                fg.Location = New System.Drawing.Point(10000, 10000)
            End If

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
    ''' Sends Home and then Shift+End to select the current line of the focused box before Ctrl+X.
    ''' So the whole line is cut, not only what the user had selected.
    ''' </summary>
    Private Sub AusschneidenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AusschneidenToolStripMenuItem.Click
        System.Windows.Forms.SendKeys.Send("{home}")
        System.Windows.Forms.SendKeys.Send("+({end})")
        System.Windows.Forms.SendKeys.Send("^(X)")
    End Sub

    ''' <summary>
    ''' Works like the cut handler, but copies the whole current line.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        System.Windows.Forms.SendKeys.Send("{home}")
        System.Windows.Forms.SendKeys.Send("+({end})")
        System.Windows.Forms.SendKeys.Send("^(C)")
    End Sub

    ''' <summary>
    ''' Selects the whole current line first, so the pasted text replaces it instead of being
    ''' inserted.
    ''' </summary>
    Private Sub EinfügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EinfügenToolStripMenuItem.Click
        System.Windows.Forms.SendKeys.Send("{home}")
        System.Windows.Forms.SendKeys.Send("+({end})")
        System.Windows.Forms.SendKeys.Send("^(V)")
    End Sub

    Private Sub HilfeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HilfeToolStripMenuItem.Click
        ' Simulates F1 and waits for the keystroke to be processed, so the focused control's help
        ' handling runs.
        My.Computer.Keyboard.SendKeys("{F1}", True)
    End Sub

    Private Sub DruckenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DruckenToolStripMenuItem.Click
        drucken()
    End Sub

    ''' <summary>
    ''' Builds the footer, then the header, then opens a maximised print preview of the active grid.
    ''' The grid is fgG when Tableau_Zeigen is False; otherwise it is fg or fgT, matching the choice
    ''' in einblenden.
    ''' </summary>
    Private Sub drucken()
        Dim ps As System.Drawing.Printing.PrintDocument
        Dim pv As System.Windows.Forms.Form
        Try
            Me.Cursor = Cursors.WaitCursor
            ' docname is built once and reused in both the header and the footer.
            docname = toolname & Programmname & "     " & Dateiname
            Fußzeile = ""
            ' Each non-empty fgVW switch cell adds one line. Row 13 is different: it appends row
            ' 11 to the current line after " - ".
            If Convert.ToString(fgVW(14, 1)) <> "" Then
                Fußzeile = Fußzeile + ControlChars.Lf + docname
            End If

            If Convert.ToString(fgVW(15, 1)) <> "" Then
                Fußzeile = Fußzeile + ControlChars.Lf + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(13, 1)) <> "" Then
                Fußzeile = Fußzeile + " - " + fgVW(11, 1)
            End If
            If Convert.ToString(fgVW(16, 1)) <> "" Then
                Fußzeile = Fußzeile + ControlChars.Lf + fgVW(16, 1)
            End If
            ' The footer always ends with Fußtext, today's short date, and page placeholders for
            ' the grid's print routine, separated by two tabs. If only row 14 is set, the footer
            ' reads LF docname LF Fußtext LF date TAB TAB "Seite {0} / {1}".
            Fußzeile = Fußzeile + ControlChars.Lf + Fußtext + ControlChars.Lf + Format(Date.Now, "d") + ControlChars.Tab + ControlChars.Tab + "Seite {0} / {1}"

            Extra_Headline = ""
            ' The headline dialog opens modally only when row 22 holds "1". An empty entry leaves
            ' Extra_Headline empty.
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If
            Kopfzeile = ""
            ' A headline made only of spaces is ignored.
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = Extra_Headline
            End If

            If Convert.ToString(fgVW(17, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbLf + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile & vbLf & docname
            End If
            If Convert.ToString(fgVW(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbLf + fgVW(18, 1)
            End If
            If Convert.ToString(fgVW(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbLf + fgVW(19, 1)
            End If

            ' The trailing line feed separates the header from the grid.
            Kopfzeile = Kopfzeile & vbLf
            If Tableau_Zeigen = True Then
                If Barwerttabelle_rechnen = False Then

                    ' All three branches set up the preview window the same way: titled with the
                    ' document name and maximised.
                    pv = fg.PrintParameters.PrintPreviewDialog
                    pv.Text = toolname & Programmname & "     " & Dateiname
                    pv.StartPosition = FormStartPosition.Manual
                    pv.WindowState = FormWindowState.Maximized

                    ps = fg.PrintParameters.PrintDocument
                    With ps.DefaultPageSettings
                        ' PrintDocument margins are in hundredths of an inch. The larger bottom
                        ' margin gives room for the multi-line footer.
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        .Landscape = False
                    End With
                    fg.Select(0, 0, 0, 0)
                    fg.PrintParameters.HeaderFont = New Font("Tahoma", 10)
                    ' ShowPreviewDialog makes PrintGrid open the preview rather than send the grid
                    ' straight to the printer.
                    fg.PrintGrid(toolname & Programmname & "     " & Dateiname, C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)

                Else

                    pv = fgT.PrintParameters.PrintPreviewDialog
                    pv.Text = toolname & Programmname & "     " & Dateiname
                    pv.StartPosition = FormStartPosition.Manual
                    pv.WindowState = FormWindowState.Maximized

                    ps = fgT.PrintParameters.PrintDocument
                    With ps.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        .Landscape = False
                    End With
                    fgT.Select(0, 0, 0, 0)
                    fgT.PrintParameters.HeaderFont = New Font("Tahoma", 10)
                    fgT.PrintGrid(toolname & Programmname & "     " & Dateiname, C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
                End If
            Else

                ' This fgG branch is used whenever Tableau_Zeigen is False, whatever
                ' Barwerttabelle_rechnen holds.
                pv = fgG.PrintParameters.PrintPreviewDialog
                pv.Text = toolname & Programmname & "     " & Dateiname
                pv.StartPosition = FormStartPosition.Manual
                pv.WindowState = FormWindowState.Maximized

                ps = fgG.PrintParameters.PrintDocument
                With ps.DefaultPageSettings
                    .Margins.Left = 50
                    .Margins.Bottom = 180
                    .Landscape = False
                End With
                fgG.Select(0, 0, 0, 0)
                fgG.PrintParameters.HeaderFont = New Font("Tahoma", 10)
                fgG.PrintGrid(toolname & Programmname & "     " & Dateiname, C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
            End If

            ' The wait cursor is reset on both the normal path and the error path.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

End Class
