' Connects the leasing form's menu commands to its save, save-as and open routines, and prepares
' the form when it loads. On load it sets the help file path, registers two colored cell styles on
' fgGewSt, resets the inputs, attaches explanatory tooltips and chooses tooltip timing from a
' value in the fgVW grid. Small event handlers mark the notes tab when text is present and show
' check1 for a leasing date that ends a month other than on the 31st. Other handlers turn Enter
' into Tab navigation and run a change check before closing. zahl is a helper that appends a typed
' character to a string or removes the last character on backspace.
Option Explicit On
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel

Partial Public Class Leasing_Sonderzahlung
    Inherits System.Windows.Forms.Form

#Region "Menüleiste auswerten"

    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub SpeichernUnterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        ' Focus moves to TabA before saving, so the control being edited loses focus first and its
        ' LostFocus handlers (such as the ones for Notiz and Leasing_Datum below) run before
        ' speichern executes.
        TabA.Focus()
        speichern()
    End Sub

    Private Sub SpeichernUnterToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem1.Click
        speichernunter()
    End Sub

    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        öffnen()
        ' ausblenden runs again after öffnen, the same call the load handler makes, so it is
        ' applied to the values that were just opened.
        ausblenden()
    End Sub

#End Region

#Region "formload"

    Private Sub Ratensparen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The whole setup runs inside one Try, so any failure ends the remaining setup and shows
        ' the message instead of stopping the form from loading.
        Try
            Me.Cursor = Cursors.Default

            ' The compiled help file is expected in the application's own directory.
            HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\" & "Leasingrechner.chm"

            ' The styles are registered by the names "red" and "white" on fgGewSt, so other code
            ' can apply them to cells by name.
            Dim aRed As CellStyle = fgGewSt.Styles.Add("red")
            aRed.BackColor = System.Drawing.Color.OrangeRed

            Dim aWhite As CellStyle = fgGewSt.Styles.Add("white")
            aWhite.BackColor = System.Drawing.Color.White

            ausblenden()

            ' KeyPreview lets the form see key presses before the focused control does, which
            ' Form1_Keydown needs to turn Enter into Tab.
            KeyPreview = True


            ' The first entry of Combo1 is selected before leeren resets the remaining inputs.
            Combo1.SelectedIndex = 0
            leeren()



            ToolTip1.SetToolTip(AK, "Der Betrag, den Sie bei Kauf (statt Leasing) für den Leasinggegenstand zahlen müssten.")

            ToolTip1.SetToolTip(AK_Datum, "Das Datum, an dem Ihnen der Leasinggegenstand überlassen wird.")

            ToolTip1.SetToolTip(Leasingrate, "Der laufende, monatlich zu entrichtende Leasingbetrag.")

            ToolTip1.SetToolTip(Ratenzahl, "Anzahl der insgesamt zu entrichtenden, laufenden Leasingraten.")

            ToolTip1.SetToolTip(combo2, "Zeitlicher Zahlungsabstand der Leasingraten in Monaten.")

            ToolTip1.SetToolTip(Restwert, _
                "Restwert: Der Preis, der bei Ablauf des Leasingvertrages für die Übernahme " & _
                "des Leasinggegenstandes zu zahlen ist." & vbCr & _
                "Sieht der Leasungvertrag keine Übernahme vor, so ist der Betrag einzutragen, " & _
                "der für einen Gegenstand bei gleichem Alter und Zustand auf dem Markt zu bezahlen wäre.")

            ' The same text is set on the group box and on both of its radio buttons, so it
            ' appears wherever the mouse rests within that choice; the same pattern is used for
            ' GroupBox3 and GroupBox2.
            ToolTip1.SetToolTip(GroupBox7, _
                "Bei der Berechnung des Gewerbeertrages gilt ab 2008:" & vbCr & _
                "Der Gewerbeertrag wird um 20% des Leasingaufwands für bewegliche Wirtschaftsgüter" & vbCr & _
                "und um 50% (65% bis 2009) des Leasingaufwands für unbewegliche Wirtschaftsgüter erhöht." & vbCr & _
                "Sofern durch diesen Leasingvertrag der Hinzurechnungsfreibetrag gem. § 8 GewStG" & vbCr & _
                "von 100.000 € überschritten wird, spielt die Unterscheidung eine Rolle.")

            ToolTip1.SetToolTip(rb7, _
                "Bei der Berechnung des Gewerbeertrages gilt ab 2008:" & vbCr & _
                "Der Gewerbeertrag wird um 20% des Leasingaufwands für bewegliche Wirtschaftsgüter" & vbCr & _
                "und um 50% (65% bis 2009) des Leasingaufwands für unbewegliche Wirtschaftsgüter erhöht." & vbCr & _
                "Sofern durch diesen Leasingvertrag der Hinzurechnungsfreibetrag gem. § 8 GewStG" & vbCr & _
                "von 100.000 € überschritten wird, spielt die Unterscheidung eine Rolle.")

            ToolTip1.SetToolTip(rb8, _
                "Bei der Berechnung des Gewerbeertrages gilt ab 2008:" & vbCr & _
                "Der Gewerbeertrag wird um 20% des Leasingaufwands für bewegliche Wirtschaftsgüter" & vbCr & _
                "und um 50% (65% bis 2009) des Leasingaufwands für unbewegliche Wirtschaftsgüter erhöht." & vbCr & _
                "Sofern durch diesen Leasingvertrag der Hinzurechnungsfreibetrag gem. § 8 GewStG" & vbCr & _
                "von 100.000 € überschritten wird, spielt die Unterscheidung eine Rolle.")

            ToolTip1.SetToolTip(GroupBox3, _
                "Bilanz:" & vbCr & _
                "Die Leasingsonderzahlung wird auf den Zeitraum zwischen Anschaffung und letzter Leasingrate" & vbCr & _
                "für die einzelnen Veranlagungsjahre bei der Berechnung der Steuern durch das Programm taggenau verteilt." & vbCr & _
                "Überschussrechnung:" & vbCr & _
                "Die Leasingsonderzahlung wird im Jahr der Zahlung berücksichtigt.")

            ToolTip1.SetToolTip(rb5, _
                "Bilanz:" & vbCr & _
                "Die Leasingsonderzahlung wird auf den Zeitraum zwischen Anschaffung und letzter Leasingrate" & vbCr & _
                "für die einzelnen Veranlagungsjahre bei der Berechnung der Steuern durch das Programm taggenau verteilt." & vbCr & _
                "Überschussrechnung:" & vbCr & _
                "Die Leasingsonderzahlung wird im Jahr der Zahlung berücksichtigt.")

            ToolTip1.SetToolTip(rb6, _
                "Bilanz:" & vbCr & _
                "Die Leasingsonderzahlung wird auf den Zeitraum zwischen Anschaffung und letzter Leasingrate" & vbCr & _
                "für die einzelnen Veranlagungsjahre bei der Berechnung der Steuern durch das Programm taggenau verteilt." & vbCr & _
                "Überschussrechnung:" & vbCr & _
                "Die Leasingsonderzahlung wird im Jahr der Zahlung berücksichtigt.")


            ToolTip1.SetToolTip(GroupBox2, _
                "Die Auswahl steuert, welche Daten abgefragt und bei der Berechnung berücksichtigt werden.")

            ToolTip1.SetToolTip(rb1, _
                "Die Auswahl steuert, welche Daten abgefragt und bei der Berechnung berücksichtigt werden.")

            ToolTip1.SetToolTip(rb2, _
                "Die Auswahl steuert, welche Daten abgefragt und bei der Berechnung berücksichtigt werden.")

            ToolTip1.SetToolTip(rb3, _
                "Die Auswahl steuert, welche Daten abgefragt und bei der Berechnung berücksichtigt werden.")

            ToolTip1.SetToolTip(rb4, _
                "Die Auswahl steuert, welche Daten abgefragt und bei der Berechnung berücksichtigt werden.")

            ToolTip1.SetToolTip(fgGewSt, _
                "Hebesatz: Der Gewerbesteuerhebesatz Ihrer Gemeinde in % (z.B. 400)." & vbCr & _
                "Verbrauchter Freibetrag §8 (1) GewStG:" & vbCr & _
                "Von den Hinzurechnungen zum Gewerbeertrag wird ein Freibetrag von 100.000 € abgezogen. Geben Sie hier den Teil des Freibetrages an," & vbCr & _
                "der schon durch andere Hinzurechnungen verbraucht ist (z.B. für Darlehenszinsen, andere Leasingverträge etc.)." & vbCr & _
                "Sie können hier auch eine 0 eingeben, sofern der Freibetrag nicht überschritten wird." & vbCr & _
                "Geben Sie 100.000 ein, wenn der Freibetrag schon komplett verbraucht ist." & vbCr & vbCr & _
                "Gem. §11 GewStG: Bei Personengesellschaften wird vom Gewerbeertrag ein Freibetrag von 24.500 € abgezogen. Sofern der Freibetrag bereits verbraucht ist," & vbCr & _
                "geben Sie hier 24.500 € ein; ansonsten einen entsprechend niedrigeren Betrag." & vbCr & vbCr & _
                "Zeile löschen: Cursor in die Zeile setzen und Entf.-Taste drücken.")

            ToolTip1.SetToolTip(fgEst, _
                "Zu versteuerndes Einkommen:" & vbCr & _
                "Das zu versteuernde Einkommen vor Berücksichtigung des Leasingvertrages." & vbCr & _
                "Steuerfreies Einkommen, das dem Progressionsvorbehalt unterliegt:" & vbCr & _
                "Dieses Einkommen ist zwar steuerfrei, erhöht aber aufgrund des Progressionsvorbehaltes den Steuersatz." & vbCr & _
                "Das Programm berechnet die Steuern einmal ´vor Leasing´ und einmal ´nach Leasing´. Die Differenz ist die Steuerersparnis, die aus diesem Leasingvertrag herrührt." & vbCr & _
                "Als Einkommen vor Leasing werden die hier vorgenommenen Eingaben berücksichtigt." & vbCr & _
                "Als ´Einkommen nach Leasing´ wird das ´Einkommen vor Leasing´ um den Leasingaufwand des Veranlagungsjahres reduziert." & vbCr & _
                "Die anrechenbare Gewerbesteuer wird berücksichtigt." & vbCr & vbCr & _
                "Zeile löschen: Cursor in die Zeile setzen und Entf.-Taste drücken.")

            ToolTip1.SetToolTip(fgKöst, _
                "Geben Sie den Körperschaftsteuersatz und den Solidaritätszuschlagssatz in % ein" & vbCr & _
                "sowie das Jahr, ab dem die Sätze Gültigkeit haben." & vbCr & vbCr & _
                "Zeile löschen: Cursor in die Zeile setzen und Entf.-Taste drücken.")

            ' Cell (12,1) of fgVW selects the tooltip mode. An empty cell or 0 gives a long
            ' display (32 s visible, 500 ms delay), 1 gives a short one (5 s visible, 50 ms delay)
            ' and 2 turns tooltips off. The empty-string test comes first, so a blank cell is
            ' handled without a numeric comparison. Any other value leaves the ToolTip settings
            ' unchanged.
            If CStr(fgVW(12, 1)) = "" Then
                ToolTip1.Active = True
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
                ' Setting Active to False suppresses every tooltip set above; the delay values are
                ' zeroed as well.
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

