''' <summary>
''' Builds dated booking schedules in C1FlexGrid grids, runs an interest scale over them and solves
''' for the interest rate at which the final balance is zero. Each series routine writes rows from a
''' one-based start row: column 1 holds the date, 2 to 4 the fee share, net amount and amount, 5 a
''' row code, 7 and 8 the description, and 9 to 15 the interest conditions. The routines grow the
''' grid in blocks of 600 rows and trim it to the last written row. Zinstilgungsverteilung appends
''' interest-date rows and one condition row to a payment schedule, sorts by date and code, and then
''' calls zinsstaffelrechnen repeatedly, adjusting the rate by secant steps. Monthly steps keep the
''' start day of month, and the ultimo flag pins dates to month ends through ultimodatum.
''' </summary>
Module Module3
    ''' <summary>
    ''' Writes a payment series from DAtum1 in steps of abstand units (1 month, 2 year, 3 day), with
    ''' the amount changed every anzahl rows for up to Stufen levels. The series ends after
    ''' anzahl*Stufen rows when Enddatum is not a date, or at the last date not after Enddatum. Each
    ''' new date is computed from the date already written in the row above, so the grid is both
    ''' output and working state.
    ''' </summary>
    Sub Zahlungsreihe(ByRef fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal DAtum1 As Date, ByVal Betrag As Double, ByVal Beschreibung As String, ByVal ant As String, ByVal abstand As Integer, ByVal einheit As Integer, ByVal Stufen As Integer, ByVal Dynbetrag As Single, ByVal Dynprozent As Single, ByVal maxbetrag As Single, ByVal minbetrag As Single, ByVal Enddatum As String, ByVal ultimo As Byte, ByVal Tilgungsaussetzung As Boolean, ByVal startzeile As Integer, ByVal Kennung As Integer, ByVal Vorzeichen As Integer, ByVal Ausgabeaufschlag As Double)

        ' A series that would start after a valid end date writes nothing and leaves the grid
        ' unchanged.
        If IsDate(Enddatum) = True AndAlso DAtum1 > Enddatum Then Exit Sub

        ' Vorzeichen sets the direction of the series; the dynamic amount is flipped with it so
        ' that increases act in the same direction as the base amount.
        Betrag *= Vorzeichen
        Dynbetrag *= Vorzeichen

        ' Stufen 0 means no limit on the number of amount changes.
        If Stufen = 0 Then Stufen = 9999999
        Dim periode As Integer
        Dim anzahl As Long
        ' anzahl is the number of rows per amount level; an empty or zero entry becomes a value so
        ' large that, in practice, only Enddatum can end the series.
        If ant = "" Or ant = "0" Then
            anzahl = 99999999
        Else
            anzahl = CInt(ant)
        End If
        If anzahl = 0 Then anzahl = 99999999
        ' Callers pass a one-based row number; after this shift, row zeile + startzeile with zeile
        ' = 1 is exactly that row, so passing fg.Rows.Count appends directly after the existing
        ' rows.
        startzeile = startzeile - 1
        If startzeile < 0 Then startzeile = 0
        ' The grid is kept at least two rows beyond the row about to be written, growing by 600 at
        ' a time so that it is not resized on every row.
        If fg.Rows.Count - 2 <= startzeile Then fg.Rows.Count = startzeile + 600
        Dim i As Integer


        Dim zeile As Integer = 1
        If IsDate(DAtum1) = True Then
            fg(zeile + startzeile, 1) = DAtum1
            ' Column 2 is the Ausgabeaufschlag percentage of the amount and column 3 the rest: an
            ' amount of 1000 with 5 gives 50 and 950, which together make up column 4.
            fg(zeile + startzeile, 2) = Betrag * Ausgabeaufschlag / 100
            fg(zeile + startzeile, 3) = Betrag * (1 - Ausgabeaufschlag / 100)
            fg(zeile + startzeile, 4) = Betrag
            fg(zeile + startzeile, 5) = Kennung
            fg(zeile + startzeile, 7) = Beschreibung
            fg(zeile + startzeile, 8) = Beschreibung

            ' Zero values were replaced above, so anzahl = 1 with Stufen = 1 stops after the first
            ' row here, as does an empty or zero count without a valid Enddatum.
            If (anzahl = 1 And (Stufen = 1 Or Stufen = 0)) Or (anzahl = 99999999 And IsDate(Enddatum) = False) Then
                fg.Rows.Count = zeile + startzeile + 1
                Exit Sub
            End If
        End If

        ' Takes the first two characters of the date's string form as the day of month. Monthly
        ' steps rebuild each date from this day, which relies on that form starting with a
        ' two-digit day and ending with eight characters of month and year.
        Dim tag As String = Trim(DAtum1)
        tag = Left(tag, 2)
        Dim jahr As Integer
        Dim ultim As Boolean


        Dim datumneu As Date
        Dim datumaktell As Date
        Dim datumneutext As String

        ' The ultimo option only takes effect when DAtum1 itself is the last day of its month (the
        ' next day falls in another month); every later date is then moved to its month end.
        If ultimo = 1 Then

            datumneu = DAtum1
            datumaktell = DateAdd(DateInterval.Day, 1, datumneu)

            If Month(datumneu) <> Month(datumaktell) Then
                ultim = True
            Else
                ultim = False
            End If
        Else
            ultim = False
        End If

        ' zeile counts written rows of this series and periode counts rows within the current
        ' amount level; i counts the amount changes made so far.
        zeile = 1
        periode = 0
Schleife:
        zeile += 1
        periode += 1
        ' With anzahl 12, Stufen 3, amount 100 and Dynprozent 2, rows 1 to 12 carry 100, and at
        ' row 13 periode reaches 12, so rows 13 to 24 carry 102 and rows 25 to 36 carry 104.04;
        ' the count check below then stops after row 36.
        If periode = anzahl Then
            i += 1

            If i <= Stufen Then
                ' The new level grows the previous one by the percentage and then adds the fixed
                ' amount, passes the result to runden with 2, and limits it to the range minbetrag
                ' to maxbetrag.
                Betrag = Betrag * (1 + Dynprozent / 100) + Dynbetrag
                runden(Betrag, 2)
                If Betrag > maxbetrag Then
                    Betrag = maxbetrag
                ElseIf Betrag < minbetrag Then
                    Betrag = minbetrag
                End If
            End If
            periode = 0
        End If

        If fg.Rows.Count - 2 <= zeile + startzeile Then fg.Rows.Count = zeile + startzeile + 600

        Select Case einheit
            Case 1 'Monat
                ' Adds abstand months to the previous row's date and then puts the original day
                ' back. If that day does not exist in the target month, for example day 31 in a
                ' 30-day month, the loop counts the day down until the text parses as a date.
                datumneu = DateAdd(DateInterval.Month, abstand, CDate(fg(zeile + startzeile - 1, 1)))
                datumneutext = tag & Right(CStr(datumneu), 8)
                jahr = CInt(tag)

                Do Until IsDate(datumneutext) = True
                    jahr = jahr - 1
                    datumneutext = CStr(jahr) & Right(CStr(datumneu), 8)
                Loop
                datumneu = CDate(datumneutext)

            Case 2 'Jahr
                datumneu = DateAdd(DateInterval.Year, abstand, CDate(fg(zeile + startzeile - 1, 1)))

            Case 3 'Tag
                datumneu = DateAdd(DateInterval.Day, abstand, CDate(fg(zeile + startzeile - 1, 1)))
        End Select

        ' ultimodatum moves the date to the last day of its month, so end-of-month series stay on
        ' month ends even after a short month.
        If ultim = True Then ultimodatum(datumneu)

        If IsDate(Enddatum) = True Then
            If datumneu > Enddatum Then
                ' The date past Enddatum is not written; setting Rows.Count to this row index
                ' drops it together with the spare rows.
                fg.Rows.Count = zeile + startzeile
                Exit Sub
            End If
        End If


        fg(zeile + startzeile, 1) = datumneu
        fg(zeile + startzeile, 2) = Betrag * Ausgabeaufschlag / 100
        fg(zeile + startzeile, 3) = Betrag * (1 - Ausgabeaufschlag / 100)
        fg(zeile + startzeile, 4) = Betrag
        fg(zeile + startzeile, 5) = Kennung
        fg(zeile + startzeile, 7) = Beschreibung
        fg(zeile + startzeile, 8) = Beschreibung

        ' Without an end date the series ends once anzahl*Stufen rows exist. With a valid end date
        ' this check never ends the loop, and only the date check above does.
        If zeile >= anzahl * Stufen And IsDate(Enddatum) = False Then
            fg.Rows.Count = zeile + startzeile + 1
            Exit Sub
        Else
            GoTo Schleife
        End If
    End Sub


    ''' <summary>
    ''' Same series as Zahlungsreihe, except that each level change subtracts Dynbetrag and the
    ''' amount is held between -maxbetrag and -minbetrag, so the bounds are given as positive
    ''' numbers for a negative amount.
    ''' </summary>
    Sub Zahlungsreihe_Rente(ByRef fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal DAtum1 As Date, ByVal Betrag As Double, ByVal Beschreibung As String, ByVal ant As String, ByVal abstand As Integer, ByVal einheit As Integer, ByVal Stufen As Integer, ByVal Dynbetrag As Single, ByVal Dynprozent As Single, ByVal maxbetrag As Single, ByVal minbetrag As Single, ByVal Enddatum As String, ByVal ultimo As Byte, ByVal Tilgungsaussetzung As Boolean, ByVal startzeile As Integer, ByVal Kennung As Integer, ByVal Vorzeichen As Integer, ByVal Ausgabeaufschlag As Double)

        If IsDate(Enddatum) = True AndAlso DAtum1 > Enddatum Then Exit Sub

        Betrag *= Vorzeichen
        Dynbetrag *= Vorzeichen

        If Stufen = 0 Then Stufen = 9999999
        Dim periode As Integer
        Dim anzahl As Long
        If ant = "" Or ant = "0" Then
            anzahl = 99999999
        Else
            anzahl = CInt(ant)
        End If
        If anzahl = 0 Then anzahl = 99999999
        startzeile = startzeile - 1
        If startzeile < 0 Then startzeile = 0
        If fg.Rows.Count - 2 <= startzeile Then fg.Rows.Count = startzeile + 600
        Dim i As Integer


        Dim zeile As Integer = 1
        If IsDate(DAtum1) = True Then
            fg(zeile + startzeile, 1) = DAtum1
            fg(zeile + startzeile, 2) = Betrag * Ausgabeaufschlag / 100
            fg(zeile + startzeile, 3) = Betrag * (1 - Ausgabeaufschlag / 100)
            fg(zeile + startzeile, 4) = Betrag
            fg(zeile + startzeile, 5) = Kennung
            fg(zeile + startzeile, 7) = Beschreibung
            fg(zeile + startzeile, 8) = Beschreibung


            ' As in Zahlungsreihe: one row only, for a count of 1 with one level, or for an open
            ' count without a valid end date.
            If (anzahl = 1 And (Stufen = 1 Or Stufen = 0)) Or (anzahl = 99999999 And IsDate(Enddatum) = False) Then
                fg.Rows.Count = zeile + startzeile + 1
                Exit Sub
            End If
        End If

        Dim tag As String = Trim(DAtum1)
        tag = Left(tag, 2)
        Dim jahr As Integer
        Dim ultim As Boolean


        Dim datumneu As Date
        Dim datumaktell As Date
        Dim datumneutext As String

        If ultimo = 1 Then

            datumneu = DAtum1
            datumaktell = DateAdd(DateInterval.Day, 1, datumneu)

            If Month(datumneu) <> Month(datumaktell) Then
                ultim = True
            Else
                ultim = False
            End If
        Else
            ultim = False
        End If

        zeile = 1
        periode = 0
