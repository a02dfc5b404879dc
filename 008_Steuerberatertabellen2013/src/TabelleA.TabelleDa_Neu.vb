' Computes a fee for a given base value. Up to 1000 it comes from a stepped table; above that,
' graduated per-unit rates are added on top of the table's highest fee. The single method writes
' the step table into the caller's grid on every call and then reads it back from there. So the
' grid serves as the lookup store and afterwards displays the table. Bands above 1000 are held in
' a local array and added one after another until the band holding the base value is reached.
Partial Module TabelleA
    ''' <summary>
    ''' The result is returned only through Gebühr, which is set on every path. TA must have rows 1
    ''' to 59 and columns 1 to 2 addressable, and those cells are overwritten on each call.
    ''' </summary>
    Public Sub StGebVTabDa1_Neu(ByVal Bemessungsgrundlage As Double, ByRef Gebühr As Double, ByVal TA As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim v As Integer
        ' Each row is one band above 1000: column 1 is its upper bound, column 2 the unit size and
        ' column 3 the rate added per started unit. Index 0 is not used.
        Dim t(12, 3) As Object
        Dim rest As Object, satz As Object

        ' Column 1 holds a band's upper limit and column 2 its fixed fee; limits ascend so the
        ' scan below can stop at the first match.
        TA(1, 1) = 40 : TA(1, 2) = 311
        TA(2, 1) = 45 : TA(2, 2) = 333
        TA(3, 1) = 50 : TA(3, 2) = 354
        TA(4, 1) = 55 : TA(4, 2) = 374
        TA(5, 1) = 60 : TA(5, 2) = 394
        TA(6, 1) = 65 : TA(6, 2) = 412
        TA(7, 1) = 70 : TA(7, 2) = 428
        TA(8, 1) = 75 : TA(8, 2) = 444
        TA(9, 1) = 80 : TA(9, 2) = 459
        TA(10, 1) = 85 : TA(10, 2) = 473
        TA(11, 1) = 90 : TA(11, 2) = 485
        TA(12, 1) = 95 : TA(12, 2) = 496
        TA(13, 1) = 100 : TA(13, 2) = 506
        TA(14, 1) = 110 : TA(14, 2) = 531
        TA(15, 1) = 120 : TA(15, 2) = 555
        TA(16, 1) = 130 : TA(16, 2) = 579
        TA(17, 1) = 140 : TA(17, 2) = 602
        TA(18, 1) = 150 : TA(18, 2) = 625
        TA(19, 1) = 160 : TA(19, 2) = 647
        TA(20, 1) = 170 : TA(20, 2) = 668
        TA(21, 1) = 180 : TA(21, 2) = 689
        TA(22, 1) = 190 : TA(22, 2) = 709
        TA(23, 1) = 200 : TA(23, 2) = 729
        TA(24, 1) = 210 : TA(24, 2) = 748
        TA(25, 1) = 220 : TA(25, 2) = 767
        TA(26, 1) = 230 : TA(26, 2) = 785
        TA(27, 1) = 240 : TA(27, 2) = 802
        TA(28, 1) = 250 : TA(28, 2) = 819
        TA(29, 1) = 260 : TA(29, 2) = 836
        TA(30, 1) = 270 : TA(30, 2) = 852
        TA(31, 1) = 280 : TA(31, 2) = 866
        TA(32, 1) = 290 : TA(32, 2) = 881
        TA(33, 1) = 300 : TA(33, 2) = 895
        TA(34, 1) = 320 : TA(34, 2) = 924
        TA(35, 1) = 340 : TA(35, 2) = 953
        TA(36, 1) = 360 : TA(36, 2) = 982
        TA(37, 1) = 380 : TA(37, 2) = 1009
        TA(38, 1) = 400 : TA(38, 2) = 1036
        TA(39, 1) = 420 : TA(39, 2) = 1063
        TA(40, 1) = 440 : TA(40, 2) = 1089
        TA(41, 1) = 460 : TA(41, 2) = 1114
        TA(42, 1) = 480 : TA(42, 2) = 1138
        TA(43, 1) = 500 : TA(43, 2) = 1162
        TA(44, 1) = 520 : TA(44, 2) = 1187
        TA(45, 1) = 540 : TA(45, 2) = 1210
        TA(46, 1) = 560 : TA(46, 2) = 1232
        TA(47, 1) = 580 : TA(47, 2) = 1254
        TA(48, 1) = 600 : TA(48, 2) = 1276
        TA(49, 1) = 620 : TA(49, 2) = 1297
        TA(50, 1) = 640 : TA(50, 2) = 1317
        TA(51, 1) = 660 : TA(51, 2) = 1337
        TA(52, 1) = 680 : TA(52, 2) = 1356
        TA(53, 1) = 700 : TA(53, 2) = 1374
        TA(54, 1) = 750 : TA(54, 2) = 1416
        TA(55, 1) = 800 : TA(55, 2) = 1454
        TA(56, 1) = 850 : TA(56, 2) = 1486
        TA(57, 1) = 900 : TA(57, 2) = 1513
        TA(58, 1) = 950 : TA(58, 2) = 1535
        TA(59, 1) = 1000 : TA(59, 2) = 1552

        t(1, 1) = 2000 : t(1, 2) = 1 : t(1, 3) = 1.42
        t(2, 1) = 3000 : t(2, 2) = 1 : t(2, 3) = 1.29
        t(3, 1) = 4000 : t(3, 2) = 1 : t(3, 3) = 1.16
        t(4, 1) = 5000 : t(4, 2) = 1 : t(4, 3) = 1.03
        t(5, 1) = 6000 : t(5, 2) = 1 : t(5, 3) = 0.9
        t(6, 1) = 7000 : t(6, 2) = 1 : t(6, 3) = 0.78
        t(7, 1) = 8000 : t(7, 2) = 1 : t(7, 3) = 0.64
        t(8, 1) = 9000 : t(8, 2) = 1 : t(8, 3) = 0.51
        t(9, 1) = 10000 : t(9, 2) = 1 : t(9, 3) = 0.38
        t(10, 1) = 11000 : t(10, 2) = 1 : t(10, 3) = 0.25
        t(11, 1) = 12000 : t(11, 2) = 1 : t(11, 3) = 0.13
        t(12, 1) = 9999999999999.0# : t(12, 2) = 1 : t(12, 3) = 0.13

        ' Takes the fee of the first row whose limit reaches the base value: 150 gives 625 and 151
        ' gives 647 (limit 160). Zero or negative values land on row 1, giving 311.
        For v = 1 To 59
            If TA(v, 1) >= Bemessungsgrundlage Then Gebühr = TA(v, 2) : Exit Sub
        Next v
        If TA(59, 1) = Bemessungsgrundlage Then Gebühr = TA(59, 2) : Exit Sub
        ' Base values above 1000 start from the top fee of 1552 and add each band's share below.
        Gebühr = TA(59, 2)
        Dim mark_1 As Integer
        ' Covers 1000 to 2000; mark_1 flags that the base value falls inside this band, so
        ' accumulation stops after it.
        If Bemessungsgrundlage <= t(1, 1) Then rest = Bemessungsgrundlage - TA(59, 1) : mark_1 = 1 Else rest = t(1, 1) - TA(59, 1)
        ' Rounds the unit count up, so a started unit counts as whole: 1000.4 gives 0.4, rounded
        ' to 1, so 1552 + 1.42 = 1553.42.
        satz = rest / t(1, 2) : If satz <> Fix(satz) Then satz = Fix(satz) + 1
        rest = satz * t(1, 3)
        Gebühr = Gebühr + rest
        If mark_1 = 1 Then Exit Sub
        ' Each later band repeats this pattern, adding its full width when the value lies beyond
        ' it. For 2500: 1552 + 1000 × 1.42 = 2972, then 500 × 1.29 = 645, giving 3617.
        If Bemessungsgrundlage <= t(2, 1) Then rest = Bemessungsgrundlage - t(1, 1) : mark_1 = 1 Else rest = t(2, 1) - t(1, 1)
        satz = rest / t(2, 2) : If satz <> Fix(satz) Then satz = Fix(satz) + 1
        rest = satz * t(2, 3)
        Gebühr = Gebühr + rest
        If mark_1 = 1 Then Exit Sub
        If Bemessungsgrundlage <= t(3, 1) Then rest = Bemessungsgrundlage - t(2, 1) : mark_1 = 1 Else rest = t(3, 1) - t(2, 1)
        satz = rest / t(3, 2) : If satz <> Fix(satz) Then satz = Fix(satz) + 1
        rest = satz * t(3, 3)
        Gebühr = Gebühr + rest
        If mark_1 = 1 Then Exit Sub
        If Bemessungsgrundlage <= t(4, 1) Then rest = Bemessungsgrundlage - t(3, 1) : mark_1 = 1 Else rest = t(4, 1) - t(3, 1)
        satz = rest / t(4, 2) : If satz <> Fix(satz) Then satz = Fix(satz) + 1
        rest = satz * t(4, 3)
        Gebühr = Gebühr + rest
        If mark_1 = 1 Then Exit Sub
        If Bemessungsgrundlage <= t(5, 1) Then rest = Bemessungsgrundlage - t(4, 1) : mark_1 = 1 Else rest = t(5, 1) - t(4, 1)
        satz = rest / t(5, 2) : If satz <> Fix(satz) Then satz = Fix(satz) + 1
        rest = satz * t(5, 3)
        Gebühr = Gebühr + rest
        If mark_1 = 1 Then Exit Sub
        If Bemessungsgrundlage <= t(6, 1) Then rest = Bemessungsgrundlage - t(5, 1) : mark_1 = 1 Else rest = t(6, 1) - t(5, 1)
        satz = rest / t(6, 2) : If satz <> Fix(satz) Then satz = Fix(satz) + 1
        rest = satz * t(6, 3)
        Gebühr = Gebühr + rest
        If mark_1 = 1 Then Exit Sub
        If Bemessungsgrundlage <= t(7, 1) Then rest = Bemessungsgrundlage - t(6, 1) : mark_1 = 1 Else rest = t(7, 1) - t(6, 1)
        satz = rest / t(7, 2) : If satz <> Fix(satz) Then satz = Fix(satz) + 1
        rest = satz * t(7, 3)
        Gebühr = Gebühr + rest
        If mark_1 = 1 Then Exit Sub
        If Bemessungsgrundlage <= t(8, 1) Then rest = Bemessungsgrundlage - t(7, 1) : mark_1 = 1 Else rest = t(8, 1) - t(7, 1)
        satz = rest / t(8, 2) : If satz <> Fix(satz) Then satz = Fix(satz) + 1
        rest = satz * t(8, 3)
        Gebühr = Gebühr + rest
        If mark_1 = 1 Then Exit Sub
        If Bemessungsgrundlage <= t(9, 1) Then rest = Bemessungsgrundlage - t(8, 1) : mark_1 = 1 Else rest = t(9, 1) - t(8, 1)
        satz = rest / t(9, 2) : If satz <> Fix(satz) Then satz = Fix(satz) + 1
        rest = satz * t(9, 3)
        Gebühr = Gebühr + rest
        If mark_1 = 1 Then Exit Sub
        If Bemessungsgrundlage <= t(10, 1) Then rest = Bemessungsgrundlage - t(9, 1) : mark_1 = 1 Else rest = t(10, 1) - t(9, 1)
        satz = rest / t(10, 2) : If satz <> Fix(satz) Then satz = Fix(satz) + 1
        rest = satz * t(10, 3)
        Gebühr = Gebühr + rest
        If mark_1 = 1 Then Exit Sub
        ' Covers 11000 to 12000 at 0.25 per unit; the divisor is read from row 10, whose unit size
        ' equals row 11's.
        If Bemessungsgrundlage <= t(11, 1) Then rest = Bemessungsgrundlage - t(10, 1) : mark_1 = 1 Else rest = t(11, 1) - t(10, 1)
        satz = rest / t(10, 2) : If satz <> Fix(satz) Then satz = Fix(satz) + 1
        rest = satz * t(11, 3)
        Gebühr = Gebühr + rest
        If mark_1 = 1 Then Exit Sub
        ' Everything above 12000 is charged at row 12's rate with no upper band. At 12000 the sum
        ' is 10042, so 13000 gives 10042 + 1000 × 0.13 = 10172.
        rest = Bemessungsgrundlage - t(11, 1)
        satz = rest / t(12, 2) : If satz <> Fix(satz) Then satz = Fix(satz) + 1
        rest = satz * t(12, 3)
        Gebühr = Gebühr + rest
    End Sub
End Module
