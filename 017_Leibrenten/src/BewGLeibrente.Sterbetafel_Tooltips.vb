' Implements part of the life-annuity form: filling the mortality-table list, the tooltip texts,
' the switch between calculation modes, and key handling for the note fields. The field allhilfe
' holds the current mode as a number from 0 to 3. 0 and 2 value a given annuity amount, 1 and 3
' derive the annuity from a capital sum, and 0/1 versus 2/3 pick the actuarial or the
' valuation-law variant. combo11_SelectedIndexChanged updates allhilfe first, then rebuilds the
' tooltips, because tooltip_Texte reads allhilfe. It then relabels the form, moves the result
' grids and calls Ansicht.
Partial Public Class BewGLeibrente
    Inherits System.Windows.Forms.Form

#Region "Declarations"
#End Region

#Region "Combo 5 Sterbetafel aufbauen"
    ''' <summary>
    ''' Rebuilds combo5 from scratch. The fixed tables from fixcombo come first, then the
    ''' user-defined tables named in the header row of the file at StTafel_path, and finally the
    ''' earlier selection is restored from merk. Because fixed entries come first, an index below
    ''' fixcombo.Items.Count always refers to a fixed table.
    ''' </summary>
    Private Sub combo5_aufbauen()
        Try
            ' Clearing first lets repeated calls leave no duplicate entries behind.
            Me.combo5.Items.Clear()

            For i = 0 To fixcombo.Items.Count - 1
                Me.combo5.Items.Add(fixcombo.Items(i))    '(7) donotchange
            Next

            ' The inner Try swallows any failure to read the table file, such as a missing or
            ' malformed file. In that case combo5 still holds the fixed tables and the selection
            ' step below still runs.
            Try
                ' Reads the comma-separated file into fgSpeich using the system's default ANSI
                ' code page. Row 0 of the grid is then the header line, whose cells hold the table
                ' names.
                fgSpeich.LoadGrid(StTafel_path, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
                ' Column 0 is skipped, so names are read from the second column onward. For
                ' example, a header of ",TafelA,TafelB,,X" adds TafelA and TafelB and ignores X.
                For i = 1 To fgSpeich.Cols.Count - 1
                    ' Len returns 0 for both an empty cell and Nothing, so either one ends the
                    ' scan.
                    If Len(fgSpeich(0, i)) > 0 Then
                        Me.combo5.Items.Add(fgSpeich(0, i))
                    Else
                        ' The first empty header cell counts as the end of the list, and any later
                        ' columns are never offered.
                        Exit For
                    End If
                Next
            Catch
            End Try
            ' Restores the previously chosen entry. If merk is outside the rebuilt list, the
            ' assignment throws and the outer Catch swallows it. combo5 is then left with no
            ' selection, which is what happens when the list is empty at program start.
            Me.combo5.SelectedIndex = merk    '(7)

        Catch
            'Wenn die Liste beim Programmeinstieg leer ist !
        End Try
    End Sub
#End Region

#Region "ComboTafel Selected Index Changed"
    ''' <summary>
    ''' Shows the GebJahr input and its label only for the last two fixed table positions in
    ''' combo5b. For example, with AnzahlFix_Tafeln = 10, indexes 8 and 9 show them and every other
    ''' index hides them. User tables from the file sit after the fixed ones, so they always hide
    ''' the field.
    ''' </summary>
    Private Sub combo5b_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo5b.SelectedIndexChanged
        If combo5b.SelectedIndex = AnzahlFix_Tafeln - 1 Or combo5b.SelectedIndex = AnzahlFix_Tafeln - 2 Then
            Me.GebJahr.Visible = True
            Me.Label39.Visible = True
        Else
            Me.GebJahr.Visible = False
            Me.Label39.Visible = False
        End If
    End Sub
#End Region

#Region "Tooltips"
    ''' <summary>
    ''' Assigns every hover text on the form, with vbCr as the line break. Two texts depend on
    ''' state: the Betrag/Betragb text depends on allhilfe and the fgB text depends on check4. A
    ''' change to either only shows up in those tips after this method runs again, which is why
    ''' combo11_SelectedIndexChanged calls it after updating allhilfe.
    ''' </summary>
    Private Sub tooltip_Texte()
        ' check1 switches to an annuity that depends on two lives. The tip tells the user not to
        ' pick it if one person has already died by the valuation date.
        Me.ToolTip1.SetToolTip(Me.check1, "Die Rentenzahlung hängt vom Leben zweier Personen ab." & vbCr & "Falls eine Person am Bewertungsstichtag bereits verstorben ist," & vbCr & "ist diese Option nicht auszuwählen, da nur die zukünftigen Verhältnisse" & vbCr & "ab dem Bewertungstichtag zu berücksichtigen sind.")
        ' The same explanation of the survivor options (percentage of the full annuity, fixed
        ' annuity, reduction by an amount) is attached to all four survivor-adjustment combos. Any
        ' wording change has to be made in all four lines. In the worked example, 1000 € plus 5
        ' yearly steps of 100 € gives 1500 €, and 50 % of that is 750 €.
        Me.ToolTip1.SetToolTip(Me.combo6, "% der vollen Rente:" & vbCr & "z.B.: Die Rente beträgt 1000 € mit jährlicher Dynamisierung um 100 €." & vbCr & "Die Rente wird nach dem Tod der Person auf 50% angepasst." & vbCr & "Die Person stirbt nach 5 Jahren." & vbCr & "Dann beträgt die Rente des Überlebenden 50% des aktuellen Betrages (=50% von 1500 € = 750 €)" & vbCr & "Sofern Dynamisierung der Rentenzahlungen gewählt wurde," & vbCr & "erfolgt auch für die reduzierte Rente eine jährliche Anpassung." & vbCr & "Die reduzierte Rente beträgt immer den entsprechenden Prozentsatz der Rente," & vbCr & "die gezahlt worden wäre, wenn beide Personen zum Zahlungszeitpunkt noch gelebt hätten." & vbCr & vbCr & "Fixrente (unveränderlich):" & vbCr & "Die überlebende Person erhält eine fixe, unveränderliche Rente. Es erfolgt keine weitere Dynamisierung der Rentenzahlungen mehr." & vbCr & vbCr & "Reduzierung der Rente:" & vbCr & "Die Überlebende Person erhält eine Rente. Die Rentenhöhe zum Todeszeitpunkt wird um den Anpassungsbetrag reduziert." & vbCr & "Sofern Dynamisierung der Rentenzahlungen gewählt wird, gilt dies auch für den reduzierten Rentenbetrag." & vbCr & "Neuer Rentenbetrag = Rentenbetrag, der gezahlt worden wäre, wenn beide Personen noch leben würden abzüglich Reduzierungsbetrag.")
        Me.ToolTip1.SetToolTip(Me.combo6b, "% der vollen Rente:" & vbCr & "z.B.: Die Rente beträgt 1000 € mit jährlicher Dynamisierung um 100 €." & vbCr & "Die Rente wird nach dem Tod der Person auf 50% angepasst." & vbCr & "Die Person stirbt nach 5 Jahren." & vbCr & "Dann beträgt die Rente des Überlebenden 50% des aktuellen Betrages (=50% von 1500 € = 750 €)" & vbCr & "Sofern Dynamisierung der Rentenzahlungen gewählt wurde," & vbCr & "erfolgt auch für die reduzierte Rente eine jährliche Anpassung." & vbCr & "Die reduzierte Rente beträgt immer den entsprechenden Prozentsatz der Rente," & vbCr & "die gezahlt worden wäre, wenn beide Personen zum Zahlungszeitpunkt noch gelebt hätten." & vbCr & vbCr & "Fixrente (unveränderlich):" & vbCr & "Die überlebende Person erhält eine fixe, unveränderliche Rente. Es erfolgt keine weitere Dynamisierung der Rentenzahlungen mehr." & vbCr & vbCr & "Reduzierung der Rente:" & vbCr & "Die Überlebende Person erhält eine Rente. Die Rentenhöhe zum Todeszeitpunkt wird um den Anpassungsbetrag reduziert." & vbCr & "Sofern Dynamisierung der Rentenzahlungen gewählt wird, gilt dies auch für den reduzierten Rentenbetrag." & vbCr & "Neuer Rentenbetrag = Rentenbetrag, der gezahlt worden wäre, wenn beide Personen noch leben würden abzüglich Reduzierungsbetrag.")
        Me.ToolTip1.SetToolTip(Me.combo6neu, "% der vollen Rente:" & vbCr & "z.B.: Die Rente beträgt 1000 € mit jährlicher Dynamisierung um 100 €." & vbCr & "Die Rente wird nach dem Tod der Person auf 50% angepasst." & vbCr & "Die Person stirbt nach 5 Jahren." & vbCr & "Dann beträgt die Rente des Überlebenden 50% des aktuellen Betrages (=50% von 1500 € = 750 €)" & vbCr & "Sofern Dynamisierung der Rentenzahlungen gewählt wurde," & vbCr & "erfolgt auch für die reduzierte Rente eine jährliche Anpassung." & vbCr & "Die reduzierte Rente beträgt immer den entsprechenden Prozentsatz der Rente," & vbCr & "die gezahlt worden wäre, wenn beide Personen zum Zahlungszeitpunkt noch gelebt hätten." & vbCr & vbCr & "Fixrente (unveränderlich):" & vbCr & "Die überlebende Person erhält eine fixe, unveränderliche Rente. Es erfolgt keine weitere Dynamisierung der Rentenzahlungen mehr." & vbCr & vbCr & "Reduzierung der Rente:" & vbCr & "Die Überlebende Person erhält eine Rente. Die Rentenhöhe zum Todeszeitpunkt wird um den Anpassungsbetrag reduziert." & vbCr & "Sofern Dynamisierung der Rentenzahlungen gewählt wird, gilt dies auch für den reduzierten Rentenbetrag." & vbCr & "Neuer Rentenbetrag = Rentenbetrag, der gezahlt worden wäre, wenn beide Personen noch leben würden abzüglich Reduzierungsbetrag.")
        Me.ToolTip1.SetToolTip(Me.combo6bneu, "% der vollen Rente:" & vbCr & "z.B.: Die Rente beträgt 1000 € mit jährlicher Dynamisierung um 100 €." & vbCr & "Die Rente wird nach dem Tod der Person auf 50% angepasst." & vbCr & "Die Person stirbt nach 5 Jahren." & vbCr & "Dann beträgt die Rente des Überlebenden 50% des aktuellen Betrages (=50% von 1500 € = 750 €)" & vbCr & "Sofern Dynamisierung der Rentenzahlungen gewählt wurde," & vbCr & "erfolgt auch für die reduzierte Rente eine jährliche Anpassung." & vbCr & "Die reduzierte Rente beträgt immer den entsprechenden Prozentsatz der Rente," & vbCr & "die gezahlt worden wäre, wenn beide Personen zum Zahlungszeitpunkt noch gelebt hätten." & vbCr & vbCr & "Fixrente (unveränderlich):" & vbCr & "Die überlebende Person erhält eine fixe, unveränderliche Rente. Es erfolgt keine weitere Dynamisierung der Rentenzahlungen mehr." & vbCr & vbCr & "Reduzierung der Rente:" & vbCr & "Die Überlebende Person erhält eine Rente. Die Rentenhöhe zum Todeszeitpunkt wird um den Anpassungsbetrag reduziert." & vbCr & "Sofern Dynamisierung der Rentenzahlungen gewählt wird, gilt dies auch für den reduzierten Rentenbetrag." & vbCr & "Neuer Rentenbetrag = Rentenbetrag, der gezahlt worden wäre, wenn beide Personen noch leben würden abzüglich Reduzierungsbetrag.")

        ' The valuation date and both interest-rate fields share one text: expected payments are
        ' discounted at the entered rate back to the valuation date.
        Me.ToolTip1.SetToolTip(Me.Stichtag, "Die Berechnung des Barwertes erfolgt bezogen auf den Stichtag." & vbCr & "Der Erwartungswert aller Rentenzahlungen wird mit dem eingegebenen Zinssatz" & vbCr & "auf das Stichtagsdatum abdiskontiert und ergibt den Barwert aller Rentenzahlungen." & vbCr & "Der Barwert ist der Gegenwert aller am Stichtag noch ausstehenden Rentenzahlungen.")
        Me.ToolTip1.SetToolTip(Me.Zins, "Die Berechnung des Barwertes erfolgt bezogen auf den Stichtag." & vbCr & "Der Erwartungswert aller Rentenzahlungen wird mit dem eingegebenen Zinssatz" & vbCr & "auf das Stichtagsdatum abdiskontiert und ergibt den Barwert aller Rentenzahlungen." & vbCr & "Der Barwert ist der Gegenwert aller am Stichtag noch ausstehenden Rentenzahlungen.")
        Me.ToolTip1.SetToolTip(Me.zinsb, "Die Berechnung des Barwertes erfolgt bezogen auf den Stichtag." & vbCr & "Der Erwartungswert aller Rentenzahlungen wird mit dem eingegebenen Zinssatz" & vbCr & "auf das Stichtagsdatum abdiskontiert und ergibt den Barwert aller Rentenzahlungen." & vbCr & "Der Barwert ist der Gegenwert aller am Stichtag noch ausstehenden Rentenzahlungen.")

        ' Both mortality-table combos share this text. It lists which table underlies the
        ' valuation-law figures for each range of valuation dates, and says a rate of 5.5 % is
        ' needed to reproduce them.
        Me.ToolTip1.SetToolTip(Me.combo5, "Eine Sterbetafel enthält die Sterbe-/Überlebenswahrscheinlichkeiten von Männern und Frauen." & vbCr & vbCr & "Für jedes Land gibt es eigene Sterbetafeln." & vbCr & "Die Lebenserwartung der Bevölkerung steigt zur Zeit." & vbCr & "So werden die Sterbetafeln öfters angepasst." & vbCr & vbCr & "Bei den Modulen ´Berechnungen nach dem Bewertungsgesetz´ gilt:" & vbCr & "Basis für die Tabellen als Anlage zu § 14 Abs. 1 BewG sind:" & vbCr & "- für Stichtage bis 2008 die Sterbetafel BRD 1986/1988" & vbCr & "- für Stichtage vom 01.01.2009 bis 31.12.2009 die Sterbetafel BRD 2005/2007" & vbCr & "- für Stichtage vom 01.01.2010 bis 31.12.2010 die Sterbetafel BRD 2006/2008" & vbCr & "- für Stichtage vom 01.01.2011 bis 31.12.2011 die Sterbetafel BRD 2007/2009" & vbCr & "- für Stichtage vom 01.01.2012 bis 31.12.2012 die Sterbetafel BRD 2008/2010" & vbCr & "- für Stichtage vom 01.01.2013 bis 31.12.2013 die Sterbetafel BRD 2009/2011" & vbCr & "Dabei ist jeweils ein Zinssatz von 5,5 % in den Tabellen des BewG berücksichtigt worden." & vbCr & "Um also Ergebnisse zu erhalten, die Konform zu den Berechnungen des BewG verlaufen," & vbCr & "müssen Sie die entsprechende Sterbetafel und einen Zinssatz von 5,5% wählen.")
        Me.ToolTip1.SetToolTip(Me.combo5b, "Eine Sterbetafel enthält die Sterbe-/Überlebenswahrscheinlichkeiten von Männern und Frauen." & vbCr & vbCr & "Für jedes Land gibt es eigene Sterbetafeln." & vbCr & "Die Lebenserwartung der Bevölkerung steigt zur Zeit." & vbCr & "So werden die Sterbetafeln öfters angepasst." & vbCr & vbCr & "Bei den Modulen ´Berechnungen nach dem Bewertungsgesetz´ gilt:" & vbCr & "Basis für die Tabellen als Anlage zu § 14 Abs. 1 BewG sind:" & vbCr & "- für Stichtage bis 2008 die Sterbetafel BRD 1986/1988" & vbCr & "- für Stichtage vom 01.01.2009 bis 31.12.2009 die Sterbetafel BRD 2005/2007" & vbCr & "- für Stichtage vom 01.01.2010 bis 31.12.2010 die Sterbetafel BRD 2006/2008" & vbCr & "- für Stichtage vom 01.01.2011 bis 31.12.2011 die Sterbetafel BRD 2007/2009" & vbCr & "- für Stichtage vom 01.01.2012 bis 31.12.2012 die Sterbetafel BRD 2008/2010" & vbCr & "- für Stichtage vom 01.01.2013 bis 31.12.2013 die Sterbetafel BRD 2009/2011" & vbCr & "Dabei ist jeweils ein Zinssatz von 5,5 % in den Tabellen des BewG berücksichtigt worden." & vbCr & "Um also Ergebnisse zu erhalten, die Konform zu den Berechnungen des BewG verlaufen," & vbCr & "müssen Sie die entsprechende Sterbetafel und einen Zinssatz von 5,5% wählen.")
        ' Deferral periods are entered only through this first payment date. A contract dated
        ' 01.01.2000 with payments starting 10 years later is entered as 01.01.2010.
        Me.ToolTip1.SetToolTip(Me.Datum1, "1. Rentenzahlungsdatum ab dem Stichtag." & vbCr & "Es werden nur zukünftige Rentenzahlungen berücksichtigt, die nicht vor dem Bewertungsstichtag liegen dürfen." & vbCr & vbCr & "Aufschubzeiten:" & vbCr & "Sie werden durch die Eingabe dieses Datums berücksichtigt." & vbCr & "Wird eine Leibrente per 01.01.2000 vertraglich vereinbart mit 1. Rentenzahlungsdatum in 10 Jahren," & vbCr & "so geben Sie als 1. Zahlungsdatum den 01.01.2010 ein.")
        Me.ToolTip1.SetToolTip(Me.combo2, "Zeitlicher Abstand zwischen 2 Rentenzahlungen in Monaten.")
        Me.ToolTip1.SetToolTip(Me.combo2b, "Zeitlicher Abstand zwischen 2 Rentenzahlungen in Monaten.")
        ' Modes 0 and 2 treat Betrag as the payment amount, while modes 1 and 3 treat it as
        ' capital to be turned into an annuity. No other allhilfe value sets these two tips, so
        ' they keep their old text.
        If allhilfe = 0 Or allhilfe = 2 Then
            Me.ToolTip1.SetToolTip(Me.Betrag, "Rentenbetrag, der am 1. Rentenzahlungsdatum gezahlt wird." & vbCr & "Das 1. Rentenzahlungsdatum ist das erste Zahlungsdatum ab dem Stichtag.")
            Me.ToolTip1.SetToolTip(Me.Betragb, "Rentenbetrag, der am 1. Rentenzahlungsdatum gezahlt wird." & vbCr & "Das 1. Rentenzahlungsdatum ist das erste Zahlungsdatum ab dem Stichtag.")
        ElseIf allhilfe = 1 Or allhilfe = 3 Then
            Me.ToolTip1.SetToolTip(Me.Betrag, "zu verrentendes Kapital" & vbCr & "Die Rente wird so berechnet, daß sie aus dem Anfangskapital finanziert werden kann.")
            Me.ToolTip1.SetToolTip(Me.Betragb, "zu verrentendes Kapital" & vbCr & "Die Rente wird so berechnet, daß sie aus dem Anfangskapital finanziert werden kann.")
        End If
        ' The minimum date and its checkbox share one text, as do the maximum date and check3
        ' below. Up to the minimum date the full, dynamised annuity is paid even after death.
        Me.ToolTip1.SetToolTip(Me.Mindestdatum, "Die Rentenzahlungen erfolgen ohne Anpassung (aber mit Dynamisierungen !) mindestens bis zu diesem Datum." & vbCr & "D.h.: Auch wenn eine Person stirbt (oder bei einer Verbundrente beide Personen) wird die volle Rente" & vbCr & "einschließlich der Dynamisierungen weiter gezahlt.")
        Me.ToolTip1.SetToolTip(Me.check2, "Die Rentenzahlungen erfolgen ohne Anpassung (aber mit Dynamisierungen !) mindestens bis zu diesem Datum." & vbCr & "D.h.: Auch wenn eine Person stirbt (oder bei einer Verbundrente beide Personen) wird die volle Rente" & vbCr & "einschließlich der Dynamisierungen weiter gezahlt.")
        Me.ToolTip1.SetToolTip(Me.Höchstdatum, "Alle Rentenzahlungen enden zu diesem Datum, auch wenn die Person(en) noch leben.")
        Me.ToolTip1.SetToolTip(Me.check3, "Alle Rentenzahlungen enden zu diesem Datum, auch wenn die Person(en) noch leben.")

        ' These are the tips for the periodic adjustment settings. With a monthly payment rhythm,
        ' an interval of 12 payments means one adjustment per year.
        Me.ToolTip1.SetToolTip(Me.check4, "Die Rentenzahlungen werden in regelmäßigen Zeitabständen angepasst.")
        Me.ToolTip1.SetToolTip(Me.Anzahl, "Geben Sie z.B. 12 ein und ist der Zahlungsrythmus ´monatlich´, so erfolgt nach jeweils einem Jahr eine Rentenanpassung.")
        Me.ToolTip1.SetToolTip(Me.Delta, "Jeweilige Veränderung des Rentenbetrages in %.")
        Me.ToolTip1.SetToolTip(Me.Delta2, "Jeweilige Veränderung des Rentenbetrages in €.")
        Me.ToolTip1.SetToolTip(Me.DynAnz, "Die Anzahl der Anpassungen kann begrenzt werden." & vbCr & "Geben Sie z.B. 3 ein, so erfolgt nur 3 mal eine Anpassung.")
        Me.ToolTip1.SetToolTip(Me.check7, "Die Anzahl der Anpassungen kann begrenzt werden." & vbCr & "Geben Sie z.B. 3 ein, so erfolgt nur 3 mal eine Anpassung.")
        ' The minimum and maximum annuity caps only apply to falling and rising adjustments
        ' respectively, so each checkbox and its amount field share one text.
        Me.ToolTip1.SetToolTip(Me.check5, "Sofern eine negative Dynamisierung vorliegt mit abnehmenden Rentenzahlungen," & vbCr & "wird die Mindestrente nicht unterschritten.")
        Me.ToolTip1.SetToolTip(Me.Minsparrate, "Sofern eine negative Dynamisierung vorliegt mit abnehmenden Rentenzahlungen," & vbCr & "wird die Mindestrente nicht unterschritten.")
        Me.ToolTip1.SetToolTip(Me.check6, "Sofern eine positive Dynamisierung vorliegt mit zunehmenden Rentenzahlungen," & vbCr & "wird die Maximalrente nicht überschritten.")
        Me.ToolTip1.SetToolTip(Me.Maxsparrate, "Sofern eine positive Dynamisierung vorliegt mit zunehmenden Rentenzahlungen," & vbCr & "wird die Maximalrente nicht überschritten.")

        ' The example shows the month-end option. Starting on 28.02.2001, the option moves later
        ' monthly payments to 31.03, 30.04, 31.05 and so on, while without it they stay on the
        ' 28th.
        Me.ToolTip1.SetToolTip(Me.check8, "Auswahl:" & vbCr & "Nachfolgende Rentenzahlungen fallen immer auf den letzten Tag eines Monats." & vbCr & vbCr & "Handelt es sich z.B. um den 28.02.2001 und Sie aktivieren die Option," & vbCr & "so erfolgen bei monatlicher Zahlungsweise die nächsten Zahlungen am 31.03./30.04./31.05...." & vbCr & "Ohne Auswahl der Option erfolgen die nächsten Zahlungen immer am 28.03./28.04./28.05....")

        ' Explains the columns of the payment matrix used in the actuarial modes. These include
        ' the four survival states (++, +-, -+, --), the lx survivor counts and ratios, the
        ' expected value, the day count and the discounted and cumulative present values.
        Me.ToolTip1.SetToolTip(Me.Matrix, "Nähere Erläterungen erhalten Sie durch Drücken der F1-Taste." & vbCr & vbCr & "Zahlung (++) : Zahlung wenn beide Personen an dem angegebenen Datum leben." & vbCr & "Zahlung (+-) : Zahlung wenn nur Person 1 am angegebenen Datum lebt." & vbCr & "Zahlung (-+) : Zahlung wenn nur Person 2 am angegebenen Datum lebt." & vbCr & "Zahlung (--) : Zahlung wenn keine Person am angegebenen Datum lebt." & vbCr & "Alter P1: Alter der Person 1" & vbCr & "Alter P2: Alter der Person 2" & vbCr & "lx1(P1) : Anzahl der Überlebenden von Personen mit dem gleichen Geburtsdatum und Geschlecht wie Person 1" & vbCr & "lx2(P2): Anzahl der Überlebenden von Personen mit dem gleichen Geburtsdatum und Geschlecht wie Person 2." & vbCr & "lx1(t)/lx1(Stichtag) : Wahrscheinlichkeit, das die Person 1 am Zahlungsdatum noch lebt." & vbCr & "lx2(t)/lx2(Stichtag) : Wahrscheinlichkeit, das die Person 2 am Zahlungsdatum noch lebt." & vbCr & "P(++): Wahrscheinlichkeit, das beide Personen am Zahlungsdatum noch leben" & vbCr & "P(+ -): Wahrscheinlichkeit, das Person 1 am Zahlungsdatum lebt und Person 2 verstorben ist." & vbCr & "P(- +): Wahrscheinlichkeit, das Person 1 am Zahlungsdatum verstorben ist und Person 2 lebt." & vbCr & "P(- -): Wahrscheinlichkeit, das beide Personen am Zahlungsdatum verstorben sind." & vbCr & "Erwartungswert: Der statistische Zahlungswert am Datum" & vbCr & "Tage: Anzahl der Tage zwischen Zahlungsdatum und Stichtag." & vbCr & "Barwert: Der auf den Bewertungsstichtag mit vorgegebenem Zinssatz abgezinste Erwartungswert." & vbCr & "Kum. Barwerte: Die kumulierten Barwerte am Zahlungsdatum.")

        Me.ToolTip1.SetToolTip(Me.ALa, "Alter der Person am Stichtagsdatum.")
        Me.ToolTip1.SetToolTip(Me.ALb, "Alter der Person am Stichtagsdatum.")

        Me.ToolTip1.SetToolTip(Me.comboV, "Zahlungsweise:" & vbCr & "Vorschüssig: Die Rente wird z.B. bei monatlicher Zahlung immer am 01. eines Monats gezahlt." & vbCr & "Nachschüssig: Die Rente wird z.B. bei monatlicher Zahlung immer am Monatsletzten ausbezahlt.")
        Me.ToolTip1.SetToolTip(Me.Aufschubjahre, "Die erste Rentenzahlung erfolgt x Jahre nach dem Stichtag.")

        ' The breakdown grid fgB only gets a tip while dynamisation (check4) is on. That tip says
        ' each adjustment step is valued as a separate annuity and then summed.
        If Me.check4.Checked = True Then
            Me.ToolTip1.SetToolTip(Me.fgB, "Dieses Tableau berechnet den Barwert für die anfängliche Rente und jede einzelne Dynamisierungsstufe." & vbCr & "Jede einzelne Dynamisierungsstufe wird in Höhe seiner Änderung wie eine eigenständige Rente berechnet." & vbCr & vbCr & "Datum: Erstes Zahlungsdatum der Dynamisierungsstufe." & vbCr & "Jahresbetrag: Der Rentenbetrag innerhalb von 12 Monaten." & vbCr & "Veränderung: Die Differenz zum vorangegangenen Jahresbetrag. Dieser Betrag wird wie eine neue Rente behandelt." & vbCr & "Laufzeitbeginn: Der Wert wird rechnerisch gem. VStR ermittelt." & vbCr & "Aufschubfaktor: Es handelt sich um den Faktor gem. Anlage 9a zum BewG vom Stichtag bis zum rechnerischen Laufzeitbeginn." & vbCr & "Barwert : Barwert der Leibrente vor Berücksichtigung von Mindest- und Höchstlaufzeiten." & vbCr & "BW (Mindestlaufzeit): Barwert einer Zeitrente (bezogen auf den Stichtag) vom Laufzeitbeginn bis zum Mindestlaufzeitdatum." & vbCr & "BW (Höchstdatum): Barwert einer Zeitrente (bezogen auf den Stichtag) vom Laufzeitbeginn bis zum Höchstlaufzeitdatum." & vbCr & "massgeblicher BW: Der Barwert aus BW Leibrente, BW (Mindestlaufzeit) und BW (Höchstlaufzeit), der rechnerisch zum Ansatz kommt." & vbCr & "kum. Barwert: Die kumulierten massgeblichen Barwerte ergeben das Endergebnis für die Gesamtbewertung.")
        Else
            ' An empty string removes the fgB tip, so no stale text remains after dynamisation is
            ' switched off.
            Me.ToolTip1.SetToolTip(Me.fgB, "")
        End If
        ' The fgT tip warns about a jump in the present value in 2009. The reason is the change
        ' from the older mortality table to the newer one in the tables used from that year on.
        Me.ToolTip1.SetToolTip(Me.fgT, "Sobald eine Renten-berechtigte Person verstirbt, ist für alle auf das" & vbCr & "Sterbedatum folgende Bewertungsstichtage eine Neu-Berechnung durchzuführen." & vbCr & vbCr & "Beginnt eine Barwerttabelle vor dem Jahr 2009, kann es im Jahr 2009 eine" & vbCr & "größere Barwertveränderung geben. Das resultiert daraus, daß bis 2008" & vbCr & "die Sterbetafel 1986/1988 verwendet wird. In 2009 kommt die Sterbetafel 2005/2007 zur Anwendung." & vbCr & "In 2010 kommt die Sterbetafel 2006/2008 zur Anwendung." & vbCr & "Bei einem Vergleich mit versicherungsmathematischen Berechnungen wählen Sie dort bitte" & vbCr & "die entsprechende Sterbetafel aus sowie einen Zinssatz von 5,5%.")
    End Sub
#End Region

#Region "Combo 11 Selected Index Changed"
    ''' <summary>
    ''' Combines the combo11 choice (0 = present value, 1 = annuity from capital) with the current
    ''' variant, then reconfigures the form for the resulting mode.
    ''' </summary>
    Private Sub combo11_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo11.SelectedIndexChanged
        ' Index 0 clears the "from capital" part and index 1 sets it, while the
        ' actuarial/valuation-law choice is kept. For example, allhilfe 3 with index 0 becomes 2,
        ' and allhilfe 0 with index 1 becomes 1. Any other index leaves allhilfe unchanged.
        Select Case Me.combo11.SelectedIndex
            Case 0
                If allhilfe = 0 Then
                    allhilfe = 0
                ElseIf allhilfe = 1 Then
                    allhilfe = 0
                ElseIf allhilfe = 2 Then
                    allhilfe = 2
                ElseIf allhilfe = 3 Then
                    allhilfe = 2
                End If
            Case 1
                If allhilfe = 0 Then
                    allhilfe = 1
                ElseIf allhilfe = 1 Then
                    allhilfe = 1
                ElseIf allhilfe = 2 Then
                    allhilfe = 3
                ElseIf allhilfe = 3 Then
                    allhilfe = 3
                End If
        End Select
        ' This must run after allhilfe is updated, because tooltip_Texte chooses the Betrag texts
        ' from it.
        tooltip_Texte()
        ' Each branch sets the window-title prefix, three labels and the grid layout for one mode.
        If allhilfe = 0 Then
            toolname = "Barwert einer Leibrente (Versicherungsmathematisch) "
            Me.Label25.Text = "Rentenbarwert"
            Me.Label10.Text = "Rentenbetrag"
            Me.Label42.Text = "Rentenbetrag"
            ' For indexes 0 and 1 this matches the index just chosen, so the selection does not
            ' change. For any other index it snaps combo11 back to the current mode, which raises
            ' this handler again, now with a matching index.
            Me.combo11.SelectedIndex = 0
            ' The unused grid is moved to (10000, 10000), off the visible area, instead of being
            ' hidden. The actuarial modes show Matrix, and the valuation-law modes show fgB.
            Me.Matrix.Location = New System.Drawing.Point(6, 47)
            Me.fgB.Location = New System.Drawing.Point(10000, 10000)
        ElseIf allhilfe = 1 Then
            toolname = "Leibrente aus vorhandenem Kapital (Versicherungsmathematisch) "
            Me.Label25.Text = "anfängliche Leibrente"
            Me.Label10.Text = "zu verrentendes Kapital"
            Me.Label42.Text = "zu verrentendes Kapital"
            Me.combo11.SelectedIndex = 1
            Me.Matrix.Location = New System.Drawing.Point(6, 47)
            Me.fgB.Location = New System.Drawing.Point(10000, 10000)
        ElseIf allhilfe = 2 Then
            toolname = "Barwert einer Leibrente (gem. Bewertungsgesetz) "
            Me.Label25.Text = "Rentenbarwert"
            Me.Label10.Text = "Rentenbetrag"
            Me.Label42.Text = "Rentenbetrag"
            Me.combo11.SelectedIndex = 0
            Me.Matrix.Location = New System.Drawing.Point(10000, 10000)
            Me.fgB.Location = New System.Drawing.Point(6, 25)
            ' The menu item is enabled in mode 2 and disabled in mode 3. Modes 0 and 1 leave it as
            ' it was.
            Me.BarwerttabelleToolStripMenuItem.Enabled = True
        ElseIf allhilfe = 3 Then
            toolname = "Leibrente aus vorhandenem Kapital (gem. Bewertungsgesetz) "
            Me.Label25.Text = "anfängliche Leibrente"
            Me.Label10.Text = "zu verrentendes Kapital"
            Me.Label42.Text = "zu verrentendes Kapital"
            Me.combo11.SelectedIndex = 1
            Me.Matrix.Location = New System.Drawing.Point(10000, 10000)
            Me.fgB.Location = New System.Drawing.Point(6, 25)
            Me.BarwerttabelleToolStripMenuItem.Enabled = False
        End If
        ' The title is always the mode prefix followed by Programmname. If allhilfe is outside 0
        ' to 3, the previous prefix stays.
        Me.Text = toolname & Programmname
        ' Ansicht runs last, so it sees the updated allhilfe, labels, tooltips and grid positions.
        Ansicht()
    End Sub
#End Region


#Region "GotFocus/LostFocus"
    ''' <summary>
    ''' While either note box has focus, KeyPreview is off. Keys typed into the note then reach the
    ''' text box without the form's own key events seeing them first.
    ''' </summary>
    Private Sub Notiz_Gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Notiz.GotFocus, Notizb.GotFocus
        Me.KeyPreview = False
    End Sub
    ''' <summary>
    ''' Turns form-level key handling back on as soon as the focus leaves either note box.
    ''' </summary>
    Private Sub Notiz_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Notiz.LostFocus, Notizb.LostFocus
        Me.KeyPreview = True
    End Sub

#End Region

End Class
