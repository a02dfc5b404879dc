' Runs the window for the minimum-discount calculation: it resets the inputs, asks about unsaved
' changes, handles the menu and toolbar, sets up the window on load and checks the input before
' saving. The flag datenänderung holds the unsaved state and datok holds the result of the last
' check or save. New, Exit and Änderungscheck work through those two flags. ausblenden and
' einblenden switch the result boxes and the output commands together. Moving the focus fires the
' LostFocus handlers, which recompute Kreditbedarf, so several handlers move the focus before they
' act.
Imports C1.Win.C1FlexGrid

Partial Public Class Mindestrabatt
    Inherits System.Windows.Forms.Form

#Region "Leeren"

    ''' <summary>
    ''' Puts the window back to a blank state: first tab, outputs hidden, flag cleared, no file
    ''' name, numbers at zero, every combo on its first entry and the grid data emptied. Load calls
    ''' it, and so do both New handlers once Änderungscheck lets them go on.
    ''' </summary>
    Private Sub leeren()
        Try
            EG.Focus()
            TabA.SelectedIndex = 0
            ausblenden()
            Text = "Mindestrabatt " & Programmname
            ' A freshly reset form counts as unchanged, so the next New or Exit does not ask to
            ' save.
            datenänderung = False
            Dateiname = ""
            AK.Value = 0
            Anzahlung.Value = 0
            Kreditbedarf.Value = 0
            Combo1.SelectedIndex = 0
            Ratenzahl.Value = 0
            Combo2.SelectedIndex = 0
            combo3.SelectedIndex = 0
            zins.Value = 0
            BebGeb.Value = 0
            Combo4.SelectedIndex = 0
            Combo6.SelectedIndex = 0
            Combo7.SelectedIndex = 0
            Combo8.SelectedIndex = 0
            EziB.Value = 0
            Notiz.Value = ""
            ' Both loops start at 1, so the fixed header row and header column of fgH keep their
            ' captions and only data cells are emptied.
            For i = 1 To fgH.Rows.Count - 1
                For j = 1 To fgH.Cols.Count - 1
                    fgH(i, j) = ""
                Next j
            Next i
            ' Moves the grid selection to the header corner so that no data cell stays selected
            ' after the reset.
            fgH.Select(0, 0, 0, 0)
            Combo5.SelectedIndex = 0
            ' An ImageIndex of -1 takes the icon off the second tab page.
            TabA.TabPages(1).ImageIndex = -1
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
#End Region

#Region "Änderungscheck"
    ''' <summary>
    ''' Yes saves first. If saving fails (datok False) or is cancelled, the flag stays set and the
    ''' method returns. After a successful save the flag is cleared. No clears the flag so the
    ''' caller can go on and discard the input.
    ''' </summary>
    Private Sub Änderungscheck()
        Try
            ' Moving the focus off the current field fires its LostFocus handlers, such as the
            ' Kreditbedarf calculation, before the question is asked.
            ToolStrip1.Focus()
            ' When nothing changed, no dialog appears and the flag stays False, so the calling
            ' handler goes on.
            If datenänderung = True Then
                Dim dateicheck As Object
                dateicheck = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des " & _
                        "Programms verloren." & vbCr & "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & _
                        vbCr & vbCr & "Möchten Sie nun speichern ?", vbYesNo, "Speichern")
                If dateicheck = vbNo Then
                    datenänderung = False
                    Exit Sub
                ElseIf dateicheck = vbYes Then
                    speichern()
                    ' Or evaluates both sides. Leaving the flag True here is what makes New and
                    ' Exit stop after this call.
                    If datok = False Or datenänderung = True Then Exit Sub
                    datenänderung = False
                End If
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
#End Region

