Imports C1.Win.C1FlexGrid

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Prepares the main input window in this order: start data, buttons, help file, grid styles,
    ''' tooltips, grid layout, then the tooltip timing from the settings grid. The timing block
    ''' reads fgVW, so it stays after Verwaltungladen.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Every step shares this one handler. An exception in any call skips all later steps, so
        ' tooltips, grid layout or tooltip timing may be left unset while the form still opens.
        Try

            öffnenstart = True
            ' The flag is set before these calls so that any of them reading it see True.
            Datenstarten()
            ' Buttons_ausblenden runs right after Datenstarten, while öffnenstart is still True.
            ' This handler never resets the flag, so every later call made from here also sees
            ' True.
            Buttons_ausblenden()

            ' The help file is looked up in the folder of the running program. Its existence is
            ' not checked here.
            HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\Leasen_oder_Kaufen.chm"

            ' The two background styles are registered on fgGewSt by name. A cell can pick them up
            ' only through these exact strings, "red" and "white".
            Dim S As CellStyle = fgGewSt.Styles.Add("red")
            ' Styles.Add returns the style object the grid keeps under this name. Setting
            ' BackColor on S therefore changes the style that every cell assigned "red" uses.
            S.BackColor = Color.OrangeRed
            Dim S1 As CellStyle = fgGewSt.Styles.Add("white")
            S1.BackColor = Color.White

            ' ausblenden runs after both named styles exist on fgGewSt and before KeyPreview, the
            ' combo index and leeren. Anything it does to fgGewSt can already use "red" and
            ' "white".
            ausblenden()

            ' With KeyPreview on, the form receives key events before the focused control does.
            Me.KeyPreview = True

            ' The combo needs at least one item. Setting the index raises SelectedIndexChanged
            ' before leeren runs.
            Combo1.SelectedIndex = 0

            ' leeren runs once Combo1 has index 0, so it sees whatever state the
            ' SelectedIndexChanged handler left. It also runs before any tooltip is assigned, so
            ' an exception in it leaves the form without tooltips and without the grid sizes set
            ' below.
            leeren()

            ' Each SetToolTip call binds one text to one control in ToolTip1, and a later call for
            ' the same control replaces that text. Line breaks inside the texts are produced with
            ' vbCr.
            ToolTip1.SetToolTip(AK, "Der Betrag, den Sie bei Kauf (statt Leasing) für den Leasinggegenstand zahlen müssten.")

            ' Two vbCr in a row leave an empty line between the description and the assumption.
            ' The longer texts below use the same spacing to separate paragraphs.
            ToolTip1.SetToolTip(AK_Datum, "Das Datum, an dem Ihnen das Wirtschaftsgut überlassen wird." & vbCr & vbCr & _
                                          "Annahme: Kreditbeginn und Überlassung des Wirtschaftsgutes beginnen am gleichen Tag (Standard).")
            ToolTip1.SetToolTip(Sz, "Sonderzahlung. Ein Betrag, der zum Zeitpunkt der Anschaffung zusätzlich zu den Leasingraten einmalig gezahlt werden muss.")
            ' The variable is filled once, before its first use on combo16, and never changes
            ' afterwards. Every later SetToolTip that uses it gets the identical string.
            Dim Hinweis_USt_Basis As String
            ' This text is shared by all Brutto/Netto/ohne USt selectors and is appended to the
            ' tooltips of both cost grids. A change here reaches all of them.
            Hinweis_USt_Basis = "Basis für den eingegebenen Betrag." & vbCr & vbCr & _
                   "Brutto     : Es handelt sich um einen Betrag incl. Umsatzsteuer." & vbCr & _
                   "Netto      : Es handelt sich um einen Nettobetrag ohne die ausgewiesene Umsatzsteuer." & vbCr & _
                   "ohne USt: Der Betrag enthält mangels Umsatzsteuerausweis keine Umsatzsteuer." & vbCr & vbCr & _
                   "Egal ob Sie den Betrag als Brutto oder Netto eingegeben haben:" & vbCr & _
                   "Das Programm berücksichtigt den Wert in Abhängigkeit von den Eingaben im Register ´Steuerdaten´." & vbCr & _
                   vbCr & _
                   "Beispiel: Der Betrag beträgt netto 100.000 € zuzüglich 19.000 € Umsatzsteuer." & vbCr & _
                   "Sie können hier eingeben:" & vbCr & _
                   "100.000 € netto oder 119.000 € Brutto."

            ' combo16 is the first basis selector to get the shared text. Combo17, Combo23,
            ' combo19, Combo20 and Combo22 receive the same string further down.
            ToolTip1.SetToolTip(combo16, Hinweis_USt_Basis)

            ' Worked example from the text: 119,000 gross includes 19,000 VAT. Half of that is
            ' deductible, which gives 9,500, and 119,000 − 9,500 = 109,500.
            ToolTip1.SetToolTip(Nettpreis, "Der Bruttobetrag abzüglich der abzugsfähigen Vorsteuer." & vbCr & vbCr & _
                                           "Beispiel:" & vbCr & _
                                           "Kaufpreis : 119.000 € Brutto" & vbCr & _
                                           "Vorsteuerabzug: Ja" & vbCr & _
                                           "Privatnutzung : 50%" & vbCr & _
                                           "Zuordnung zum Betriebsvermögen : 50%" & vbCr & _
                                           "Somit ist 50% der Vorsteuer (=9.500 €) abzugsfähig." & vbCr & _
                                           "Der Nettopreis beträgt: 119.000 € ./. 9.500 € = 109.500 €" & vbCr & vbCr & _
                                           "Der Nettopreis ist der maximale Betrag, für den ein Kredit gewährt werden kann.")

            ' The text ties input here to the asset type chosen on the tax tab. This handler
            ' itself neither enables nor disables GrErSt.
            ToolTip1.SetToolTip(GrErSt, "Eingaben zur Grunderwerbsteuer können nur vorgenommen werden, wenn Sie im Register ´Steuern´ als Wirtschaftsgut ´Gebäude´ ausgewählt haben." & vbCr & _
            "Die Höhe des Grunderwerbsteuersatzes ist in den einzelnen Bundesländern unterschiedlich hoch.")

            ' InvZuschuss and combo6 carry identical text, so any wording change must be made in
            ' both calls. Example of the two options: a 10,000 grant on a 100,000 purchase either
            ' lowers the depreciable cost to 90,000 or leaves 100,000 as cost and counts as 10,000
            ' in the purchase year.
            ToolTip1.SetToolTip(InvZuschuss, "Investitionszuschuss:" & vbCr & _
                                "Es wird unterstellt, dass der Zuschuss zeitgleich mit dem Kauf zufliesst." & vbCr & _
                                "Er kann erfolgsneutral verbucht werden. Dann mindern sich die Anschaffungskosten " & _
                                "und die Abschreibungen." & vbCr & _
                                "Er kann erfolgswirksam verbucht werden. Dann bleiben die Anschaffungskosten unverändert. " & _
                                "Der Betrag wirkt sich steuerlich im Kaufjahr aus.")

            ' combo6 repeats the InvZuschuss text word for word, so the amount and its booking
            ' selector show the same explanation.
            ToolTip1.SetToolTip(combo6, "Investitionszuschuss:" & vbCr & _
                                "Es wird unterstellt, dass der Zuschuss zeitgleich mit dem Kauf zufliesst." & vbCr & _
                                "Er kann erfolgsneutral verbucht werden. Dann mindern sich die Anschaffungskosten " & _
                                "und die Abschreibungen." & vbCr & _
                                "Er kann erfolgswirksam verbucht werden. Dann bleiben die Anschaffungskosten unverändert. " & _
                                "Der Betrag wirkt sich steuerlich im Kaufjahr aus.")

            ' The text separates own funds, paid on the purchase date, from the part covered by a
            ' loan.
            ToolTip1.SetToolTip(Eigenkapital, "Eigenmittel: Die Beträge aus dem eigenen Bestand, für die kein Kredit " & _
                            "aufgenommen wird und die am Kaufdatum beglichen werden.")

            ' Worked example from the text: 100,000 / (1 − 0.10) = 111,111.11. The 10 % discount
            ' on that is 11,111.11, which leaves 100,000 paid out. Disagio_L below carries the
            ' same text.
            ToolTip1.SetToolTip(Disagio, "Der Anteil vom Darlehen in %, der als Gebühr von der Bank " & _
                                "einbehalten und nicht mit ausbezahlt wird." & vbCr & _
                                "Da der benötigte Auszahlungsbetrag vorgegeben ist, wird der aufzunehmende" & _
                                " Kredit unter Berücksichtigung des Disagios automatisch errechnet." & vbCr & _
                                "Beispiel:" & vbCr & "Auszahlungsbetrag : 100.000 € ; Disagio : 10%" & vbCr & _
                                "ergibt: Kreditbetrag von 111.111,11 €   :    111.111,11 € ./. 11.111,11 Disagio" & _
                                " = 100.000 € Auszahlungsbetrag.")
            ' zins and Kredit_L_Zi share this one-line text, so the purchase loan and the loan
            ' after lease end are described the same way.
            ToolTip1.SetToolTip(zins, "Nominalzins gemäß Kreditvertrag.")
            ' Zinsbindung and Laufzeit_LKredit carry the same two sentences. Example in the sense
            ' of the text: a 60-month term with 20,000 remaining debt ends with a 20,000 repayment
            ' on top of the last rate.
            ToolTip1.SetToolTip(Zinsbindung, "Die Laufzeit des Kredites in Monaten gemäß Kreditvertrag." & vbCr & _
                                "Am Ende der Laufzeit wird die ggf. vorhandene Restschuld an die Bank zurückgezahlt.")
            ' RSchuld and RadioButton6 share this text, and Combo13 and Tilg_Restkredit repeat it
            ' as their first paragraph. A wording change has to be copied into all four calls.
            ToolTip1.SetToolTip(RSchuld, "Das Programm berechnet die Kreditraten so, dass am Ende der Kreditlaufzeit die vorgegebene Restschuld übrig bleibt." & vbCr & _
            "Diese wird dann am Ende der Laufzeit ebenfalls an die Bank zurückgezahlt.")
            ' Gets the same text as RSchuld, so the radio button and its input box show one
            ' explanation.
            ToolTip1.SetToolTip(RadioButton6, "Das Programm berechnet die Kreditraten so, dass am Ende der Kreditlaufzeit die vorgegebene Restschuld übrig bleibt." & vbCr & _
            "Diese wird dann am Ende der Laufzeit ebenfalls an die Bank zurückgezahlt.")
            ' Worked example from the text: (10 % + 2 %) × 100,000 / 12 = 1,000 per month. Of the
            ' first rate, 100,000 × 10 % / 12 = 833.33 is interest and the remainder is repayment.
            ' The same example appears in RadioButton1, Combo13 and Tilg_Restkredit.
            ToolTip1.SetToolTip(Tzins, "Anfänglicher Tilgungszins:" & vbCr & _
                                "Beispiel:" & vbCr & _
                                "Darlehen : 100.000 € / Zins: 10% / Anfänglicher Tilgungszins: 2%" & vbCr & _
                                "Die monatliche Kreditrate beträgt (100.000 x 12%) /12 = 1.000 €." & vbCr & _
                                "Davon sind bei der ersten Rate: 833,33 € Zinsen und 166,66 € Tilgung.")
            ' Gets the same text as Tzins, so the button that picks the initial-repayment mode and
            ' its input field explain themselves the same way.
            ToolTip1.SetToolTip(RadioButton1, "Anfänglicher Tilgungszins:" & vbCr & _
                                "Beispiel:" & vbCr & _
                                "Darlehen : 100.000 € / Zins: 10% / Anfänglicher Tilgungszins: 2%" & vbCr & _
                                "Die monatliche Kreditrate beträgt (100.000 x 12%) /12 = 1.000 €." & vbCr & _
                                "Davon sind bei der ersten Rate: 833,33 € Zinsen und 166,66 € Tilgung.")
            ' Rate and RadioButton2 share this text, and it reappears as the last paragraph of
            ' Combo13 and Tilg_Restkredit. In the 100,000 at 10 % example, a fixed rate of 1,000
            ' first covers 833.33 interest, and the remainder reduces the debt.
            ToolTip1.SetToolTip(Rate, "Vorgegebener Kapitaldienst/Zahlungsbetrag je Zahlungstermin. Er " & _
                                "enthält die Zinsen und den Tilgungsanteil.")
            ' Gets the same text as Rate. Both calls must change together.
            ToolTip1.SetToolTip(RadioButton2, "Vorgegebener Kapitaldienst/Zahlungsbetrag je Zahlungstermin. Er " & _
                                "enthält die Zinsen und den Tilgungsanteil.")
            ' This date pairs with the Disagio field. On this date the credit amount minus the
            ' discount is paid out, for example 111,111.11 − 11,111.11 = 100,000.
            ToolTip1.SetToolTip(Kreditdatum, "Datum, an dem der Kredit vermindert um das Disagio ausbezahlt wird.")
            ' One date field serves three loan types, and the text names the event it marks for
            ' each: the first annuity, the first instalment or the first interest payment.
            ToolTip1.SetToolTip(Zahlungsdatum, "Der 1. Termin, an dem eine reguläre Ratenzahlung erfolgt:" & vbCr & _
                                "Bei Annuitätendarlehen: Datum der 1. Annuitätenzahlung." & vbCr & _
                                "Bei Tilgungskrediten: Datum der 1. Ratenzahlung." & vbCr & _
                                "Bei Festdarlehen: Datum der 1. Zinszahlung.")
            ' Example in the sense of the text: with monthly payments of 1,000 and quarterly
            ' repayment crediting, the debt drops by 3,000 on each crediting date rather than by
            ' 1,000 each month.
            ToolTip1.SetToolTip(Tilgungsdatum, "Der 1. Termin, an dem die Restschuld um die kumulierten Zahlungen " & _
                                "vermindert wird." & vbCr & _
                                "Tilgungsverrechnung bedeutet:" & vbCr & _
                                "Die Summe aller Zahlungen seit dem letzten Tilgungstermin vermindert die Restschuld.")
            ' Example in the sense of the text: with quarterly interest crediting, three months of
            ' interest are added to the debt in one step on each crediting date.
            ToolTip1.SetToolTip(Zinsdatum, "Der 1. Termin, an dem die Restschuld um die Zinsen seit" & _
                                " Kreditauszahlung erhöht wird." & vbCr & _
                                "Zinsverrechnung bedeutet:" & vbCr & _
                                "Die Summe aller Zinsen seit dem letzten Zinsverrechnungstermin wird der Restschuld hinzugerechnet.")
            ' Co2, Co4 and Co3 set the spacing of payments, interest crediting and repayment
            ' crediting. Combo9, Combo24 and Combo12 carry the same three texts for the loan after
            ' lease end.
            ToolTip1.SetToolTip(Co2, "Zeitlicher Abstand zwischen den Kreditratenzahlungen.")
            ToolTip1.SetToolTip(Co4, "Zeitlicher Abstand zwischen den Zinsverrechnungsterminen.")
            ToolTip1.SetToolTip(Co3, "Zeitlicher Abstand zwischen den Tilgungsverrechnungsterminen.")
            ' The allowance is described as tax-free and paid in a year after the investment. Its
            ' payment date is entered separately in InvZulDat.
            ToolTip1.SetToolTip(InvZulage, "Die Investitionszulage wird - sofern die Voraussetzungen vorliegen - erst in einem Folgejahr nach der Investition gezahlt." & vbCr & _
                                           "Sie ist steuerfrei.")
            ' This text is kept short because the timing rule is already explained on InvZulage.
            ToolTip1.SetToolTip(InvZulDat, "Zahlungszeitpunkt der Investitionszulage")
            ' The cost tooltips end with the shared VAT text under the "USt:" label, so changes to
            ' Hinweis_USt_Basis show up here as well.
            ToolTip1.SetToolTip(fgKKost, "Hier geben Sie Kosten ein:" & vbCr & _
                     "Notwendig ist nur die Eingabe der Kosten, die abweichend sind zu der Leasingvariante." & vbCr & _
                     "Das kann z.B. bei den Versicherungszahlungen der Fall sein." & vbCr & _
                     vbCr & _
                     "Zahlungsabstand: Hier können Sie auswählen, ob es sich um ein einmalige Kosten oder aber " & _
                        "wiederkehrende Kosten handelt." & vbCr & _
                     vbCr & _
                     "Anzahl (Zahlungen):" & vbCr & _
                     "Bei einmaliger Zahlung : Fest vorgegeben = 1" & vbCr & _
                     "keine Eingabe: regelmäßige Zahlungen bis zum Ende des Vergleichszeitraumes." & vbCr & _
                     "sonst = begrenzte Anzahl an Zahlungen" & vbCr & _
                     vbCr & _
                     "USt:" & vbCr & _
                     Hinweis_USt_Basis)

            ' Unlike the two cost grids, this text has no VAT basis note. Here an empty count
            ' means payments run until the loan is repaid, not until the end of the comparison
            ' period.
            ToolTip1.SetToolTip(fgRKredit, "Hier geben Sie die Kreditraten/Zahlungen ein:" & vbCr & _
                     vbCr & _
                     "Zahlungsabstand: Hier können Sie auswählen, ob es sich um eine einmalige Zahlung oder aber " & _
                        "wiederkehrende Zahlungen handelt." & vbCr & _
                     vbCr & _
                     "Anzahl (Zahlungen):" & vbCr & _
                     "Bei einmaliger Zahlung : Fest vorgegeben = 1" & vbCr & _
                     "keine Eingabe: regelmäßige Zahlungen bis zur Kredittilgung." & vbCr & _
                     "sonst = begrenzte Anzahl an Zahlungen.")

            ' The lease starts on the purchase date of the buy variant. Both variants therefore
            ' begin on the same day and are compared over the same period.
            ToolTip1.SetToolTip(LLaufzeit, "Vertragslaufzeit des Leasingvertrages." & vbCr & _
                                "Der Vertragsbeginn des Leasingvertrages entspricht dem Kaufdatum bei der Kaufvariante.")
            ' The interval is given in months. For example, 3 means one lease rate every quarter.
            ToolTip1.SetToolTip(combo2, "Zahlungsabstand zwischen 2 Leasingraten in Monaten.")
            ' Combo17 gets the same VAT basis note as the other selectors.
            ToolTip1.SetToolTip(Combo17, Hinweis_USt_Basis)
            ' This is the second SetToolTip call for Sz and replaces the text set near the start,
            ' so this text is the one shown. Example with equal monthly rates: 12,000 paid on a
            ' 48-month lease is spread at 250 per month for balance-sheet filers, but counted in
            ' full in the payment year under cash-basis accounting.
            ToolTip1.SetToolTip(Sz, "Die Leasingsonderzahlung wird bei Bilanzierenden proportional zum Leasinggesamtaufwand" & _
                         " auf die einzelnen Leasingmonate als Aufwand verteilt." & vbCr & _
                         "Bei der Überschussrechnung wird die Leasingsonderzahlung im Zahlungsjahr in voller Höhe als Aufwand behandelt.")
            ToolTip1.SetToolTip(Sz_Datum, "Datum, an dem die Leasingsonderzahlung erfolgt.")

            ' Combo23 shares the VAT basis note.
            ToolTip1.SetToolTip(Combo23, Hinweis_USt_Basis)
            ' Example in the sense of the text: a 5,000 deposit against a 25,000 residual value
            ' leaves 20,000 to pay when buying at lease end.
            ToolTip1.SetToolTip(Einmalkaution, "Es gibt Leasingverträge, bei denen eine Einmalkaution zu zahlen ist." & vbCr & _
             "Die Einmalkaution wird bei Kauf zum Leasingende mit dem Restwert verrechnet.")
            ToolTip1.SetToolTip(Kautionsdate, "Datum, an dem die Einmalkaution gezahlt wird.")
            ' Worked example from the text: 10,000 / 50 = 200 deposit share per rate. The lease
            ' expense is 2,000 − 200 = 1,800, and the payment at lease end is 25,000 − 10,000 =
            ' 15,000.
            ToolTip1.SetToolTip(Sparkaution, "Es gibt Leasingverträge, bei denen in jeder Leasingrate ein Kautionsanteil enthalten ist." & vbCr & _
                             "Die angesparte Kaution wird wie die Einmalkaution bei Leasingende mit dem Restwert verrechnet." & vbCr & _
             vbCr & _
             "Beispiel:" & vbCr & _
             "Angesparte Kaution: 10.000 €" & vbCr & _
             "Leasingrate: 2000 €" & vbCr & _
             "Anzahl Leasingraten: 50" & vbCr & _
             "Restwert zum Leasingende: 25.000 €" & vbCr & _
             vbCr & _
             "Kautionsanteil je Leasingrate = 10.000 €/50 = 200 €" & vbCr & _
             "Leasingaufwand je Rate: 2000 € ./. 200 € = 1.800 €" & vbCr & _
             "Zahlung bei Leasingende : 25.000 € ./. 10.000 € = 15.000 €")
            ' Both kinds of deposit reduce the amount due here. With the Sparkaution figures,
            ' 25,000 − 10,000 = 15,000 is paid at lease end.
            ToolTip1.SetToolTip(restwert, "Der Betrag, der bei Kauf zum Leasingende zu zahlen ist." & vbCr & _
             "Die Einmalkaution und die angesparte Kaution mindern den Zahlungsbetrag.")

            ' combo19 shares the VAT basis note.
            ToolTip1.SetToolTip(combo19, Hinweis_USt_Basis)
            ' The texts of restwert, GrErSt_L, the follow-up loan fields and Miete each relate to
            ' one of the choices made here.
            ToolTip1.SetToolTip(Combo7, "Die Handlungsalternative, die Sie bei Leasingende ausüben.")

            ' Land transfer tax in the lease variant is assumed to be paid at lease end. The
            ' purchase variant's GrErSt has no such timing note.
            ToolTip1.SetToolTip(GrErSt_L, "Sofern es sich um den Kauf eines Gebäudes handelt, tragen Sie hier die fällige Grunderwerbsteuer ein." & vbCr & _
                               "Es wird unterstellt, dass die Zahlung zum Leasingende erfolgt.")
            ' Same text as Zinsbindung, here for the loan taken to buy at lease end.
            ToolTip1.SetToolTip(Laufzeit_LKredit, "Die Laufzeit des Kredites in Monaten gemäß Kreditvertrag." & vbCr & _
                    "Am Ende der Laufzeit wird die ggf. vorhandene Restschuld an die Bank zurückgezahlt.")
            ' Same text as zins.
            ToolTip1.SetToolTip(Kredit_L_Zi, "Nominalzins gemäß Kreditvertrag.")
            ' Identical to the Disagio text. Both discount fields describe the credit as payout /
            ' (1 − rate), for example 100,000 / 0.9 = 111,111.11.
            ToolTip1.SetToolTip(Disagio_L, "Der Anteil vom Darlehen in %, der als Gebühr von der Bank " & _
                    "einbehalten und nicht mit ausbezahlt wird." & vbCr & _
                    "Da der benötigte Auszahlungsbetrag vorgegeben ist, wird der aufzunehmende" & _
                    " Kredit unter Berücksichtigung des Disagios automatisch errechnet." & vbCr & _
                    "Beispiel:" & vbCr & "Auszahlungsbetrag : 100.000 € ; Disagio : 10%" & vbCr & _
                    "ergibt: Kreditbetrag von 111.111,11 €   :    111.111,11 € ./. 11.111,11 Disagio" & _
                    " = 100.000 € Auszahlungsbetrag.")

            ' Same text as Co2, for the loan after lease end.
            ToolTip1.SetToolTip(Combo9, "Zeitlicher Abstand zwischen den Kreditratenzahlungen.")
            ' Same text as Co4, for the loan after lease end.
            ToolTip1.SetToolTip(Combo24, "Zeitlicher Abstand zwischen den Zinsverrechnungsterminen.")

            ' Same text as Co3, for the loan after lease end.
            ToolTip1.SetToolTip(Combo12, "Zeitlicher Abstand zwischen den Tilgungsverrechnungsterminen.")

            ' Combo13 joins three texts into one, separated by blank lines: residual debt, initial
            ' repayment and fixed rate. These match the three repayment modes described on the
            ' separate fields.
            ToolTip1.SetToolTip(Combo13, "Restschuld:" & vbCr & _
                            "Das Programm berechnet die Kreditraten so, dass am Ende der Kreditlaufzeit die vorgegebene Restschuld übrig bleibt." & vbCr & _
                            "Diese wird dann am Ende der Laufzeit ebenfalls an die Bank zurückgezahlt." & vbCr & _
                            vbCr & _
                            "Anfänglicher Tilgungszins:" & vbCr & _
                            "Beispiel:" & vbCr & _
                            "Darlehen : 100.000 € / Zins: 10% / Anfänglicher Tilgungszins: 2%" & vbCr & _
                            "Die monatliche Kreditrate beträgt (100.000 x 12%) /12 = 1.000 €." & vbCr & _
                            "Davon sind bei der ersten Rate: 833,33 € Zinsen und 166,66 € Tilgung." & vbCr & _
                            vbCr & _
                            "Rate:" & vbCr & _
                            "Vorgegebener Kapitaldienst/Zahlungsbetrag je Zahlungstermin. Er " & _
                            "enthält die Zinsen und den Tilgungsanteil.")

            ' Same combined text as Combo13. The two calls must be edited together.
            ToolTip1.SetToolTip(Tilg_Restkredit, "Restschuld:" & vbCr & _
                                "Das Programm berechnet die Kreditraten so, dass am Ende der Kreditlaufzeit die vorgegebene Restschuld übrig bleibt." & vbCr & _
                                "Diese wird dann am Ende der Laufzeit ebenfalls an die Bank zurückgezahlt." & vbCr & _
                                vbCr & _
                                "Anfänglicher Tilgungszins:" & vbCr & _
                                "Beispiel:" & vbCr & _
                                "Darlehen : 100.000 € / Zins: 10% / Anfänglicher Tilgungszins: 2%" & vbCr & _
                                "Die monatliche Kreditrate beträgt (100.000 x 12%) /12 = 1.000 €." & vbCr & _
                                "Davon sind bei der ersten Rate: 833,33 € Zinsen und 166,66 € Tilgung." & vbCr & _
                                vbCr & _
                                "Rate:" & vbCr & _
                                "Vorgegebener Kapitaldienst/Zahlungsbetrag je Zahlungstermin. Er " & _
                                "enthält die Zinsen und den Tilgungsanteil.")

            ' Both examples assume monthly payments. In advance, January is paid on 01.01; in
            ' arrears, the same month is paid on 01.02.
            ToolTip1.SetToolTip(Combo14, "Vorschüssig: Die Zahlung findet zum Beginn einer Periode statt: " & _
                    "z.B. am 01.01. bei monatlicher Zahlung." & vbCr & "Nachschüssig: Die Zahlung findet " & _
                    "am Ende einer Periode statt: z.B. am 01.02. bei monatlicher Zahlung.")
            ' Rent paid after lease end. Combo20 below sets its VAT basis and Combo8 its payment
            ' interval.
            ToolTip1.SetToolTip(Miete, "Mietzahlung für das Wirtschaftsgut nach Leasingende.")
            ' Combo20 shares the VAT basis note.
            ToolTip1.SetToolTip(Combo20, Hinweis_USt_Basis)
            ' Interval text for the rent, worded like the other interval selectors.
            ToolTip1.SetToolTip(Combo8, "Zeitlicher Abstand zwischen den Mietzahlungen.")

            ' This grid carries the same text as fgKKost, apart from naming the other variant.
            ToolTip1.SetToolTip(fgLKost, "Hier geben Sie Kosten ein:" & vbCr & _
                      "Notwendig ist nur die Eingabe der Kosten, die abweichend sind zu der Finanzierungsvariante." & vbCr & _
                      "Das kann z.B. bei den Versicherungszahlungen der Fall sein." & vbCr & _
                      vbCr & _
                      "Zahlungsabstand: Hier können Sie auswählen, ob es sich um ein einmalige Kosten oder aber wiederkehrende Kosten handelt." & vbCr & _
                      vbCr & _
                      "Anzahl (Zahlungen):" & vbCr & _
                      "Bei einmaliger Zahlung : Fest vorgegeben = 1" & vbCr & _
                      "keine Eingabe: regelmäßige Zahlungen bis zum Ende des Vergleichszeitraumes." & vbCr & _
                      "sonst = begrenzte Anzahl an Zahlungen" & vbCr & _
                      vbCr & _
                      "USt:" & vbCr & _
                      Hinweis_USt_Basis)

            ' Worked example from the text: half of 250,000 rent is 125,000. After the 100,000
            ' allowance, 25,000 remains, and 25 % of that gives an addition of 6,250.
            ToolTip1.SetToolTip(fgGewSt, "Hebesatz: Der Gewerbesteuerhebesatz Ihrer Gemeinde in % (z.B. 400)." & vbCr & _
            vbCr & _
                "Hinzurechnungen §8 Nr.1 GewStG vor Freibetrag:" & vbCr & _
                "Es müssen hier nur dann Eingaben vorgenommen werden, wenn es zu Hinzurechnungen nach § 8Nr 1 GewStG kommt." & vbCr & _
                "Das ist bei Kleinbetrieben nicht der Fall." & vbCr & _
                "Sind z.B. Mietzahlungen für ein Betriebsgebäude in Höhe von 250.000 € gezahlt worden," & vbCr & _
                "so sind diese gem. §8 Nr. 1e zur Hälfte zu berücksichtigen." & vbCr & _
                "Geben Sie daher an dieser Stelle 125.000 ein." & vbCr & _
                "Das Programm berücksichtigt automatisch, das von diesem Wert 100.000 € abgezogen" & vbCr & _
                "und der Rest mit 25% als Hinzurechnung für die Gewerbesteuer berücksichtigt wurde." & vbCr & _
                 vbCr & _
                "Die Eingabe wird deshalb benötigt, damit festgestellt werden kann, wieviel zusätzliche Hinzurechnungen nach § 8 Nr.1 GewStG" & vbCr & _
                "durch die Investition verursacht wird." & vbCr & _
                 vbCr & _
                "Gewerbeertrag:" & vbCr & _
                "Geben Sie den Gewerbeertrag vor Investition ein incl. aller Hinzurechnungen und Kürzungen." & vbCr & _
                "Die Angabe wird benötigt, um die Gewerbesteuer sowie die anrechnungsfähige Gewerbesteuer bei der Einkommensteuer vor Investition zu berechnen." & vbCr & _
                "Bei Hebesätzen unter 380% brauchen hier keine Eingaben gemacht zu werden, da die gesamte" & vbCr & _
                "Gewerbesteuer voll auf die Einkommensteuer angerechnet wird und keine Auswirkung hat." & vbCr & _
                vbCr & _
                "Einkommen aus Gewerbebetrieb:" & vbCr & _
                "Geben Sie das Einkommen aus Gewerbebetrieb vor Investition/Leasing ein.")

            ' The tax saving is the difference between two runs. Example in the sense of the text:
            ' 80,000 taxable income and 12,000 lease expense in the year gives 68,000 after
            ' leasing, and the saving is the tax on 80,000 minus the tax on 68,000.
            ToolTip1.SetToolTip(fgEst, "Zu versteuerndes Einkommen:" & vbCr & _
                "Das zu versteuernde Einkommen vor Berücksichtigung von Kauf/Leasing." & vbCr & _
                "Steuerfreies Einkommen, das dem Progressionsvorbehalt unterliegt:" & vbCr & _
                "Dieses Einkommen ist zwar steuerfrei, erhöht aber aufgrund des Progressionsvorbehaltes den Steuersatz." & vbCr & _
                "Das Programm berechnet die Steuern einmal ´vor Kauf/Leasing´ und einmal ´nach Kauf/Leasing´. Die Differenz ist die Steuerersparnis, die aus Kauf/Leasing herrührt." & vbCr & _
                "Als Einkommen vor Kauf/Leasing werden die hier vorgenommenen Eingaben berücksichtigt." & vbCr & _
                "Als ´Einkommen nach Kauf/Leasing´ wird das ´Einkommen vor Kauf/Leasing´ um den Kauf/Leasingaufwand des Veranlagungsjahres reduziert." & vbCr & _
                "Die anrechenbare Gewerbesteuer wird berücksichtigt." & vbCr & _
                "" & vbCr & _
                "Zeile löschen: Cursor in die Zeile setzen und Entf.-Taste drücken.")

            ' Rows hold the corporate tax rate, the solidarity surcharge rate and the year from
            ' which they apply. Rows are deleted with the Del key, as in fgEst.
            ToolTip1.SetToolTip(fgKöst, "Geben Sie den Körperschaftsteuersatz und den Solidaritätszuschlagssatz " & _
                                        "in % ein" & vbCr & "sowie das Jahr, ab dem die Sätze Gültigkeit haben." & vbCr & _
            vbCr & _
            "Zeile löschen: Cursor in die Zeile setzen und Entf.-Taste drücken.")

            ' GroupBox7, rb7 and rb8 carry the same text. Edit all three together.
            ToolTip1.SetToolTip(GroupBox7, "Bei der Berechnung des Gewerbeertrages gilt ab 2008:" & vbCr & _
                "Der Gewerbeertrag wird um 20% des Leasingaufwands für bewegliche Wirtschaftsgüter" & vbCr & _
                "und um 65% des Leasingaufwands für unbewegliche Wirtschaftsgüter erhöht." & vbCr & _
                "Sofern durch diesen Leasingvertrag der Hinzurechnungsfreibetrag gem. § 8 GewStG" & vbCr & _
                "von 100.000 € überschritten wird, spielt die Unterscheidung eine Rolle.")

            ' Same text as GroupBox7. Example: a yearly lease expense of 50,000 adds 10,000 to
            ' trade income at 20 % for a movable asset, or 32,500 at 65 % for an immovable one.
            ToolTip1.SetToolTip(rb7, "Bei der Berechnung des Gewerbeertrages gilt ab 2008:" & vbCr & _
                "Der Gewerbeertrag wird um 20% des Leasingaufwands für bewegliche Wirtschaftsgüter" & vbCr & _
                "und um 65% des Leasingaufwands für unbewegliche Wirtschaftsgüter erhöht." & vbCr & _
                "Sofern durch diesen Leasingvertrag der Hinzurechnungsfreibetrag gem. § 8 GewStG" & vbCr & _
                "von 100.000 € überschritten wird, spielt die Unterscheidung eine Rolle.")

            ' Third copy of the GroupBox7 text.
            ToolTip1.SetToolTip(rb8, "Bei der Berechnung des Gewerbeertrages gilt ab 2008:" & vbCr & _
                        "Der Gewerbeertrag wird um 20% des Leasingaufwands für bewegliche Wirtschaftsgüter" & vbCr & _
                        "und um 65% des Leasingaufwands für unbewegliche Wirtschaftsgüter erhöht." & vbCr & _
                        "Sofern durch diesen Leasingvertrag der Hinzurechnungsfreibetrag gem. § 8 GewStG" & vbCr & _
                        "von 100.000 € überschritten wird, spielt die Unterscheidung eine Rolle.")
            ' GroupBox3, rb5 and rb6 carry the same text. Edit all three together.
            ToolTip1.SetToolTip(GroupBox3, "Bilanz:" & vbCr & _
                    "Die Leasingsonderzahlung wird auf den Zeitraum zwischen Anschaffung und letzter Leasingrate" & vbCr & _
                    "für die einzelnen Veranlagungsjahre bei der Berechnung der Steuern durch das Programm taggenau verteilt." & vbCr & _
                    "Überschussrechnung:" & vbCr & _
                    "Die Leasingsonderzahlung wird im Jahr der Zahlung berücksichtigt.")

            ' Same text as GroupBox3. Example in the sense of the text: a special payment for a
            ' lease ending two years later is spread day by day over that whole span in a balance
            ' sheet, but falls fully into the payment year under cash-basis accounting.
            ToolTip1.SetToolTip(rb5, "Bilanz:" & vbCr & _
                    "Die Leasingsonderzahlung wird auf den Zeitraum zwischen Anschaffung und letzter Leasingrate" & vbCr & _
                    "für die einzelnen Veranlagungsjahre bei der Berechnung der Steuern durch das Programm taggenau verteilt." & vbCr & _
                    "Überschussrechnung:" & vbCr & _
                    "Die Leasingsonderzahlung wird im Jahr der Zahlung berücksichtigt.")

            ' Third copy of the GroupBox3 text.
            ToolTip1.SetToolTip(rb6, "Bilanz:" & vbCr & _
                                     "Die Leasingsonderzahlung wird auf den Zeitraum zwischen Anschaffung und letzter Leasingrate" & vbCr & _
                                     "für die einzelnen Veranlagungsjahre bei der Berechnung der Steuern durch das Programm taggenau verteilt." & vbCr & _
                                     "Überschussrechnung:" & vbCr & _
                                     "Die Leasingsonderzahlung wird im Jahr der Zahlung berücksichtigt.")

            ' The group box and rb1 to rb4 share one sentence.
            ToolTip1.SetToolTip(GroupBox2, "Die Auswahl steuert, welche Daten abgefragt und bei der Berechnung berücksichtigt werden.")
            ToolTip1.SetToolTip(rb1, "Die Auswahl steuert, welche Daten abgefragt und bei der Berechnung berücksichtigt werden.")
            ToolTip1.SetToolTip(rb2, "Die Auswahl steuert, welche Daten abgefragt und bei der Berechnung berücksichtigt werden.")
            ToolTip1.SetToolTip(rb3, "Die Auswahl steuert, welche Daten abgefragt und bei der Berechnung berücksichtigt werden.")

            ToolTip1.SetToolTip(rb4, "Die Auswahl steuert, welche Daten abgefragt und bei der Berechnung berücksichtigt werden.")
            ' Example in the sense of the text: with 10,000 yearly depreciation, a purchase in
            ' March gives 10,000 in the first year, and a purchase in September gives 5,000.
            ToolTip1.SetToolTip(Check3, "Bei Kauf in der ersten Jahreshäfte wird die Jahres-AfA voll, bei Kauf in der zweiten Jahreshälfte zu 50% angesetzt.")
            ' The text describes a year-by-year comparison. From the first year in which the
            ' linear amount exceeds the declining-balance amount, the linear amount is used.
            ToolTip1.SetToolTip(check4, "Das Programm setzt ab dem Jahr die lineare AfA an, sobald sie größer ist als die degressive AfA.")

            ' Example in the sense of the text: 10 years of useful life and a 4-year lease leave 6
            ' years over which the asset bought at lease end is depreciated.
            ToolTip1.SetToolTip(ND, "Die wirtschaftliche Nutzungsdauer, über die das Wirtschaftsgut bei Kauf abgeschrieben wird." & vbCr & _
                            vbCr & _
                            "Erfolgt nach Leasingende ein Kauf zum vereinbarten Restwert, so berücksichtigt das Programm, daß" & vbCr & _
                            "das Wirtschaftsgut über die verbleibende Restnutzungdauer (Nutzungsdauer - Leasingdauer) abgeschrieben wird.")

            ' Worked example from the text: (100,000 − 40 % × 100,000) / 10 = 6,000 depreciation
            ' per year.
            ToolTip1.SetToolTip(keineBGL, "Die AfA-Bemessungsgrundlage wird um die nicht abschreibbaren Anschaffungskosten gekürzt." & _
                                vbCr & _
                            vbCr & _
            "Beispiel:" & vbCr & _
            "Anschaffungskosten 100.000 €, lineare AfA über 10 Jahre, nicht abschreibbare Anschaffungskosten : 40%" & vbCr & _
            "Die jährliche AfA beträgt: (100.000 - 40.000)/10 = 6.000 €.")

            ' The comparison ends with a sale at Marktwert in the purchase variant, and also in
            ' the lease variant when the asset was bought at lease end. Marktwert repeats this
            ' second sentence.
            ToolTip1.SetToolTip(Vergleichs_ND, "Die Vergleichsberechnung wird bis zum Ende des Vergleichszeitraumes durchgeführt." & vbCr & _
                              "Am Ende des Vergleichszeitraumes erfolgt bei der Kaufvariante eine Veräusserung des Wirtschaftsgutes" & vbCr & _
                              "zum eingegebenen Marktwert. Gleiches gilt für die Leasingvariante, sofern nach Leasingende das Wirtschaftsgut gekauft wurde.")

            Dim Hinweis_Kalkulationszins As Object
            ' The text says the discount rate is corrected for income tax. Combo15 below decides
            ' whether that correction is made.
            Hinweis_Kalkulationszins = "Die Abdiskontierung der Zahlungsreihen der Kauf- und Leasingvariante erfolgt mit dem Kalkulationszins nach Steuern." & vbCr & _
                "Als Kalkulationszins ist die Rendite einer alternativen Anlagemöglichkeit heranzuziehen. Bei einer überwiegend auf Fremdfinanzierung" & vbCr & _
                "angewiesenen Unternehmung wird dies der aktuelle Kreditzinssatz sein, bei vorwiegender Eigenfinanzierung wird die Rendite" & vbCr & _
                "einer Kapitalanlage verwendet. Es muß zudem berücksichtigt werden, dass dieser Kalkulationszins noch um die Ertragsteuerbelastung korrigiert wird."

            ' The discount-rate text is used only for this field. Combo15 explains the before-tax
            ' and after-tax choice separately.
            ToolTip1.SetToolTip(Kalk_Zins, Hinweis_Kalkulationszins)

            ' With "before tax" the program derives the after-tax rate. With "after tax" the
            ' entered rate is used as it stands for discounting.
            ToolTip1.SetToolTip(Combo15, "Zins vor Steuern:" & vbCr & _
                    "Der Kalkulationszins nach Steuern wird vom Programm berechnet und dann für die Abdiskontierung der Zahlungsreihen verwendet. " & vbCr & vbCr & _
                    "Zins nach Steuern:" & vbCr & _
                    "Der Zins wird direkt für die Abdiskontierung der Zahlungsreihen herangezogen." & vbCr & _
                    "Eine rechnerische Ermittlung des Kalkulationszinssatzes erfolgt nicht !")

            ' Combo22 is the last selector to receive the shared VAT basis note.
            ToolTip1.SetToolTip(Combo22, Hinweis_USt_Basis)

            ' Same sentence as the second part of the Vergleichs_ND text.
            ToolTip1.SetToolTip(Marktwert, "Am Ende des Vergleichszeitraumes erfolgt bei der Kaufvariante eine Veräusserung des Wirtschaftsgutes" & vbCr & _
                            "zum eingegebenen Marktwert. Gleiches gilt für die Leasingvariante, sofern nach Leasingende das Wirtschaftsgut gekauft wurde.")

            ' Example in the sense of this text and the Nettpreis text: of 19,000 input tax, with
            ' 50 % private use and 50 % assignment to business assets, 9,500 is refunded in the
            ' payment month and 9,500 stays a cash cost.
            ToolTip1.SetToolTip(check5, "Sofern Sie Vorsteuerabzugsberechtigt sind, setzen Sie hier das Kreutz." & vbCr & _
            "Das Programm unterstellt dann für die Liquiditätsberechnungen, dass die Vorsteuern im Zahlungsmonat " & _
            "durch das Finanzamt erstattet werden." & vbCr & _
            "Somit ergeben sich auch bei Auswahl ´§ 4(3) Überschussrechnung´" & _
            "keine Auswirkungen auf die Ertragsteuern." & vbCr & _
            "Sofern das Wirtschaftsgut teilweise privat genutzt wird und keine Zuordnung zu 100% " & _
            "zum Betriebsvermögen gewählt wurde," & vbCr & _
            "wird die auf die Privatnutzung entfallene Vorsteuer liquiditätswirksam berücksichtigt," & vbCr & _
            "soweit sie nicht abgezogen werden kann.")
            ToolTip1.SetToolTip(USt_Satz, "Der gesetzlich gültige Umsatzsteuersatz")
            ' Together with combo18, this share decides how much input tax is deductible, as in
            ' the Nettpreis example with 50 % each.
            ToolTip1.SetToolTip(Privat_Proz, "Die anteilige Privatnutzung des Wirtschaftsgutes in %.")
            ' The assignment share works alongside the private-use share, so two separate
            ' percentages feed the deductible input tax.
            ToolTip1.SetToolTip(combo18, "I.d.R. werden Wirtschaftsgüter auch bei Privatnutzung zu 100% dem " & _
                            "Betriebsvermögen zugeordnet." & vbCr & _
                            "Bei Gebäuden werden i.d.R. nur die betrieblich genutzten Gebäudeteile dem Betrieb" & _
                            " zugeordnet.")

            ' Example of the lump-sum mode: 10,000 of extra expense at a 30 % combined rate gives
            ' a 3,000 tax saving. The detailed mode computes each tax separately instead.
            ToolTip1.SetToolTip(Combo10, "Pauschale Steuersätze:" & vbCr & _
                                "Die Steuerersparnis ergibt sich durch Multiplikation der Mehr-Aufwendungen durch den Kauf/Leasing " & _
                                "mit dem pauschalen Steuersatz." & vbCr & _
                                "Es handelt sich um einen Gesamtertragsteuersatz, der Gewerbe-, Einkommensteuer(bzw. " & _
                                "Körperschaftsteuer) und Solidaritätszuschlag beeinhaltet." & vbCr & _
                                vbCr & _
                            "Detailberechnung:" & vbCr & _
                                "Die Weniger-Steuern durch den Aufwand bei Kauf-/Leasing werden detailliert unter Berücksichtigung aller Steuerarten berechnet.")

            ' fgSteuSatz and GroupBoxSteuersätze carry the same text, apart from a line break.
            ToolTip1.SetToolTip(fgSteuSatz, "Pauschale Steuersätze:" & vbCr & _
            vbCr & _
                "ab Jahr: Das Jahr, ab dem der Steuersatz gilt." & vbCr & _
                "Die Steuerersparnis ergibt sich durch Multiplikation der Mehr-Aufwendungen durch den Kauf/Leasing mit dem pauschalen Steuersatz." & vbCr & _
                "Es handelt sich um einen Gesamtertragsteuersatz, der Gewerbe-, Einkommensteuer(bzw. Körperschaftsteuer) und Solidaritätszuschlag beeinhaltet.")

            ' Same text as fgSteuSatz apart from one line break. Both calls must change together.
            ToolTip1.SetToolTip(GroupBoxSteuersätze, "Pauschale Steuersätze:" & vbCr & _
                        vbCr & _
                        "ab Jahr: Das Jahr, ab dem der Steuersatz gilt." & vbCr & _
                        "Die Steuerersparnis ergibt sich durch Multiplikation der Mehr-Aufwendungen durch den Kauf/Leasing mit dem pauschalen Steuersatz." & vbCr & _
                        "Es handelt sich um einen Gesamtertragsteuersatz, der Gewerbe-, Einkommensteuer(bzw. Körperschaftsteuer) und Solidaritätszuschlag" & _
                        " beeinhaltet.")

            ' Grid Gebäudeabschreibung: 6 Zeilen, 3 Spalten

            fgGebAfa.Rows.Count = 6
            ' Setting the counts trims or pads the grid. Any content in rows or columns beyond 6 ×
            ' 3 is dropped.
            fgGebAfa.Cols.Count = 3

            ' Grid Kreditraten

            With fgRKredit
                ' Breite der Spalten festlegen
                .Cols(2).TextAlign = TextAlignEnum.RightCenter
                ' Row 0 is centred while column 2 is right-aligned, so headings sit centred above
                ' right-aligned amounts in that column.
                .Rows(0).TextAlign = TextAlignEnum.CenterCenter
                ' Column 0 gets width 0, which hides it. The visible columns add up to 90 + 90 +
                ' 120 + 40 + 110 = 450, and the grid width of 475 leaves 25 pixels spare. Columns
                ' 1 to 5 must exist, or this block throws into the Catch.
                .Cols(0).Width = 0
                .Cols(1).Width = 90
                .Cols(2).Width = 90
                .Cols(3).Width = 120
                .Cols(4).Width = 40
                .Cols(5).Width = 110
                ' The control width is set after the column widths. A later change to a column
                ' width does not adjust this outer width.
                .Width = 475
            End With

            ' Focus auf kein Feld setzen
            fgRKredit.Select(0, 0, 0, 0)
            ' The font is set after the widths. The widths are fixed pixel values and are not
            ' adjusted to the font.
            fgRKredit.Font = New System.Drawing.Font("Arial", 8.0!, _
            System.Drawing.FontStyle.Regular, _
            System.Drawing.GraphicsUnit.Point, CType(0, Byte))

            ' Grid Leasingraten

            With fgLRate
                ' Breite de Spalten festlegen
                .Cols(2).TextAlign = TextAlignEnum.RightCenter
                ' Same alignment pattern as fgRKredit: row 0 centred, column 2 right-aligned.
                .Rows(0).TextAlign = TextAlignEnum.CenterCenter
                ' The visible columns add up to 80 + 80 = 160 against a grid width of 185, keeping
                ' the same 25-pixel margin as the other grids.
                .Cols(0).Width = 0
                ' The two visible columns get equal widths of 80, and column 2 is the
                ' right-aligned one.
                .Cols(1).Width = 80
                .Cols(2).Width = 80
                .Width = 185
            End With
            ' Focus auf kein Feld setzen
            fgLRate.Select(0, 0, 0, 0)
            ' 8.0! is a Single literal and is read as points because of GraphicsUnit.Point. Each
            ' grid gets its own Font instance with the same settings.
            fgLRate.Font = New System.Drawing.Font("Arial", 8.0!, _
            System.Drawing.FontStyle.Regular, _
            System.Drawing.GraphicsUnit.Point, CType(0, Byte))

            ' Grid Leasingkosten

            With fgLKost
                ' Breite de Spalten festlegen
                .Cols(2).TextAlign = TextAlignEnum.RightCenter
                ' Same alignment pattern as the other grids.
                .Rows(0).TextAlign = TextAlignEnum.CenterCenter
                ' The visible columns add up to 70 + 65 + 100 + 50 + 100 = 385 against 410. The
                ' cost grid for the purchase variant below uses the same widths, so the two grids
                ' line up.
                .Cols(0).Width = 0
                .Cols(1).Width = 70
                .Cols(2).Width = 65
                .Cols(3).Width = 100
                .Cols(4).Width = 50
                .Cols(5).Width = 100
                ' 410 matches fgKKost, so the two cost grids have the same outer size.
                .Width = 410
            End With
            ' Focus auf kein Feld setzen
            fgLKost.Select(0, 0, 0, 0)
            ' Same font as the other grids, set after the widths.
            fgLKost.Font = New System.Drawing.Font("Arial", 8.0!, _
            System.Drawing.FontStyle.Regular, _
            System.Drawing.GraphicsUnit.Point, CType(0, Byte))

            ' Grid Kaufkosten

            With fgKKost
                ' Breite de Spalten festlegen
                .Cols(2).TextAlign = TextAlignEnum.RightCenter
                ' Same alignment pattern as fgLKost.
                .Rows(0).TextAlign = TextAlignEnum.CenterCenter
                ' Keep these widths equal to those of fgLKost so both cost grids look the same:
                ' 385 of 410 pixels.
                .Cols(0).Width = 0
                .Cols(1).Width = 70
                .Cols(2).Width = 65
                .Cols(3).Width = 100
                .Cols(4).Width = 50
                .Cols(5).Width = 100
                ' Must stay equal to the fgLKost width for the two cost grids to match.
                .Width = 410
            End With
            ' Focus auf kein Feld setzen
            fgKKost.Select(0, 0, 0, 0)
            fgKKost.Font = New System.Drawing.Font("Arial", 8.0!, _
            System.Drawing.FontStyle.Regular, _
            System.Drawing.GraphicsUnit.Point, CType(0, Byte))

            ' Grid Sonder-AfA
            With fgSAfa
                ' Breite de Spalten festlegen
                .Cols(2).TextAlign = TextAlignEnum.RightCenter
                ' Same alignment pattern: row 0 centred, column 2 right-aligned.
                .Rows(0).TextAlign = TextAlignEnum.CenterCenter
                ' The visible columns add up to 40 + 70 = 110 against a grid width of 135.
                .Cols(0).Width = 0
                ' Column 1, at 40 pixels, holds the period numbers 1 to 5 written below. Column 2,
                ' at 70, is the right-aligned one.
                .Cols(1).Width = 40
                .Cols(2).Width = 70
                .Width = 135
            End With
            ' Focus auf kein Feld setzen
            fgSAfa.Select(0, 0, 0, 0)
            ' The font is set before the period numbers are written. Writing the values does not
            ' depend on it.
            fgSAfa.Font = New System.Drawing.Font("Arial", 8.0!, _
            System.Drawing.FontStyle.Regular, _
            System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            ' Grid Periode der Sonder-AfA
            For i = 1 To 5
                ' Writes 1 to 5 into column 1 of rows 1 to 5; for example, row 3 shows 3. The grid
                ' needs at least 6 rows, or the index throws into the Catch and the remaining
                ' setup is skipped.
                fgSAfa(i, 1) = i
            Next i

            ' Grid St
            With fgSteuSatz
                ' Breite de Spalten festlegen
                .Cols(2).TextAlign = TextAlignEnum.RightCenter
                ' Same alignment pattern as the other grids.
                .Rows(0).TextAlign = TextAlignEnum.CenterCenter
                ' The visible columns add up to 90 + 90 = 180 against a grid width of 205.
                .Cols(0).Width = 0
                .Cols(1).Width = 90
                .Cols(2).Width = 90
                .Width = 205
            End With
            ' Focus auf kein Feld setzen
            fgSteuSatz.Select(0, 0, 0, 0)
            ' Last grid font. Verwaltungladen runs only after all grid layout is done.
            fgSteuSatz.Font = New System.Drawing.Font("Arial", 8.0!, _
            System.Drawing.FontStyle.Regular, _
            System.Drawing.GraphicsUnit.Point, CType(0, Byte))

            ' Übernahme der Daten aus den Verwaltungseinstellungen

            Verwaltungladen()

            ' Anzeige der ToolTips je nach Eintragung in den Verwaltungseinstellungen
            If fgVW(12, 1) = "" Then
                ' Each branch sets Active itself. The chosen mode decides both whether tooltips
                ' show and how long they stay.
                ToolTip1.Active = True
                ' Setting AutomaticDelay resets AutoPopDelay, InitialDelay and ReshowDelay to
                ' values derived from it. It must therefore stay the first assignment so the
                ' explicit values below win. The same order applies in every branch.
                ToolTip1.AutomaticDelay = 0
                ' The tooltip stays up for 32 seconds, long enough to read the multi-line texts.
                ToolTip1.AutoPopDelay = 32000
                ' Waits 100 ms before the first tooltip appears.
                ToolTip1.InitialDelay = 100
                ' Waits 100 ms before the next tooltip when the mouse moves from one control to
                ' another.
                ToolTip1.ReshowDelay = 100
            ElseIf fgVW(12, 1) = 0 Then
                ' Same values as the empty case, so an empty setting behaves exactly like 0.
                ToolTip1.Active = True
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 32000
                ToolTip1.InitialDelay = 100
                ToolTip1.ReshowDelay = 100
            ElseIf fgVW(12, 1) = 1 Then
                ' Mode 1 differs from the long mode only in its shorter display time and initial
                ' delay.
                ToolTip1.Active = True
                ToolTip1.AutomaticDelay = 0
                ' The short mode keeps each tooltip up for 5 seconds.
                ToolTip1.AutoPopDelay = 5000
                ' 50 ms, half the initial delay of the other active modes, so tooltips appear
                ' sooner.
                ToolTip1.InitialDelay = 50
                ToolTip1.ReshowDelay = 100
            ElseIf fgVW(12, 1) = 2 Then
                ' When inactive, no tooltip appears, so the zero delays have no visible effect.
                ToolTip1.Active = False
                ' Mode 2 turns tooltips off. A value matching none of the four branches changes
                ' nothing, and ToolTip1 keeps the settings it had before this block.
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 0
                ToolTip1.InitialDelay = 0
                ToolTip1.ReshowDelay = 0
            End If

        Catch ex As Exception
            ' Only the message text is shown. Loading continues with whatever steps completed
            ' before the failure.
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

End Class
