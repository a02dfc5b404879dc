''' <summary>
''' Builds lists of dates for one year in C1FlexGrid grids and moves deadlines past days that are
''' not working days. Feiertage and Extratage write a name into column 1 and a date into column 2,
''' then fill column 3 with a weekday through Wochentag, cut the row count and order the rows by
''' date with sortgrid. Feiertage also puts "K" into column 4 for holidays that hold only in
''' catholic areas. USTVAFristen appends tax and contribution deadlines and shifts each one through
''' Meldefristen_Endgültig, Schonfrist or the two contribution routines, which all ask FeiTagFrist
''' whether a date is a holiday in the shared grid FFFG. FeiTagFrist keeps the user's answers for
''' "K" dates in ZMatrix, and Arbeitstag_datum refills FFFG through Feiertage whenever the year
''' changes.
''' </summary>
Module sub_Kalenderoperationen
    ''' <summary>
    ''' Fills rows from 1 onwards with the statutory holidays of Jahr. Holidays valid everywhere
    ''' come first in a fixed order, then those that FeB enables for Bundesland, so the row count
    ''' depends on Bundesland. modus chooses long or two-letter weekday names, and erweitert only
    ''' widens how many rows of column 4 get cleared.
    ''' </summary>
    Public Sub Feiertage(ByVal Jahr As Integer, ByRef Feiertag As C1.Win.C1FlexGrid.C1FlexGrid, ByVal modus As Integer, ByVal Bundesland As Byte, ByVal erweitert As Byte)
        Dim ddat, buss As Date
        Dim Fastnacht, ddat2 As Date
        Dim t, t1 As Integer
        Dim OsterDat As Date
        Dim Iddat
        Dim hSaisonOffen(0 To 4)
        ' The row count is raised to 200 so that every Item write below lands in an existing row.
        ' It is cut back to t + 1 at the end, because row 0 is the header.
        Feiertag.Rows.Count = 200

        'Feiertage je Bundesland (Zeile) und Feiertag (Spalte)
        Dim FeB(14, 6)
        ' [,1] = Heilige drei Könige
        ' [,2] = Fronleichnam
        ' [,3] = Mariä Himmelfahrt
        ' [,4] = Reformationstag
        ' [,5] = Allerheiligen
        ' [,6] = Buß- und Bettag
        FeB(0, 1) = 1 : FeB(1, 1) = 1 : FeB(2, 1) = 1 : FeB(3, 1) = 0 : FeB(4, 1) = 0 : FeB(5, 1) = 0 : FeB(6, 1) = 0 : FeB(7, 1) = 0
        FeB(8, 1) = 0 : FeB(9, 1) = 0 : FeB(10, 1) = 0 : FeB(11, 1) = 0 : FeB(12, 1) = 1 : FeB(13, 1) = 0 : FeB(14, 1) = 0
        FeB(0, 2) = 1 : FeB(1, 2) = 1 : FeB(2, 2) = 1 : FeB(3, 2) = 0 : FeB(4, 2) = 0 : FeB(5, 2) = 1 : FeB(6, 2) = 0 : FeB(7, 2) = 0
        FeB(8, 2) = 1 : FeB(9, 2) = 1 : FeB(10, 2) = 1 : FeB(11, 2) = 2 : FeB(12, 2) = 0 : FeB(13, 2) = 0 : FeB(14, 2) = 2
        '----------------
        ' 0 = nicht belegt
        ' 1 = gesetzlicher Feiertag katholisch und evangelisch
        ' 2 = gesetzlicher Feiertag nur katholisch
        '----------------
        FeB(0, 3) = 1 : FeB(1, 3) = 0 : FeB(2, 3) = 2 : FeB(3, 3) = 0 : FeB(4, 3) = 0 : FeB(5, 3) = 0 : FeB(6, 3) = 0 : FeB(7, 3) = 0
        FeB(8, 3) = 0 : FeB(9, 3) = 0 : FeB(10, 3) = 1 : FeB(11, 3) = 0 : FeB(12, 3) = 0 : FeB(13, 3) = 0 : FeB(14, 3) = 0
        FeB(0, 4) = 1 : FeB(1, 4) = 0 : FeB(2, 4) = 0 : FeB(3, 4) = 0 : FeB(4, 4) = 1 : FeB(5, 4) = 0 : FeB(6, 4) = 1 : FeB(7, 4) = 0
        FeB(8, 4) = 0 : FeB(9, 4) = 0 : FeB(10, 4) = 0 : FeB(11, 4) = 1 : FeB(12, 4) = 1 : FeB(13, 4) = 0 : FeB(14, 4) = 1
        FeB(0, 5) = 1 : FeB(1, 5) = 1 : FeB(2, 5) = 1 : FeB(3, 5) = 0 : FeB(4, 5) = 0 : FeB(5, 5) = 0 : FeB(6, 5) = 0 : FeB(7, 5) = 0
        FeB(8, 5) = 1 : FeB(9, 5) = 1 : FeB(10, 5) = 1 : FeB(11, 5) = 0 : FeB(12, 5) = 0 : FeB(13, 5) = 0 : FeB(14, 5) = 0
        FeB(0, 6) = 1 : FeB(1, 6) = 0 : FeB(2, 6) = 0 : FeB(3, 6) = 0 : FeB(4, 6) = 0 : FeB(5, 6) = 0 : FeB(6, 6) = 0 : FeB(7, 6) = 0
        FeB(8, 6) = 0 : FeB(9, 6) = 0 : FeB(10, 6) = 0 : FeB(11, 6) = 1 : FeB(12, 6) = 0 : FeB(13, 6) = 0 : FeB(14, 6) = 0
        ' Str$ puts a leading space before a positive year, so Iddat reads like "01.01 2023".
        ' After this only its year is used, through CDate.
        Iddat = Trim$("01.01" & Str$(Jahr))
        ddat = Trim$("24.12." & Str$(Jahr))
        Dim i1 As Integer
        ' Walks back from 24 December to the nearest Sunday on or before it. Every week has a
        ' Sunday, so the loop exits within seven steps, and the 24 passes are only an upper bound.
        For i1 = 24 To 1 Step -1
            If Weekday(ddat, FirstDayOfWeek.Sunday) = 1 Then
                ddat2 = ddat
                Exit For
            End If
            ddat = DateAdd("d", -1, ddat)
        Next
        ' Three weeks before that Sunday is the first Advent Sunday, and eleven days before that
        ' is a Wednesday. Example: if 24 December is a Sunday, minus 21 gives 3 December, and
        ' minus 11 gives Wednesday 22 November.
        Fastnacht = DateAdd("d", -21, ddat)
        buss = DateAdd("d", -11, Fastnacht)

        ' Clears the "K" markers that an earlier call left in column 4, in rows 1 to 16, or rows 1
        ' to 30 when erweitert is 1. Without this, a catholic-only marker could stay beside a
        ' different holiday once the row order differs.
        For t = 1 To 16 + (erweitert * 14)
            Feiertag.Item(t, 4) = " "
        Next
        ' Every date below that depends on Easter is an offset from OsterDat.
        OsterDat = Ostern(Year(CDate(Iddat)))
        Feiertag.Item(1, 1) = "Neujahr"
        Feiertag.Item(1, 2) = DateSerial(Year(CDate(Iddat)), 1, 1)
        Feiertag.Item(2, 1) = "Maifeiertag"
        Feiertag.Item(2, 2) = DateSerial(Year(CDate(Iddat)), 5, 1)
        'Karfreitag
        Feiertag.Item(3, 1) = "Karfreitag"
        ' Karfreitag is Easter Sunday minus two days. The cell is read back through CDate for the
        ' subtraction.
        Feiertag.Item(3, 2) = (Ostern(Year(CDate(Iddat))))
        Feiertag.Item(3, 2) = DateAdd(DateInterval.Day, -2, CDate(Feiertag.Item(3, 2)))
        ' Rows 1 to 3 are fixed. From here on, t is the last filled row, and each block increments
        ' it before writing, so the enabled holidays stay in consecutive rows.
        t = 3
        'Ostersonntag
        If Bundesland = 4 Or Bundesland = 0 Then
            ' Easter Sunday and Pentecost Sunday are listed here only for Bundesland 0 or 4.
            ' Extratage lists them for every other value, so each region gets them in exactly one
            ' of the two lists.
            t += 1
            Feiertag.Item(t, 1) = "Ostern"
            Feiertag.Item(t, 2) = OsterDat
        End If

        'Ostermontag
        t += 1
        Feiertag.Item(t, 1) = "Ostermontag"
        Feiertag.Item(t, 2) = DateAdd(DateInterval.Day, 1, OsterDat)

        'Christi Himmelfahrt
        t += 1
        ' Offsets from Easter Sunday: +39 is Ascension, a Thursday; +49 and +50 are Pentecost
        ' Sunday and Monday; +60 is Corpus Christi, also a Thursday.
        Feiertag.Item(t, 1) = "Himmelfahrt"
        Feiertag.Item(t, 2) = DateAdd(DateInterval.Day, 39, OsterDat)

        'Pfingstsonntag
        If Bundesland = 4 Or Bundesland = 0 Then
            t += 1
            Feiertag.Item(t, 1) = "Pfingstsonntag"
            Feiertag.Item(t, 2) = DateAdd(DateInterval.Day, 49, OsterDat)
        End If

        'Pfingstmontag
        t += 1
        Feiertag.Item(t, 1) = "Pfingstmontag"
        Feiertag.Item(t, 2) = DateAdd(DateInterval.Day, 50, OsterDat)

        'Tag der deutschen Einheit
        t += 1
        Feiertag.Item(t, 1) = "Tag der deutschen Einheit"
        Feiertag.Item(t, 2) = DateSerial(Year(CDate(Iddat)), 10, 3)

        '1. Weihnachtstag
        t += 1
        Feiertag.Item(t, 1) = "1. Weihnachtstag"
        Feiertag.Item(t, 2) = DateSerial(Year(CDate(Iddat)), 12, 25)

        ' 2. Weihnachtsfeiertag
        t += 1
        Feiertag.Item(t, 1) = "2. Weihnachtstag"
        Feiertag.Item(t, 2) = DateSerial(Year(CDate(Iddat)), 12, 26)

        'Heilige drei Koenige
        If FeB(Bundesland, 1) = 1 Then
            ' The first dimension of FeB is indexed with Bundesland, so only 0 to 14 is accepted,
            ' and a larger value throws IndexOutOfRangeException here.
            t += 1
            Feiertag.Item(t, 1) = "Heilige drei Könige"
            Feiertag.Item(t, 2) = DateSerial(Year(CDate(Iddat)), 1, 6)
        End If
        'Fronleichnam
        If FeB(Bundesland, 2) = 1 Or FeB(Bundesland, 2) = 2 Then
            t += 1
            Feiertag.Item(t, 1) = "Fronleichnam"
            Feiertag.Item(t, 2) = DateAdd(DateInterval.Day, 60, OsterDat)
            ' A FeB value of 1 or 2 adds the row. A value of 2 also marks it "K", which makes
            ' FeiTagFrist ask the user about that date.
            If FeB(Bundesland, 2) = 2 Then Feiertag.Item(t, 4) = "K"
        End If
        'Mariä Himmelfahrt 15.08.
        If FeB(Bundesland, 3) = 1 Or FeB(Bundesland, 3) = 2 Then
            t += 1
            Feiertag.Item(t, 1) = "Mariä Himmelfahrt"
            Feiertag.Item(t, 2) = DateSerial(Year(CDate(Iddat)), 8, 15)
            If FeB(Bundesland, 3) = 2 Then Feiertag.Item(t, 4) = "K"
        End If
        'Reformationstag 31.10.
        If FeB(Bundesland, 4) = 1 Or Jahr = 2017 Then
            ' For Jahr = 2017, Reformationstag is added for every Bundesland, whatever FeB holds.
            t += 1
            Feiertag.Item(t, 1) = "Reformationstag"
            Feiertag.Item(t, 2) = DateSerial(Year(CDate(Iddat)), 10, 31)
        End If
        'Allerheiligen 01.11.
        If FeB(Bundesland, 5) = 1 Then
            t += 1
            Feiertag.Item(t, 1) = "Allerheiligen"
            Feiertag.Item(t, 2) = DateSerial(Year(CDate(Iddat)), 11, 1)
        End If
        'Buss- und Bettag siehe oben
        If FeB(Bundesland, 6) = 1 Then
            t += 1
            Feiertag.Item(t, 1) = "Buß- und Bettag"
            Feiertag.Item(t, 2) = buss
        End If
        'Friedensfest Augsburg
        If FeB(Bundesland, 3) = 2 Then
            ' Friedensfest is tied to the Mariä Himmelfahrt column of FeB. Only a Bundesland with
            ' the value 2 there gets it, and it is always marked "K".
            t += 1
            Feiertag.Item(t, 1) = "Friedensfest (Augsburg)"
            Feiertag.Item(t, 2) = DateSerial(Year(CDate(Iddat)), 8, 8)
            Feiertag.Item(t, 4) = "K"
        End If
        ' Weekday names are filled only after all rows exist. CByte(modus) needs modus to be
        ' between 0 and 255: 0 gives full names, and any other value gives the two-letter form.
        For t1 = 1 To t
            Feiertag.Item(t1, 3) = Wochentag(CDate(Feiertag.Item(t1, 2)), CByte(modus))
        Next
        Feiertag.Rows.Count = t + 1
        ' Sorting by column 2 puts Neujahr into row 1. Arbeitstag_datum relies on this when it
        ' compares the grid's year with a date.
        sortgrid(Feiertag, 2)
    End Sub
    ''' <summary>
    ''' Fills the grid with observances that are not statutory holidays for Jahr. It uses the same
    ''' column layout and the same final steps as Feiertage: weekday, row count, then sort.
    ''' </summary>
    Public Sub Extratage(ByVal Jahr As Integer, ByRef Feiertag As C1.Win.C1FlexGrid.C1FlexGrid, ByVal modus As Integer, ByVal Bundesland As Byte)
        Feiertag.Rows.Count = 200
        Dim ddat As Date
        Dim t As Integer
        Dim t1 As Integer
        Dim Iddat = Trim$("01.01" & Str$(Jahr))
        Dim OsterDat As Date

        OsterDat = Ostern(Year(CDate(Iddat)))
        t = 0

        'Ostersonntag
        If Not Bundesland = 4 And Not Bundesland = 0 Then
            ' This complements Feiertage: Easter Sunday and Pentecost Sunday appear here only when
            ' Feiertage left them out.
            t = t + 1
            Feiertag.Item(t, 1) = "Ostern"
            Feiertag.Item(t, 2) = OsterDat
            'Pfingstsonntag

            t = t + 1
            Feiertag.Item(t, 1) = "Pfingstsonntag"
            Feiertag.Item(t, 2) = DateAdd(DateInterval.Day, 49, OsterDat)
        End If
        t = t + 1
        Feiertag.Item(t, 1) = "Valentinstag"
        Feiertag.Item(t, 2) = DateSerial(Year(CDate(Iddat)), 2, 14)

        ' The carnival dates are fixed offsets before Easter Sunday: Aschermittwoch is −46
        ' (Wednesday), Rosenmontag −48 (Monday) and Weiberfastnacht −52 (Thursday).
        t = t + 1
        Feiertag.Item(t, 1) = "Rosenmontag"
        Feiertag.Item(t, 2) = DateAdd(DateInterval.Day, -48, OsterDat)

        t = t + 1
        Feiertag.Item(t, 1) = "Weiberfastnacht"
        Feiertag.Item(t, 2) = DateAdd(DateInterval.Day, -52, OsterDat)

        t = t + 1
        Feiertag.Item(t, 1) = "Aschermittwoch"
        Feiertag.Item(t, 2) = DateAdd(DateInterval.Day, -46, OsterDat)

        'Frühlingsanfang
        t = t + 1
        ' The four season starts are fixed calendar days every year and are not computed.
        Feiertag.Item(t, 1) = "Frühlingsanfang"
        Feiertag.Item(t, 2) = DateSerial(Year(CDate(Iddat)), 3, 20)

        'Sommeranfang
        t = t + 1
        Feiertag.Item(t, 1) = "Sommeranfang"
        Feiertag.Item(t, 2) = DateSerial(Year(CDate(Iddat)), 6, 21)

        'Herbstanfang
        t = t + 1
        Feiertag.Item(t, 1) = "Herbstanfang"
        Feiertag.Item(t, 2) = DateSerial(Year(CDate(Iddat)), 9, 22)

        'Winteranfang
        t = t + 1
        Feiertag.Item(t, 1) = "Winteranfang"
        Feiertag.Item(t, 2) = DateSerial(Year(CDate(Iddat)), 12, 21)

        Dim i1 As Integer
        'Sommerzeit beginnt
        ddat = DateSerial(Year(CDate(Iddat)), 3, 31)
        ' Finds the last Sunday of March by starting at the 31st and stepping back. A Sunday turns
        ' up within seven days, well inside the twelve passes. Example: if 31 March is a Friday,
        ' the loop stops on the 26th.
        For i1 = 31 To 20 Step -1
            If Weekday(ddat, FirstDayOfWeek.Sunday) = 1 Then Exit For
            ddat = DateAdd("d", -1, ddat)
        Next
        t = t + 1
        Feiertag.Item(t, 1) = "Beginn der Sommerzeit"
        Feiertag.Item(t, 2) = ddat


        'Winterzeit beginnt
        ddat = DateSerial(Year(CDate(Iddat)), 10, 31)
        ' The same backward search, started on 31 October, gives the last Sunday of October.
        For i1 = 31 To 20 Step -1
            If Weekday(ddat, FirstDayOfWeek.Sunday) = 1 Then Exit For
            ddat = DateAdd("d", -1, ddat)
        Next
        t = t + 1
        Feiertag.Item(t, 1) = "Beginn der Winterzeit"
        Feiertag.Item(t, 2) = ddat
        'Muttertag (zweiter Sonntag im Mai)
        ddat = DateSerial(Year(CDate(Iddat)), 5, 1)
        ' Takes the first Sunday on or after 1 May and adds seven days, which gives the second
        ' Sunday. Example: if 1 May is a Monday, the loop stops on 7 May and Muttertag becomes 14
        ' May.
        For i1 = 1 To 31
            If Weekday(ddat, FirstDayOfWeek.Sunday) = 1 Then Exit For
            ddat = DateAdd("d", 1, ddat)
        Next
        ddat = DateAdd("d", 7, ddat)
        t = t + 1
        Feiertag.Item(t, 1) = "Muttertag"
        Feiertag.Item(t, 2) = ddat

        'Nikolaus 06.12.
        t = t + 1
        Feiertag.Item(t, 1) = "Nikolaus"
        Feiertag.Item(t, 2) = DateSerial(Year(CDate(Iddat)), 12, 6)

        'Heiligabend 24.12.
        t = t + 1
        Feiertag.Item(t, 1) = "Heiligabend"
        Feiertag.Item(t, 2) = DateSerial(Year(CDate(Iddat)), 12, 24)

        'Silvester 31.12.
        t = t + 1
        Feiertag.Item(t, 1) = "Silvester"
        Feiertag.Item(t, 2) = DateSerial(Year(CDate(Iddat)), 12, 31)

        ' The weekday column is filled the same way as in Feiertage, so the modus rules are the
        ' same.
        For t1 = 1 To t
            Feiertag.Item(t1, 3) = Wochentag(CDate(Feiertag.Item(t1, 2)), CByte(modus))
        Next
        Feiertag.Rows.Count = t + 1
        sortgrid(Feiertag, 2)
    End Sub
    ''' <summary>
    ''' Builds a deadline list for Jahr from the blocks of fGS that are switched on. Block n is on
    ''' when fGS(n,1) is True. For blocks 1, 2 and 8, fGS(n,2) = 0 selects monthly rows and any
    ''' other value quarterly rows, and fGS(n,3) = True shifts some of them. Each block appends
    ''' after the last row written so far.
    ''' </summary>
    Public Sub USTVAFristen(ByVal Jahr As Integer, ByRef Feiertag As C1.Win.C1FlexGrid.C1FlexGrid, ByVal modus As Integer)
        Dim ddat1 As Date
        Dim nmat1 As String
        Dim UrDat As Integer
        Feiertag.Rows.Count = 200
        modus = 0
        Dim Iddat = Trim$("01.01" & Str$(Jahr))
        Dim t As Integer
        Dim nmat As String
        Dim mat As Integer
        Dim i As Integer
        t = 0
        'Umsatzsteuer-VA
        If fGS(1, 1) = True Then
            If fGS(1, 2) = 0 Then
                ' Monthly: each row is due on the 10th of month t and labelled with the month
                ' before, or two months before when fGS(1,3) is True. Example: for t = 1 the date
                ' is 10 January and the label is 12, or 11 with the shift.
                t = 1
                Do
                    Feiertag.Item(t, 2) = DateSerial(Year(CDate(Iddat)), t, 10)
                    ddat1 = DateAdd("m", -1, (Feiertag.Item(t, 2)))
                    If fGS(1, 3) = True Then
                        ddat1 = DateAdd("m", -2, (Feiertag.Item(t, 2)))
                    End If
                    Feiertag.Item(t, 1) = "Umsatzsteuer-VA " & Str(Month(CDate(ddat1)))
                    ' Meldefristen_Endgültig must run before Schonfrist. It clears columns 4 and
                    ' 5, which Schonfrist then fills with the grace-period date and its weekday.
                    Meldefristen_Endgültig(Jahr, Feiertag, t)
                    Schonfrist(Jahr, Feiertag, t)
                    t += 1
                Loop Until t > 12
            Else
                ' Quarterly: i runs through 1, 4, 7 and 10, giving four rows due on the 10th of
                ' January, April, July and October. mat labels them IV, I, II and III, each naming
                ' the quarter before. When fGS(1,3) is True, each date moves one month later.
                mat = 0
                i = 1
                Do

                    t = t + 1
                    mat = mat + 1
                    Select Case mat
                        Case 1
                            nmat = "IV"
                        Case 2
                            nmat = "I"
                        Case 3
                            nmat = "II"
                        Case 4
                            nmat = "III"
                    End Select
                    Feiertag.Item(t, 1) = "Umsatzsteuer-VA " & nmat
                    Feiertag.Item(t, 2) = DateSerial(Year(CDate(Iddat)), i, 10)
                    If fGS(1, 3) = True Then
                        Feiertag.Item(t, 2) = DateAdd("m", 1, Feiertag.Item(t, 2))
                    End If
                    Meldefristen_Endgültig(Jahr, Feiertag, t)
                    Schonfrist(Jahr, Feiertag, t)
                    i = i + 3
                Loop Until i > 12
                ' Leaves t one past the last row written. This matches the monthly branch, where t
                ' ends at 13 after row 12.
                t = t + 1
            End If
        End If
        ' UrDat becomes the last filled row: 12 after the monthly branch, 4 after the quarterly
        ' one, and −1 clamped to 0 when the block is off. Every later block therefore writes from
        ' UrDat + 1.
        UrDat = (t - 1)
        If UrDat < 0 Then UrDat = 0


        '-----------------------------------------------------------------------------------
        '-----------------------------------------------------------------------------------
        If fGS(2, 1) = True Then

            ' Uses the same scheme as the VAT block, except that monthly labels always name the
            ' previous month. Only the quarterly dates use fGS(2,3).
            If fGS(2, 2) = 0 Then
                t = 1
                Do
                    UrDat = UrDat + 1
                    Feiertag.Item(UrDat, 2) = DateSerial(Year(CDate(Iddat)), t, 10)
                    ddat1 = DateAdd("m", -1, (Feiertag.Item(UrDat, 2)))
                    Feiertag.Item(UrDat, 1) = "Lohnsteuer-VA " & Str(Month(CDate(ddat1)))
                    Meldefristen_Endgültig(Jahr, Feiertag, UrDat)
                    Schonfrist(Jahr, Feiertag, UrDat)
                    t = t + 1
                Loop Until t > 12
            Else
                mat = 0
                i = 1
                Do
                    UrDat = UrDat + 1
                    t = t + 1
                    mat = mat + 1
                    Select Case mat
                        Case 1
                            nmat = "IV"
                        Case 2
                            nmat = "I"
                        Case 3
                            nmat = "II"
                        Case 4
                            nmat = "III"
                    End Select
                    Feiertag.Item(UrDat, 1) = "Lohnsteuer-VA " & nmat
                    Feiertag.Item(UrDat, 2) = DateSerial(Year(CDate(Iddat)), i, 10)

                    If fGS(2, 3) = True Then
                        Feiertag.Item(UrDat, 2) = DateAdd("m", 1, Feiertag.Item(UrDat, 2))
                    End If
                    Meldefristen_Endgültig(Jahr, Feiertag, UrDat)
                    Schonfrist(Jahr, Feiertag, UrDat)
                    i = i + 3
                Loop Until i > 12
                t = t + 1
            End If
        End If
        ' Quarterly on the 15th of February, May, August and November (i = 2, 5, 8, 11). This
        ' block has no monthly form.
        If fGS(3, 1) = True Then
            mat = 0
            i = 2
            Do
                UrDat = UrDat + 1
                Feiertag.Item(UrDat, 1) = "Gewerbesteuer-VZ "
                Feiertag.Item(UrDat, 2) = DateSerial(Year(CDate(Iddat)), i, 15)
                Meldefristen_Endgültig(Jahr, Feiertag, UrDat)
                Schonfrist(Jahr, Feiertag, UrDat)
                i = i + 3
            Loop Until i > 12
            t = t + 1
        End If

        ' Quarterly on the 10th of March, June, September and December (i = 3, 6, 9, 12).
        If fGS(4, 1) = True Then
            mat = 0
            i = 3
            Do
                UrDat = UrDat + 1
                Feiertag.Item(UrDat, 1) = "Körperschaftsteuer-VZ "
                Feiertag.Item(UrDat, 2) = DateSerial(Year(CDate(Iddat)), i, 10)
                Meldefristen_Endgültig(Jahr, Feiertag, UrDat)
                Schonfrist(Jahr, Feiertag, UrDat)
                i = i + 3
            Loop Until i > 12
            t = t + 1
        End If

        If fGS(5, 1) = True Then
            mat = 0
            i = 3
            Do
                UrDat = UrDat + 1
                Feiertag.Item(UrDat, 1) = "Einkommensteuer-VZ "
                Feiertag.Item(UrDat, 2) = DateSerial(Year(CDate(Iddat)), i, 10)
                Meldefristen_Endgültig(Jahr, Feiertag, UrDat)
                Schonfrist(Jahr, Feiertag, UrDat)
                i = i + 3
            Loop Until i > 12
            t = t + 1
        End If

        'Grundsteuer
        If fGS(6, 1) = True Then
            ' Uses the same months and day as the Gewerbesteuer block.
            mat = 0
            i = 2
            Do
                UrDat = UrDat + 1
                Feiertag.Item(UrDat, 1) = "Grundsteuer "
                Feiertag.Item(UrDat, 2) = DateSerial(Year(CDate(Iddat)), i, 15)
                Meldefristen_Endgültig(Jahr, Feiertag, UrDat)
                Schonfrist(Jahr, Feiertag, UrDat)
                i = i + 3
            Loop Until i > 12
            t = t + 1
        End If

        'Sozialversicherungsmeldung
        If fGS(7, 1) = True Then
            t = 1
            Do
                UrDat = UrDat + 1
                Dim FBt As Integer = 31
                Feiertag.Item(UrDat, 1) = "Sozialversicherungsbeitragsmeldung"
                ' Builds the last day of month t as text. The date is turned into a string and its
                ' last eight characters are kept, which assumes the dd.MM.yyyy form. The day then
                ' counts down from 31 until IsDate accepts it. Example: in a 28-day February, 31,
                ' 30 and 29 fail and 28 passes.
                nmat1 = DateSerial(Year(CDate(Iddat)), t, 1)
                nmat1 = "31" & Right$(nmat1, 8)
                Do Until IsDate(nmat1)
                    FBt = FBt - 1
                    nmat1 = CStr(FBt) & Right$(nmat1, 8)
                Loop
                ' The same month-end goes into column 2 and, after the first shift, into column 4
                ' as well. Beitragsnachweismeldefrist moves column 2 back, and Beitragszahlfrist
                ' moves column 4 back.
                Feiertag.Item(UrDat, 2) = nmat1
                Beitragsnachweismeldefrist(Jahr, Feiertag, UrDat)
                Feiertag.Item(UrDat, 4) = nmat1
                Beitragszahlfrist(Jahr, Feiertag, UrDat)
                t = t + 1
            Loop Until t > 12
        End If

        'Zusammenfassende Meldung innergemeinschaftlicher Warenverkehr
        If fGS(8, 1) = True Then
            ' Due on the 25th: monthly rows are labelled with the previous month, and quarterly
            ' rows fall in January, April, July and October. Only the weekend and holiday shift
            ' applies, with no Schonfrist, so columns 4 and 5 stay empty.
            If fGS(8, 2) = 0 Then
                t = 1
                Do
                    UrDat = UrDat + 1
                    Feiertag.Item(UrDat, 2) = DateSerial(Year(CDate(Iddat)), t, 25)
                    ddat1 = DateAdd("m", -1, (Feiertag.Item(UrDat, 2)))
                    Feiertag.Item(UrDat, 1) = "Zusammenfassende Meldung " & Str(Month(CDate(ddat1)))
                    Meldefristen_Endgültig(Jahr, Feiertag, UrDat)
                    t = t + 1
                Loop Until t > 12
            Else
                mat = 0
                i = 1
                Do
                    UrDat = UrDat + 1
                    t = t + 1
                    mat = mat + 1
                    Select Case mat
                        Case 1
                            nmat = "IV"
                        Case 2
                            nmat = "I"
                        Case 3
                            nmat = "II"
                        Case 4
                            nmat = "III"
                    End Select
                    Feiertag.Item(UrDat, 1) = "Zusammenfassende Meldung " & nmat
                    Feiertag.Item(UrDat, 2) = DateSerial(Year(CDate(Iddat)), i, 25)
                    Meldefristen_Endgültig(Jahr, Feiertag, UrDat)
                    i = i + 3
                Loop Until i > 12
                t = t + 1
            End If


        End If
        ' Cuts the grid to the rows actually written. When no block is switched on, UrDat is still
        ' 0, so only the header row is left.
        Feiertag.Rows.Count = UrDat + 1
        sortgrid(Feiertag, 2)
    End Sub
    ''' <summary>
    ''' Moves the date in column 2 of row k forward one day at a time until it is neither a
    ''' Saturday, a Sunday nor a holiday that FeiTagFrist finds in FFFG. The loop condition tests
    ''' the values taken before the move, so each shifted date is checked again on the next pass.
    ''' Example: a Saturday the 10th goes to Sunday the 11th and then to Monday the 12th.
    ''' </summary>
    Public Sub Meldefristen_Endgültig(ByVal Jahr As Integer, ByRef Feiertag As C1.Win.C1FlexGrid.C1FlexGrid, ByVal k As Integer)
        Dim FD1 As Integer
        Dim WoT As Object

        Do
            FD1 = 0
            WoT = Weekday(CDate(Feiertag.Item(k, 2)), FirstDayOfWeek.Sunday)
            FeiTagFrist(Jahr, CDate(Feiertag.Item(k, 2)), FFFG, FD1)
            If WoT = 1 Or WoT = 7 Or FD1 = 1 Then Feiertag.Item(k, 2) = DateAdd("d", 1, Feiertag.Item(k, 2))
            ' The weekday goes into column 3 in two-letter form. Columns 4 and 5 are reset so that
            ' a later Schonfrist starts from empty cells.
            Feiertag.Item(k, 3) = Wochentag(CDate(Feiertag.Item(k, 2)), 1)
            Feiertag.Item(k, 4) = ""
            Feiertag.Item(k, 5) = ""
        Loop Until WoT <> 1 And WoT <> 7 And FD1 <> 1
    End Sub
    ''' <summary>
    ''' Writes the due date plus three days into column 4 and moves it forward past weekends and
    ''' holidays in the same way, with its weekday in column 5. It reads column 2, so it must run
    ''' after that date has been shifted.
    ''' </summary>
    Public Sub Schonfrist(ByVal Jahr As Integer, ByRef Feiertag As C1.Win.C1FlexGrid.C1FlexGrid, ByVal k As Integer)
        Dim WoT As Object
        Dim FD1 As Integer

        Feiertag.Item(k, 4) = DateAdd("d", 3, (Feiertag.Item(k, 2)))
        Do
            FD1 = 0
            WoT = Weekday(CDate(Feiertag.Item(k, 4)), FirstDayOfWeek.Sunday)
            FeiTagFrist(Jahr, CDate(Feiertag.Item(k, 4)), FFFG, FD1)
            If WoT = 1 Or WoT = 7 Or FD1 = 1 Then Feiertag.Item(k, 4) = DateAdd("d", 1, Feiertag.Item(k, 4))
            Feiertag.Item(k, 5) = Wochentag(CDate(Feiertag.Item(k, 4)), 1)
        Loop Until WoT <> 1 And WoT <> 7 And FD1 <> 1
    End Sub
    ''' <summary>
    ''' Counts backwards from the date in column 2, that date included, over days that are not
    ''' weekend days, not holidays in FFFG and not 24 or 31 December of the date's year. It stops on
    ''' the fifth such day. Example: a Friday month-end with no holidays nearby counts Friday back
    ''' to Monday of the same week.
    ''' </summary>
    Public Sub Beitragsnachweismeldefrist(ByVal Jahr As Integer, ByRef Feiertag As C1.Win.C1FlexGrid.C1FlexGrid, ByVal k As Integer)
        Dim ZStz, FZSt As String
        Dim FD1, z As Integer
        Dim WoT As Object
        Dim j As Integer
        Dim a, b As Integer
        ' The two excluded December days are held as strings and compared with the grid cell on
        ' every pass.
        ZStz = DateSerial(Year(CDate((Feiertag.Item(k, 2)))), 12, 31)
        FZSt = DateSerial(Year(CDate((Feiertag.Item(k, 2)))), 12, 24)
        z = 0
        j = j + 1
        a = 31
        b = 0
        Do
            FD1 = 0
            WoT = Weekday(CDate(Feiertag.Item(k, 2)), FirstDayOfWeek.Sunday)
            FeiTagFrist(Jahr, CDate(Feiertag.Item(k, 2)), FFFG, FD1)
            If WoT <> 1 And WoT <> 7 And FD1 <> 1 And Feiertag.Item(k, 2) <> ZStz And Feiertag.Item(k, 2) <> FZSt Then
                b = b + 1
            End If
            If b <> 5 Then Feiertag.Item(k, 2) = DateAdd("d", -1, Feiertag.Item(k, 2))
        Loop Until b = 5
        Feiertag.Item(k, 3) = Wochentag(CDate(Feiertag.Item(k, 2)), 1)
    End Sub
    ''' <summary>
    ''' Uses the same backward count on column 4 but stops at the third counted day, and writes the
    ''' weekday to column 5. From a Friday month-end with no holidays it ends on the Wednesday.
    ''' </summary>
    Public Sub Beitragszahlfrist(ByVal Jahr As Integer, ByRef Feiertag As C1.Win.C1FlexGrid.C1FlexGrid, ByVal k As Integer)
        Dim ZStz, FZSt As String
        Dim FD1, z As Integer
        Dim WoT As Object
        Dim j As Integer
        Dim a, b As Integer
        ZStz = DateSerial(Year(CDate((Feiertag.Item(k, 4)))), 12, 31)
        FZSt = DateSerial(Year(CDate((Feiertag.Item(k, 4)))), 12, 24)
        z = 0
        j = j + 1
        a = 31
        b = 0
        Do
            FD1 = 0
            WoT = Weekday(CDate(Feiertag.Item(k, 4)), FirstDayOfWeek.Sunday)
            FeiTagFrist(Jahr, CDate(Feiertag.Item(k, 4)), FFFG, FD1)
            If WoT <> 1 And WoT <> 7 And FD1 <> 1 And Feiertag.Item(k, 4) <> ZStz And Feiertag.Item(k, 4) <> FZSt Then
                b = b + 1
            End If
            If b <> 3 Then Feiertag.Item(k, 4) = DateAdd("d", -1, Feiertag.Item(k, 4))
        Loop Until b = 3
        Feiertag.Item(k, 5) = Wochentag(CDate(Feiertag.Item(k, 4)), 1)

    End Sub
    ''' <summary>
    ''' Sets FD to 1 when HiDatum matches a holiday date in column 2 of FFFG, and to 0 otherwise.
    ''' Rows whose column 2 text is shorter than four characters are skipped, so blank rows never
    ''' match. A holiday without a marker returns at once. For one marked "K", the answer comes from
    ''' ZMatrix, or from asking the user when nothing is cached.
    ''' </summary>
    Public Sub FeiTagFrist(ByVal jj As Integer, ByVal HiDatum As Date, ByVal FFFG As C1.Win.C1FlexGrid.C1FlexGrid, ByRef FD As Integer)
        Dim Hilfsmatrix(16, 4)
        Dim i As Integer
        Dim Op
        Dim sBridge As String
        FD = 0
        For i = 1 To FFFG.Rows.Count - 1
            If Len(FFFG.Item(i, 2)) >= 4 Then
                If HiDatum = FFFG.Item(i, 2) Then
                    If Trim$(FFFG.Item(i, 4)) = "K" Then
                        ' ZMatrix holds two cached answers. Row 1 holds the date text and row 2
                        ' the 0 or 1 answer, and columns 1 and 2 are the two slots. A cached hit
                        ' sets FD without asking, and the scan goes on.
                        If CStr(FFFG.Item(i, 2)) = ZMatrix(1, 1) Then
                            FD = ZMatrix(2, 1)
                        Else
                            If CStr(FFFG.Item(i, 2)) = ZMatrix(1, 2) Then
                                FD = ZMatrix(2, 2)
                            Else
                                sBridge = "Liegt in Ihrer Gemeinde am " + FFFG.Item(i, 2) + " ein Feiertag vor ?"
                                ' The reply is stored in slot 1 while ZMatrix(1,1) is not a date,
                                ' and otherwise in slot 2. A third distinct "K" date therefore
                                ' replaces the second answer, and a later call for the replaced
                                ' date asks again.
                                Op = MsgBox(sBridge, MsgBoxStyle.YesNo, "OK")
                                If Op = MsgBoxResult.Yes Then
                                    FD = 1
                                Else
                                    FD = 0
                                End If
                                If Not IsDate(ZMatrix(1, 1)) Then
                                    ZMatrix(1, 1) = FFFG.Item(i, 2)
                                    ZMatrix(2, 1) = FD
                                Else
                                    ZMatrix(1, 2) = FFFG.Item(i, 2)
                                    ZMatrix(2, 2) = FD
                                End If
                                Exit Sub
                            End If
                        End If
                    Else
                        ' A holiday without "K" counts everywhere.
                        FD = 1
                        Exit Sub
                    End If
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Rundung auf Kommastellen
    ''' </summary>
    ''' <param name="zahl"></param>
    ''' <param name="Kommastellen"></param>
    ''' <remarks></remarks>
    Public Sub runden(ByRef zahl As Double, ByVal Kommastellen As Integer)
        ' Adds 0.5, then Int, so halves round toward plus infinity: 2.5 gives 3, -2.5 gives -2.
        ' The product is taken as Decimal, so a half that a Double stores just below it still
        ' rounds up. NaN and infinities stay as they are.
        If Double.IsNaN(zahl) Or Double.IsInfinity(zahl) Then Exit Sub
        Dim faktor As Decimal
        ' 10 ^ Kommastellen is a Double. CDec throws OverflowException once the factor or the
        ' product leaves the Decimal range, for example when Kommastellen is above 28 or zahl is
        ' very large.
        faktor = CDec(10 ^ Kommastellen)
        ' Example with 2 places: 2.345 gives 234.5 + 0.5 = 235, so 2.35. A negative Kommastellen
        ' rounds to tens: with −1, 1234 gives Int(123.4 + 0.5) / 0.1 = 1230.
        zahl = CDbl(Int(CDec(zahl) * faktor + 0.5D) / faktor)
    End Sub
    ''' <summary>
    ''' Berechnet das Osterdatum nach der gauss'schen Methode
    ''' </summary>
    ''' <param name="Yr"></param>
    ''' <returns></returns>
    Function Ostern(ByRef Yr As Integer) As Date
        Dim k As Long
        Dim m As Long
        Dim d As Long
        Dim og As Long
        Dim sz As Long
        Dim os As Long
        Dim ew As Long
        Dim sedat As Date
        ' Yr = 0 stands for the current year. Because Yr is ByRef, a caller that passes a variable
        ' gets that variable overwritten. The calls in this module pass expressions, so their
        ' values stay unchanged.
        If Yr = 0 Then Yr = Year(Now)
        'Osterdatum nach Gauß berechnen
        og = (Yr Mod 19)                          'Die Osterzahl der Jahreszahl
        k = (Yr \ 100)                            'Das Säkulum
        ' m and d are century corrections derived from k. Yr \ 400 equals k \ 4, so d is k minus k
        ' \ 4 minus 2.
        m = (8 * k + 13) \ 25 - 2
        d = (k - (Yr \ 400) - 2)
        ' sz is the number of days from 21 March to the Paschal full moon, from 0 to 29. Mod binds
        ' tighter than +, so (15 - m + d) is reduced first, and the outer Mod 30 gives the same
        ' result.
        sz = (19 * (Yr Mod 19) + (15 - m + d) Mod 30) Mod 30
        ' These two exceptions lower sz, so the latest result is 28 + 6 + 22 = 56, which is 25
        ' April.
        If sz = 28 Then
            If og > 10 Then
                sz = 27
            End If
        ElseIf sz = 29 Then
            sz = 28
        End If

        ' os, from 0 to 6, is the number of days from the full moon to the following Sunday.
        os = (d + 6 * sz + 2 * (Yr Mod 4) + 4 * (Yr Mod 7) + 6) Mod 7
        ew = sz + os + 22

        ' ew is a day of March, and DateSerial rolls values above 31 into April. Example Yr =
        ' 2024: og = 10, k = 20, m = 4, d = 13, sz = 4, os = 5, so ew = 31, which is 31 March.
        sedat = DateSerial(Yr, 3, ew)                    'Datum bestimmen
        Ostern = sedat
    End Function
    ''' <summary>
    ''' With FirstDayOfWeek.Sunday, Weekday numbers Sunday 1 through Saturday 7. modus 0 returns the
    ''' full German name, and any other modus returns the two-letter abbreviation.
    ''' </summary>
    Function Wochentag(ByVal Datum As Date, ByVal modus As Byte) As String
        Dim zz = Weekday(Datum, FirstDayOfWeek.Sunday)
        If modus = 0 Then
            Select Case zz
                Case 1
                    Wochentag = "Sonntag"
                Case 2
                    Wochentag = "Montag"
                Case 3
                    Wochentag = "Dienstag"
                Case 4
                    Wochentag = "Mittwoch"
                Case 5
                    Wochentag = "Donnerstag"
                Case 6
                    Wochentag = "Freitag"
                Case 7
                    Wochentag = "Samstag"
            End Select
        Else
            Select Case zz
                Case 1
                    Wochentag = "So"
                Case 2
                    Wochentag = "Mo"
                Case 3
                    Wochentag = "Di"
                Case 4
                    Wochentag = "Mi"
                Case 5
                    Wochentag = "Do"
                Case 6
                    Wochentag = "Fr"
                Case 7
                    Wochentag = "Sa"
            End Select
        End If
    End Function

    ''' <summary>
    ''' Selection sort of all data rows by the dates in column spalte. Each pass finds the earliest
    ''' date from row iz downwards and swaps that whole row into row iz; columns 1 onwards move and
    ''' column 0 stays. Cells that are not dates sort as 31.12.9999, so they end up last. Only a
    ''' strictly smaller date replaces the candidate, so among equal dates the first one found is
    ''' taken.
    ''' </summary>
    Public Sub sortgrid(ByRef fgsort As C1.Win.C1FlexGrid.C1FlexGrid, ByVal spalte As Integer)
        ' Any exception, for example from reading row 1 of a grid that has no data rows, ends the
        ' sort without a message and can leave the rows only partly ordered.
        Try
            Dim iz, a, t As Integer
            Dim Dvergleich As Date
            Dim Datumsvergleich As Date
            Dim ZDatum As Integer
            Dim temp
            iz = 0
            Do
                iz = iz + 1
                If Not IsDate(fgsort.Item(iz, spalte)) Then
                    Datumsvergleich = "31.12.9999"
                Else
                    Datumsvergleich = fgsort.Item(iz, spalte)
                End If
                Dvergleich = Datumsvergleich
                ZDatum = iz
                ' The scan includes row iz itself, so when row iz already holds the minimum it is
                ' swapped with itself.
                For a = iz To fgsort.Rows.Count - 1
                    If IsDate(fgsort.Item(a, spalte)) = True Then
                        Datumsvergleich = fgsort.Item(a, spalte)
                    Else
                        Datumsvergleich = "31.12.9999"
                    End If
                    If Datumsvergleich < Dvergleich Then
                        Dvergleich = Datumsvergleich
                        ZDatum = a
                    End If
                Next
                For t = 1 To fgsort.Cols.Count - 1
                    temp = fgsort.Item(iz, t)
                    fgsort.Item(iz, t) = fgsort.Item(ZDatum, t)
                    fgsort.Item(ZDatum, t) = temp
                Next
            Loop Until iz = fgsort.Rows.Count - 1
        Catch

        End Try
    End Sub
    ''' <summary>
    ''' Moves AD forward to the first day that is not a Saturday, a Sunday or a holiday in FFFG.
    ''' Before each check it compares AD's year with row 1 of FFFG, which holds Neujahr after
    ''' sortgrid, and rebuilds FFFG for that year and Bundesland when they differ. Example: a
    ''' Saturday 30 December steps to Sunday the 31st, then to 1 January, which reloads FFFG and is
    ''' Neujahr, so the search moves on to 2 January if that is a weekday.
    ''' </summary>
    Public Sub Arbeitstag_datum(ByVal Jahr As Integer, ByRef AD As Date, ByVal Bundesland As Byte)
        Dim FD1 As Integer
        Dim WoT As Object
        Do
            FD1 = 0
            WoT = Weekday(AD, FirstDayOfWeek.Sunday)
            ' Feiertage is called with modus 0 and erweitert 0, and the "K" markers it writes
            ' decide whether FeiTagFrist asks the user.
            If Year(AD) <> Year(CDate(FFFG.Item(1, 2))) Then Feiertage(Year(AD), FFFG, 0, Bundesland, 0)
            FeiTagFrist(Year(AD), AD, FFFG, FD1)
            If WoT = 1 Or WoT = 7 Or FD1 = 1 Then AD = DateAdd("d", 1, AD)
        Loop Until WoT <> 1 And WoT <> 7 And FD1 <> 1
    End Sub

End Module
