' Computes a fee from a base amount using a stepped table. Each call writes the table into the
' caller's grid, then searches it for the first threshold at or above the amount. Amounts beyond
' the last row get a surcharge for each started step. The grid must therefore have rows 1 to 85
' and columns 1 and 2. With Option Strict Off, the untyped locals are Object, and grid cells are
' compared and added late-bound.
Option Strict Off
Option Explicit On

Partial Module TabelleA

    ''' <summary>
    ''' The result is returned only through the ByRef Gebühr. TA is used as working storage, and its
    ''' cells in rows 1 to 85, columns 1 and 2, are overwritten on every call.
    ''' </summary>
    Public Sub StGebVTabDb1_Neu(Bemessungsgrundlage As Double, ByRef Gebühr As Double, TA As C1.Win.C1FlexGrid.C1FlexGrid)

        Dim i, l As Integer
        Dim ArrayMax(1, 3)
        Dim Zwischenwert, Gebührenanteil
        Dim Rest

        ' Column 1 holds the upper bound of each band and column 2 the fee for amounts up to that
        ' bound. The bounds must stay ascending because the search below stops at the first bound
        ' that is large enough.
        TA(1, 1) = 40000 : TA(1, 2) = 323
        TA(2, 1) = 42500 : TA(2, 2) = 339
        TA(3, 1) = 45000 : TA(3, 2) = 355
        TA(4, 1) = 47500 : TA(4, 2) = 372
        TA(5, 1) = 50000 : TA(5, 2) = 387
        TA(6, 1) = 55000 : TA(6, 2) = 419
        TA(7, 1) = 60000 : TA(7, 2) = 449
        TA(8, 1) = 65000 : TA(8, 2) = 481
        TA(9, 1) = 70000 : TA(9, 2) = 510
        TA(10, 1) = 75000 : TA(10, 2) = 541
        TA(11, 1) = 80000 : TA(11, 2) = 571
        TA(12, 1) = 85000 : TA(12, 2) = 601
        TA(13, 1) = 90000 : TA(13, 2) = 630
        TA(14, 1) = 95000 : TA(14, 2) = 659
        TA(15, 1) = 100000 : TA(15, 2) = 688
        TA(16, 1) = 105000 : TA(16, 2) = 716
        TA(17, 1) = 110000 : TA(17, 2) = 744
        TA(18, 1) = 115000 : TA(18, 2) = 773
        TA(19, 1) = 120000 : TA(19, 2) = 801
        TA(20, 1) = 125000 : TA(20, 2) = 828
        TA(21, 1) = 130000 : TA(21, 2) = 856
        TA(22, 1) = 135000 : TA(22, 2) = 883
        TA(23, 1) = 140000 : TA(23, 2) = 911
        TA(24, 1) = 145000 : TA(24, 2) = 938
        TA(25, 1) = 150000 : TA(25, 2) = 965
        TA(26, 1) = 155000 : TA(26, 2) = 992
        TA(27, 1) = 160000 : TA(27, 2) = 1019
        TA(28, 1) = 165000 : TA(28, 2) = 1046
        TA(29, 1) = 170000 : TA(29, 2) = 1072
        TA(30, 1) = 175000 : TA(30, 2) = 1098
        TA(31, 1) = 180000 : TA(31, 2) = 1125
        TA(32, 1) = 185000 : TA(32, 2) = 1151
        TA(33, 1) = 190000 : TA(33, 2) = 1177
        TA(34, 1) = 195000 : TA(34, 2) = 1203
        TA(35, 1) = 200000 : TA(35, 2) = 1229
        TA(36, 1) = 205000 : TA(36, 2) = 1255
        TA(37, 1) = 210000 : TA(37, 2) = 1280
        TA(38, 1) = 215000 : TA(38, 2) = 1305
        TA(39, 1) = 220000 : TA(39, 2) = 1331
        TA(40, 1) = 225000 : TA(40, 2) = 1357
        TA(41, 1) = 230000 : TA(41, 2) = 1381
        TA(42, 1) = 235000 : TA(42, 2) = 1406
        TA(43, 1) = 240000 : TA(43, 2) = 1431
        TA(44, 1) = 245000 : TA(44, 2) = 1455
        TA(45, 1) = 250000 : TA(45, 2) = 1479
        TA(46, 1) = 255000 : TA(46, 2) = 1504
        TA(47, 1) = 260000 : TA(47, 2) = 1529
        TA(48, 1) = 265000 : TA(48, 2) = 1552
        TA(49, 1) = 270000 : TA(49, 2) = 1576
        TA(50, 1) = 275000 : TA(50, 2) = 1599
        TA(51, 1) = 280000 : TA(51, 2) = 1622
        TA(52, 1) = 285000 : TA(52, 2) = 1645
        TA(53, 1) = 290000 : TA(53, 2) = 1668
        TA(54, 1) = 295000 : TA(54, 2) = 1691
        TA(55, 1) = 300000 : TA(55, 2) = 1713
        TA(56, 1) = 305000 : TA(56, 2) = 1735
        TA(57, 1) = 310000 : TA(57, 2) = 1757
        TA(58, 1) = 315000 : TA(58, 2) = 1778
        TA(59, 1) = 320000 : TA(59, 2) = 1799
        TA(60, 1) = 325000 : TA(60, 2) = 1820
        TA(61, 1) = 330000 : TA(61, 2) = 1841
        TA(62, 1) = 335000 : TA(62, 2) = 1861
        TA(63, 1) = 340000 : TA(63, 2) = 1881
        TA(64, 1) = 345000 : TA(64, 2) = 1901
        TA(65, 1) = 350000 : TA(65, 2) = 1919
        TA(66, 1) = 355000 : TA(66, 2) = 1939
        TA(67, 1) = 360000 : TA(67, 2) = 1958
        TA(68, 1) = 365000 : TA(68, 2) = 1976
        TA(69, 1) = 370000 : TA(69, 2) = 1995
        TA(70, 1) = 375000 : TA(70, 2) = 2013
        TA(71, 1) = 380000 : TA(71, 2) = 2025
        TA(72, 1) = 385000 : TA(72, 2) = 2049
        TA(73, 1) = 390000 : TA(73, 2) = 2065
        TA(74, 1) = 395000 : TA(74, 2) = 2082
        TA(75, 1) = 400000 : TA(75, 2) = 2099
        TA(76, 1) = 410000 : TA(76, 2) = 2132
        TA(77, 1) = 420000 : TA(77, 2) = 2164
        TA(78, 1) = 430000 : TA(78, 2) = 2197
        TA(79, 1) = 440000 : TA(79, 2) = 2228
        TA(80, 1) = 450000 : TA(80, 2) = 2259
        TA(81, 1) = 460000 : TA(81, 2) = 2289
        TA(82, 1) = 470000 : TA(82, 2) = 2318
        TA(83, 1) = 480000 : TA(83, 2) = 2347
        TA(84, 1) = 490000 : TA(84, 2) = 2373
        TA(85, 1) = 500000 : TA(85, 2) = 2399

        ' Only row 1 of ArrayMax is used. It holds the cap on the amount, the width of one step
        ' above the last table bound, and the fee added per started step.
        ArrayMax(1, 1) = 99999999999999#
        ArrayMax(1, 2) = 50000
        ArrayMax(1, 3) = 139

        ' For example, 41000 stops at row 2 (42500) and yields 339. Any amount up to 40000,
        ' including zero or a negative value, yields 323.
        For i = 1 To 85
            If TA(i, 1) >= Bemessungsgrundlage Then
                Gebühr = TA(i, 2)
                Exit Sub
            End If
        Next i

        If TA(85, 1) = Bemessungsgrundlage Then
            Gebühr = TA(85, 2)
            Exit Sub
        End If

        ' Amounts above 500000 start from the last table fee, 2399, and the surcharge is added to
        ' it.
        Gebühr = TA(85, 2)

        ' The part above the cap is ignored, so the surcharge stops growing at the cap.
        If Bemessungsgrundlage <= ArrayMax(1, 1) Then
            Zwischenwert = Bemessungsgrundlage - TA(85, 1)
            l = 1
        Else
            Zwischenwert = ArrayMax(1, 1) - TA(85, 1)
        End If

        Rest = Zwischenwert / ArrayMax(1, 2)
        ' Partial steps are rounded up. For 620000, the excess is 120000 and 120000 / 50000 = 2.4,
        ' which becomes 3, so the fee is 2399 + 3 × 139 = 2816. For an exact multiple such as
        ' 600000, there are 2 steps, giving 2399 + 278 = 2677.
        If Rest <> Fix(Rest) Then Rest = Fix(Rest) + 1
        Gebührenanteil = Rest * ArrayMax(1, 3)
        Gebühr = Gebühr + Gebührenanteil

        If l = 1 Then Exit Sub

    End Sub

End Module
