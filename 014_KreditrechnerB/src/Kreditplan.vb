Imports C1.Win.C1FlexGrid

''' <summary>
''' What both loan engines share: one row of a payment schedule, and the output grids built from
''' a schedule. fgÜ (by date) and fgD (by year) use the columns Druckvorschau prints with
''' tabellenart 1 and 2: 2 date/year, 4 text, 5 payment, 6 payout, 7 Disagio, 8 fee, 11 principal,
''' 15 interest, 19 balance; 20 holds the balance paid off at the end of the term.
''' </summary>
Friend Module Kreditplan

    Friend Class Zeile
        Public Datum As Date
        Public Text As String = ""
        Public Tage As Double
        Public Zahlung, Auszahlung, Disagio, Gebühr As Double
        Public OffeneZahlungen, OffeneZinsen As Double
        Public Tilgung, Zinssatz, Zinsen As Double
        Public RestschuldAlt, Restschuld, Restschuldzahlung As Double
    End Class

    Friend ReadOnly Spalten As String() = {"", "Nr.", "Datum", "Tage", "Beschreibung", "Zahlung", "Auszahlung", "Disagio", "Gebühr", _
        "offene Zahlungen", "offene Zinsen", "Tilgung", "Tilgung kum.", "Zahlungen kum.", "Zinssatz %", "Zinsen", "Zinsen kum.", _
        "Jahr", "Restschuld alt", "Restschuld", "Restschuldzahlung"}

    ''' <summary>Months between two dates of an interval index 0–3 (monthly, quarterly, half-yearly, yearly).</summary>
    Friend Function Monate(ByVal index As Byte) As Integer
        Return New Integer() {1, 3, 6, 12}(Math.Min(CInt(index), 3))
    End Function

    ''' <summary>Interest days between two dates by the German 30/360 method (day 31 counts as 30).</summary>
    Friend Function Tage360(ByVal von As Date, ByVal bis As Date) As Integer
        Return (bis.Year - von.Year) * 360 + (bis.Month - von.Month) * 30 + Math.Min(bis.Day, 30) - Math.Min(von.Day, 30)
    End Function

    Private Sub Kopf(ByVal fg As C1FlexGrid, ByVal zeilen As Integer)
        fg.Clear()
        fg.Rows.Fixed = 1
        fg.Cols.Fixed = 1
        fg.Cols.Count = Spalten.Length
        fg.Rows.Count = zeilen + 1
        For c = 0 To Spalten.Length - 1
            fg(0, c) = Spalten(c)
            fg.Cols(c).Width = 80
            If c >= 5 Then
                fg.Cols(c).DataType = GetType(Double)
                fg.Cols(c).Format = "##,##0.00"
            End If
        Next
        fg.Cols(0).Width = 0
        fg.Cols(1).Width = 30
        fg.Cols(4).Width = 120
    End Sub

    ''' <summary>
    ''' Writes the schedule by date into fgÜ and summed per calendar year into fgD. In fgD the
    ''' balances (9, 10, 12, 13, 16, 19) are those at the end of the year; column 10 takes the
    ''' interest accrued to 31.12. from abgrenzung.
    ''' </summary>
    Friend Sub Tabellen(ByVal fgÜ As C1FlexGrid, ByVal fgD As C1FlexGrid, ByVal plan As List(Of Zeile), ByVal abgrenzung As Dictionary(Of Integer, Double))
        Kopf(fgÜ, plan.Count)
        fgÜ.Cols(2).DataType = GetType(Date)
        Dim jahre As New List(Of Integer)
        Dim tilgKum, zahlKum, zinsKum As Double
        For i = 0 To plan.Count - 1
            Dim z = plan(i), r = i + 1
            tilgKum += z.Tilgung : zahlKum += z.Zahlung + z.Restschuldzahlung : zinsKum += z.Zinsen
            Dim werte As Object() = {Nothing, r, z.Datum, z.Tage, z.Text, z.Zahlung, z.Auszahlung, z.Disagio, z.Gebühr, z.OffeneZahlungen, _
                z.OffeneZinsen, z.Tilgung, tilgKum, zahlKum, z.Zinssatz, z.Zinsen, zinsKum, z.Datum.Year, z.RestschuldAlt, z.Restschuld, z.Restschuldzahlung}
            For c = 1 To werte.Length - 1
                fgÜ(r, c) = werte(c)
            Next
            If Not jahre.Contains(z.Datum.Year) Then jahre.Add(z.Datum.Year)
        Next

        Kopf(fgD, jahre.Count)
        fgD(0, 2) = "Jahr"
        For j = 0 To jahre.Count - 1
            Dim r = j + 1
            fgD(r, 1) = r
            fgD(r, 2) = jahre(j)
            For c = 3 To Spalten.Length - 1
                If c <> 4 Then fgD(r, c) = 0.0
            Next
            For i = 1 To fgÜ.Rows.Count - 1
                If fgÜ(i, 17) = jahre(j) Then
                    For Each c In New Integer() {3, 5, 6, 7, 8, 11, 15, 20}
                        fgD(r, c) += fgÜ(i, c)
                    Next
                    For Each c In New Integer() {9, 12, 13, 14, 16, 17, 18, 19}
                        fgD(r, c) = fgÜ(i, c)
                    Next
                End If
            Next
            If abgrenzung.ContainsKey(jahre(j)) Then fgD(r, 10) = abgrenzung(jahre(j))
        Next
    End Sub

    ''' <summary>
    ''' Interest accrual per calendar year, dated 31.12.: 1 date, 2 interest added in the year,
    ''' 3 interest accrued and not yet added at 31.12. (from abgrenzung). With a Disagio table
    ''' (11 columns): 4 interest expense of the year, 5 Disagio and fee paid, 6 and 7 their prepaid
    ''' balance at the start and end of the year, 8 loan balance, 9 Disagio released in proportion to
    ''' the year's interest expense, 10 total expense (4 + 9). Without (6 columns): 4 the accrual of
    ''' the year before, 5 interest expense of the year.
    ''' </summary>
    Friend Sub Abgrenzungen(ByVal fgRAP As C1FlexGrid, ByVal plan As List(Of Zeile), ByVal abgrenzung As Dictionary(Of Integer, Double), ByVal mitDisagio As Boolean, ByVal disagio As Double)
        Dim abgr = Function(y As Integer) If(abgrenzung.ContainsKey(y), abgrenzung(y), 0.0)
        Dim jahre = Enumerable.Range(plan(0).Datum.Year, plan.Last.Datum.Year - plan(0).Datum.Year + 1).ToList()
        Dim zinsen = jahre.Select(Function(y) plan.Where(Function(z) z.Datum.Year = y).Sum(Function(z) z.Zinsen)).ToList()
        Dim aufwand = jahre.Select(Function(y, j) zinsen(j) + abgr(y) - abgr(y - 1)).ToList()
        fgRAP.Clear()
        fgRAP.Cols.Count = If(mitDisagio, 11, 6)
        fgRAP.Rows.Count = jahre.Count + 1
        Dim köpfe = If(mitDisagio, {"", "Stichtag", "Zinsen", "Zinsabgrenzung", "Zinsaufwand", "Disagio/Gebühr", "RAP Anfang", "RAP Ende", "Restschuld", "Auflösung Disagio", "Aufwand gesamt"}, _
                       {"", "Stichtag", "Zinsen", "Zinsabgrenzung", "Abgrenzung Vorjahr", "Zinsaufwand"})
        For c = 0 To köpfe.Length - 1
            fgRAP(0, c) = köpfe(c)
        Next
        Dim rap As Double = 0
        For j = 0 To jahre.Count - 1
            Dim y = jahre(j), r = j + 1
            fgRAP(r, 1) = New Date(y, 12, 31)
            fgRAP(r, 2) = zinsen(j)
            fgRAP(r, 3) = abgr(y)
            If mitDisagio Then
                Dim gezahlt = If(j = 0, disagio, 0.0)
                Dim auflösung = If(j = jahre.Count - 1, rap + gezahlt, If(aufwand.Sum() = 0, 0.0, disagio * aufwand(j) / aufwand.Sum()))
                Dim werte As Object() = {aufwand(j), gezahlt, rap, rap + gezahlt - auflösung, plan.Last(Function(z) z.Datum.Year <= y).Restschuld, auflösung, aufwand(j) + auflösung}
                For c = 0 To werte.Length - 1
                    fgRAP(r, c + 4) = werte(c)
                Next
                rap += gezahlt - auflösung
            Else
                fgRAP(r, 4) = abgr(y - 1)
                fgRAP(r, 5) = aufwand(j)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Present value of every payment (payment plus final balance paid off) at the payout date,
    ''' with the exponent actual days / 365, in the layout of the other present-value tables:
    ''' 1 date, 2 amount, 3 cumulated, 4 whole years, 5 days, 6 divisor, 7 present value, 8 cumulated.
    ''' Returns the total present value.
    ''' </summary>
    Friend Function Barwerte(ByVal fgBW As C1FlexGrid, ByVal plan As List(Of Zeile), ByVal zins As Double) As Double
        fgBW.Clear()
        fgBW.Cols.Count = 9
        fgBW.Rows.Count = 1
        Dim köpfe = {"", "Datum", "Betrag", "kum. Zahlungen", "Jahre", "Tage", "Divisor " & Format(zins, "##,##0.00000") & "%", "Barwert", "kum. Barwert"}
        For c = 0 To 8
            fgBW(0, c) = köpfe(c)
        Next
        Dim summe, barwert As Double
        For Each z In plan
            Dim betrag = z.Zahlung + z.Restschuldzahlung
            If betrag = 0 Then Continue For
            Dim tage = (z.Datum - plan(0).Datum).Days
            Dim divisor = (1 + zins / 100) ^ (tage / 365)
            summe += betrag : barwert += betrag / divisor
            fgBW.Rows.Count += 1
            Dim r = fgBW.Rows.Count - 1
            Dim werte As Object() = {Nothing, z.Datum, betrag, summe, tage \ 365, tage, divisor, betrag / divisor, barwert}
            For c = 1 To 8
                fgBW(r, c) = werte(c)
            Next
        Next
        Return barwert
    End Function

    ''' <summary>
    ''' Years between two dates as the Preisangabenverordnung counts them: whole months as twelfths
    ''' of a year, the days left over as 365ths.
    ''' </summary>
    Friend Function Jahre(ByVal von As Date, ByVal bis As Date) As Double
        Dim m = CInt(DateDiff(DateInterval.Month, von, bis))
        If DateAdd(DateInterval.Month, m, von) > bis Then m -= 1
        Return m / 12 + (bis - DateAdd(DateInterval.Month, m, von)).Days / 365
    End Function

    ''' <summary>
    ''' Effective annual rate in % of the payout against all payments: the rate at which their
    ''' present values (time counted by Jahre) are equal, found by bisection.
    ''' </summary>
    Friend Function Effektivzins(ByVal plan As List(Of Zeile)) As Double
        Dim unten As Double = -0.99, oben As Double = 10
        For n = 1 To 200
            Dim r = (unten + oben) / 2, wert As Double = 0
            For Each z In plan
                wert += (z.Auszahlung - z.Zahlung - z.Restschuldzahlung) / (1 + r) ^ Jahre(plan(0).Datum, z.Datum)
            Next
            If wert > 0 Then oben = r Else unten = r
        Next
        Return (unten + oben) / 2 * 100
    End Function

    ''' <summary>
    ''' Fills the summary grid in the layout Druckvorschau prints: label and value in columns 1–2
    ''' and 4–5, column 3 a gap. Only rows with a set height are printed, so each filled row gets one.
    ''' </summary>
    Friend Sub Zusammenfassung(ByVal fgKE As C1FlexGrid, ByVal links As Object(,), ByVal rechts As Object(,))
        fgKE.Clear()
        fgKE.Cols.Count = 6
        fgKE.Rows.Count = Math.Max(links.GetLength(0), rechts.GetLength(0)) + 1
        fgKE(0, 1) = "Zusammenfassung"
        Spalte(fgKE, links, 1)
        Spalte(fgKE, rechts, 4)
    End Sub

    Private Sub Spalte(ByVal fgKE As C1FlexGrid, ByVal werte As Object(,), ByVal c As Integer)
        For i = 0 To werte.GetLength(0) - 1
            fgKE.Rows(i + 1).Height = 18
            fgKE(i + 1, c) = werte(i, 0)
            fgKE(i + 1, c + 1) = werte(i, 1)
        Next
    End Sub

    Friend Function Euro(ByVal x As Double) As String
        Return Format(x, "##,##0.00") & " €"
    End Function
End Module