#Region "Mindestrabatt - Ergebnis- und Drucktasten aus- und einblenden"
    ''' <summary>
    ''' Hides both result boxes and disables p, print, PDF and Excel export, so nothing can be
    ''' output while no current result is shown. einblenden below reverses exactly these six
    ''' settings.
    ''' </summary>
    Private Sub ausblenden()
        Try
            ErgBox1.Visible = False
            ErgBox2.Visible = False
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
            ErgBox1.Visible = True
            ErgBox2.Visible = True
            p.Enabled = True
            DruckenToolStripMenuItem.Enabled = True
            PDF_Export.Enabled = True
            ToolStripExcel.Enabled = True
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
#End Region

#Region "Mindestrabatt - Menüleiste"

    ''' <summary>
    ''' New from the toolbar: if the flag is still True after Änderungscheck, the user's data was
    ''' not saved and the reset is skipped.
    ''' </summary>
    Private Sub ToolStripButtonNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonNeu.Click
        Änderungscheck()
        If datenänderung = True Then Exit Sub
        leeren()
    End Sub

    ''' <summary>
    ''' Menu version of New, with the same guard as the toolbar button.
    ''' </summary>
    Private Sub NeuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuToolStripMenuItem.Click
        Änderungscheck()
        If datenänderung = True Then Exit Sub
        leeren()
    End Sub

    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click
        ' Moving the focus to TabA first fires the LostFocus handlers of the edited field, so
        ' derived values such as Kreditbedarf are current when speichern runs.
        TabA.Focus()
        speichern()
    End Sub

    Private Sub SpeichernUnterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        TabA.Focus()
        speichern()
    End Sub

    ''' <summary>
    ''' Save As calls speichernunter directly, without the focus move used by the plain save
    ''' handlers.
    ''' </summary>
    Private Sub SpeichernUnterToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem1.Click
        speichernunter()
    End Sub

    Private Sub DruckenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DruckenToolStripMenuItem.Click
        drucken()
    End Sub

    ''' <summary>
    ''' Closes only when Änderungscheck left no unsaved changes: No answered, or a save that ended
    ''' with datok True and the flag cleared.
    ''' </summary>
    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Änderungscheck()
        If datenänderung = True Then Exit Sub
        Close()
    End Sub

    Private Sub RückgängigToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RückgängigToolStripMenuItem.Click
        ' Undoes the last edit of the focused field. Ctrl+Z is not sent, as it is this item's own
        ' shortcut and would only call this handler again.
        If TypeOf ActiveControl Is TextBoxBase Then CType(ActiveControl, TextBoxBase).Undo()
    End Sub

    ''' <summary>
    ''' Sends Home and then Shift+End to select the whole line of the focused control before Ctrl+X.
    ''' Cut therefore always takes the full field content, not the user's current selection.
    ''' </summary>
    Private Sub AusschneidenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AusschneidenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(X)")
    End Sub

    ''' <summary>
    ''' Copy works like cut: it selects the whole line of the focused field with Home and Shift+End,
    ''' then sends Ctrl+C.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(C)")
    End Sub

    ''' <summary>
    ''' Paste first selects the whole line, so Ctrl+V replaces the entire field content instead of
    ''' inserting at the caret.
    ''' </summary>
    Private Sub EinfügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EinfügenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(V)")
    End Sub

    Private Sub HilfeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HilfeToolStripMenuItem.Click
        ' Sends F1 and waits for it to be processed. HelpProvider1, whose help file is set in
        ' Load, then opens help for the focused control.
        My.Computer.Keyboard.SendKeys("{F1}", True)
    End Sub

#End Region

#Region "TabA click und Change"
    ''' <summary>
    ''' KeyPreview is turned off while tab 1 is selected, so Form1_Keydown stops turning Return into
    ''' Tab there. Clicking any other tab turns it on again.
    ''' </summary>
    Private Sub tabA_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabA.Click
        Try
            KeyPreview = True
            If TabA.SelectedIndex = 1 Then
                KeyPreview = False
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub tabA_change(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabA.Deselected
        ' Clears the status message and its colour when a tab is left, so a datcheck error does
        ' not stay on screen on the next tab.
        TTs.Text = ""
        TTs.BackColor = Color.Empty
    End Sub
#End Region

#Region "Mindestrabatt-Laden"

    ''' <summary>
    ''' Sets up the window once: help file path, the grid styles "red" and "white" used by datcheck
    ''' and fgH_Keydown, hidden outputs, Return-as-Tab handling, tooltips and their timing. It ends
    ''' with leeren.
    ''' </summary>
    Private Sub Kfz_Finanzierung_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Cursor = Cursors.Default
            ' The compiled help file is expected in the program's own directory.
            HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\Leasingrechner.chm"

            'Farbe im Grid
            Dim st = fgH.Styles.Add("red")
            st.BackColor = Color.OrangeRed
            Dim wh = fgH.Styles.Add("white")
            wh.BackColor = Color.White

            ausblenden()
            KeyPreview = True
            ToolTip1.SetToolTip(AK, "Anschaffungskosten, sofern ein Kredit über den Autohändler aufgenommen wird.")
            ToolTip1.SetToolTip(Anzahlung, "Der Teilbetrag von den Anschaffungskosten, der beim Kauf angezahlt wird.")
            ToolTip1.SetToolTip(Ratenzahl, "Anzahl der Kreditraten")
            ToolTip1.SetToolTip(combo3, "p.m. : Zinssatz pro Monat = Standard bei Ratenkrediten!" & Chr(13) &
            "p.a. : Zinssatz pro Jahr = 12 x Monatszins")
            ToolTip1.SetToolTip(zins, "Zinssatz in %")
            ToolTip1.SetToolTip(BebGeb, "Bearbeitungsgebühr in % des Kreditbetrags")
            ToolTip1.SetToolTip(fgH, "Wenn Ihnen die Höhe der Kreditraten bekannt sind, geben Sie die Daten hier ein." & vbCr &
             vbCr & "Beispiel: 1. Rate 250 € anschließend 46 Folgeraten je 265 € und eine" &
             " Schlussrate über 3000 €." & vbCr & vbCr & "Eingaben:" & vbCr & "von 1.Rate bis 1.Rate : 250 €" & vbCr &
             "von 2.Rate bis 47.Rate 265 €" & vbCr &
             "von 48.Rate bis 48.Rate 3000 €")
            ToolTip1.SetToolTip(Combo2, "Zeitlicher Abstand der zwischen 2 Kreditraten liegt. Die Angabe erfolgt in Monaten.")
            ToolTip1.SetToolTip(Combo7, "Zeitlicher Abstand der zwischen 2 Kreditraten liegt. Die Angabe erfolgt in Monaten.")
            ToolTip1.SetToolTip(Combo6, "Vorschüssig:" & vbCr & "Die 1. Kreditrate wird sofort mit der Autoübergabe fällig." &
            vbCr & "Nachschüssig:" & vbCr & "Die erste Kreditrate wird eine Zahlungsperiode (in der Regel 1 Monat) nach der Autoübergabe fällig.")

            ToolTip1.SetToolTip(Combo8, "Vorschüssig:" & vbCr & "Die 1. Kreditrate wird sofort mit der Autoübergabe fällig." &
            vbCr & "Nachschüssig:" & vbCr & "Die erste Kreditrate wird eine Zahlungsperiode (in der Regel 1 Monat) nach der Autoübergabe fällig.")
            ToolTip1.SetToolTip(EziB, "Der Effektivzinssatz des Bankkredites.")

            ' Cell (12,1) of fgVW picks the tooltip timing. Empty or 0 gives long tips (32 s
            ' display, 0.5 s delay), 1 gives short tips (5 s display, 50 ms delay) and 2 turns
            ' tooltips off. Any other value keeps the current ToolTip1 settings. The empty test
            ' comes first, so the numeric comparisons only see a filled cell.
            If CStr(fgVW.Item(12, 1)) = "" Then
                ToolTip1.Active = True
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 32000
                ToolTip1.InitialDelay = 500
                ToolTip1.ReshowDelay = 100
            ElseIf fgVW.Item(12, 1) = 0 Then
                ToolTip1.Active = True
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 32000
                ToolTip1.InitialDelay = 500
                ToolTip1.ReshowDelay = 100
            ElseIf fgVW.Item(12, 1) = 1 Then
                ToolTip1.Active = True
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 5000
                ToolTip1.InitialDelay = 50
                ToolTip1.ReshowDelay = 100
            ElseIf fgVW.Item(12, 1) = 2 Then
                ToolTip1.Active = False
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 0
                ToolTip1.InitialDelay = 0
                ToolTip1.ReshowDelay = 0
            End If

            leeren()

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

