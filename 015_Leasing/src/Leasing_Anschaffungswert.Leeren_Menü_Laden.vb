' Supplies the reset, open/save menu wiring, start-up setup and small input helpers of the leasing
' acquisition-value form, using C1FlexGrid grids for tax tables. On Load the form adds two named
' cell styles to fgGewSt, runs ausblenden, turns on KeyPreview and calls leeren, then sets tooltip
' texts and tooltip timing from cell (12, 1) of fgVW. leeren returns every input to its default,
' reloads the three tax grids from their files and marks the document as new and unchanged.
' Monatsletzter runs when Leasing_Datum loses focus and shows check1 only for a month-end date
' other than the 31st. The Enter key is turned into a Tab step through the form-level KeyDown
' handler.
Imports C1.Win.C1FlexGrid

Partial Public Class Leasing_Anschaffungswert
    Inherits System.Windows.Forms.Form


#Region "Allgemein-öffnen/neu/speichern/drucken"
    ''' <summary>
    ''' Resets the form to a new, unchanged document by clearing Dateiname and datenänderung and
    ''' setting each input to its default. Any exception is caught by the outer handler, which also
    ''' stops the reset. For example, if CInt cannot convert fgVW(1, 1), the steps after it are
    ''' skipped: the grids are not reloaded and check1 is not hidden.
    ''' </summary>
    Private Sub leeren()
        Try
            EG.Focus()
            TabA.SelectedIndex = 0
            ausblenden()
            Text = "Leasing - Anschaffungswert " & Programmname
            datenänderung = False
            Dateiname = ""
            Leasingrate.Value = 0
            AK_Datum.Value = Today
            Sz.Value = 0
            Sz_Datum.Value = Today
            EffzivorSteu.Value = 0
            Leasing_Datum.Value = Today
            ' combo2 always returns to its first entry, but Combo1 takes its default index from
            ' cell (1, 1) of fgVW, so that cell must hold a valid index for Combo1's item list.
            combo2.SelectedIndex = 0
            Ratenzahl.Value = 0
            restwert.Value = 0
            RW_Datum.Value = Today
            Combo1.SelectedIndex = CInt(fgVW(1, 1))
            check1.Checked = False
            Notiz.Value = ""
            Datum_letzteRate.Value = Today
            check3.Checked = True


            rb1.Checked = True
            rb5.Checked = True
            rb7.Checked = True

            Check2.Checked = False

            ' Each grid load has its own Try with an empty Catch. A missing or unreadable file
            ' leaves that grid as it was, without an error message, and does not stop the other
            ' loads or the rest of the reset. Files are read as comma-separated text in the system
            ' default encoding.
            Try
                fgGewSt.LoadGrid(dateiVerwaltung_SteuernGewsT, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            Catch
            End Try

            Try
                fgEst.LoadGrid(dateiVerwaltung_SteuernEst, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            Catch
            End Try

            Try
                fgKöst.LoadGrid(dateiVerwaltung_SteuernKöst, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            Catch
            End Try

            ' Moves the selection of each tax grid back to the top-left cell, so no selection left
            ' from the previous document remains.
            fgGewSt.Select(0, 0, 0, 0)
            fgEst.Select(0, 0, 0, 0)
            fgKöst.Select(0, 0, 0, 0)

            ' Clears the markers on tab pages 1 and 2. Notiz_lostfocus sets page 2's marker when a
            ' note exists, so clearing it here keeps the marker in step with the emptied Notiz.
            TabA.TabPages.Item(1).ImageIndex = -1
            TabA.TabPages.Item(2).ImageIndex = -1

            ' Stays hidden even if Today is a month end, because Leasing_Datum is only checked by
            ' Monatsletzter when it loses focus.
            check1.Visible = False
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Moving focus to TabA first makes the control being edited lose focus, so its LostFocus
    ''' handler (for example the Notiz marker or the Monatsletzter check) runs before speichern. The
    ''' Save As path is the next handler.
    ''' </summary>
    Private Sub SpeichernUnterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        TabA.Focus()
        speichern()
    End Sub

    Private Sub SpeichernUnterToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem1.Click
        speichernunter()
    End Sub

    ''' <summary>
    ''' ausblenden runs again after öffnen so the form's visible state follows the values just
    ''' loaded.
    ''' </summary>
    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        öffnen()
        ausblenden()
    End Sub

#End Region

#Region "Allgemein-Start/Laden/schliessen"
    ''' <summary>
    ''' The named styles "red" and "white" are added to fgGewSt before anything else, so other code
    ''' can apply them by name. Combo1 is set to 0 before leeren, which then replaces the index with
    ''' the value from fgVW.
    ''' </summary>
    Private Sub Ratensparen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Cursor = Cursors.Default
            ' The help file is looked up in the folder of the running application.
            HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\Leasingrechner.chm"
            Dim StyleRed As CellStyle = fgGewSt.Styles.Add("red")
            StyleRed.BackColor = System.Drawing.Color.OrangeRed
            Dim StyleWhite As CellStyle = fgGewSt.Styles.Add("white")
            StyleWhite.BackColor = System.Drawing.Color.White

            ausblenden()
            ' With KeyPreview on, Form1_Keydown sees Enter before the focused control does.
            Me.KeyPreview = True

            Combo1.SelectedIndex = 0
            leeren()

            ToolTip1.SetToolTip(AK_Datum, "Das Datum, an dem Ihnen der Leasinggegenstand überlassen wird.")
            ToolTip1.SetToolTip(Sz, "Sonderzahlung. Ein Betrag, der zum Zeitpunkt der Anschaffung zusätzlich zu den Leasingraten einmalig gezahlt werden muss.")
            ToolTip1.SetToolTip(Leasingrate, "Der laufende, monatlich zu entrichtende Leasingbetrag.")
            ToolTip1.SetToolTip(Ratenzahl, "Anzahl der insgesamt zu entrichtenden, laufenden Leasingraten.")
            ToolTip1.SetToolTip(combo2, "Zeitlicher Zahlungsabstand der Leasingraten in Monaten.")
            ToolTip1.SetToolTip(restwert, "Restwert: Der Preis, der bei Ablauf des Leasingvertrages für die Übernahme des Leasinggegenstandes zu zahlen ist." & Chr(13) & _
                                "Sieht der Leasungvertrag keine Übernahme vor, so ist der Betrag einzutragen, der für einen Gegenstand bei gleichem Alter und Zustand auf dem Markt zu bezahlen wäre.")
            ' The same text is attached to the group box and to both of its option buttons, so it
            ' appears wherever the pointer rests in that area. The same pattern is used for
            ' GroupBox3 and GroupBox2 below.
            ToolTip1.SetToolTip(GroupBox7, "Bei der Berechnung des Gewerbeertrages gilt ab 2008:" & Chr(13) & _
                                "Der Gewerbeertrag wird um 20% des Leasingaufwands für bewegliche Wirtschaftsgüter" & Chr(13) & _
                                "und um 50% (65% bis 2009) des Leasingaufwands für unbewegliche Wirtschaftsgüter erhöht." & Chr(13) & _
                                "Sofern durch diesen Leasingvertrag der Hinzurechnungsfreibetrag gem. § 8 GewStG" & Chr(13) & _
                                "von 100.000 € überschritten wird, spielt die Unterscheidung eine Rolle.")

            ToolTip1.SetToolTip(rb7, "Bei der Berechnung des Gewerbeertrages gilt ab 2008:" & Chr(13) & _
                                "Der Gewerbeertrag wird um 20% des Leasingaufwands für bewegliche Wirtschaftsgüter" & Chr(13) & _
                                "und um 50% (65% bis 2009) des Leasingaufwands für unbewegliche Wirtschaftsgüter erhöht." & Chr(13) & _
                                "Sofern durch diesen Leasingvertrag der Hinzurechnungsfreibetrag gem. § 8 GewStG" & Chr(13) & _
                                "von 100.000 € überschritten wird, spielt die Unterscheidung eine Rolle.")

            ToolTip1.SetToolTip(rb8, "Bei der Berechnung des Gewerbeertrages gilt ab 2008:" & Chr(13) & _
                                "Der Gewerbeertrag wird um 20% des Leasingaufwands für bewegliche Wirtschaftsgüter" & Chr(13) & _
                                "und um 50% (65% bis 2009) des Leasingaufwands für unbewegliche Wirtschaftsgüter erhöht." & Chr(13) & _
                                "Sofern durch diesen Leasingvertrag der Hinzurechnungsfreibetrag gem. § 8 GewStG" & Chr(13) & _
                                "von 100.000 € überschritten wird, spielt die Unterscheidung eine Rolle.")

            ToolTip1.SetToolTip(GroupBox3, "Bilanz:" & Chr(13) & _
                                "Die Leasingsonderzahlung wird auf den Zeitraum zwischen Anschaffung und letzter Leasingrate" & Chr(13) & _
                                "für die einzelnen Veranlagungsjahre bei der Berechnung der Steuern durch das Programm taggenau verteilt." & Chr(13) & _
                                "Überschussrechnung:" & Chr(13) & _
                                "Die Leasingsonderzahlung wird im Jahr der Zahlung berücksichtigt.")

            ToolTip1.SetToolTip(rb5, "Bilanz:" & Chr(13) & _
                                "Die Leasingsonderzahlung wird auf den Zeitraum zwischen Anschaffung und letzter Leasingrate" & Chr(13) & _
                                "für die einzelnen Veranlagungsjahre bei der Berechnung der Steuern durch das Programm taggenau verteilt." & Chr(13) & _
                                "Überschussrechnung:" & Chr(13) & _
                                "Die Leasingsonderzahlung wird im Jahr der Zahlung berücksichtigt.")

            ToolTip1.SetToolTip(rb6, "Bilanz:" & Chr(13) & _
                                "Die Leasingsonderzahlung wird auf den Zeitraum zwischen Anschaffung und letzter Leasingrate" & Chr(13) & _
                                "für die einzelnen Veranlagungsjahre bei der Berechnung der Steuern durch das Programm taggenau verteilt." & Chr(13) & _
                                "Überschussrechnung:" & Chr(13) & _
                                "Die Leasingsonderzahlung wird im Jahr der Zahlung berücksichtigt.")


            ToolTip1.SetToolTip(GroupBox2, "Die Auswahl steuert, welche Daten abgefragt und bei der Berechnung berücksichtigt werden.")
            ToolTip1.SetToolTip(rb1, "Die Auswahl steuert, welche Daten abgefragt und bei der Berechnung berücksichtigt werden.")
            ToolTip1.SetToolTip(rb2, "Die Auswahl steuert, welche Daten abgefragt und bei der Berechnung berücksichtigt werden.")
            ToolTip1.SetToolTip(rb3, "Die Auswahl steuert, welche Daten abgefragt und bei der Berechnung berücksichtigt werden.")
            ToolTip1.SetToolTip(rb4, "Die Auswahl steuert, welche Daten abgefragt und bei der Berechnung berücksichtigt werden.")
            ToolTip1.SetToolTip(fgGewSt, "Hebesatz: Der Gewerbesteuerhebesatz Ihrer Gemeinde in % (z.B. 400)." & Chr(13) & _
                                "Verbrauchter Freibetrag §8 (1) GewStG:" & Chr(13) & _
                                "Von den Hinzurechnungen zum Gewerbeertrag wird ein Freibetrag von 100.000 € abgezogen. Geben Sie hier den Teil des Freibetrages an," & Chr(13) & _
                                "der schon durch andere Hinzurechnungen verbraucht ist (z.B. für Darlehenszinsen, andere Leasingverträge etc.)." & Chr(13) & _
                                "Sie können hier auch eine 0 eingeben, sofern der Freibetrag nicht überschritten wird." & Chr(13) & _
                                "Geben Sie 100.000 ein, wenn der Freibetrag schon komplett verbraucht ist." & Chr(13) & Chr(13) & _
                                "Gem. §11 GewStG: Bei Personengesellschaften wird vom Gewerbeertrag ein Freibetrag von 24.500 € abgezogen. Sofern der Freibetrag bereits verbraucht ist," & Chr(13) & _
                                "geben Sie hier 24.500 € ein; ansonsten einen entsprechend niedrigeren Betrag." & Chr(13) & Chr(13) & _
                                "Zeile löschen: Cursor in die Zeile setzen und Entf.-Taste drücken.")
            ToolTip1.SetToolTip(fgEst, "Zu versteuerndes Einkommen:" & Chr(13) & _
                                "Das zu versteuernde Einkommen vor Berücksichtigung des Leasingvertrages." & Chr(13) & _
                                "Steuerfreies Einkommen, das dem Progressionsvorbehalt unterliegt:" & Chr(13) & _
                                "Dieses Einkommen ist zwar steuerfrei, erhöht aber aufgrund des Progressionsvorbehaltes den Steuersatz." & Chr(13) & _
                                "Das Programm berechnet die Steuern einmal ´vor Leasing´ und einmal ´nach Leasing´. Die Differenz ist die Steuerersparnis, die aus diesem Leasingvertrag herrührt." & Chr(13) & _
                                "Als Einkommen vor Leasing werden die hier vorgenommenen Eingaben berücksichtigt." & Chr(13) & _
                                "Als ´Einkommen nach Leasing´ wird das ´Einkommen vor Leasing´ um den Leasingaufwand des Veranlagungsjahres reduziert." & Chr(13) & _
                                "Die anrechenbare Gewerbesteuer wird berücksichtigt." & Chr(13) & Chr(13) & _
                                "Zeile löschen: Cursor in die Zeile setzen und Entf.-Taste drücken.")
            ToolTip1.SetToolTip(fgKöst, "Geben Sie den Körperschaftsteuersatz und den Solidaritätszuschlagssatz in % ein" & Chr(13) & _
            "sowie das Jahr, ab dem die Sätze Gültigkeit haben." & Chr(13) & Chr(13) & _
            "Zeile löschen: Cursor in die Zeile setzen und Entf.-Taste drücken.")


            ' Cell (12, 1) of fgVW selects the tooltip timing. Empty or 0 gives a 32-second
            ' display after 0.5 s, 1 gives 5 s after 50 ms, and 2 switches tooltips off. Any other
            ' value leaves ToolTip1 unchanged. The empty text test comes first so an empty cell is
            ' settled before the numeric comparisons.
            If CStr(fgVW(12, 1)) = "" Then
                ToolTip1.Active = True
                ' AutomaticDelay is set first because in WinForms assigning it recalculates
                ' AutoPopDelay, InitialDelay and ReshowDelay. The explicit values set after it
                ' therefore win.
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


        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Marks tab page 2 with image 0 while Notiz holds any text and clears the mark when it is
    ''' empty.
    ''' </summary>
    Private Sub Notiz_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Notiz.LostFocus
        Try
            If Notiz.Text <> "" Then
                TabA.TabPages.Item(2).ImageIndex = 0
            Else
                TabA.TabPages.Item(2).ImageIndex = -1
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Edits inhalt in place as if one key e were typed. Character code 8 (Backspace) removes the
    ''' last character, and an empty inhalt stays empty. Any other value is appended whole. Example:
    ''' "12" with "3" becomes "123", and "123" with Backspace becomes "12". An empty e makes Asc
    ''' throw.
    ''' </summary>
    Private Sub zahl(ByRef inhalt As String, ByVal e As String)
        If Asc(e) = 8 Then
            If Len(inhalt) > 0 Then
                inhalt = inhalt.Substring(0, Len(inhalt) - 1)
            End If
        Else
            inhalt = inhalt + e
        End If


    End Sub

    Private Sub Leasing_Datum_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Leasing_Datum.LostFocus
        Monatsletzter()
    End Sub

    ''' <summary>
    ''' Detects the last day of a month by checking whether the next day falls in a different month.
    ''' check1 is shown only when that day is not the 31st. Examples: 30 April gives 1 May and day
    ''' 30, so it is shown; 28 February in a non-leap year is shown; 31 May is hidden; 15 June is
    ''' hidden. Errors are reported in a message box.
    ''' </summary>
    Private Sub Monatsletzter()
        Try

            ' Heute and Tag both hold the same Leasing_Datum value. Heute only supplies the day
            ' number, and Tag feeds the month comparison.
            Dim Heute As Date = Leasing_Datum.Value
            Dim Tagletzter = Heute.Day
            Dim Tagmorgen As Date
            Dim Tag As Date = Leasing_Datum.Value

            Dim Monatheute = DatePart("m", Tag)
            Dim Monatmorgen
            Tagmorgen = DateAdd("d", 1, Tag)
            Monatmorgen = DatePart("m", Tagmorgen)

            If Monatheute <> Monatmorgen And Tagletzter <> 31 Then
                check1.Visible = True
            Else
                check1.Visible = False
            End If


        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Enter moves focus to the next control in tab order, as Tab would. Setting Handled stops the
    ''' key from reaching the focused control as an Enter press.
    ''' </summary>
    Private Sub Form1_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.ProcessTabKey(True)
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Me.Close runs as soon as Änderungscheck returns.
    ''' </summary>
    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Änderungscheck()
        Me.Close()
    End Sub

    Private Sub Berechnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

#End Region

End Class
