' Looks up a fee for an assessment base from a fixed graded table that the routine first writes
' into a C1FlexGrid and then reads back. It fills the grid and scans for the first bracket whose
' upper bound covers the base. For bases beyond the last bracket, it adds a fixed amount per
' started step on top of the last fee. The result comes back through the ByRef fee argument, not a
' return value.
Partial Module TabelleA


    ''' <summary>
    ''' Every call overwrites rows 1 to 85 of columns 1 and 2 of TA, so the grid needs at least that
    ''' many rows and columns, and anything stored in those cells is lost.
    ''' </summary>
    Public Sub StGebVTabDb1(ByVal Bemessungsgrundlage As Double, ByRef Gebühr As Double, ByVal TA As C1.Win.C1FlexGrid.C1FlexGrid)
        'TA sind immer in C1.5 die Werte in zwei Spalten abgelegt nämlich von bis und gebühr
        Dim Abstufung(1, 3) As Object
        Dim n As Integer
        Dim ab As Object
        Dim ii As Integer
        Dim g As Object

        ' Each row pairs an upper bound of the base in column 1 with its fee in column 2. The
        ' bounds must ascend, because the lookup takes the first row whose bound is not below the
        ' base.
        TA(1, 1) = 40000
        TA(1, 2) = 308
        TA(2, 1) = 42500
        TA(2, 2) = 323
        TA(3, 1) = 45000
        TA(3, 2) = 338
        TA(4, 1) = 47500
        TA(4, 2) = 354
        TA(5, 1) = 50000
        TA(5, 2) = 369
        TA(6, 1) = 55000
        TA(6, 2) = 399
        TA(7, 1) = 60000
        TA(7, 2) = 428
        TA(8, 1) = 65000
        TA(8, 2) = 458
        TA(9, 1) = 70000
        TA(9, 2) = 486
        TA(10, 1) = 75000
        TA(10, 2) = 515
        TA(11, 1) = 80000
        TA(11, 2) = 544
        TA(12, 1) = 85000
        TA(12, 2) = 572
        TA(13, 1) = 90000
        TA(13, 2) = 600
        TA(14, 1) = 95000
        TA(14, 2) = 628
        TA(15, 1) = 100000
        TA(15, 2) = 655
        TA(16, 1) = 105000
        TA(16, 2) = 682
        TA(17, 1) = 110000
        TA(17, 2) = 709
        TA(18, 1) = 115000
        TA(18, 2) = 736
        TA(19, 1) = 120000
        TA(19, 2) = 763
        TA(20, 1) = 125000
        TA(20, 2) = 789
        TA(21, 1) = 130000
        TA(21, 2) = 815
        TA(22, 1) = 135000
        TA(22, 2) = 841
        TA(23, 1) = 140000
        TA(23, 2) = 868
        TA(24, 1) = 145000
        TA(24, 2) = 893
        TA(25, 1) = 150000
        TA(25, 2) = 919
        TA(26, 1) = 155000
        TA(26, 2) = 945
        TA(27, 1) = 160000
        TA(27, 2) = 970
        TA(28, 1) = 165000
        TA(28, 2) = 996
        TA(29, 1) = 170000
        TA(29, 2) = 1021
        TA(30, 1) = 175000
        TA(30, 2) = 1046
        TA(31, 1) = 180000
        TA(31, 2) = 1071
        TA(32, 1) = 185000
        TA(32, 2) = 1096
        TA(33, 1) = 190000
        TA(33, 2) = 1121
        TA(34, 1) = 195000
        TA(34, 2) = 1146
        TA(35, 1) = 200000
        TA(35, 2) = 1170
        TA(36, 1) = 205000
        TA(36, 2) = 1195
        TA(37, 1) = 210000
        TA(37, 2) = 1219
        TA(38, 1) = 215000
        TA(38, 2) = 1243
        TA(39, 1) = 220000
        TA(39, 2) = 1268
        TA(40, 1) = 225000
        TA(40, 2) = 1292
        TA(41, 1) = 230000
        TA(41, 2) = 1315
        TA(42, 1) = 235000
        TA(42, 2) = 1339
        TA(43, 1) = 240000
        TA(43, 2) = 1363
        TA(44, 1) = 245000
        TA(44, 2) = 1386
        TA(45, 1) = 250000
        TA(45, 2) = 1409
        TA(46, 1) = 255000
        TA(46, 2) = 1432
        TA(47, 1) = 260000
        TA(47, 2) = 1456
        TA(48, 1) = 265000
        TA(48, 2) = 1478
        TA(49, 1) = 270000
        TA(49, 2) = 1501
        TA(50, 1) = 275000
        TA(50, 2) = 1523
        TA(51, 1) = 280000
        TA(51, 2) = 1545
        TA(52, 1) = 285000
        TA(52, 2) = 1567
        TA(53, 1) = 290000
        TA(53, 2) = 1589
        TA(54, 1) = 295000
        TA(54, 2) = 1610
        TA(55, 1) = 300000
        TA(55, 2) = 1631
        TA(56, 1) = 305000
        TA(56, 2) = 1652
        TA(57, 1) = 310000
        TA(57, 2) = 1673
        TA(58, 1) = 315000
        TA(58, 2) = 1693
        TA(59, 1) = 320000
        TA(59, 2) = 1713
        TA(60, 1) = 325000
        TA(60, 2) = 1733
        TA(61, 1) = 330000
        TA(61, 2) = 1753
        TA(62, 1) = 335000
        TA(62, 2) = 1772
        TA(63, 1) = 340000
        TA(63, 2) = 1791
        TA(64, 1) = 345000
        TA(64, 2) = 1810
        TA(65, 1) = 350000
        TA(65, 2) = 1828
        TA(66, 1) = 355000
        TA(66, 2) = 1847
        TA(67, 1) = 360000
        TA(67, 2) = 1865
        TA(68, 1) = 365000
        TA(68, 2) = 1882
        TA(69, 1) = 370000
        TA(69, 2) = 1900
        TA(70, 1) = 375000
        TA(70, 2) = 1917
        TA(71, 1) = 380000
        TA(71, 2) = 1929
        TA(72, 1) = 385000
        TA(72, 2) = 1951
        TA(73, 1) = 390000
        TA(73, 2) = 1967
        TA(74, 1) = 395000
        TA(74, 2) = 1983
        TA(75, 1) = 400000
        TA(75, 2) = 1999
        TA(76, 1) = 410000
        TA(76, 2) = 2030
        TA(77, 1) = 420000
        TA(77, 2) = 2061
        TA(78, 1) = 430000
        TA(78, 2) = 2092
        TA(79, 1) = 440000
        TA(79, 2) = 2122
        TA(80, 1) = 450000
        TA(80, 2) = 2151
        TA(81, 1) = 460000
        TA(81, 2) = 2180
        TA(82, 1) = 470000
        TA(82, 2) = 2208
        TA(83, 1) = 480000
        TA(83, 2) = 2235
        TA(84, 1) = 490000
        TA(84, 2) = 2260
        TA(85, 1) = 500000
        TA(85, 2) = 2285

        'Abstufung
        Abstufung(1, 1) = 99999999999999.0
        Abstufung(1, 2) = 50000
        Abstufung(1, 3) = 132
        '===================================


        For ii = 1 To 85
            If TA(ii, 1) >= Bemessungsgrundlage Then
                Gebühr = TA(ii, 2)
                Exit Sub
            End If
        Next ii
        If TA(85, 1) = Bemessungsgrundlage Then
            Gebühr = TA(85, 2)
            Exit Sub
        End If

        ' Only bases above 500000 get here, and their fee starts from the last row's 2285.
        Gebühr = TA(85, 2)   'Die Gebühr für die letzte Zeile und die Abstufung drauf
        ' n marks that the base lay within the step limit. Above that limit the distance is
        ' measured only up to the limit, so the surcharge stops growing.
        If Bemessungsgrundlage <= Abstufung(1, 1) Then
            ab = Bemessungsgrundlage - TA(85, 1)
            n = 1
        Else
            ab = Abstufung(1, 1) - TA(85, 1)
        End If
        ' Started steps round up. A base of 520000 gives 20000 / 50000 = 0.4, which is raised to
        ' 1, while 600000 gives exactly 2 and stays 2.
        g = ab / Abstufung(1, 2)
        If g <> Fix(g) Then
            g = Fix(g) + 1
        End If

        ' For 520000 this yields 2285 + 1 * 132 = 2417, and for 600000 it yields 2285 + 2 * 132 =
        ' 2549.
        Gebühr = Gebühr + (g * Abstufung(1, 3))

        If n = 1 Then Exit Sub

    End Sub

End Module