#End Region

    ''' <summary>
    ''' The notes tab (index 2) shows image 0 while the note has text, and ImageIndex -1 removes the
    ''' image when the note is empty.
    ''' </summary>
    Private Sub Notiz_lostfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Notiz.LostFocus
        Try
            If Notiz.Text <> "" Then
                TabA.TabPages(2).ImageIndex = 0
            Else
                TabA.TabPages(2).ImageIndex = -1
            End If

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' zahl builds a string one keystroke at a time. When e is a backspace (character code 8), the
    ''' last character is removed; otherwise e is appended. For example, "12" plus "5" gives "125",
    ''' and a backspace then gives "12" again. A backspace on an empty string leaves it empty.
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

    ''' <summary>
    ''' The check runs when the date field loses focus, so check1 is updated after each edit of the
    ''' leasing date.
    ''' </summary>
    Private Sub Leasing_Datum_lostfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Leasing_Datum.LostFocus
        Monatsletzter()
    End Sub

    ''' <summary>
    ''' Shows check1 only when Leasing_Datum is the last day of its month and that day is not the
    ''' 31st. Month end is found by adding one day and checking whether the month changes. For
    ''' example, 30 April becomes 1 May, so check1 is shown. 31 May also changes month but has day
    ''' 31, so check1 is hidden. 15 May stays in May, so check1 is hidden.
    ''' </summary>
    Private Sub Monatsletzter()
        Try
            Dim tag As Object, monat1 As Object, aDatum1 As Date, monat2 As Object, aDatum2 As Date

            Dim aDatum As Date = Leasing_Datum.Value
            tag = aDatum.Day

            aDatum1 = Leasing_Datum.Value
            monat1 = DatePart("m", aDatum1)
            aDatum2 = DateAdd("d", 1, aDatum1)
            monat2 = DatePart("m", aDatum2)

            ' Both conditions must hold. A month change alone is not enough, because a date on the
            ' 31st is excluded.
            If (monat1 <> monat2) And (tag <> 31) Then
                check1.Visible = True
            Else
                check1.Visible = False
            End If

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Pressing Enter moves focus to the next control in tab order, just as Tab would. Marking the
    ''' event handled keeps the Enter key from being processed any further.
    ''' </summary>
    Private Sub Form1_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.ProcessTabKey(True)
            e.Handled = True
        End If
    End Sub

    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Änderungscheck()
        Close()
    End Sub

    Private Sub Berechnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

End Class