Schleife:
        zeile += 1
        periode += 1
        If periode = anzahl Then
            i += 1

            If i <= Stufen Then
                ' An amount of -1000 with Dynprozent 2 and Dynbetrag 10 becomes -1000 * 1.02 - 10
                ' = -1030, so the amount moves further from zero by both the percentage and the
                ' fixed step.
                Betrag = Betrag * (1 + Dynprozent / 100) - Dynbetrag
                runden(Betrag, 2)
                ' -maxbetrag is the lowest allowed amount and -minbetrag the highest; with bounds
                ' 1200 and 500, the amount stays between -1200 and -500.
                If Betrag < -maxbetrag Then
                    Betrag = -maxbetrag
                ElseIf Betrag > -minbetrag Then
                    Betrag = -minbetrag
                End If
            End If
            periode = 0
        End If

        If fg.Rows.Count - 2 <= zeile + startzeile Then fg.Rows.Count = zeile + startzeile + 600

        Select Case einheit
            Case 1 'Monat
                datumneu = DateAdd(DateInterval.Month, abstand, CDate(fg(zeile + startzeile - 1, 1)))
                datumneutext = tag & Right(CStr(datumneu), 8)
                jahr = CInt(tag)

                Do Until IsDate(datumneutext) = True
                    jahr = jahr - 1
                    datumneutext = CStr(jahr) & Right(CStr(datumneu), 8)
                Loop
                datumneu = CDate(datumneutext)

            Case 2 'Jahr
                datumneu = DateAdd(DateInterval.Year, abstand, CDate(fg(zeile + startzeile - 1, 1)))

            Case 3 'Tag
                datumneu = DateAdd(DateInterval.Day, abstand, CDate(fg(zeile + startzeile - 1, 1)))
        End Select

        If ultim = True Then ultimodatum(datumneu)

        If IsDate(Enddatum) = True Then
            If datumneu > Enddatum Then
                fg.Rows.Count = zeile + startzeile
                Exit Sub
            End If
        End If


        fg(zeile + startzeile, 1) = datumneu
        fg(zeile + startzeile, 2) = Betrag * Ausgabeaufschlag / 100
        fg(zeile + startzeile, 3) = Betrag * (1 - Ausgabeaufschlag / 100)
        fg(zeile + startzeile, 4) = Betrag
        fg(zeile + startzeile, 5) = Kennung
        fg(zeile + startzeile, 7) = Beschreibung
        fg(zeile + startzeile, 8) = Beschreibung

        If zeile >= anzahl * Stufen And IsDate(Enddatum) = False Then
            fg.Rows.Count = zeile + startzeile + 1
            Exit Sub
        Else
            GoTo Schleife
        End If

    End Sub


    ''' <summary>
    ''' Writes interest condition rows: column 5 = 0, credit rates and credit line in columns 9 to
    ''' 11, debit rates and debit line in 12 to 14, and Limitindex in 15. Dates step like
    ''' Zahlungsreihe. Without a valid end date exactly anzahl rows are written; with one, rows
    ''' continue until the next date would pass Enddatum or anzahl rows exist.
    ''' </summary>
    Sub Zinskonditionenreihe(ByRef fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Datum1 As Date, ByVal Beschreibung As String, ByVal anzahl As Integer, ByVal abstand As Integer, ByVal einheit As Integer, ByVal Gutzins1 As Single, ByVal gutzins2 As Single, ByVal Guthabenlinie As Double, ByVal Kreditzins1 As Single, ByVal Kreditzins2 As Single, ByVal Kreditlinie As Double, ByVal Limitindex As Byte, ByVal Enddatum As String, ByVal ultimo As Byte, ByVal startzeile As Integer)

        startzeile = startzeile - 1
        ' The series writes up to column 15, and zinsstaffelrechnen later writes up to column 21
        ' of the same grid.
        If fg.Cols.Count < 26 Then fg.Cols.Count = 25
        If startzeile < 0 Then startzeile = 0
        If fg.Rows.Count - 2 <= startzeile Then fg.Rows.Count = startzeile + 600


        Dim zeile As Integer = 1
        If IsDate(Datum1) = True Then
            If IsDate(Enddatum) = True Then
                If Datum1 > Enddatum Then
                    ' A start after the end date keeps only the rows before this series.
                    fg.Rows.Count = startzeile + 1
                    Exit Sub
                End If
            End If

            fg(zeile + startzeile, 1) = Datum1
            ' A 0 in column 5 marks a condition row; zinsstaffelrechnen takes its credit and debit
            ' rates from rows with this code.
            fg(zeile + startzeile, 3) = 0
            fg(zeile + startzeile, 4) = 0
            fg(zeile + startzeile, 5) = 0
            fg(zeile + startzeile, 7) = Beschreibung
            fg(zeile + startzeile, 8) = Beschreibung
            fg(zeile + startzeile, 9) = Gutzins1
            fg(zeile + startzeile, 10) = gutzins2
            fg(zeile + startzeile, 11) = Guthabenlinie
            fg(zeile + startzeile, 12) = Kreditzins1
            fg(zeile + startzeile, 13) = Kreditzins2
            fg(zeile + startzeile, 14) = Kreditlinie
            fg(zeile + startzeile, 15) = Limitindex

            ' A count of 0 or 1 gives the single start row.
            If anzahl = 1 Or anzahl = 0 Then
                fg.Rows.Count = zeile + startzeile + 1
                Exit Sub
            End If
        End If

        Dim tag As String = Trim(Datum1)
        tag = Left(tag, 2)
        Dim jahr As Integer
        Dim ultim As Boolean


        Dim datumneu As Date
        Dim datumaktell As Date
        Dim datumneutext As String

        If ultimo = 1 Then

            datumneu = Datum1
            datumaktell = DateAdd(DateInterval.Day, 1, datumneu)

            If Month(datumneu) <> Month(datumaktell) Then
                ultim = True
            Else
                ultim = False
            End If
        Else
            ultim = False
        End If
        zeile = 1