#End Region

#Region "Untersuchung nach KeyDown - Return-Taste = Tab-Taste"

    ''' <summary>
    ''' Only works while KeyPreview is True. Return moves the focus forward like Tab, and Handled
    ''' stops the Return from reaching the control. The focus change also fires the field's
    ''' LostFocus calculation.
    ''' </summary>
    Private Sub Form1_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Return Then
            ProcessTabKey(True)
            e.Handled = True
        End If
    End Sub

#End Region

#Region "Menüpunkte anwählen - Flächen öffnen und leeren"
    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        öffnen()
        ' After öffnen the result boxes and output commands are hidden, so they stay off until
        ' einblenden turns them on again.
        ausblenden()
    End Sub
#End Region

#Region "Nebenberechnung"
    ''' <summary>
    ''' Leaving AK or Anzahlung recalculates Kreditbedarf. Leaving AK also fires Lof2_lostfocus
    ''' below.
    ''' </summary>
    Private Sub LOF1_lostfocus(ByVal sender As Object, ByVal e As EventArgs) Handles Anzahlung.LostFocus, AK.LostFocus
        Nebenrechnung_1()
    End Sub

    Private Sub Lof2_lostfocus(ByVal sender As Object, ByVal e As EventArgs) Handles AK.LostFocus
        Nebenrechnung_2()
    End Sub

    Private Sub Nebenrechnung_1()
        ' Empty fields count as 0. Example: AK 30000 and Anzahlung 5000 give Kreditbedarf 25000.
        If AK.Text = "" Then AK.Value = 0
        If Anzahlung.Text = "" Then Anzahlung.Value = 0
        Kreditbedarf.Value = AK.Value - Anzahlung.Value
    End Sub

    ''' <summary>
    ''' Only turns an empty AK into 0. Nebenrechnung_1 does this as well.
    ''' </summary>
    Private Sub Nebenrechnung_2()
        If AK.Text = "" Then AK.Value = 0
    End Sub
