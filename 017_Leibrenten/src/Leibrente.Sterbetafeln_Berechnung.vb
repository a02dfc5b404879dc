' Builds the mortality-table choices, the tooltip texts and the calculation entry points of the
' Leibrente form. combo5_aufbauen fills combo5 from the fixed entries in fixcombo plus the column
' headers of a comma-separated file loaded into fgSpeich, then copies that list into combo5b. The
' shared value allhilfe, set through combo11, switches between computing a present value from a
' payment amount and computing a starting payment from capital, as the label texts show, and it
' decides the Betrag tooltips, so tooltip_Texte is re-run on each switch. The button and menu
' handlers set the shared flags Einbeziehen and Barwerttabelle_rechnen, may show Abfrage when the
' first payment date lines up with the Stichtag, and then call Berechnung, which dispatches on the
' selected tab.
Imports System.Data.OleDb
Imports C1.Win.C1FlexGrid
Imports System.Drawing.Printing
Partial Public Class Leibrente
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Rebuilds both table lists from scratch. Fixed entries come first, so indices below
    ''' AnzahlFix_Tafeln name fixed tables and file-based tables follow them;
    ''' combo5b_SelectedIndexChanged relies on that order. The outer empty Catch means a failure
    ''' stops the rebuild silently with the lists as far as they got.
    ''' </summary>
    Private Sub combo5_aufbauen()
        Try
            ' Clearing first keeps repeated calls from appending the same entries a second time.
            combo5.Items.Clear()
            ' If fixcombo holds fewer than AnzahlFix_Tafeln items, this loop throws and the outer
            ' Catch ends the method with combo5 partly filled and combo5b untouched.
            For i = 0 To AnzahlFix_Tafeln - 1
                combo5.Items.Add(fixcombo.Items(i))
            Next i
            ' weitere Sterbetafeln aus dem Flexgrid:
            Try
                ' Reads StTafel_path as comma-separated text into the helper grid fgSpeich.
                ' Because of the inner empty Catch, a missing or unreadable file only drops the
                ' file-based entries; the selection is still restored and combo5b still rebuilt.
                Me.fgSpeich.LoadGrid(StTafel_path, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                ' ab Spalte 1 eintragen:
                For i = 1 To Me.fgSpeich.Cols.Count - 1
                    ' Wenn Spaltenüberschrift leer ist, nicht bis zum letzten Ende durchlaufen.
                    If Len(Me.fgSpeich(0, i)) <= 0 Then
                        Exit For
                    End If
                    ' Positions line up with the grid columns: grid column k becomes combo index
                    ' AnzahlFix_Tafeln + k - 1, e.g. column 1 lands right after the last fixed
                    ' entry.
                    combo5.Items.Add(Me.fgSpeich(0, i))
                Next i
            Catch
            End Try
            ' Restores the earlier selection. If merk is outside the new item range, combo5 is
            ' left without a selection and combo5b is still rebuilt below.
            If merk >= -1 AndAlso merk < combo5.Items.Count Then
                combo5.SelectedIndex = merk
            End If
            'Comboboxb
            combo5b.Items.Clear()
            ' combo5b gets an identical copy, so the same index names the same table in both
            ' lists.
            For i = 0 To combo5.Items.Count - 1
                combo5b.Items.Add(combo5.Items(i))
            Next i
            ' Index 2 is selected in combo5b on every rebuild, whatever merk was. After the Clear
            ' the index was -1, so this raises combo5b_SelectedIndexChanged and sets GebJahr's
            ' visibility. With fewer than three items the assignment throws and the outer Catch
            ' swallows it.
            combo5b.SelectedIndex = 2
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' GebJahr and Label39 are shown only when combo5b points at one of the last two fixed entries.
    ''' Example: with AnzahlFix_Tafeln = 6, indices 4 and 5 show them, while index 3 or any
    ''' file-based index from 6 upward hides them.
    ''' </summary>
    Private Sub combo5b_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo5b.SelectedIndexChanged
        If combo5b.SelectedIndex = AnzahlFix_Tafeln - 1 Or combo5b.SelectedIndex = AnzahlFix_Tafeln - 2 Then
            Me.GebJahr.Visible = True
            Me.Label39.Visible = True
        Else
            Me.GebJahr.Visible = False
            Me.Label39.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Assigns the form's tooltip texts. Most are fixed, but Betrag and Betragb depend on allhilfe,
    ''' so this has to run again after allhilfe changes, which combo11_SelectedIndexChanged does.
    ''' </summary>
    Private Sub tooltip_Texte()
        ToolTip1.SetToolTip(check1, "Die Rentenzahlung hängt vom Leben zweier Personen ab." & vbCr & "Falls eine Person am Bewertungsstichtag bereits verstorben ist," & vbCr & _
                        "ist diese Option nicht auszuwählen, da nur die zukünftigen Verhältnisse" & vbCr & "ab dem Bewertungstichtag zu berücksichtigen sind.")
        ' The same survivor-option text is set on combo6, combo6b, combo6neu and combo6bneu, so a
        ' wording change must be made in all four blocks. Its example is consistent: 1000 plus
        ' five yearly steps of 100 gives 1500, and 50% of that is 750.
        ToolTip1.SetToolTip(combo6, "% der vollen Rente:" & vbCr & "z.B.: Die Rente beträgt 1000 € mit jährlicher Dynamisierung um 100 €." & vbCr & _
                "Die Rente wird nach dem Tod der Person auf 50% angepasst." & vbCr & "Die Person stirbt nach 5 Jahren." & vbCr & "Dann beträgt die Rente des Überlebenden " & _
                "50% des aktuellen Betrages (=50% von 1500 € = 750 €)" & vbCr & "Sofern Dynamisierung der Rentenzahlungen gewählt wurde," & vbCr & "erfolgt auch für die reduzierte Rente eine jährliche Anpassung." _
                & vbCr & "Die reduzierte Rente beträgt immer den entsprechenden Prozentsatz der Rente," & vbCr & "die gezahlt worden wäre, wenn beide Personen zum Zahlungszeitpunkt noch gelebt hätten." & vbCr & vbCr & _
                "Fixrente (unveränderlich):" & vbCr & "Die überlebende Person erhält eine fixe, unveränderliche Rente. Es erfolgt keine weitere Dynamisierung der Rentenzahlungen mehr." & _
                vbCr & vbCr & "Reduzierung der Rente:" & vbCr & "Die Überlebende Person erhält eine Rente. Die Rentenhöhe zum Todeszeitpunkt wird um den Anpassungsbetrag reduziert." & vbCr & _
                "Sofern Dynamisierung der Rentenzahlungen gewählt wird, gilt dies auch für den reduzierten Rentenbetrag." & vbCr & "Neuer Rentenbetrag = Rentenbetrag, der gezahlt worden wäre, wenn beide Personen noch leben würden abzüglich Reduzierungsbetrag.")
        ToolTip1.SetToolTip(combo6b, "% der vollen Rente:" & vbCr & "z.B.: Die Rente beträgt 1000 € mit jährlicher Dynamisierung um 100 €." & vbCr & _
                "Die Rente wird nach dem Tod der Person auf 50% angepasst." & vbCr & "Die Person stirbt nach 5 Jahren." & vbCr & "Dann beträgt die Rente des Überlebenden " & _
                "50% des aktuellen Betrages (=50% von 1500 € = 750 €)" & vbCr & "Sofern Dynamisierung der Rentenzahlungen gewählt wurde," & vbCr & "erfolgt auch für die reduzierte Rente eine jährliche Anpassung." _
                & vbCr & "Die reduzierte Rente beträgt immer den entsprechenden Prozentsatz der Rente," & vbCr & "die gezahlt worden wäre, wenn beide Personen zum Zahlungszeitpunkt noch gelebt hätten." & vbCr & vbCr & _
                "Fixrente (unveränderlich):" & vbCr & "Die überlebende Person erhält eine fixe, unveränderliche Rente. Es erfolgt keine weitere Dynamisierung der Rentenzahlungen mehr." & _
                vbCr & vbCr & "Reduzierung der Rente:" & vbCr & "Die Überlebende Person erhält eine Rente. Die Rentenhöhe zum Todeszeitpunkt wird um den Anpassungsbetrag reduziert." & vbCr & _
                "Sofern Dynamisierung der Rentenzahlungen gewählt wird, gilt dies auch für den reduzierten Rentenbetrag." & vbCr & "Neuer Rentenbetrag = Rentenbetrag, der gezahlt worden wäre, wenn beide Personen noch leben würden abzüglich Reduzierungsbetrag.")
        ToolTip1.SetToolTip(combo6neu, "% der vollen Rente:" & vbCr & "z.B.: Die Rente beträgt 1000 € mit jährlicher Dynamisierung um 100 €." & vbCr & _
                "Die Rente wird nach dem Tod der Person auf 50% angepasst." & vbCr & "Die Person stirbt nach 5 Jahren." & vbCr & "Dann beträgt die Rente des Überlebenden " & _
                "50% des aktuellen Betrages (=50% von 1500 € = 750 €)" & vbCr & "Sofern Dynamisierung der Rentenzahlungen gewählt wurde," & vbCr & "erfolgt auch für die reduzierte Rente eine jährliche Anpassung." _
                & vbCr & "Die reduzierte Rente beträgt immer den entsprechenden Prozentsatz der Rente," & vbCr & "die gezahlt worden wäre, wenn beide Personen zum Zahlungszeitpunkt noch gelebt hätten." & vbCr & vbCr & _
                "Fixrente (unveränderlich):" & vbCr & "Die überlebende Person erhält eine fixe, unveränderliche Rente. Es erfolgt keine weitere Dynamisierung der Rentenzahlungen mehr." & _
                vbCr & vbCr & "Reduzierung der Rente:" & vbCr & "Die Überlebende Person erhält eine Rente. Die Rentenhöhe zum Todeszeitpunkt wird um den Anpassungsbetrag reduziert." & vbCr & _
                "Sofern Dynamisierung der Rentenzahlungen gewählt wird, gilt dies auch für den reduzierten Rentenbetrag." & vbCr & "Neuer Rentenbetrag = Rentenbetrag, der gezahlt worden wäre, wenn beide Personen noch leben würden abzüglich Reduzierungsbetrag.")
        ToolTip1.SetToolTip(combo6bneu, "% der vollen Rente:" & vbCr & "z.B.: Die Rente beträgt 1000 € mit jährlicher Dynamisierung um 100 €." & vbCr & _
                "Die Rente wird nach dem Tod der Person auf 50% angepasst." & vbCr & "Die Person stirbt nach 5 Jahren." & vbCr & "Dann beträgt die Rente des Überlebenden " & _
                "50% des aktuellen Betrages (=50% von 1500 € = 750 €)" & vbCr & "Sofern Dynamisierung der Rentenzahlungen gewählt wurde," & vbCr & "erfolgt auch für die reduzierte Rente eine jährliche Anpassung." _
                & vbCr & "Die reduzierte Rente beträgt immer den entsprechenden Prozentsatz der Rente," & vbCr & "die gezahlt worden wäre, wenn beide Personen zum Zahlungszeitpunkt noch gelebt hätten." & vbCr & vbCr & _
                "Fixrente (unveränderlich):" & vbCr & "Die überlebende Person erhält eine fixe, unveränderliche Rente. Es erfolgt keine weitere Dynamisierung der Rentenzahlungen mehr." & _
                vbCr & vbCr & "Reduzierung der Rente:" & vbCr & "Die Überlebende Person erhält eine Rente. Die Rentenhöhe zum Todeszeitpunkt wird um den Anpassungsbetrag reduziert." & vbCr & _
                "Sofern Dynamisierung der Rentenzahlungen gewählt wird, gilt dies auch für den reduzierten Rentenbetrag." & vbCr & "Neuer Rentenbetrag = Rentenbetrag, der gezahlt worden wäre, wenn beide Personen noch leben würden abzüglich Reduzierungsbetrag.")
        ' Stichtag, Zins and zinsb share one text, as combo5 and combo5b share the table text
        ' below.
        ToolTip1.SetToolTip(Stichtag, "Die Berechnung des Barwertes erfolgt bezogen auf den Stichtag." & vbCr & "Der Erwartungswert aller Rentenzahlungen wird mit dem eingegebenen Zinssatz" & vbCr & _
                "auf das Stichtagsdatum abdiskontiert und ergibt den Barwert aller Rentenzahlungen." & _
                vbCr & "Der Barwert ist der Gegenwert aller am Stichtag noch ausstehenden Rentenzahlungen.")
        ToolTip1.SetToolTip(Zins, "Die Berechnung des Barwertes erfolgt bezogen auf den Stichtag." & vbCr & "Der Erwartungswert aller Rentenzahlungen wird mit dem eingegebenen Zinssatz" & vbCr & _
                "auf das Stichtagsdatum abdiskontiert und ergibt den Barwert aller Rentenzahlungen." & _
                vbCr & "Der Barwert ist der Gegenwert aller am Stichtag noch ausstehenden Rentenzahlungen.")
        ToolTip1.SetToolTip(zinsb, "Die Berechnung des Barwertes erfolgt bezogen auf den Stichtag." & vbCr & "Der Erwartungswert aller Rentenzahlungen wird mit dem eingegebenen Zinssatz" & vbCr & _
                "auf das Stichtagsdatum abdiskontiert und ergibt den Barwert aller Rentenzahlungen." & _
                vbCr & "Der Barwert ist der Gegenwert aller am Stichtag noch ausstehenden Rentenzahlungen.")
        ToolTip1.SetToolTip(combo5, "Eine Sterbetafel enthält die Sterbe-/Überlebenswahrscheinlichkeiten von Männern und Frauen." & vbCr & vbCr & _
                "Für jedes Land gibt es eigene Sterbetafeln." & vbCr & "Die Lebenserwartung der Bevölkerung steigt zur Zeit." & vbCr & _
                "So werden die Sterbetafeln öfters angepasst." & vbCr & vbCr & "Bei den Modulen ´Berechnungen nach dem Bewertungsgesetz´ gilt:" & vbCr & "Basis für die Tabellen als Anlage zu § 14 Abs. 1 BewG sind:" & vbCr & _
                "- für Stichtage bis 2008 die Sterbetafel BRD 1986/1988" & vbCr & "- für Stichtage vom 01.01.2009 bis 31.12.2009 die Sterbetafel BRD 2005/2007" & vbCr & _
                "- für Stichtage vom 01.01.2010 bis 31.12.2010 die Sterbetafel BRD 2006/2008" & vbCr & "- für Stichtage vom 01.01.2011 bis 31.12.2011 die Sterbetafel BRD 2007/2009" & vbCr & _
                "- für Stichtage vom 01.01.2012 bis 31.12.2012 die Sterbetafel BRD 2008/2010" & vbCr & "- für Stichtage vom 01.01.2013 bis 31.12.2013 die Sterbetafel BRD 2009/2011" & vbCr & _
                "Dabei ist jeweils ein Zinssatz von 5,5 % in den Tabellen des BewG berücksichtigt worden." & vbCr & "Um also Ergebnisse zu erhalten, die Konform zu den Berechnungen des BewG verlaufen," & vbCr & "müssen Sie die entsprechende Sterbetafel und einen Zinssatz von 5,5% wählen.")
        ToolTip1.SetToolTip(combo5b, "Eine Sterbetafel enthält die Sterbe-/Überlebenswahrscheinlichkeiten von Männern und Frauen." & vbCr & vbCr & _
                "Für jedes Land gibt es eigene Sterbetafeln." & vbCr & "Die Lebenserwartung der Bevölkerung steigt zur Zeit." & vbCr & _
                "So werden die Sterbetafeln öfters angepasst." & vbCr & vbCr & "Bei den Modulen ´Berechnungen nach dem Bewertungsgesetz´ gilt:" & vbCr & "Basis für die Tabellen als Anlage zu § 14 Abs. 1 BewG sind:" & _
                vbCr & "- für Stichtage bis 2008 die Sterbetafel BRD 1986/1988" & vbCr & "- für Stichtage vom 01.01.2009 bis 31.12.2009 die Sterbetafel BRD 2005/2007" & vbCr & _
                "- für Stichtage vom 01.01.2010 bis 31.12.2010 die Sterbetafel BRD 2006/2008" & vbCr & "- für Stichtage vom 01.01.2011 bis 31.12.2011 die Sterbetafel BRD 2007/2009" & vbCr & _
                "- für Stichtage vom 01.01.2012 bis 31.12.2012 die Sterbetafel BRD 2008/2010" & vbCr & "- für Stichtage vom 01.01.2013 bis 31.12.2013 die Sterbetafel BRD 2009/2011" & vbCr & _
                "Dabei ist jeweils ein Zinssatz von 5,5 % in den Tabellen des BewG berücksichtigt worden." & vbCr & "Um also Ergebnisse zu erhalten, die Konform zu den Berechnungen des BewG verlaufen," & vbCr & "müssen Sie die entsprechende Sterbetafel und einen Zinssatz von 5,5% wählen.")
        ToolTip1.SetToolTip(Datum1, "1. Rentenzahlungsdatum ab dem Stichtag." & vbCr & "Es werden nur zukünftige Rentenzahlungen berücksichtigt, die nicht vor dem Bewertungsstichtag liegen dürfen." & _
                vbCr & vbCr & "Aufschubzeiten:" & vbCr & "Sie werden durch die Eingabe dieses Datums berücksichtigt." & vbCr & "Wird eine Leibrente per 01.01.2000 vertraglich vereinbart mit 1. Rentenzahlungsdatum in 10 Jahren," & _
                vbCr & "so geben Sie als 1. Zahlungsdatum den 01.01.2010 ein.")
        ToolTip1.SetToolTip(combo2, "Zeitlicher Abstand zwischen 2 Rentenzahlungen in Monaten.")
        ToolTip1.SetToolTip(combo2b, "Zeitlicher Abstand zwischen 2 Rentenzahlungen in Monaten.")
        ' Only allhilfe values 0 and 1 set these two tooltips; any other value leaves whatever
        ' text they had before.
        If allhilfe = 0 Then
            ToolTip1.SetToolTip(Betrag, "Rentenbetrag, der am 1. Rentenzahlungsdatum gezahlt wird." & vbCr & _
                    "Das 1. Rentenzahlungsdatum ist das erste Zahlungsdatum ab dem Stichtag.")
            ToolTip1.SetToolTip(Betragb, "Rentenbetrag, der am 1. Rentenzahlungsdatum gezahlt wird." & vbCr & _
                    "Das 1. Rentenzahlungsdatum ist das erste Zahlungsdatum ab dem Stichtag.")
        ElseIf allhilfe = 1 Then
            ToolTip1.SetToolTip(Betrag, "Die Rente wird so berechnet, daß sie aus dem Anfangskapital finanziert werden kann.")
            ToolTip1.SetToolTip(Betragb, "Die Rente wird so berechnet, daß sie aus dem Anfangskapital finanziert werden kann.")
        End If
        ToolTip1.SetToolTip(Mindestdatum, "Die Rentenzahlungen erfolgen ohne Anpassung (aber mit Dynamisierungen !) mindestens bis zu diesem Datum." & vbCr & _
                "D.h.: Auch wenn eine Person stirbt (oder bei einer Verbundrente beide Personen) wird die volle Rente" & vbCr & "einschließlich der Dynamisierungen weiter gezahlt.")
        ToolTip1.SetToolTip(check2, "Die Rentenzahlungen erfolgen ohne Anpassung (aber mit Dynamisierungen !) mindestens bis zu diesem Datum." & vbCr & _
                "D.h.: Auch wenn eine Person stirbt (oder bei einer Verbundrente beide Personen) wird die volle Rente" & vbCr & "einschließlich der Dynamisierungen weiter gezahlt.")
        ToolTip1.SetToolTip(Höchstdatum, "Alle Rentenzahlungen enden zu diesem Datum, auch wenn die Person(en) noch leben.")
        ToolTip1.SetToolTip(check3, "Alle Rentenzahlungen enden zu diesem Datum, auch wenn die Person(en) noch leben.")
        ToolTip1.SetToolTip(check4, "Die Rentenzahlungen werden in regelmäßigen Zeitabständen angepasst.")
        ToolTip1.SetToolTip(Anzahl, "Geben Sie z.B. 12 ein und ist der Zahlungsrythmus ´monatlich´, so erfolgt nach jeweils einem Jahr eine Rentenanpassung.")
        ToolTip1.SetToolTip(Delta, "Jeweilige Veränderung des Rentenbetrages in %.")
        ToolTip1.SetToolTip(Delta2, "Jeweilige Veränderung des Rentenbetrages in €.")
        ToolTip1.SetToolTip(DynAnz, "Die Anzahl der Anpassungen kann begrenzt werden." & vbCr & _
                "Geben Sie z.B. 3 ein, so erfolgt nur 3 mal eine Anpassung.")
        ToolTip1.SetToolTip(check7, "Die Anzahl der Anpassungen kann begrenzt werden." & vbCr & _
                "Geben Sie z.B. 3 ein, so erfolgt nur 3 mal eine Anpassung.")
        ToolTip1.SetToolTip(check5, "Sofern eine negative Dynamisierung vorliegt mit abnehmenden Rentenzahlungen," & vbCr & _
                "wird die Mindestrente nicht unterschritten.")
        ToolTip1.SetToolTip(Minsparrate, "Sofern eine negative Dynamisierung vorliegt mit abnehmenden Rentenzahlungen," & vbCr & _
                "wird die Mindestrente nicht unterschritten.")
        ToolTip1.SetToolTip(check6, "Sofern eine positive Dynamisierung vorliegt mit zunehmenden Rentenzahlungen," & vbCr & _
                "wird die Maximalrente nicht überschritten.")
        ToolTip1.SetToolTip(Maxsparrate, "Sofern eine positive Dynamisierung vorliegt mit zunehmenden Rentenzahlungen," & vbCr & _
                "wird die Maximalrente nicht überschritten.")
        ToolTip1.SetToolTip(check8, "Auswahl:" & vbCr & "Nachfolgende Rentenzahlungen fallen immer auf den letzten Tag eines Monats." & vbCr & vbCr & _
                "Handelt es sich z.B. um den 28.02.2001 und Sie aktivieren die Option," & vbCr & _
                "so erfolgen bei monatlicher Zahlungsweise die nächsten Zahlungen am 31.03./30.04./31.05...." & vbCr & _
                "Ohne Auswahl der Option erfolgen die nächsten Zahlungen immer am 28.03./28.04./28.05....")
        ToolTip1.SetToolTip(Matrix, "Nähere Erläterungen erhalten Sie durch Drücken der F1-Taste." & vbCr & vbCr & _
        "Zahlung (++) : Zahlung wenn beide Personen an dem angegebenen Datum leben." & vbCr & _
        "Zahlung (+-) : Zahlung wenn nur Person 1 am angegebenen Datum lebt." & vbCr & _
        "Zahlung (-+) : Zahlung wenn nur Person 2 am angegebenen Datum lebt." & vbCr & _
        "Zahlung (--) : Zahlung wenn keine Person am angegebenen Datum lebt." & vbCr & _
        "Alter P1: Alter der Person 1" & vbCr & _
        "Alter P2: Alter der Person 2" & vbCr & _
        "lx1(P1) : Anzahl der Überlebenden von Personen mit dem gleichen Geburtsdatum und Geschlecht wie Person 1" & vbCr & _
        "lx2(P2): Anzahl der Überlebenden von Personen mit dem gleichen Geburtsdatum und Geschlecht wie Person 2." & vbCr & _
        "lx1(t)/lx1(Stichtag) : Wahrscheinlichkeit, das die Person 1 am Zahlungsdatum noch lebt." & vbCr & _
        "lx2(t)/lx2(Stichtag) : Wahrscheinlichkeit, das die Person 2 am Zahlungsdatum noch lebt." & vbCr & _
        "P(++): Wahrscheinlichkeit, das beide Personen am Zahlungsdatum noch leben" & vbCr & _
        "P(+ -): Wahrscheinlichkeit, das Person 1 am Zahlungsdatum lebt und Person 2 verstorben ist." & vbCr & _
        "P(- +): Wahrscheinlichkeit, das Person 1 am Zahlungsdatum verstorben ist und Person 2 lebt." & vbCr & _
        "P(- -): Wahrscheinlichkeit, das beide Personen am Zahlungsdatum verstorben sind." & vbCr & _
        "Erwartungswert: Der statistische Zahlungswert am Datum" & vbCr & _
        "Tage: Anzahl der Tage zwischen Zahlungsdatum und Stichtag." & vbCr & _
        "Barwert: Der auf den Bewertungsstichtag mit vorgegebenem Zinssatz abgezinste Erwartungswert." & vbCr & _
        "Kum. Barwerte: Die kumulierten Barwerte am Zahlungsdatum.")
        ToolTip1.SetToolTip(ALa, "Alter der Person am Stichtagsdatum.")
        ToolTip1.SetToolTip(ALb, "Alter der Person am Stichtagsdatum.")
        ToolTip1.SetToolTip(comboV, "Vorschüssig: Die Rente wird z.B. bei monatlicher Zahlung immer am 01. eines Monats gezahlt." & vbCr & "Nachschüssig: Die Rente wird z.B. bei monatlicher Zahlung immer am Monatsletzten ausbezahlt.")
        ToolTip1.SetToolTip(Aufschubjahre, "Die erste Rentenzahlung erfolgt x Jahre nach dem Stichtag.")
        ToolTip1.SetToolTip(fgT, "Sobald eine Renten-berechtigte Person verstirbt, ist für alle auf das" & vbCr & "Sterbedatum folgende Bewertungsstichtage eine Neu-Berechnung durchzuführen.")
    End Sub
    ''' <summary>
    ''' Maps combo11's index to allhilfe and enables the table menu item only for index 0. An index
    ''' outside 0 and 1, such as -1, leaves allhilfe and the menu item as they were.
    ''' </summary>
    Private Sub combo11_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo11.SelectedIndexChanged
        Select Case Me.combo11.SelectedIndex
            Case 0
                allhilfe = 0
                BarwerttabelleToolStripMenuItem.Enabled = True
            Case 1
                allhilfe = 1
                BarwerttabelleToolStripMenuItem.Enabled = False
        End Select
        ' Refreshes the tooltips so Betrag and Betragb describe the mode just chosen.
        tooltip_Texte()
        If allhilfe = 0 Then
            toolname = "Barwert einer Leibrente (Versicherungsmathematisch) "
            ' The window title is the mode text followed by Programmname.
            Me.Text = toolname & Programmname
            Label25.Text = "Rentenbarwert"
            Label10.Text = "Rentenbetrag"
            Label42.Text = "Rentenbetrag"
            ' Moves combo11 to the entry that matches allhilfe. In the usual case this is the
            ' index it already has, which raises no new SelectedIndexChanged; after an index
            ' outside 0 and 1 it moves the combo back to the entry for the kept allhilfe.
            Me.combo11.SelectedIndex = 0
        ElseIf allhilfe = 1 Then
            toolname = "Leibrente aus vorhandenem Kapital (Versicherungsmathematisch) "
            Me.Text = toolname & Programmname
            Label25.Text = "anfängliche Leibrente"
            Label10.Text = "zu verrentendes Kapital"
            Label42.Text = "zu verrentendes Kapital"
            Me.combo11.SelectedIndex = 1
        End If
    End Sub
    ''' <summary>
    ''' While Notiz or Notizb has focus, KeyPreview is off, so keystrokes reach the text box without
    ''' the form's key handlers seeing them first; the LostFocus handler below turns it back on.
    ''' </summary>
    Private Sub Notiz_Gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Notiz.GotFocus, Notizb.GotFocus
        KeyPreview = False
    End Sub
    Private Sub Notiz_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Notiz.LostFocus, Notizb.LostFocus
        KeyPreview = True
    End Sub
    ''' <summary>
    ''' Runs one calculation: Ausblenden first, then the optional overwriting of inputs, then
    ''' dispatch by TabC's selected tab. The wait cursor is reset on normal return, on cancel and on
    ''' error. An exception is shown as its message in TTs.Text and does not reach the caller.
    ''' </summary>
    Private Sub Berechnung()
        Try
            Ausblenden()
            ' When Vollversion is False and geba is True, rate, table selection and amount are
            ' forced to fixed values before calculating. The amount follows allhilfe: 1000 for 0,
            ' 100000 for 1. Setting combo5b to 0 also raises its handler and updates GebJahr's
            ' visibility.
            If Vollversion = False And geba = True Then
                Zins.Value = 10
                zinsb.Value = 10
                combo5.SelectedIndex = 0
                combo5b.SelectedIndex = 0
                If allhilfe = 0 Then
                    Betrag.Value = 1000
                    Betragb.Value = 1000
                    prompt = "In der Testversion werden einige Eingabefelder überschrieben:" & vbCr & "Zins = 10 %" & vbCr & _
                            "Rentenbetrag = 1.000 €" & vbCr & "Sterbetafel = BRD 1986/1988"
                ElseIf allhilfe = 1 Then
                    Betrag.Value = 100000
                    Betragb.Value = 100000
                    prompt = "In der Testversion werden einige Eingabefelder überschrieben:" & vbCr & "Zins = 10 %" & vbCr & _
                            "zu verrentendes Kapital = 100.000 €" & vbCr & "Sterbetafel = BRD 1986/1988"
                End If
                reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")
            End If
            Me.Cursor = Cursors.WaitCursor
            ' Tab index 1 runs Berechnen_Profiversion directly. Any other tab first asks for
            ' confirmation, because the message states that Berechnen_Einfachversion overwrites
            ' data entered on the other tab.
            If TabC.SelectedIndex = 1 Then
                Berechnen_Profiversion()
            Else
                reply = MsgBox("Sie nutzen die 'Einfach-Version' des Programms." & vbCr & _
                "" & vbCr & "Sofern Sie im Register 'Profi-Version' bereits Daten eingetragen haben," & vbCr & _
                "werden diese überschrieben." & vbCr & vbCr & "Um dies zu vermeiden, gehen Sie bitte wie folgt vor:" & vbCr & _
                "1. Klicken Sie auf 'Abbrechen'." & vbCr & vbCr & "2. Speichern Sie die Daten unter einem anderen Dateinamen." & vbCr & vbCr & _
                "3. Wechseln Sie dann in die Einfach-Version.", MsgBoxStyle.OkCancel, "Bitte beachten !")
                If reply = MsgBoxResult.Cancel Then
                    ' The cursor has to be reset here because Exit Sub skips the reset after the
                    ' If.
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                Berechnen_Einfachversion()
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Moves focus to the next control and then to EG, so the control being edited loses focus
    ''' before Berechnung reads the inputs. Barwerttabelle_rechnen is set to False here, while
    ''' BarwerttabelleToolStripMenuItem_Click sets it to True.
    ''' </summary>
    Private Sub Berechnen_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Berechnen.ButtonClick
        ' Verhindern, daß das ToolTip-Text übertragen wird
        Me.ProcessTabKey(True)
        EG.Focus()
        Einbeziehen = True
        ' Abfrage is shown modally only when Stichtag holds a date equal to Datum1. AndAlso skips
        ' the comparison when Stichtag is not a date. This test is stricter than stichtagszahlung,
        ' which also accepts the same day number in different months.
        If IsDate(Stichtag.Value) AndAlso Stichtag.Value = Datum1.Value Then
            Abfrage.ShowDialog()
        End If
        Barwerttabelle_rechnen = False
        Call Berechnung()
    End Sub
    ''' <summary>
    ''' Repeats the steps of Berechen_ButtonClick, so a change to either entry point should be
    ''' mirrored in the other.
    ''' </summary>
    Private Sub BarwertZumBewertungsstichtagToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BarwertZumBewertungsstichtagToolStripMenuItem.Click
        ' Verhindern, daß das ToolTip-Text übertragen wird
        Me.ProcessTabKey(True)
        EG.Focus()
        Einbeziehen = True
        If IsDate(Stichtag.Value) AndAlso Stichtag.Value = Datum1.Value Then
            Abfrage.ShowDialog()
        End If
        Barwerttabelle_rechnen = False
        Call Berechnung()
    End Sub
    ''' <summary>
    ''' Decides whether to show Abfrage before a table run. It asks when Stichtag and Datum1 share
    ''' the day of the month, or when both are month ends. Example: 28.02.2001 and 31.03.2001 differ
    ''' in day (28 vs 31), but both are the last day of their month, so Abfrage appears; 15.01. and
    ''' 15.06. match by day alone. If Stichtag is not a date, nothing happens.
    ''' </summary>
    Private Sub stichtagszahlung()
        ' Verhindern, daß das ToolTip-Text übertragen wird
        Me.ProcessTabKey(True)
        EG.Focus()
        Einbeziehen = True
        Dim t2 As Boolean = False
        Dim t As Date
        Dim tt As Date
        If Not IsDate(Stichtag.Value) Then Exit Sub
        t = Stichtag.Value
        tt = Datum1.Value
        If t.Day = tt.Day Then
            t2 = True
        Else
            ' The second date is checked only when the first is a month end. The code reads
            ' monatsende right after each monatsletzter call as the answer for the date just
            ' passed, so each call must stay directly before its read.
            Call monatsletzter(t, monatsende)
            If monatsende Then
                Call monatsletzter(tt, monatsende)
                If monatsende Then
                    t2 = True
                End If
            End If
        End If
        If t2 Then
            Abfrage.ShowDialog()
        End If
    End Sub
    ''' <summary>
    ''' Sets Barwerttabelle_rechnen to True, unlike the other two entry points. The item is disabled
    ''' while allhilfe is 1. stichtagszahlung already moves focus and sets Einbeziehen, so only the
    ''' flag and the call remain here.
    ''' </summary>
    Private Sub BarwerttabelleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BarwerttabelleToolStripMenuItem.Click
        EG.Focus()
        Call stichtagszahlung()
        Barwerttabelle_rechnen = True
        Call Berechnung()
    End Sub
End Class