Schleife:
        zeile += 1

        If fg.Rows.Count - 2 <= zeile + startzeile Then fg.Rows.Count = zeile + startzeile + 600

        Select Case einheit
            Case 1 'Monat
                datumneu = DateAdd(DateInterval.Month, abstand, CDate(fg(zeile + startzeile - 1, 1)))
                datumneutext = tag & Right(CStr(datumneu), 8)
                jahr = CInt(tag)

                Do Until IsDate(datumneutext) = True
                    jahr = jahr - 1
                    datumneutext = CStr(jahr) & Right(CStr(datumneu), 8)
                Loop
                datumneu = CDate(datumneutext)

            Case 2 'Jahr
                datumneu = DateAdd(DateInterval.Year, abstand, CDate(fg(zeile + startzeile - 1, 1)))

            Case 3 'Tag
                datumneu = DateAdd(DateInterval.Day, abstand, CDate(fg(zeile + startzeile - 1, 1)))
        End Select

        If ultim = True Then ultimodatum(datumneu)

        ' With a valid end date the count check is skipped here; the check after the If still ends
        ' the loop when zeile equals anzahl.
        If IsDate(Enddatum) = True Then
            If datumneu > Enddatum Then
                fg.Rows.Count = zeile + startzeile
                Exit Sub
            Else
                fg(zeile + startzeile, 1) = datumneu
                fg(zeile + startzeile, 3) = 0
                fg(zeile + startzeile, 4) = 0
                fg(zeile + startzeile, 5) = 0
                fg(zeile + startzeile, 7) = Beschreibung
                fg(zeile + startzeile, 8) = Beschreibung
                fg(zeile + startzeile, 9) = Gutzins1
                fg(zeile + startzeile, 10) = gutzins2
                fg(zeile + startzeile, 11) = Guthabenlinie
                fg(zeile + startzeile, 12) = Kreditzins1
                fg(zeile + startzeile, 13) = Kreditzins2
                fg(zeile + startzeile, 14) = Kreditlinie
                fg(zeile + startzeile, 15) = Limitindex
            End If
        Else
            fg(zeile + startzeile, 1) = datumneu
            fg(zeile + startzeile, 3) = 0
            fg(zeile + startzeile, 4) = 0
            fg(zeile + startzeile, 5) = 0
            fg(zeile + startzeile, 7) = Beschreibung
            fg(zeile + startzeile, 8) = Beschreibung
            fg(zeile + startzeile, 9) = Gutzins1
            fg(zeile + startzeile, 10) = gutzins2
            fg(zeile + startzeile, 11) = Guthabenlinie
            fg(zeile + startzeile, 12) = Kreditzins1
            fg(zeile + startzeile, 13) = Kreditzins2
            fg(zeile + startzeile, 14) = Kreditlinie
            fg(zeile + startzeile, 15) = Limitindex

            ' Without an end date the series ends once anzahl rows exist, including the start row.
            If zeile >= anzahl Then
                fg.Rows.Count = zeile + startzeile + 1
                Exit Sub
            End If
        End If

        ' With a valid end date, a series that reaches anzahl rows ends here and trims the grid
        ' after the last written row.
        If zeile <> anzahl Then GoTo Schleife
        fg.Rows.Count = zeile + startzeile + 1

    End Sub

    ''' <summary>
    ''' Writes interest-date rows at month ends on a fixed grid of 1, 2, 3, 4, 6 or 12 months,
    ''' anchored to the year of DAtum1, from the first such month end not before DAtum1 up to
    ''' Enddatum. Enddatum itself closes the series as a last row. Rows carry Kennung in column 5
    ''' and zero amounts in columns 3 and 4.
    ''' </summary>
    Sub Zinsterminreihe(ByRef fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal DAtum1 As Date, ByVal Beschreibung As String, ByVal Zinsintervall As Integer, ByVal Enddatum As String, ByVal startzeile As Integer, ByVal Kennung As Integer)

        startzeile = startzeile - 1
        If startzeile < 0 Then startzeile = 0
        If fg.Rows.Count - 2 <= startzeile Then fg.Rows.Count = startzeile + 600

        Dim inter As Integer

        Dim termin As Date
        ' Zinsintervall 0 to 5 selects the interval in months, and the first anchor is the end of
        ' month 1, 2, 3, 4, 6 or 12 of DAtum1's year.
        Select Case Zinsintervall
            Case 0
                inter = 1
                termin = "31.01." & Year(DAtum1)
            Case 1
                inter = 2
                termin = "28.02." & Year(DAtum1)
                ' February ends on the 29th only when that day forms a valid date in that year.
                Dim temp As String = "29.02." & Year(DAtum1)
                If IsDate(temp) Then
                    termin = temp
                End If
            Case 2
                inter = 3
                termin = "31.03." & Year(DAtum1)
            Case 3
                inter = 4
                termin = "30.04." & Year(DAtum1)
            Case 4
                inter = 6
                termin = "30.06." & Year(DAtum1)
            Case 5
                inter = 12
                termin = "31.12." & Year(DAtum1)
        End Select

        Dim datumalt As Date = termin
        Dim hilfsdatum As Date


        ' Steps the anchor forward by the interval and snaps each result to its month end until it
        ' is on or after DAtum1. With a quarterly interval and DAtum1 in mid-May, the end of March
        ' is too early, so the first date becomes the end of June.
        If datumalt < DAtum1 Then

            Do
                datumalt = DateAdd("m", inter, datumalt)
                hilfsdatum = datumalt
                Do
                    ' Walks forward a day at a time until the month changes; the step back one day
                    ' below then gives the month's last day.
                    hilfsdatum = DateAdd("d", 1, hilfsdatum)
                Loop While DatePart("m", datumalt, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) = DatePart("m", hilfsdatum, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                datumalt = DateAdd("d", -1, hilfsdatum)

            Loop Until datumalt >= DAtum1
            termin = datumalt

        Else
            termin = datumalt
        End If

        Dim zeile As Integer = 1
        ' When the first interest date already reaches the end date, the series is a single row at
        ' Enddatum.
        If termin >= Enddatum Then
            fg(zeile + startzeile, 1) = CDate(Enddatum)
            fg(zeile + startzeile, 3) = 0
            fg(zeile + startzeile, 4) = 0
            fg(zeile + startzeile, 5) = Kennung
            fg(zeile + startzeile, 7) = Beschreibung
            fg(zeile + startzeile, 8) = Beschreibung
            fg.Rows.Count = zeile + startzeile + 1
            Exit Sub
        Else
            fg(zeile + startzeile, 1) = termin
            fg(zeile + startzeile, 3) = 0
            fg(zeile + startzeile, 4) = 0
            fg(zeile + startzeile, 5) = Kennung
            fg(zeile + startzeile, 7) = Beschreibung
            fg(zeile + startzeile, 8) = Beschreibung
        End If

        ' The day used to rebuild monthly dates is taken from DAtum1, but ultimodatum below moves
        ' each step to a month end anyway.
        Dim tag As String = Trim(DAtum1)
        tag = Left(tag, 2)
        Dim jahr As Integer
        Dim datumneu As Date
        Dim datumneutext As String


        zeile = 1
        Dim i As Integer = 0
Schleife:
        zeile += 1

        If fg.Rows.Count - 2 <= zeile + startzeile Then fg.Rows.Count = zeile + startzeile + 600
        datumneu = DateAdd(DateInterval.Month, inter, CDate(fg(zeile + startzeile - 1, 1)))
        datumneutext = tag & Right(CStr(datumneu), 8)
        jahr = CInt(tag)

        Do Until IsDate(datumneutext) = True
            jahr = jahr - 1
            datumneutext = CStr(jahr) & Right(CStr(datumneu), 8)
        Loop
        datumneu = CDate(datumneutext)

        ' Unlike the other series, every interest date here is set to a month end, whatever the
        ' ultimo setting.
        ultimodatum(datumneu)

        If IsDate(Enddatum) = True Then
            If datumneu > Enddatum Then
                ' The step past Enddatum is replaced by a final row at Enddatum itself, unless the
                ' previous row already has that date, in which case the grid is trimmed after it.
                If fg(zeile + startzeile - 1, 1) <> CDate(Enddatum) Then
                    fg(zeile + startzeile, 1) = CDate(Enddatum)
                    fg(zeile + startzeile, 3) = 0
                    fg(zeile + startzeile, 4) = 0
                    fg(zeile + startzeile, 5) = Kennung
                    fg(zeile + startzeile, 7) = Beschreibung
                    fg(zeile + startzeile, 8) = Beschreibung
                    fg.Rows.Count = zeile + startzeile + 1
                    Exit Sub
                Else
                    fg.Rows.Count = zeile + startzeile
                    Exit Sub
                End If

            End If
        End If

        fg(zeile + startzeile, 1) = datumneu
        fg(zeile + startzeile, 3) = 0
        fg(zeile + startzeile, 4) = 0
        fg(zeile + startzeile, 5) = Kennung
        fg(zeile + startzeile, 7) = Beschreibung
        fg(zeile + startzeile, 8) = Beschreibung

        ' There is no count limit here, so the series ends only when a date would pass Enddatum.
        GoTo Schleife

    End Sub

    ''' <summary>
    ''' Writes interest-date rows with the same stepping and ultimo rules as Zahlungsreihe, limited
    ''' by a count from ant or by Enddatum. When the next date would pass a valid end date, a last
    ''' row at Enddatum is added unless the previous row already has that date.
    ''' </summary>
    Sub Zinsterminreihe_ALT(ByRef fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal DAtum1 As Date, ByVal Beschreibung As String, ByVal ant As String, ByVal abstand As Integer, ByVal einheit As Integer, ByVal Enddatum As String, ByVal ultimo As Byte, ByVal startzeile As Integer, ByVal Kennung As Integer)

        Dim periode As Integer
        Dim anzahl As Long

        If ant = "" Or ant = "0" Then
            anzahl = 99999999
        Else
            anzahl = CInt(ant)
        End If
        If anzahl = 0 Then anzahl = 99999999
        startzeile = startzeile - 1
        If startzeile < 0 Then startzeile = 0
        If fg.Rows.Count - 2 <= startzeile Then fg.Rows.Count = startzeile + 600

        Dim zeile As Integer = 1
        If IsDate(DAtum1) = True Then
            fg(zeile + startzeile, 1) = DAtum1
            fg(zeile + startzeile, 3) = 0
            fg(zeile + startzeile, 4) = 0
            fg(zeile + startzeile, 5) = Kennung
            fg(zeile + startzeile, 7) = Beschreibung
            fg(zeile + startzeile, 8) = Beschreibung

            ' An empty or zero count has already become 99999999, so only a count of 1 stops after
            ' the first row here.
            If anzahl = 1 Or (anzahl = 0 And Len(Enddatum) < 5) Then
                fg.Rows.Count = zeile + startzeile + 1
                Exit Sub
            End If
        End If

        Dim tag As String = Trim(DAtum1)
        tag = Left(tag, 2)
        Dim jahr As Integer
        Dim ultim As Boolean


        Dim datumneu As Date
        Dim datumaktell As Date
        Dim datumneutext As String

        If ultimo = 1 Then

            datumneu = DAtum1
            datumaktell = DateAdd(DateInterval.Day, 1, datumneu)

            If Month(datumneu) <> Month(datumaktell) Then
                ultim = True
            Else
                ultim = False
            End If
        Else
            ultim = False
        End If

        zeile = 1
        periode = 0
Schleife:
        zeile += 1

        If fg.Rows.Count - 2 <= zeile + startzeile Then fg.Rows.Count = zeile + startzeile + 600

        Select Case einheit
            Case 1 'Monat
                datumneu = DateAdd(DateInterval.Month, abstand, CDate(fg(zeile + startzeile - 1, 1)))
                datumneutext = tag & Right(CStr(datumneu), 8)
                jahr = CInt(tag)

                Do Until IsDate(datumneutext) = True
                    jahr = jahr - 1
                    datumneutext = CStr(jahr) & Right(CStr(datumneu), 8)
                Loop
                datumneu = CDate(datumneutext)

            Case 2 'Jahr
                datumneu = DateAdd(DateInterval.Year, abstand, CDate(fg(zeile + startzeile - 1, 1)))

            Case 3 'Tag
                datumneu = DateAdd(DateInterval.Day, abstand, CDate(fg(zeile + startzeile - 1, 1)))
        End Select

        If ultim = True Then ultimodatum(datumneu)

        If IsDate(Enddatum) = True Then
            If datumneu > Enddatum Then
                If fg(zeile + startzeile - 1, 1) <> CDate(Enddatum) Then
                    fg(zeile + startzeile, 1) = CDate(Enddatum)
                    fg(zeile + startzeile, 3) = 0
                    fg(zeile + startzeile, 4) = 0
                    fg(zeile + startzeile, 5) = Kennung
                    fg(zeile + startzeile, 7) = Beschreibung
                    fg(zeile + startzeile, 8) = Beschreibung
                    fg.Rows.Count = zeile + startzeile + 1
                    Exit Sub
                Else
                    fg.Rows.Count = zeile + startzeile
                    Exit Sub
                End If

            End If
        End If

        fg(zeile + startzeile, 1) = datumneu
        fg(zeile + startzeile, 3) = 0
        fg(zeile + startzeile, 4) = 0
        fg(zeile + startzeile, 5) = Kennung
        fg(zeile + startzeile, 7) = Beschreibung
        fg(zeile + startzeile, 8) = Beschreibung


        ' With a valid end date and an open count, this check does not end the series in practice,
        ' and the Enddatum branch above ends it.
        If zeile >= anzahl Then
            fg.Rows.Count = zeile + startzeile + 1
            Exit Sub
        Else
            GoTo Schleife
        End If

    End Sub

    ''' <summary>
    ''' Moves hidat to the last day of its month by stepping forward a day until the month changes,
    ''' then back one day; a date that is already a month end stays unchanged.
    ''' </summary>
    Sub ultimodatum(ByRef hidat As Date)

        Dim hidat2 As Date
        hidat2 = hidat
Schleife5:
        hidat2 = DateAdd(DateInterval.Day, 1, hidat2)
        If Month(hidat2) = Month(hidat) Then GoTo Schleife5
        hidat = DateAdd(DateInterval.Day, -1, hidat2)


    End Sub

    ''' <summary>
    ''' Joins day, month and year into dd.mm.yyyy text in Datum: a one-character day or month gets a
    ''' leading 0, and a two-character year gets the prefix 20 (year xy becomes 20xy). Parts of
    ''' other lengths are only trimmed.
    ''' </summary>
    Sub Datumwandler(ByVal Tag As String, ByVal Monat As String, ByVal Jahr As String, ByRef Datum As String)

        Dim d As String
        If Len(Trim(Tag)) = 1 Then
            d = "0" & Trim(Tag)
        Else
            d = Trim(Tag)
        End If
        Dim m As String
        If Len(Trim(Monat)) = 1 Then
            m = "0" & Trim(Monat)
        Else
            m = Trim(Monat)
        End If
        Dim j As String
        If Len(Trim(Jahr)) = 2 Then
            j = Trim("20" & Trim(Jahr))
        Else
            j = Trim(Jahr)
        End If

        Datum = d & "." & m & "." & j


    End Sub
    ''' <summary>
    ''' Writes an instalment schedule of ratenanzahl rows, with erstrate first, Folgeraten in
    ''' between and schlussrate last. Column 2 holds each rate's fee, column 3 the rate minus the
    ''' fee and column 4 the full rate, and every row is coded 1 in column 5.
    ''' </summary>
    Sub RatenkreditZahlungsreihe(ByRef fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal DAtum1 As Date, ByVal erstrate As Double, ByVal Folgeraten As Double, ByVal schlussrate As Double, ByVal Gebührenerstrate As Double, ByVal Gebührenfolgeraten As Double, ByVal Gebührenschlussrate As Double, ByVal Beschreibung As String, ByVal ratenanzahl As Long, ByVal abstand As Integer, ByVal einheit As Integer, ByVal ultimo As Byte, ByVal startzeile As Integer)

        ' Here startzeile is not shifted, so the first rate goes to row startzeile + 1, and the
        ' grid is sized exactly to the schedule with no spare rows.
        fg.Rows.Count = ratenanzahl + 1 + startzeile
        fg(1 + startzeile, 1) = DAtum1
        fg(1 + startzeile, 2) = Gebührenerstrate
        fg(1 + startzeile, 3) = erstrate - Gebührenerstrate
        fg(1 + startzeile, 4) = erstrate
        fg(1 + startzeile, 5) = 1
        fg(1 + startzeile, 7) = Beschreibung
        fg(1 + startzeile, 8) = Beschreibung
        Dim datumneu As Date
        Dim datumneutext As String
        Dim i As Integer
        Dim tag As String = Trim(DAtum1)
        tag = Left(tag, 2)
        Dim jahr As Integer
        Dim ultim As Boolean
        Dim datumaktell As Date


        If ultimo = 1 Then

            datumneu = DAtum1
            datumaktell = DateAdd(DateInterval.Day, 1, datumneu)

            If Month(datumneu) <> Month(datumaktell) Then
                ultim = True
            Else
                ultim = False
            End If
        Else
            ultim = False
        End If

        ' Each date is derived from the row above, with the same day-keeping and ultimo rules as
        ' Zahlungsreihe; with ratenanzahl 1 the loop does not run and only the first rate is
        ' written.
        For i = 2 To ratenanzahl
            Select Case einheit
                Case 1 'Monat
                    datumneu = DateAdd(DateInterval.Month, abstand, CDate(fg(i + startzeile - 1, 1)))
                    datumneutext = tag & Right(CStr(datumneu), 8)
                    jahr = CInt(tag)

                    Do Until IsDate(datumneutext) = True
                        jahr = jahr - 1
                        datumneutext = CStr(jahr) & Right(CStr(datumneu), 8)
                    Loop
                    datumneu = CDate(datumneutext)

                Case 2 'Jahr
                    datumneu = DateAdd(DateInterval.Year, abstand, CDate(fg(i + startzeile - 1, 1)))

                Case 3 'Tag
                    datumneu = DateAdd(DateInterval.Day, abstand, CDate(fg(i + startzeile - 1, 1)))
            End Select

            If ultim = True Then ultimodatum(datumneu)

            fg(i + startzeile, 1) = datumneu

            ' Only the last row (i = ratenanzahl) gets the final rate and fee; with ratenanzahl 2
            ' there are no middle rows.
            If i < ratenanzahl Then
                fg(i + startzeile, 2) = Gebührenfolgeraten
                fg(i + startzeile, 3) = Folgeraten - Gebührenfolgeraten
                fg(i + startzeile, 4) = Folgeraten

            Else 'schlussrate
                fg(i + startzeile, 2) = Gebührenschlussrate
                fg(i + startzeile, 3) = schlussrate - Gebührenschlussrate
                fg(i + startzeile, 4) = schlussrate

            End If
            fg(i + startzeile, 5) = 1
            fg(i + startzeile, 7) = Beschreibung
            fg(i + startzeile, 8) = Beschreibung
        Next

    End Sub

    ''' <summary>
    ''' Adds interest rows and a condition row to the payment schedule in fg, sorts it and solves
    ''' for the rate at which the final balance of the interest scale is zero. The result is
    ''' returned in zins. Zinstermine 1 to 6 selects interest dates every 1, 2, 3, 4, 6 or 12
    ''' months; 0 books interest on each payment date.
    ''' </summary>
    Public Sub Zinstilgungsverteilung(ByRef fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Zinsart As Byte, ByVal Zinstermine As Byte, ByRef effzins As Double, ByRef zins As Double, ByRef fg2 As C1.Win.C1FlexGrid.C1FlexGrid)
        effzinsglobal(fg, effzart, fg2, effzins, existiert)

        ' The routine continues only when effzinsglobal sets existiert.
        If existiert = False Then Exit Sub

        Dim intervall As Integer
        Dim termin As Date
        ' Zinstermine 1 to 6 map to the same month-end anchors as Zinsintervall 0 to 5 in
        ' Zinsterminreihe, which is why Zinstermine - 1 is passed on below.
        Select Case Zinstermine
            Case 1
                intervall = 1
                termin = "31.01." & Year(CDate(fg(1, 1)))

            Case 2
                intervall = 2
                termin = "28.02." & Year(CDate(fg(1, 1)))
                Dim temp As String = "29.02." & Year(CDate(fg(1, 1)))
                If IsDate(temp) Then
                    termin = temp
                End If
            Case 3
                intervall = 3
                termin = "31.03." & Year(CDate(fg(1, 1)))

            Case 4
                intervall = 4
                termin = "30.04." & Year(CDate(fg(1, 1)))

            Case 5
                intervall = 6
                termin = "30.06." & Year(CDate(fg(1, 1)))

            Case 6
                intervall = 12
                termin = "31.12." & Str(Year(CDate(fg(1, 1))))

            Case 0
                GoTo zeile
        End Select


        Dim terminalt As Date = termin
        Dim terminalt2 As Date

        ' Moves the anchor forward by whole intervals, snapping each to its month end, until it
        ' falls strictly after the first row's date, so no interest date coincides with the
        ' schedule start.
        If fg(1, 1) >= terminalt Then
            Do
                terminalt = DateAdd(DateInterval.Month, intervall, terminalt)
                terminalt2 = terminalt
                Do
                    terminalt = DateAdd(DateInterval.Day, 1, terminalt)
                Loop While DatePart(DateInterval.Month, terminalt2, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) = DatePart(DateInterval.Month, terminalt, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                terminalt = DateAdd(DateInterval.Day, -1, terminalt)
            Loop While fg(1, 1) >= terminalt
        End If
        ' Appends interest dates coded 2 after the existing rows, running up to the date of the
        ' current last row, which is passed as the end date so that a final interest row lands on
        ' it.
        Zinsterminreihe(fg, terminalt, "Zinsen", Zinstermine - 1, CStr(fg(fg.Rows.Count - 1, 1)), fg.Rows.Count, 2)

        GoTo weiter
zeile:
        Dim m As Integer
        Dim anfang As Integer = 0
        Dim ende As Integer
        Dim effzinsalt As Double
        Dim endewertneu As Double

        ' Doubles the grid so that one interest row can be appended for each existing row.
        ende = fg.Rows.Count - 1
        fg.Rows.Count = fg.Rows.Count * 2

        For m = 1 To ende
            If IsDate(fg(1, 1)) = True Then
                ' Each payment row (code 1) gets an interest row coded 2 on the same date with
                ' zero amounts, so the accrued interest is added to the balance at every payment.
                If fg(m, 5) = 1 Then
                    anfang += 1
                    fg(anfang + ende, 1) = fg(m, 1)
                    fg(anfang + ende, 3) = 0
                    fg(anfang + ende, 4) = 0
                    fg(anfang + ende, 5) = 2
                    fg(anfang + ende, 7) = "Zinsen"
                    fg(anfang + ende, 8) = "Zinsen"
                End If
            End If
        Next

        ' Trims the grid to the original rows plus the interest rows added.
        fg.Rows.Count = anfang + ende + 1

weiter:

        ' Appends one condition row dated like the first row, with effzins as both credit and
        ' debit rate and zero lines.
        Zinskonditionenreihe(fg, fg(1, 1), "Zinskondition", 1, 1, 1, effzins, effzins, 0, effzins, effzins, 0, 0, "", 1, fg.Rows.Count)

        ' Sorting by date and then by code puts, on equal dates, the condition row (0) before
        ' payments (1) and interest rows (2). That makes the rate apply from the start, and
        ' interest is booked after the payment of that day.
        fg.Cols(1).Sort = C1.Win.C1FlexGrid.SortFlags.Ascending
        fg.Cols(5).Sort = C1.Win.C1FlexGrid.SortFlags.Ascending
        fg.Sort(C1.Win.C1FlexGrid.SortFlags.UseColSort, 1, 5)
        zinsstaffelrechnen(fg, Zinsart)
        Dim effzins2, endewert2 As Double
        effzins2 = effzins
        ' The final balance in column 21 of the last row at rate effzins is the first point for
        ' the secant search.
        endewert2 = fg(fg.Rows.Count - 1, 21)

        ' The second point is effzins lowered by 0.05. Rows from 2 on get zero rates and cleared
        ' scale columns, so the rates set in row 1 are the ones in effect.
        effzinsalt = effzins - 0.05
        fg(1, 9) = effzinsalt
        fg(1, 10) = effzinsalt
        fg(1, 12) = effzinsalt
        fg(1, 13) = effzinsalt
        For m = 2 To fg.Rows.Count - 1
            fg(m, 9) = 0
            fg(m, 10) = 0
            fg(m, 12) = 0
            fg(m, 13) = 0
            fg(m, 17) = 0
            fg(m, 18) = 0
            fg(m, 19) = 0
            fg(m, 20) = 0
            fg(m, 21) = 0
        Next


        zinsstaffelrechnen(fg, Zinsart)

        endewertneu = fg(fg.Rows.Count - 1, 21)

Schleife:

        ' Equal final balances for two rates would divide by zero below, so the search stops and
        ' zins keeps its current value.
        If endewertneu = endewert2 Then
            Exit Sub
        End If

        ' Secant step towards a zero final balance: at rate 5 a final -20 and at 4.95 a final -10
        ' give 5 - (-20)(4.95 - 5)/(-10 + 20) = 4.9.
        zins = effzins2 - (endewert2 * (effzinsalt - effzins2) / (endewertneu - endewert2))

        fg(1, 9) = zins
        fg(1, 10) = zins
        fg(1, 12) = zins
        fg(1, 13) = zins

        For m = 2 To fg.Rows.Count - 1
            fg(m, 9) = 0
            fg(m, 10) = 0
            fg(m, 12) = 0
            fg(m, 13) = 0
            fg(m, 17) = 0
            fg(m, 18) = 0
            fg(m, 19) = 0
            fg(m, 20) = 0
            fg(m, 21) = 0
        Next

        zinsstaffelrechnen(fg, Zinsart)
        ' Shifts the two points, so the next step uses the previous rate and the one just tried.
        effzins2 = effzinsalt
        endewert2 = endewertneu
        effzinsalt = zins
        endewertneu = fg(fg.Rows.Count - 1, 21)
        ' Stops once the final balance is within 0.001 of zero or barely changes between steps;
        ' otherwise the loop goes on.
        If Math.Abs(endewertneu) < 0.001 Or Math.Abs(endewertneu - endewert2) < 0.0001 Then Exit Sub

        GoTo Schleife
    End Sub

    ''' <summary>
    ''' Interest scale over the date-sorted schedule. Per row: column 17 the interest days since the
    ''' row before (Zinsart 0: ZinstagePANGV days over 360, otherwise actual days over 365), 18 the
    ''' interest of that period on the balance (credit rate of column 9 on a positive balance, debit
    ''' rate of column 12 on a negative one, from the latest condition row, column 5 = 0), 19 the
    ''' interest accrued and not yet added, 20 the payment of column 4 and 21 the balance, to which
    ''' the accrued interest is added on interest rows (column 5 = 2) and on the last row.
    ''' </summary>
    Sub zinsstaffelrechnen(ByRef fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Zinsart As Byte)
        ' Rates start at 0 and are taken only from condition rows, so rows before the first
        ' condition row earn no interest.
        Dim gutzins, kredzins, saldo, aufgelaufen, zinsen, jahrtage As Double
        ' tage is an Object because ZinstagePANGV fills it for Zinsart 0, while DateDiff fills it
        ' otherwise; the first row keeps 0 days.
        Dim tage As Object = 0
        Dim kennung As Integer
        jahrtage = 360
        For r As Integer = 1 To fg.Rows.Count - 1
            kennung = Val(fg(r, 5))
            tage = 0
            If r > 1 Then
                If Zinsart = 0 Then
                    ZinstagePANGV(fg(r - 1, 1), fg(r, 1), tage)
                    jahrtage = 360
                Else
                    tage = DateDiff(DateInterval.Day, CDate(fg(r - 1, 1)), CDate(fg(r, 1)))
                    jahrtage = 365
                End If
            End If
            ' Interest for the period before row r uses the balance before this row's payment. A
            ' balance of -10000 at a debit rate of 6 over 30 days with Zinsart 0 gives -10000 * 6
            ' / 100 * 30 / 360 = -50; a zero or positive balance uses the credit rate.
            zinsen = saldo * IIf(saldo >= 0, gutzins, kredzins) / 100 * tage / jahrtage
            aufgelaufen = aufgelaufen + zinsen
            saldo = saldo + Val(fg(r, 4))
            ' Accrued interest reaches the balance only on interest rows and on the last row, so
            ' the final balance includes all interest.
            If kennung = 2 Or r = fg.Rows.Count - 1 Then
                saldo = saldo + aufgelaufen
                aufgelaufen = 0
            End If
            ' The rates are read after this row's interest, so a condition row changes the rate
            ' only from the following period.
            If kennung = 0 Then
                gutzins = Val(fg(r, 9))
                kredzins = Val(fg(r, 12))
            End If
            fg(r, 17) = tage
            fg(r, 18) = zinsen
            fg(r, 19) = aufgelaufen
            fg(r, 20) = Val(fg(r, 4))
            fg(r, 21) = saldo
        Next
    End Sub

End Module
