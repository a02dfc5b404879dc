' Computes the present value of a life annuity with the Anlage 9 and 9a BewG factors named in its
' own labels, and writes each step as a label and value row into the grid fgB. After datencheck
' passes, it either hands the work to zahlungsreihe_BewG or runs the table method itself. The
' table method works out the deferral from the valuation date to the computed start of payments,
' looks up a life factor for each person, and can add factors for a minimum and a maximum term.
' The value is (factor − deferral factor) × annual amount, split into two parts for two persons
' and then bounded by the term values. The row counter i and several result values are not
' declared here and are written for the rest of the form to read.
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid

Partial Public Class BewGLeibrente
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Builds the whole result table in a fixed order: inputs, deferral, life factors, term limits,
    ''' annual amount, then the present values. Each block writes at row i and advances i, so the
    ''' order of the blocks is the order of the rows shown.
    ''' </summary>
    Private Sub rechnenBewG()

        EG.Focus() 'Damit gewährleistet wird, dass eine neue Eingabe korrekt ausgewertet wird

        ' Abstand is the payment interval in months, taken as the combo index plus one. For
        ' example, index 2 gives 3 months, so 12 / 3 = 4 payments a year in the annual-amount
        ' formulas below.
        Abstand = combo2.SelectedIndex + 1

        ' datencheck sets datok; when it is False nothing is recalculated and the grid keeps its
        ' earlier content.
        Call datencheck()
        If datok = False Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        'Ergebnisliste löschen:
        fgB.Clear()

        'Spaltenbreiten festlegen:
        fgB.Cols(0).Width = 0
        ' Column 0 has width 0, so it is hidden and labels and values sit in columns 1 and 2.
        fgB.Cols(1).Width = 450
        fgB.Cols(2).Width = 150
        fgB.Width = 625 'nur, um den Rahmen der Tabelle zu dimensionieren 
        fgB.Cols.Count = 3
        ' 2000 rows are reserved up front because the number of rows written depends on the
        ' checkboxes; the table branch trims the grid to the rows it used at the end.
        fgB.Rows.Count = 2000
        fgB.Cols(2).TextAlign = TextAlignEnum.RightCenter

        'Variable Deklaration:

        Dim Barwert_Anpassung_Ende As Double
        Dim JahrenAufschub, MonatenAufschub, TagenAufschub As Integer
        Dim Aufschubfaktor As Double
        Dim Ersttermin As Date
        Dim FaktorHöchst, FaktorMin2, Barwert_Mindest, Barwert_Hoechst As Double

        ' With check4 or Barwerttabelle_rechnen set, the payment-series routine produces the
        ' result instead of the factor method below.
        If check4.Checked = True Or Barwerttabelle_rechnen = True Then
            Call zahlungsreihe_BewG()
        Else

            'Einbeziehen  falls anders, als der Zahlungsabstand
            If (Stichtag.Value = Datum1.Value And Einbeziehen = False) Then
                ' When the first payment falls on the valuation date and is not to be included,
                ' the first counted payment moves one interval later, e.g. 3 months on for
                ' quarterly payments.
                Ersttermin = DateAdd(DateInterval.Month, combo2.SelectedIndex + 1, Datum1.Value) ' Einbeziehung falls Aufschubzeit = Zahlungsabstand
            Else
                Ersttermin = Datum1.Value
            End If

            'damit kann beginnt die rechnerische Abwicklung mit individuellem Zahlungsabstand

            Dim Laufzeitbeginn, zdatum, Laufzeitende As String

            'daraus können Aufschubtage und Laufzeitbeginn ermittelt werden:
            Call AufschubundLaufbeginn(0, Stichtag.Value, Ersttermin, _
                Abstand, "01.01.2200", Laufzeitbeginn, zdatum)

            'Erläuterung (link)
            fgB.Item(0, 1) = "Erläuterungen"
            ' Row 0 is the header row, so the data rows begin at 1.
            fgB.Item(0, 2) = "Ergebnisse"

            i = 1 'Zähler
            fgB.Item(i, 1) = "Zahlungsabstand"
            fgB.Item(i, 2) = combo2.Text + " Monate"
            i = i + 1

            fgB.Item(i, 1) = "anfängliche Rente"
            fgB.Item(i, 2) = Betrag.Text
            i = i + 1

            fgB.Item(i, 1) = "Bewertungsstichtag"
            fgB.Item(i, 2) = Stichtag.Text
            i = i + 1

            fgB.Item(i, 1) = "Rechnerischer Laufzeitbeginn gem. VStR"
            fgB.Item(i, 2) = Laufzeitbeginn
            i = i + 1

            ' The deferral is counted from the valuation date to the computed start of the term,
            ' using day counts from ZinstagePANGV.
            Call ZinstagePANGV(Stichtag.Value, Laufzeitbeginn, Tage)
            ' The day count is split on a 360/30 basis: for example 400 days gives 1 year, then 40
            ' remaining days give 1 month, and 10 days are left over. Anlage9a takes these three
            ' parts.
            JahrenAufschub = Fix(Tage / 360)
            Tage = Tage - JahrenAufschub * 360
            MonatenAufschub = Fix(Tage / 30)
            TagenAufschub = Tage - MonatenAufschub * 30
            Call Anlage9a(JahrenAufschub, MonatenAufschub, TagenAufschub, Aufschubfaktor)

            fgB.Item(i, 1) = "Aufschubzeit (Jahre / Monate / Tage)"
            fgB.Item(i, 2) = JahrenAufschub & "/" & MonatenAufschub & "/" & TagenAufschub
            i = i + 1

            fgB.Item(i, 1) = "Aufschubzeit: Faktor Anlage 9a BewG (interpoliert)"
            fgB.Item(i, 2) = Aufschubfaktor
            ' Adding 2 instead of 1 leaves an empty row between blocks.
            i = i + 2

            'Das weitere passiert, wenn es eine ordentliche Rente ist:
            Dim Faktor2, Faktor3 As Double

            Call ZinstagePANGV(Gebdatum1.Value, Stichtag.Value, Tage)
            ' The age is the number of completed 360-day years from birth to the valuation date,
            ' with Fix cutting off the remainder.
            Alt1 = Fix(Tage / 360)
            ' The table routine is chosen by the year of the valuation date: one before 2009, one
            ' for each year 2009 to 2012, one for 2013 to 2015 and one for every later year. Each
            ' call also sets tabellenname for the label below.
            If Year(Stichtag.Value) < 2009 Then
                Call Anlage9(Alt1, combo1.SelectedIndex + 1, Faktor2, tabellenname, tabellennameKurz) '"Anlage 9 BewG"
            ElseIf Year(Stichtag.Value) = 2009 Then
                Call Anlage9_2009(Alt1, combo1.SelectedIndex + 1, Faktor2, Restlebenserwartung, tabellenname, tabellennameKurz)
            ElseIf Year(Stichtag.Value) = 2010 Then
                Call Anlage9_2010(Alt1, combo1.SelectedIndex + 1, Faktor2, Restlebenserwartung, tabellenname, tabellennameKurz)
            ElseIf Year(Stichtag.Value) = 2011 Then
                Call Anlage9_2011(Alt1, combo1.SelectedIndex + 1, Faktor2, Restlebenserwartung, tabellenname, tabellennameKurz)
            ElseIf Year(Stichtag.Value) = 2012 Then
                Call Anlage9_2012(Alt1, combo1.SelectedIndex + 1, Faktor2, Restlebenserwartung, tabellenname, tabellennameKurz)
            ElseIf Year(Stichtag.Value) >= 2013 And Year(Stichtag.Value) <= 2015 Then
                Call Anlage9_2013(Alt1, combo1.SelectedIndex + 1, Faktor2, Restlebenserwartung, tabellenname, tabellennameKurz)
            Else
                Call Anlage9_2016(Alt1, combo1.SelectedIndex + 1, Faktor2, Restlebenserwartung, tabellenname, tabellennameKurz)
            End If
            fgB.Item(i, 1) = "Geburtsdatum von Person 1: (" + combo1.Text + ")"
            fgB.Item(i, 2) = Gebdatum1.Text
            i = i + 1

            fgB.Item(i, 1) = "Alter von Person 1 am " + Stichtag.Text
            fgB.Item(i, 2) = Alt1
            i = i + 1

            fgB.Item(i, 1) = "Faktor gem. " + tabellenname
            fgB.Item(i, 2) = Faktor2
            i = i + 2

            ' The second person uses the same age rule and the same year-based choice of table,
            ' with combo3 as the selection. This call overwrites tabellenname, which was already
            ' written for person 1.
            If check1.Checked = True Then 'Wenn 2 Personen in Rechnung gestellt werden
                Call ZinstagePANGV(Gebdatum2.Value, Stichtag.Value, Tage)
                Alt2 = Fix(Tage / 360)
                If Year(Stichtag.Value) < 2009 Then
                    Call Anlage9(Alt2, combo3.SelectedIndex + 1, Faktor3, tabellenname, tabellennameKurz)
                ElseIf Year(Stichtag.Value) = 2009 Then
                    Call Anlage9_2009(Alt2, combo3.SelectedIndex + 1, Faktor3, Restlebenserwartung, tabellenname, tabellennameKurz)
                ElseIf Year(Stichtag.Value) = 2010 Then
                    Call Anlage9_2010(Alt2, combo3.SelectedIndex + 1, Faktor3, Restlebenserwartung, tabellenname, tabellennameKurz)
                ElseIf Year(Stichtag.Value) = 2011 Then
                    Call Anlage9_2011(Alt2, combo3.SelectedIndex + 1, Faktor3, Restlebenserwartung, tabellenname, tabellennameKurz)
                ElseIf Year(Stichtag.Value) = 2012 Then
                    Call Anlage9_2012(Alt2, combo3.SelectedIndex + 1, Faktor3, Restlebenserwartung, tabellenname, tabellennameKurz)
                ElseIf Year(Stichtag.Value) >= 2013 And Year(Stichtag.Value) <= 2015 Then
                    Call Anlage9_2013(Alt2, combo3.SelectedIndex + 1, Faktor3, Restlebenserwartung, tabellenname, tabellennameKurz)
                Else
                    Call Anlage9_2016(Alt2, combo3.SelectedIndex + 1, Faktor3, Restlebenserwartung, tabellenname, tabellennameKurz)
                End If
                fgB.Item(i, 1) = "Geburtsdatum von Person 2: (" + combo3.Text + ")"
                fgB.Item(i, 2) = Gebdatum2.Text
                i = i + 1

                fgB.Item(i, 1) = "Alter von Person 2 am " + Stichtag.Text
                fgB.Item(i, 2) = Alt2
                i = i + 1

                fgB.Item(i, 1) = "Faktor gem. " + tabellenname
                fgB.Item(i, 2) = Faktor3
                i = i + 2
            End If

            If check3.Checked = True Then 'weiterer Laufzeitbeginn (Höchstlaufzeit) kommt hier rein:
                fgB.Item(i, 1) = "Höchstlaufzeit der Rente"
                fgB.Item(i, 2) = Höchstdatum.Text
                i = i + 1

                ' Mode 1 with the maximum date returns the derived term end in Laufzeitende. It
                ' starts from Datum1, not from Ersttermin.
                Call AufschubundLaufbeginn(1, Stichtag.Value, Datum1.Value, Abstand, Höchstdatum.Value, Laufzeitbeginn, Laufzeitende)

                Call ZinstagePANGV(Stichtag.Value, Laufzeitende, Tage)
                ' One day is added so that the end date itself is counted in the term.
                Tage = Tage + 1
                Dim JahrenHöchst, MonatenHöchst, TagenHöchst As Integer

                JahrenHöchst = Fix(Tage / 360)
                Tage = Tage - JahrenHöchst * 360
                MonatenHöchst = Fix(Tage / 30)
                TagenHöchst = Tage - MonatenHöchst * 30
                Call Anlage9a(JahrenHöchst, MonatenHöchst, TagenHöchst, FaktorHöchst)

                fgB.Item(i, 1) = "rechnerisch abgeleitetes Höchstlaufzeitdatum (analog VStR):"
                fgB.Item(i, 2) = Laufzeitende
                i = i + 1

                fgB.Item(i, 1) = "Höchstlaufzeit (Jahre / Monate / Tage)"
                fgB.Item(i, 2) = JahrenHöchst & "/" & MonatenHöchst & "/" & TagenHöchst
                i = i + 1

                fgB.Item(i, 1) = "Höchstlaufzeit: Faktor Anlage 9a BewG (interpoliert)"
                fgB.Item(i, 2) = FaktorHöchst
                i = i + 1
            End If

            'Mindestlaufzeit kommt hier rein
            If check2.Checked = True Then 'weiterer Laufzeitbeginn (Mindestlaufzeit) kommt hier rein:
                ' A leading empty row separates this block from the one before it.
                i = i + 1
                fgB.Item(i, 1) = "Mindestlaufzeit der Rente"
                fgB.Item(i, 2) = Mindestdatum.Text
                i = i + 1

                Call AufschubundLaufbeginn(1, Stichtag.Value, _
                    Datum1.Value, Abstand, Mindestdatum.Value, Laufzeitbeginn, Laufzeitende)

                Dim JahrenMin, MonatenMin, TagenMin As Integer

                Call ZinstagePANGV(Stichtag.Value, Laufzeitende, Tage)
                ' As with the maximum term, the end day is counted in the term before the 360/30
                ' split.
                Tage = Tage + 1
                JahrenMin = Fix(Tage / 360)
                Tage = Tage - JahrenMin * 360
                MonatenMin = Fix(Tage / 30)
                TagenMin = Tage - MonatenMin * 30
                Call Anlage9a(JahrenMin, MonatenMin, TagenMin, FaktorMin2)

                fgB.Item(i, 1) = "rechnerisch abgeleitetes Mindestlaufzeitdatum (analog VStR):"
                fgB.Item(i, 2) = Laufzeitende
                i = i + 1

                fgB.Item(i, 1) = "Mindestlaufzeit (Jahre / Monate / Tage)"
                fgB.Item(i, 2) = JahrenMin & "/" & MonatenMin & "/" & TagenMin
                i = i + 1

                fgB.Item(i, 1) = "Mindestlaufzeit: Faktor Anlage 9a BewG (interpoliert)"
                fgB.Item(i, 2) = FaktorMin2
                i = i + 2
            End If

            'Berechnung der Barwerte

            Dim jahresbetrag As Double

            ' The annual amount is the instalment times payments per year. For example, 500 every
            ' 3 months gives 500 × 12 / 3 = 2000.
            jahresbetrag = Leibrentenbetrag * 12 / (combo2.SelectedIndex + 1)

            fgB.Item(i, 1) = "Jahreswert der Rente"
            fgB.Item(i, 2) = Format(jahresbetrag, "###,##.00")

            ' For allhilfe = 3 the instalment itself is also listed; it is the value shown in
            ' L_Barwert at the end.
            If allhilfe = 3 Then
                i = i + 1
                fgB.Item(i, 1) = "Anfänglicher Rentenbetrag (alle " + combo2.Text + " Monate)"
                runden(Leibrentenbetrag, 2)
                fgB.Item(i, 2) = Format(Leibrentenbetrag, "###,##.00")
            End If

            i = i + 2 'Leerzeile einschobe

            If check1.Checked = True Then 'Verarbeitung, sofern 2 Personen anzusetzen sind:
                fgB.Item(i, 1) = "Rentenanpassungen:"
                i = i + 1

                fgB.Item(i, 1) = "Bei Tod von Person Nr. 1"
                fgB.Item(i, 2) = Anpassung2.Text + combo6b.Text
                i = i + 1

                fgB.Item(i, 1) = "Bei Tod von Person Nr. 2"
                fgB.Item(i, 2) = Anpassung.Text + combo6.Text
                i = i + 2

                ' The person with the smaller factor supplies a_Faktor, and the adjustment chosen
                ' for that person's death decides B_Betrag. B_Betrag is the annual part valued
                ' with the larger factor, and A_Betrag is the rest of the current annual amount.
                If Faktor2 < Faktor3 Then 'Faktor2 soll "A-Faktor" (häufigerer Verstorbener) sein
                    a_Faktor = Faktor2
                    b_Faktor = Faktor3
                    ' If the index matches none of the cases, B_Betrag is not assigned here and
                    ' keeps whatever value it held before.
                    Select Case combo6b.SelectedIndex
                        Case 0
                            'prozentuale Erhöhung (Person Nr. 1 ist verstorben)
                            B_Betrag = 12 / (combo2.SelectedIndex + 1) * Leibrentenbetrag * Anpassung2.Value / 100
                        ' Example for case 0: a monthly rent of 1000 with Anpassung2 = 60 gives B
                        ' = 12 × 1000 × 60 / 100 = 7200, and then A = 12000 − 7200 = 4800.
                        Case 1
                            'Erhöhung in absoluten Zahlen (Person Nr. 1 ist verstorben)
                            B_Betrag = 12 / (combo2.SelectedIndex + 1) * Anpassung2.Value
                        Case 2
                            'prozentuale Kürzung (Person Nr. 1 ist verstorben)
                            B_Betrag = 12 / (combo2.SelectedIndex + 1) * (Leibrentenbetrag - Anpassung2.Value)
                        Case 3
                            'Kürzung in absoluten Zahlen (Person Nr. 1 ist verstorben)
                            B_Betrag = 12 / (combo2.SelectedIndex + 1) * (Leibrentenbetrag + Anpassung2.Value)
                    End Select
                    ' A_Betrag and B_Betrag always add up to the current annual amount, so
                    ' changing the B formulas also changes A.
                    A_Betrag = 12 / (combo2.SelectedIndex + 1) * Leibrentenbetrag - B_Betrag 'aktuelle Zahlungsverpflichtung
                Else 'Faktor3 soll "A-Faktor" sein
                    a_Faktor = Faktor3
                    b_Faktor = Faktor2
                    Select Case combo6.SelectedIndex
                        Case 0
                            'prozentuale Erhöhung (Person Nr. 2 ist verstorben)
                            B_Betrag = 12 / (combo2.SelectedIndex + 1) * Leibrentenbetrag * Anpassung.Value / 100
                        Case 1
                            'Erhöhung in absoluten Zahlen (Person Nr. 2 ist verstorben)
                            B_Betrag = 12 / (combo2.SelectedIndex + 1) * Anpassung.Value
                        Case 2
                            'prozentuale Kürzung (Person Nr. 2 ist verstorben)
                            B_Betrag = 12 / (combo2.SelectedIndex + 1) * (Leibrentenbetrag - Anpassung.Value)
                        Case 3
                            'Kürzung in absoluten Zahlen (Person Nr. 2 ist verstorben)
                            B_Betrag = 12 / (combo2.SelectedIndex + 1) * (Leibrentenbetrag + Anpassung.Value)
                    End Select
                    A_Betrag = 12 / (combo2.SelectedIndex + 1) * Leibrentenbetrag - B_Betrag 'aktuelle Zahlungsverpflichtung
                End If

                ' Each part is valued with its own factor less the deferral factor. For example,
                ' factors 10 and 14, a deferral of 0 and A = 4800, B = 7200 give 10 × 4800 + 14 ×
                ' 7200 = 148800.
                Barwert_Anpassung_Ende = (a_Faktor - Aufschubfaktor) * A_Betrag + (b_Faktor - Aufschubfaktor) * B_Betrag

                ' A deferral factor larger than the life factors would make the value negative, so
                ' the value is floored at 0 before rounding.
                If Barwert_Anpassung_Ende < 0 Then Barwert_Anpassung_Ende = 0
                runden(Barwert_Anpassung_Ende, 2)

                fgB.Item(i, 1) = "Barwert Leibrente : (" & a_Faktor & " - " & Aufschubfaktor & ") x " & A_Betrag & " + (" & b_Faktor & " - " & Aufschubfaktor & ") x " & B_Betrag
                fgB.Item(i, 2) = Format(Barwert_Anpassung_Ende, "###,##.00")
                i = i + 1

                If check2.Checked = True Then
                    ' The minimum and maximum term values always use the full annual amount, even
                    ' when two persons are involved.
                    Barwert_Mindest = (FaktorMin2 - Aufschubfaktor) * jahresbetrag
                    runden(Barwert_Mindest, 2)
                    fgB.Item(i, 1) = "Barwert Mindestlaufzeit: (" & FaktorMin2 & " - " & Aufschubfaktor & ") x " & jahresbetrag
                    fgB.Item(i, 2) = Format(Barwert_Mindest, "###,##.00")
                    i = i + 1
                End If

                If check3.Checked = True Then
                    Barwert_Hoechst = (FaktorHöchst - Aufschubfaktor) * jahresbetrag
                    runden(Barwert_Hoechst, 2)

                    fgB.Item(i, 1) = "Barwert Höchstlaufzeit (" & FaktorHöchst & " - " & Aufschubfaktor & ") x " & jahresbetrag
                    fgB.Item(i, 2) = Format(Barwert_Hoechst, "###,##.00")
                    i = i + 1
                End If

                ' wenn zusätzliche untere oder obere Laufzeitgrenze:

                hi1 = Barwert_Anpassung_Ende
                ' The minimum term raises the result when its value is larger, and the maximum
                ' term then caps it. Since the cap is checked last, it wins when both apply. For
                ' example, life 50000 and minimum 60000 give 60000, and a maximum of 55000 then
                ' gives 55000.
                If check2.Checked = True Then
                    If Math.Abs(Barwert_Mindest) > Math.Abs(hi1) Then hi1 = Barwert_Mindest
                End If
                If check3.Checked = True Then
                    If Math.Abs(Barwert_Hoechst) < Math.Abs(hi1) Then hi1 = Barwert_Hoechst
                End If

                Barwert_Ergebnis = hi1 ' Hier entsteht der Barwert im Falle der abgeleiteten Minimallaufzeiten aus Barwertrelationen

                i = i + 1
                fgB.Item(i, 1) = "Endergebnis:"
                i = i + 1
                fgB.Item(i, 1) = "Barwert der Leibrente"
                fgB.Item(i, 2) = Format(Barwert_Ergebnis, "###,##.00")

            Else 'Verarbeitung, sofern nur eine Person zu berücksichtigen ist:

                fgB.Item(i, 1) = "Zwischenwerte:"
                i = i + 1
                ' With one person the value is simply (Faktor2 − deferral factor) × annual amount,
                ' floored at 0.
                Barwert_Anpassung_Ende = (Faktor2 - Aufschubfaktor) * jahresbetrag
                If Barwert_Anpassung_Ende < 0 Then Barwert_Anpassung_Ende = 0
                runden(Barwert_Anpassung_Ende, 2)
                fgB.Item(i, 1) = "Barwert Leibrente : (" & Faktor2 & " - " & Aufschubfaktor & ") x " & jahresbetrag
                fgB.Item(i, 2) = Format(Barwert_Anpassung_Ende, "###,##.00")
                i = i + 1

                If check2.Checked = True Then
                    Barwert_Mindest = (FaktorMin2 - Aufschubfaktor) * jahresbetrag
                    runden(Barwert_Mindest, 2)
                    fgB.Item(i, 1) = "Barwert Mindestlaufzeit: (" & FaktorMin2 & " - " & Aufschubfaktor & ") x " & jahresbetrag
                    fgB.Item(i, 2) = Format(Barwert_Mindest, "###,##.00")
                    i = i + 1
                End If

                If check3.Checked = True Then
                    Barwert_Hoechst = (FaktorHöchst - Aufschubfaktor) * jahresbetrag
                    runden(Barwert_Hoechst, 2)
                    fgB.Item(i, 1) = "Barwert Höchstlaufzeit (" & FaktorHöchst & " - " & Aufschubfaktor & ") x " & jahresbetrag
                    fgB.Item(i, 2) = Format(Barwert_Hoechst, "###,##.00")
                    i = i + 1
                End If

                ' wenn zusätzliche untere oder obere Laufzeitgrenze:
                hi1 = Barwert_Anpassung_Ende
                ' The same bounding rules apply here: the minimum raises the value, then the
                ' maximum caps it.
                If check2.Checked = True Then
                    If Math.Abs(Barwert_Mindest) > Math.Abs(hi1) Then hi1 = Barwert_Mindest
                End If
                If check3.Checked = True Then
                    If Math.Abs(Barwert_Hoechst) < Math.Abs(hi1) Then hi1 = Barwert_Hoechst
                End If
                Barwert_Ergebnis = hi1 ' Hier entsteht der Barwert im Falle der abgeleiteten Minimallaufzeiten aus Barwertrelationen

                i = i + 1
                fgB.Item(i, 1) = "Endergebnis:"
                i = i + 1

                fgB.Item(i, 1) = "Barwert der Leibrente"
                fgB.Item(i, 2) = Format(Barwert_Ergebnis, "###,##.00")
            End If

            ' The grid is trimmed so that the last row shown is the last row written.
            fgB.Rows.Count = i + 1
        End If

        ' On the zahlungsreihe_BewG path this method does not set Barwert_Ergebnis, so the label
        ' shows whatever value it holds at this point.
        If allhilfe = 2 Then
            L_Barwert.Text = Format(Barwert_Ergebnis, "###,#0.00")
        ElseIf allhilfe = 3 Then
            L_Barwert.Text = Format(Leibrentenbetrag, "###,#0.00")
        End If

        ' The result area is shown when datok is still True after the calculation, and hidden
        ' otherwise.
        If datok = True Then Call einblenden() Else Call Ausblenden()
    End Sub
End Class
