' Sets up the leasing form and handles a few small input events. On load it points help at a file
' next to the program, registers two grid cell styles, and calls ausblenden and leeren. It then
' attaches German tooltip texts and picks the tooltip timing from a setting stored in fgVW. Other
' handlers mark the notes tab when a note exists, show check1 for certain month-end dates, and
' turn Enter into Tab navigation. Closing through the menu runs Änderungscheck first. Any
' exception in these handlers is shown as a "Fehler:" message box instead of being passed on.
Partial Public Class Leasing_Restwert
    Inherits System.Windows.Forms.Form

    Private Sub Ratensparen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Cursor = Cursors.Default
            ' The help file is looked up in the folder of the running executable, so
            ' Leasingrechner.chm must be shipped beside it.
            HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\Leasingrechner.chm"
            ' Registers the named styles "red" (OrangeRed) and "white" on fgGewSt, so other code
            ' can apply them to cells by name.
            Dim sty As C1.Win.C1FlexGrid.CellStyle : sty = fgGewSt.Styles.Add("red") : sty.BackColor = Color.OrangeRed
            Dim sty2 As C1.Win.C1FlexGrid.CellStyle : sty2 = fgGewSt.Styles.Add("white") : sty2.BackColor = Color.White
            ' Combo1 is set to its first entry before leeren runs, so the form starts from a known
            ' selection.
            ausblenden()
            ' KeyPreview lets the form see KeyDown before the focused control does; Form1_Keydown
            ' depends on this to catch Enter.
            Me.KeyPreview = True
            Combo1.SelectedIndex = 0
            leeren()

            ' Each group box and its radio buttons get the same text, so the hint appears
            ' whichever of these controls the pointer rests on.
            ToolTip1.SetToolTip(AK, "Der Betrag, den Sie bei Kauf (statt Leasing) für den Leasinggegenstand zahlen müssten.")
            ToolTip1.SetToolTip(AK_Datum, "Das Datum, an dem Ihnen der Leasinggegenstand überlassen wird.")
            ToolTip1.SetToolTip(Sz, "Sonderzahlung. Ein Betrag, der zum Zeitpunkt der Anschaffung zusätzlich zu den Leasingraten einmalig gezahlt werden muss.")
            ToolTip1.SetToolTip(Leasingrate, "Der laufende, monatlich zu entrichtende Leasingbetrag.")
            ToolTip1.SetToolTip(Ratenzahl, "Anzahl der insgesamt zu entrichtenden, laufenden Leasingraten.")
            ToolTip1.SetToolTip(combo2, "Zeitlicher Zahlungsabstand der Leasingraten in Monaten.")
            ToolTip1.SetToolTip(GroupBox7, "Bei der Berechnung des Gewerbeertrages gilt ab 2008:" & Chr(13) & "Der Gewerbeertrag wird um 20% des Leasingaufwands für bewegliche Wirtschaftsgüter" & Chr(13) & "und um 50% (65% bis 2009) des Leasingaufwands für unbewegliche Wirtschaftsgüter erhöht." & Chr(13) & "Sofern durch diesen Leasingvertrag der Hinzurechnungsfreibetrag gem. § 8 GewStG" & Chr(13) & "von 100.000 € überschritten wird, spielt die Unterscheidung eine Rolle.")
            ToolTip1.SetToolTip(rb7, "Bei der Berechnung des Gewerbeertrages gilt ab 2008:" & Chr(13) & "Der Gewerbeertrag wird um 20% des Leasingaufwands für bewegliche Wirtschaftsgüter" & Chr(13) & "und um 50% (65% bis 2009) des Leasingaufwands für unbewegliche Wirtschaftsgüter erhöht." & Chr(13) & "Sofern durch diesen Leasingvertrag der Hinzurechnungsfreibetrag gem. § 8 GewStG" & Chr(13) & "von 100.000 € überschritten wird, spielt die Unterscheidung eine Rolle.")
            ToolTip1.SetToolTip(rb8, "Bei der Berechnung des Gewerbeertrages gilt ab 2008:" & Chr(13) & "Der Gewerbeertrag wird um 20% des Leasingaufwands für bewegliche Wirtschaftsgüter" & Chr(13) & "und um 50% (65% bis 2009) des Leasingaufwands für unbewegliche Wirtschaftsgüter erhöht." & Chr(13) & "Sofern durch diesen Leasingvertrag der Hinzurechnungsfreibetrag gem. § 8 GewStG" & Chr(13) & "von 100.000 € überschritten wird, spielt die Unterscheidung eine Rolle.")
            ToolTip1.SetToolTip(GroupBox3, "Bilanz:" & Chr(13) & "Die Leasingsonderzahlung wird auf den Zeitraum zwischen Anschaffung und letzter Leasingrate" & Chr(13) & "für die einzelnen Veranlagungsjahre bei der Berechnung der Steuern durch das Programm taggenau verteilt." & Chr(13) & "Überschussrechnung:" & Chr(13) & "Die Leasingsonderzahlung wird im Jahr der Zahlung berücksichtigt.")
            ToolTip1.SetToolTip(rb5, "Bilanz:" & Chr(13) & "Die Leasingsonderzahlung wird auf den Zeitraum zwischen Anschaffung und letzter Leasingrate" & Chr(13) & "für die einzelnen Veranlagungsjahre bei der Berechnung der Steuern durch das Programm taggenau verteilt." & Chr(13) & "Überschussrechnung:" & Chr(13) & "Die Leasingsonderzahlung wird im Jahr der Zahlung berücksichtigt.")
            ToolTip1.SetToolTip(rb6, "Bilanz:" & Chr(13) & "Die Leasingsonderzahlung wird auf den Zeitraum zwischen Anschaffung und letzter Leasingrate" & Chr(13) & "für die einzelnen Veranlagungsjahre bei der Berechnung der Steuern durch das Programm taggenau verteilt." & Chr(13) & "Überschussrechnung:" & Chr(13) & "Die Leasingsonderzahlung wird im Jahr der Zahlung berücksichtigt.")
            ToolTip1.SetToolTip(GroupBox2, "Die Auswahl steuert, welche Daten abgefragt und bei der Berechnung berücksichtigt werden.")
            ToolTip1.SetToolTip(rb1, "Die Auswahl steuert, welche Daten abgefragt und bei der Berechnung berücksichtigt werden.")
            ToolTip1.SetToolTip(rb2, "Die Auswahl steuert, welche Daten abgefragt und bei der Berechnung berücksichtigt werden.")
            ToolTip1.SetToolTip(rb3, "Die Auswahl steuert, welche Daten abgefragt und bei der Berechnung berücksichtigt werden.")
            ToolTip1.SetToolTip(rb4, "Die Auswahl steuert, welche Daten abgefragt und bei der Berechnung berücksichtigt werden.")
            ToolTip1.SetToolTip(fgGewSt, "Hebesatz: Der Gewerbesteuerhebesatz Ihrer Gemeinde in % (z.B. 400)." & Chr(13) & "Verbrauchter Freibetrag §8 (1) GewStG:" & Chr(13) & "Von den Hinzurechnungen zum Gewerbeertrag wird ein Freibetrag von 100.000 € abgezogen. Geben Sie hier den Teil des Freibetrages an," & Chr(13) & "der schon durch andere Hinzurechnungen verbraucht ist (z.B. für Darlehenszinsen, andere Leasingverträge etc.)." & Chr(13) & "Sie können hier auch eine 0 eingeben, sofern der Freibetrag nicht überschritten wird." & Chr(13) & "Geben Sie 100.000 ein, wenn der Freibetrag schon komplett verbraucht ist." & Chr(13) & Chr(13) & "Gem. §11 GewStG: Bei Personengesellschaften wird vom Gewerbeertrag ein Freibetrag von 24.500 € abgezogen. Sofern der Freibetrag bereits verbraucht ist," & Chr(13) & "geben Sie hier 24.500 € ein; ansonsten einen entsprechend niedrigeren Betrag." & Chr(13) & Chr(13) & "Zeile löschen: Cursor in die Zeile setzen und Entf.-Taste drücken.")
            ToolTip1.SetToolTip(fgEst, "Zu versteuerndes Einkommen:" & Chr(13) & "Das zu versteuernde Einkommen vor Berücksichtigung des Leasingvertrages." & Chr(13) & "Steuerfreies Einkommen, das dem Progressionsvorbehalt unterliegt:" & Chr(13) & "Dieses Einkommen ist zwar steuerfrei, erhöht aber aufgrund des Progressionsvorbehaltes den Steuersatz." & Chr(13) & "Das Programm berechnet die Steuern einmal ´vor Leasing´ und einmal ´nach Leasing´. Die Differenz ist die Steuerersparnis, die aus diesem Leasingvertrag herrührt." & Chr(13) & "Als Einkommen vor Leasing werden die hier vorgenommenen Eingaben berücksichtigt." & Chr(13) & "Als ´Einkommen nach Leasing´ wird das ´Einkommen vor Leasing´ um den Leasingaufwand des Veranlagungsjahres reduziert." & Chr(13) & "Die anrechenbare Gewerbesteuer wird berücksichtigt." & Chr(13) & Chr(13) & "Zeile löschen: Cursor in die Zeile setzen und Entf.-Taste drücken.")
            ToolTip1.SetToolTip(fgKöst, "Geben Sie den Körperschaftsteuersatz und den Solidaritätszuschlagssatz in % ein" & Chr(13) & "sowie das Jahr, ab dem die Sätze Gültigkeit haben." & Chr(13) & Chr(13) & "Zeile löschen: Cursor in die Zeile setzen und Entf.-Taste drücken.")

            ' The value in fgVW row 12, column 1 selects the tooltip mode. Empty or 0 gives long
            ' tips (shown 32 s, after 500 ms), 1 gives short tips (5 s, after 50 ms), and 2 turns
            ' tooltips off. Any other value leaves ToolTip1 unchanged. The empty check comes first
            ' so a blank cell is handled before the numeric comparisons.
            If CStr(fgVW(12, 1)) = "" Then
                ToolTip1.Active = True
                ' AutomaticDelay is set first because setting it in WinForms resets AutoPopDelay,
                ' InitialDelay and ReshowDelay. The explicit values below then override those
                ' defaults.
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

        Catch ex As Exception : MsgBox("Fehler: " & ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Sub

    Private Sub Notiz_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Notiz.LostFocus
        Try
            ' Runs when the note field loses focus. Tab index 2 gets image 0 while any note text
            ' exists and no image (-1) once the text is empty.
            If Notiz.Text <> "" Then
                TabA.TabPages(2).ImageIndex = 0
            Else
                TabA.TabPages(2).ImageIndex = -1
            End If
        Catch ex As Exception : MsgBox("Fehler: " & ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Sub

    ''' <summary>
    ''' Edits a text buffer by one typed character. Asc 8 (backspace) drops the last character, and
    ''' an already empty buffer stays empty. Any other character is appended. For example, "12" plus
    ''' "3" gives "123", and backspace then gives "12" again.
    ''' </summary>
    Private Sub zahl(ByRef inhalt As String, ByVal e As String)
        If Asc(e) = 8 Then
            If Len(inhalt) > 0 Then inhalt = inhalt.Substring(0, Len(inhalt) - 1)
        Else
            inhalt = inhalt & e
        End If
    End Sub

    Private Sub Leasing_Datum_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Leasing_Datum.LostFocus
        Monatsletzter()
    End Sub

    ''' <summary>
    ''' Detects a month-end date by checking whether the next day falls in a different month. check1
    ''' is shown only for month ends other than day 31. For example, 30 April (next day 1 May) shows
    ''' it, 28 February in a non-leap year shows it, 31 January hides it, and 15 March hides it.
    ''' </summary>
    Private Sub Monatsletzter()
        Try
            Dim kk As Date, todate As Date, fromdate As Date
            Dim fd As Object, td As Object
            kk = Leasing_Datum.Value : Dim tag As Object = kk.Day
            fromdate = Leasing_Datum.Value
            fd = DatePart("m", fromdate)
            ' A date and the day after it have different month numbers exactly when the date is
            ' the last day of its month; this also covers December rolling into January.
            todate = DateAdd("d", 1, fromdate)
            td = DatePart("m", todate)
            If fd <> td And tag <> 31 Then
                check1.Visible = True
            Else
                check1.Visible = False
            End If
        Catch ex As Exception : MsgBox("Fehler: " & ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Sub

    Private Sub Form1_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' ProcessTabKey(True) moves focus to the next control in tab order. e.Handled stops
            ' the focused control from also acting on Enter.
            ProcessTabKey(True) : e.Handled = True
        End If
    End Sub

    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Änderungscheck()
        ' Änderungscheck runs before Close, so whatever it does with unsaved changes happens while
        ' the form is still open.
        Me.Close()
    End Sub

    Private Sub Berechnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

End Class
