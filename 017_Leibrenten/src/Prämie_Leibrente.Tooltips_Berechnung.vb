' Supplies the help tooltips for the life-annuity premium form and the entry points that start its
' calculation. tooltip_Texte attaches German explanations to the input controls, and Allhilfe
' decides which text the amount fields get. The calculate button and the menu handler both move
' focus away from the current input, set Einbeziehen, clear Barwerttabelle_rechnen and then call
' Berechnung. When Vollversion is false and geba is true, Berechnung overwrites some inputs with
' fixed values. It then runs Berechnen_Profiversion or, after a confirmation dialog,
' Berechnen_Einfachversion, depending on which tab of TabC is selected. The Notiz focus handlers
' switch the form's KeyPreview off and on, and stichtagszahlung tests whether Stichtag and Datum1
' fall on matching days of the month.
Imports System
Imports System.Runtime.InteropServices
Imports C1.Win.C1Input
Imports C1.C1Excel
Imports C1.C1Pdf
Imports C1.Win.C1FlexGrid

Partial Public Class Prämie_Leibrente
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Form-level working fields shared by the calculation methods of this partial class; they keep
    ''' their values between runs, so each calculation sees whatever an earlier one left in them.
    ''' </summary>
    Dim z, Abstand As Integer
    Dim x As Date
    ''' <summary>
    ''' Declared As Object, so any value can be stored in them and operations on them are resolved
    ''' late, at run time, rather than checked by the compiler.
    ''' </summary>
    Dim Barwert, Jahre, Tage, lx1, lx2 As Object
    ''' <summary>
    ''' A Visual Basic array bound gives the highest index, not the length, so this array and the
    ''' next each hold 116 Long entries with indices 0 through 115.
    ''' </summary>
    Dim P1(115) As Long
    Dim P2(115) As Long
    ''' <summary>
    ''' Message text for the restricted-version dialog in Berechnung; it is filled only when
    ''' Allhilfe is 0 or 1, and otherwise still holds the text from an earlier run.
    ''' </summary>
    Dim prompt As String
    ''' <summary>
    ''' Read by stichtagszahlung right after each call to monatsletzter, so it relies on that call
    ''' updating it; the second call in that method replaces the result of the first.
    ''' </summary>
    Dim monatsende As Boolean
    ''' <summary>
    ''' Receives MsgBox results; because it is typed Object, the later comparison with
    ''' MsgBoxResult.Cancel is resolved at run time.
    ''' </summary>
    Dim reply As Object
    ''' <summary>
    ''' Both calculation entry points in this file set this to False before they call Berechnung.
    ''' </summary>
    Dim Barwerttabelle_rechnen As Boolean
    Dim Prämie As Double

    ''' <summary>
    ''' Input and output controls declared WithEvents so that Handles clauses can attach to them;
    ''' the names ending in b are set in the same statements as their counterparts without b, such
    ''' as zins and zinsb or Betrag and Betragb, and get the same tooltips.
    ''' </summary>
    Friend WithEvents combo6bneu As System.Windows.Forms.ComboBox
    Friend WithEvents combo6neu As System.Windows.Forms.ComboBox
    Friend WithEvents ALa As C1.Win.C1Input.C1TextBox
    Friend WithEvents comboV As System.Windows.Forms.ComboBox
    Friend WithEvents Betragb As C1.Win.C1Input.C1TextBox
    Friend WithEvents combo2b As System.Windows.Forms.ComboBox
    Friend WithEvents zinsb As C1.Win.C1Input.C1TextBox
    Friend WithEvents combo5b As System.Windows.Forms.ComboBox
    Friend WithEvents ALb As C1.Win.C1Input.C1TextBox
    Friend WithEvents Aufschubjahre As C1.Win.C1Input.C1TextBox
    Friend WithEvents fgT As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Stichtag As C1.Win.C1Input.C1DateEdit
    Friend WithEvents A_Kosten As C1.Win.C1Input.C1TextBox
    Friend WithEvents A_Ko As System.Windows.Forms.TextBox
    Friend WithEvents B_Kosten As C1.Win.C1Input.C1TextBox
    Friend WithEvents C1_Kosten As C1.Win.C1Input.C1TextBox
    Friend WithEvents C1_Barwert As System.Windows.Forms.TextBox
    Friend WithEvents B_Barwert As System.Windows.Forms.TextBox
    Friend WithEvents D1_Kosten As C1.Win.C1Input.C1TextBox
    Friend WithEvents D1_Kostenb As C1.Win.C1Input.C1TextBox
    Friend WithEvents C1_Kostenb As C1.Win.C1Input.C1TextBox
    Friend WithEvents B_Kostenb As C1.Win.C1Input.C1TextBox
    Friend WithEvents A_Kostenb As C1.Win.C1Input.C1TextBox
    Friend WithEvents P_Wert As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Assigns help texts to the form's controls through ToolTip1. vbCr separates the lines in each
    ''' text, and several identical texts are given to a control and to its counterpart, so both
    ''' show the same help. Calling it again replaces the texts, which matters because the Betrag
    ''' texts depend on Allhilfe at the time of the call.
    ''' </summary>
    Private Sub tooltip_Texte()

        'Kategorie 1
        ToolTip1.SetToolTip(check1, "Die Rentenzahlung hängt vom Leben zweier Personen ab." & vbCr & "Falls eine Person am Bewertungsstichtag bereits verstorben ist," & vbCr & "ist diese Option nicht auszuwählen, da nur die zukünftigen Verhältnisse" & vbCr & "ab dem Bewertungstichtag zu berücksichtigen sind.")

        'Kategorie 2
        ToolTip1.SetToolTip(combo6, "% der vollen Rente:" & vbCr &
                                    "z.B.: Die Rente beträgt 1000 € mit jährlicher Dynamisierung um 100 €." & vbCr &
                                    "Die Rente wird nach dem Tod der Person auf 50% angepasst." & vbCr &
                                    "Die Person stirbt nach 5 Jahren." & vbCr &
                                    "Dann beträgt die Rente des Überlebenden 50% des aktuellen Betrages (=50% von 1500 € = 750 €)" & vbCr &
                                    "Sofern Dynamisierung der Rentenzahlungen gewählt wurde," & vbCr &
                                    "erfolgt auch für die reduzierte Rente eine jährliche Anpassung." & vbCr &
                                    "Die reduzierte Rente beträgt immer den entsprechenden Prozentsatz der Rente," & vbCr &
                                    "die gezahlt worden wäre, wenn beide Personen zum Zahlungszeitpunkt noch gelebt hätten." & vbCr & vbCr &
                                    "Fixrente (unveränderlich):" & vbCr &
                                    "Die überlebende Person erhält eine fixe, unveränderliche Rente. Es erfolgt keine weitere Dynamisierung der Rentenzahlungen mehr." & vbCr & vbCr &
                                    "Reduzierung der Rente:" & vbCr &
                                    "Die Überlebende Person erhält eine Rente. Die Rentenhöhe zum Todeszeitpunkt wird um den Anpassungsbetrag reduziert." & vbCr &
                                    "Sofern Dynamisierung der Rentenzahlungen gewählt wird, gilt dies auch für den reduzierten Rentenbetrag." & vbCr &
                                    "Neuer Rentenbetrag = Rentenbetrag, der gezahlt worden wäre, wenn beide Personen noch leben würden abzüglich Reduzierungsbetrag.")

        'Kategorie 3
        ToolTip1.SetToolTip(combo6b, "% der vollen Rente:" & vbCr &
                                    "z.B.: Die Rente beträgt 1000 € mit jährlicher Dynamisierung um 100 €." & vbCr &
                                    "Die Rente wird nach dem Tod der Person auf 50% angepasst." & vbCr &
                                    "Die Person stirbt nach 5 Jahren." & vbCr &
                                    "Dann beträgt die Rente des Überlebenden 50% des aktuellen Betrages (=50% von 1500 € = 750 €)" & vbCr &
                                    "Sofern Dynamisierung der Rentenzahlungen gewählt wurde," & vbCr &
                                    "erfolgt auch für die reduzierte Rente eine jährliche Anpassung." & vbCr &
                                    "Die reduzierte Rente beträgt immer den entsprechenden Prozentsatz der Rente," & vbCr &
                                    "die gezahlt worden wäre, wenn beide Personen zum Zahlungszeitpunkt noch gelebt hätten." & vbCr & vbCr &
                                    "Fixrente (unveränderlich):" & vbCr &
                                    "Die überlebende Person erhält eine fixe, unveränderliche Rente. Es erfolgt keine weitere Dynamisierung der Rentenzahlungen mehr." & vbCr & vbCr &
                                    "Reduzierung der Rente:" & vbCr &
                                    "Die Überlebende Person erhält eine Rente. Die Rentenhöhe zum Todeszeitpunkt wird um den Anpassungsbetrag reduziert." & vbCr &
                                    "Sofern Dynamisierung der Rentenzahlungen gewählt wird, gilt dies auch für den reduzierten Rentenbetrag." & vbCr &
                                    "Neuer Rentenbetrag = Rentenbetrag, der gezahlt worden wäre, wenn beide Personen noch leben würden abzüglich Reduzierungsbetrag.")

        'Kategorie 4
        ToolTip1.SetToolTip(combo6neu, "% der vollen Rente:" & vbCr &
                                    "z.B.: Die Rente beträgt 1000 € mit jährlicher Dynamisierung um 100 €." & vbCr &
                                    "Die Rente wird nach dem Tod der Person auf 50% angepasst." & vbCr &
                                    "Die Person stirbt nach 5 Jahren." & vbCr &
                                    "Dann beträgt die Rente des Überlebenden 50% des aktuellen Betrages (=50% von 1500 € = 750 €)" & vbCr &
                                    "Sofern Dynamisierung der Rentenzahlungen gewählt wurde," & vbCr &
                                    "erfolgt auch für die reduzierte Rente eine jährliche Anpassung." & vbCr &
                                    "Die reduzierte Rente beträgt immer den entsprechenden Prozentsatz der Rente," & vbCr &
                                    "die gezahlt worden wäre, wenn beide Personen zum Zahlungszeitpunkt noch gelebt hätten." & vbCr & vbCr &
                                    "Fixrente (unveränderlich):" & vbCr &
                                    "Die überlebende Person erhält eine fixe, unveränderliche Rente. Es erfolgt keine weitere Dynamisierung der Rentenzahlungen mehr." & vbCr & vbCr &
                                    "Reduzierung der Rente:" & vbCr &
                                    "Die Überlebende Person erhält eine Rente. Die Rentenhöhe zum Todeszeitpunkt wird um den Anpassungsbetrag reduziert." & vbCr &
                                    "Sofern Dynamisierung der Rentenzahlungen gewählt wird, gilt dies auch für den reduzierten Rentenbetrag." & vbCr &
                                    "Neuer Rentenbetrag = Rentenbetrag, der gezahlt worden wäre, wenn beide Personen noch leben würden abzüglich Reduzierungsbetrag.")

        'Kategorie 4
        ToolTip1.SetToolTip(combo6bneu, "% der vollen Rente:" & vbCr &
                                    "z.B.: Die Rente beträgt 1000 € mit jährlicher Dynamisierung um 100 €." & vbCr &
                                    "Die Rente wird nach dem Tod der Person auf 50% angepasst." & vbCr &
                                    "Die Person stirbt nach 5 Jahren." & vbCr &
                                    "Dann beträgt die Rente des Überlebenden 50% des aktuellen Betrages (=50% von 1500 € = 750 €)" & vbCr &
                                    "Sofern Dynamisierung der Rentenzahlungen gewählt wurde," & vbCr &
                                    "erfolgt auch für die reduzierte Rente eine jährliche Anpassung." & vbCr &
                                    "Die reduzierte Rente beträgt immer den entsprechenden Prozentsatz der Rente," & vbCr &
                                    "die gezahlt worden wäre, wenn beide Personen zum Zahlungszeitpunkt noch gelebt hätten." & vbCr & vbCr &
                                    "Fixrente (unveränderlich):" & vbCr &
                                    "Die überlebende Person erhält eine fixe, unveränderliche Rente. Es erfolgt keine weitere Dynamisierung der Rentenzahlungen mehr." & vbCr & vbCr &
                                    "Reduzierung der Rente:" & vbCr &
                                    "Die Überlebende Person erhält eine Rente. Die Rentenhöhe zum Todeszeitpunkt wird um den Anpassungsbetrag reduziert." & vbCr &
                                    "Sofern Dynamisierung der Rentenzahlungen gewählt wird, gilt dies auch für den reduzierten Rentenbetrag." & vbCr &
                                    "Neuer Rentenbetrag = Rentenbetrag, der gezahlt worden wäre, wenn beide Personen noch leben würden abzüglich Reduzierungsbetrag.")
        'Stichtag
        ToolTip1.SetToolTip(Stichtag, "Die Berechnung des Barwertes erfolgt bezogen auf den Stichtag." & vbCr &
                                      "Der Erwartungswert aller Rentenzahlungen wird mit dem eingegebenen Zinssatz" & vbCr &
                                      "auf das Stichtagsdatum abdiskontiert und ergibt den Barwert aller Rentenzahlungen." & vbCr &
                                      "Der Barwert ist der Gegenwert aller am Stichtag noch ausstehenden Rentenzahlungen.")
        'Zins
        ToolTip1.SetToolTip(Zins, "Die Berechnung des Barwertes erfolgt bezogen auf den Stichtag." & vbCr &
                                  "Der Erwartungswert aller Rentenzahlungen wird mit dem eingegebenen Zinssatz" & vbCr &
                                  "auf das Stichtagsdatum abdiskontiert und ergibt den Barwert aller Rentenzahlungen." & vbCr &
                                  "Der Barwert ist der Gegenwert aller am Stichtag noch ausstehenden Rentenzahlungen.")
        'Zins
        ToolTip1.SetToolTip(zinsb, "Die Berechnung des Barwertes erfolgt bezogen auf den Stichtag." & vbCr &
                                   "Der Erwartungswert aller Rentenzahlungen wird mit dem eingegebenen Zinssatz" & vbCr &
                                   "auf das Stichtagsdatum abdiskontiert und ergibt den Barwert aller Rentenzahlungen." & vbCr &
                                   "Der Barwert ist der Gegenwert aller am Stichtag noch ausstehenden Rentenzahlungen.")

        'Sterbetafel
        ToolTip1.SetToolTip(combo5, "Eine Sterbetafel enthält die Sterbe-/Überlebenswahrscheinlichkeiten von Männern und Frauen." & vbCr & vbCr &
                                    "Für jedes Land gibt es eigene Sterbetafeln." & vbCr &
                                    "Die Lebenserwartung der Bevölkerung steigt zur Zeit." & vbCr &
                                    "So werden die Sterbetafeln öfters angepasst." & vbCr & vbCr &
                                    "Bei den Modulen ´Berechnungen nach dem Bewertungsgesetz´ gilt:" & vbCr &
                                    "Basis für die Tabellen als Anlage zu § 14 Abs. 1 BewG sind:" & vbCr &
                                    "- für Stichtage bis 2008 die Sterbetafel BRD 1986/1988" & vbCr &
                                    "- für Stichtage vom 01.01.2009 bis 31.12.2009 die Sterbetafel BRD 2005/2007" & vbCr &
                                    "- für Stichtage vom 01.01.2010 bis 31.12.2010 die Sterbetafel BRD 2006/2008" & vbCr &
                                    "- für Stichtage vom 01.01.2011 bis 31.12.2011 die Sterbetafel BRD 2007/2009" & vbCr &
                                    "- für Stichtage vom 01.01.2012 bis 31.12.2012 die Sterbetafel BRD 2008/2010" & vbCr &
                                    "- für Stichtage vom 01.01.2013 bis 31.12.2013 die Sterbetafel BRD 2009/2011" & vbCr &
                                    "Dabei ist jeweils ein Zinssatz von 5,5 % in den Tabellen des BewG berücksichtigt worden." & vbCr &
                                    "Um also Ergebnisse zu erhalten, die Konform zu den Berechnungen des BewG verlaufen," & vbCr &
                                    "müssen Sie die entsprechende Sterbetafel und einen Zinssatz von 5,5% wählen.")


        'Sterbetafel
        ToolTip1.SetToolTip(combo5b, "Eine Sterbetafel enthält die Sterbe-/Überlebenswahrscheinlichkeiten von Männern und Frauen." & vbCr & vbCr &
                                    "Für jedes Land gibt es eigene Sterbetafeln." & vbCr &
                                    "Die Lebenserwartung der Bevölkerung steigt zur Zeit." & vbCr &
                                    "So werden die Sterbetafeln öfters angepasst." & vbCr & vbCr &
                                    "Bei den Modulen ´Berechnungen nach dem Bewertungsgesetz´ gilt:" & vbCr &
                                    "Basis für die Tabellen als Anlage zu § 14 Abs. 1 BewG sind:" & vbCr &
                                    "- für Stichtage bis 2008 die Sterbetafel BRD 1986/1988" & vbCr &
                                    "- für Stichtage vom 01.01.2009 bis 31.12.2009 die Sterbetafel BRD 2005/2007" & vbCr &
                                    "- für Stichtage vom 01.01.2010 bis 31.12.2010 die Sterbetafel BRD 2006/2008" & vbCr &
                                    "- für Stichtage vom 01.01.2011 bis 31.12.2011 die Sterbetafel BRD 2007/2009" & vbCr &
                                    "- für Stichtage vom 01.01.2012 bis 31.12.2012 die Sterbetafel BRD 2008/2010" & vbCr &
                                    "- für Stichtage vom 01.01.2013 bis 31.12.2013 die Sterbetafel BRD 2009/2011" & vbCr &
                                    "Dabei ist jeweils ein Zinssatz von 5,5 % in den Tabellen des BewG berücksichtigt worden." & vbCr &
                                    "Um also Ergebnisse zu erhalten, die Konform zu den Berechnungen des BewG verlaufen," & vbCr &
                                    "müssen Sie die entsprechende Sterbetafel und einen Zinssatz von 5,5% wählen.")

        'Datum1
        ToolTip1.SetToolTip(Datum1, "1. Rentenzahlungsdatum ab dem Stichtag." & vbCr &
                                    "Es werden nur zukünftige Rentenzahlungen berücksichtigt, die nicht vor dem Bewertungsstichtag liegen dürfen." & vbCr & vbCr &
                                    "Aufschubzeiten:" & vbCr &
                                    "Sie werden durch die Eingabe dieses Datums berücksichtigt." & vbCr &
                                    "Wird eine Leibrente per 01.01.2000 vertraglich vereinbart mit 1. Rentenzahlungsdatum in 10 Jahren," & vbCr &
                                    "so geben Sie als 1. Zahlungsdatum den 01.01.2010 ein.")

        'Zahlungsweise
        ToolTip1.SetToolTip(combo2, "Zeitlicher Abstand zwischen 2 Rentenzahlungen in Monaten.")

        ' Same interval explanation as for combo2, so both payment-interval selectors read alike.
        ToolTip1.SetToolTip(combo2b, "Zeitlicher Abstand zwischen 2 Rentenzahlungen in Monaten.")

        '1. Rentenzahlung
        If Allhilfe = 0 Then
            ' With Allhilfe 0, the amount fields take the first payment amount, and their tooltips
            ' say so.
            ToolTip1.SetToolTip(Betrag, "Rentenbetrag, der am 1. Rentenzahlungsdatum gezahlt wird." & vbCr &
                                        "Das 1. Rentenzahlungsdatum ist das erste Zahlungsdatum ab dem Stichtag.")

            ToolTip1.SetToolTip(Betragb, "Rentenbetrag, der am 1. Rentenzahlungsdatum gezahlt wird." & vbCr &
                                        "Das 1. Rentenzahlungsdatum ist das erste Zahlungsdatum ab dem Stichtag.")
        ElseIf Allhilfe = 1 Then
            ' With Allhilfe 1, the same fields take the capital to be converted into an annuity.
            ' For any other Allhilfe value neither branch runs, and Betrag and Betragb keep
            ' whatever tooltip they already had.
            ToolTip1.SetToolTip(Betrag, "zu verrentendes Kapital" & vbCr &
                                        "Die Rente wird so berechnet, daß sie aus dem Anfangskapital finanziert werden kann.")

            ToolTip1.SetToolTip(Betragb, "zu verrentendes Kapital" & vbCr &
                                        "Die Rente wird so berechnet, daß sie aus dem Anfangskapital finanziert werden kann.")

        End If

        '1. Datum
        ToolTip1.SetToolTip(Mindestdatum, "Die Rentenzahlungen erfolgen ohne Anpassung (aber mit Dynamisierungen !) mindestens bis zu diesem Datum." & vbCr &
                                   "D.h.: Auch wenn eine Person stirbt (oder bei einer Verbundrente beide Personen) wird die volle Rente" & vbCr &
                                   "einschließlich der Dynamisierungen weiter gezahlt.")
        '1. Datum
        ToolTip1.SetToolTip(check2, "Die Rentenzahlungen erfolgen ohne Anpassung (aber mit Dynamisierungen !) mindestens bis zu diesem Datum." & vbCr &
                                    "D.h.: Auch wenn eine Person stirbt (oder bei einer Verbundrente beide Personen) wird die volle Rente" & vbCr &
                                    "einschließlich der Dynamisierungen weiter gezahlt.")
        'letztes Datum
        ToolTip1.SetToolTip(Höchstdatum, "Alle Rentenzahlungen enden zu diesem Datum, auch wenn die Person(en) noch leben.")
        'letztes Datum
        ToolTip1.SetToolTip(check3, "Alle Rentenzahlungen enden zu diesem Datum, auch wenn die Person(en) noch leben.")
        'Dynamisierung
        ToolTip1.SetToolTip(check4, "Die Rentenzahlungen werden in regelmäßigen Zeitabständen angepasst.")
        '1. Anzahl
        ToolTip1.SetToolTip(Anzahl, "Geben Sie z.B. 12 ein und ist der Zahlungsrythmus ´monatlich´, so erfolgt nach jeweils einem Jahr eine Rentenanpassung.")
        '1. Delta
        ToolTip1.SetToolTip(Delta, "Jeweilige Veränderung des Rentenbetrages in %.")
        '1. Delta2
        ToolTip1.SetToolTip(Delta2, "Jeweilige Veränderung des Rentenbetrages in €.")
        'Anzahl
        ToolTip1.SetToolTip(DynAnz, "Die Anzahl der Anpassungen kann begrenzt werden." & vbCr &
                                    "Geben Sie z.B. 3 ein, so erfolgt nur 3 mal eine Anpassung.")
        '15. letztes Datum Anzahl
        ToolTip1.SetToolTip(check7, "Die Anzahl der Anpassungen kann begrenzt werden." & vbCr &
                                    "Geben Sie z.B. 3 ein, so erfolgt nur 3 mal eine Anpassung.")
        '8. negativ
        ToolTip1.SetToolTip(check5, "Sofern eine negative Dynamisierung vorliegt mit abnehmenden Rentenzahlungen," & vbCr &
                                    "wird die Mindestrente nicht unterschritten.")
        '8. negativ-Zahl
        ToolTip1.SetToolTip(Minsparrate, "Sofern eine negative Dynamisierung vorliegt mit abnehmenden Rentenzahlungen," & vbCr &
                                         "wird die Mindestrente nicht unterschritten.")
        '9. positiv
        ToolTip1.SetToolTip(check6, "Sofern eine positive Dynamisierung vorliegt mit zunehmenden Rentenzahlungen," & vbCr &
                                    "wird die Maximalrente nicht überschritten.")
        '9. positiv-Zahl
        ToolTip1.SetToolTip(Maxsparrate, "Sofern eine positive Dynamisierung vorliegt mit zunehmenden Rentenzahlungen," & vbCr &
                                         "wird die Maximalrente nicht überschritten.")
        'monatsende
        ToolTip1.SetToolTip(check8, "Auswahl:" & vbCr &
                                    "Nachfolgende Rentenzahlungen fallen immer auf den letzten Tag eines Monats." & vbCr & vbCr &
                                    "Handelt es sich z.B. um den 28.02.2001 und Sie aktivieren die Option," & vbCr &
                                    "so erfolgen bei monatlicher Zahlungsweise die nächsten Zahlungen am 31.03./30.04./31.05...." & vbCr &
                                    "Ohne Auswahl der Option erfolgen die nächsten Zahlungen immer am 28.03./28.04./28.05....")
        'Matrix
        ToolTip1.SetToolTip(Matrix, "Nähere Erläterungen erhalten Sie durch Drücken der F1-Taste." & vbCr & vbCr &
                                    "Zahlung (++) : Zahlung wenn beide Personen an dem angegebenen Datum leben." & vbCr &
                                    "Zahlung (+-) : Zahlung wenn nur Person 1 am angegebenen Datum lebt." & vbCr &
                                    "Zahlung (-+) : Zahlung wenn nur Person 2 am angegebenen Datum lebt." & vbCr &
                                    "Zahlung (--) : Zahlung wenn keine Person am angegebenen Datum lebt." & vbCr &
                                    "Alter P1: Alter der Person 1" & vbCr &
                                    "Alter P2: Alter der Person 2" & vbCr &
                                    "lx1(P1) : Anzahl der Überlebenden von Personen mit dem gleichen Geburtsdatum und Geschlecht wie Person 1" & vbCr &
                                    "lx2(P2): Anzahl der Überlebenden von Personen mit dem gleichen Geburtsdatum und Geschlecht wie Person 2." & vbCr &
                                    "lx1(t)/lx1(Stichtag) : Wahrscheinlichkeit, das die Person 1 am Zahlungsdatum noch lebt." & vbCr &
                                    "lx2(t)/lx2(Stichtag) : Wahrscheinlichkeit, das die Person 2 am Zahlungsdatum noch lebt." & vbCr &
                                    "P(++): Wahrscheinlichkeit, das beide Personen am Zahlungsdatum noch leben" & vbCr &
                                    "P(+ -): Wahrscheinlichkeit, das Person 1 am Zahlungsdatum lebt und Person 2 verstorben ist." & vbCr &
                                    "P(- +): Wahrscheinlichkeit, das Person 1 am Zahlungsdatum verstorben ist und Person 2 lebt." & vbCr &
                                    "P(- -): Wahrscheinlichkeit, das beide Personen am Zahlungsdatum verstorben sind." & vbCr &
                                    "Erwartungswert: Der statistische Zahlungswert am Datum" & vbCr &
                                    "Tage: Anzahl der Tage zwischen Zahlungsdatum und Stichtag." & vbCr &
                                    "Barwert: Der auf den Bewertungsstichtag mit vorgegebenem Zinssatz abgezinste Erwartungswert." & vbCr &
                                    "Kum. Barwerte: Die kumulierten Barwerte am Zahlungsdatum.")

        ' Both age fields get the same text, which describes the age on the Stichtag date.
        ToolTip1.SetToolTip(ALa, "Alter der Person am Stichtagsdatum.")
        ToolTip1.SetToolTip(ALb, "Alter der Person am Stichtagsdatum.")

        ' Explains the choice between payment at the start (vorschüssig) and at the end
        ' (nachschüssig) of each interval.
        ToolTip1.SetToolTip(comboV, "Zahlungsweise:" & vbCr &
                                    "Vorschüssig: Die Rente wird z.B. bei monatlicher Zahlung immer am 01. eines Monats gezahlt." & vbCr &
                                    "Nachschüssig: Die Rente wird z.B. bei monatlicher Zahlung immer am Monatsletzten ausbezahlt.")

        ' Describes the deferral period in years between the start of the insurance and the first
        ' annuity payment.
        ToolTip1.SetToolTip(Aufschubjahre, "Die erste Rentenzahlung erfolgt x Jahre nach Versicherungsbeginn.")


        'Tabelle
        ToolTip1.SetToolTip(fgT, "Sobald eine Renten-berechtigte Person verstirbt, ist für alle auf das" & vbCr &
                                 "Sterbedatum folgende Bewertungsstichtage eine Neu-Berechnung durchzuführen.")

        'Prämie
        ToolTip1.SetToolTip(P_Wert, "Die Prämie, die bis zu Versicherungsbeginn gezahlt werden muss." & vbCr & vbCr &
                                    "Es gilt:" & vbCr &
                                    "Die Prämie wird so berechnet, daß der Barwert der Prämienzahlungen zu Versicherungsbeginn unter Berücksichtigung der Kosten (Abschlusskosten etc.)" & vbCr &
                                    "genauso groß ist, wie der Barwert aller Leibrentenzahlungen zu Versicherungsbeginn (= Äquivalenzprinzip)")

        ' The following tooltips label the result fields that make up the premium equation
        ' described for P_Wert: the present value of the annuity and the present values of the
        ' cost parts.
        ToolTip1.SetToolTip(L_Barwert, "Der Barwert aller Rentenzahlungen zu Versicherungsbeginn.")
        ' A_Ko shows the same acquisition-cost description as the input field A_Kosten.
        ToolTip1.SetToolTip(A_Ko, "Die Abschlusskosten, die zu Versicherungsbeginn anfallen.")
        ' C1_Barwert and B_Barwert differ only in whether the administrative costs belong to
        ' annuity payments or to premium payments.
        ToolTip1.SetToolTip(C1_Barwert, "Der Barwert der Verwaltungskosten zu Versicherungsbeginn für Rentenzahlungen")
        ToolTip1.SetToolTip(B_Barwert, "Der Barwert der Verwaltungskosten zu Versicherungsbeginn für Prämienzahlungen")

        ' Cost inputs: A as a one-time amount, B in euros per premium payment, C1 as a percentage
        ' of each annuity payment, D1 as the percentage of the premium used for collection costs.
        ToolTip1.SetToolTip(A_Kosten, "Die Abschlusskosten, die zu Versicherungsbeginn anfallen.")
        ' The text separates B from D1: collection costs are excluded here because D1 covers them.
        ToolTip1.SetToolTip(B_Kosten, "Die Verwaltungskosten in €, die je Prämienzahlung anfallen." & vbCr &
                                      "Dazu zählen auch die Kosten für Leistungsbearbeitung oder Vertragsänderungen." & vbCr &
                                      "Die Kosten für das Beitragsinkasso zählen nicht dazu.")
        ToolTip1.SetToolTip(C1_Kosten, "Die Verwaltungskosten in % der Rentenzahlung, die je Rentenzahlung anfallen." & vbCr &
                                       "Dazu zählen auch die Kosten für Leistungsbearbeitung oder Vertragsänderungen.")
        ToolTip1.SetToolTip(D1_Kosten, "Wieviel % der Prämie beinhaltet Kosten für Beitragsinkasso.")

        ' Same cost texts for the inputs ending in b, so both sets of cost fields explain
        ' themselves the same way.
        ToolTip1.SetToolTip(A_Kostenb, "Die Abschlusskosten, die zu Versicherungsbeginn anfallen.")
        ToolTip1.SetToolTip(B_Kostenb, "Die Verwaltungskosten in €, die je Prämienzahlung anfallen." & vbCr &
                              "Dazu zählen auch die Kosten für Leistungsbearbeitung oder Vertragsänderungen." & vbCr &
                              "Die Kosten für das Beitragsinkasso zählen nicht dazu.")
        ToolTip1.SetToolTip(C1_Kostenb, "Die Verwaltungskosten in % der Rentenzahlung, die je Rentenzahlung anfallen." & vbCr &
                               "Dazu zählen auch die Kosten für Leistungsbearbeitung oder Vertragsänderungen.")
        ToolTip1.SetToolTip(D1_Kostenb, "Wieviel % der Prämie beinhaltet Kosten für Beitragsinkasso.")

    End Sub

    ''' <summary>
    ''' While one of the note boxes has focus, KeyPreview is turned off. Form-level key handling
    ''' then does not receive keystrokes before the box does, so typing in a note is not taken as a
    ''' form shortcut.
    ''' </summary>
    Private Sub Notiz_Gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Notiz.GotFocus, Notizb.GotFocus

        KeyPreview = False

    End Sub

    Private Sub Notiz_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Notiz.LostFocus, Notizb.LostFocus

        ' Restores form-level key preview once focus leaves Notiz or Notizb; this handler is also
        ' what resets it when a calculation handler moves focus away from a note box.
        KeyPreview = True

    End Sub

    ''' <summary>
    ''' Central calculation driver shared by the button and the menu entry. Any exception inside is
    ''' caught and its message is written to TTs instead of being passed on to the caller.
    ''' </summary>
    Private Sub Berechnung()

        Try
            ' Runs before any input is changed or read, for every calculation request, including
            ' one later cancelled in the dialog below.
            Ausblenden()

            ' In the restricted mode (Vollversion false and geba true), the user's entries for
            ' interest, mortality table and amount are replaced before the calculation, and a
            ' message lists the replaced values.
            If Not Vollversion And geba Then
                ' 10 is written into both interest fields and index 0 is selected in both table
                ' selectors, so both tabs get the same fixed inputs whichever one is calculated.
                Zins.Value = 10
                zinsb.Value = 10
                combo5.SelectedIndex = 0
                combo5b.SelectedIndex = 0
                If Allhilfe = 0 Then
                    ' With Allhilfe 0 the amount means the first annuity payment, so 1000 is
                    ' written into it; with Allhilfe 1 it means the capital, so 100000 is used
                    ' instead.
                    Betrag.Value = 1000
                    Betragb.Value = 1000

                    prompt = "In der Testversion werden einige Eingabefelder überschrieben:" & vbCr &
                              "Zins = 10 %" & vbCr &
                             "Rentenbetrag = 1.000 €" & vbCr &
                              "Sterbetafel = BRD 1986/1988"
                ElseIf Allhilfe = 1 Then
                    Betrag.Value = 100000
                    Betragb.Value = 100000
                    prompt = "In der Testversion werden einige Eingabefelder überschrieben:" & vbCr &
                         "Zins = 10 %" & vbCr &
                        "zu verrentendes Kapital = 100.000 €" & vbCr &
                         "Sterbetafel = BRD 1986/1988"
                End If
                ' OkOnly dialog: the user can only confirm, and the calculation goes on with the
                ' replaced values.
                reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")
            End If

            ' The wait cursor is set by hand, and there is no Finally block, so every way out
            ' below (normal end, cancel, exception) has to reset the cursor itself.
            Cursor = Cursors.WaitCursor

            ' Tab index 1 runs the detailed calculation without asking. Any other selected tab
            ' leads to the simple calculation, but only after the user confirms that data in the
            ' detailed tab may be overwritten.
            If TabC.SelectedIndex = 1 Then
                Berechnen_Profiversion()
            Else

                reply = MsgBox("Sie nutzen die 'Einfach-Version' des Programms." & vbCr & vbCr &
                             "Sofern Sie im Register 'Profi-Version' bereits Daten eingetragen haben," & vbCr &
                             "werden diese überschrieben." & vbCr & vbCr &
                             "Um dies zu vermeiden, gehen Sie bitte wie folgt vor:" & vbCr &
                             "1. Klicken Sie auf 'Abbrechen'." & vbCr & vbCr &
                             "2. Speichern Sie die Daten unter einem anderen Dateinamen." & vbCr & vbCr &
                             "3. Wechseln Sie dann in die Einfach-Version.", MsgBoxStyle.OkCancel, "Bitte beachten !")

                ' Cancel ends the method before Berechnen_Einfachversion runs, so nothing is
                ' overwritten; the cursor is reset first because the Exit Sub skips the reset at
                ' the end.
                If reply = MsgBoxResult.Cancel Then

                    Cursor = Cursors.Default
                    Exit Sub
                End If

                Berechnen_Einfachversion()
            End If

            Cursor = Cursors.Default

        Catch ex As Exception
            ' Resets the cursor here as well, because the exception jumps past the normal reset;
            ' the error is shown only as text in TTs.
            Cursor = Cursors.Default
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Handler for the Berechnen button: it finishes focus changes, sets the calculation flags and
    ''' then calculates.
    ''' </summary>
    Private Sub Berechnen_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Berechnen.Click

        ' Moves focus to the next control in tab order and then to EG. This way, a control still
        ' being edited loses focus before Berechnung reads the values, and its focus handlers run
        ' first; for example, Notiz_lostfocus switches KeyPreview back on.
        ProcessTabKey(True)
        EG.Focus()

        ' Einbeziehen is set to True and Barwerttabelle_rechnen to False before every call from
        ' this handler, so Berechnung always starts with these two settings.
        Einbeziehen = True
        Barwerttabelle_rechnen = False
        Berechnung()

    End Sub

    ''' <summary>
    ''' Runs exactly the same sequence as Berechnen_ButtonClick: move focus, set Einbeziehen, clear
    ''' Barwerttabelle_rechnen, call Berechnung. It has no Handles clause, so it runs only where it
    ''' is attached to an event elsewhere.
    ''' </summary>
    Private Sub BarwertZumBewertungsstichtagToolStripMenuItem_Click(sender As Object, e As EventArgs)


        ProcessTabKey(True)
        EG.Focus()

        Einbeziehen = True
        Barwerttabelle_rechnen = False
        Berechnung()

    End Sub

    ''' <summary>
    ''' Finds out whether the valuation date and the first payment date fall on matching days of the
    ''' month. It takes the same focus steps and sets Einbeziehen like the calculation handlers, but
    ''' it does not call Berechnung.
    ''' </summary>
    Private Sub stichtagszahlung()


        ProcessTabKey(True)
        EG.Focus()

        Einbeziehen = True

        Dim identisch As Boolean = False
        ' CDate converts the control values; a value that cannot be converted to a date makes
        ' CDate throw InvalidCastException, and no handler in this method catches it.
        Dim stichtagimport As Date = CDate(Stichtag.Value)
        Dim zidatei As Date = CDate(Datum1.Value)

        ' Equal day numbers count as a match regardless of month or year; for example, Stichtag
        ' 15.03.2001 and Datum1 15.06.2001 both have Day 15, so identisch becomes True without
        ' calling monatsletzter.
        If stichtagimport.Day = zidatei.Day Then
            identisch = True

        Else
            ' When the day numbers differ, a match is still possible if monatsletzter sets
            ' monatsende to True for both dates. Datum1 is checked only after Stichtag passes, and
            ' the field monatsende is overwritten by the second call.
            monatsletzter(stichtagimport, monatsende)
            If monatsende = True Then
                monatsletzter(zidatei, monatsende)
                If monatsende = True Then
                    ' Reached only when both checks on monatsende succeeded. Otherwise identisch
                    ' stays False; for example, days 10 and 20 give False whenever Stichtag does
                    ' not pass the first check.
                    identisch = True
                End If
            End If
        End If

    End Sub

End Class
