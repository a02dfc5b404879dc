' Sets up and handles a leasing detail form. On load it registers two colour styles on the fgGewSt
' grid, sets the help file, calls ausblenden and leeren, attaches German tooltip texts to the
' inputs, grids and option groups, and picks the tooltip timing from the value in fgVW cell (12,
' 1). The other handlers react to user actions: leaving the note box toggles an icon on the note
' tab, and leaving the leasing date runs a month-end check that shows or hides check1. Enter moves
' focus like Tab, and the exit menu item calls Änderungscheck before closing. Each event handler
' except Form1_Keydown and the exit menu item wraps its work in Try and shows any exception
' message in a message box.
Imports System.Windows
Imports System.Environment

Partial Public Class Leasing_Detail
    Inherits System.Windows.Forms.Form

    Private Sub Ratensparen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' Puts the cursor back to the normal arrow when the form opens.
            Cursor = Cursors.Default
            ' The help file is looked up in the folder the application runs from, so HelpProvider1
            ' finds the chm only if it sits next to the executable.
            HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath + "\Leasingrechner.chm"

            'rote und weiße Style definieren
            fgGewSt.Styles.Add("red").BackColor = Color.OrangeRed
            ' Styles.Add returns the new style, so its BackColor can be set in the same statement;
            ' other code can later apply these styles to cells by the names "red" and "white".
            fgGewSt.Styles.Add("white").BackColor = Color.White

            ausblenden()

            ' The form gets key events before the focused control does; Form1_Keydown depends on
            ' this to turn Enter into a Tab step from any input.
            KeyPreview = True
            ' Selects the first entry; if Combo1 has no items this throws, and the Catch below
            ' skips the remaining setup, tooltips included.
            Combo1.SelectedIndex = 0

            leeren()

            'Tooltip_Text
            ToolTip1.SetToolTip(AK, "Der Betrag, den Sie bei Kauf (statt Leasing) für den Leasinggegenstand zahlen müssten.")
            ' Each tooltip text is bound to one control; hovering over that control shows the
            ' German explanation.
            ToolTip1.SetToolTip(AK_Datum, "Das Datum, an dem Ihnen der Leasinggegenstand überlassen wird.")
            ToolTip1.SetToolTip(Sz, "Sonderzahlung. Ein Betrag, der zum Zeitpunkt der Anschaffung zusätzlich zu den Leasingraten einmalig gezahlt werden muss.")
            ToolTip1.SetToolTip(Leasingrate, "Der laufende, monatlich zu entrichtende Leasingbetrag.")
            ToolTip1.SetToolTip(Ratenzahl, "Anzahl der insgesamt zu entrichtenden, laufenden Leasingraten.")
            ToolTip1.SetToolTip(combo2, "Zeitlicher Zahlungsabstand der Leasingraten in Monaten.")
            ' Chr(13) breaks the tooltip into separate lines when it is displayed.
            ToolTip1.SetToolTip(restwert, "Restwert: Der Preis, der bei Ablauf des Leasingvertrages für die Übernahme des Leasinggegenstandes zu zahlen ist." + Chr(13) + _
               "Sieht der Leasungvertrag keine Übernahme vor, so ist der Betrag einzutragen, der für einen Gegenstand bei gleichem Alter und Zustand auf dem Markt zu bezahlen wäre.")
            ToolTip1.SetToolTip(fgGewSt, "Hebesatz: Der Gewerbesteuerhebesatz Ihrer Gemeinde in % (z.B. 400)." + Chr(13) + _
                  "Verbrauchter Freibetrag §8 (1) GewStG:" + Chr(13) + _
                  "Von den Hinzurechnungen zum Gewerbeertrag wird ein Freibetrag von 100.000 € abgezogen. Geben Sie hier den Teil des Freibetrages an," + Chr(13) + _
                  "der schon durch andere Hinzurechnungen verbraucht ist (z.B. für Darlehenszinsen, andere Leasingverträge etc.)." + Chr(13) + _
                  "Sie können hier auch eine 0 eingeben, sofern der Freibetrag nicht überschritten wird." + Chr(13) + _
                  "Geben Sie 100.000 ein, wenn der Freibetrag schon komplett verbraucht ist." + Chr(13) + Chr(13) + _
                  "Gem. §11 GewStG: Bei Personengesellschaften wird vom Gewerbeertrag ein Freibetrag von 24.500 € abgezogen. Sofern der Freibetrag bereits verbraucht ist," + Chr(13) + _
                  "geben Sie hier 24.500 € ein; ansonsten einen entsprechend niedrigeren Betrag." + Chr(13) + Chr(13) + _
                  "Zeile löschen: Cursor in die Zeile setzen und Entf.-Taste drücken.")
            ToolTip1.SetToolTip(fgEst, "Zu versteuerndes Einkommen:" + Chr(13) + _
               "Das zu versteuernde Einkommen vor Berücksichtigung des Leasingvertrages." + Chr(13) + _
               "Steuerfreies Einkommen, das dem Progressionsvorbehalt unterliegt:" + Chr(13) + _
               "Dieses Einkommen ist zwar steuerfrei, erhöht aber aufgrund des Progressionsvorbehaltes den Steuersatz." + Chr(13) + _
               "Das Programm berechnet die Steuern einmal ´vor Leasing´ und einmal ´nach Leasing´. Die Differenz ist die Steuerersparnis, die aus diesem Leasingvertrag herrührt." + Chr(13) + _
               "Als Einkommen vor Leasing werden die hier vorgenommenen Eingaben berücksichtigt." + Chr(13) + _
               "Als ´Einkommen nach Leasing´ wird das ´Einkommen vor Leasing´ um den Leasingaufwand des Veranlagungsjahres reduziert." + Chr(13) + _
               "Die anrechenbare Gewerbesteuer wird berücksichtigt." + Chr(13) + Chr(13) + _
               "Zeile löschen: Cursor in die Zeile setzen und Entf.-Taste drücken.")

            ToolTip1.SetToolTip(fgKöst, "Geben Sie den Körperschaftsteuersatz und den Solidaritätszuschlagssatz in % ein" + Chr(13) + _
                            "sowie das Jahr, ab dem die Sätze Gültigkeit haben." + Chr(13) + Chr(13) + _
                            "Zeile löschen: Cursor in die Zeile setzen und Entf.-Taste drücken.")

            ToolTip1.SetToolTip(GroupBox7, "Bei der Berechnung des Gewerbeertrages gilt ab 2008:" + Chr(13) + _
                                           "Der Gewerbeertrag wird um 20% des Leasingaufwands für bewegliche Wirtschaftsgüter" + Chr(13) + _
                                           "und um 50% (65% bis 2009) des Leasingaufwands für unbewegliche Wirtschaftsgüter erhöht." + Chr(13) + _
                                           "Sofern durch diesen Leasingvertrag der Hinzurechnungsfreibetrag gem. § 8 GewStG" + Chr(13) + _
                                           "von 100.000 € überschritten wird, spielt die Unterscheidung eine Rolle.")

            ' The same text is set on the group box and on both radio buttons, so the hint appears
            ' wherever the pointer rests in that area.
            ToolTip1.SetToolTip(rb7, "Bei der Berechnung des Gewerbeertrages gilt ab 2008:" + Chr(13) + _
                                           "Der Gewerbeertrag wird um 20% des Leasingaufwands für bewegliche Wirtschaftsgüter" + Chr(13) + _
                                           "und um 50% (65% bis 2009) des Leasingaufwands für unbewegliche Wirtschaftsgüter erhöht." + Chr(13) + _
                                           "Sofern durch diesen Leasingvertrag der Hinzurechnungsfreibetrag gem. § 8 GewStG" + Chr(13) + _
                                           "von 100.000 € überschritten wird, spielt die Unterscheidung eine Rolle.")
            ToolTip1.SetToolTip(rb8, "Bei der Berechnung des Gewerbeertrages gilt ab 2008:" + Chr(13) + _
                                           "Der Gewerbeertrag wird um 20% des Leasingaufwands für bewegliche Wirtschaftsgüter" + Chr(13) + _
                                           "und um 50% (65% bis 2009) des Leasingaufwands für unbewegliche Wirtschaftsgüter erhöht." + Chr(13) + _
                                           "Sofern durch diesen Leasingvertrag der Hinzurechnungsfreibetrag gem. § 8 GewStG" + Chr(13) + _
                                           "von 100.000 € überschritten wird, spielt die Unterscheidung eine Rolle.")
            ToolTip1.SetToolTip(GroupBox3, "Bilanz:" + Chr(13) + _
                                          "Die Leasingsonderzahlung wird auf den Zeitraum zwischen Anschaffung und letzter Leasingrate" + Chr(13) + _
                                          "für die einzelnen Veranlagungsjahre bei der Berechnung der Steuern durch das Programm taggenau verteilt." + Chr(13) + _
                                          "Überschussrechnung:" + Chr(13) + _
                                          "Die Leasingsonderzahlung wird im Jahr der Zahlung berücksichtigt.")
            ToolTip1.SetToolTip(rb5, "Bilanz:" + Chr(13) + _
                                          "Die Leasingsonderzahlung wird auf den Zeitraum zwischen Anschaffung und letzter Leasingrate" + Chr(13) + _
                                          "für die einzelnen Veranlagungsjahre bei der Berechnung der Steuern durch das Programm taggenau verteilt." + Chr(13) + _
                                          "Überschussrechnung:" + Chr(13) + _
                                          "Die Leasingsonderzahlung wird im Jahr der Zahlung berücksichtigt.")
            ToolTip1.SetToolTip(rb6, "Bilanz:" + Chr(13) + _
                                          "Die Leasingsonderzahlung wird auf den Zeitraum zwischen Anschaffung und letzter Leasingrate" + Chr(13) + _
                                          "für die einzelnen Veranlagungsjahre bei der Berechnung der Steuern durch das Programm taggenau verteilt." + Chr(13) + _
                                          "Überschussrechnung:" + Chr(13) + _
                                          "Die Leasingsonderzahlung wird im Jahr der Zahlung berücksichtigt.")
            ' The same sentence goes on the group box and on each of rb1 to rb4 for the same
            ' reason.
            ToolTip1.SetToolTip(GroupBox2, "Die Auswahl steuert, welche Daten abgefragt und bei der Berechnung berücksichtigt werden.")
            ToolTip1.SetToolTip(rb1, "Die Auswahl steuert, welche Daten abgefragt und bei der Berechnung berücksichtigt werden.")
            ToolTip1.SetToolTip(rb2, "Die Auswahl steuert, welche Daten abgefragt und bei der Berechnung berücksichtigt werden.")
            ToolTip1.SetToolTip(rb3, "Die Auswahl steuert, welche Daten abgefragt und bei der Berechnung berücksichtigt werden.")
            ToolTip1.SetToolTip(rb4, "Die Auswahl steuert, welche Daten abgefragt und bei der Berechnung berücksichtigt werden.")

            'Tooltipt ein- oder ausschalten
            If CStr(fgVW(12, 1)) = "" Then
                ' fgVW(12, 1) selects the tooltip mode: empty or 0 gives a long display (32 s
                ' visible, 0.5 s delay), 1 gives a short one (5 s, 50 ms), and 2 turns tooltips
                ' off. Any other number leaves the ToolTip settings unchanged. A non-numeric text
                ' in the cell makes the comparison with 0 throw, which the Catch reports.
                ToolTip1.Active = True
                ' Setting AutomaticDelay also recalculates AutoPopDelay, InitialDelay and
                ' ReshowDelay. It is therefore set first so that the explicit values below are not
                ' overwritten.
                ToolTip1.AutomaticDelay = 0
                ' 32000 ms is close to the largest value the ToolTip accepts for its display time
                ' (32767 ms).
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
                ' The mode value is still read from the grid cell, so a change there takes effect
                ' only on the next form load.
                ToolTip1.Active = True
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 5000
                ToolTip1.InitialDelay = 50
                ToolTip1.ReshowDelay = 100
            ElseIf fgVW(12, 1) = 2 Then
                ' With Active False no tooltip appears at all; the delays are zeroed only for
                ' completeness.
                ToolTip1.Active = False
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 0
                ToolTip1.InitialDelay = 0
                ToolTip1.ReshowDelay = 0
            End If

        Catch ex As Exception
            ' A failure at any step ends the load setup at that point; the form still opens with
            ' whatever was configured before the error.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub Notiz_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Notiz.LostFocus
        Try
            'Im Tabcontrol einen Smiley anzeigen, wenn eine Notiz eingegeben worden ist
            If Notiz.Text <> "" Then
                ' The third tab page (index 2) shows image 0 from the tab control's image list
                ' while the note has text, and -1 removes the image again once the note is
                ' emptied.
                TabA.TabPages(2).ImageIndex = 0
            Else : TabA.TabPages(2).ImageIndex = -1
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds up a text one keystroke at a time, through the ByRef inhalt. Only the first character
    ''' of e is checked: code 8 (Backspace) removes the last character, and anything else is
    ''' appended whole. For example, "12" with "5" becomes "125", and "12" with Chr(8) becomes "1".
    ''' Backspace on an empty text leaves it empty, and an empty e makes Asc throw.
    ''' </summary>
    Private Sub zahl(ByRef inhalt As String, ByVal e As String)
        If Asc(e) = 8 Then  ' Mit Rückschritt-Taste resetten
            If Len(inhalt) > 0 Then
                inhalt = inhalt.Substring(0, Len(inhalt) - 1)
            End If
        Else
            inhalt &= e
        End If
    End Sub

    ''' <summary>
    ''' Runs the month-end check each time the date picker loses focus, so check1 follows the date
    ''' the user settled on.
    ''' </summary>
    Private Sub Leasing_Datum_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Leasing_Datum.LostFocus
        Monatsletzter()
    End Sub
    ''' <summary>
    ''' Shows check1 when Leasing_Datum is the last day of a month that has fewer than 31 days. It
    ''' adds one day and compares the months. For 30 April, the next day is 1 May, the months 4 and
    ''' 5 differ and the day is not 31, so check1 is shown. For 31 January the day is 31, so check1
    ''' is hidden. For 15 April the month stays the same, so check1 is hidden. For 28 February in a
    ''' non-leap year check1 is shown, and in a leap year 29 February shows it instead.
    ''' </summary>
    Private Sub Monatsletzter()
        Try
            Dim meinDatum As DateTime = Leasing_Datum.Value    'Datum ermitteln
            Dim i As Object = meinDatum.Day    'Tag des Monats ermitteln
            Dim A, M As Date
            A = Leasing_Datum.Value

            Dim ii As Object = DatePart("m", A)      'aktueller Monat
            'Handelt es sich um den letzten Tag des Monats?
            M = DateAdd("d", 1, A)
            Dim iii As Object = DatePart("m", M)      'Folgemonat

            'wenn Letzter Monat und Datum <> 31
            If ii <> iii And i <> 31 Then
                ' Only this branch makes check1 visible; every other date hides it, so an earlier
                ' choice does not leave it showing.
                check1.Visible = True
            Else
                check1.Visible = False
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Enter moves focus to the next control in tab order, as Tab does. Marking the key as handled
    ''' stops the focused control from also processing Enter. This works only because KeyPreview is
    ''' set during load.
    ''' </summary>
    Private Sub Form1_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ProcessTabKey(True)
            e.Handled = True
        End If


    End Sub
    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Änderungscheck()
        ' Änderungscheck is called first, so it runs while the form and its controls are still
        ' open.
        Close()
    End Sub

    Private Sub Berechnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub iteration()
    End Sub
End Class
