' Computes a fee from an assessment base using two step tables. Each routine writes its table into
' the passed C1FlexGrid, with the upper bound in column 1 and the fee in column 2, then finds the
' first row whose bound reaches the base. A base above the last row gets the last fee plus a
' charge for every started step, using the MDB rows for band limit, step width and fee per step.
' The result comes back through the ByRef Gebühr. Every call overwrites the grid, so afterwards it
' shows the table.
Imports C1.C1Excel
Imports C1.C1Pdf
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Imports System.Math

Partial Module TabelleA

    ''' <summary>
    ''' Table B1 has 61 rows up to 50,000,000, then three surcharge bands. Example: a base of
    ''' 60,000,000 gives 5832 plus ceiling(10,000,000 / 5,000,000) = 2 steps of 230, which is 6292.
    ''' </summary>
    Public Sub StGebVTabB1_Neu(ByVal Bemessungsgrundlage As Double, ByRef Gebühr As Double, ByVal TA As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim ia, i As Integer
        ' MDB rows 1 to 3 hold band upper limit, step width and fee per step, and index 0 is not
        ' used. ia stays 0 until the base falls inside the band being summed.
        Dim MDB(3, 3), c As Object
        ' The grid needs at least rows 1 to 61 and columns 1 and 2. These writes replace whatever
        ' those cells held.
        TA(1, 1) = 3000 : TA(1, 2) = 41
        TA(2, 1) = 3500 : TA(2, 2) = 48
        TA(3, 1) = 4000 : TA(3, 2) = 57
        TA(4, 1) = 4500 : TA(4, 2) = 64
        TA(5, 1) = 5000 : TA(5, 2) = 72
        TA(6, 1) = 6000 : TA(6, 2) = 81
        TA(7, 1) = 7000 : TA(7, 2) = 88
        TA(8, 1) = 8000 : TA(8, 2) = 97
        TA(9, 1) = 9000 : TA(9, 2) = 102
        TA(10, 1) = 10000 : TA(10, 2) = 108
        TA(11, 1) = 12500 : TA(11, 2) = 113
        TA(12, 1) = 15000 : TA(12, 2) = 127
        TA(13, 1) = 17500 : TA(13, 2) = 140
        TA(14, 1) = 20000 : TA(14, 2) = 150
        TA(15, 1) = 22500 : TA(15, 2) = 161
        TA(16, 1) = 25000 : TA(16, 2) = 170
        TA(17, 1) = 37500 : TA(17, 2) = 181
        TA(18, 1) = 50000 : TA(18, 2) = 221
        TA(19, 1) = 62500 : TA(19, 2) = 255
        TA(20, 1) = 75000 : TA(20, 2) = 285
        TA(21, 1) = 87500 : TA(21, 2) = 297
        TA(22, 1) = 100000 : TA(22, 2) = 311
        TA(23, 1) = 125000 : TA(23, 2) = 356
        TA(24, 1) = 150000 : TA(24, 2) = 396
        TA(25, 1) = 175000 : TA(25, 2) = 431
        TA(26, 1) = 200000 : TA(26, 2) = 462
        TA(27, 1) = 225000 : TA(27, 2) = 490
        TA(28, 1) = 250000 : TA(28, 2) = 516
        TA(29, 1) = 300000 : TA(29, 2) = 540
        TA(30, 1) = 350000 : TA(30, 2) = 587
        TA(31, 1) = 400000 : TA(31, 2) = 629
        TA(32, 1) = 450000 : TA(32, 2) = 666
        TA(33, 1) = 500000 : TA(33, 2) = 701
        TA(34, 1) = 625000 : TA(34, 2) = 734
        TA(35, 1) = 750000 : TA(35, 2) = 815
        TA(36, 1) = 875000 : TA(36, 2) = 885
        TA(37, 1) = 1000000 : TA(37, 2) = 948
        TA(38, 1) = 1250000 : TA(38, 2) = 1005
        TA(39, 1) = 1500000 : TA(39, 2) = 1115
        TA(40, 1) = 1750000 : TA(40, 2) = 1212
        TA(41, 1) = 2000000 : TA(41, 2) = 1299
        TA(42, 1) = 2250000 : TA(42, 2) = 1377
        TA(43, 1) = 2500000 : TA(43, 2) = 1447
        TA(44, 1) = 3000000 : TA(44, 2) = 1513
        TA(45, 1) = 3500000 : TA(45, 2) = 1644
        TA(46, 1) = 4000000 : TA(46, 2) = 1760
        TA(47, 1) = 4500000 : TA(47, 2) = 1865
        TA(48, 1) = 5000000 : TA(48, 2) = 1961
        TA(49, 1) = 7500000 : TA(49, 2) = 2291
        TA(50, 1) = 10000000 : TA(50, 2) = 2663
        TA(51, 1) = 12500000 : TA(51, 2) = 2965
        TA(52, 1) = 15000000 : TA(52, 2) = 3217
        TA(53, 1) = 17500000 : TA(53, 2) = 3431
        TA(54, 1) = 20000000 : TA(54, 2) = 3616
        TA(55, 1) = 22500000 : TA(55, 2) = 3852
        TA(56, 1) = 25000000 : TA(56, 2) = 4070
        TA(57, 1) = 30000000 : TA(57, 2) = 4477
        TA(58, 1) = 35000000 : TA(58, 2) = 4851
        TA(59, 1) = 40000000 : TA(59, 2) = 5199
        TA(60, 1) = 45000000 : TA(60, 2) = 5524
        TA(61, 1) = 50000000 : TA(61, 2) = 5832

        MDB(1, 1) = 125000000 : MDB(1, 2) = 5000000 : MDB(1, 3) = 230
        MDB(2, 1) = 250000000 : MDB(2, 2) = 12500000 : MDB(2, 3) = 402
        MDB(3, 1) = 999999999999.0# : MDB(3, 2) = 25000000 : MDB(3, 3) = 573
        i = 1
        Do
            ' Bounds rise strictly, so the first row whose bound is at least the base is its band.
            ' A base of 3,000 or less, including zero or a negative value, gets 41, and 3,001 gets
            ' 48.
            If TA(i, 1) >= Bemessungsgrundlage Then
                Gebühr = TA(i, 2)
                Exit Sub
            End If
            i = i + 1
        Loop While i <= 61
        If TA(61, 1) = Bemessungsgrundlage Then
            Gebühr = TA(61, 2)
            Exit Sub
        Else
            ' Past the loop the base exceeds 50,000,000, so the fee starts at the top row's 5832
            ' and the bands add to it.
            Gebühr = TA(61, 2)
            ' The first band covers 50,000,000 to 125,000,000. A larger base is charged the full
            ' band, which is 15 steps or 3450, and the code continues.
            If Bemessungsgrundlage <= MDB(1, 1) Then
                c = Bemessungsgrundlage - TA(61, 1)
                ia = 1
            Else
                c = MDB(1, 1) - TA(61, 1)
            End If
            Dim mu = c / MDB(1, 2)
            ' Fix truncates, so raising a fractional quotient rounds up to whole started steps.
            ' For example 2,000,000 / 5,000,000 = 0.4 becomes 1 step of 230.
            If mu <> Fix(mu) Then mu = Fix(mu) + 1
            Dim M = mu * MDB(1, 3)
            Gebühr = Gebühr + M
            ' Stops when the base lay inside this band; otherwise the code goes on to the next
            ' band.
            If ia = 1 Then Exit Sub

            ' The second band runs from 125,000,000 to 250,000,000 in steps of 12,500,000 at 402
            ' each. Example: 130,000,000 gives 5832 + 3450 + 1 × 402 = 9684.
            If Bemessungsgrundlage <= MDB(2, 1) Then
                c = Bemessungsgrundlage - MDB(1, 1)
                ia = 1
            Else
                c = MDB(2, 1) - MDB(1, 1)
            End If
            mu = c / MDB(2, 2)
            If mu <> Fix(mu) Then mu = Fix(mu) + 1
            M = mu * MDB(2, 3)
            Gebühr = Gebühr + M
            If ia = 1 Then Exit Sub

            ' Above 250,000,000, each started step of 25,000,000 adds 573.
            c = Bemessungsgrundlage - MDB(2, 1)
            mu = c / MDB(3, 2)
            If mu <> Fix(mu) Then mu = Fix(mu) + 1
            M = mu * MDB(3, 3)
            Gebühr = Gebühr + M
        End If
    End Sub

    ''' <summary>
    ''' Table C1 has 23 rows from 15,000 to 500,000, then one open band where each started 50,000
    ''' adds 30. Example: 600,000 gives 431 + 2 × 30 = 491, and 520,000 gives 461.
    ''' </summary>
    Public Sub StGebVTabC1_Neu(ByVal Bemessungsgrundlage As Double, ByRef Gebühr As Double, ByVal TA As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim ia, i As Integer
        Dim MDB(1, 3), c As Object
        ' The grid needs rows 1 to 23 and columns 1 and 2. Rows past 23 keep whatever they held
        ' before.
        TA(1, 1) = 15000 : TA(1, 2) = 61
        TA(2, 1) = 17500 : TA(2, 2) = 67
        TA(3, 1) = 20000 : TA(3, 2) = 74
        TA(4, 1) = 22500 : TA(4, 2) = 79
        TA(5, 1) = 25000 : TA(5, 2) = 85
        TA(6, 1) = 30000 : TA(6, 2) = 91
        TA(7, 1) = 35000 : TA(7, 2) = 98
        TA(8, 1) = 40000 : TA(8, 2) = 103
        TA(9, 1) = 45000 : TA(9, 2) = 109
        TA(10, 1) = 50000 : TA(10, 2) = 116
        TA(11, 1) = 62500 : TA(11, 2) = 122
        TA(12, 1) = 75000 : TA(12, 2) = 133
        TA(13, 1) = 87500 : TA(13, 2) = 146
        TA(14, 1) = 100000 : TA(14, 2) = 158
        TA(15, 1) = 125000 : TA(15, 2) = 176
        TA(16, 1) = 150000 : TA(16, 2) = 194
        TA(17, 1) = 200000 : TA(17, 2) = 231
        TA(18, 1) = 250000 : TA(18, 2) = 267
        TA(19, 1) = 300000 : TA(19, 2) = 303
        TA(20, 1) = 350000 : TA(20, 2) = 340
        TA(21, 1) = 400000 : TA(21, 2) = 371
        TA(22, 1) = 450000 : TA(22, 2) = 400
        TA(23, 1) = 500000 : TA(23, 2) = 431

        ' Only row 1 of MDB is used, holding the upper limit, a step width of 50,000 and a fee of
        ' 30 per step.
        MDB(1, 1) = 999999999999.0# : MDB(1, 2) = 50000 : MDB(1, 3) = 30
        i = 1
        Do
            ' A base up to 15,000 gets 61, and each later row covers the range above the previous
            ' bound.
            If TA(i, 1) >= Bemessungsgrundlage Then
                Gebühr = TA(i, 2)
                Exit Sub
            End If
            i = i + 1
        Loop While i <= 23
        If TA(23, 1) = Bemessungsgrundlage Then
            Gebühr = TA(23, 2)
            Exit Sub
        Else
            Gebühr = TA(23, 2)
            ' A base above the cap of 999,999,999,999 is charged only up to the cap.
            If Bemessungsgrundlage <= MDB(1, 1) Then
                c = Bemessungsgrundlage - TA(23, 1)
                ia = 1
            Else
                c = MDB(1, 1) - TA(23, 1)
            End If
            Dim mu = c / MDB(1, 2)
            If mu <> Fix(mu) Then mu = Fix(mu) + 1
            Dim M = mu * MDB(1, 3)
            Gebühr = Gebühr + M
            If ia = 1 Then Exit Sub

        End If
    End Sub

End Module
