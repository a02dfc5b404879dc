''' <summary>
''' Dated payment series for the cost, rent and lease-rate tables. Each writes from row startzeile
''' on: column 1 the date, 2 the amount, 3 the expense (GuV), 4 the cash flow (Liquidität), 5 the
''' Kennung, 7 the description; Rows.Count ends just after the last row written.
''' </summary>
Module Zahlungsreihen

    ''' <summary>
    ''' Costs or rent from Datum1: one payment every abstand months (einheit 1), years (2) or days
    ''' (3), anzahl payments ("" or 0: until Enddatum), none after Enddatum (inclusive). With ultimo
    ''' 1 and Datum1 the last day of its month, every date is the last day of its month.
    ''' </summary>
    Sub Kostentermine(ByRef fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Datum1 As Date, ByVal Beschreibung As String, ByVal Betrag As Double, ByVal Liquidität As Double, ByVal Aufwand As Double, ByVal Kennung As Integer, ByVal anzahl As String, ByVal abstand As Integer, ByVal einheit As Integer, ByVal Enddatum As String, ByVal ultimo As Byte, ByVal startzeile As Integer)
        Dim n As Long = If(Val(anzahl) = 0, Long.MaxValue, CLng(Val(anzahl)))
        Dim monatsende As Boolean = ultimo = 1 And Datum1.AddDays(1).Month <> Datum1.Month
        If startzeile < 1 Then startzeile = 1
        Dim zeile As Integer = startzeile
        For k As Long = 0 To n - 1
            Dim d As Date
            Select Case einheit
                Case 2 : d = DateAdd(DateInterval.Year, k * abstand, Datum1)
                Case 3 : d = DateAdd(DateInterval.Day, k * abstand, Datum1)
                Case Else : d = DateAdd(DateInterval.Month, k * abstand, Datum1)
            End Select
            If monatsende Then d = New Date(d.Year, d.Month, Date.DaysInMonth(d.Year, d.Month))
            If IsDate(Enddatum) AndAlso d > CDate(Enddatum) Then Exit For
            If fg.Rows.Count <= zeile Then fg.Rows.Count = zeile + 100
            fg(zeile, 1) = d
            fg(zeile, 2) = Betrag
            fg(zeile, 3) = Aufwand
            fg(zeile, 4) = Liquidität
            fg(zeile, 5) = Kennung
            fg(zeile, 7) = Beschreibung
            zeile += 1
            If abstand <= 0 Then Exit For
        Next
        fg.Rows.Count = zeile
    End Sub

    ''' <summary>
    ''' Lease rates of one row of the rate table: Kostentermine with the parameters in the order of
    ''' Zahlungsreihe (015 module3), ant payments ("" or 0: until Enddatum), amounts times
    ''' Vorzeichen. The caller passes one amount level without steps or surcharge, so Stufen,
    ''' Dynbetrag, Dynprozent, maxbetrag, minbetrag, Tilgungsaussetzung and Ausgabeaufschlag are not
    ''' used. A rate falling on the date of the row above (the end date of the rate before) replaces
    ''' that row, so a new rate takes over on its own date.
    ''' </summary>
    Sub Zahlungsreihe_Leasen(ByRef fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal DAtum1 As Date, ByVal Betrag As Double, ByVal Liquidität As Double, ByVal Aufwand As Double, ByVal Beschreibung As String, ByVal ant As String, ByVal abstand As Integer, ByVal einheit As Integer, ByVal Stufen As Integer, ByVal Dynbetrag As Double, ByVal Dynprozent As Double, ByVal maxbetrag As Double, ByVal minbetrag As Double, ByVal Enddatum As String, ByVal ultimo As Byte, ByVal Tilgungsaussetzung As Boolean, ByVal startzeile As Integer, ByVal Kennung As Integer, ByVal Vorzeichen As Integer, ByVal Ausgabeaufschlag As Double)
        If startzeile > 1 AndAlso IsDate(fg(startzeile - 1, 1)) AndAlso CDate(fg(startzeile - 1, 1)) = DAtum1 Then startzeile -= 1
        Kostentermine(fg, DAtum1, Beschreibung, Betrag * Vorzeichen, Liquidität * Vorzeichen, Aufwand * Vorzeichen, Kennung, ant, abstand, einheit, Enddatum, ultimo, startzeile)
    End Sub
End Module
