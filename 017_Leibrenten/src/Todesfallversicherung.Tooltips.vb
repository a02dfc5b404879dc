' Sets the help tooltips for the input controls of the death-benefit insurance form and keeps the
' form's caption and amount labels in step with the chosen calculation mode. The combo11 handler
' sets the shared allhilfe flag from the selected index and then re-runs tooltip_texte, because
' the Betrag and Betragb tooltip texts depend on that flag. Two small handlers switch the form's
' KeyPreview off while either notes box has focus. Two menu handlers print the short result or the
' calculation table.
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid.Util
Imports System.Math

Partial Public Class Todesfallversicherung
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Controls that come in pairs, such as combo6/combo6b, combo5/combo5b, Betrag/Betragb and
    ''' check3/check3b, get the same or nearly the same text, so a wording change usually has to be
    ''' made in both places. Only the Betrag tooltips depend on state (allhilfe), so this routine
    ''' has to run again whenever that flag changes.
    ''' </summary>
    Private Sub tooltip_texte()

        ToolTip1.SetToolTip(check1, "Die Rentenzahlung hängt vom Leben zweier Personen ab." & vbCr & _
"Falls eine Person am Bewertungsstichtag bereits verstorben ist," & vbCr & _
"ist diese Option nicht auszuwählen, da nur die zukünftigen Verhältnisse" & vbCr & _
"ab dem Bewertungstichtag zu berücksichtigen sind.")

        ' The text explains the three ways a survivor's pension can be adjusted. Its worked
        ' example gives 1000 plus five yearly steps of 100, which is 1500, and 50% of that is 750.
        ToolTip1.SetToolTip(combo6, "% der vollen Rente:" & vbCr & _
"z.B.: Die Rente beträgt 1000 € mit jährlicher Dynamisierung um 100 €." & vbCr & _
"Die Rente wird nach dem Tod der Person auf 50% angepasst." & vbCr & _
"Die Person stirbt nach 5 Jahren." & vbCr & _
"Dann beträgt die Rente des Überlebenden 50% des aktuellen Betrages (=50% von 1500 € = 750 €)" & vbCr & _
"Sofern Dynamisierung der Rentenzahlungen gewählt wurde," & vbCr & _
"erfolgt auch für die reduzierte Rente eine jährliche Anpassung." & vbCr & _
"Die reduzierte Rente beträgt immer den entsprechenden Prozentsatz der Rente," & vbCr & _
"die gezahlt worden wäre, wenn beide Personen zum Zahlungszeitpunkt noch gelebt hätten." & vbCr & vbCr & _
"Fixrente (unveränderlich):" & vbCr & _
"Die überlebende Person erhält eine fixe, unveränderliche Rente. Es erfolgt keine weitere Dynamisierung der Rentenzahlungen mehr." & vbCr & vbCr & _
"Reduzierung der Rente:" & vbCr & _
"Die Überlebende Person erhält eine Rente. Die Rentenhöhe zum Todeszeitpunkt wird um den Anpassungsbetrag reduziert." & vbCr & _
"Sofern Dynamisierung der Rentenzahlungen gewählt wird, gilt dies auch für den reduzierten Rentenbetrag." & vbCr & _
"Neuer Rentenbetrag = Rentenbetrag, der gezahlt worden wäre, wenn beide Personen noch leben würden abzüglich Reduzierungsbetrag.")

        ToolTip1.SetToolTip(combo6b, "% der vollen Rente:" & vbCr & _
"z.B.: Die Rente beträgt 1000 € mit jährlicher Dynamisierung um 100 €." & vbCr & _
"Die Rente wird nach dem Tod der Person auf 50% angepasst." & vbCr & _
"Die Person stirbt nach 5 Jahren." & vbCr & _
"Dann beträgt die Rente des Überlebenden 50% des aktuellen Betrages (=50% von 1500 € = 750 €)" & vbCr & _
"Sofern Dynamisierung der Rentenzahlungen gewählt wurde," & vbCr & _
"erfolgt auch für die reduzierte Rente eine jährliche Anpassung." & vbCr & _
"Die reduzierte Rente beträgt immer den entsprechenden Prozentsatz der Rente," & vbCr & _
"die gezahlt worden wäre, wenn beide Personen zum Zahlungszeitpunkt noch gelebt hätten." & vbCr & vbCr & _
"Fixrente (unveränderlich):" & vbCr & _
"Die überlebende Person erhält eine fixe, unveränderliche Rente. Es erfolgt keine weitere Dynamisierung der Rentenzahlungen mehr." & vbCr & vbCr & _
"Reduzierung der Rente:" & vbCr & _
"Die Überlebende Person erhält eine Rente. Die Rentenhöhe zum Todeszeitpunkt wird um den Anpassungsbetrag reduziert." & vbCr & _
"Sofern Dynamisierung der Rentenzahlungen gewählt wird, gilt dies auch für den reduzierten Rentenbetrag." & vbCr & _
"Neuer Rentenbetrag = Rentenbetrag, der gezahlt worden wäre, wenn beide Personen noch leben würden abzüglich Reduzierungsbetrag.")

        ' Stichtag, Zins and zinsb share one text about discounting the expected payment to the
        ' valuation date at the entered rate.
        ToolTip1.SetToolTip(Stichtag, "Die Berechnung des Barwertes erfolgt bezogen auf diesen Stichtag." & vbCr & _
"Der Erwartungswert der Auszahlung wird mit dem eingegebenen Zinssatz" & vbCr & _
"auf das Stichtagsdatum abdiskontiert und ergibt den Barwert.")
        ToolTip1.SetToolTip(Zins, "Die Berechnung des Barwertes erfolgt bezogen auf diesen Stichtag." & vbCr & _
"Der Erwartungswert der Auszahlung wird mit dem eingegebenen Zinssatz" & vbCr & _
"auf das Stichtagsdatum abdiskontiert und ergibt den Barwert.")
        ToolTip1.SetToolTip(zinsb, "Die Berechnung des Barwertes erfolgt bezogen auf diesen Stichtag." & vbCr & _
"Der Erwartungswert der Auszahlung wird mit dem eingegebenen Zinssatz" & vbCr & _
"auf das Stichtagsdatum abdiskontiert und ergibt den Barwert.")
        ' The life-table text tells the user which table and which 5.5% rate give results that
        ' match the BewG tables. Any change to that mapping has to be repeated in the combo5b text
        ' below.
        ToolTip1.SetToolTip(combo5, "Eine Sterbetafel enthält die Sterbe-/Überlebenswahrscheinlichkeiten von Männern und Frauen." & vbCr & vbCr & _
"Für jedes Land gibt es eigene Sterbetafeln." & vbCr & _
"Die Lebenserwartung der Bevölkerung steigt zur Zeit." & vbCr & _
"So werden die Sterbetafeln öfters angepasst." & vbCr & vbCr & _
"Bei den Modulen ´Berechnungen nach dem Bewertungsgesetz´ gilt:" & vbCr & _
"Basis für die Tabellen als Anlage zu § 14 Abs. 1 BewG sind:" & vbCr & _
"- für Stichtage bis 2008 die Sterbetafel BRD 1986/1988" & vbCr & _
"- für Stichtage vom 01.01.2009 bis 31.12.2009 die Sterbetafel BRD 2005/2007" & vbCr & _
"- für Stichtage vom 01.01.2010 bis 31.12.2010 die Sterbetafel BRD 2006/2008" & vbCr & _
"- für Stichtage vom 01.01.2011 bis 31.12.2011 die Sterbetafel BRD 2007/2009" & vbCr & _
"- für Stichtage vom 01.01.2012 bis 31.12.2012 die Sterbetafel BRD 2008/2010" & vbCr & _
"- für Stichtage vom 01.01.2013 bis 31.12.2013 die Sterbetafel BRD 2009/2011" & vbCr & _
"Dabei ist jeweils ein Zinssatz von 5,5 % in den Tabellen des BewG berücksichtigt worden." & vbCr & _
"Um also Ergebnisse zu erhalten, die Konform zu den Berechnungen des BewG verlaufen," & vbCr & _
"müssen Sie die entsprechende Sterbetafel und einen Zinssatz von 5,5% wählen.")
        ToolTip1.SetToolTip(combo5b, "Eine Sterbetafel enthält die Sterbe-/Überlebenswahrscheinlichkeiten von Männern und Frauen." & vbCr & vbCr & _
"Für jedes Land gibt es eigene Sterbetafeln." & vbCr & _
"Die Lebenserwartung der Bevölkerung steigt zur Zeit." & vbCr & _
"So werden die Sterbetafeln öfters angepasst." & vbCr & vbCr & _
"Bei den Modulen ´Berechnungen nach dem Bewertungsgesetz´ gilt:" & vbCr & _
"Basis für die Tabellen als Anlage zu § 14 Abs. 1 BewG sind:" & vbCr & _
"- für Stichtage bis 2008 die Sterbetafel BRD 1986/1988" & vbCr & _
"- für Stichtage vom 01.01.2009 bis 31.12.2009 die Sterbetafel BRD 2005/2007" & vbCr & _
"- für Stichtage vom 01.01.2010 bis 31.12.2010 die Sterbetafel BRD 2006/2008" & vbCr & _
"- für Stichtage vom 01.01.2011 bis 31.12.2011 die Sterbetafel BRD 2007/2009" & vbCr & _
"- für Stichtage vom 01.01.2012 bis 31.12.2012 die Sterbetafel BRD 2008/2010" & vbCr & _
"- für Stichtage vom 01.01.2013 bis 31.12.2013 die Sterbetafel BRD 2009/2011" & vbCr & _
"Dabei ist jeweils ein Zinssatz von 5,5 % in den Tabellen des BewG berücksichtigt worden." & vbCr & _
"Um also Ergebnisse zu erhalten, die Konform zu den Berechnungen des BewG verlaufen," & vbCr & _
"müssen Sie die entsprechende Sterbetafel und einen Zinssatz von 5,5% wählen.")

        ' These three tooltips are the same in both modes. They describe the waiting date, the
        ' waiting years and when the payout is made after death.
        ToolTip1.SetToolTip(Datum1, "Bei Tod bis zu diesem Datum gibt es keine Versicherungszahlung.")
        ToolTip1.SetToolTip(Aufschubjahre, "Tritt der Tod ab dem Stichtag innerhalb der Karenzjahre ein, erfolgt keine Auszahlung einer Versicherungsleistung.")
        ToolTip1.SetToolTip(combo2, "Angabe zu welchem Zeitpunkt nach dem Tod die Auszahlung des Versicherungsbetrages erfolgt.")
        ' Only the values 0 and 1 are handled. Any other value leaves whatever tooltip Betrag and
        ' Betragb already had. In mode 1 the amount field holds starting capital rather than the
        ' payout amount.
        If allhilfe = 0 Then
            ToolTip1.SetToolTip(Betrag, "Der Betrag, der im Todesfall von der Versicherung ausbezahlt wird.")
            ToolTip1.SetToolTip(Betragb, "Der Betrag, der im Todesfall von der Versicherung ausbezahlt wird.")
        ElseIf allhilfe = 1 Then
            ToolTip1.SetToolTip(Betrag, "Das am Bewertungsstichtag vorhandene Kapital, um im Todesfall" & vbCr & _
"der versicherten Person die zu berechnende Versicherungssumme auszahlen zu können.")
            ToolTip1.SetToolTip(Betragb, "Das am Bewertungsstichtag vorhandene Kapital, um im Todesfall" & vbCr & _
"der versicherten Person die zu berechnende Versicherungssumme auszahlen zu können.")
        End If

        ' Mindestdatum and its enabling checkbox check2 share one text, so hovering over either
        ' one explains the minimum payment period.
        ToolTip1.SetToolTip(Mindestdatum, "Die Rentenzahlungen erfolgen ohne Anpassung (aber mit Dynamisierungen !) mindestens bis zu diesem Datum." & vbCr & _
"D.h.: Auch wenn eine Person stirbt (oder bei einer Verbundrente beide Personen) wird die volle Rente" & vbCr & _
"einschließlich der Dynamisierungen weiter gezahlt.")
        ToolTip1.SetToolTip(check2, "Die Rentenzahlungen erfolgen ohne Anpassung (aber mit Dynamisierungen !) mindestens bis zu diesem Datum." & vbCr & _
"D.h.: Auch wenn eine Person stirbt (oder bei einer Verbundrente beide Personen) wird die volle Rente" & vbCr & _
"einschließlich der Dynamisierungen weiter gezahlt.")
        ' The date-based controls (Höchstdatum, check3) say "after this date", and the year-based
        ' ones (MaxJahre, check3b) say "after the end of the contract".
        ToolTip1.SetToolTip(Höchstdatum, "Ende des Versicherungsvertrages. Bei Eintritt des Todesfalls nach diesem Datum, erfolgt keine Auszahlung durch die Versicherung mehr.")
        ToolTip1.SetToolTip(MaxJahre, "Ende des Versicherungsvertrages. Bei Eintritt des Todesfalls nach Versicherungsende erfolgt keine Auszahlung durch die Versicherung mehr.")
        ToolTip1.SetToolTip(check3, "Ende des Versicherungsvertrages. Bei Eintritt des Todesfalls nach diesem Datum, erfolgt keine Auszahlung durch die Versicherung mehr.")
        ToolTip1.SetToolTip(check3b, "Ende des Versicherungsvertrages. Bei Eintritt des Todesfalls nach Versicherungsende erfolgt keine Auszahlung durch die Versicherung mehr.")

        ToolTip1.SetToolTip(check4, "Die Rentenzahlungen werden in regelmäßigen Zeitabständen angepasst.")
        ' Example from the text: with a monthly payment rhythm, an entry of 12 means an adjustment
        ' after every twelve payments, that is once a year.
        ToolTip1.SetToolTip(Anzahl, "Geben Sie z.B. 12 ein und ist der Zahlungsrythmus ´monatlich´, so erfolgt nach " & _
                            "jeweils einem Jahr eine Rentenanpassung.")
        ToolTip1.SetToolTip(Delta, "Jeweilige Veränderung des Rentenbetrages in %.")
        ToolTip1.SetToolTip(Delta2, "Jeweilige Veränderung des Rentenbetrages in €.")
        ToolTip1.SetToolTip(DynAnz, "Die Anzahl der Anpassungen kann begrenzt werden." & vbCr & _
"Geben Sie z.B. 3 ein, so erfolgt nur 3 mal eine Anpassung.")
        ToolTip1.SetToolTip(check7, "Die Anzahl der Anpassungen kann begrenzt werden." & vbCr & _
"Geben Sie z.B. 3 ein, so erfolgt nur 3 mal eine Anpassung.")
        ' The lower bound (check5/Minsparrate) only applies to falling payments, and the upper
        ' bound (check6/Maxsparrate) only to rising ones. Each checkbox shares its text with its
        ' value field.
        ToolTip1.SetToolTip(check5, "Sofern eine negative Dynamisierung vorliegt mit abnehmenden Rentenzahlungen," & vbCr & _
"wird die Mindestrente nicht unterschritten.")
        ToolTip1.SetToolTip(Minsparrate, "Sofern eine negative Dynamisierung vorliegt mit abnehmenden Rentenzahlungen," & vbCr & _
"wird die Mindestrente nicht unterschritten.")
        ToolTip1.SetToolTip(check6, "Sofern eine positive Dynamisierung vorliegt mit zunehmenden Rentenzahlungen," & vbCr & _
"wird die Maximalrente nicht überschritten.")
        ToolTip1.SetToolTip(Maxsparrate, "Sofern eine positive Dynamisierung vorliegt mit zunehmenden Rentenzahlungen," & vbCr & _
"wird die Maximalrente nicht überschritten.")
        ' The text contrasts two scheduling rules. With the option on, a payment on the last day
        ' of a short month is followed by payments on the last day of each later month. With it
        ' off, later payments keep the same day number.
        ToolTip1.SetToolTip(check8, "Auswahl:" & vbCr & _
"Nachfolgende Rentenzahlungen fallen immer auf den letzten Tag eines Monats." & vbCr & vbCr & _
"Handelt es sich z.B. um den 28.02.2001 und Sie aktivieren die Option," & vbCr & _
"so erfolgen bei monatlicher Zahlungsweise die nächsten Zahlungen am 31.03./30.04./31.05...." & vbCr & _
"Ohne Auswahl der Option erfolgen die nächsten Zahlungen immer am 28.03./28.04./28.05....")
        ' The grid tooltip is a legend for the calculation table's columns, from the payment date
        ' through survival probability and expected value to the discounted and cumulative present
        ' values.
        ToolTip1.SetToolTip(Matrix, "Nähere Erläterungen erhalten Sie durch Drücken der F1-Taste." & vbCr & vbCr & _
"Zahlung (-) : Zahlung wenn die Person am angegebenen Datum nicht mehr lebt." & vbCr & _
"Alter P1: Alter der Person" & vbCr & _
"lx1(P1) : Anzahl der Überlebenden von Personen mit dem gleichen Geburtsdatum und Geschlecht wie Person 1" & vbCr & _
"lx1(t)/lx1(Stichtag) : Wahrscheinlichkeit, das die Person 1 am Zahlungsdatum noch lebt." & vbCr & _
"P(-): Wahrscheinlichkeit, das die Person am Zahlungsdatum verstorben ist." & vbCr & _
"Erwartungswert: Der statistische Zahlungswert am Datum" & vbCr & _
"Tage: Anzahl der Tage zwischen Zahlungsdatum und Stichtag." & vbCr & _
"Barwert: Der auf den Bewertungsstichtag mit vorgegebenem Zinssatz abgezinste Erwartungswert." & vbCr & _
"Kum. Barwerte: Die kumulierten Barwerte am Zahlungsdatum.")


    End Sub

    ''' <summary>
    ''' Maps the selected index to allhilfe: 0 is the present-value mode and 1 is the payout-amount
    ''' mode. Any other index, such as -1 for no selection, leaves allhilfe unchanged, and the
    ''' caption and labels below then follow its previous value.
    ''' </summary>
    Private Sub combo11_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo11.SelectedIndexChanged

        Select Case combo11.SelectedIndex
            Case 0
                allhilfe = 0
            Case 1
                allhilfe = 1
        End Select

        ' Runs only after allhilfe has been set, so that the Betrag tooltips match the new mode.
        tooltip_texte()


        If allhilfe = 0 Then
            ' The caption is built as toolname followed by Programmname, and toolname keeps the
            ' current mode's title for later use.
            toolname = "Barwert einer Todesfall-/Risikoversicherung "
            Me.Text = toolname & Programmname

            Label9.Text = "Auszahlungsbetrag im Todesfall"
            Label10.Text = "Auszahlungsbetrag im Todesfall"
            ' Writes back the index that matches allhilfe, so the combo box and the flag agree.
            combo11.SelectedIndex = 0

        ElseIf allhilfe = 1 Then
            toolname = "Auszahlungsbetrag einer Todesfall-/Risikoversicherung "
            Me.Text = toolname & Programmname

            Label9.Text = "Anfangskapital am Bewertungsstichtag"
            Label10.Text = "Anfangskapital am Bewertungsstichtag"
            combo11.SelectedIndex = 1
        End If

    End Sub

    ''' <summary>
    ''' KeyPreview is turned off while either notes box has focus, so the form's own key handling
    ''' does not catch keystrokes typed into the note.
    ''' </summary>
    Private Sub Notiz_Gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Notiz.GotFocus, Notizb.GotFocus
        KeyPreview = False
    End Sub

    ''' <summary>
    ''' Turns form-level key handling back on when either notes box loses focus.
    ''' </summary>
    Private Sub Notiz_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Notiz.LostFocus, Notizb.LostFocus
        KeyPreview = True
    End Sub

    Private Sub KurzergebnisToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KurzergebnisToolStripMenuItem3.Click
        drucken_Kurzergebnis()
    End Sub

    Private Sub BerechnungstableauToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauToolStripMenuItem3.Click
        ' Table_Zoom runs before printing only when Fak_zoom is 1, and it always runs after
        ' printing. With Fak_zoom at 1 it therefore runs twice around the print.
        If Fak_zoom = 1 Then
            Table_Zoom()
        End If
        drucken_Berechnungsherleitung()
        Table_Zoom()
    End Sub

End Class
