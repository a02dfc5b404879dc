Imports C1.Win.C1FlexGrid

' The rest of Barwertmodul1 (taken by link from 017): the investment's payment series and its
' present value with the derivation text.
Partial Module Barwertmodul1
    ' Writes one row per payment, from DAtum1 every abstand months up to Enddatum, into fg from row
    ' startzeile on: col 1 date, 2 P&L amount, 4 cash, 7 and 8 text. Both amounts rise by
    ' Dynprozent after each full year.
    Sub Zahlungsreihe_Investition(ByRef fg As C1FlexGrid, ByVal DAtum1 As Date, ByVal Betrag As Double, ByVal Beschreibung As String, ByVal ant As String, ByVal abstand As Integer, ByVal einheit As Integer, ByVal Stufen As Integer, ByVal Dynbetrag As Single, ByVal Dynprozent As Single, ByVal maxbetrag As Single, ByVal minbetrag As Single, ByVal Enddatum As String, ByVal ultimo As Byte, ByVal Tilgungsaussetzung As Boolean, ByVal startzeile As Integer, ByVal Kennung As Integer, ByVal Vorzeichen As Integer, ByVal GuVBetrag As Double)
        Dim n As Integer, d As Date = DAtum1, f As Double
        If startzeile < 1 Then startzeile = 1
        If fg.Cols.Count < 9 Then fg.Cols.Count = 9
        Do While d <= CDate(Enddatum)
            f = (1 + Dynprozent / 100) ^ Fix(DateDiff(DateInterval.Month, DAtum1, d) / 12)
            fg.Rows.Count = startzeile + n + 1
            fg(startzeile + n, 1) = d
            fg(startzeile + n, 2) = GuVBetrag * f
            fg(startzeile + n, 4) = Betrag * f * Vorzeichen
            fg(startzeile + n, 7) = Beschreibung
            fg(startzeile + n, 8) = Beschreibung
            n += 1
            d = DateAdd(DateInterval.Month, abstand * n, DAtum1)
        Loop
    End Sub

    ' Present value of the cash column 4 of fg at startdatum (360-day years, linear within the
    ' year); with rech = 1 fg2 gets the derivation: Datum, Vorgang, Betrag, kum. Zahlungen, Jahre,
    ' Tage, Divisor, Barwert, kum. Barwert.
    Sub KlassikBarwert_MitText(ByVal fg As C1FlexGrid, ByVal Abzins As Double, ByVal RLZ As Single, ByVal startdatum As String, ByVal rech As Byte, ByRef Barwert As Double, ByRef fg2 As C1FlexGrid)
        Dim divisor As Double, zahl As Integer, kumzahl As Double, tage As Integer, jahr As Integer, i As Integer
        If rech = 1 Then
            fg2.Rows.Count = fg.Rows.Count
            fg2.Cols.Count = 10
            Dim k() As String = {"Datum", "Vorgang", "Betrag", "kum. Zahlungen", "Jahre", "Tage", "Divisor " & Format(Abzins, "##,##0.00000") & "%", "Barwert", "kum. Barwert"}
            For i = 1 To 9
                fg2(0, i) = k(i - 1)
                fg2.Cols(i).Format = IIf(i = 7, "##,##0.00000", IIf(i = 3 Or i = 4 Or i > 7, "##,##0.00", ""))
            Next
            fg2.Cols(0).Width = 0
            fg2.Cols(2).Width = 150
            fg2.Rows(0).TextAlign = TextAlignEnum.CenterCenter
        End If
        Barwert = 0
        If IsDate(startdatum) = False Then startdatum = CDate(fg(1, 1))
        For i = 1 To fg.Rows.Count - 1
            If IsDate(fg(i, 1)) AndAlso CDate(fg(i, 1)) >= CDate(startdatum) Then
                zahl = zahl + 1
                ZinstagePANGV(CDate(startdatum), fg(i, 1), tage)
                jahr = Fix(tage / 360)
                divisor = IIf(tage > RLZ, (1 + Abzins / 100) ^ jahr * (1 + (tage - jahr * 360) * (Abzins / 100) / 360), 1)
                Barwert = Barwert + fg(i, 4) / divisor
                kumzahl = kumzahl + fg(i, 4)
                If rech = 1 Then
                    Dim w() As Object = {fg(i, 1), fg(i, 7), fg(i, 4), kumzahl, jahr, tage - jahr * 360, divisor, fg(i, 4) / divisor, Barwert}
                    For k = 1 To 9
                        fg2(zahl, k) = w(k - 1)
                    Next
                End If
            End If
        Next i
        fg2.Rows.Count = zahl + 1
    End Sub
End Module
