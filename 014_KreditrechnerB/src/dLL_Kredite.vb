Imports C1.Win.C1FlexGrid
Imports KreditrechnerB.Kreditplan

Namespace Global.dLL_Kredite
    ''' <summary>
    ''' Loan engine for annuity loans, loans with equal principal and bullet loans (Kreditart 0, 1,
    ''' 2). The payout amount is given; the loan is grossed up so that after the Disagio (% of the
    ''' loan) and the fee the payout remains. Interest accrues by 30/360 on the balance and is added
    ''' to it on the interest dates; payments made are taken off the balance on the principal dates.
    ''' At the end of the term (months from the payout date) interest and payments are settled and
    ''' the balance still open is paid off (column 20).
    ''' The parameters named Schalter/Wert with their position are passed by the callers as fixed
    ''' values of no stated meaning; the calculation does not use them.
    ''' </summary>
    Public Class Form1
        Private art As Byte, nominal, zins As Double, nk As Integer, d0, ende As Date
        Private zahlTermine, tilgTermine, zinsTermine As HashSet(Of Date)
        Private disagioBetrag, gebühr As Double

        Public Sub Datenübernahme_KreditEinfach(ByVal fgÜ As C1FlexGrid, ByVal fgKE As C1FlexGrid, ByVal fgRAP As C1FlexGrid, ByVal fgD As C1FlexGrid, ByVal fgBW As C1FlexGrid, _
                ByVal Kreditart As Byte, ByVal Auszahlungsbetrag As Double, ByVal Disagio As Double, ByVal Gebühr As Double, ByVal Zinssatz As Double, _
                ByVal Schalter11 As Boolean, ByVal Schalter12 As Boolean, ByVal Wert13 As Double, ByVal Wert14 As Double, _
                ByVal Tilgungssatz As Double, ByVal Rate As Double, ByVal Restschuld As Double, _
                ByVal mitTilgungssatz As Boolean, ByVal mitRate As Boolean, ByVal mitRestschuld As Boolean, _
                ByVal Zahlungsweise As Byte, ByVal Tilgungsverrechnung As Byte, ByVal Zinsverrechnung As Byte, _
                ByVal Auszahlungsdatum As Date, ByVal ersteZahlung As Date, ByVal ersteTilgung As Date, ByVal ersteZinsverrechnung As Date, _
                ByVal Laufzeit As Double, ByVal Wert29 As Double, _
                ByVal Schalter30 As Boolean, ByVal Schalter31 As Boolean, ByVal Wert32 As Double, ByVal Schalter33 As Boolean, ByVal Schalter34 As Boolean, _
                ByVal Nachkomma As Byte, ByVal Wert36 As Byte, ByVal Abzinsung As Double, ByVal Schalter38 As Boolean, _
                ByVal Zinsabgrenz_berechnen As Boolean, ByVal Schalter40 As Boolean)
            art = Kreditart : zins = Zinssatz : nk = Nachkomma : d0 = Auszahlungsdatum
            Me.gebühr = Gebühr
            ende = DateAdd(DateInterval.Month, CInt(Laufzeit), d0)
            nominal = Runden((Auszahlungsbetrag + Gebühr) / (1 - Disagio / 100))
            disagioBetrag = nominal - Auszahlungsbetrag - Gebühr
            zahlTermine = Termine(ersteZahlung, Monate(Zahlungsweise))
            tilgTermine = Termine(ersteTilgung, Monate(Tilgungsverrechnung))
            zinsTermine = Termine(ersteZinsverrechnung, Monate(Zinsverrechnung))

            ' The payment (annuity) or the principal per payment (equal principal) from the chosen
            ' repayment variant; a bullet loan pays only its interest.
            Dim periode = Monate(Zahlungsweise) / 12
            Dim annuität, tilgung As Double
            If art = 0 And mitRate Then
                annuität = Rate
            ElseIf art = 0 And mitRestschuld Then
                Dim unten As Double = 0, oben = nominal * (1 + zins / 100 * Laufzeit / 12) + 1
                For n = 1 To 100
                    Dim mitte = (unten + oben) / 2
                    If Rechnen(mitte, 0, New Dictionary(Of Integer, Double)).Last.Restschuldzahlung > Restschuld Then unten = mitte Else oben = mitte
                Next
                annuität = Math.Ceiling(oben * 10 ^ nk) / 10 ^ nk
            ElseIf art = 0 Then
                annuität = Runden(nominal * (zins + Tilgungssatz) / 100 * periode)
            ElseIf mitRate Then
                tilgung = Rate - Runden(nominal * zins / 100 * periode)
            ElseIf mitRestschuld Then
                tilgung = Runden((nominal - Restschuld) / Math.Max(zahlTermine.Count, 1))
            Else
                tilgung = Runden(nominal * Tilgungssatz / 100 * periode)
            End If

            Dim abgrenzung As New Dictionary(Of Integer, Double)
            Dim plan = Rechnen(annuität, tilgung, abgrenzung)
            If Not Zinsabgrenz_berechnen Then abgrenzung.Clear()
            Tabellen(fgÜ, fgD, plan, abgrenzung)
            Abgrenzungen(fgRAP, plan, abgrenzung, True, disagioBetrag + gebühr)
            Dim barwert = Barwerte(fgBW, plan, Abzinsung)
            Zusammenfassung(fgKE, New Object(,) {{"Kreditbetrag", Euro(nominal)}, {"Auszahlungsbetrag", Euro(plan(0).Auszahlung)}, _
                {"Disagio " & Disagio & " %", Euro(disagioBetrag)}, {"Gebühr", Euro(gebühr)}, {"Nominalzins", Format(zins, "0.00") & " %"}, _
                {"Effektivzins", Format(Effektivzins(plan), "0.00") & " %"}, {"Laufzeit", Laufzeit & " Monate"}}, _
                New Object(,) {{"Rate", Euro(If(art = 0, annuität, plan(1).Zahlung))}, {"Anzahl Zahlungen", plan.Where(Function(z) z.Zahlung <> 0).Count}, _
                {"Summe Zahlungen", Euro(plan.Sum(Function(z) z.Zahlung + z.Restschuldzahlung))}, {"Summe Zinsen", Euro(plan.Sum(Function(z) z.Zinsen))}, _
                {"Summe Tilgung", Euro(plan.Sum(Function(z) z.Tilgung))}, {"Restschuldzahlung", Euro(plan.Last.Restschuldzahlung)}, _
                {"Barwert der Zahlungen (" & Abzinsung & " %)", Euro(barwert)}})
        End Sub

        Private Function Runden(ByVal x As Double) As Double
            Return Math.Round(x, nk, MidpointRounding.AwayFromZero)
        End Function

        Private Function Termine(ByVal erster As Date, ByVal abstand As Integer) As HashSet(Of Date)
            Dim t As New HashSet(Of Date)
            Dim k = 0
            While DateAdd(DateInterval.Month, k * abstand, erster) <= ende
                t.Add(DateAdd(DateInterval.Month, k * abstand, erster))
                k += 1
            End While
            Return t
        End Function

        ''' <summary>
        ''' The schedule for a given annuity (Kreditart 0) or principal per payment (Kreditart 1).
        ''' A payment larger than the debt still open is cut to it and ends the loan. abgrenzung
        ''' receives per year the interest accrued to the end of 31.12. and not yet added.
        ''' </summary>
        Private Function Rechnen(ByVal annuität As Double, ByVal tilgung As Double, ByVal abgrenzung As Dictionary(Of Integer, Double)) As List(Of Zeile)
            Dim plan As New List(Of Zeile)
            plan.Add(New Zeile With {.Datum = d0, .Text = "Auszahlung", .Auszahlung = nominal - disagioBetrag - gebühr, .Disagio = disagioBetrag, _
                                     .Gebühr = gebühr, .Zinssatz = zins, .RestschuldAlt = nominal, .Restschuld = nominal})
            Dim termine = zahlTermine.Concat(tilgTermine).Concat(zinsTermine).Concat({ende}).Where(Function(d) d > d0).Distinct().OrderBy(Function(d) d)
            Dim K = nominal, Z As Double = 0, P As Double = 0, Zp As Double = 0, vorher = d0, nr = 0
            For Each d In termine
                For y = vorher.Year To d.Year - 1
                    abgrenzung(y) = Runden(Z + K * zins / 100 * Tage360(vorher, New Date(y + 1, 1, 1)) / 360)
                Next
                Dim zeile As New Zeile With {.Datum = d, .Tage = Tage360(vorher, d), .Zinssatz = zins, .RestschuldAlt = K}
                Z += K * zins / 100 * zeile.Tage / 360
                Zp += K * zins / 100 * zeile.Tage / 360
                Dim letzte = (d = ende)
                If zahlTermine.Contains(d) Then
                    Dim betrag = If(art = 0, annuität, If(art = 1, tilgung, 0) + Runden(Zp))
                    Zp = 0
                    Dim offen = K + Runden(Z) - P
                    If betrag >= offen Then
                        betrag = Math.Max(offen, 0)
                        letzte = True
                    End If
                    nr += 1
                    zeile.Text = "Rate " & nr
                    zeile.Zahlung = betrag
                    P += betrag
                End If
                If letzte Or zinsTermine.Contains(d) Then
                    zeile.Zinsen = Runden(Z)
                    K += zeile.Zinsen
                    Z = 0
                    If zeile.Text = "" Then zeile.Text = "Zinsverrechnung"
                End If
                If letzte Or tilgTermine.Contains(d) Then
                    K = Runden(K - P)
                    P = 0
                    If zeile.Text = "" Then zeile.Text = "Tilgungsverrechnung"
                End If
                If letzte And K <> 0 Then
                    zeile.Restschuldzahlung = K
                    K = 0
                    zeile.Text = If(zeile.Text = "", "Restschuldzahlung", zeile.Text & " + Restschuld")
                End If
                zeile.Restschuld = K
                zeile.Tilgung = Runden(zeile.RestschuldAlt - K)
                zeile.OffeneZahlungen = P
                zeile.OffeneZinsen = Runden(Z)
                plan.Add(zeile)
                vorher = d
                If letzte Then
                    abgrenzung(d.Year) = 0
                    Exit For
                End If
            Next
            Return plan
        End Function
    End Class
End Namespace
