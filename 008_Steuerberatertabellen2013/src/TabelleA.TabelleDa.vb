' Computes a fee from a base amount using a two-part scale. For bases up to 1000, the routine
' first writes a step table into columns 1 and 2 of the supplied grid. It then reads the fee from
' the first step whose limit is at or above the base. Above 1000 it starts from the last table fee
' and adds, band by band, a fixed amount for each started unit of the base inside that band, up to
' 12000 and then at one open-ended rate. The result is returned through the ByRef Gebühr, and the
' grid is left changed as a side effect.
Option Strict Off
Option Explicit On

Partial Module TabelleA
    ''' <summary>
    ''' The incoming value of Gebühr is ignored because it is always overwritten before it is read.
    ''' TA must provide rows 1 to 59 and columns 1 and 2, since the routine writes those cells and
    ''' then reads them back.
    ''' </summary>
    Sub StGebVTabDa1(Bemessungsgrundlage As Double, ByRef Gebühr As Double, ByVal TA As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim I As Integer
        ' These are declared without a type, so they are Object variables resolved by late
        ' binding, which Option Strict Off permits. In each Werte row, column 1 is the band's
        ' upper bound, column 2 the unit size and column 3 the amount added per started unit.
        Dim Mehrbetrag, Sockelbetrag, Prozent, Werte(12, 3)
        ' Starts at 0 and is set to 1 in the band that contains the base, so the routine stops
        ' after adding that band's share.
        Dim Stop_Renamed As Integer

        ' Step table: column 1 holds the upper limit of a step, column 2 the fee for any base up
        ' to that limit. The limits must stay ascending because the lookup takes the first row
        ' whose limit reaches the base.
        TA(1, 1) = 40
        TA(1, 2) = 296
        TA(2, 1) = 45
        TA(2, 2) = 317
        TA(3, 1) = 50
        TA(3, 2) = 337
        TA(4, 1) = 55
        TA(4, 2) = 356
        TA(5, 1) = 60
        TA(5, 2) = 375
        TA(6, 1) = 65
        TA(6, 2) = 392
        TA(7, 1) = 70
        TA(7, 2) = 408
        TA(8, 1) = 75
        TA(8, 2) = 423
        TA(9, 1) = 80
        TA(9, 2) = 437
        TA(10, 1) = 85
        TA(10, 2) = 450
        TA(11, 1) = 90
        TA(11, 2) = 462
        TA(12, 1) = 95
        TA(12, 2) = 472
        TA(13, 1) = 100
        TA(13, 2) = 482
        TA(14, 1) = 110
        TA(14, 2) = 506
        TA(15, 1) = 120
        TA(15, 2) = 529
        TA(16, 1) = 130
        TA(16, 2) = 551
        TA(17, 1) = 140
        TA(17, 2) = 573
        TA(18, 1) = 150
        TA(18, 2) = 595
        TA(19, 1) = 160
        TA(19, 2) = 616
        TA(20, 1) = 170
        TA(20, 2) = 636
        TA(21, 1) = 180
        TA(21, 2) = 656
        TA(22, 1) = 190
        TA(22, 2) = 675
        TA(23, 1) = 200
        TA(23, 2) = 694
        TA(24, 1) = 210
        TA(24, 2) = 712
        TA(25, 1) = 220
        TA(25, 2) = 730
        TA(26, 1) = 230
        TA(26, 2) = 748
        TA(27, 1) = 240
        TA(27, 2) = 764
        TA(28, 1) = 250
        TA(28, 2) = 780
        TA(29, 1) = 260
        TA(29, 2) = 796
        TA(30, 1) = 270
        TA(30, 2) = 811
        TA(31, 1) = 280
        TA(31, 2) = 825
        TA(32, 1) = 290
        TA(32, 2) = 839
        TA(33, 1) = 300
        TA(33, 2) = 852
        TA(34, 1) = 320
        TA(34, 2) = 880
        TA(35, 1) = 340
        TA(35, 2) = 908
        TA(36, 1) = 360
        TA(36, 2) = 935
        TA(37, 1) = 380
        TA(37, 2) = 961
        TA(38, 1) = 400
        TA(38, 2) = 987
        TA(39, 1) = 420
        TA(39, 2) = 1012
        TA(40, 1) = 440
        TA(40, 2) = 1037
        TA(41, 1) = 460
        TA(41, 2) = 1061
        TA(42, 1) = 480
        TA(42, 2) = 1084
        TA(43, 1) = 500
        TA(43, 2) = 1107
        TA(44, 1) = 520
        TA(44, 2) = 1130
        TA(45, 1) = 540
        TA(45, 2) = 1152
        TA(46, 1) = 560
        TA(46, 2) = 1173
        TA(47, 1) = 580
        TA(47, 2) = 1194
        TA(48, 1) = 600
        TA(48, 2) = 1215
        TA(49, 1) = 620
        TA(49, 2) = 1235
        TA(50, 1) = 640
        TA(50, 2) = 1254
        TA(51, 1) = 660
        TA(51, 2) = 1273
        TA(52, 1) = 680
        TA(52, 2) = 1291
        TA(53, 1) = 700
        TA(53, 2) = 1309
        TA(54, 1) = 750
        TA(54, 2) = 1349
        TA(55, 1) = 800
        TA(55, 2) = 1385
        TA(56, 1) = 850
        TA(56, 2) = 1415
        TA(57, 1) = 900
        TA(57, 2) = 1441
        TA(58, 1) = 950
        TA(58, 2) = 1462
        TA(59, 1) = 1000
        TA(59, 2) = 1478

        ' The bands continue from the table end at 1000: band 1 covers 1000 to 2000, band 2 covers
        ' 2000 to 3000, and so on up to 12000, each with a unit size of 1.
        Werte(1, 1) = 2000
        Werte(1, 2) = 1
        Werte(1, 3) = 1.35
        Werte(2, 1) = 3000
        Werte(2, 2) = 1
        Werte(2, 3) = 1.23
        Werte(3, 1) = 4000
        Werte(3, 2) = 1
        Werte(3, 3) = 1.1
        Werte(4, 1) = 5000
        Werte(4, 2) = 1
        Werte(4, 3) = 0.98
        Werte(5, 1) = 6000
        Werte(5, 2) = 1
        Werte(5, 3) = 0.86
        Werte(6, 1) = 7000
        Werte(6, 2) = 1
        Werte(6, 3) = 0.74
        Werte(7, 1) = 8000
        Werte(7, 2) = 1
        Werte(7, 3) = 0.61
        Werte(8, 1) = 9000
        Werte(8, 2) = 1
        Werte(8, 3) = 0.49
        Werte(9, 1) = 10000
        Werte(9, 2) = 1
        Werte(9, 3) = 0.36
        Werte(10, 1) = 11000
        Werte(10, 2) = 1
        Werte(10, 3) = 0.24
        Werte(11, 1) = 12000
        Werte(11, 2) = 1
        Werte(11, 3) = 0.12
        Werte(12, 1) = 9999999999999.0#
        Werte(12, 2) = 1
        Werte(12, 3) = 0.12

        ' Linear scan in which a base between two limits gets the higher step's fee. For example,
        ' 41 falls to row 2 (limit 45) and yields 317, while zero or negative bases stop at row 1
        ' and yield 296.
        For I = 1 To 59
            If TA(I, 1) >= Bemessungsgrundlage Then
                Gebühr = TA(I, 2)
                Exit Sub
            End If
        Next

        ' A base equal to 1000 has already returned inside the loop, so this test is reached only
        ' with a base above 1000.
        If TA(59, 1) = Bemessungsgrundlage Then
            Gebühr = TA(59, 2)
            Exit Sub
        End If

        ' From here the base exceeds 1000, and each block adds one band's share on top of the 1478
        ' from the last table row.
        Gebühr = TA(59, 2)
        ' If the base ends in this band, only the part above 1000 counts and the flag ends the
        ' calculation after this block. Otherwise the full band width of 1000 is counted and the
        ' next band follows.
        If Bemessungsgrundlage <= Werte(1, 1) Then
            Mehrbetrag = Bemessungsgrundlage - TA(59, 1)
            Stop_Renamed = 1
        Else
            Mehrbetrag = Werte(1, 1) - TA(59, 1)
        End If
        ' Converts the amount into units of the band's unit size.
        Prozent = Mehrbetrag / Werte(1, 2)
        ' Rounds the unit count up, so a partial unit is charged as a whole one. Example: a base
        ' of 1500.5 gives Mehrbetrag 500.5, Prozent 501 and Sockelbetrag 501 × 1.35 = 676.35, for
        ' a fee of 1478 + 676.35 = 2154.35.
        If Prozent <> Fix(Prozent) Then
            Prozent = Fix(Prozent) + 1
        End If
        Sockelbetrag = Prozent * Werte(1, 3)
        Gebühr = Gebühr + Sockelbetrag
        ' Leaving here returns the table fee plus every band up to and including the one that
        ' contains the base.
        If Stop_Renamed = 1 Then
            Exit Sub
        End If

        ' Same pattern for the next band, measured from the previous band's upper bound. Example:
        ' a base of 2500 gets 1000 × 1.35 = 1350 from band 1 and 500 × 1.23 = 615 here, for a fee
        ' of 1478 + 1350 + 615 = 3443.
        If Bemessungsgrundlage <= Werte(2, 1) Then
            Mehrbetrag = Bemessungsgrundlage - Werte(1, 1)
            Stop_Renamed = 1
        Else
            Mehrbetrag = Werte(2, 1) - Werte(1, 1)
        End If
        Prozent = Mehrbetrag / Werte(2, 2)
        If Prozent <> Fix(Prozent) Then
            Prozent = Fix(Prozent) + 1
        End If
        Sockelbetrag = Prozent * Werte(2, 3)
        Gebühr = Gebühr + Sockelbetrag
        If Stop_Renamed = 1 Then
            Exit Sub
        End If

        If Bemessungsgrundlage <= Werte(3, 1) Then
            Mehrbetrag = Bemessungsgrundlage - Werte(2, 1)
            Stop_Renamed = 1
        Else
            Mehrbetrag = Werte(3, 1) - Werte(2, 1)
        End If
        Prozent = Mehrbetrag / Werte(3, 2)
        If Prozent <> Fix(Prozent) Then
            Prozent = Fix(Prozent) + 1
        End If
        Sockelbetrag = Prozent * Werte(3, 3)
        Gebühr = Gebühr + Sockelbetrag
        If Stop_Renamed = 1 Then
            Exit Sub
        End If

        If Bemessungsgrundlage <= Werte(4, 1) Then
            Mehrbetrag = Bemessungsgrundlage - Werte(3, 1)
            Stop_Renamed = 1
        Else
            Mehrbetrag = Werte(4, 1) - Werte(3, 1)
        End If
        Prozent = Mehrbetrag / Werte(4, 2)
        If Prozent <> Fix(Prozent) Then
            Prozent = Fix(Prozent) + 1
        End If
        Sockelbetrag = Prozent * Werte(4, 3)
        Gebühr = Gebühr + Sockelbetrag
        If Stop_Renamed = 1 Then
            Exit Sub
        End If

        If Bemessungsgrundlage <= Werte(5, 1) Then
            Mehrbetrag = Bemessungsgrundlage - Werte(4, 1)
            Stop_Renamed = 1
        Else
            Mehrbetrag = Werte(5, 1) - Werte(4, 1)
        End If
        Prozent = Mehrbetrag / Werte(5, 2)
        If Prozent <> Fix(Prozent) Then
            Prozent = Fix(Prozent) + 1
        End If
        Sockelbetrag = Prozent * Werte(5, 3)
        Gebühr = Gebühr + Sockelbetrag
        If Stop_Renamed = 1 Then
            Exit Sub
        End If

        If Bemessungsgrundlage <= Werte(6, 1) Then
            Mehrbetrag = Bemessungsgrundlage - Werte(5, 1)
            Stop_Renamed = 1
        Else
            Mehrbetrag = Werte(6, 1) - Werte(5, 1)
        End If
        Prozent = Mehrbetrag / Werte(6, 2)
        If Prozent <> Fix(Prozent) Then
            Prozent = Fix(Prozent) + 1
        End If
        Sockelbetrag = Prozent * Werte(6, 3)
        Gebühr = Gebühr + Sockelbetrag
        If Stop_Renamed = 1 Then
            Exit Sub
        End If

        If Bemessungsgrundlage <= Werte(7, 1) Then
            Mehrbetrag = Bemessungsgrundlage - Werte(6, 1)
            Stop_Renamed = 1
        Else
            Mehrbetrag = Werte(7, 1) - Werte(6, 1)
        End If
        Prozent = Mehrbetrag / Werte(7, 2)
        If Prozent <> Fix(Prozent) Then
            Prozent = Fix(Prozent) + 1
        End If
        Sockelbetrag = Prozent * Werte(7, 3)
        Gebühr = Gebühr + Sockelbetrag
        If Stop_Renamed = 1 Then
            Exit Sub
        End If

        If Bemessungsgrundlage <= Werte(8, 1) Then
            Mehrbetrag = Bemessungsgrundlage - Werte(7, 1)
            Stop_Renamed = 1
        Else
            Mehrbetrag = Werte(8, 1) - Werte(7, 1)
        End If
        Prozent = Mehrbetrag / Werte(8, 2)
        If Prozent <> Fix(Prozent) Then
            Prozent = Fix(Prozent) + 1
        End If
        Sockelbetrag = Prozent * Werte(8, 3)
        Gebühr = Gebühr + Sockelbetrag
        If Stop_Renamed = 1 Then
            Exit Sub
        End If

        If Bemessungsgrundlage <= Werte(9, 1) Then
            Mehrbetrag = Bemessungsgrundlage - Werte(8, 1)
            Stop_Renamed = 1
        Else
            Mehrbetrag = Werte(9, 1) - Werte(8, 1)
        End If
        Prozent = Mehrbetrag / Werte(9, 2)
        If Prozent <> Fix(Prozent) Then
            Prozent = Fix(Prozent) + 1
        End If
        Sockelbetrag = Prozent * Werte(9, 3)
        Gebühr = Gebühr + Sockelbetrag
        If Stop_Renamed = 1 Then
            Exit Sub
        End If

        If Bemessungsgrundlage <= Werte(10, 1) Then
            Mehrbetrag = Bemessungsgrundlage - Werte(9, 1)
            Stop_Renamed = 1
        Else
            Mehrbetrag = Werte(10, 1) - Werte(9, 1)
        End If
        Prozent = Mehrbetrag / Werte(10, 2)
        If Prozent <> Fix(Prozent) Then
            Prozent = Fix(Prozent) + 1
        End If
        Sockelbetrag = Prozent * Werte(10, 3)
        Gebühr = Gebühr + Sockelbetrag
        If Stop_Renamed = 1 Then
            Exit Sub
        End If

        ' Last bounded band, from 11000 to 12000, charged at 0.12 per started unit.
        If Bemessungsgrundlage <= Werte(11, 1) Then
            Mehrbetrag = Bemessungsgrundlage - Werte(10, 1)
            Stop_Renamed = 1
        Else
            Mehrbetrag = Werte(11, 1) - Werte(10, 1)
        End If
        Prozent = Mehrbetrag / Werte(10, 2)
        If Prozent <> Fix(Prozent) Then
            Prozent = Fix(Prozent) + 1
        End If
        Sockelbetrag = Prozent * Werte(11, 3)
        Gebühr = Gebühr + Sockelbetrag
        If Stop_Renamed = 1 Then
            Exit Sub
        End If

        ' Reached only for bases above 12000, after all eleven bands have added their full share
        ' of 8080 in total, giving 9558 at exactly 12000. Everything above 12000 is charged at
        ' 0.12 per started unit with no upper limit. For example, a base of 12000.2 adds one unit
        ' and yields 9558.12.
        Mehrbetrag = Bemessungsgrundlage - Werte(11, 1)
        Prozent = Mehrbetrag / Werte(12, 2)
        If Prozent <> Fix(Prozent) Then
            Prozent = Fix(Prozent) + 1
        End If
        Sockelbetrag = Prozent * Werte(12, 3)
        Gebühr = Gebühr + Sockelbetrag

    End Sub
End Module
