' Code-behind for the loan and leasing calculator form: it wires the tool strip and menu to new,
' open, save, print and close, and sets up the form on load. New and close run Änderungscheck
' first and go ahead only if the shared flag datenänderung is False afterwards; answering No
' clears it, so the unsaved edits are dropped. Results and export actions are hidden with
' ausblenden on load and after opening a file, and einblenden reverses this. When price, down
' payment or discount fields lose focus, the Nebenrechnung routines recompute the credit amount of
' the dealer-loan section and of the cash-purchase section. The combo handlers swap two group
' boxes into view by moving one onto and one off the visible area.
Partial Public Class Kfz_Finanzierung
    Inherits System.Windows.Forms.Form

#Region "F1 Toolstrip"

    Private Sub Änderungscheck()
        Try
            ' Moving focus to the tool strip makes the field being edited lose focus, so its
            ' LostFocus calculations run and its value is committed before the flag is checked.
            ToolStrip1.Focus()
            If datenänderung = True Then
                Dim Antwort As Object = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & vbCr & _
                "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & vbCr & vbCr & _
                "Möchten Sie nun speichern ?", MsgBoxStyle.YesNo, "Speichern")
                ' Callers test datenänderung after this call: No clears it so they proceed and
                ' discard edits, while a successful Yes lets them proceed too.
                If Antwort = MsgBoxResult.No Then
                    datenänderung = False
                ElseIf Antwort = MsgBoxResult.Yes Then
                    speichern()
                    ' speichern clears datenänderung only when the file was written; a failed or
                    ' cancelled save leaves it True, and the caller then neither clears nor closes.
                    If datenänderung = True Then Exit Sub
                End If
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ' ******* ausblenden *******
    Private Sub ausblenden()
        Try
            ' Results are hidden and print, PDF, Excel and p are disabled together, so nothing can
            ' be output until einblenden is called again.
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

    ' ******* einblenden *******
    Private Sub einblenden()
        Try
            ' Exact mirror of ausblenden: every control it hides or disables is shown or enabled
            ' here.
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

    Private Sub ToolStripButtonNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonNeu.Click
        Änderungscheck()
        ' Stops if the user chose to save and the flag is still set, so the form is not cleared
        ' over unsaved data.
        If datenänderung = True Then Exit Sub
        leeren()
    End Sub

    Private Sub NeuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuToolStripMenuItem.Click
        Änderungscheck()
        If datenänderung = True Then Exit Sub
        leeren()
    End Sub

    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click
        ' Focusing the tab control first commits the field being edited through its LostFocus
        ' handlers before saving.
        TabA.Focus()
        speichern()
    End Sub

    Private Sub SpeichernUnterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        TabA.Focus()
        speichern()
    End Sub

    Private Sub SpeichernUnterToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem1.Click
        speichernunter()
    End Sub

    Private Sub DruckenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DruckenToolStripMenuItem.Click
        drucken()
    End Sub

    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Änderungscheck()
        ' The form closes only when there are no pending changes or the user declined to save.
        If datenänderung = True Then Exit Sub
        Close()
    End Sub

    Private Sub RückgängigToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RückgängigToolStripMenuItem.Click
        ' Undoes the last edit of the focused field. Ctrl+Z is not sent, as it is this item's own
        ' shortcut and would only call this handler again.
        If TypeOf ActiveControl Is TextBoxBase Then CType(ActiveControl, TextBoxBase).Undo()
    End Sub

    Private Sub AusschneidenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AusschneidenToolStripMenuItem.Click
        ' Each edit command selects the focused box's line from Home to Shift+End before sending
        ' the clipboard shortcut, so cut, copy and paste act on the whole line; paste replaces its
        ' content.
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(X)")
    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(C)")
    End Sub

    Private Sub EinfügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EinfügenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(V)")
    End Sub

    Private Sub HilfeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HilfeToolStripMenuItem.Click
        ' Sending F1 and waiting lets HelpProvider1 open the help file set in Load, for whichever
        ' control has focus.
        My.Computer.Keyboard.SendKeys("{F1}", True)
    End Sub

