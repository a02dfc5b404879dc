' Computes the present value of a deferred, time-limited annuity from BewG Anlage 9a factors and
' shows it in grid fgB, solves the reverse problem of finding the periodic amount for a given
' present value, and exports results to Excel. rechnenBewG reads the shared Leibrentenbetrag as
' the periodic amount and writes Barwert_Leibrente, or takes the zahlungsreihe_BewG path, after
' which Barwert_Ergebnis is read, when check4 is ticked or Barwerttabelle_rechnen is set.
' iterationen calls rechnenBewG repeatedly with trial amounts, and the two exchange data only
' through these shared fields. The remaining handlers mirror one combo's text into four labels and
' build Excel header and footer strings before exporting fgG.
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel

Imports Leibrenten.Tafeln
Imports Leibrenten.Module1

Partial Public Class BewGZeitrente
    Inherits System.Windows.Forms.Form

    Private Sub rechnenBewG()
        EG.Focus()
        ' Abstand is the payment interval in months, taken as the zero-based combo index plus one.
        Abstand = combo2.SelectedIndex + 1
        datencheck()
        ' datencheck sets datok; on invalid input the cursor is reset and the grid keeps its
        ' previous contents.
        If datok = False Then
            Cursor = Cursors.Default
            Exit Sub
        End If

        fgB.Clear()
        fgB.Cols(0).Width = 0
        fgB.Cols(1).Width = 450
        fgB.Cols(2).Width = 150
        fgB.Width = 625

        fgB.Cols.Count = 3
        ' Rows are reserved up front; the detailed branch trims the count to the last written row
        ' at the end.
        fgB.Rows.Count = 2000
        fgB.Cols(2).TextAlign = TextAlignEnum.RightCenter

        Dim ff As Integer
        Dim f8 As Integer
        Dim f9 As Integer
        Dim f9a As Double
        Dim Ausgabedatum As String = Nothing
        Dim Hilfsdatum As String = Nothing
        Dim Höchstlaufdatum As String = Nothing

        ' Either the payment-series path produces the result, or the else branch writes the
        ' explanation rows itself; allhilfe 2 shows a present value, allhilfe 3 the periodic
        ' amount.
        If check4.Checked = True Or Barwerttabelle_rechnen = True Then
            Call zahlungsreihe_BewG()
            If allhilfe = 2 Then
                L_Barwert.Text = Format(Barwert_Ergebnis, "###,#0.00")
            ElseIf allhilfe = 3 Then
                L_Barwert.Text = Format(Leibrentenbetrag, "###,#0.00")
            End If
        Else
            'Aufbau Ergebnisformular

            'Stichtag = Valutatag: Laufzeitbeginn und Höchstlaufzeit gem. VSt-R
            'wenn "Einbeziehen" angeklickt wird:
            'verschiebt sich Laufzeitbeginn bei gleichem Stichtag um einen Zahlungsabstand

            Dim Datum_Lz As Date
            ' When the valuation date equals the start date and the first payment is not included,
            ' the start moves one interval later, so 01.01 with a 3-month interval becomes 01.04.
            If Stichtag.Value = Datum1.Value And Einbeziehen = False Then Datum_Lz = DateAdd(DateInterval.Month, combo2.SelectedIndex + 1, Datum1.Value) Else Datum_Lz = Datum1.Value
            Call AufschubundLaufbeginn(0, Stichtag.Value, Datum_Lz, Abstand, "01.01.2200", Ausgabedatum, Hilfsdatum)

            fgB(0, 1) = "Erläuterungen"
            fgB(0, 2) = "Ergebnisse"
            i = 1

            fgB(i, 1) = "Zahlungsabstand"
            fgB(i, 2) = combo2.Text + " Monate"
            i = i + 1

            fgB(i, 1) = "anfängliche Rente"
            fgB(i, 2) = Betrag.Text
            i = i + 1

            fgB(i, 1) = "Bewertungsstichtag"
            fgB(i, 2) = Stichtag.Text
            i = i + 1

            fgB(i, 1) = "Rechnerischer Laufzeitbeginn gem. VStR"
            fgB(i, 2) = Ausgabedatum
            i = i + 1

            'Datumsberechnungen für Aufschubzeit gem. VStR,
            'findet man im Auszug aus VStR zu jeder Tafel

            ZinstagePANGV(Stichtag.Value, Ausgabedatum, Tage)
            ' Tage is split on a 360-day year with 30-day months and is overwritten in the
            ' process: 800 days give 2 years, 80 left, then 2 months and 20 days.
            ff = Fix(Tage / 360)
            Tage = Tage - ff * 360
            f8 = Fix(Tage / 30)
            f9 = Tage - f8 * 30
            ' Anlage9a turns this years/months/days split into the interpolated factor f9a for the
            ' deferment.
            Call Anlage9a(ff, f8, f9, f9a)

            'Aufschub und Laufbeginn ausgeben

            fgB(i, 1) = "Aufschubzeit (Jahre / Monate / Tage)"
            fgB(i, 2) = CStr(ff) + "/" + CStr(f8) + "/" + CStr(f9)
            i = i + 1

            'Faktor Anlage 9a:

            fgB(i, 1) = "Aufschubzeit: Faktor Anlage 9a BewG (interpoliert)"
            fgB(i, 2) = f9a
            ' Advancing by two leaves a blank row between the deferment block and the
            ' maximum-duration block.
            i = i + 2
            'sodann die max. mögl. Laufzeit ermitteln

            fgB(i, 1) = "Höchstlaufzeit der Rente"
            fgB(i, 2) = Höchstdatum.Text
            i = i + 1
            'Datumsberechnungen für Höchstlaufzeit gem. VStR ermitteln

            Call AufschubundLaufbeginn(1, Stichtag.Value, Datum1.Value, Abstand, Höchstdatum.Value, Ausgabedatum, Höchstlaufdatum)

            ' Same 360/30 split as for the deferment, now from the valuation date to the derived
            ' end date, feeding f9_max.
            ZinstagePANGV(Stichtag.Value, Höchstlaufdatum, Tage)

            Dim f8a As Integer
            Dim f9b As Integer
            Dim fa3 As Integer

            Dim f9_max As Double

            fa3 = Fix(Tage / 360)
            Tage = Tage - fa3 * 360
            f8a = Fix(Tage / 30)
            f9b = Tage - f8a * 30

            'Faktor interpoliert

            Call Anlage9a(fa3, f8a, f9b, f9_max)

            'Höchstlaufzeit ausgeben

            fgB(i, 1) = "rechnerisch abgeleitetes Höchstlaufzeitdatum (analog VStR):"
            fgB(i, 2) = Höchstlaufdatum
            i = i + 1

            fgB(i, 1) = "Höchstlaufzeit (Jahre / Monate / Tage)"
            fgB(i, 2) = CStr(fa3) + "/" + CStr(f8a) + "/" + CStr(f9b)
            i = i + 1

            fgB(i, 1) = "Höchstlaufzeit: Faktor Anlage 9a BewG (interpoliert)"
            fgB(i, 2) = f9_max
            i = i + 1

            ' Annual value is the periodic amount times payments per year, so 500 every 3 months
            ' gives 2000.
            Dim jw As Double = Leibrentenbetrag * 12 / (combo2.SelectedIndex + 1)

            fgB(i, 1) = "Jahreswert der Rente"
            fgB(i, 2) = Format(jw, "###,##.00")

            If allhilfe = 3 Then
                i = i + 1
                fgB(i, 1) = "Anfänglicher Rentenbetrag" + " " + "(" + "alle" + " " + combo2.Text + " " + "Monate" + ")"
                runden(Leibrentenbetrag, 2)
                fgB(i, 2) = Format(Leibrentenbetrag, "###,##.00")
            End If

            i = i + 2
            ' Factor up to the maximum duration minus factor for the deferment, times the annual
            ' value: 10.5, 2.0 and 2000 give 17000. A deferment factor above the duration factor
            ' would be negative and is clamped to 0.
            Barwert_Leibrente = (f9_max - f9a) * jw
            If Barwert_Leibrente < 0 Then Barwert_Leibrente = 0
            runden(Barwert_Leibrente, 2)
            fgB(i, 1) = "Barwert Leibrente" + " " + ":" + " " + "(" + f9_max.ToString + " " + "-" + " " + f9a.ToString + ")" + " " + "x" + " " + jw.ToString
            fgB(i, 2) = Format(Barwert_Leibrente, "###,##.00")
            i = i + 1

            fgB.Rows.Count = i + 1

            If allhilfe = 2 Then
                L_Barwert.Text = Format(Barwert_Leibrente, "###,#0.00")
            ElseIf allhilfe = 3 Then
                L_Barwert.Text = Format(Leibrentenbetrag, "###,#0.00")
            End If

        End If

        If datok = True Then
            einblenden()
        Else
            Ausblenden()
        End If

    End Sub
    ''' <summary>
    ''' Finds the periodic amount whose present value equals Betrag.Value by the secant method, with
    ''' rechnenBewG as the function; every trial overwrites the grid and labels.
    ''' </summary>
    Private Sub iterationen()
        Try
            ' First trial is 1000; L1/Ko1 hold the older point and L2/Ko2 the newer one.
            Leibrentenbetrag = 1000
            rechnenBewG()
            L1 = Leibrentenbetrag

            If check4.Checked = True Then
                Ko1 = Barwert_Ergebnis
            Else
                Ko1 = Barwert_Leibrente
            End If

            If check4.Checked = True Then
                ' Second guess scales the first in proportion, exact if the present value is
                ' linear in the amount: 1000 giving 10000 for a target of 50000 yields 5000.
                Leibrentenbetrag = (Leibrentenbetrag * Betrag.Value) / Barwert_Ergebnis
            Else
                Leibrentenbetrag = (Leibrentenbetrag * Betrag.Value) / Barwert_Leibrente
            End If

            runden(Leibrentenbetrag, 2)
            rechnenBewG()
            L2 = Leibrentenbetrag

            If check4.Checked = True Then
                Ko2 = Barwert_Ergebnis
            Else
                Ko2 = Barwert_Leibrente
            End If

            it = 0

            ' From here Ko1 and Ko2 are residuals, present value minus target, whose zero is
            ' sought.
            Ko1 = Ko1 - Betrag.Value
            Ko2 = Ko2 - Betrag.Value

            Do
                it = it + 1

                ' Equal residuals would make the secant step divide by zero, so the loop ends.
                If Ko2 = Ko1 Then Exit Do

                ' With L1 1000, Ko1 -40000, L2 5000 and Ko2 0 the step gives 1000 +
                ' 40000*4000/40000 = 5000.
                Leibrentenbetrag = L1 - ((Ko1 * (L2 - L1)) / (Ko2 - Ko1))

                If Leibrentenbetrag < 0 Then Leibrentenbetrag = 0

                rechnenBewG()

                L1 = L2
                Ko1 = Ko2

                L2 = Leibrentenbetrag

                If check4.Checked = True Then
                    Ko2 = Barwert_Ergebnis - Betrag.Value
                Else
                    Ko2 = Barwert_Leibrente - Betrag.Value
                End If

            Loop Until Math.Abs(Ko2 - Ko1) < 0.1 Or it = 10

            ' The loop can stop after 10 rounds or when residuals change by less than 0.1, so
            ' success is decided here: the residual must lie within 0.2 percent of the target,
            ' e.g. 100 for 50000.
            If Not (Math.Abs(Ko2) <= Betrag.Value / 500) Or Double.IsNaN(Leibrentenbetrag) Then
                prompt = "Es wurde keine Lösung gefunden. Prüfen Sie die Eingabedaten."
                reply = MsgBox(prompt, , "OK")
                Exit Sub
            End If

            runden(Leibrentenbetrag, 2)

        Catch ex As Exception
            TTs.Text = "Fehler: " + ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Copies the combo text to W1 through W4 on selection change, click and loss of focus.
    ''' </summary>
    Private Sub Combo10_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo10.LostFocus, Combo10.Click, Combo10.SelectedIndexChanged
        Try
            W1.Text = Combo10.Text
            W2.Text = Combo10.Text
            W3.Text = Combo10.Text
            W4.Text = Combo10.Text
        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub

    Private Sub ToolStripExcel_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExcel.ButtonClick
        Call Excel_Kurzergebnis()
    End Sub

    Private Sub Excel_Kurzergebnis()
        Try
            Call grunddaten()

            docname = toolname + Programmname + Space(5) + Dateiname

            Fußzeile = ""

            ' Column 1 of fgVW rows acts as switches, and some switches append text from other
            ' rows. Excel codes: &L and &R start left and right sections, &D inserts the date, &P
            ' and &N page number and count, Chr(13) breaks lines.
            If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = "&L" + docname
            If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + Chr(13) + fgVW(2, 1)
            If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + Chr(13) + fgVW(11, 1)
            If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + Chr(13) + fgVW(16, 1)

            Fußzeile = Fußzeile + Chr(13) + Fußtext + Chr(13) + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"

            Extra_Headline = ""

            ' When row 22 is "1" the ÜbSchrift dialog is shown modally and a non-empty
            ' Plus_Headline becomes the first header line.
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()

                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If

            Kopfzeile = ""

            If Trim(Extra_Headline) <> "" Then Kopfzeile = "&L" + Extra_Headline
            If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = "&L" + Kopfzeile + Chr(13) + fgVW(2, 1)
            If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(13) + docname
            If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(13) + fgVW(18, 1)
            If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(13) + fgVW(19, 1)

            Call Excel_Export(fgG, Excel_Speicherort, 0)

            ' Resets the selection of fgG to the top-left cell after the export.
            fgG.Select(0, 0, 0, 0)
        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub

End Class
