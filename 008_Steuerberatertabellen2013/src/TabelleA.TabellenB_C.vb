' Fills a C1FlexGrid with a fixed fee table and uses it to find the fee for a base amount. Within
' the table, the fee comes from the first row whose upper bound reaches the base. Above the last
' row, the last fee is raised by a fixed sum for every started increment of the excess.
' StGebVTabB1 uses three successive bands of different increment sizes and sums, while StGebVTabC1
' uses a single band. Both procedures overwrite rows 1 onward in columns 1 and 2 of the grid on
' every call, so it is both the shown table and the lookup source, and both return the fee through
' the ByRef argument.
Partial Module TabelleA

    ''' <summary>
    ''' Needs a grid with rows up to 61 and columns up to 2. A base of 3,200 stops at row 2 (3,500)
    ''' and gives 46, and a zero or negative base gives the first row's 39.
    ''' </summary>
    Public Sub StGebVTabB1(ByVal Bemessungsgrundlage As Double, ByRef Gebühr As Double, ByVal TA As C1.Win.C1FlexGrid.C1FlexGrid)

        Dim I As Integer
        ' Each TeilbetragA row holds a band's upper bound, its increment size and the sum added
        ' per started increment; index 0 is unused.
        Dim TeilbetragA(3, 3) As Object, TeilbetragE As Object, DifferenzE As Object
        Dim Differenz As Object
        Dim TrennSchritte As Integer

        TA(1, 1) = 3000 : TA(1, 2) = 39
        TA(2, 1) = 3500 : TA(2, 2) = 46
        TA(3, 1) = 4000 : TA(3, 2) = 54
        TA(4, 1) = 4500 : TA(4, 2) = 61
        TA(5, 1) = 5000 : TA(5, 2) = 69
        TA(6, 1) = 6000 : TA(6, 2) = 77
        TA(7, 1) = 7000 : TA(7, 2) = 84
        TA(8, 1) = 8000 : TA(8, 2) = 92
        TA(9, 1) = 9000 : TA(9, 2) = 97
        TA(10, 1) = 10000 : TA(10, 2) = 103
        TA(11, 1) = 12500 : TA(11, 2) = 108
        TA(12, 1) = 15000 : TA(12, 2) = 121
        TA(13, 1) = 17500 : TA(13, 2) = 133
        TA(14, 1) = 20000 : TA(14, 2) = 143
        TA(15, 1) = 22500 : TA(15, 2) = 153
        TA(16, 1) = 25000 : TA(16, 2) = 162
        TA(17, 1) = 37500 : TA(17, 2) = 172
        TA(18, 1) = 50000 : TA(18, 2) = 210
        TA(19, 1) = 62500 : TA(19, 2) = 243
        TA(20, 1) = 75000 : TA(20, 2) = 271
        TA(21, 1) = 87500 : TA(21, 2) = 283
        TA(22, 1) = 100000 : TA(22, 2) = 296
        TA(23, 1) = 125000 : TA(23, 2) = 339
        TA(24, 1) = 150000 : TA(24, 2) = 377
        TA(25, 1) = 175000 : TA(25, 2) = 410
        TA(26, 1) = 200000 : TA(26, 2) = 440
        TA(27, 1) = 225000 : TA(27, 2) = 467
        TA(28, 1) = 250000 : TA(28, 2) = 491
        TA(29, 1) = 300000 : TA(29, 2) = 514
        TA(30, 1) = 350000 : TA(30, 2) = 559
        TA(31, 1) = 400000 : TA(31, 2) = 599
        TA(32, 1) = 450000 : TA(32, 2) = 634
        TA(33, 1) = 500000 : TA(33, 2) = 668
        TA(34, 1) = 625000 : TA(34, 2) = 699
        TA(35, 1) = 750000 : TA(35, 2) = 776
        TA(36, 1) = 875000 : TA(36, 2) = 843
        TA(37, 1) = 1000000 : TA(37, 2) = 903
        TA(38, 1) = 1250000 : TA(38, 2) = 957
        TA(39, 1) = 1500000 : TA(39, 2) = 1062
        TA(40, 1) = 1750000 : TA(40, 2) = 1154
        TA(41, 1) = 2000000 : TA(41, 2) = 1237
        TA(42, 1) = 2250000 : TA(42, 2) = 1311
        TA(43, 1) = 2500000 : TA(43, 2) = 1378
        TA(44, 1) = 3000000 : TA(44, 2) = 1441
        TA(45, 1) = 3500000 : TA(45, 2) = 1566
        TA(46, 1) = 4000000 : TA(46, 2) = 1676
        TA(47, 1) = 4500000 : TA(47, 2) = 1776
        TA(48, 1) = 5000000 : TA(48, 2) = 1868
        TA(49, 1) = 7500000 : TA(49, 2) = 2182
        TA(50, 1) = 10000000 : TA(50, 2) = 2536
        TA(51, 1) = 12500000 : TA(51, 2) = 2824
        TA(52, 1) = 15000000 : TA(52, 2) = 3064
        TA(53, 1) = 17500000 : TA(53, 2) = 3268
        TA(54, 1) = 20000000 : TA(54, 2) = 3444
        TA(55, 1) = 22500000 : TA(55, 2) = 3669
        TA(56, 1) = 25000000 : TA(56, 2) = 3876
        TA(57, 1) = 30000000 : TA(57, 2) = 4264
        TA(58, 1) = 35000000 : TA(58, 2) = 4620
        TA(59, 1) = 40000000 : TA(59, 2) = 4951
        TA(60, 1) = 45000000 : TA(60, 2) = 5261
        TA(61, 1) = 50000000 : TA(61, 2) = 5554

        ' The first two bands end where the next one begins. The third bound is never read,
        ' because the last step charges the whole rest.
        TeilbetragA(1, 1) = 125000000 : TeilbetragA(1, 2) = 5000000 : TeilbetragA(1, 3) = 219
        TeilbetragA(2, 1) = 250000000 : TeilbetragA(2, 2) = 12500000 : TeilbetragA(2, 3) = 383
        TeilbetragA(3, 1) = 999999999999.0 : TeilbetragA(3, 2) = 25000000 : TeilbetragA(3, 3) = 546

        ' Column 1 ascends, so the first row reaching the base is the bracket it falls into; a
        ' base equal to a bound takes that row's fee.
        For I = 1 To 61
            If TA(I, 1) >= Bemessungsgrundlage Then
                Gebühr = TA(I, 2)
                Exit Sub
            End If
        Next
        If TA(61, 1) = Bemessungsgrundlage Then
            Gebühr = TA(61, 2)
            Exit Sub
        End If

        ' Only bases above 50,000,000 get here, and they start from the top table fee.
        Gebühr = TA(61, 2)

        ' zweiter Berechnungsschritt
        If Bemessungsgrundlage <= TeilbetragA(1, 1) Then
            ' TrennSchritte marks that the base ends inside this band, so no later band is
            ' charged.
            TeilbetragE = Bemessungsgrundlage - TA(61, 1) : TrennSchritte = 1
        Else
            TeilbetragE = TeilbetragA(1, 1) - TA(61, 1)
        End If

        DifferenzE = TeilbetragE / TeilbetragA(1, 2)
        ' Rounds a partial increment up: an excess of 1,000,000 gives 0.2, which is raised to 1,
        ' adding 219 for a fee of 5,773.
        If DifferenzE <> Fix(DifferenzE) Then DifferenzE = Fix(DifferenzE) + 1

        Differenz = DifferenzE * TeilbetragA(1, 3)
        Gebühr = Gebühr + Differenz

        ' A base of 60,000,000 ends here: 10,000,000 / 5,000,000 = 2 increments, 2 × 219 = 438,
        ' fee 5,992.
        If TrennSchritte = 1 Then Exit Sub

        ' dritter Berechnungsschritt
        If Bemessungsgrundlage <= TeilbetragA(2, 1) Then
            ' Reaching this step means the first band was charged in full: 75,000,000 / 5,000,000
            ' = 15 increments, adding 3,285.
            TeilbetragE = Bemessungsgrundlage - TeilbetragA(1, 1) : TrennSchritte = 1
        Else
            TeilbetragE = TeilbetragA(2, 1) - TeilbetragA(1, 1)
        End If

        DifferenzE = TeilbetragE / TeilbetragA(2, 2)
        If DifferenzE <> Fix(DifferenzE) Then DifferenzE = Fix(DifferenzE) + 1

        Differenz = DifferenzE * TeilbetragA(2, 3)
        Gebühr = Gebühr + Differenz

        ' A base of 200,000,000 ends here: 5,554 + 3,285 + 6 × 383 = 11,137.
        If TrennSchritte = 1 Then Exit Sub

        ' vierter Berechnungsschritt
        TeilbetragE = Bemessungsgrundlage - TeilbetragA(2, 1)

        ' This step has no upper bound. A base of 300,000,000 adds 10 × 383 in the step before and
        ' 50,000,000 / 25,000,000 = 2 increments × 546 here, for a fee of 13,761.
        DifferenzE = TeilbetragE / TeilbetragA(3, 2)
        If DifferenzE <> Fix(DifferenzE) Then DifferenzE = Fix(DifferenzE) + 1

        Differenz = DifferenzE * TeilbetragA(3, 3)
        Gebühr = Gebühr + Differenz

    End Sub

    ''' <summary>
    ''' Same lookup and rounding as StGebVTabB1 with a 23-row table starting at 15,000, so the grid
    ''' needs rows up to 23. Bases at or below 15,000 get 58.
    ''' </summary>
    Public Sub StGebVTabC1(ByVal Bemessungsgrundlage As Double, ByRef Gebühr As Double, ByVal TA As C1.Win.C1FlexGrid.C1FlexGrid)

        Dim I As Integer
        Dim TeilbetragA(1, 3) As Object, TeilbetragE As Object, DifferenzE As Object
        Dim Differenz As Object
        Dim TrennSchritte As Integer

        TA(1, 1) = 15000 : TA(1, 2) = 58
        TA(2, 1) = 17500 : TA(2, 2) = 64
        TA(3, 1) = 20000 : TA(3, 2) = 70
        TA(4, 1) = 22500 : TA(4, 2) = 75
        TA(5, 1) = 25000 : TA(5, 2) = 81
        TA(6, 1) = 30000 : TA(6, 2) = 87
        TA(7, 1) = 35000 : TA(7, 2) = 93
        TA(8, 1) = 40000 : TA(8, 2) = 98
        TA(9, 1) = 45000 : TA(9, 2) = 104
        TA(10, 1) = 50000 : TA(10, 2) = 110
        TA(11, 1) = 62500 : TA(11, 2) = 116
        TA(12, 1) = 75000 : TA(12, 2) = 127
        TA(13, 1) = 87500 : TA(13, 2) = 139
        TA(14, 1) = 100000 : TA(14, 2) = 150
        TA(15, 1) = 125000 : TA(15, 2) = 168
        TA(16, 1) = 150000 : TA(16, 2) = 185
        TA(17, 1) = 200000 : TA(17, 2) = 220
        TA(18, 1) = 250000 : TA(18, 2) = 254
        TA(19, 1) = 300000 : TA(19, 2) = 289
        TA(20, 1) = 350000 : TA(20, 2) = 324
        TA(21, 1) = 400000 : TA(21, 2) = 353
        TA(22, 1) = 450000 : TA(22, 2) = 381
        TA(23, 1) = 500000 : TA(23, 2) = 410

        ' A single band covers every base above 500,000, charging 29 per started 50,000 of excess.
        TeilbetragA(1, 1) = 999999999999.0 : TeilbetragA(1, 2) = 50000 : TeilbetragA(1, 3) = 29

        For I = 1 To 23
            If TA(I, 1) >= Bemessungsgrundlage Then
                Gebühr = TA(I, 2)
                Exit Sub
            End If
        Next
        If TA(23, 1) = Bemessungsgrundlage Then
            Gebühr = TA(23, 2)
            Exit Sub
        End If

        ' Bases above 500,000 start from the last table fee of 410.
        Gebühr = TA(23, 2)

        ' zweiter Berechnungsschritt
        If Bemessungsgrundlage <= TeilbetragA(1, 1) Then
            TeilbetragE = Bemessungsgrundlage - TA(23, 1) : TrennSchritte = 1
        Else
            TeilbetragE = TeilbetragA(1, 1) - TA(23, 1)
        End If

        DifferenzE = TeilbetragE / TeilbetragA(1, 2)
        ' A base of 510,000 gives 10,000 / 50,000 = 0.2, rounded up to one increment for a fee of
        ' 439; a base of 600,000 gives exactly 2 increments and a fee of 468.
        If DifferenzE <> Fix(DifferenzE) Then DifferenzE = Fix(DifferenzE) + 1

        Differenz = DifferenzE * TeilbetragA(1, 3)
        Gebühr = Gebühr + Differenz

        If TrennSchritte = 1 Then Exit Sub

    End Sub

End Module