#End Region

#Region "Combo1 - GroupBox3 und GroupBox 4 aus- einblenden"
    ''' <summary>
    ''' Index 0 shows GroupBox4 and index 1 shows GroupBox3. The other box is moved far outside the
    ''' visible area instead of being hidden. Index 0 goes with the grid checks in datcheck and
    ''' index 1 with the Ratenzahl checks.
    ''' </summary>
    Private Sub Combo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo1.SelectedIndexChanged
        fgH.Select(0, 0, 0, 0)
        Select Case Combo1.SelectedIndex
            Case Is = 0
                GroupBox3.Location = New Point(10000, 10000)
                GroupBox4.Location = New Point(3, 47)
            Case Is = 1
                GroupBox3.Location = New Point(3, 47)
                GroupBox4.Location = New Point(10000, 10000)
        End Select
    End Sub
#End Region

#Region "Zahl Eingabe"
    ''' <summary>
    ''' Edits a string the way a keystroke would. Character code 8 (Backspace) removes the last
    ''' character if there is one, and any other character is appended. Example: "12" with "3"
    ''' becomes "123", then Backspace gives "12" again.
    ''' </summary>
    Private Sub zahl(ByRef inhalt As String, ByVal e As String)
        If Asc(e) = 8 Then
            If Len(inhalt) > 0 Then inhalt = inhalt.Substring(0, Len(inhalt) - 1)
        Else
            inhalt = inhalt + e
        End If
    End Sub