#End Region

    Private Sub tabA_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabA.Click
        Try
            ' Enter is turned into Tab only while KeyPreview is on; on tab index 1 it is switched
            ' off so Enter reaches that page's controls, and any other tab turns it back on.
            Me.KeyPreview = True
            If TabA.SelectedIndex = 1 Then
                Me.KeyPreview = False
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub tabA_change(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabA.Deselected
        ' Leaving a tab clears the status text and its highlight colour so messages from one page
        ' do not show on another.
        TTs.Text = ""
        TTs.BackColor = Drawing.Color.Empty
    End Sub

    Private Sub Kfz_Finanzierung_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Cursor = Cursors.Default
            HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\Leasingrechner.chm"
            ' Adds the named cell styles "red" and "white" to fgH, so other code can apply them by
            ' name.
            Dim myStyle As C1.Win.C1FlexGrid.CellStyle = fgH.Styles.Add("red")
            myStyle.BackColor = Color.OrangeRed
            Dim myStyle1 As C1.Win.C1FlexGrid.CellStyle = fgH.Styles.Add("white")
            myStyle1.BackColor = Color.White
            ' Results stay hidden until a calculation shows them.
            ausblenden()
            Me.KeyPreview = True  'Key-Down-Abfrage

            '******************Tool-Tips*********************
            ToolTip1.SetToolTip(AK, "Anschaffungskosten, sofern ein Kredit über den Autohändler aufgenommen wird.")
            ToolTip1.SetToolTip(AK_B, "Anschaffungskosten, sofern ein Kredit über den Autohändler aufgenommen wird.")
            ToolTip1.SetToolTip(Anzahlung, "Der Teilbetrag von den Anschaffungskosten, der beim Kauf angezahlt wird.")
            ToolTip1.SetToolTip(Anzahlung_B, "Das Eigenkapital, daß beim Autokauf eingesetzt wird." & Chr(13) & _
            "Der Betrag sollte aus Vergleichsgründen identisch sein mit dem Anzahlungsbetrag bei ´Finanzierung über Autohändler´.")
            ToolTip1.SetToolTip(Rabatt, "Der Teil des Kaufpreises, der dem Käufer erlassen wird, wenn er den Kaufpreis sofort begleicht," & Chr(13) & _
            "ohne beim Autohändler einen Kredit aufzunehmen.")

            ToolTip1.SetToolTip(Ratenzahl, "Anzahl der Kreditraten")
            ToolTip1.SetToolTip(Ratenzahl_B, "Anzahl der Kreditraten")
            ToolTip1.SetToolTip(combo3, "p.m. : Zinssatz pro Monat = Standard bei Ratenkrediten!" & Chr(13) & _
            "p.a. : Zinssatz pro Jahr = 12 x Monatszins")
            ToolTip1.SetToolTip(Combo3b, "p.m. : Zinssatz pro Monat = Standard bei Ratenkrediten!" & Chr(13) & _
            "p.a. : Zinssatz pro Jahr = 12 x Monatszins")
            ToolTip1.SetToolTip(zins, "Zinssatz in %")
            ToolTip1.SetToolTip(zins_B, "Zinssatz in %")
            ToolTip1.SetToolTip(BebGeb, "Bearbeitungsgebühr in % des Kreditbetrags")
            ToolTip1.SetToolTip(BebGeb_B, "Bearbeitungsgebühr in % des Kreditbetrags")

            ToolTip1.SetToolTip(fgH, "Wenn Ihnen die Höhe der Kreditraten bekannt sind, geben Sie die Daten hier ein." + Chr(13) + Chr(13) + _
            "Beispiel: 1. Rate 250 € anschließend 46 Folgeraten je 265 € und eine Schlussrate über 3000 €." + Chr(13) + Chr(13) + _
            "Eingaben:" + Chr(13) + "von 1.Rate bis 1.Rate : 250 €" + Chr(13) + _
                            "von 2.Rate bis 47.Rate 265 €" + Chr(13) + _
                            "von 48.Rate bis 48.Rate 3000 €")

            ToolTip1.SetToolTip(fgB, "Wenn Ihnen die Höhe der Kreditraten bekannt sind, geben Sie die Daten hier ein." + Chr(13) + Chr(13) + _
            "Beispiel: 1. Rate 250 € anschließend 46 Folgeraten je 265 € und eine Schlussrate über 3000 €." + Chr(13) + Chr(13) + _
            "Eingaben:" + Chr(13) + "von 1.Rate bis 1.Rate : 250 €" + Chr(13) + _
                            "von 2.Rate bis 47.Rate 265 €" + Chr(13) + _
                            "von 48.Rate bis 48.Rate 3000 €")
            ToolTip1.SetToolTip(Combo2, "Zeitlicher Abstand der zwischen 2 Kreditraten liegt. Die Angabe erfolgt in Monaten.")
            ToolTip1.SetToolTip(Combo2B, "Zeitlicher Abstand der zwischen 2 Kreditraten liegt. Die Angabe erfolgt in Monaten.")
            ToolTip1.SetToolTip(Combo7, "Zeitlicher Abstand der zwischen 2 Kreditraten liegt. Die Angabe erfolgt in Monaten.")
            ToolTip1.SetToolTip(Combo7b, "Zeitlicher Abstand der zwischen 2 Kreditraten liegt. Die Angabe erfolgt in Monaten.")
            ToolTip1.SetToolTip(Combo6, "Vorschüssig:" + Chr(13) & _
            "Die 1. Kreditrate wird sofort mit der Autoübergabe fällig." + Chr(13) & _
            "Nachschüssig:" + Chr(13) & _
            "Die erste Kreditrate wird eine Zahlungsperiode (in der Regel 1 Monat) nach der Autoübergabe fällig.")
            ToolTip1.SetToolTip(Combo6b, "Vorschüssig:" + Chr(13) & _
            "Die 1. Kreditrate wird sofort mit der Autoübergabe fällig." + Chr(13) & _
            "Nachschüssig:" + Chr(13) & _
            "Die erste Kreditrate wird eine Zahlungsperiode (in der Regel 1 Monat) nach der Autoübergabe fällig.")
            ToolTip1.SetToolTip(Combo8, "Vorschüssig:" + Chr(13) & _
            "Die 1. Kreditrate wird sofort mit der Autoübergabe fällig." + Chr(13) & _
            "Nachschüssig:" + Chr(13) & _
            "Die erste Kreditrate wird eine Zahlungsperiode (in der Regel 1 Monat) nach der Autoübergabe fällig.")
            ToolTip1.SetToolTip(Combo8b, "Vorschüssig:" + Chr(13) & _
            "Die 1. Kreditrate wird sofort mit der Autoübergabe fällig." + Chr(13) & _
            "Nachschüssig:" + Chr(13) & _
            "Die erste Kreditrate wird eine Zahlungsperiode (in der Regel 1 Monat) nach der Autoübergabe fällig.")
            ' fgVW(12,1) selects the tooltip mode: empty or 0 shows tips for 32 s after 0.5 s, 1
            ' for 5 s after 50 ms, 2 switches them off; any other value keeps the defaults.
            If fgVW(12, 1) = "" Then
                ToolTip1.Active = True
                ' AutomaticDelay is set first because setting it resets the other three delays,
                ' which are then overwritten with the explicit values.
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 32000
                ToolTip1.InitialDelay = 500
                ToolTip1.ReshowDelay = 100
            ElseIf fgVW(12, 1) = 0 Then
                ToolTip1.Active = True
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 32000
                ToolTip1.InitialDelay = 500
                ToolTip1.ReshowDelay = 100
            ElseIf fgVW(12, 1) = 1 Then
                ToolTip1.Active = True
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 5000
                ToolTip1.InitialDelay = 50
                ToolTip1.ReshowDelay = 100
            ElseIf fgVW(12, 1) = 2 Then
                ToolTip1.Active = False
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 0
                ToolTip1.InitialDelay = 0
                ToolTip1.ReshowDelay = 0
            End If
            ' If anything above throws, the Catch shows the message and leeren is skipped, so the
            ' form is not cleared on load.
            leeren()
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub Form1_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Needs KeyPreview set to True so the form sees the key before the control does.
        If e.KeyCode = Keys.Enter Then 'return = VK_ENTER
            ' Moves forward to the next control in tab order; Handled stops the control's own
            ' Enter handling.
            ProcessTabKey(True)     'eine TextBox weiter
            e.Handled = True
        End If
    End Sub

    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        öffnen()
        ausblenden()
    End Sub


#Region "2.) Listfocus-Prozeduren   Rechenblatt"

    Private Sub LOF1_lostfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles AK.LostFocus, Anzahlung.LostFocus
        ' AK losing focus fires both this handler and Lof2, so both sections are recomputed.
        Nebenrechnung_1()
    End Sub
    Private Sub Lof2_lostfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
Handles AK.LostFocus
        Nebenrechnung_2()
    End Sub
    Private Sub Lof3_lostfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Anzahlung_B.LostFocus, AK_B.LostFocus, Rabatt.LostFocus
        Nebenrechnung_3()
    End Sub
    Private Sub Nebenrechnung_1()
        ' Empty fields are set to 0 so the subtraction always has numbers; no check stops a
        ' negative result when the down payment exceeds the price.
        If AK.Text = "" Then AK.Value = 0
        If Anzahlung.Text = "" Then Anzahlung.Value = 0
        ' Example: AK 20000 and Anzahlung 5000 give Kreditbedarf 15000.
        Kreditbedarf.Value = AK.Value - Anzahlung.Value
    End Sub
    Private Sub Nebenrechnung_2()
        If AK.Text = "" Then AK.Value = 0
        ' Copies the dealer price into the cash-purchase section so both sections compare the same
        ' price, then recomputes that section.
        AK_B.Value = AK.Value
        Nebenrechnung_3()
    End Sub
    Private Sub Nebenrechnung_3()
        If AK_B.Text = "" Then AK_B.Value = 0
        If Anzahlung_B.Text = "" Then Anzahlung_B.Value = 0
        If Rabatt.Text = "" Then Rabatt.Value = 0
        ' Example: AK_B 20000, Rabatt 1000 and Anzahlung_B 5000 give Kreditbedarf_B 14000.
        Kreditbedarf_B.Value = AK_B.Value - Rabatt.Value - Anzahlung_B.Value
    End Sub

#End Region

#Region "3.) HEADER Finanzierung / Leasing *********************************************"

    Private Sub Combo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo1.SelectedIndexChanged
        ' Collapses the fgH selection to the top-left cell before the layout switches.
        fgH.Select(0, 0, 0, 0)
        Select Case Combo1.SelectedIndex
            Case 0
                ' The unused box is moved to 10000,10000, off the visible area, rather than
                ' hidden; index 0 shows GroupBox4 and index 1 shows GroupBox3, and any other index
                ' leaves both where they are.
                GroupBox3.Location = New Point(10000, 10000)
                GroupBox4.Location = New Point(3, 47)
            Case 1
                GroupBox3.Location = New Point(3, 47)
                GroupBox4.Location = New Point(10000, 10000)
        End Select
    End Sub

#End Region

#Region "3b.) Variablen Header Finanzierung / Leasing *********************************************"

    Private Sub Combo1B_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo1B.SelectedIndexChanged
        ' Same swap as Combo1 for the second section, using fgB, GroupBox3b and GroupBox4b.
        fgB.Select(0, 0, 0, 0)
        Select Case Combo1B.SelectedIndex
            Case 0
                GroupBox3b.Location = New Point(10000, 10000)
                GroupBox4b.Location = New Point(3, 47)
            Case 1
                GroupBox3b.Location = New Point(3, 47)
                GroupBox4b.Location = New Point(10000, 10000)
        End Select
    End Sub

    Private Sub zahl(ByRef inhalt As String, ByVal e As String)
        ' Only the first character of e is tested for code 8 and e must not be empty, or Asc
        ' throws; inhalt is ByRef, so the caller's string is changed in place.
        If Asc(e) = 8 Then ' BACKSPACE=8
            ' Backspace drops the last character, for example "123" becomes "12"; an empty string
            ' stays empty.
            If Len(inhalt) > 0 Then inhalt = inhalt.Substring(0, Len(inhalt) - 1)
        Else
            ' Any other input is appended as a whole, for example "12" with "3" becomes "123".
            inhalt = inhalt + e
        End If
    End Sub

#End Region

End Class
