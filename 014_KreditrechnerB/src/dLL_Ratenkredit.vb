Imports C1.Win.C1FlexGrid
Imports KreditrechnerB.Kreditplan

Namespace Global.dLL_Ratenkredit
    ''' <summary>
    ''' Loan engine for an instalment loan: the loan is paid out in full at the payout date and
    ''' repaid by the payments listed in fgRaten (from row 1 until the first empty date: 1 first
    ''' date, 2 amount, 3 interval, "Einmalig" or its months in the first two characters, 4 number
    ''' of payments). No rate is given: the effective annual rate is the one at which the payments'
    ''' present values equal the loan (time counted as in Kreditplan.Jahre). Each payment pays the interest
    ''' accrued at that rate since the one before; the rest repays the loan, the last one all of it.
    ''' Schalter11 is passed by the caller as a fixed value of no stated meaning and is not used.
    ''' </summary>
    Public Class Form1
        Public Sub Datenübernahme_Ratenkredit(ByVal fgÜ As C1FlexGrid, ByVal fgKE As C1FlexGrid, ByVal fgRAP As C1FlexGrid, ByVal fgD As C1FlexGrid, ByVal fgBW As C1FlexGrid, _
                ByVal Kreditbetrag As Double, ByVal Auszahlungsdatum As Date, ByVal fgRaten As C1FlexGrid, ByVal Nachkomma As Byte, ByVal Abzinsung As Double, ByVal Schalter11 As Boolean)
            Dim zahlungen As New SortedDictionary(Of Date, Double)
            For i = 1 To fgRaten.Rows.Count - 1
                If CStr(fgRaten(i, 1)) = "" Then Exit For
                Dim abstand = Trim(Mid(CStr(fgRaten(i, 3)), 1, 2))
                Dim monate = If(abstand = "Ei" Or abstand = "", 1, CInt(abstand))
                Dim anzahl = If(abstand = "Ei", 1, CInt(fgRaten(i, 4)))
                For n = 0 To anzahl - 1
                    Dim d = DateAdd(DateInterval.Month, n * monate, CDate(fgRaten(i, 1)))
                    zahlungen(d) = If(zahlungen.ContainsKey(d), zahlungen(d), 0) + CDbl(fgRaten(i, 2))
                Next
            Next

            Dim plan As New List(Of Zeile)
            plan.Add(New Zeile With {.Datum = Auszahlungsdatum, .Text = "Auszahlung", .Auszahlung = Kreditbetrag, .RestschuldAlt = Kreditbetrag, .Restschuld = Kreditbetrag})
            For Each p In zahlungen
                plan.Add(New Zeile With {.Datum = p.Key, .Zahlung = p.Value})
            Next
            Dim effektiv = Effektivzins(plan)
            Dim faktor = Function(von As Date, bis As Date) (1 + effektiv / 100) ^ Jahre(von, bis) - 1
            Dim abgrenzung As New Dictionary(Of Integer, Double)
            Dim K = Kreditbetrag
            For i = 1 To plan.Count - 1
                Dim z = plan(i), vorher = plan(i - 1).Datum
                For y = vorher.Year To z.Datum.Year - 1
                    abgrenzung(y) = Math.Round(K * faktor(vorher, New Date(y + 1, 1, 1)), Nachkomma)
                Next
                z.Text = "Rate " & i
                z.Tage = (z.Datum - vorher).Days
                z.Zinssatz = effektiv
                z.RestschuldAlt = K
                z.Zinsen = If(i = plan.Count - 1, z.Zahlung - K, Math.Round(K * faktor(vorher, z.Datum), Nachkomma))
                z.Tilgung = z.Zahlung - z.Zinsen
                K = If(i = plan.Count - 1, 0, Math.Round(K - z.Tilgung, Nachkomma))
                z.Restschuld = K
            Next
            abgrenzung(plan.Last.Datum.Year) = 0

            Tabellen(fgÜ, fgD, plan, abgrenzung)
            Abgrenzungen(fgRAP, plan, abgrenzung, False, 0)
            Dim barwert = Barwerte(fgBW, plan, Abzinsung)
            Zusammenfassung(fgKE, New Object(,) {{"Kreditbetrag", Euro(Kreditbetrag)}, {"Auszahlungsdatum", Auszahlungsdatum.ToShortDateString()}, _
                {"Effektivzins", Format(effektiv, "0.00") & " %"}, {"Anzahl Zahlungen", plan.Count - 1}}, _
                New Object(,) {{"Summe Zahlungen", Euro(plan.Sum(Function(z) z.Zahlung))}, {"Summe Zinsen", Euro(plan.Sum(Function(z) z.Zinsen))}, _
                {"Summe Tilgung", Euro(plan.Sum(Function(z) z.Tilgung))}, {"Barwert der Zahlungen (" & Abzinsung & " %)", Euro(barwert)}})
        End Sub
    End Class
End Namespace
