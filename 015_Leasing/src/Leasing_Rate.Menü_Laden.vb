' Provides the leasing form's menu commands, its startup setup and a few focus and key handlers.
' Load registers two named cell styles on fgGewSt, runs ausblenden and leeren, sets KeyPreview,
' selects the first Combo1 entry, attaches the tooltip texts and then picks the tooltip timing
' from a cell of fgVW. KeyPreview must be on for the form-level Enter handling to receive keys at
' all. The LostFocus handlers keep the notes tab icon and the month-end checkbox in step with
' their inputs, so their results depend on focus actually leaving those controls.
Imports C1.Win.C1FlexGrid

Partial Public Class Leasing_Rate
    Inherits System.Windows.Forms.Form

    'Symbolleiste
    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    ''' <summary>
    ''' Moving focus to TabA makes the control being edited lose focus first, so its LostFocus
    ''' handlers (note icon, month-end check) run before speichern reads the form.
    ''' </summary>
    Private Sub SpeichernUnterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        TabA.Focus()
        speichern()
    End Sub

    ''' <summary>
    ''' Unlike the plain save command, this one calls speichernunter without first moving focus away
    ''' from the current control.
    ''' </summary>
    Private Sub SpeichernUnterToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem1.Click
        speichernunter()
    End Sub

    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        öffnen()
        ' ausblenden runs after öffnen so that it acts on the state the loaded data leaves behind;
        ' Load makes the same call during startup.
        ausblenden()
    End Sub

    'Mit Programmstart
    Private Sub Ratensparen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' If any step throws, the error text is shown and every later setup step is skipped,
        ' including the tooltip texts and timing.
        Try
            Cursor = Cursors.Default

            ' The help file is expected directly in the application's install directory; the path
            ' is built by plain string concatenation.
            HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\Leasingrechner.chm"

            'Styles erlauben das Einfärben von Zellen, hier Gewerbesteuer
            Dim sr As CellStyle = fgGewSt.Styles.Add("red")
            ' The style names "red" and "white" are the keys other code must use to assign these
            ' colours to fgGewSt cells.
            sr.BackColor = Color.OrangeRed
            Dim sw As CellStyle = fgGewSt.Styles.Add("white")
            sw.BackColor = Color.White

            ausblenden()
            ' Without KeyPreview the form's KeyDown handler would not see keys pressed inside
            ' child controls, and Enter would not advance the focus.
            KeyPreview = True
            ' This throws if Combo1 has no items, and the Catch then skips the rest of setup.
            Combo1.SelectedIndex = 0
            leeren()

            'Tooltips einrichten
            ToolTip1.SetToolTip(AK, "Der Betrag, den Sie bei Kauf (statt Leasing) für den Leasinggegenstand zahlen müssten.")
            ToolTip1.SetToolTip(AK_Datum, "Das Datum, an dem Ihnen der Leasinggegenstand überlassen wird.")
            ToolTip1.SetToolTip(Sz, "Sonderzahlung. Ein Betrag, der zum Zeitpunkt der Anschaffung zusätzlich zu den Leasingraten einmalig gezahlt werden muss.")
            ToolTip1.SetToolTip(Ratenzahl, "Anzahl der insgesamt zu entrichtenden, laufenden Leasingraten.")
            ToolTip1.SetToolTip(combo2, "Zeitlicher Zahlungsabstand der Leasingraten in Monaten.")
            ' Chr(13) breaks the tooltip into separate lines.
            ToolTip1.SetToolTip(restwert, "Restwert: Der Preis, der bei Ablauf des Leasingvertrages für die Übernahme des Leasinggegenstandes zu zahlen ist." & Chr(13) & "Sieht der Leasungvertrag keine Übernahme vor, so ist der Betrag einzutragen, der für einen Gegenstand bei gleichem Alter und Zustand auf dem Markt zu bezahlen wäre.")
            ' The group box and both of its radio buttons (rb7, rb8) get the same text, so the
            ' hint appears wherever the pointer rests.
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
            ' Row 12, column 1 of fgVW holds the tooltip mode: empty or 0 gives long display (32
            ' s, 500 ms delay), 1 gives short display (5 s, 50 ms delay), and 2 switches tooltips
            ' off. Any other value leaves the timing untouched. The string test comes first so
            ' that an empty cell is handled before any numeric comparison.
            If CStr(fgVW.Item(12, 1)) = "" Then
                ToolTip1.Active = True
                ' Setting AutomaticDelay recalculates the other three delays, so it must be set
                ' before them or it would overwrite their values.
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
                ' With Active False no tooltip is shown at all; zeroing the delays has no visible
                ' effect in this mode.
                ToolTip1.Active = False
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 0
                ToolTip1.InitialDelay = 0
                ToolTip1.ReshowDelay = 0
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub Notiz_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Notiz.LostFocus
        Try
            ' The third tab (index 2) shows image 0 as a marker while the note holds any text; an
            ' index of -1 removes the image.
            If Notiz.Text <> "" Then
                Me.TabA.TabPages.Item(2).ImageIndex = 0
            Else
                TabA.TabPages.Item(2).ImageIndex = -1
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Edits inhalt in place as if a key had been typed. If the first character of e has code 8
    ''' (Backspace), the last character is removed, otherwise e is appended. Example: "12" with
    ''' Backspace gives "1", and "12" with "5" gives "125". Backspace on an empty string leaves it
    ''' empty, and an empty e makes Asc throw.
    ''' </summary>
    Private Sub zahl(ByRef inhalt As String, ByVal e As String)
        If Asc(e) = 8 Then
            If Len(inhalt) > 0 Then
                inhalt = inhalt.Substring(0, Len(inhalt) - 1)
            End If
        Else
            inhalt = inhalt & e
        End If
    End Sub

    Private Sub Leasing_Datum_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Leasing_Datum.LostFocus
        ' The month-end check is recomputed each time the date field loses focus, so check1
        ' follows the latest date.
        Monatsletzter()
    End Sub

    Private Sub Monatsletzter()

        'Checkbox sichtbar machen, wenn die Leasingsonderzahlung
        'am Monatsletzten gezahlt wird

        Try
            ' check1 appears only for the last day of a month that has fewer than 31 days. 30
            ' April: the next day is in May, so the months differ and the day is not 31, and the
            ' box is shown. 31 January: the months differ but the day is 31, so it is hidden. 15
            ' March: the next day is still March, so it is hidden.
            Dim x As Date = Leasing_Datum.Value
            Dim a As Object = x.Day
            Dim c, d As DateTime
            c = Leasing_Datum.Value
            Dim datum2 As Object = DatePart("m", c)
            ' For 31 December the next day is 1 January, so 12 and 1 still count as different
            ' months. Adding a day to the largest possible date throws, which the Catch reports.
            d = DateAdd("d", 1, c)
            Dim datum3 As Object = DatePart("m", d)
            If datum2 <> datum3 And a <> 31 Then
                check1.Visible = True
            Else
                check1.Visible = False
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    'Tabulatortaste und Enter als Buttontaste
    Private Sub Form1_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter is turned into a forward Tab, moving focus to the next control; marking it handled
        ' stops the focused control from processing the key as well.
        If e.KeyCode = Keys.Enter Then
            Me.ProcessTabKey(True)
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Änderungscheck runs before Close, so it sees the form while it is still open.
    ''' </summary>
    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Änderungscheck()
        Me.Close()
    End Sub

    Private Sub Berechnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
