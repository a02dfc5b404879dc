Module Zahlungsreihenmodul
    ''' <summary>
    ''' The 15-argument form of Zahlungsreihe (015 and 020 hold a 19-argument one that adds
    ''' startzeile, Kennung, Vorzeichen and Ausgabeaufschlag). Writes the series from row 1 on:
    ''' column 1 the date and column 4 the amount, which the Barwert routines read, column 7 the
    ''' description. Every ant rows the amount steps by Dynprozent and Dynbetrag, at most Stufen
    ''' times, and is held within minbetrag..maxbetrag; ant and Stufen 0 mean no limit. The series
    ''' ends after ant * Stufen rows, or with a valid Enddatum before the first date past it.
    ''' einheit 1 steps months (the start day comes back where the month has it), 2 years, 3 days;
    ''' ultimo 1 keeps a start on a month end on month ends. Tilgungsaussetzung is not used.
    ''' </summary>
    Sub Zahlungsreihe(ByRef fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal DAtum1 As Date, ByVal Betrag As Double, ByVal Beschreibung As String, ByVal ant As String, ByVal abstand As Integer, ByVal einheit As Integer, ByVal Stufen As Integer, ByVal Dynbetrag As Single, ByVal Dynprozent As Single, ByVal maxbetrag As Single, ByVal minbetrag As Single, ByVal Enddatum As String, ByVal ultimo As Byte, ByVal Tilgungsaussetzung As Boolean)
        Dim anzahl As Long = Val(ant)
        If anzahl = 0 Then anzahl = 99999999
        If Stufen = 0 Then Stufen = 9999999
        Dim ultim As Boolean = ultimo = 1 And Month(DateAdd(DateInterval.Day, 1, DAtum1)) <> Month(DAtum1)
        Dim datum As Date = DAtum1
        Dim zeile As Integer = 1
        Do
            If IsDate(Enddatum) AndAlso datum > CDate(Enddatum) Then Exit Do
            If fg.Rows.Count <= zeile Then fg.Rows.Count = zeile + 1
            fg(zeile, 1) = datum
            fg(zeile, 4) = Betrag
            fg(zeile, 7) = Beschreibung
            zeile += 1
            If zeile > anzahl * Stufen And IsDate(Enddatum) = False Then Exit Do
            If (zeile - 1) Mod anzahl = 0 And (zeile - 1) \ anzahl <= Stufen Then
                Betrag = Betrag * (1 + Dynprozent / 100) + Dynbetrag
                runden(Betrag, 2)
                If Betrag > maxbetrag Then
                    Betrag = maxbetrag
                ElseIf Betrag < minbetrag Then
                    Betrag = minbetrag
                End If
            End If
            Select Case einheit
                Case 1
                    datum = DateAdd(DateInterval.Month, abstand * (zeile - 1), DAtum1)
                Case 2
                    datum = DateAdd(DateInterval.Year, abstand, datum)
                Case 3
                    datum = DateAdd(DateInterval.Day, abstand, datum)
            End Select
            If ultim = True Then ultimodatum(datum)
        Loop
        fg.Rows.Count = zeile
    End Sub

    ''' <summary>
    ''' Sets hidat to the last day of its month, e.g. 10.02.2024 to 29.02.2024.
    ''' </summary>
    Sub ultimodatum(ByRef hidat As Date)
        hidat = DateSerial(Year(hidat), Month(hidat) + 1, 0)
    End Sub
End Module