#End Region

#Region "datcheck"
    ''' <summary>
    ''' Checks the input in a fixed order. The first failure selects tab 0, shows a message in TTs,
    ''' colours the status and usually the field, and leaves with datok False. datok becomes True
    ''' only after every check passes. An exception also leaves it False.
    ''' </summary>
    Private Sub datcheck()
        Try
            Dim rng As C1.Win.C1FlexGrid.CellRange = fgH.GetCellRange(fgH.Row, 1, fgH.Row, fgH.Cols.Count - 1)
            ' Set to False first, so any early Exit Sub or exception reports failure.
            datok = False
            TTs.Text = ""
            If AK.Text = "" Then AK.Value = 0
            If Anzahlung.Text = "" Then Anzahlung.Value = 0
            If Ratenzahl.Text = "" Then Ratenzahl.Value = 0
            If EziB.Text = "" Then EziB.Value = 0

            ' Comes before the AK = 0 check, so an empty form shows this message. Example: AK
            ' 20000 with Anzahlung 20000 gives 0 and is rejected.
            If AK.Value - Anzahlung.Value <= 0 Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Die Anzahlung muss kleiner sein als die Anschaffungskosten."
                Anzahlung.BackColor = Color.FromArgb(255, 160, 122)
                Anzahlung.Focus()
                Exit Sub
            Else
                Anzahlung.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
            End If

            ' With Combo1 on index 1, at least 2 instalments are required.
            If Combo1.SelectedIndex = 1 And Ratenzahl.Value < 2 Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Anzahl Mindestraten = 2"""
                Ratenzahl.BackColor = Color.FromArgb(255, 160, 122)
                Ratenzahl.Focus()
                Exit Sub
            Else
                Ratenzahl.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
            End If

            If AK.Value = 0 Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Geben Sie bitte die Anschaffungskosten ein."
                AK.BackColor = Color.FromArgb(255, 160, 122)
                AK.Focus()
                Exit Sub
            Else
                AK.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
            End If

            ' In grid mode each row gives instalment "from" (column 1), "to" (column 2) and an
            ' amount (column 3). Four passes follow: row completeness, from not above to, rows in
            ' gapless order, and a total that covers Kreditbedarf.
            If Combo1.SelectedIndex = 0 Then
                ' Counts the filled cells per row: 3 means complete and 0 means empty. A first
                ' instalment of 0 counts as unfilled. Every row is checked; a partly filled row is
                ' marked red and ends validation.
                Dim z As Short
                For i = 1 To fgH.Rows.Count - 1
                    z = 0
                    ' AndAlso keeps the comparison with 0 away from an empty cell.
                    If fgH(i, 1) <> "" AndAlso fgH(i, 1) <> 0 Then z += 1
                    If fgH(i, 2) <> "" Then z += 1
                    If fgH(i, 3) <> "" Then z += 1
                    If z = 3 Or z = 0 Then
                        rng = fgH.GetCellRange(i, 1, i, fgH.Cols.Count - 1)
                        rng.Style = fgH.Styles("White")
                        Continue For
                    Else
                        rng = fgH.GetCellRange(i, 1, i, fgH.Cols.Count - 1)
                        rng.Style = fgH.Styles("red")
                        TabA.SelectedIndex = 0
                        TTs.BackColor = Color.FromArgb(255, 160, 122)
                        TTs.Text = "Die Zeile enthält unvollständige Eingaben"
                        Exit Sub
                    End If
                Next
                ' Second pass: a row's to value may not be smaller than its from value. Example: 2
                ' to 47 passes, while 47 to 2 marks the to cell red.
                For i = 1 To fgH.Rows.Count - 1
                    If fgH(i, 1) <> "" Then
                        If CInt(fgH(i, 2)) < CInt(fgH(i, 1)) Then
                            TabA.SelectedIndex = 0
                            TTs.BackColor = Color.FromArgb(255, 160, 122)
                            TTs.Text = "Der Wert in der 2. Spalte darf nicht kleiner sein als der Wert in der 1. Spalte !"
                            rng = fgH.GetCellRange(i, 2, i, 2)
                            rng.Style = fgH.Styles("red")
                            fgH.Select(0, 0, 0, 0)
                            Exit Sub
                        Else
                            rng = fgH.GetCellRange(1, 1, 1, fgH.Cols.Count - 1)
                            rng.Style = fgH.Styles("white")
                            TTs.BackColor = Color.Empty
                        End If
                    End If
                Next
                ' Third pass: from row 2 on, a filled row must start one after the previous row's
                ' end. Example: after 2 to 47 the next row must start at 48, and the message shows
                ' that expected value.
                For i = 2 To fgH.Rows.Count - 1
                    If fgH(i, 1) <> "" Then
                        If CInt(fgH(i, 1)) <> CInt(1 + fgH(i - 1, 2)) Then
                            TabA.SelectedIndex = 0
                            TTs.BackColor = Color.FromArgb(255, 160, 122)
                            TTs.Text = "Der Wert ist unplausibel. Er müsste " & CStr(1 + fgH(i - 1, 2)) & " betragen."
                            rng = fgH.GetCellRange(i, 1, i, 1)
                            rng.Style = fgH.Styles("red")
                            fgH.Select(0, 0, 0, 0)
                            Exit Sub
                        Else
                            rng = fgH.GetCellRange(1, 1, 1, fgH.Cols.Count - 1)
                            rng.Style = fgH.Styles("white")
                            TTs.BackColor = Color.Empty
                        End If
                    End If
                Next
                ' Each filled row adds (to − from + 1) × amount. The tooltip example gives 1×250 +
                ' 46×265 + 1×3000 = 15440, and that total must be at least Kreditbedarf.
                Dim r As Double = 0
                For i = 1 To fgH.Rows.Count - 1
                    If fgH(i, 1) <> "" Then r = r + (1 + CInt(fgH(i, 2)) - CInt(fgH(i, 1))) * CDbl(fgH(i, 3))
                Next
                If r < Kreditbedarf.Value Then
                    TabA.SelectedIndex = 0
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Der Betrag der Gesamtraten beträgt: " & r & " €. Das ist geringer als der Kreditbedarf."
                    rng = fgH.GetCellRange(1, 1, 1, fgH.Cols.Count - 1)
                    rng.Style = fgH.Styles("red")
                    fgH.Select(0, 0, 0, 0)
                    Exit Sub
                Else
                    rng = fgH.GetCellRange(1, 1, 1, fgH.Cols.Count - 1)
                    rng.Style = fgH.Styles("white")
                    TTs.BackColor = Color.Empty
                End If
            Else
                If Ratenzahl.Value = 0 Then
                    TabA.SelectedIndex = 0
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Geben Sie bitte die Anzahl der Leasingraten an."
                    Ratenzahl.BackColor = Color.FromArgb(255, 160, 122)
                    Ratenzahl.Focus()
                    Exit Sub
                Else
                    Ratenzahl.BackColor = Color.Empty
                    TTs.BackColor = Color.Empty
                End If
            End If
            ' Reached only when no check ended the method early.
            datok = True
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
#End Region

#Region "Check, ob valide Daten eingegeben wurden"

    ''' <summary>
    ''' Delete empties every data cell of the current row and resets its style to white. It then
    ''' passes the grid and column 1 to sortiergrid_Zahl. Errors are shown in the status text
    ''' instead of a message box.
    ''' </summary>
    Public Sub fgH_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgH.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                For i = 1 To fgH.Cols.Count - 1
                    fgH(fgH.Row, i) = ""
                Next
                Dim rng As CellRange = fgH.GetCellRange(fgH.Row, 1, fgH.Row, fgH.Cols.Count - 1)
                rng.Style = fgH.Styles("white")
                sortiergrid_Zahl(fgH, 1)
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

#End Region

End Class
