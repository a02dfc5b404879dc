''' <summary>
''' Every table is built as a local array on each call, and nothing is kept between calls, so the
''' routines share no state. The Object-typed tables and locals rely on late binding, so this module
''' only compiles with Option Strict Off.
''' </summary>
Module Tafeln

    ''' <summary>
    ''' Rounds zahl in place to Kommastellen decimal places. It scales up, adds half a unit carrying
    ''' the sign of zahl, cuts with Fix and scales back. Example with 3 places: 12.3456 becomes
    ''' 12345.6, then 12346.1, Fix gives 12346, and the result is 12.346.
    ''' </summary>
    Sub runden2(ByRef zahl As Double, ByVal Kommastellen As Integer)
        ' faktor and vorzeichen are Decimal, and the product is taken as Decimal, so a half that a
        ' Double stores just below it still rounds up. NaN and infinities stay as they are.
        If Double.IsNaN(zahl) Or Double.IsInfinity(zahl) Then Exit Sub
        ' vorzeichen only ever holds -1 or 1. faktor is the power of ten that moves the kept
        ' digits in front of the decimal point, so 3 places give 1000.
        Dim faktor, vorzeichen As Decimal

        ' Zero counts as positive. zahl = 0 gives vorzeichen = 1 and Fix(0.5) = 0, so the result
        ' is 0. A negative zero also fails this test and comes back as 0.
        If zahl < 0.0 Then
            ' The Double literal is converted to Decimal on assignment. Example with 3 places on
            ' the negative side: -2.0005 becomes -2000.5, adding -0.5 gives -2001.0, Fix keeps
            ' -2001 and the result is -2.001. Halves therefore move away from zero for both signs.
            vorzeichen = -1.0
        Else
            vorzeichen = 1.0
        End If
        ' 10 ^ Kommastellen is evaluated as a Double before CDec. With 3 it gives 1000, and with 0
        ' it gives 1, which rounds to whole numbers. A negative Kommastellen gives a fraction such
        ' as 0.1 for -1, which rounds to tens: 123 becomes 12.3, then 12.8, Fix gives 12, and the
        ' result is 120. Decimal reaches only about 7.9E28, so a Kommastellen above 28, or a zahl
        ' whose scaled value passes that range, raises an OverflowException instead of returning.
        faktor = CDec(10 ^ Kommastellen)
        ' vorzeichen makes the 0.5 offset follow the sign of zahl.
        ' Fix cuts off the fraction toward zero for either sign, so the 0.5 added decides the
        ' direction.
        ' zahl is ByRef, so the caller's variable is overwritten. When an Object local is passed,
        ' as h in Tabelle3, it is converted to Double and the rounded value is written back.
        zahl = CDbl(Fix(CDec(zahl) * faktor + 0.5D * vorzeichen) / faktor)
    End Sub


    ''' <summary>
    ''' Returns in Faktor the factor for a term of Jahre whole years plus Monate and Tage, read from
    ''' the 101-row table below. Between adjacent years it interpolates linearly. The table is
    ''' rebuilt on every call and nothing is kept between calls.
    ''' </summary>
    Sub tabelle1(ByVal Jahre As Integer, ByVal Monate As Integer, ByVal Tage As Integer, ByRef Faktor As Double)
        'Abzinsung (Anlage 9)
        Dim dif As Object
        ' ya holds the row for the whole years and yb the row one year further on. dif, h and the
        ' sum are computed from these Object values by late binding, and the assignment to Faktor
        ' turns the final Object result into a Double.
        Dim ya As Object
        Dim yb As Object
        Dim h As Object

        ' Rows are whole remaining years from 0 to 100, and the values fall as the years rise. For
        ' Monate 0 to 11 and Tage 0 to 29 the share stays below 1, so the result lies between
        ' tab(Jahre) and tab(Jahre + 1).
        Dim tab(100) As Object
        ' Row 0 is filled here, unlike in the capitalisation routines below, so Jahre = 0 with
        ' Monate = 0 returns exactly 1. With Jahre = 0 and Monate = 6 the step runs toward tab(1):
        ' taking dif as 0.948 − 1 = −0.052, h is 0.5 × −0.052 = −0.026 before rounding.
        tab(0) = 1
        tab(1) = 0.948
        tab(2) = 0.898
        tab(3) = 0.852
        tab(4) = 0.807
        tab(5) = 0.765
        tab(6) = 0.725
        tab(7) = 0.687
        tab(8) = 0.652
        tab(9) = 0.618
        tab(10) = 0.585
        tab(11) = 0.555
        tab(12) = 0.526
        tab(13) = 0.499
        tab(14) = 0.473
        tab(15) = 0.448
        tab(16) = 0.425
        tab(17) = 0.402
        tab(18) = 0.381
        tab(19) = 0.362
        tab(20) = 0.343
        tab(21) = 0.325
        tab(22) = 0.308
        tab(23) = 0.292
        tab(24) = 0.277
        tab(25) = 0.262
        tab(26) = 0.249
        tab(27) = 0.236
        tab(28) = 0.223
        tab(29) = 0.212
        tab(30) = 0.201
        tab(31) = 0.19
        tab(32) = 0.18
        tab(33) = 0.171
        tab(34) = 0.162
        tab(35) = 0.154
        tab(36) = 0.146
        tab(37) = 0.138
        tab(38) = 0.131
        tab(39) = 0.124
        tab(40) = 0.117
        tab(41) = 0.111
        tab(42) = 0.106
        tab(43) = 0.1
        tab(44) = 0.095
        tab(45) = 0.09
        tab(46) = 0.085
        tab(47) = 0.081
        tab(48) = 0.077
        tab(49) = 0.073
        tab(50) = 0.069
        tab(51) = 0.065
        tab(52) = 0.062
        tab(53) = 0.059
        tab(54) = 0.056
        tab(55) = 0.053
        tab(56) = 0.05
        tab(57) = 0.047
        tab(58) = 0.045
        tab(59) = 0.042
        tab(60) = 0.04
        tab(61) = 0.038
        tab(62) = 0.036
        tab(63) = 0.034
        tab(64) = 0.032
        tab(65) = 0.031
        tab(66) = 0.029
        tab(67) = 0.028
        tab(68) = 0.026
        tab(69) = 0.025
        tab(70) = 0.024
        tab(71) = 0.022
        tab(72) = 0.021
        tab(73) = 0.02
        tab(74) = 0.019
        tab(75) = 0.018
        tab(76) = 0.017
        tab(77) = 0.016
        tab(78) = 0.015
        ' Rows 78 and 79 hold the same value. Where neighbouring rows match, dif is 0. Jahre = 78
        ' with any Monate therefore leaves h at 0, and the sum is 0.015 before the last runden
        ' call.
        tab(79) = 0.015
        tab(80) = 0.014
        tab(81) = 0.013
        tab(82) = 0.012
        tab(83) = 0.012
        tab(84) = 0.011
        tab(85) = 0.011
        tab(86) = 0.01
        tab(87) = 0.009
        tab(88) = 0.009
        tab(89) = 0.009
        ' Rows 90 and 91 are equal, and so are rows 92 to 94 and rows 95 to 97. Jahre = 90, 92,
        ' 93, 95 and 96 therefore give dif = 0, and the part-year share adds nothing at those
        ' steps.
        tab(90) = 0.008
        tab(91) = 0.008
        tab(92) = 0.007
        tab(93) = 0.007
        tab(94) = 0.007
        tab(95) = 0.006
        tab(96) = 0.006
        tab(97) = 0.006
        tab(98) = 0.005
        tab(99) = 0.005
        ' From row 98 on the value no longer changes. Jahre = 98 and 99 give dif = 0, and Jahre =
        ' 100 gives it through Math.Min, so with the clamp below every term from 98 years up ends
        ' at 0.005 before the last runden call.
        tab(100) = 0.005

        ' A negative Jahre is treated as 0, which reads tab(0) = 1. Jahre is ByVal, so neither
        ' clamp reaches the caller. Only this routine raises the lower end; the other routines
        ' here index with Jahre as passed.
        If Jahre < 0 Then
            ' With a non-zero Monate, a negative Jahre interpolates from row 0 toward row 1 and
            ' gives the same result as Jahre = 0.
            Jahre = 0
        End If

        ' From 100 years up, the row for 100 years is read.
        If Jahre > 100 Then
            ' Example: Jahre = 120 with Monate = 6 becomes Jahre = 100. yb is then also tab(100),
            ' so dif = 0 and the sum is 0.005 before the last runden call.
            Jahre = 100
        End If

        ' Both clamps run before this read, so the index lies between 0 and 100 and ya cannot fall
        ' outside the array.
        ya = tab(Jahre)

        ' Only a non-zero Monate starts the interpolation. With Monate = 0 the whole-year value is
        ' returned and Tage is never read, even when it is non-zero. The same test guards both yb
        ' and the calculation below, and the two tests must stay alike.
        If Monate <> 0 Then
            ' Math.Min stops Jahre + 1 at 100, because row 101 does not exist. At Jahre = 100, yb
            ' equals ya and the months add nothing.
            yb = tab(Math.Min(Jahre + 1, 100))
        Else
            yb = ya
        End If

        ' Monate and Tage are not range-checked. Monate = 12 gives a share of 1, which lands
        ' exactly on tab(Jahre + 1) before rounding. Larger or negative values move the result
        ' outside the two rows, because nothing clamps the share.
        If Monate <> 0 Then
            'Differenz errechnen
            dif = yb - ya
            ' runden is called with 3 on the difference, then on the weighted share, then on the
            ' sum, in that order. tabelle2, Tabelle3 and Anlage9a apply runden or runden2 to other
            ' subsets of these three steps. The routines therefore cannot replace one another even
            ' where their tables agree. Moving or dropping one of these calls changes which
            ' intermediate values pass through it, and that can change the result.
            runden(dif, 3)
            ' The part-year share counts each month as a twelfth and each day as 1/360 of a year.
            ' Monate = 6 and Tage = 15 therefore give 0.5 + 0.041667 = 0.541667 of the step to the
            ' next whole year. Example: Jahre = 5, Monate = 6, Tage = 0 gives dif = 0.725 − 0.765
            ' = −0.040 and h = 0.5 × −0.040 = −0.020, so Faktor is 0.765 − 0.020 = 0.745. This
            ' table falls with the years, so dif and h are negative here and runden receives
            ' negative values.
            h = ((Monate / 12) + (Tage / 360)) * dif
            ' h is rounded before the addition. The sum therefore adds two values that have each
            ' already gone through runden, and the last call then works on that sum.
            runden(h, 3)
            ' ya + h is a late-bound Object sum. Assigning it to the ByRef Double converts it, so
            ' the caller always receives a Double.
            Faktor = ya + h
            runden(Faktor, 3)
        Else
            ' The whole-year branch hands the stored row value straight to Faktor without any
            ' runden call, so table entries come back exactly as written.
            Faktor = ya
        End If

    End Sub

    ''' <summary>
    ''' Capitalisation lookup by remaining term with up to 150 rows. It uses the same month and day
    ''' share as tabelle1, but rounds different steps. The values rise with the years and level off
    ''' toward the end.
    ''' </summary>
    Sub tabelle2(ByVal Jahre As Integer, ByVal Monate As Integer, ByVal Tage As Integer, ByRef Faktor As Double)
        'Kapitalisierung (Anlage 9)
        Dim h As Object
        ' dif, ya and yb have the same roles as in tabelle1: the difference between two rows, the
        ' whole-year row and the next row.
        Dim dif As Object
        Dim ya As Object
        Dim yb As Object

        ' tab(0) is never assigned. Jahre = 0 with Monate = 0 therefore yields Faktor = 0, because
        ' Nothing converts to 0 as a Double. Rows 1 to 101 hold the same values as Anlage9a; the
        ' two routines diverge from row 102 on.
        Dim tab(150) As Object
        ' Row 1 is the first filled row. Jahre = 0 with Monate = 6 therefore interpolates from the
        ' empty row 0, read as 0, toward 0.974. Taking dif as 0.974, h is 0.5 × 0.974 = 0.487.
        tab(1) = 0.974
        tab(2) = 1.897
        tab(3) = 2.772
        tab(4) = 3.602
        tab(5) = 4.388
        tab(6) = 5.133
        tab(7) = 5.839
        tab(8) = 6.509
        tab(9) = 7.143
        tab(10) = 7.745
        tab(11) = 8.315
        tab(12) = 8.856
        tab(13) = 9.368
        tab(14) = 9.853
        tab(15) = 10.314
        tab(16) = 10.75
        tab(17) = 11.163
        tab(18) = 11.555
        tab(19) = 11.927
        tab(20) = 12.279
        tab(21) = 12.613
        tab(22) = 12.929
        tab(23) = 13.229
        tab(24) = 13.513
        tab(25) = 13.783
        tab(26) = 14.038
        tab(27) = 14.28
        tab(28) = 14.51
        tab(29) = 14.727
        tab(30) = 14.933
        tab(31) = 15.129
        tab(32) = 15.314
        tab(33) = 15.49
        tab(34) = 15.656
        tab(35) = 15.814
        tab(36) = 15.963
        tab(37) = 16.105
        tab(38) = 16.239
        tab(39) = 16.367
        tab(40) = 16.487
        tab(41) = 16.602
        tab(42) = 16.71
        tab(43) = 16.813
        tab(44) = 16.91
        tab(45) = 17.003
        tab(46) = 17.09
        tab(47) = 17.173
        tab(48) = 17.252
        tab(49) = 17.326
        tab(50) = 17.397
        tab(51) = 17.464
        tab(52) = 17.528
        tab(53) = 17.588
        tab(54) = 17.645
        tab(55) = 17.699
        tab(56) = 17.75
        tab(57) = 17.799
        tab(58) = 17.845
        tab(59) = 17.888
        tab(60) = 17.93
        tab(61) = 17.969
        tab(62) = 18.006
        tab(63) = 18.041
        tab(64) = 18.075
        tab(65) = 18.106
        tab(66) = 18.136
        tab(67) = 18.165
        tab(68) = 18.192
        tab(69) = 18.217
        tab(70) = 18.242
        tab(71) = 18.264
        tab(72) = 18.286
        tab(73) = 18.307
        tab(74) = 18.326
        tab(75) = 18.345
        tab(76) = 18.362
        tab(77) = 18.379
        tab(78) = 18.395
        tab(79) = 18.41
        tab(80) = 18.424
        tab(81) = 18.437
        tab(82) = 18.45
        tab(83) = 18.462
        tab(84) = 18.474
        tab(85) = 18.485
        tab(86) = 18.495
        tab(87) = 18.505
        tab(88) = 18.514
        tab(89) = 18.523
        tab(90) = 18.531
        tab(91) = 18.539
        tab(92) = 18.546
        tab(93) = 18.553
        tab(94) = 18.56
        tab(95) = 18.566
        tab(96) = 18.572
        tab(97) = 18.578
        tab(98) = 18.583
        tab(99) = 18.589
        tab(100) = 18.593
        tab(101) = 18.598
        tab(102) = 18.602
        tab(103) = 18.607
        tab(104) = 18.611
        tab(105) = 18.614
        tab(106) = 18.618
        tab(107) = 18.621
        tab(108) = 18.624
        tab(109) = 18.627
        tab(110) = 18.63
        tab(111) = 18.633
        tab(112) = 18.635
        tab(113) = 18.638
        tab(114) = 18.64
        tab(115) = 18.642
        tab(116) = 18.644
        tab(117) = 18.646
        tab(118) = 18.648
        tab(119) = 18.65
        tab(120) = 18.652
        tab(121) = 18.653
        tab(122) = 18.655
        tab(123) = 18.656
        tab(124) = 18.657
        tab(125) = 18.659
        tab(126) = 18.66
        tab(127) = 18.661
        tab(128) = 18.662
        tab(129) = 18.663
        tab(130) = 18.664
        tab(131) = 18.665
        tab(132) = 18.666
        tab(133) = 18.667
        tab(134) = 18.668
        tab(135) = 18.668
        tab(136) = 18.669
        tab(137) = 18.67
        tab(138) = 18.67
        tab(139) = 18.671
        tab(140) = 18.671
        tab(141) = 18.672
        tab(142) = 18.672
        tab(143) = 18.673
        tab(144) = 18.673
        tab(145) = 18.674
        tab(146) = 18.674
        tab(147) = 18.675
        tab(148) = 18.675
        tab(149) = 18.675
        ' The last rows repeat values in pairs and threes, such as 18.675 in rows 147 to 149.
        ' Jahre = 147 and 148 therefore give a row difference of 0, while Jahre = 149 steps by
        ' 0.001 to 18.676.
        tab(150) = 18.676

        ' Only the upper end is clamped. From 150 years on, the last row (18.676) is used.
        If Jahre > 150 Then
            ' Jahre must be 0 or more here. There is no lower clamp as in tabelle1, and a negative
            ' index raises IndexOutOfRangeException.
            Jahre = 150
        End If
        ' After the clamp the index is at most 150, and ya is empty only for Jahre = 0.
        ya = tab(Jahre)

        If Monate <> 0 Then
            ' Math.Min keeps the next row at 150. Example: Jahre = 149 with Monate = 6 reads yb =
            ' 18.676 and ya = 18.675, a row difference of 0.001.
            yb = tab(Math.Min(Jahre + 1, 150))
        Else
            yb = ya
        End If

        ' The share is Monate / 12 plus Tage / 360, as in tabelle1. The / operator gives a Double
        ' even though both operands are Integer, so 6 / 12 is 0.5 and not 0.
        If Monate <> 0 Then
            'Differenz errechnen
            dif = yb - ya
            ' dif is rounded before it is weighted, so h is computed from the rounded row
            ' difference.
            runden(dif, 3)
            'Rest errechnen
            h = ((Monate / 12) + (Tage / 360)) * dif
            ' Unlike tabelle1, the weighted share h is not passed to runden here; only dif and the
            ' sum are. Example: Jahre = 10, Monate = 6, Tage = 15 gives dif = 8.315 − 7.745 =
            ' 0.570 and h = 0.541667 × 0.570 = 0.30875. The sum is 8.05375 before the final runden
            ' call.
            Faktor = ya + h
            runden(Faktor, 3)
        Else
            ' The whole-year case returns the row as written, for example 18.676 for any Jahre
            ' from 150 up, with no runden call.
            Faktor = ya

        End If

    End Sub

    ''' <summary>
    ''' Same lookup and interpolation as tabelle2, over a 100-row table with its own values. As in
    ''' tabelle2, tab(0) is never assigned, so Jahre = 0 with Monate = 0 gives 0.
    ''' </summary>
    Sub Tabelle3(ByVal Jahre As Integer, ByVal Monate As Integer, ByVal Tage As Integer, ByRef Faktor As Double)
        'Kapitalisierungstabelle (Anlage 9 BewG)
        Dim h As Object
        Dim dif As Object
        Dim ya As Object
        Dim yb As Object

        ' Index 0 exists but stays empty, and rows 1 to 100 are filled. The values rise with the
        ' years throughout, so dif is never negative here, and Jahre = 0 with Monate = 6
        ' interpolates from 0 toward 0.487.
        Dim tab(100) As Object
        tab(1) = 0.487
        tab(2) = 0.949
        tab(3) = 1.394
        tab(4) = 1.824
        tab(5) = 2.24
        tab(6) = 2.641
        tab(7) = 3.028
        tab(8) = 3.402
        tab(9) = 3.764
        tab(10) = 4.113
        tab(11) = 4.451
        tab(12) = 4.777
        tab(13) = 5.093
        tab(14) = 5.398
        tab(15) = 5.694
        tab(16) = 5.979
        tab(17) = 6.255
        tab(18) = 6.523
        tab(19) = 6.782
        tab(20) = 7.032
        tab(21) = 7.275
        tab(22) = 7.51
        tab(23) = 7.737
        tab(24) = 7.957
        tab(25) = 8.171
        tab(26) = 8.378
        tab(27) = 8.578
        tab(28) = 8.773
        tab(29) = 8.961
        tab(30) = 9.144
        tab(31) = 9.322
        tab(32) = 9.494
        tab(33) = 9.661
        tab(34) = 9.823
        tab(35) = 9.98
        tab(36) = 10.133
        tab(37) = 10.281
        tab(38) = 10.425
        tab(39) = 10.565
        tab(40) = 10.701
        tab(41) = 10.833
        tab(42) = 10.961
        tab(43) = 11.086
        tab(44) = 11.207
        tab(45) = 11.325
        tab(46) = 11.44
        tab(47) = 11.551
        tab(48) = 11.66
        tab(49) = 11.766
        tab(50) = 11.869
        tab(51) = 11.969
        tab(52) = 12.066
        tab(53) = 12.161
        tab(54) = 12.254
        tab(55) = 12.344
        tab(56) = 12.432
        tab(57) = 12.517
        tab(58) = 12.601
        tab(59) = 12.682
        tab(60) = 12.762
        tab(61) = 12.839
        tab(62) = 12.914
        tab(63) = 12.988
        tab(64) = 13.06
        tab(65) = 13.13
        tab(66) = 13.199
        tab(67) = 13.265
        tab(68) = 13.331
        tab(69) = 13.395
        tab(70) = 13.457
        tab(71) = 13.518
        tab(72) = 13.577
        tab(73) = 13.635
        tab(74) = 13.692
        tab(75) = 13.748
        tab(76) = 13.802
        tab(77) = 13.855
        tab(78) = 13.907
        tab(79) = 13.958
        tab(80) = 14.008
        tab(81) = 14.056
        tab(82) = 14.104
        tab(83) = 14.151
        tab(84) = 14.196
        tab(85) = 14.241
        tab(86) = 14.285
        tab(87) = 14.328
        tab(88) = 14.37
        tab(89) = 14.411
        tab(90) = 14.451
        tab(91) = 14.491
        tab(92) = 14.53
        tab(93) = 14.568
        tab(94) = 14.605
        tab(95) = 14.641
        tab(96) = 14.677
        tab(97) = 14.713
        tab(98) = 14.747
        tab(99) = 14.781
        tab(100) = 14.814

        ' Only the upper end is clamped; from 100 years on, row 100 (14.814) is read.
        If Jahre > 100 Then
            ' Example: Jahre = 130 with Monate = 0 returns 14.814. With Monate = 6 the next row is
            ' also row 100, so dif = 0 and runden2 receives h = 0, which it leaves at 0 because
            ' Fix(0.5) is 0.
            Jahre = 100
        End If

        ' This routine has no lower clamp either. Jahre must not be negative, because a negative
        ' index lies outside the array and raises IndexOutOfRangeException.
        ya = tab(Jahre)

        If Monate <> 0 Then
            ' Math.Min keeps the next row inside the 100-row array, so Jahre = 100 pairs row 100
            ' with itself.
            yb = tab(Math.Min(Jahre + 1, 100))
        Else
            yb = ya
        End If

        If Monate <> 0 Then
            'Differenz errechnen
            dif = yb - ya
            ' dif goes through runden while h goes through runden2, so two different rounding
            ' routines shape one result in this routine.
            runden(dif, 3)

            'Rest errechnen
            h = ((Monate / 12) + (Tage / 360)) * dif

            ' Here h goes through runden2, while dif and the sum still go through runden. Example:
            ' Jahre = 2, Monate = 3, Tage = 0 gives dif = 1.394 − 0.949 = 0.445 and h = 0.25 ×
            ' 0.445 = 0.11125. runden2 computes 111.25 + 0.5 = 111.75, and Fix gives 111, so h
            ' becomes 0.111. The sum before the final runden call is 0.949 + 0.111 = 1.060.
            runden2(h, 3)

            ' An example with Tage: Jahre = 2, Monate = 3, Tage = 18 gives a share of 0.25 + 0.05
            ' = 0.3. Taking dif as 0.445, h is 0.1335, and runden2 computes 133.5 + 0.5 = 134, so
            ' h becomes 0.134. The sum here is 0.949 + 0.134 = 1.083 before the final runden call.
            Faktor = ya + h
            runden(Faktor, 3)
        Else
            ' Example: Jahre = 40 with Monate = 0 returns 10.701 as written, and any Tage is
            ' ignored.
            Faktor = ya
        End If

    End Sub

    ''' <summary>
    ''' Two-way table with rows for whole years 1 to 100 and columns for interest steps. Jahre may
    ''' carry a fraction, which selects two rows; Zins selects two columns. The array has room for 9
    ''' columns, but only columns 1 to 5 are filled, and Kl and Kl2 never exceed 5 in this routine.
    ''' </summary>
    Sub tabelle4(ByVal Jahre As Double, ByVal Zins As Double, ByRef Faktor As Double)
        'Abzinsungstabelle Anlage zu § 13 Abs. 1 Satz 2 ErbStG
        Dim tab(100, 9) As Object
        ' y5 holds the column Kl2 value and y6 the column Kl value of one row. dif_y and rest are
        ' reused for each row and again for the step between rows.
        Dim y5 As Object
        Dim y6 As Object
        Dim y3 As Object
        Dim y4 As Object
        Dim dif_y As Object
        Dim rest As Object
        Dim h As Object
        ' ZR and ZR2 are the lower and upper row indexes, and Kl and Kl2 the lower and upper
        ' column indexes. All four are Integer, so every table read below uses whole indexes.
        Dim Kl2 As Integer
        Dim ZR2 As Integer
        Dim Zins2 As Object
        Dim ZR As Integer
        Dim Kl As Integer

        ' Zins2 is an Object copy of the rate. The grid mapping may overwrite it with 2.5, and the
        ' column weight below is computed from this copy, not from Zins.
        Zins2 = Zins

        ' h is the fractional part of Jahre: 0 for whole years, and between 0 and 1 for positive
        ' Jahre. It is the weight of the final step between the two rows.
        h = Jahre - Fix(Jahre) 'Ganzzahlige Anzahl Jahre abziehen

        'Tabelle einlesen
        tab(1, 1) = 0.012
        tab(1, 2) = 0.01
        tab(1, 3) = 0.007
        tab(1, 4) = 0.005
        tab(1, 5) = 0.002
        tab(2, 1) = 0.047
        tab(2, 2) = 0.038
        tab(2, 3) = 0.028
        tab(2, 4) = 0.019
        tab(2, 5) = 0.009
        tab(3, 1) = 0.104
        tab(3, 2) = 0.083
        tab(3, 3) = 0.062
        tab(3, 4) = 0.041
        tab(3, 5) = 0.02
        tab(4, 1) = 0.182
        tab(4, 2) = 0.144
        tab(4, 3) = 0.107
        tab(4, 4) = 0.071
        tab(4, 5) = 0.035
        tab(5, 1) = 0.28
        tab(5, 2) = 0.222
        tab(5, 3) = 0.164
        tab(5, 4) = 0.109
        tab(5, 5) = 0.054
        tab(6, 1) = 0.397
        tab(6, 2) = 0.314
        tab(6, 3) = 0.232
        tab(6, 4) = 0.153
        tab(6, 5) = 0.076
        tab(7, 1) = 0.532
        tab(7, 2) = 0.42
        tab(7, 3) = 0.31
        tab(7, 4) = 0.204
        tab(7, 5) = 0.101
        tab(8, 1) = 0.685
        tab(8, 2) = 0.539
        tab(8, 3) = 0.398
        tab(8, 4) = 0.261
        tab(8, 5) = 0.129
        tab(9, 1) = 0.854
        tab(9, 2) = 0.671
        tab(9, 3) = 0.495
        tab(9, 4) = 0.324
        tab(9, 5) = 0.159
        tab(10, 1) = 1.039
        tab(10, 2) = 0.815
        tab(10, 3) = 0.6
        tab(10, 4) = 0.392
        tab(10, 5) = 0.192
        tab(11, 1) = 1.239
        tab(11, 2) = 0.97
        tab(11, 3) = 0.712
        tab(11, 4) = 0.465
        tab(11, 5) = 0.228
        tab(12, 1) = 1.454
        tab(12, 2) = 1.136
        tab(12, 3) = 0.833
        tab(12, 4) = 0.543
        tab(12, 5) = 0.265
        tab(13, 1) = 1.681
        tab(13, 2) = 1.312
        tab(13, 3) = 0.96
        tab(13, 4) = 0.624
        tab(13, 5) = 0.305
        tab(14, 1) = 1.922
        tab(14, 2) = 1.497
        tab(14, 3) = 1.093
        tab(14, 4) = 0.71
        tab(14, 5) = 0.346
        tab(15, 1) = 2.175
        tab(15, 2) = 1.691
        tab(15, 3) = 1.232
        tab(15, 4) = 0.799
        tab(15, 5) = 0.389
        tab(16, 1) = 2.44
        tab(16, 2) = 1.893
        tab(16, 3) = 1.377
        tab(16, 4) = 0.891
        tab(16, 5) = 0.433
        tab(17, 1) = 2.716
        tab(17, 2) = 2.103
        tab(17, 3) = 1.527
        tab(17, 4) = 0.986
        tab(17, 5) = 0.478
        tab(18, 1) = 3.002
        tab(18, 2) = 2.32
        tab(18, 3) = 1.682
        tab(18, 4) = 1.084
        tab(18, 5) = 0.525
        tab(19, 1) = 3.298
        tab(19, 2) = 2.544
        tab(19, 3) = 1.841
        tab(19, 4) = 1.185
        tab(19, 5) = 0.572
        tab(20, 1) = 3.603
        tab(20, 2) = 2.774
        tab(20, 3) = 2.003
        tab(20, 4) = 1.287
        tab(20, 5) = 0.621
        tab(21, 1) = 3.918
        tab(21, 2) = 3.01
        tab(21, 3) = 2.17
        tab(21, 4) = 1.391
        tab(21, 5) = 0.67
        tab(22, 1) = 4.24
        tab(22, 2) = 3.251
        tab(22, 3) = 2.339
        tab(22, 4) = 1.497
        tab(22, 5) = 0.72
        tab(23, 1) = 4.57
        tab(23, 2) = 3.497
        tab(23, 3) = 2.512
        tab(23, 4) = 1.605
        tab(23, 5) = 0.77
        tab(24, 1) = 4.907
        tab(24, 2) = 3.748
        tab(24, 3) = 2.687
        tab(24, 4) = 1.714
        tab(24, 5) = 0.821
        tab(25, 1) = 5.252
        tab(25, 2) = 4.003
        tab(25, 3) = 2.864
        tab(25, 4) = 1.824
        tab(25, 5) = 0.872
        tab(26, 1) = 5.602
        tab(26, 2) = 4.262
        tab(26, 3) = 3.044
        tab(26, 4) = 1.934
        tab(26, 5) = 0.923
        tab(27, 1) = 5.959
        tab(27, 2) = 4.524
        tab(27, 3) = 3.225
        tab(27, 4) = 2.046
        tab(27, 5) = 0.974
        tab(28, 1) = 6.321
        tab(28, 2) = 4.79
        tab(28, 3) = 3.408
        tab(28, 4) = 2.158
        tab(28, 5) = 1.026
        tab(29, 1) = 6.689
        tab(29, 2) = 5.058
        tab(29, 3) = 3.592
        tab(29, 4) = 2.27
        tab(29, 5) = 1.078
        tab(30, 1) = 7.061
        tab(30, 2) = 5.329
        tab(30, 3) = 3.777
        tab(30, 4) = 2.383
        tab(30, 5) = 1.129
        tab(31, 1) = 7.438
        tab(31, 2) = 5.602
        tab(31, 3) = 3.963
        tab(31, 4) = 2.495
        tab(31, 5) = 1.181
        tab(32, 1) = 7.819
        tab(32, 2) = 5.877
        tab(32, 3) = 4.149
        tab(32, 4) = 2.608
        tab(32, 5) = 1.232
        tab(33, 1) = 8.204
        tab(33, 2) = 6.154
        tab(33, 3) = 4.336
        tab(33, 4) = 2.721
        tab(33, 5) = 1.283
        tab(34, 1) = 8.592
        tab(34, 2) = 6.432
        tab(34, 3) = 4.523
        tab(34, 4) = 2.833
        tab(34, 5) = 1.334
        tab(35, 1) = 8.984
        tab(35, 2) = 6.712
        tab(35, 3) = 4.711
        tab(35, 4) = 2.945
        tab(35, 5) = 1.384
        tab(36, 1) = 9.378
        tab(36, 2) = 6.992
        tab(36, 3) = 4.898
        tab(36, 4) = 3.057
        tab(36, 5) = 1.434
        tab(37, 1) = 9.775
        tab(37, 2) = 7.273
        tab(37, 3) = 5.085
        tab(37, 4) = 3.168
        tab(37, 5) = 1.483
        tab(38, 1) = 10.175
        tab(38, 2) = 7.555
        tab(38, 3) = 5.272
        tab(38, 4) = 3.278
        tab(38, 5) = 1.533
        tab(39, 1) = 10.576
        tab(39, 2) = 7.837
        tab(39, 3) = 5.458
        tab(39, 4) = 3.388
        tab(39, 5) = 1.581
        tab(40, 1) = 10.98
        tab(40, 2) = 8.119
        tab(40, 3) = 5.644
        tab(40, 4) = 3.497
        tab(40, 5) = 1.629
        tab(41, 1) = 11.385
        tab(41, 2) = 8.401
        tab(41, 3) = 5.829
        tab(41, 4) = 3.605
        tab(41, 5) = 1.677
        tab(42, 1) = 11.791
        tab(42, 2) = 8.683
        tab(42, 3) = 6.013
        tab(42, 4) = 3.712
        tab(42, 5) = 1.724
        tab(43, 1) = 12.199
        tab(43, 2) = 8.964
        tab(43, 3) = 6.196
        tab(43, 4) = 3.818
        tab(43, 5) = 1.77
        tab(44, 1) = 12.607
        tab(44, 2) = 9.245
        tab(44, 3) = 6.377
        tab(44, 4) = 3.923
        tab(44, 5) = 1.816
        tab(45, 1) = 13.017
        tab(45, 2) = 9.526
        tab(45, 3) = 6.558
        tab(45, 4) = 4.027
        tab(45, 5) = 1.861
        tab(46, 1) = 13.427
        tab(46, 2) = 9.805
        tab(46, 3) = 6.738
        tab(46, 4) = 4.13
        tab(46, 5) = 1.905
        tab(47, 1) = 13.837
        tab(47, 2) = 10.084
        tab(47, 3) = 6.916
        tab(47, 4) = 4.232
        tab(47, 5) = 1.949
        tab(48, 1) = 14.248
        tab(48, 2) = 10.362
        tab(48, 3) = 7.093
        tab(48, 4) = 4.332
        tab(48, 5) = 1.992
        tab(49, 1) = 14.659
        tab(49, 2) = 10.638
        tab(49, 3) = 7.268
        tab(49, 4) = 4.431
        tab(49, 5) = 2.034
        tab(50, 1) = 15.07
        tab(50, 2) = 10.914
        tab(50, 3) = 7.442
        tab(50, 4) = 4.529
        tab(50, 5) = 2.076
        tab(51, 1) = 15.481
        tab(51, 2) = 11.188
        tab(51, 3) = 7.614
        tab(51, 4) = 4.626
        tab(51, 5) = 2.117
        tab(52, 1) = 15.891
        tab(52, 2) = 11.46
        tab(52, 3) = 7.784
        tab(52, 4) = 4.721
        tab(52, 5) = 2.157
        tab(53, 1) = 16.301
        tab(53, 2) = 11.731
        tab(53, 3) = 7.953
        tab(53, 4) = 4.815
        tab(53, 5) = 2.196
        tab(54, 1) = 16.71
        tab(54, 2) = 12.001
        tab(54, 3) = 8.12
        tab(54, 4) = 4.908
        tab(54, 5) = 2.235
        tab(55, 1) = 17.119
        tab(55, 2) = 12.268
        tab(55, 3) = 8.285
        tab(55, 4) = 4.999
        tab(55, 5) = 2.273
        tab(56, 1) = 17.527
        tab(56, 2) = 12.534
        tab(56, 3) = 8.449
        tab(56, 4) = 5.088
        tab(56, 5) = 2.31
        tab(57, 1) = 17.934
        tab(57, 2) = 12.798
        tab(57, 3) = 8.61
        tab(57, 4) = 5.177
        tab(57, 5) = 2.346
        tab(58, 1) = 18.34
        tab(58, 2) = 13.061
        tab(58, 3) = 8.77
        tab(58, 4) = 5.264
        tab(58, 5) = 2.382
        tab(59, 1) = 18.744
        tab(59, 2) = 13.321
        tab(59, 3) = 8.928
        tab(59, 4) = 5.349
        tab(59, 5) = 2.417
        tab(60, 1) = 19.148
        tab(60, 2) = 13.579
        tab(60, 3) = 9.084
        tab(60, 4) = 5.433
        tab(60, 5) = 2.451
        tab(61, 1) = 19.55
        tab(61, 2) = 13.835
        tab(61, 3) = 9.238
        tab(61, 4) = 5.516
        tab(61, 5) = 2.485
        tab(62, 1) = 19.951
        tab(62, 2) = 14.09
        tab(62, 3) = 9.39
        tab(62, 4) = 5.597
        tab(62, 5) = 2.517
        tab(63, 1) = 20.351
        tab(63, 2) = 14.342
        tab(63, 3) = 9.539
        tab(63, 4) = 5.677
        tab(63, 5) = 2.549
        tab(64, 1) = 20.749
        tab(64, 2) = 14.591
        tab(64, 3) = 9.687
        tab(64, 4) = 5.755
        tab(64, 5) = 2.581
        tab(65, 1) = 21.145
        tab(65, 2) = 14.839
        tab(65, 3) = 9.833
        tab(65, 4) = 5.832
        tab(65, 5) = 2.611
        tab(66, 1) = 21.54
        tab(66, 2) = 15.084
        tab(66, 3) = 9.977
        tab(66, 4) = 5.908
        tab(66, 5) = 2.641
        tab(67, 1) = 21.933
        tab(67, 2) = 15.328
        tab(67, 3) = 10.119
        tab(67, 4) = 5.982
        tab(67, 5) = 2.671
        tab(68, 1) = 22.325
        tab(68, 2) = 15.568
        tab(68, 3) = 10.259
        tab(68, 4) = 6.054
        tab(68, 5) = 2.699
        tab(69, 1) = 22.714
        tab(69, 2) = 15.807
        tab(69, 3) = 10.397
        tab(69, 4) = 6.126
        tab(69, 5) = 2.727
        tab(70, 1) = 23.102
        tab(70, 2) = 16.043
        tab(70, 3) = 10.532
        tab(70, 4) = 6.195
        tab(70, 5) = 2.754
        tab(71, 1) = 23.488
        tab(71, 2) = 16.277
        tab(71, 3) = 10.666
        tab(71, 4) = 6.264
        tab(71, 5) = 2.78
        tab(72, 1) = 23.872
        tab(72, 2) = 16.509
        tab(72, 3) = 10.798
        tab(72, 4) = 6.331
        tab(72, 5) = 2.806
        tab(73, 1) = 24.254
        tab(73, 2) = 16.738
        tab(73, 3) = 10.928
        tab(73, 4) = 6.397
        tab(73, 5) = 2.831
        tab(74, 1) = 24.633
        tab(74, 2) = 16.964
        tab(74, 3) = 11.055
        tab(74, 4) = 6.461
        tab(74, 5) = 2.856
        tab(75, 1) = 25.011
        tab(75, 2) = 17.189
        tab(75, 3) = 11.181
        tab(75, 4) = 6.524
        tab(75, 5) = 2.88
        tab(76, 1) = 25.387
        tab(76, 2) = 17.411
        tab(76, 3) = 11.305
        tab(76, 4) = 6.586
        tab(76, 5) = 2.903
        tab(77, 1) = 25.761
        tab(77, 2) = 17.63
        tab(77, 3) = 11.427
        tab(77, 4) = 6.646
        tab(77, 5) = 2.926
        tab(78, 1) = 26.132
        tab(78, 2) = 17.848
        tab(78, 3) = 11.546
        tab(78, 4) = 6.706
        tab(78, 5) = 2.948
        tab(79, 1) = 26.502
        tab(79, 2) = 18.062
        tab(79, 3) = 11.664
        tab(79, 4) = 6.763
        tab(79, 5) = 2.969
        tab(80, 1) = 26.869
        tab(80, 2) = 18.275
        tab(80, 3) = 11.78
        tab(80, 4) = 6.82
        tab(80, 5) = 2.99
        tab(81, 1) = 27.234
        tab(81, 2) = 18.485
        tab(81, 3) = 11.894
        tab(81, 4) = 6.875
        tab(81, 5) = 3.011
        tab(82, 1) = 27.597
        tab(82, 2) = 18.693
        tab(82, 3) = 12.006
        tab(82, 4) = 6.93
        tab(82, 5) = 3.031
        tab(83, 1) = 27.958
        tab(83, 2) = 18.898
        tab(83, 3) = 12.117
        tab(83, 4) = 6.983
        tab(83, 5) = 3.05
        tab(84, 1) = 28.316
        tab(84, 2) = 19.101
        tab(84, 3) = 12.225
        tab(84, 4) = 7.034
        tab(84, 5) = 3.069
        tab(85, 1) = 28.673
        tab(85, 2) = 19.301
        tab(85, 3) = 12.331
        tab(85, 4) = 7.085
        tab(85, 5) = 3.087
        tab(86, 1) = 29.027
        tab(86, 2) = 19.5
        tab(86, 3) = 12.436
        tab(86, 4) = 7.135
        tab(86, 5) = 3.104
        tab(87, 1) = 29.378
        tab(87, 2) = 19.695
        tab(87, 3) = 12.539
        tab(87, 4) = 7.183
        tab(87, 5) = 3.122
        tab(88, 1) = 29.728
        tab(88, 2) = 19.889
        tab(88, 3) = 12.64
        tab(88, 4) = 7.23
        tab(88, 5) = 3.138
        tab(89, 1) = 30.075
        tab(89, 2) = 20.08
        tab(89, 3) = 12.74
        tab(89, 4) = 7.276
        tab(89, 5) = 3.154
        tab(90, 1) = 30.42
        tab(90, 2) = 20.269
        tab(90, 3) = 12.837
        tab(90, 4) = 7.321
        tab(90, 5) = 3.17
        tab(91, 1) = 30.763
        tab(91, 2) = 20.456
        tab(91, 3) = 12.933
        tab(91, 4) = 7.366
        tab(91, 5) = 3.185
        tab(92, 1) = 31.103
        tab(92, 2) = 20.64
        tab(92, 3) = 13.027
        tab(92, 4) = 7.409
        tab(92, 5) = 3.2
        tab(93, 1) = 31.441
        tab(93, 2) = 20.822
        tab(93, 3) = 13.12
        tab(93, 4) = 7.45
        tab(93, 5) = 3.215
        tab(94, 1) = 31.777
        tab(94, 2) = 21.002
        tab(94, 3) = 13.21
        tab(94, 4) = 7.491
        tab(94, 5) = 3.229
        tab(95, 1) = 32.111
        tab(95, 2) = 21.18
        tab(95, 3) = 13.3
        tab(95, 4) = 7.531
        tab(95, 5) = 3.242
        tab(96, 1) = 32.442
        tab(96, 2) = 21.356
        tab(96, 3) = 13.387
        tab(96, 4) = 7.57
        tab(96, 5) = 3.255
        tab(97, 1) = 32.772
        tab(97, 2) = 21.529
        tab(97, 3) = 13.473
        tab(97, 4) = 7.609
        tab(97, 5) = 3.268
        tab(98, 1) = 33.099
        tab(98, 2) = 21.7
        tab(98, 3) = 13.558
        tab(98, 4) = 7.646
        tab(98, 5) = 3.28
        tab(99, 1) = 33.423
        tab(99, 2) = 21.869
        tab(99, 3) = 13.64
        tab(99, 4) = 7.682
        tab(99, 5) = 3.292
        tab(100, 1) = 33.746
        tab(100, 2) = 22.036
        tab(100, 3) = 13.722
        tab(100, 4) = 7.717
        tab(100, 5) = 3.304

        ' A fractional Jahre brackets rows ZR and ZR + 1. A whole Jahre uses the same row twice,
        ' so y3 equals y4 and the last step adds nothing. Example: Jahre = 12.25 gives ZR = 12,
        ' ZR2 = 13 and h = 0.25. Fix truncates toward zero. Row 0 is never filled, so only terms
        ' of at least one year reach filled rows.
        If Fix(Jahre) <> Jahre Then
            ' Fix removes the fraction before the Double is stored in the Integer ZR, so the
            ' conversion cannot round. An implicit conversion of Jahre itself would round, so 12.7
            ' would become 13 and pick the upper row.
            ZR = Fix(Jahre)
            ZR2 = ZR + 1
        Else
            ' For a whole Jahre the same Fix result fills both row indexes.
            ZR = Fix(Jahre)
            ZR2 = ZR
        End If

        ' Zins is mapped on a 0.5 grid: 0.5 to column 1, 1 to 2, 1.5 to 3, 2 to 4 and 2.5 to 5. Kl
        ' is the column at or below the rate, and Kl2 is the column above it. A rate exactly on
        ' the grid gives Kl = Kl2, so the column difference is zero. A rate below 0.5 uses column
        ' 1 on both sides, and a rate of 2.5 or more uses column 5 on both sides, so out-of-range
        ' rates take the edge column instead of extrapolating. Example: Zins = 1.2 gives Kl = 2
        ' and Kl2 = 3.
        If Zins2 >= 0.5 And Zins2 < 1 Then
            ' The equality tests compare Doubles exactly. They do not change the result, because
            ' at a grid rate the weight (Zins2 − Kl × 0.5) / 0.5 is 0 anyway. They only keep Kl2
            ' on the same column.
            If Zins2 = 0.5 Then
                Kl = 1
                Kl2 = 1
            Else
                Kl = 1
                ' Example: Zins = 0.75 gives Kl = 1 and Kl2 = 2, with a weight of (0.75 − 0.5) /
                ' 0.5 = 0.5, halfway between the first two columns.
                Kl2 = 2
            End If
        ElseIf Zins2 >= 1 And Zins2 < 1.5 Then
            If Zins2 = 1 Then
                Kl = 2
                Kl2 = 2
            Else
                Kl = 2
                Kl2 = 3
            End If
        ElseIf Zins2 >= 1.5 And Zins2 < 2 Then
            If Zins2 = 1.5 Then
                Kl = 3
                Kl2 = 3
            Else
                Kl = 3
                Kl2 = 4
            End If
        ElseIf Zins2 >= 2 And Zins2 < 2.5 Then
            If Zins2 = 2 Then
                Kl = 4
                Kl2 = 4
            Else
                Kl = 4
                Kl2 = 5
            End If
        ElseIf Zins2 >= 2.5 Then
            ' Zins2 is reset to 2.5. With Kl = Kl2 the column difference is 0, so rest is 0
            ' whatever the weight.
            Zins2 = 2.5
            Kl = 5
            Kl2 = 5
        ElseIf Zins2 < 0.5 Then
            ' A rate below 0.5 leaves Zins2 unchanged, unlike the upper end. The weight then comes
            ' out negative, but it multiplies a column difference of 0, so y3 and y4 equal their
            ' column 1 values.
            Kl = 1
            Kl2 = 1
        End If

        ' Beyond 100 years both rows collapse onto row 100. The step between rows then adds
        ' nothing, even though h still holds the fraction of Jahre.
        If ZR > 100 Then
            ' Example: Jahre = 104.5 gives ZR = 104 and ZR2 = 105, and both are capped to 100. The
            ' result is then the row 100 value for the chosen rate.
            ZR = 100
        End If

        ' Jahre between 100 and 101 needs this second cap on its own, because ZR stays at 100
        ' while ZR2 becomes 101.
        If ZR2 > 100 Then
            ZR2 = 100
        End If

        ' y3 is the value on the upper row ZR2, taken between columns Kl and Kl2.
        y5 = tab(ZR2, Kl2)
        y6 = tab(ZR2, Kl)
        dif_y = y5 - y6
        ' The weight measures how far Zins2 lies above the rate of column Kl, counted in
        ' half-point steps, since column k stands for the rate k × 0.5. Example: Zins = 1.2 gives
        ' Kl = 2 and a weight of (1.2 − 1.0) / 0.5 = 0.4.
        rest = dif_y * ((Zins2 - Kl * 0.5) / 0.5) 'Das 0,5 wegen der Zinsschritte
        ' With Jahre = 12.25 and Zins = 1.2 the upper row is 13. y6 = 1.312 and y5 = 0.96 give
        ' dif_y = −0.352 and rest = −0.1408, so y3 is 1.1712 before runden.
        y3 = y6 + rest
        ' y3 is rounded on its own before it meets y4, so the final step combines two values that
        ' have each passed through runden.
        runden(y3, 3)

        ' y4 is the matching value on the lower row ZR. Both row values must be built before the
        ' final step combines them.
        y5 = tab(ZR, Kl2)
        y6 = tab(ZR, Kl)
        dif_y = y5 - y6
        ' The weight is computed from the same Zins2 and Kl as on the upper row, so both rows move
        ' the same share of the way between their two columns.
        rest = dif_y * ((Zins2 - Kl * 0.5) / 0.5)
        y4 = y6 + rest
        runden(y4, 3)

        ' Final step: linear between the lower-row value y4 and the upper-row value y3 with weight
        ' h. Example: Jahre = 10.5, Zins = 1 gives Kl = Kl2 = 2, y4 = tab(10, 2) = 0.815 and y3 =
        ' tab(11, 2) = 0.970. The result is 0.815 + 0.5 × 0.155 = 0.8925 before the last runden
        ' call. Jahre = 10 with Zins = 1 returns tab(10, 2) = 0.815 unchanged.
        dif_y = y3 - y4
        ' h is the fraction of Jahre taken at the start of the routine. For a whole Jahre it is 0,
        ' so rest is 0 and Faktor is y4.
        rest = h * dif_y
        ' y4 comes from the lower row, so this step runs from the shorter term toward the longer
        ' one.
        Faktor = y4 + rest
        runden(Faktor, 3)

    End Sub

    ''' <summary>
    ''' Same two-way scheme as tabelle4, with all nine columns filled. The interest grid runs from
    ''' 9.5 to 13.5 in steps of 0.5. The values rise with the years and barely change beyond about
    ''' 90 years.
    ''' </summary>
    Sub tabelle5(ByVal Jahre As Double, ByVal Zins As Double, ByRef Faktor As Double)
        'Kapitalisierung
        Dim tab(100, 9) As Object
        ' The locals have the same roles as in tabelle4. y5 and y6 are the column values of a row,
        ' y3 and y4 the upper-row and lower-row results, ZR and ZR2 the rows, and Kl and Kl2 the
        ' columns.
        Dim y5 As Object
        Dim y6 As Object
        Dim y3 As Object
        Dim y4 As Object
        Dim dif_y As Object
        Dim rest As Object
        Dim h As Object
        Dim Kl2 As Integer
        Dim ZR2 As Integer
        Dim Zins2 As Object
        Dim ZR As Integer
        Dim Kl As Integer

        ' Zins2 is the working copy that the mapping below may move to 9.5 or 13.5.
        Zins2 = Zins

        ' h keeps the fraction of Jahre, for example 0.5 for Jahre = 20.5, and it weights only the
        ' final step between rows.
        h = Jahre - Fix(Jahre) 'Ganzzahlige Anzahl Jahre abziehen

        'Tabelle einlesen
        tab(1, 1) = 0.002
        tab(1, 2) = 0.005
        tab(1, 3) = 0.007
        tab(1, 4) = 0.009
        tab(1, 5) = 0.012
        tab(1, 6) = 0.014
        tab(1, 7) = 0.016
        tab(1, 8) = 0.018
        tab(1, 9) = 0.021
        tab(2, 1) = 0.009
        tab(2, 2) = 0.017
        tab(2, 3) = 0.026
        tab(2, 4) = 0.034
        tab(2, 5) = 0.043
        tab(2, 6) = 0.051
        tab(2, 7) = 0.059
        tab(2, 8) = 0.067
        tab(2, 9) = 0.075
        tab(3, 1) = 0.019
        tab(3, 2) = 0.037
        tab(3, 3) = 0.055
        tab(3, 4) = 0.073
        tab(3, 5) = 0.091
        tab(3, 6) = 0.108
        tab(3, 7) = 0.125
        tab(3, 8) = 0.142
        tab(3, 9) = 0.159
        tab(4, 1) = 0.032
        tab(4, 2) = 0.063
        tab(4, 3) = 0.094
        tab(4, 4) = 0.124
        tab(4, 5) = 0.154
        tab(4, 6) = 0.183
        tab(4, 7) = 0.212
        tab(4, 8) = 0.24
        tab(4, 9) = 0.268
        tab(5, 1) = 0.048
        tab(5, 2) = 0.094
        tab(5, 3) = 0.14
        tab(5, 4) = 0.185
        tab(5, 5) = 0.229
        tab(5, 6) = 0.273
        tab(5, 7) = 0.315
        tab(5, 8) = 0.357
        tab(5, 9) = 0.398
        tab(6, 1) = 0.066
        tab(6, 2) = 0.13
        tab(6, 3) = 0.194
        tab(6, 4) = 0.255
        tab(6, 5) = 0.316
        tab(6, 6) = 0.375
        tab(6, 7) = 0.433
        tab(6, 8) = 0.49
        tab(6, 9) = 0.545
        tab(7, 1) = 0.086
        tab(7, 2) = 0.171
        tab(7, 3) = 0.253
        tab(7, 4) = 0.333
        tab(7, 5) = 0.411
        tab(7, 6) = 0.488
        tab(7, 7) = 0.562
        tab(7, 8) = 0.635
        tab(7, 9) = 0.707
        tab(8, 1) = 0.109
        tab(8, 2) = 0.214
        tab(8, 3) = 0.317
        tab(8, 4) = 0.417
        tab(8, 5) = 0.514
        tab(8, 6) = 0.609
        tab(8, 7) = 0.701
        tab(8, 8) = 0.791
        tab(8, 9) = 0.879
        tab(9, 1) = 0.132
        tab(9, 2) = 0.261
        tab(9, 3) = 0.385
        tab(9, 4) = 0.506
        tab(9, 5) = 0.623
        tab(9, 6) = 0.737
        tab(9, 7) = 0.847
        tab(9, 8) = 0.955
        tab(9, 9) = 1.059
        tab(10, 1) = 0.157
        tab(10, 2) = 0.309
        tab(10, 3) = 0.456
        tab(10, 4) = 0.598
        tab(10, 5) = 0.736
        tab(10, 6) = 0.87
        tab(10, 7) = 0.999
        tab(10, 8) = 1.124
        tab(10, 9) = 1.246
        tab(11, 1) = 0.183
        tab(11, 2) = 0.359
        tab(11, 3) = 0.53
        tab(11, 4) = 0.694
        tab(11, 5) = 0.853
        tab(11, 6) = 1.006
        tab(11, 7) = 1.154
        tab(11, 8) = 1.298
        tab(11, 9) = 1.436
        tab(12, 1) = 0.209
        tab(12, 2) = 0.411
        tab(12, 3) = 0.605
        tab(12, 4) = 0.792
        tab(12, 5) = 0.972
        tab(12, 6) = 1.145
        tab(12, 7) = 1.312
        tab(12, 8) = 1.473
        tab(12, 9) = 1.628
        tab(13, 1) = 0.236
        tab(13, 2) = 0.463
        tab(13, 3) = 0.681
        tab(13, 4) = 0.891
        tab(13, 5) = 1.092
        tab(13, 6) = 1.285
        tab(13, 7) = 1.471
        tab(13, 8) = 1.649
        tab(13, 9) = 1.821
        tab(14, 1) = 0.264
        tab(14, 2) = 0.516
        tab(14, 3) = 0.758
        tab(14, 4) = 0.99
        tab(14, 5) = 1.212
        tab(14, 6) = 1.425
        tab(14, 7) = 1.629
        tab(14, 8) = 1.825
        tab(14, 9) = 2.013
        tab(15, 1) = 0.291
        tab(15, 2) = 0.569
        tab(15, 3) = 0.835
        tab(15, 4) = 1.089
        tab(15, 5) = 1.332
        tab(15, 6) = 1.564
        tab(15, 7) = 1.786
        tab(15, 8) = 1.999
        tab(15, 9) = 2.203
        tab(16, 1) = 0.319
        tab(16, 2) = 0.622
        tab(16, 3) = 0.912
        tab(16, 4) = 1.187
        tab(16, 5) = 1.451
        tab(16, 6) = 1.702
        tab(16, 7) = 1.942
        tab(16, 8) = 2.171
        tab(16, 9) = 2.39
        tab(17, 1) = 0.346
        tab(17, 2) = 0.675
        tab(17, 3) = 0.987
        tab(17, 4) = 1.285
        tab(17, 5) = 1.568
        tab(17, 6) = 1.837
        tab(17, 7) = 2.094
        tab(17, 8) = 2.339
        tab(17, 9) = 2.573
        tab(18, 1) = 0.373
        tab(18, 2) = 0.727
        tab(18, 3) = 1.062
        tab(18, 4) = 1.38
        tab(18, 5) = 1.683
        tab(18, 6) = 1.97
        tab(18, 7) = 2.243
        tab(18, 8) = 2.504
        tab(18, 9) = 2.751
        tab(19, 1) = 0.4
        tab(19, 2) = 0.777
        tab(19, 3) = 1.135
        tab(19, 4) = 1.474
        tab(19, 5) = 1.795
        tab(19, 6) = 2.1
        tab(19, 7) = 2.389
        tab(19, 8) = 2.663
        tab(19, 9) = 2.925
        tab(20, 1) = 0.426
        tab(20, 2) = 0.827
        tab(20, 3) = 1.207
        tab(20, 4) = 1.565
        tab(20, 5) = 1.905
        tab(20, 6) = 2.226
        tab(20, 7) = 2.53
        tab(20, 8) = 2.818
        tab(20, 9) = 3.092
        tab(21, 1) = 0.451
        tab(21, 2) = 0.876
        tab(21, 3) = 1.277
        tab(21, 4) = 1.654
        tab(21, 5) = 2.011
        tab(21, 6) = 2.348
        tab(21, 7) = 2.666
        tab(21, 8) = 2.968
        tab(21, 9) = 3.254
        tab(22, 1) = 0.476
        tab(22, 2) = 0.924
        tab(22, 3) = 1.344
        tab(22, 4) = 1.74
        tab(22, 5) = 2.114
        tab(22, 6) = 2.466
        tab(22, 7) = 2.798
        tab(22, 8) = 3.112
        tab(22, 9) = 3.409
        tab(23, 1) = 0.5
        tab(23, 2) = 0.97
        tab(23, 3) = 1.41
        tab(23, 4) = 1.824
        tab(23, 5) = 2.213
        tab(23, 6) = 2.579
        tab(23, 7) = 2.925
        tab(23, 8) = 3.25
        tab(23, 9) = 3.558
        tab(24, 1) = 0.524
        tab(24, 2) = 1.014
        tab(24, 3) = 1.473
        tab(24, 4) = 1.904
        tab(24, 5) = 2.308
        tab(24, 6) = 2.689
        tab(24, 7) = 3.046
        tab(24, 8) = 3.383
        tab(24, 9) = 3.7
        tab(25, 1) = 0.547
        tab(25, 2) = 1.057
        tab(25, 3) = 1.534
        tab(25, 4) = 1.981
        tab(25, 5) = 2.4
        tab(25, 6) = 2.793
        tab(25, 7) = 3.162
        tab(25, 8) = 3.51
        tab(25, 9) = 3.836
        tab(26, 1) = 0.568
        tab(26, 2) = 1.098
        tab(26, 3) = 1.593
        tab(26, 4) = 2.055
        tab(26, 5) = 2.488
        tab(26, 6) = 2.893
        tab(26, 7) = 3.273
        tab(26, 8) = 3.63
        tab(26, 9) = 3.966
        tab(27, 1) = 0.589
        tab(27, 2) = 1.138
        tab(27, 3) = 1.649
        tab(27, 4) = 2.126
        tab(27, 5) = 2.572
        tab(27, 6) = 2.989
        tab(27, 7) = 3.379
        tab(27, 8) = 3.745
        tab(27, 9) = 4.089
        tab(28, 1) = 0.61
        tab(28, 2) = 1.176
        tab(28, 3) = 1.703
        tab(28, 4) = 2.194
        tab(28, 5) = 2.652
        tab(28, 6) = 3.079
        tab(28, 7) = 3.48
        tab(28, 8) = 3.854
        tab(28, 9) = 4.206
        tab(29, 1) = 0.629
        tab(29, 2) = 1.213
        tab(29, 3) = 1.754
        tab(29, 4) = 2.258
        tab(29, 5) = 2.728
        tab(29, 6) = 3.166
        tab(29, 7) = 3.575
        tab(29, 8) = 3.958
        tab(29, 9) = 4.316
        tab(30, 1) = 0.648
        tab(30, 2) = 1.247
        tab(30, 3) = 1.803
        tab(30, 4) = 2.32
        tab(30, 5) = 2.8
        tab(30, 6) = 3.248
        tab(30, 7) = 3.665
        tab(30, 8) = 4.055
        tab(30, 9) = 4.42
        tab(31, 1) = 0.665
        tab(31, 2) = 1.28
        tab(31, 3) = 1.85
        tab(31, 4) = 2.378
        tab(31, 5) = 2.869
        tab(31, 6) = 3.325
        tab(31, 7) = 3.751
        tab(31, 8) = 4.148
        tab(31, 9) = 4.519
        tab(32, 1) = 0.682
        tab(32, 2) = 1.312
        tab(32, 3) = 1.894
        tab(32, 4) = 2.433
        tab(32, 5) = 2.934
        tab(32, 6) = 3.399
        tab(32, 7) = 3.831
        tab(32, 8) = 4.235
        tab(32, 9) = 4.612
        tab(33, 1) = 0.698
        tab(33, 2) = 1.342
        tab(33, 3) = 1.936
        tab(33, 4) = 2.486
        tab(33, 5) = 2.995
        tab(33, 6) = 3.468
        tab(33, 7) = 3.907
        tab(33, 8) = 4.317
        tab(33, 9) = 4.699
        tab(34, 1) = 0.713
        tab(34, 2) = 1.37
        tab(34, 3) = 1.976
        tab(34, 4) = 2.535
        tab(34, 5) = 3.053
        tab(34, 6) = 3.533
        tab(34, 7) = 3.979
        tab(34, 8) = 4.394
        tab(34, 9) = 4.781
        tab(35, 1) = 0.728
        tab(35, 2) = 1.397
        tab(35, 3) = 2.013
        tab(35, 4) = 2.582
        tab(35, 5) = 3.107
        tab(35, 6) = 3.594
        tab(35, 7) = 4.046
        tab(35, 8) = 4.467
        tab(35, 9) = 4.858
        tab(36, 1) = 0.742
        tab(36, 2) = 1.422
        tab(36, 3) = 2.048
        tab(36, 4) = 2.626
        tab(36, 5) = 3.159
        tab(36, 6) = 3.652
        tab(36, 7) = 4.109
        tab(36, 8) = 4.535
        tab(36, 9) = 4.93
        tab(37, 1) = 0.755
        tab(37, 2) = 1.446
        tab(37, 3) = 2.082
        tab(37, 4) = 2.667
        tab(37, 5) = 3.207
        tab(37, 6) = 3.706
        tab(37, 7) = 4.169
        tab(37, 8) = 4.598
        tab(37, 9) = 4.998
        tab(38, 1) = 0.767
        tab(38, 2) = 1.469
        tab(38, 3) = 2.113
        tab(38, 4) = 2.706
        tab(38, 5) = 3.252
        tab(38, 6) = 3.757
        tab(38, 7) = 4.224
        tab(38, 8) = 4.658
        tab(38, 9) = 5.061
        tab(39, 1) = 0.778
        tab(39, 2) = 1.49
        tab(39, 3) = 2.142
        tab(39, 4) = 2.742
        tab(39, 5) = 3.294
        tab(39, 6) = 3.804
        tab(39, 7) = 4.276
        tab(39, 8) = 4.713
        tab(39, 9) = 5.12
        tab(40, 1) = 0.789
        tab(40, 2) = 1.51
        tab(40, 3) = 2.17
        tab(40, 4) = 2.776
        tab(40, 5) = 3.334
        tab(40, 6) = 3.849
        tab(40, 7) = 4.324
        tab(40, 8) = 4.765
        tab(40, 9) = 5.175
        tab(41, 1) = 0.799
        tab(41, 2) = 1.529
        tab(41, 3) = 2.196
        tab(41, 4) = 2.808
        tab(41, 5) = 3.371
        tab(41, 6) = 3.89
        tab(41, 7) = 4.37
        tab(41, 8) = 4.814
        tab(41, 9) = 5.226
        tab(42, 1) = 0.809
        tab(42, 2) = 1.546
        tab(42, 3) = 2.22
        tab(42, 4) = 2.838
        tab(42, 5) = 3.406
        tab(42, 6) = 3.929
        tab(42, 7) = 4.412
        tab(42, 8) = 4.859
        tab(42, 9) = 5.274
        tab(43, 1) = 0.818
        tab(43, 2) = 1.562
        tab(43, 3) = 2.243
        tab(43, 4) = 2.866
        tab(43, 5) = 3.438
        tab(43, 6) = 3.965
        tab(43, 7) = 4.451
        tab(43, 8) = 4.901
        tab(43, 9) = 5.318
        tab(44, 1) = 0.826
        tab(44, 2) = 1.578
        tab(44, 3) = 2.264
        tab(44, 4) = 2.892
        tab(44, 5) = 3.468
        tab(44, 6) = 3.998
        tab(44, 7) = 4.488
        tab(44, 8) = 4.94
        tab(44, 9) = 5.36
        tab(45, 1) = 0.834
        tab(45, 2) = 1.592
        tab(45, 3) = 2.284
        tab(45, 4) = 2.916
        tab(45, 5) = 3.496
        tab(45, 6) = 4.03
        tab(45, 7) = 4.522
        tab(45, 8) = 4.977
        tab(45, 9) = 5.398
        tab(46, 1) = 0.841
        tab(46, 2) = 1.605
        tab(46, 3) = 2.302
        tab(46, 4) = 2.939
        tab(46, 5) = 3.522
        tab(46, 6) = 4.059
        tab(46, 7) = 4.553
        tab(46, 8) = 5.01
        tab(46, 9) = 5.434
        tab(47, 1) = 0.848
        tab(47, 2) = 1.618
        tab(47, 3) = 2.319
        tab(47, 4) = 2.959
        tab(47, 5) = 3.546
        tab(47, 6) = 4.086
        tab(47, 7) = 4.582
        tab(47, 8) = 5.042
        tab(47, 9) = 5.467
        tab(48, 1) = 0.854
        tab(48, 2) = 1.629
        tab(48, 3) = 2.335
        tab(48, 4) = 2.979
        tab(48, 5) = 3.569
        tab(48, 6) = 4.11
        tab(48, 7) = 4.61
        tab(48, 8) = 5.071
        tab(48, 9) = 5.497
        tab(49, 1) = 0.86
        tab(49, 2) = 1.64
        tab(49, 3) = 2.35
        tab(49, 4) = 2.997
        tab(49, 5) = 3.589
        tab(49, 6) = 4.134
        tab(49, 7) = 4.635
        tab(49, 8) = 5.097
        tab(49, 9) = 5.526
        tab(50, 1) = 0.866
        tab(50, 2) = 1.65
        tab(50, 3) = 2.363
        tab(50, 4) = 3.014
        tab(50, 5) = 3.609
        tab(50, 6) = 4.155
        tab(50, 7) = 4.658
        tab(50, 8) = 5.122
        tab(50, 9) = 5.552
        tab(51, 1) = 0.871
        tab(51, 2) = 1.659
        tab(51, 3) = 2.376
        tab(51, 4) = 3.029
        tab(51, 5) = 3.627
        tab(51, 6) = 4.175
        tab(51, 7) = 4.679
        tab(51, 8) = 5.145
        tab(51, 9) = 5.576
        tab(52, 1) = 0.876
        tab(52, 2) = 1.668
        tab(52, 3) = 2.388
        tab(52, 4) = 3.043
        tab(52, 5) = 3.643
        tab(52, 6) = 4.193
        tab(52, 7) = 4.699
        tab(52, 8) = 5.166
        tab(52, 9) = 5.599
        tab(53, 1) = 0.88
        tab(53, 2) = 1.676
        tab(53, 3) = 2.398
        tab(53, 4) = 3.057
        tab(53, 5) = 3.658
        tab(53, 6) = 4.21
        tab(53, 7) = 4.718
        tab(53, 8) = 5.186
        tab(53, 9) = 5.619
        tab(54, 1) = 0.884
        tab(54, 2) = 1.683
        tab(54, 3) = 2.408
        tab(54, 4) = 3.069
        tab(54, 5) = 3.672
        tab(54, 6) = 4.226
        tab(54, 7) = 4.734
        tab(54, 8) = 5.204
        tab(54, 9) = 5.638
        tab(55, 1) = 0.888
        tab(55, 2) = 1.69
        tab(55, 3) = 2.418
        tab(55, 4) = 3.08
        tab(55, 5) = 3.685
        tab(55, 6) = 4.24
        tab(55, 7) = 4.75
        tab(55, 8) = 5.221
        tab(55, 9) = 5.656
        tab(56, 1) = 0.891
        tab(56, 2) = 1.696
        tab(56, 3) = 2.426
        tab(56, 4) = 3.09
        tab(56, 5) = 3.697
        tab(56, 6) = 4.253
        tab(56, 7) = 4.764
        tab(56, 8) = 5.236
        tab(56, 9) = 5.672
        tab(57, 1) = 0.895
        tab(57, 2) = 1.702
        tab(57, 3) = 2.434
        tab(57, 4) = 3.1
        tab(57, 5) = 3.708
        tab(57, 6) = 4.265
        tab(57, 7) = 4.778
        tab(57, 8) = 5.25
        tab(57, 9) = 5.687
        tab(58, 1) = 0.897
        tab(58, 2) = 1.707
        tab(58, 3) = 2.441
        tab(58, 4) = 3.109
        tab(58, 5) = 3.718
        tab(58, 6) = 4.276
        tab(58, 7) = 4.79
        tab(58, 8) = 5.263
        tab(58, 9) = 5.701
        tab(59, 1) = 0.9
        tab(59, 2) = 1.712
        tab(59, 3) = 2.448
        tab(59, 4) = 3.117
        tab(59, 5) = 3.727
        tab(59, 6) = 4.287
        tab(59, 7) = 4.801
        tab(59, 8) = 5.275
        tab(59, 9) = 5.714
        tab(60, 1) = 0.903
        tab(60, 2) = 1.717
        tab(60, 3) = 2.454
        tab(60, 4) = 3.124
        tab(60, 5) = 3.736
        tab(60, 6) = 4.296
        tab(60, 7) = 4.811
        tab(60, 8) = 5.286
        tab(60, 9) = 5.725
        tab(61, 1) = 0.905
        tab(61, 2) = 1.721
        tab(61, 3) = 2.459
        tab(61, 4) = 3.131
        tab(61, 5) = 3.743
        tab(61, 6) = 4.305
        tab(61, 7) = 4.82
        tab(61, 8) = 5.296
        tab(61, 9) = 5.736
        tab(62, 1) = 0.907
        tab(62, 2) = 1.724
        tab(62, 3) = 2.464
        tab(62, 4) = 3.137
        tab(62, 5) = 3.75
        tab(62, 6) = 4.313
        tab(62, 7) = 4.829
        tab(62, 8) = 5.305
        tab(62, 9) = 5.746
        tab(63, 1) = 0.909
        tab(63, 2) = 1.728
        tab(63, 3) = 2.469
        tab(63, 4) = 3.142
        tab(63, 5) = 3.757
        tab(63, 6) = 4.32
        tab(63, 7) = 4.837
        tab(63, 8) = 5.314
        tab(63, 9) = 5.755
        tab(64, 1) = 0.911
        tab(64, 2) = 1.731
        tab(64, 3) = 2.473
        tab(64, 4) = 3.148
        tab(64, 5) = 3.763
        tab(64, 6) = 4.326
        tab(64, 7) = 4.844
        tab(64, 8) = 5.322
        tab(64, 9) = 5.763
        tab(65, 1) = 0.912
        tab(65, 2) = 1.734
        tab(65, 3) = 2.477
        tab(65, 4) = 3.152
        tab(65, 5) = 3.768
        tab(65, 6) = 4.332
        tab(65, 7) = 4.851
        tab(65, 8) = 5.329
        tab(65, 9) = 5.771
        tab(66, 1) = 0.914
        tab(66, 2) = 1.736
        tab(66, 3) = 2.48
        tab(66, 4) = 3.156
        tab(66, 5) = 3.773
        tab(66, 6) = 4.338
        tab(66, 7) = 4.857
        tab(66, 8) = 5.335
        tab(66, 9) = 5.778
        tab(67, 1) = 0.915
        tab(67, 2) = 1.739
        tab(67, 3) = 2.484
        tab(67, 4) = 3.16
        tab(67, 5) = 3.778
        tab(67, 6) = 4.343
        tab(67, 7) = 4.862
        tab(67, 8) = 5.341
        tab(67, 9) = 5.784
        tab(68, 1) = 0.916
        tab(68, 2) = 1.741
        tab(68, 3) = 2.486
        tab(68, 4) = 3.164
        tab(68, 5) = 3.782
        tab(68, 6) = 4.347
        tab(68, 7) = 4.867
        tab(68, 8) = 5.347
        tab(68, 9) = 5.79
        tab(69, 1) = 0.917
        tab(69, 2) = 1.743
        tab(69, 3) = 2.489
        tab(69, 4) = 3.167
        tab(69, 5) = 3.785
        tab(69, 6) = 4.352
        tab(69, 7) = 4.872
        tab(69, 8) = 5.352
        tab(69, 9) = 5.795
        tab(70, 1) = 0.918
        tab(70, 2) = 1.744
        tab(70, 3) = 2.491
        tab(70, 4) = 3.17
        tab(70, 5) = 3.789
        tab(70, 6) = 4.355
        tab(70, 7) = 4.876
        tab(70, 8) = 5.356
        tab(70, 9) = 5.8
        tab(71, 1) = 0.919
        tab(71, 2) = 1.746
        tab(71, 3) = 2.493
        tab(71, 4) = 3.172
        tab(71, 5) = 3.792
        tab(71, 6) = 4.359
        tab(71, 7) = 4.88
        tab(71, 8) = 5.36
        tab(71, 9) = 5.805
        tab(72, 1) = 0.92
        tab(72, 2) = 1.747
        tab(72, 3) = 2.495
        tab(72, 4) = 3.175
        tab(72, 5) = 3.794
        tab(72, 6) = 4.362
        tab(72, 7) = 4.883
        tab(72, 8) = 5.364
        tab(72, 9) = 5.809
        tab(73, 1) = 0.921
        tab(73, 2) = 1.749
        tab(73, 3) = 2.497
        tab(73, 4) = 3.177
        tab(73, 5) = 3.797
        tab(73, 6) = 4.365
        tab(73, 7) = 4.886
        tab(73, 8) = 5.367
        tab(73, 9) = 5.812
        tab(74, 1) = 0.921
        tab(74, 2) = 1.75
        tab(74, 3) = 2.499
        tab(74, 4) = 3.179
        tab(74, 5) = 3.799
        tab(74, 6) = 4.367
        tab(74, 7) = 4.889
        tab(74, 8) = 5.371
        tab(74, 9) = 5.816
        tab(75, 1) = 0.922
        tab(75, 2) = 1.751
        tab(75, 3) = 2.5
        tab(75, 4) = 3.181
        tab(75, 5) = 3.801
        tab(75, 6) = 4.369
        tab(75, 7) = 4.892
        tab(75, 8) = 5.373
        tab(75, 9) = 5.819
        tab(76, 1) = 0.922
        tab(76, 2) = 1.752
        tab(76, 3) = 2.501
        tab(76, 4) = 3.182
        tab(76, 5) = 3.803
        tab(76, 6) = 4.371
        tab(76, 7) = 4.894
        tab(76, 8) = 5.376
        tab(76, 9) = 5.822
        tab(77, 1) = 0.923
        tab(77, 2) = 1.752
        tab(77, 3) = 2.502
        tab(77, 4) = 3.183
        tab(77, 5) = 3.805
        tab(77, 6) = 4.373
        tab(77, 7) = 4.896
        tab(77, 8) = 5.378
        tab(77, 9) = 5.824
        tab(78, 1) = 0.923
        tab(78, 2) = 1.753
        tab(78, 3) = 2.503
        tab(78, 4) = 3.185
        tab(78, 5) = 3.806
        tab(78, 6) = 4.375
        tab(78, 7) = 4.898
        tab(78, 8) = 5.38
        tab(78, 9) = 5.827
        tab(79, 1) = 0.923
        tab(79, 2) = 1.754
        tab(79, 3) = 2.504
        tab(79, 4) = 3.186
        tab(79, 5) = 3.807
        tab(79, 6) = 4.376
        tab(79, 7) = 4.9
        tab(79, 8) = 5.382
        tab(79, 9) = 5.829
        tab(80, 1) = 0.924
        tab(80, 2) = 1.754
        tab(80, 3) = 2.505
        tab(80, 4) = 3.187
        tab(80, 5) = 3.808
        tab(80, 6) = 4.378
        tab(80, 7) = 4.901
        tab(80, 8) = 5.384
        tab(80, 9) = 5.831
        tab(81, 1) = 0.924
        tab(81, 2) = 1.755
        tab(81, 3) = 2.506
        tab(81, 4) = 3.187
        tab(81, 5) = 3.809
        tab(81, 6) = 4.379
        tab(81, 7) = 4.903
        tab(81, 8) = 5.386
        tab(81, 9) = 5.832
        tab(82, 1) = 0.924
        tab(82, 2) = 1.755
        tab(82, 3) = 2.506
        tab(82, 4) = 3.188
        tab(82, 5) = 3.81
        tab(82, 6) = 4.38
        tab(82, 7) = 4.904
        tab(82, 8) = 5.387
        tab(82, 9) = 5.834
        tab(83, 1) = 0.924
        tab(83, 2) = 1.755
        tab(83, 3) = 2.507
        tab(83, 4) = 3.189
        tab(83, 5) = 3.811
        tab(83, 6) = 4.381
        tab(83, 7) = 4.905
        tab(83, 8) = 5.388
        tab(83, 9) = 5.836
        tab(84, 1) = 0.924
        tab(84, 2) = 1.756
        tab(84, 3) = 2.507
        tab(84, 4) = 3.189
        tab(84, 5) = 3.812
        tab(84, 6) = 4.382
        tab(84, 7) = 4.906
        tab(84, 8) = 5.389
        tab(84, 9) = 5.837
        tab(85, 1) = 0.925
        tab(85, 2) = 1.756
        tab(85, 3) = 2.507
        tab(85, 4) = 3.19
        tab(85, 5) = 3.812
        tab(85, 6) = 4.383
        tab(85, 7) = 4.907
        tab(85, 8) = 5.39
        tab(85, 9) = 5.838
        tab(86, 1) = 0.925
        tab(86, 2) = 1.756
        tab(86, 3) = 2.508
        tab(86, 4) = 3.19
        tab(86, 5) = 3.813
        tab(86, 6) = 4.383
        tab(86, 7) = 4.908
        tab(86, 8) = 5.391
        tab(86, 9) = 5.839
        tab(87, 1) = 0.925
        tab(87, 2) = 1.756
        tab(87, 3) = 2.508
        tab(87, 4) = 3.191
        tab(87, 5) = 3.813
        tab(87, 6) = 4.384
        tab(87, 7) = 4.908
        tab(87, 8) = 5.392
        tab(87, 9) = 5.84
        tab(88, 1) = 0.925
        tab(88, 2) = 1.756
        tab(88, 3) = 2.508
        tab(88, 4) = 3.191
        tab(88, 5) = 3.814
        tab(88, 6) = 4.384
        tab(88, 7) = 4.909
        tab(88, 8) = 5.393
        tab(88, 9) = 5.841
        tab(89, 1) = 0.925
        tab(89, 2) = 1.757
        tab(89, 3) = 2.508
        tab(89, 4) = 3.191
        tab(89, 5) = 3.814
        tab(89, 6) = 4.385
        tab(89, 7) = 4.909
        tab(89, 8) = 5.394
        tab(89, 9) = 5.842
        tab(90, 1) = 0.925
        tab(90, 2) = 1.757
        tab(90, 3) = 2.508
        tab(90, 4) = 3.191
        tab(90, 5) = 3.814
        tab(90, 6) = 4.385
        tab(90, 7) = 4.91
        tab(90, 8) = 5.394
        tab(90, 9) = 5.842
        tab(91, 1) = 0.925
        tab(91, 2) = 1.757
        tab(91, 3) = 2.508
        tab(91, 4) = 3.191
        tab(91, 5) = 3.814
        tab(91, 6) = 4.385
        tab(91, 7) = 4.91
        tab(91, 8) = 5.395
        tab(91, 9) = 5.843
        tab(92, 1) = 0.925
        tab(92, 2) = 1.757
        tab(92, 3) = 2.508
        tab(92, 4) = 3.191
        tab(92, 5) = 3.815
        tab(92, 6) = 4.386
        tab(92, 7) = 4.911
        tab(92, 8) = 5.395
        tab(92, 9) = 5.844
        tab(93, 1) = 0.925
        tab(93, 2) = 1.757
        tab(93, 3) = 2.509
        tab(93, 4) = 3.192
        tab(93, 5) = 3.815
        tab(93, 6) = 4.386
        tab(93, 7) = 4.911
        tab(93, 8) = 5.396
        tab(93, 9) = 5.844
        tab(94, 1) = 0.925
        tab(94, 2) = 1.757
        tab(94, 3) = 2.509
        tab(94, 4) = 3.192
        tab(94, 5) = 3.815
        tab(94, 6) = 4.386
        tab(94, 7) = 4.911
        tab(94, 8) = 5.396
        tab(94, 9) = 5.845
        tab(95, 1) = 0.925
        tab(95, 2) = 1.757
        ' Row 95 holds 2.508 in column 3, below the 2.509 of rows 93 and 94. Column 2 drops from
        ' 1.757 to 1.756 at row 97, and column 4 from 3.192 to 3.191 at row 99. The rows do not
        ' rise strictly, and the linear steps work the same either way.
        tab(95, 3) = 2.508
        tab(95, 4) = 3.192
        tab(95, 5) = 3.815
        tab(95, 6) = 4.386
        tab(95, 7) = 4.911
        tab(95, 8) = 5.396
        tab(95, 9) = 5.845
        tab(96, 1) = 0.925
        tab(96, 2) = 1.757
        tab(96, 3) = 2.508
        tab(96, 4) = 3.192
        tab(96, 5) = 3.815
        tab(96, 6) = 4.386
        tab(96, 7) = 4.912
        tab(96, 8) = 5.396
        tab(96, 9) = 5.845
        tab(97, 1) = 0.925
        tab(97, 2) = 1.756
        tab(97, 3) = 2.508
        tab(97, 4) = 3.192
        tab(97, 5) = 3.815
        tab(97, 6) = 4.386
        tab(97, 7) = 4.912
        tab(97, 8) = 5.397
        tab(97, 9) = 5.846
        tab(98, 1) = 0.925
        tab(98, 2) = 1.756
        tab(98, 3) = 2.508
        tab(98, 4) = 3.192
        tab(98, 5) = 3.815
        tab(98, 6) = 4.386
        tab(98, 7) = 4.912
        tab(98, 8) = 5.397
        tab(98, 9) = 5.846
        tab(99, 1) = 0.925
        tab(99, 2) = 1.756
        tab(99, 3) = 2.508
        tab(99, 4) = 3.191
        tab(99, 5) = 3.815
        tab(99, 6) = 4.386
        tab(99, 7) = 4.912
        tab(99, 8) = 5.397
        tab(99, 9) = 5.846
        tab(100, 1) = 0.925
        tab(100, 2) = 1.756
        tab(100, 3) = 2.508
        tab(100, 4) = 3.191
        tab(100, 5) = 3.815
        tab(100, 6) = 4.386
        tab(100, 7) = 4.912
        tab(100, 8) = 5.397
        tab(100, 9) = 5.846

        ' Same row bracketing as in tabelle4. A whole Jahre makes ZR equal ZR2, and only rows 1 to
        ' 100 are filled.
        If Fix(Jahre) <> Jahre Then
            ' As in tabelle4, Fix runs before the Integer assignment. Jahre = 20.7 therefore gives
            ' ZR = 20 and ZR2 = 21, not a rounded 21 for ZR.
            ZR = Fix(Jahre)
            ZR2 = ZR + 1
        Else
            ZR = Fix(Jahre)
            ZR2 = ZR
        End If

        ' Mapping: 9.5 to column 1, 10 to 2, 10.5 to 3 and so on up to 13 to 8 and 13.5 to 9. A
        ' rate between two steps takes the lower one as Kl and the next one as Kl2. A rate below
        ' 9.5 uses column 1 on both sides, and a rate of 13.5 or more uses column 9 on both sides.
        ' Example: Zins = 11 gives Kl = Kl2 = 4, and with Jahre = 5 the result is tab(5, 4) =
        ' 0.185.
        If Zins2 >= 9.5 And Zins2 < 10 Then
            ' This is an exact Double comparison. At a grid rate the weight is 0, so this branch
            ' yields the same value as reading two columns would.
            If Zins2 = 9.5 Then
                Kl = 1
                Kl2 = 1
            Else
                Kl = 1
                ' Example: Zins = 9.75 gives Kl = 1 and Kl2 = 2, with a weight of (9.75 − 9 − 0.5)
                ' / 0.5 = 0.5.
                Kl2 = 2
            End If
        ElseIf Zins2 >= 10 And Zins2 < 10.5 Then
            If Zins2 = 10 Then
                Kl = 2
                Kl2 = 2
            Else
                Kl = 2
                Kl2 = 3
            End If
        ElseIf Zins2 >= 10.5 And Zins2 < 11 Then
            If Zins2 = 10.5 Then
                Kl = 3
                Kl2 = 3
            Else
                Kl = 3
                Kl2 = 4
            End If
        ElseIf Zins2 >= 11 And Zins2 < 11.5 Then
            If Zins2 = 11 Then
                Kl = 4
                Kl2 = 4
            Else
                Kl = 4
                Kl2 = 5
            End If

        ElseIf Zins2 >= 11.5 And Zins2 < 12 Then
            If Zins2 = 11.5 Then
                Kl = 5
                Kl2 = 5
            Else
                Kl = 5
                Kl2 = 6
            End If
        ElseIf Zins2 >= 12 And Zins2 < 12.5 Then
            If Zins2 = 12 Then
                Kl = 6
                Kl2 = 6
            Else
                Kl = 6
                Kl2 = 7
            End If

        ElseIf Zins2 >= 12.5 And Zins2 < 13 Then
            If Zins2 = 12.5 Then
                Kl = 7
                Kl2 = 7
            Else
                Kl = 7
                Kl2 = 8
            End If

        ElseIf Zins2 >= 13 And Zins2 < 13.5 Then
            If Zins2 = 13 Then
                Kl = 8
                Kl2 = 8
            Else
                Kl = 8
                Kl2 = 9
            End If

        ElseIf Zins2 >= 13.5 Then
            ' Zins2 is set to 13.5, which makes the weight 0. With Kl = Kl2 = 9, the result is the
            ' column 9 value of the chosen rows.
            Zins2 = 13.5
            Kl = 9
            Kl2 = 9

        ElseIf Zins2 < 9.5 Then
            ' Here a low rate is also moved, to 9.5, which makes the weight 0. tabelle4 leaves its
            ' low rate unchanged, but both routines end up on column 1 because the column
            ' difference there is 0.
            Zins2 = 9.5
            Kl = 1
            Kl2 = 1
        End If

        ' Beyond 100 years both rows become row 100, so the step between rows adds nothing.
        If ZR > 100 Then
            ' Example: Jahre = 150 with Zins = 12 gives ZR = ZR2 = 100 and Kl = Kl2 = 6. The
            ' result is tab(100, 6) = 4.386 before the last runden call.
            ZR = 100
        End If

        If ZR2 > 100 Then
            ' For Jahre between 100 and 101, ZR2 reaches 101 while ZR stays at 100, so this cap is
            ' needed on its own.
            ZR2 = 100
        End If

        y5 = tab(ZR2, Kl2)
        y6 = tab(ZR2, Kl)
        dif_y = y5 - y6
        ' The extra −9 shifts the grid so that column k stands for the rate 9 + k × 0.5. Example:
        ' Zins = 11.2 gives Kl = 4 and a weight of (11.2 − 9 − 2) / 0.5 = 0.4.
        rest = dif_y * ((Zins2 - 9 - Kl * 0.5) / 0.5) 'Das 0,5 wegen der Zinsschritte
        ' With Jahre = 10 and Zins = 11.2 the upper row is also row 10. y6 = 0.598 and y5 = 0.736
        ' give dif_y = 0.138 and rest = 0.0552, so y3 is 0.6532 before runden.
        y3 = y6 + rest
        runden(y3, 3)

        y5 = tab(ZR, Kl2)
        y6 = tab(ZR, Kl)
        dif_y = y5 - y6
        ' This is the same weight as on the upper row, so both rows move the same share of the way
        ' between their two columns.
        rest = dif_y * ((Zins2 - 9 - Kl * 0.5) / 0.5)
        y4 = y6 + rest
        ' y4 is rounded before the step between rows, just as y3 is above.
        runden(y4, 3)

        ' Final step between rows with weight h. Example: Jahre = 20.5, Zins = 12 gives Kl = Kl2 =
        ' 6, y4 = tab(20, 6) = 2.226 and y3 = tab(21, 6) = 2.348. The result is 2.226 + 0.5 ×
        ' 0.122 = 2.287 before the last runden call.
        dif_y = y3 - y4
        ' When ZR equals ZR2, y3 and y4 are built from the same row in the same way, so dif_y is 0
        ' and Faktor takes the value of y4.
        rest = h * dif_y
        Faktor = y4 + rest
        runden(Faktor, 3)

    End Sub

    ''' <summary>
    ''' Returns Restjahre for an age, with the column chosen by geschlecht. Rows below 20 are empty:
    ''' ages under 20 read row 20, and ages over 100 read row 100. Every entry is a whole number, so
    ''' Restjahre always holds a whole value.
    ''' </summary>
    Sub Tabelle6(ByVal Alter As Integer, ByVal geschlecht As Integer, ByRef Restjahre As Double)
        ' Tab has no element type, so it is an Object array. geschlecht is used directly as the
        ' second index. Only columns 1 and 2 hold values; index 0 exists but is empty, so
        ' geschlecht = 0 gives Restjahre = 0.
        Dim Tab(100, 2)

        ' Row 20 is the first filled row and serves every Alter below 20. In this row column 2
        ' holds the larger value, 59 against 53.
        Tab(20, 1) = 53
        Tab(20, 2) = 59
        Tab(21, 1) = 52
        Tab(21, 2) = 58
        Tab(22, 1) = 51
        Tab(22, 2) = 57
        Tab(23, 1) = 50
        Tab(23, 2) = 56
        Tab(24, 1) = 49
        Tab(24, 2) = 55
        Tab(25, 1) = 48
        Tab(25, 2) = 54
        Tab(26, 1) = 47
        Tab(26, 2) = 53
        Tab(27, 1) = 46
        Tab(27, 2) = 52
        Tab(28, 1) = 45
        Tab(28, 2) = 51
        Tab(29, 1) = 44
        Tab(29, 2) = 50
        Tab(30, 1) = 43
        Tab(30, 2) = 49
        Tab(31, 1) = 42
        Tab(31, 2) = 48
        ' Ages 31 and 32 share 42 in column 1, so neighbouring ages can return the same Restjahre.
        Tab(32, 1) = 42
        Tab(32, 2) = 47
        Tab(33, 1) = 41
        Tab(33, 2) = 46
        Tab(34, 1) = 40
        Tab(34, 2) = 45
        Tab(35, 1) = 39
        Tab(35, 2) = 44
        Tab(36, 1) = 38
        Tab(36, 2) = 43
        Tab(37, 1) = 37
        Tab(37, 2) = 42
        Tab(38, 1) = 36
        Tab(38, 2) = 41
        Tab(39, 1) = 35
        Tab(39, 2) = 40
        Tab(40, 1) = 34
        Tab(40, 2) = 40
        Tab(41, 1) = 33
        Tab(41, 2) = 39
        Tab(42, 1) = 32
        Tab(42, 2) = 38
        Tab(43, 1) = 31
        Tab(43, 2) = 37
        Tab(44, 1) = 30
        Tab(44, 2) = 36
        Tab(45, 1) = 29
        Tab(45, 2) = 35
        Tab(46, 1) = 29
        Tab(46, 2) = 34
        Tab(47, 1) = 28
        Tab(47, 2) = 33
        Tab(48, 1) = 27
        Tab(48, 2) = 32
        Tab(49, 1) = 26
        Tab(49, 2) = 31
        Tab(50, 1) = 25
        Tab(50, 2) = 30
        Tab(51, 1) = 24
        Tab(51, 2) = 29
        Tab(52, 1) = 23
        Tab(52, 2) = 28
        Tab(53, 1) = 23
        Tab(53, 2) = 27
        Tab(54, 1) = 22
        Tab(54, 2) = 27
        Tab(55, 1) = 21
        Tab(55, 2) = 26
        Tab(56, 1) = 20
        Tab(56, 2) = 25
        Tab(57, 1) = 19
        Tab(57, 2) = 24
        Tab(58, 1) = 19
        Tab(58, 2) = 23
        Tab(59, 1) = 18
        Tab(59, 2) = 22
        Tab(60, 1) = 17
        Tab(60, 2) = 21
        Tab(61, 1) = 17
        Tab(61, 2) = 21
        Tab(62, 1) = 16
        Tab(62, 2) = 20
        Tab(63, 1) = 15
        Tab(63, 2) = 19
        Tab(64, 1) = 14
        Tab(64, 2) = 18
        Tab(65, 1) = 14
        Tab(65, 2) = 17
        Tab(66, 1) = 13
        Tab(66, 2) = 17
        Tab(67, 1) = 12
        Tab(67, 2) = 16
        Tab(68, 1) = 12
        Tab(68, 2) = 15
        Tab(69, 1) = 11
        Tab(69, 2) = 14
        Tab(70, 1) = 11
        Tab(70, 2) = 14
        Tab(71, 1) = 10
        Tab(71, 2) = 13
        Tab(72, 1) = 10
        Tab(72, 2) = 12
        Tab(73, 1) = 9
        Tab(73, 2) = 11
        Tab(74, 1) = 8
        Tab(74, 2) = 11
        Tab(75, 1) = 8
        Tab(75, 2) = 10
        Tab(76, 1) = 8
        Tab(76, 2) = 9
        Tab(77, 1) = 7
        Tab(77, 2) = 9
        Tab(78, 1) = 7
        Tab(78, 2) = 8
        Tab(79, 1) = 6
        Tab(79, 2) = 8
        Tab(80, 1) = 6
        Tab(80, 2) = 7
        Tab(81, 1) = 6
        Tab(81, 2) = 7
        Tab(82, 1) = 5
        Tab(82, 2) = 6
        Tab(83, 1) = 5
        Tab(83, 2) = 6
        Tab(84, 1) = 5
        Tab(84, 2) = 6
        Tab(85, 1) = 4
        Tab(85, 2) = 5
        Tab(86, 1) = 4
        Tab(86, 2) = 5
        ' Age 87 holds 4 in both columns, and several later rows also hold one value in both
        ' columns.
        Tab(87, 1) = 4
        Tab(87, 2) = 4
        Tab(88, 1) = 4
        Tab(88, 2) = 4
        Tab(89, 1) = 3
        Tab(89, 2) = 4
        Tab(90, 1) = 3
        Tab(90, 2) = 4
        Tab(91, 1) = 3
        Tab(91, 2) = 3
        Tab(92, 1) = 3
        Tab(92, 2) = 3
        Tab(93, 1) = 3
        Tab(93, 2) = 3
        Tab(94, 1) = 2
        Tab(94, 2) = 3
        Tab(95, 1) = 2
        Tab(95, 2) = 3
        Tab(96, 1) = 2
        Tab(96, 2) = 2
        Tab(97, 1) = 2
        Tab(97, 2) = 2
        Tab(98, 1) = 2
        Tab(98, 2) = 2
        Tab(99, 1) = 2
        Tab(99, 2) = 2
        Tab(100, 1) = 2
        Tab(100, 2) = 2

        ' Example: Alter = 65 gives 14 in column 1 and 17 in column 2. Alter = 15 gives 53 or 59
        ' from row 20.
        If Alter < 20 Then
            ' The Object entry converts to Double on assignment to Restjahre. A negative Alter
            ' also takes this branch and reads row 20.
            Restjahre = Tab(20, geschlecht)
        ElseIf Alter > 100 Then
            ' Example: Alter = 105 reads row 100, which holds 2 in both columns, so geschlecht
            ' makes no difference there.
            Restjahre = Tab(100, geschlecht)
        Else
            ' geschlecht must be 0, 1 or 2. Any other value lies outside the second dimension and
            ' raises IndexOutOfRangeException.
            Restjahre = Tab(Alter, geschlecht)
        End If

    End Sub

    ''' <summary>
    ''' Same lookup as tabelle2, but over 102 rows and with different rounding. dif and h stay
    ''' unrounded, and only the sum is passed to runden2.
    ''' </summary>
    Sub Anlage9a(ByVal Jahre As Integer, ByVal Monate As Integer, ByVal Tage As Integer, ByRef Faktor As Double)
        'Kapitalisierung Anlage 9a BewG
        Dim h As Object
        Dim dif As Object
        Dim ya As Object
        Dim yb As Object

        ' Rows 1 to 101 equal those of tabelle2. Row 102 holds 18.6 where tabelle2 holds 18.602.
        ' Beyond 102 years this routine stays at 18.6, while tabelle2 keeps rising up to row 150.
        Dim tab(102) As Object
        ' Row 1 is the first filled row. Row 0 stays empty, so Jahre = 0 with Monate = 0 gives 0,
        ' as in tabelle2.
        tab(1) = 0.974
        tab(2) = 1.897
        tab(3) = 2.772
        tab(4) = 3.602
        tab(5) = 4.388
        tab(6) = 5.133
        tab(7) = 5.839
        tab(8) = 6.509
        tab(9) = 7.143
        tab(10) = 7.745
        tab(11) = 8.315
        tab(12) = 8.856
        tab(13) = 9.368
        tab(14) = 9.853
        tab(15) = 10.314
        tab(16) = 10.75
        tab(17) = 11.163
        tab(18) = 11.555
        tab(19) = 11.927
        tab(20) = 12.279
        tab(21) = 12.613
        tab(22) = 12.929
        tab(23) = 13.229
        tab(24) = 13.513
        tab(25) = 13.783
        tab(26) = 14.038
        tab(27) = 14.28
        tab(28) = 14.51
        tab(29) = 14.727
        tab(30) = 14.933
        tab(31) = 15.129
        tab(32) = 15.314
        tab(33) = 15.49
        tab(34) = 15.656
        tab(35) = 15.814
        tab(36) = 15.963
        tab(37) = 16.105
        tab(38) = 16.239
        tab(39) = 16.367
        tab(40) = 16.487
        tab(41) = 16.602
        tab(42) = 16.71
        tab(43) = 16.813
        tab(44) = 16.91
        tab(45) = 17.003
        tab(46) = 17.09
        tab(47) = 17.173
        tab(48) = 17.252
        tab(49) = 17.326
        tab(50) = 17.397
        tab(51) = 17.464
        tab(52) = 17.528
        tab(53) = 17.588
        tab(54) = 17.645
        tab(55) = 17.699
        tab(56) = 17.75
        tab(57) = 17.799
        tab(58) = 17.845
        tab(59) = 17.888
        tab(60) = 17.93
        tab(61) = 17.969
        tab(62) = 18.006
        tab(63) = 18.041
        tab(64) = 18.075
        tab(65) = 18.106
        tab(66) = 18.136
        tab(67) = 18.165
        tab(68) = 18.192
        tab(69) = 18.217
        tab(70) = 18.242
        tab(71) = 18.264
        tab(72) = 18.286
        tab(73) = 18.307
        tab(74) = 18.326
        tab(75) = 18.345
        tab(76) = 18.362
        tab(77) = 18.379
        tab(78) = 18.395
        tab(79) = 18.41
        tab(80) = 18.424
        tab(81) = 18.437
        tab(82) = 18.45
        tab(83) = 18.462
        tab(84) = 18.474
        tab(85) = 18.485
        tab(86) = 18.495
        tab(87) = 18.505
        tab(88) = 18.514
        tab(89) = 18.523
        tab(90) = 18.531
        tab(91) = 18.539
        tab(92) = 18.546
        tab(93) = 18.553
        tab(94) = 18.56
        tab(95) = 18.566
        tab(96) = 18.572
        tab(97) = 18.578
        tab(98) = 18.583
        tab(99) = 18.589
        tab(100) = 18.593
        tab(101) = 18.598
        ' With row 102 at 18.6, Jahre = 101 and Monate = 6 step from 18.598 toward 18.6. dif =
        ' 0.002 gives h = 0.001, and the sum is 18.599, which runden2 keeps, since 18599 + 0.5 cut
        ' by Fix is 18599.
        tab(102) = 18.6

        ' Only the upper end is clamped; from 102 years on, row 102 is read.
        If Jahre > 102 Then
            ' Example: Jahre = 120 becomes 102. With any Monate the next row is row 102 as well,
            ' so the sum is 18.6, and runden2 leaves it at 18.6.
            Jahre = 102
        End If
        ' A negative Jahre is not raised here. It indexes outside the array and raises
        ' IndexOutOfRangeException.
        ya = tab(Jahre)

        If Monate <> 0 Then
            ' Math.Min keeps the next row at 102, the last index of this array.
            yb = tab(Math.Min(Jahre + 1, 102))
        Else
            yb = ya
        End If

        If Monate <> 0 Then
            'Differenz errechnen
            dif = yb - ya

            'Rest errechnen
            h = ((Monate / 12) + (Tage / 360)) * dif

            ' The Object sum becomes a Double when it is stored in Faktor. Faktor is itself ByRef,
            ' so runden2 rounds the caller's variable directly.
            Faktor = ya + h
            ' Example: Jahre = 10, Monate = 6, Tage = 10 gives a share of 0.5 + 0.027778 =
            ' 0.527778, dif = 8.315 − 7.745 = 0.570, h = 0.300833 and a sum of 8.045833. runden2
            ' computes 8045.833 + 0.5 = 8046.333, and Fix gives 8046, so Faktor is 8.046.
            runden2(Faktor, 3)
        Else
            ' With Monate = 0 the row is returned as written, and runden2 is not called.
            Faktor = ya

        End If
    End Sub

    ''' <summary>
    ''' Looks up the factor by age from the table named in Tabellenname. Ages run from 0 to 110
    ''' here, not the 0 to 100 of the later routines. This routine has no Restlebenserwartung
    ''' output. Both name outputs are set before any lookup, so every call fills them.
    ''' </summary>
    Sub Anlage9(ByVal Alter As Integer, ByVal geschlecht As Integer, ByRef Faktor As Double, ByRef Tabellenname As String, ByRef tabellennameKurz As String)
        'Faktoren: Anlage 9 zum Bewertungsgesetz (BewG) für Bewertungsstichtage bis 31.12.2008
        Tabellenname = "Anlage zu § 14 Abs. 1 BewG für Bewertungsstichtage bis 31.12.2008"
        tabellennameKurz = "Anlage 9 zu § 14 (1) BewG"
        ' Arrays declared without a type hold Object elements, and the ReDim below gives them
        ' their size.
        Dim männer()
        Dim frauen()
        ' 0 To 110 gives 111 entries, one for each age the cap below allows. frauen is sized the
        ' same, so both lookups share one range.
        ReDim männer(0 To 110)
        ReDim frauen(0 To 110)
        ' Age 1 holds a higher value than age 0 for both sexes, so the values are not monotone at
        ' the start. No code here relies on them falling with age.
        männer(0) = 17.908
        männer(1) = 18.04
        männer(2) = 18.019
        männer(3) = 17.992
        männer(4) = 17.961
        männer(5) = 17.927
        männer(6) = 17.891
        männer(7) = 17.853
        männer(8) = 17.813
        männer(9) = 17.769
        männer(10) = 17.723
        männer(11) = 17.674
        männer(12) = 17.623
        männer(13) = 17.569
        männer(14) = 17.512
        männer(15) = 17.453
        männer(16) = 17.393
        männer(17) = 17.332
        männer(18) = 17.272
        männer(19) = 17.212
        männer(20) = 17.151
        männer(21) = 17.086
        männer(22) = 17.018
        männer(23) = 16.945
        männer(24) = 16.867
        männer(25) = 16.785
        männer(26) = 16.699
        männer(27) = 16.608
        männer(28) = 16.512
        männer(29) = 16.411
        männer(30) = 16.306
        männer(31) = 16.196
        männer(32) = 16.08
        männer(33) = 15.96
        männer(34) = 15.833
        männer(35) = 15.7
        männer(36) = 15.562
        männer(37) = 15.417
        männer(38) = 15.267
        männer(39) = 15.109
        männer(40) = 14.945
        männer(41) = 14.775
        männer(42) = 14.598
        männer(43) = 14.415
        männer(44) = 14.225
        männer(45) = 14.03
        männer(46) = 13.828
        männer(47) = 13.62
        männer(48) = 13.406
        männer(49) = 13.187
        männer(50) = 12.961
        männer(51) = 12.73
        männer(52) = 12.494
        männer(53) = 12.253
        männer(54) = 12.008
        männer(55) = 11.759
        männer(56) = 11.506
        männer(57) = 11.249
        männer(58) = 10.987
        männer(59) = 10.72
        männer(60) = 10.448
        männer(61) = 10.171
        männer(62) = 9.889
        männer(63) = 9.603
        männer(64) = 9.313
        männer(65) = 9.019
        männer(66) = 8.723
        männer(67) = 8.422
        männer(68) = 8.12
        männer(69) = 7.816
        männer(70) = 7.511
        männer(71) = 7.206
        männer(72) = 6.904
        männer(73) = 6.604
        männer(74) = 6.31
        männer(75) = 6.02
        männer(76) = 5.738
        männer(77) = 5.464
        männer(78) = 5.198
        männer(79) = 4.941
        männer(80) = 4.693
        männer(81) = 4.456
        männer(82) = 4.228
        männer(83) = 4.01
        männer(84) = 3.802
        männer(85) = 3.603
        männer(86) = 3.415
        männer(87) = 3.235
        männer(88) = 3.065
        männer(89) = 2.904
        männer(90) = 2.753
        männer(91) = 2.609
        männer(92) = 2.475
        männer(93) = 2.348
        männer(94) = 2.229
        männer(95) = 2.118
        männer(96) = 2.014
        männer(97) = 1.917
        männer(98) = 1.826
        männer(99) = 1.741
        männer(100) = 1.662
        männer(101) = 1.589
        männer(102) = 1.52
        männer(103) = 1.455
        männer(104) = 1.394
        männer(105) = 1.334
        männer(106) = 1.272
        männer(107) = 1.199
        männer(108) = 1.095
        männer(109) = 0.908
        ' Both tables end at 0.5 for age 110, so every Alter from 110 up returns 0.5 whatever
        ' geschlecht is.
        männer(110) = 0.5
        'Frauen
        frauen(0) = 18.136
        frauen(1) = 18.239
        frauen(2) = 18.227
        frauen(3) = 18.21
        frauen(4) = 18.189
        frauen(5) = 18.166
        frauen(6) = 18.142
        frauen(7) = 18.115
        frauen(8) = 18.087
        frauen(9) = 18.058
        frauen(10) = 18.026
        frauen(11) = 17.993
        frauen(12) = 17.958
        frauen(13) = 17.921
        frauen(14) = 17.882
        frauen(15) = 17.842
        frauen(16) = 17.8
        frauen(17) = 17.756
        frauen(18) = 17.712
        frauen(19) = 17.665
        frauen(20) = 17.616
        frauen(21) = 17.564
        frauen(22) = 17.51
        frauen(23) = 17.452
        frauen(24) = 17.392
        frauen(25) = 17.328
        frauen(26) = 17.261
        frauen(27) = 17.19
        frauen(28) = 17.116
        frauen(29) = 17.038
        frauen(30) = 16.956
        frauen(31) = 16.87
        frauen(32) = 16.781
        frauen(33) = 16.687
        frauen(34) = 16.589
        frauen(35) = 16.486
        frauen(36) = 16.379
        frauen(37) = 16.267
        frauen(38) = 16.15
        frauen(39) = 16.029
        frauen(40) = 15.902
        frauen(41) = 15.77
        frauen(42) = 15.632
        frauen(43) = 15.489
        frauen(44) = 15.341
        frauen(45) = 15.186
        frauen(46) = 15.025
        frauen(47) = 14.858
        frauen(48) = 14.684
        frauen(49) = 14.503
        frauen(50) = 14.316
        frauen(51) = 14.122
        frauen(52) = 13.92
        frauen(53) = 13.711
        frauen(54) = 13.495
        frauen(55) = 13.271
        frauen(56) = 13.04
        frauen(57) = 12.801
        frauen(58) = 12.553
        frauen(59) = 12.298
        frauen(60) = 12.034
        frauen(61) = 11.763
        frauen(62) = 11.484
        frauen(63) = 11.197
        frauen(64) = 10.903
        frauen(65) = 10.601
        frauen(66) = 10.292
        frauen(67) = 9.977
        frauen(68) = 9.654
        frauen(69) = 9.325
        frauen(70) = 8.99
        frauen(71) = 8.65
        frauen(72) = 8.307
        frauen(73) = 7.962
        frauen(74) = 7.616
        frauen(75) = 7.271
        frauen(76) = 6.93
        frauen(77) = 6.592
        frauen(78) = 6.261
        frauen(79) = 5.937
        frauen(80) = 5.622
        frauen(81) = 5.317
        frauen(82) = 5.022
        frauen(83) = 4.739
        frauen(84) = 4.468
        frauen(85) = 4.21
        frauen(86) = 3.964
        frauen(87) = 3.731
        frauen(88) = 3.511
        frauen(89) = 3.304
        frauen(90) = 3.109
        frauen(91) = 2.927
        frauen(92) = 2.756
        frauen(93) = 2.597
        frauen(94) = 2.448
        frauen(95) = 2.31
        frauen(96) = 2.183
        frauen(97) = 2.064
        frauen(98) = 1.955
        frauen(99) = 1.854
        frauen(100) = 1.761
        frauen(101) = 1.675
        frauen(102) = 1.595
        frauen(103) = 1.522
        frauen(104) = 1.453
        frauen(105) = 1.387
        frauen(106) = 1.318
        frauen(107) = 1.238
        frauen(108) = 1.125
        frauen(109) = 0.924
        frauen(110) = 0.5
        ' Only the upper end is capped. Alter is ByVal, so the caller keeps its value. Indexes run
        ' from 0 to 110.
        If Alter > 110 Then
            ' Example: Alter = 115 reads index 110. A negative Alter is not raised and indexes
            ' outside the array.
            Alter = 110
        End If
        ' geschlecht = 1 selects männer; every other value, including 0 and 2, selects frauen.
        ' Example: Alter = 65 gives 9.019 with 1 and 10.601 otherwise.
        If geschlecht = 1 Then
            ' The Object element converts to Double on assignment to the ByRef Faktor.
            Faktor = männer(Alter) 'Männer
        Else
            Faktor = frauen(Alter) 'Frauen
        End If
    End Sub

    ''' <summary>
    ''' Returns Faktor from männer or frauen and Restlebenserwartung from r or rf, all indexed by
    ''' age from 0 to 100. Both name outputs are set before the lookup.
    ''' </summary>
    Sub Anlage9_2009(ByVal Alter As Integer, ByVal geschlecht As Integer, ByRef Faktor As Double, ByRef Restlebenserwartung As Double, ByRef Tabellenname As String, ByRef TabellennameKurz As String)
        'Faktoren: Anlage 9, Anlage zum Bewertungsgesetz (BewG) für TOD nach dem 31.12.2008
        Tabellenname = "Anlage zu § 14 Abs. 1 BewG für Bewertungsstichtage ab 01.01.2009"
        ' The short text here has two spaces before ab, as in Anlage9_2010 and Anlage9_2011, while
        ' the later routines use one space. The texts therefore differ in spacing as well as in
        ' wording.
        TabellennameKurz = "Anlage zu § 14 BewG  ab 01.01.2009"
        ' männer and frauen hold the values returned in Faktor. r and rf hold those returned in
        ' Restlebenserwartung.
        Dim männer()
        Dim frauen()
        Dim r()
        Dim rf()

        ' All four arrays must keep exactly the indexes 0 to 100. Alter is capped at 100 below,
        ' and every age needs an entry in each array. The arrays have no element type; their
        ' values are converted to Double when assigned to the ByRef outputs.
        ReDim frauen(0 To 100)
        ReDim männer(0 To 100)
        ReDim r(0 To 100)
        ReDim rf(0 To 100)

        'Kapitalisierungsfaktoren-Männer
        männer(0) = 18.377
        männer(1) = 18.366
        männer(2) = 18.349
        männer(3) = 18.332
        männer(4) = 18.312
        männer(5) = 18.292
        männer(6) = 18.271
        männer(7) = 18.249
        männer(8) = 18.225
        männer(9) = 18.2
        männer(10) = 18.174
        männer(11) = 18.146
        männer(12) = 18.117
        männer(13) = 18.086
        männer(14) = 18.054
        männer(15) = 18.019
        männer(16) = 17.983
        männer(17) = 17.946
        männer(18) = 17.906
        männer(19) = 17.865
        männer(20) = 17.822
        männer(21) = 17.776
        männer(22) = 17.728
        männer(23) = 17.677
        männer(24) = 17.624
        männer(25) = 17.568
        männer(26) = 17.508
        männer(27) = 17.446
        männer(28) = 17.381
        männer(29) = 17.311
        männer(30) = 17.238
        männer(31) = 17.161
        männer(32) = 17.08
        männer(33) = 16.996
        männer(34) = 16.906
        männer(35) = 16.812
        männer(36) = 16.713
        männer(37) = 16.61
        männer(38) = 16.5
        männer(39) = 16.385
        männer(40) = 16.265
        männer(41) = 16.141
        männer(42) = 16.009
        männer(43) = 15.872
        männer(44) = 15.73
        männer(45) = 15.581
        männer(46) = 15.426
        männer(47) = 15.263
        männer(48) = 15.096
        männer(49) = 14.921
        männer(50) = 14.74
        männer(51) = 14.552
        männer(52) = 14.357
        männer(53) = 14.156
        männer(54) = 13.948
        männer(55) = 13.73
        männer(56) = 13.508
        männer(57) = 13.276
        männer(58) = 13.033
        männer(59) = 12.786
        männer(60) = 12.531
        männer(61) = 12.269
        männer(62) = 11.995
        männer(63) = 11.718
        männer(64) = 11.432
        männer(65) = 11.135
        männer(66) = 10.834
        männer(67) = 10.526
        männer(68) = 10.205
        männer(69) = 9.886
        männer(70) = 9.555
        männer(71) = 9.222
        männer(72) = 8.892
        männer(73) = 8.556
        männer(74) = 8.215
        männer(75) = 7.879
        männer(76) = 7.544
        männer(77) = 7.211
        männer(78) = 6.881
        männer(79) = 6.554
        männer(80) = 6.219
        männer(81) = 5.894
        männer(82) = 5.575
        männer(83) = 5.27
        männer(84) = 4.972
        männer(85) = 4.683
        männer(86) = 4.418
        männer(87) = 4.156
        männer(88) = 3.905
        männer(89) = 3.634
        männer(90) = 3.382
        männer(91) = 3.151
        männer(92) = 2.967
        männer(93) = 2.798
        männer(94) = 2.635
        männer(95) = 2.48
        männer(96) = 2.332
        männer(97) = 2.2
        männer(98) = 2.076
        männer(99) = 1.96
        männer(100) = 1.852

        'Kapitalisierungsfaktoren-Frauen
        frauen(0) = 18.453
        frauen(1) = 18.444
        frauen(2) = 18.432
        frauen(3) = 18.418
        frauen(4) = 18.404
        frauen(5) = 18.389
        frauen(6) = 18.373
        frauen(7) = 18.356
        frauen(8) = 18.338
        frauen(9) = 18.319
        frauen(10) = 18.299
        frauen(11) = 18.278
        frauen(12) = 18.256
        frauen(13) = 18.233
        frauen(14) = 18.209
        frauen(15) = 18.183
        frauen(16) = 18.156
        frauen(17) = 18.127
        frauen(18) = 18.097
        frauen(19) = 18.065
        frauen(20) = 18.032
        frauen(21) = 17.996
        frauen(22) = 17.959
        frauen(23) = 17.92
        frauen(24) = 17.879
        frauen(25) = 17.835
        frauen(26) = 17.789
        frauen(27) = 17.741
        frauen(28) = 17.69
        frauen(29) = 17.636
        frauen(30) = 17.58
        frauen(31) = 17.52
        frauen(32) = 17.457
        frauen(33) = 17.391
        frauen(34) = 17.321
        frauen(35) = 17.248
        frauen(36) = 17.171
        frauen(37) = 17.089
        frauen(38) = 17.005
        frauen(39) = 16.914
        frauen(40) = 16.821
        frauen(41) = 16.722
        frauen(42) = 16.618
        frauen(43) = 16.51
        frauen(44) = 16.395
        frauen(45) = 16.276
        frauen(46) = 16.152
        frauen(47) = 16.021
        frauen(48) = 15.884
        frauen(49) = 15.741
        frauen(50) = 15.591
        frauen(51) = 15.434
        frauen(52) = 15.271
        frauen(53) = 15.1
        frauen(54) = 14.923
        frauen(55) = 14.736
        frauen(56) = 14.543
        frauen(57) = 14.341
        frauen(58) = 14.129
        frauen(59) = 13.91
        frauen(60) = 13.679
        frauen(61) = 13.441
        frauen(62) = 13.194
        frauen(63) = 12.935
        frauen(64) = 12.668
        frauen(65) = 12.384
        frauen(66) = 12.091
        frauen(67) = 11.788
        frauen(68) = 11.475
        frauen(69) = 11.147
        frauen(70) = 10.813
        frauen(71) = 10.469
        frauen(72) = 10.119
        frauen(73) = 9.758
        frauen(74) = 9.393
        frauen(75) = 9.017
        frauen(76) = 8.637
        frauen(77) = 8.254
        frauen(78) = 7.867
        frauen(79) = 7.484
        frauen(80) = 7.094
        frauen(81) = 6.716
        frauen(82) = 6.338
        frauen(83) = 5.969
        frauen(84) = 5.61
        frauen(85) = 5.256
        frauen(86) = 4.936
        frauen(87) = 4.615
        frauen(88) = 4.303
        frauen(89) = 3.992
        frauen(90) = 3.706
        frauen(91) = 3.447
        frauen(92) = 3.209
        frauen(93) = 3.017
        frauen(94) = 2.832
        frauen(95) = 2.661
        frauen(96) = 2.515
        frauen(97) = 2.358
        frauen(98) = 2.218
        frauen(99) = 2.085
        frauen(100) = 1.969

        'Leibrentenbarwertfaktoren-Männer
        r(0) = 76.89
        r(1) = 76.22
        r(2) = 75.25
        r(3) = 74.27
        r(4) = 73.28
        r(5) = 72.29
        r(6) = 71.3
        r(7) = 70.31
        r(8) = 69.31
        r(9) = 68.32
        r(10) = 67.33
        r(11) = 66.33
        r(12) = 65.34
        r(13) = 64.35
        r(14) = 63.36
        r(15) = 62.36
        r(16) = 61.38
        r(17) = 60.4
        r(18) = 59.42
        r(19) = 58.45
        r(20) = 57.49
        r(21) = 56.53
        r(22) = 55.56
        r(23) = 54.59
        r(24) = 53.63
        r(25) = 52.66
        r(26) = 51.69
        r(27) = 50.73
        r(28) = 49.76
        r(29) = 48.79
        r(30) = 47.82
        r(31) = 46.85
        r(32) = 45.88
        r(33) = 44.92
        r(34) = 43.95
        r(35) = 42.99
        r(36) = 42.03
        r(37) = 41.07
        r(38) = 40.11
        r(39) = 39.15
        r(40) = 38.2
        r(41) = 37.26
        r(42) = 36.32
        r(43) = 35.38
        r(44) = 34.46
        r(45) = 33.54
        r(46) = 32.63
        r(47) = 31.72
        r(48) = 30.83
        r(49) = 29.94
        r(50) = 29.06
        r(51) = 28.19
        r(52) = 27.33
        r(53) = 26.48
        r(54) = 25.64
        r(55) = 24.8
        r(56) = 23.98
        r(57) = 23.16
        r(58) = 22.34
        r(59) = 21.54
        r(60) = 20.75
        r(61) = 19.97
        r(62) = 19.19
        r(63) = 18.43
        r(64) = 17.68
        r(65) = 16.93
        r(66) = 16.2
        r(67) = 15.48
        r(68) = 14.76
        r(69) = 14.07
        r(70) = 13.38
        r(71) = 12.71
        r(72) = 12.07
        r(73) = 11.44
        r(74) = 10.82
        r(75) = 10.23
        r(76) = 9.66
        r(77) = 9.11
        r(78) = 8.58
        r(79) = 8.07
        r(80) = 7.56
        r(81) = 7.08
        r(82) = 6.62
        r(83) = 6.19
        r(84) = 5.78
        r(85) = 5.39
        r(86) = 5.04
        r(87) = 4.7
        r(88) = 4.38
        r(89) = 4.04
        r(90) = 3.73
        r(91) = 3.45
        r(92) = 3.23
        r(93) = 3.03
        r(94) = 2.84
        r(95) = 2.66
        r(96) = 2.49
        r(97) = 2.34
        r(98) = 2.2
        r(99) = 2.07
        r(100) = 1.95

        'Leibrentenbarwertfaktoren-Frauen
        rf(0) = 82.25
        rf(1) = 81.54
        rf(2) = 80.56
        rf(3) = 79.58
        rf(4) = 78.59
        rf(5) = 77.59
        rf(6) = 76.6
        rf(7) = 75.61
        rf(8) = 74.61
        rf(9) = 73.62
        rf(10) = 72.62
        rf(11) = 71.63
        rf(12) = 70.64
        rf(13) = 69.64
        rf(14) = 68.65
        rf(15) = 67.66
        rf(16) = 66.67
        rf(17) = 65.68
        rf(18) = 64.69
        rf(19) = 63.71
        rf(20) = 62.72
        rf(21) = 61.73
        rf(22) = 60.75
        rf(23) = 59.76
        rf(24) = 58.78
        rf(25) = 57.79
        rf(26) = 56.8
        rf(27) = 55.82
        rf(28) = 54.83
        rf(29) = 53.84
        rf(30) = 52.86
        rf(31) = 51.87
        rf(32) = 50.89
        rf(33) = 49.91
        rf(34) = 48.93
        rf(35) = 47.95
        rf(36) = 46.97
        rf(37) = 45.99
        rf(38) = 45.02
        rf(39) = 44.04
        rf(40) = 43.08
        rf(41) = 42.11
        rf(42) = 41.15
        rf(43) = 40.19
        rf(44) = 39.23
        rf(45) = 38.28
        rf(46) = 37.34
        rf(47) = 36.4
        rf(48) = 35.46
        rf(49) = 34.53
        rf(50) = 33.6
        rf(51) = 32.68
        rf(52) = 31.76
        rf(53) = 30.85
        rf(54) = 29.95
        rf(55) = 29.04
        rf(56) = 28.15
        rf(57) = 27.26
        rf(58) = 26.37
        rf(59) = 25.49
        rf(60) = 24.61
        rf(61) = 23.74
        rf(62) = 22.88
        rf(63) = 22.02
        rf(64) = 21.17
        rf(65) = 20.31
        rf(66) = 19.46
        rf(67) = 18.62
        rf(68) = 17.79
        rf(69) = 16.96
        rf(70) = 16.15
        rf(71) = 15.35
        rf(72) = 14.57
        rf(73) = 13.8
        rf(74) = 13.05
        rf(75) = 12.31
        rf(76) = 11.59
        rf(77) = 10.89
        rf(78) = 10.21
        rf(79) = 9.56
        rf(80) = 8.92
        rf(81) = 8.32
        rf(82) = 7.74
        rf(83) = 7.19
        rf(84) = 6.67
        rf(85) = 6.17
        rf(86) = 5.73
        rf(87) = 5.3
        rf(88) = 4.89
        rf(89) = 4.49
        rf(90) = 4.13
        rf(91) = 3.81
        rf(92) = 3.52
        rf(93) = 3.29
        rf(94) = 3.07
        rf(95) = 2.87
        rf(96) = 2.7
        rf(97) = 2.52
        rf(98) = 2.36
        rf(99) = 2.21
        rf(100) = 2.08

        ' Only the upper end is capped, and Alter is ByVal, so the caller keeps its value. Only
        ' ages from 0 up are valid indexes.
        If Alter > 100 Then          '---alle >100 werden wie 100'er behandelt
            ' Example: Alter = 103 with geschlecht = 1 reads index 100 and returns Faktor 1.852
            ' and Restlebenserwartung 1.95.
            Alter = 100
        End If
        ' geschlecht = 1 reads männer and r; any other value reads frauen and rf. Faktor and
        ' Restlebenserwartung therefore always come from the same pair of arrays. Example: Alter =
        ' 70 with geschlecht = 2 gives Faktor 10.813 and Restlebenserwartung 16.15.
        If geschlecht = 1 Then
            ' Both outputs are set in each branch, so neither keeps a value from an earlier call.
            Faktor = männer(Alter) 'Männer
            Restlebenserwartung = r(Alter)
        Else
            ' geschlecht = 0 and geschlecht = 2 both land here, as does any other value except 1.
            Faktor = frauen(Alter) ' Frauen
            Restlebenserwartung = rf(Alter)
        End If
    End Sub
    ''' <summary>
    ''' Same layout and lookup as Anlage9_2009; only the values and the name texts differ. Each
    ''' routine builds its own arrays, so changing one year's table does not touch another's.
    ''' </summary>
    Sub Anlage9_2010(ByVal Alter As Integer, ByVal geschlecht As Integer, ByRef Faktor As Double, ByRef Restlebenserwartung As Double, ByRef Tabellenname As String, ByRef TabellennameKurz As String)
        'Faktoren: Anlage 9, Anlage zum Bewertungsgesetz (BewG) für TOD nach dem 31.12.2009

        Tabellenname = "Anlage zu § 14 Abs. 1 BewG für Bewertungsstichtage ab 01.01.2010"
        TabellennameKurz = "Anlage zu § 14 BewG  ab 01.01.2010"
        ' The arrays are untyped again. Their elements are Object and become Double only when
        ' assigned to the outputs.
        Dim männer()
        Dim frauen()
        Dim r()
        Dim rf()

        ' Each array must keep indexes 0 to 100, because Alter is capped at 100 before indexing.
        ReDim frauen(0 To 100)
        ReDim männer(0 To 100)
        ReDim r(0 To 100)
        ReDim rf(0 To 100)

        'Kapitalisierungsfaktoren-Männer
        männer(0) = 18.382
        männer(1) = 18.371
        männer(2) = 18.354
        männer(3) = 18.336
        männer(4) = 18.318
        männer(5) = 18.298
        männer(6) = 18.277
        männer(7) = 18.255
        männer(8) = 18.231
        männer(9) = 18.207
        männer(10) = 18.181
        männer(11) = 18.153
        männer(12) = 18.125
        männer(13) = 18.094
        männer(14) = 18.062
        männer(15) = 18.028
        männer(16) = 17.993
        männer(17) = 17.955
        männer(18) = 17.916
        männer(19) = 17.876
        männer(20) = 17.833
        männer(21) = 17.788
        männer(22) = 17.741
        männer(23) = 17.69
        männer(24) = 17.638
        männer(25) = 17.582
        männer(26) = 17.524
        männer(27) = 17.462
        männer(28) = 17.397
        männer(29) = 17.329
        männer(30) = 17.257
        männer(31) = 17.181
        männer(32) = 17.101
        männer(33) = 17.017
        männer(34) = 16.928
        männer(35) = 16.836
        männer(36) = 16.739
        männer(37) = 16.635
        männer(38) = 16.528
        männer(39) = 16.415
        männer(40) = 16.296
        männer(41) = 16.172
        männer(42) = 16.042
        männer(43) = 15.906
        männer(44) = 15.764
        männer(45) = 15.617
        männer(46) = 15.462
        männer(47) = 15.301
        männer(48) = 15.136
        männer(49) = 14.963
        männer(50) = 14.784
        männer(51) = 14.596
        männer(52) = 14.403
        männer(53) = 14.204
        männer(54) = 13.996
        männer(55) = 13.78
        männer(56) = 13.56
        männer(57) = 13.33
        männer(58) = 13.09
        männer(59) = 12.845
        männer(60) = 12.59
        männer(61) = 12.33
        männer(62) = 12.063
        männer(63) = 11.784
        männer(64) = 11.502
        männer(65) = 11.208
        männer(66) = 10.91
        männer(67) = 10.6
        männer(68) = 10.282
        männer(69) = 9.961
        männer(70) = 9.633
        männer(71) = 9.298
        männer(72) = 8.96
        männer(73) = 8.621
        männer(74) = 8.282
        männer(75) = 7.942
        männer(76) = 7.603
        männer(77) = 7.272
        männer(78) = 6.938
        männer(79) = 6.613
        männer(80) = 6.279
        männer(81) = 5.956
        männer(82) = 5.638
        männer(83) = 5.327
        männer(84) = 5.031
        männer(85) = 4.735
        männer(86) = 4.464
        männer(87) = 4.218
        männer(88) = 3.968
        männer(89) = 3.73
        männer(90) = 3.472
        männer(91) = 3.242
        männer(92) = 3.042
        männer(93) = 2.857
        männer(94) = 2.687
        männer(95) = 2.523
        männer(96) = 2.375
        männer(97) = 2.235
        männer(98) = 2.111
        männer(99) = 1.987
        männer(100) = 1.879

        'Kapitalisierungsfaktoren-Frauen
        frauen(0) = 18.455
        frauen(1) = 18.446
        frauen(2) = 18.434
        frauen(3) = 18.42
        frauen(4) = 18.406
        frauen(5) = 18.391
        frauen(6) = 18.375
        frauen(7) = 18.358
        frauen(8) = 18.34
        frauen(9) = 18.322
        frauen(10) = 18.302
        frauen(11) = 18.281
        frauen(12) = 18.259
        frauen(13) = 18.236
        frauen(14) = 18.212
        frauen(15) = 18.186
        frauen(16) = 18.159
        frauen(17) = 18.131
        frauen(18) = 18.101
        frauen(19) = 18.069
        frauen(20) = 18.036
        frauen(21) = 18.001
        frauen(22) = 17.964
        frauen(23) = 17.925
        frauen(24) = 17.885
        frauen(25) = 17.841
        frauen(26) = 17.795
        frauen(27) = 17.747
        frauen(28) = 17.697
        frauen(29) = 17.643
        frauen(30) = 17.587
        frauen(31) = 17.528
        frauen(32) = 17.465
        frauen(33) = 17.4
        frauen(34) = 17.33
        frauen(35) = 17.257
        frauen(36) = 17.181
        frauen(37) = 17.101
        frauen(38) = 17.015
        frauen(39) = 16.926
        frauen(40) = 16.833
        frauen(41) = 16.734
        frauen(42) = 16.632
        frauen(43) = 16.524
        frauen(44) = 16.41
        frauen(45) = 16.291
        frauen(46) = 16.166
        frauen(47) = 16.037
        frauen(48) = 15.9
        frauen(49) = 15.758
        frauen(50) = 15.609
        frauen(51) = 15.454
        frauen(52) = 15.291
        frauen(53) = 15.121
        frauen(54) = 14.943
        frauen(55) = 14.759
        frauen(56) = 14.565
        frauen(57) = 14.364
        frauen(58) = 14.154
        frauen(59) = 13.935
        frauen(60) = 13.706
        frauen(61) = 13.469
        frauen(62) = 13.223
        frauen(63) = 12.966
        frauen(64) = 12.7
        frauen(65) = 12.418
        frauen(66) = 12.13
        frauen(67) = 11.825
        frauen(68) = 11.513
        frauen(69) = 11.187
        frauen(70) = 10.855
        frauen(71) = 10.508
        frauen(72) = 10.155
        frauen(73) = 9.796
        frauen(74) = 9.427
        frauen(75) = 9.053
        frauen(76) = 8.675
        frauen(77) = 8.287
        frauen(78) = 7.902
        frauen(79) = 7.514
        frauen(80) = 7.125
        frauen(81) = 6.741
        frauen(82) = 6.365
        frauen(83) = 5.99
        frauen(84) = 5.624
        frauen(85) = 5.27
        frauen(86) = 4.928
        frauen(87) = 4.615
        frauen(88) = 4.311
        frauen(89) = 4.023
        frauen(90) = 3.722
        frauen(91) = 3.439
        frauen(92) = 3.201
        frauen(93) = 2.992
        frauen(94) = 2.823
        frauen(95) = 2.67
        frauen(96) = 2.532
        frauen(97) = 2.375
        frauen(98) = 2.235
        frauen(99) = 2.103
        frauen(100) = 1.987


        'Leibrentenbarwertfaktoren-Männer
        r(0) = 77.17
        r(1) = 76.49
        r(2) = 75.51
        r(3) = 74.53
        r(4) = 73.54
        r(5) = 72.55
        r(6) = 71.56
        r(7) = 70.56
        r(8) = 69.57
        r(9) = 68.58
        r(10) = 67.58
        r(11) = 66.59
        r(12) = 65.6
        r(13) = 64.6
        r(14) = 63.61
        r(15) = 62.62
        r(16) = 61.63
        r(17) = 60.65
        r(18) = 59.67
        r(19) = 58.71
        r(20) = 57.74
        r(21) = 56.78
        r(22) = 55.81
        r(23) = 54.84
        r(24) = 53.87
        r(25) = 52.91
        r(26) = 51.94
        r(27) = 50.97
        r(28) = 50
        r(29) = 49.03
        r(30) = 48.06
        r(31) = 47.09
        r(32) = 46.13
        r(33) = 45.16
        r(34) = 44.19
        r(35) = 43.23
        r(36) = 42.27
        r(37) = 41.3
        r(38) = 40.35
        r(39) = 39.39
        r(40) = 38.44
        r(41) = 37.49
        r(42) = 36.55
        r(43) = 35.61
        r(44) = 34.68
        r(45) = 33.76
        r(46) = 32.84
        r(47) = 31.93
        r(48) = 31.04
        r(49) = 30.15
        r(50) = 29.27
        r(51) = 28.39
        r(52) = 27.53
        r(53) = 26.68
        r(54) = 25.83
        r(55) = 24.99
        r(56) = 24.17
        r(57) = 23.35
        r(58) = 22.53
        r(59) = 21.73
        r(60) = 20.93
        r(61) = 20.15
        r(62) = 19.38
        r(63) = 18.61
        r(64) = 17.86
        r(65) = 17.11
        r(66) = 16.38
        r(67) = 15.65
        r(68) = 14.93
        r(69) = 14.23
        r(70) = 13.54
        r(71) = 12.86
        r(72) = 12.2
        r(73) = 11.56
        r(74) = 10.94
        r(75) = 10.34
        r(76) = 9.76
        r(77) = 9.21
        r(78) = 8.67
        r(79) = 8.16
        r(80) = 7.65
        r(81) = 7.17
        r(82) = 6.71
        r(83) = 6.27
        r(84) = 5.86
        r(85) = 5.46
        r(86) = 5.1
        r(87) = 4.78
        r(88) = 4.46
        r(89) = 4.16
        r(90) = 3.84
        r(91) = 3.56
        r(92) = 3.32
        r(93) = 3.1
        r(94) = 2.9
        r(95) = 2.71
        r(96) = 2.54
        r(97) = 2.38
        r(98) = 2.24
        r(99) = 2.1
        r(100) = 1.98

        'Leibrentenbarwertfaktoren-Frauen
        rf(0) = 82.4
        rf(1) = 81.67
        rf(2) = 80.7
        rf(3) = 79.71
        rf(4) = 78.72
        rf(5) = 77.73
        rf(6) = 76.74
        rf(7) = 75.74
        rf(8) = 74.75
        rf(9) = 73.75
        rf(10) = 72.76
        rf(11) = 71.76
        rf(12) = 70.77
        rf(13) = 69.78
        rf(14) = 68.78
        rf(15) = 67.79
        rf(16) = 66.8
        rf(17) = 65.81
        rf(18) = 64.82
        rf(19) = 63.84
        rf(20) = 62.85
        rf(21) = 61.86
        rf(22) = 60.88
        rf(23) = 59.89
        rf(24) = 58.91
        rf(25) = 57.92
        rf(26) = 56.93
        rf(27) = 55.94
        rf(28) = 54.96
        rf(29) = 53.97
        rf(30) = 52.99
        rf(31) = 52
        rf(32) = 51.02
        rf(33) = 50.04
        rf(34) = 49.05
        rf(35) = 48.07
        rf(36) = 47.1
        rf(37) = 46.12
        rf(38) = 45.14
        rf(39) = 44.17
        rf(40) = 43.2
        rf(41) = 42.23
        rf(42) = 41.27
        rf(43) = 40.31
        rf(44) = 39.35
        rf(45) = 38.4
        rf(46) = 37.45
        rf(47) = 36.51
        rf(48) = 35.57
        rf(49) = 34.64
        rf(50) = 33.71
        rf(51) = 32.79
        rf(52) = 31.87
        rf(53) = 30.96
        rf(54) = 30.05
        rf(55) = 29.15
        rf(56) = 28.25
        rf(57) = 27.36
        rf(58) = 26.47
        rf(59) = 25.59
        rf(60) = 24.71
        rf(61) = 23.84
        rf(62) = 22.98
        rf(63) = 22.12
        rf(64) = 21.27
        rf(65) = 20.41
        rf(66) = 19.57
        rf(67) = 18.72
        rf(68) = 17.89
        rf(69) = 17.06
        rf(70) = 16.25
        rf(71) = 15.44
        rf(72) = 14.65
        rf(73) = 13.88
        rf(74) = 13.12
        rf(75) = 12.38
        rf(76) = 11.66
        rf(77) = 10.95
        rf(78) = 10.27
        rf(79) = 9.61
        rf(80) = 8.97
        rf(81) = 8.36
        rf(82) = 7.78
        rf(83) = 7.22
        rf(84) = 6.69
        rf(85) = 6.19
        rf(86) = 5.72
        rf(87) = 5.3
        rf(88) = 4.9
        rf(89) = 4.53
        rf(90) = 4.15
        rf(91) = 3.8
        rf(92) = 3.51
        rf(93) = 3.26
        rf(94) = 3.06
        rf(95) = 2.88
        rf(96) = 2.72
        rf(97) = 2.54
        rf(98) = 2.38
        rf(99) = 2.23
        rf(100) = 2.1

        ' Only the upper end is capped; the caller keeps its own Alter.
        If Alter > 100 Then          '---alle >100 werden wie 100'er behandelt
            ' Example: Alter = 101 with geschlecht = 2 reads index 100 and gives Faktor 1.987 and
            ' Restlebenserwartung 2.1.
            Alter = 100
        End If
        ' Example: Alter = 70 with geschlecht = 1 gives Faktor 9.633 and Restlebenserwartung
        ' 13.54. Any value other than 1 reads frauen and rf.
        If geschlecht = 1 Then
            ' Both outputs come from the same index of one pair, männer with r.
            Faktor = männer(Alter) 'Männer
            Restlebenserwartung = r(Alter)
        Else
            Faktor = frauen(Alter) ' Frauen
            Restlebenserwartung = rf(Alter)
        End If
    End Sub
    ''' <summary>
    ''' Same layout and lookup as Anlage9_2009, with its own values and name texts.
    ''' </summary>
    Sub Anlage9_2011(ByVal Alter As Integer, ByVal geschlecht As Integer, ByRef Faktor As Double, ByRef Restlebenserwartung As Double, ByRef Tabellenname As String, ByRef tabellennameKurz As String)
        'Faktoren: Anlage 9, Anlage zum Bewertungsgesetz (BewG) für TOD nach dem 31.12.2010
        Tabellenname = "Anlage zu § 14 Abs. 1 BewG für Bewertungsstichtage ab 01.01.2011"
        tabellennameKurz = "Anlage zu § 14 BewG  ab 01.01.2011"
        Dim männer()
        Dim frauen()
        Dim r()
        Dim rf()

        ' Each array must keep indexes 0 to 100, because Alter is capped at 100 before indexing.
        ReDim frauen(0 To 100)
        ReDim männer(0 To 100)
        ReDim r(0 To 100)
        ReDim rf(0 To 100)

        'Kapitalisierungsfaktoren-Männer
        männer(0) = 18.384
        männer(1) = 18.373
        männer(2) = 18.357
        männer(3) = 18.339
        männer(4) = 18.321
        männer(5) = 18.301
        männer(6) = 18.28
        männer(7) = 18.258
        männer(8) = 18.235
        männer(9) = 18.211
        männer(10) = 18.185
        männer(11) = 18.158
        männer(12) = 18.129
        männer(13) = 18.099
        männer(14) = 18.067
        männer(15) = 18.034
        männer(16) = 17.998
        männer(17) = 17.962
        männer(18) = 17.923
        männer(19) = 17.883
        männer(20) = 17.84
        männer(21) = 17.795
        männer(22) = 17.748
        männer(23) = 17.698
        männer(24) = 17.646
        männer(25) = 17.591
        männer(26) = 17.533
        männer(27) = 17.472
        männer(28) = 17.407
        männer(29) = 17.339
        männer(30) = 17.268
        männer(31) = 17.193
        männer(32) = 17.114
        männer(33) = 17.03
        männer(34) = 16.943
        männer(35) = 16.851
        männer(36) = 16.754
        männer(37) = 16.652
        männer(38) = 16.545
        männer(39) = 16.433
        männer(40) = 16.315
        männer(41) = 16.192
        männer(42) = 16.062
        männer(43) = 15.927
        männer(44) = 15.786
        männer(45) = 15.638
        männer(46) = 15.485
        männer(47) = 15.325
        männer(48) = 15.159
        männer(49) = 14.987
        männer(50) = 14.809
        männer(51) = 14.622
        männer(52) = 14.431
        männer(53) = 14.231
        männer(54) = 14.023
        männer(55) = 13.809
        männer(56) = 13.59
        männer(57) = 13.359
        männer(58) = 13.123
        männer(59) = 12.88
        männer(60) = 12.626
        männer(61) = 12.368
        männer(62) = 12.102
        männer(63) = 11.825
        männer(64) = 11.544
        männer(65) = 11.251
        männer(66) = 10.955
        männer(67) = 10.647
        männer(68) = 10.332
        männer(69) = 10.008
        männer(70) = 9.677
        männer(71) = 9.343
        männer(72) = 9.002
        männer(73) = 8.659
        männer(74) = 8.315
        männer(75) = 7.977
        männer(76) = 7.633
        männer(77) = 7.291
        männer(78) = 6.95
        männer(79) = 6.619
        männer(80) = 6.292
        männer(81) = 5.969
        männer(82) = 5.652
        männer(83) = 5.342
        männer(84) = 5.038
        männer(85) = 4.743
        männer(86) = 4.464
        männer(87) = 4.203
        männer(88) = 3.968
        männer(89) = 3.738
        männer(90) = 3.512
        männer(91) = 3.259
        männer(92) = 3.042
        männer(93) = 2.866
        männer(94) = 2.687
        männer(95) = 2.532
        männer(96) = 2.375
        männer(97) = 2.244
        männer(98) = 2.111
        männer(99) = 1.996
        männer(100) = 1.879


        'Kapitalisierungsfaktoren-Frauen
        frauen(0) = 18.457
        frauen(1) = 18.448
        frauen(2) = 18.435
        frauen(3) = 18.422
        frauen(4) = 18.408
        frauen(5) = 18.393
        frauen(6) = 18.377
        frauen(7) = 18.36
        frauen(8) = 18.343
        frauen(9) = 18.324
        frauen(10) = 18.304
        frauen(11) = 18.284
        frauen(12) = 18.262
        frauen(13) = 18.239
        frauen(14) = 18.215
        frauen(15) = 18.189
        frauen(16) = 18.163
        frauen(17) = 18.134
        frauen(18) = 18.105
        frauen(19) = 18.073
        frauen(20) = 18.04
        frauen(21) = 18.005
        frauen(22) = 17.969
        frauen(23) = 17.93
        frauen(24) = 17.889
        frauen(25) = 17.846
        frauen(26) = 17.801
        frauen(27) = 17.753
        frauen(28) = 17.703
        frauen(29) = 17.65
        frauen(30) = 17.594
        frauen(31) = 17.535
        frauen(32) = 17.473
        frauen(33) = 17.407
        frauen(34) = 17.339
        frauen(35) = 17.266
        frauen(36) = 17.19
        frauen(37) = 17.11
        frauen(38) = 17.026
        frauen(39) = 16.937
        frauen(40) = 16.845
        frauen(41) = 16.747
        frauen(42) = 16.644
        frauen(43) = 16.536
        frauen(44) = 16.423
        frauen(45) = 16.305
        frauen(46) = 16.181
        frauen(47) = 16.051
        frauen(48) = 15.916
        frauen(49) = 15.774
        frauen(50) = 15.625
        frauen(51) = 15.471
        frauen(52) = 15.309
        frauen(53) = 15.14
        frauen(54) = 14.963
        frauen(55) = 14.78
        frauen(56) = 14.587
        frauen(57) = 14.387
        frauen(58) = 14.178
        frauen(59) = 13.96
        frauen(60) = 13.733
        frauen(61) = 13.497
        frauen(62) = 13.252
        frauen(63) = 12.997
        frauen(64) = 12.732
        frauen(65) = 12.455
        frauen(66) = 12.165
        frauen(67) = 11.865
        frauen(68) = 11.555
        frauen(69) = 11.232
        frauen(70) = 10.901
        frauen(71) = 10.556
        frauen(72) = 10.201
        frauen(73) = 9.844
        frauen(74) = 9.477
        frauen(75) = 9.1
        frauen(76) = 8.718
        frauen(77) = 8.332
        frauen(78) = 7.942
        frauen(79) = 7.556
        frauen(80) = 7.168
        frauen(81) = 6.786
        frauen(82) = 6.404
        frauen(83) = 6.03
        frauen(84) = 5.673
        frauen(85) = 5.32
        frauen(86) = 4.98
        frauen(87) = 4.661
        frauen(88) = 4.38
        frauen(89) = 4.102
        frauen(90) = 3.842
        frauen(91) = 3.569
        frauen(92) = 3.349
        frauen(93) = 3.134
        frauen(94) = 2.942
        frauen(95) = 2.755
        frauen(96) = 2.592
        frauen(97) = 2.436
        frauen(98) = 2.288
        frauen(99) = 2.156
        frauen(100) = 2.031

        'Leibrentenbarwertfaktoren-Männer
        r(0) = 77.33
        r(1) = 76.65
        r(2) = 75.67
        r(3) = 74.69
        r(4) = 73.7
        r(5) = 72.71
        r(6) = 71.72
        r(7) = 70.73
        r(8) = 69.73
        r(9) = 68.74
        r(10) = 67.75
        r(11) = 66.75
        r(12) = 65.76
        r(13) = 64.77
        r(14) = 63.77
        r(15) = 62.78
        r(16) = 61.79
        r(17) = 60.81
        r(18) = 59.83
        r(19) = 58.87
        r(20) = 57.9
        r(21) = 56.93
        r(22) = 55.96
        r(23) = 54.99
        r(24) = 54.02
        r(25) = 53.06
        r(26) = 52.09
        r(27) = 51.12
        r(28) = 50.15
        r(29) = 49.18
        r(30) = 48.21
        r(31) = 47.24
        r(32) = 46.28
        r(33) = 45.31
        r(34) = 44.35
        r(35) = 43.38
        r(36) = 42.42
        r(37) = 41.46
        r(38) = 40.5
        r(39) = 39.54
        r(40) = 38.59
        r(41) = 37.64
        r(42) = 36.69
        r(43) = 35.75
        r(44) = 34.82
        r(45) = 33.89
        r(46) = 32.97
        r(47) = 32.06
        r(48) = 31.16
        r(49) = 30.27
        r(50) = 29.39
        r(51) = 28.51
        r(52) = 27.65
        r(53) = 26.79
        r(54) = 25.94
        r(55) = 25.1
        r(56) = 24.28
        r(57) = 23.45
        r(58) = 22.64
        r(59) = 21.84
        r(60) = 21.04
        r(61) = 20.26
        r(62) = 19.49
        r(63) = 18.72
        r(64) = 17.97
        r(65) = 17.22
        r(66) = 16.49
        r(67) = 15.76
        r(68) = 15.04
        r(69) = 14.33
        r(70) = 13.63
        r(71) = 12.95
        r(72) = 12.28
        r(73) = 11.63
        ' r(74) = 11 is an Integer literal in an Object slot and converts to 11.0 when assigned.
        r(74) = 11
        r(75) = 10.4
        r(76) = 9.81
        r(77) = 9.24
        r(78) = 8.69
        r(79) = 8.17
        r(80) = 7.67
        r(81) = 7.19
        r(82) = 6.73
        r(83) = 6.29
        r(84) = 5.87
        r(85) = 5.47
        r(86) = 5.1
        r(87) = 4.76
        r(88) = 4.46
        r(89) = 4.17
        r(90) = 3.89
        r(91) = 3.58
        r(92) = 3.32
        r(93) = 3.11
        r(94) = 2.9
        r(95) = 2.72
        r(96) = 2.54
        r(97) = 2.39
        r(98) = 2.24
        r(99) = 2.11
        r(100) = 1.98

        'Leibrentenbarwertfaktoren-Frauen
        rf(0) = 82.53
        rf(1) = 81.79
        rf(2) = 80.81
        rf(3) = 79.83
        rf(4) = 78.84
        rf(5) = 77.85
        rf(6) = 76.85
        rf(7) = 75.86
        rf(8) = 74.87
        rf(9) = 73.87
        rf(10) = 72.88
        rf(11) = 71.88
        rf(12) = 70.89
        rf(13) = 69.89
        rf(14) = 68.9
        rf(15) = 67.91
        rf(16) = 66.92
        rf(17) = 65.93
        rf(18) = 64.94
        rf(19) = 63.95
        rf(20) = 62.97
        rf(21) = 61.98
        rf(22) = 60.99
        rf(23) = 60.01
        rf(24) = 59.02
        rf(25) = 58.03
        rf(26) = 57.05
        rf(27) = 56.06
        rf(28) = 55.08
        rf(29) = 54.09
        rf(30) = 53.11
        rf(31) = 52.12
        rf(32) = 51.14
        rf(33) = 50.15
        rf(34) = 49.17
        rf(35) = 48.19
        rf(36) = 47.21
        rf(37) = 46.23
        rf(38) = 45.26
        rf(39) = 44.28
        rf(40) = 43.32
        rf(41) = 42.35
        rf(42) = 41.38
        rf(43) = 40.42
        rf(44) = 39.46
        rf(45) = 38.51
        rf(46) = 37.56
        rf(47) = 36.61
        rf(48) = 35.68
        rf(49) = 34.74
        rf(50) = 33.81
        rf(51) = 32.89
        rf(52) = 31.97
        rf(53) = 31.06
        rf(54) = 30.15
        rf(55) = 29.25
        rf(56) = 28.35
        rf(57) = 27.46
        rf(58) = 26.57
        rf(59) = 25.69
        rf(60) = 24.81
        rf(61) = 23.94
        rf(62) = 23.08
        rf(63) = 22.22
        rf(64) = 21.37
        rf(65) = 20.52
        rf(66) = 19.67
        rf(67) = 18.83
        ' rf(68) = 18 is likewise an Integer and converts to 18.0.
        rf(68) = 18
        rf(69) = 17.17
        rf(70) = 16.36
        rf(71) = 15.55
        rf(72) = 14.75
        rf(73) = 13.98
        rf(74) = 13.22
        rf(75) = 12.47
        rf(76) = 11.74
        rf(77) = 11.03
        rf(78) = 10.34
        rf(79) = 9.68
        rf(80) = 9.04
        rf(81) = 8.43
        rf(82) = 7.84
        rf(83) = 7.28
        rf(84) = 6.76
        rf(85) = 6.26
        rf(86) = 5.79
        rf(87) = 5.36
        rf(88) = 4.99
        rf(89) = 4.63
        rf(90) = 4.3
        rf(91) = 3.96
        rf(92) = 3.69
        rf(93) = 3.43
        rf(94) = 3.2
        rf(95) = 2.98
        rf(96) = 2.79
        rf(97) = 2.61
        rf(98) = 2.44
        rf(99) = 2.29
        rf(100) = 2.15

        ' Only the upper end is capped; the caller keeps its own Alter.
        If Alter > 100 Then          '---alle >100 werden wie 100'er behandelt
            ' Example: Alter = 0 with geschlecht = 1 gives Faktor 18.384 and Restlebenserwartung
            ' 77.33. Alter = 200 is capped and gives 1.879 and 1.98.
            Alter = 100
        End If
        ' Example: Alter = 65 with geschlecht = 1 gives Faktor 11.251 and Restlebenserwartung
        ' 17.22. Any value other than 1 reads frauen and rf.
        If geschlecht = 1 Then
            Faktor = männer(Alter) 'Männer
            Restlebenserwartung = r(Alter)
        Else
            ' Example: geschlecht = 2 with Alter = 30 gives Faktor 17.594 and Restlebenserwartung
            ' 53.11.
            Faktor = frauen(Alter) ' Frauen
            Restlebenserwartung = rf(Alter)
        End If
    End Sub

    ''' <summary>
    ''' Same layout and lookup as Anlage9_2009, with its own values and name texts.
    ''' </summary>
    Sub Anlage9_2012(ByVal Alter As Integer, ByVal geschlecht As Integer, ByRef Faktor As Double, ByRef Restlebenserwartung As Double, ByRef Tabellenname As String, ByRef tabellennameKurz As String)
        'Faktoren: Anlage 9, Anlage zum Bewertungsgesetz (BewG) für TOD nach dem 31.12.2011
        Tabellenname = "Anlage zu § 14 Abs. 1 BewG für Bewertungsstichtage ab 01.01.2012"
        ' The short text here has one space before ab, unlike the three routines above.
        tabellennameKurz = "Anlage zu § 14 BewG ab 01.01.2012"
        Dim männer()
        Dim frauen()
        Dim r()
        Dim rf()

        ' Each array must keep indexes 0 to 100, because Alter is capped at 100 before indexing.
        ReDim männer(0 To 100)
        ReDim frauen(0 To 100)
        ReDim r(0 To 100)
        ReDim rf(0 To 100)

        'Kapitalisierungsfaktoren-Männer - ab 01.01.2012
        männer(0) = 18.387
        männer(1) = 18.376
        männer(2) = 18.36
        männer(3) = 18.342
        männer(4) = 18.324
        männer(5) = 18.304
        männer(6) = 18.284
        männer(7) = 18.262
        männer(8) = 18.239
        männer(9) = 18.215
        männer(10) = 18.189
        männer(11) = 18.162
        männer(12) = 18.134
        männer(13) = 18.104
        männer(14) = 18.072
        männer(15) = 18.039
        männer(16) = 18.004
        männer(17) = 17.968
        männer(18) = 17.929
        männer(19) = 17.889
        männer(20) = 17.847
        männer(21) = 17.802
        männer(22) = 17.756
        männer(23) = 17.706
        männer(24) = 17.654
        männer(25) = 17.599
        männer(26) = 17.542
        männer(27) = 17.481
        männer(28) = 17.417
        männer(29) = 17.35
        männer(30) = 17.279
        männer(31) = 17.204
        männer(32) = 17.126
        männer(33) = 17.044
        männer(34) = 16.956
        männer(35) = 16.865
        männer(36) = 16.768
        männer(37) = 16.668
        männer(38) = 16.561
        männer(39) = 16.451
        männer(40) = 16.333
        männer(41) = 16.21
        männer(42) = 16.083
        männer(43) = 15.947
        männer(44) = 15.808
        männer(45) = 15.661
        männer(46) = 15.508
        männer(47) = 15.348
        männer(48) = 15.184
        männer(49) = 15.011
        männer(50) = 14.832
        männer(51) = 14.648
        männer(52) = 14.456
        männer(53) = 14.257
        männer(54) = 14.051
        männer(55) = 13.838
        männer(56) = 13.617
        männer(57) = 13.39
        männer(58) = 13.156
        männer(59) = 12.914
        männer(60) = 12.665
        männer(61) = 12.405
        männer(62) = 12.14
        männer(63) = 11.869
        männer(64) = 11.586
        männer(65) = 11.295
        männer(66) = 10.997
        männer(67) = 10.694
        männer(68) = 10.376
        männer(69) = 10.059
        männer(70) = 9.73
        männer(71) = 9.393
        männer(72) = 9.053
        männer(73) = 8.707
        männer(74) = 8.359
        männer(75) = 8.017
        männer(76) = 7.669
        männer(77) = 7.321
        männer(78) = 6.982
        männer(79) = 6.645
        männer(80) = 6.318
        männer(81) = 5.99
        männer(82) = 5.673
        männer(83) = 5.363
        männer(84) = 5.053
        männer(85) = 4.758
        männer(86) = 4.472
        männer(87) = 4.203
        männer(88) = 3.953
        männer(89) = 3.73
        männer(90) = 3.504
        männer(91) = 3.283
        männer(92) = 3.067
        männer(93) = 2.866
        männer(94) = 2.695
        männer(95) = 2.532
        männer(96) = 2.384
        männer(97) = 2.244
        männer(98) = 2.111
        männer(99) = 1.996
        männer(100) = 1.888

        'Kapitalisierungsfaktoren-Frauen - ab 01.01.2012
        frauen(0) = 18.457
        frauen(1) = 18.448
        frauen(2) = 18.436
        frauen(3) = 18.423
        frauen(4) = 18.408
        frauen(5) = 18.394
        frauen(6) = 18.378
        frauen(7) = 18.361
        frauen(8) = 18.344
        frauen(9) = 18.325
        frauen(10) = 18.306
        frauen(11) = 18.285
        frauen(12) = 18.263
        frauen(13) = 18.24
        frauen(14) = 18.216
        frauen(15) = 18.191
        frauen(16) = 18.164
        frauen(17) = 18.136
        frauen(18) = 18.106
        frauen(19) = 18.075
        frauen(20) = 18.042
        frauen(21) = 18.008
        frauen(22) = 17.971
        frauen(23) = 17.933
        frauen(24) = 17.892
        frauen(25) = 17.849
        frauen(26) = 17.804
        frauen(27) = 17.756
        frauen(28) = 17.706
        frauen(29) = 17.653
        frauen(30) = 17.597
        frauen(31) = 17.539
        frauen(32) = 17.477
        frauen(33) = 17.411
        frauen(34) = 17.343
        frauen(35) = 17.271
        frauen(36) = 17.195
        frauen(37) = 17.115
        frauen(38) = 17.031
        frauen(39) = 16.942
        frauen(40) = 16.85
        frauen(41) = 16.752
        frauen(42) = 16.65
        frauen(43) = 16.542
        frauen(44) = 16.43
        frauen(45) = 16.312
        frauen(46) = 16.188
        frauen(47) = 16.058
        frauen(48) = 15.924
        frauen(49) = 15.781
        frauen(50) = 15.633
        frauen(51) = 15.479
        frauen(52) = 15.318
        frauen(53) = 15.15
        frauen(54) = 14.973
        frauen(55) = 14.788
        frauen(56) = 14.598
        frauen(57) = 14.397
        frauen(58) = 14.187
        frauen(59) = 13.971
        frauen(60) = 13.743
        frauen(61) = 13.508
        frauen(62) = 13.264
        frauen(63) = 13.009
        frauen(64) = 12.745
        frauen(65) = 12.468
        frauen(66) = 12.182
        frauen(67) = 11.887
        frauen(68) = 11.574
        frauen(69) = 11.255
        frauen(70) = 10.922
        frauen(71) = 10.578
        frauen(72) = 10.224
        frauen(73) = 9.858
        frauen(74) = 9.492
        frauen(75) = 9.11
        frauen(76) = 8.734
        frauen(77) = 8.343
        frauen(78) = 7.954
        frauen(79) = 7.568
        frauen(80) = 7.18
        frauen(81) = 6.792
        frauen(82) = 6.411
        frauen(83) = 6.03
        frauen(84) = 5.666
        frauen(85) = 5.313
        frauen(86) = 4.972
        frauen(87) = 4.646
        frauen(88) = 4.342
        frauen(89) = 4.078
        frauen(90) = 3.818
        frauen(91) = 3.569
        frauen(92) = 3.341
        frauen(93) = 3.126
        frauen(94) = 2.933
        frauen(95) = 2.747
        frauen(96) = 2.584
        frauen(97) = 2.428
        frauen(98) = 2.279
        frauen(99) = 2.147
        frauen(100) = 2.031

        'Leibrentenbarwertfaktoren-Männer - ab 01.01.2012
        r(0) = 77.51
        r(1) = 76.81
        r(2) = 75.83
        r(3) = 74.85
        r(4) = 73.86
        r(5) = 72.87
        r(6) = 71.88
        r(7) = 70.89
        r(8) = 69.89
        r(9) = 68.9
        r(10) = 67.9
        r(11) = 66.91
        r(12) = 65.91
        r(13) = 64.92
        r(14) = 63.93
        r(15) = 62.94
        r(16) = 61.95
        r(17) = 60.97
        r(18) = 59.99
        r(19) = 59.02
        r(20) = 58.05
        r(21) = 57.08
        r(22) = 56.11
        r(23) = 55.14
        r(24) = 54.17
        r(25) = 53.2
        r(26) = 52.23
        r(27) = 51.26
        r(28) = 50.29
        r(29) = 49.32
        r(30) = 48.36
        r(31) = 47.39
        r(32) = 46.42
        r(33) = 45.46
        r(34) = 44.49
        r(35) = 43.53
        r(36) = 42.56
        r(37) = 41.6
        r(38) = 40.64
        r(39) = 39.69
        r(40) = 38.73
        r(41) = 37.78
        r(42) = 36.84
        r(43) = 35.89
        r(44) = 34.96
        r(45) = 34.03
        r(46) = 33.11
        r(47) = 32.19
        r(48) = 31.29
        r(49) = 30.39
        r(50) = 29.5
        r(51) = 28.63
        r(52) = 27.76
        r(53) = 26.9
        r(54) = 26.05
        r(55) = 25.21
        r(56) = 24.38
        r(57) = 23.56
        r(58) = 22.75
        r(59) = 21.95
        r(60) = 21.16
        r(61) = 20.37
        r(62) = 19.6
        r(63) = 18.84
        r(64) = 18.08
        r(65) = 17.33
        r(66) = 16.59
        r(67) = 15.87
        r(68) = 15.14
        r(69) = 14.44
        r(70) = 13.74
        r(71) = 13.05
        r(72) = 12.38
        r(73) = 11.72
        r(74) = 11.08
        r(75) = 10.47
        r(76) = 9.87
        r(77) = 9.29
        r(78) = 8.74
        r(79) = 8.21
        r(80) = 7.71
        r(81) = 7.22
        r(82) = 6.76
        r(83) = 6.32
        r(84) = 5.89
        r(85) = 5.49
        r(86) = 5.11
        r(87) = 4.76
        r(88) = 4.44
        r(89) = 4.16
        r(90) = 3.88
        r(91) = 3.61
        r(92) = 3.35
        r(93) = 3.11
        r(94) = 2.91
        r(95) = 2.72
        r(96) = 2.55
        r(97) = 2.39
        r(98) = 2.24
        r(99) = 2.11
        r(100) = 1.99

        'Leibrentenbarwertfaktoren-Frauen - ab 01.01.2012
        rf(0) = 82.59
        rf(1) = 81.85
        rf(2) = 80.87
        rf(3) = 79.89
        rf(4) = 78.9
        rf(5) = 77.91
        rf(6) = 76.91
        rf(7) = 75.92
        rf(8) = 74.93
        rf(9) = 73.93
        rf(10) = 72.94
        rf(11) = 71.94
        rf(12) = 70.95
        rf(13) = 69.95
        rf(14) = 68.96
        rf(15) = 67.97
        rf(16) = 66.98
        rf(17) = 65.99
        ' rf(18) = 65 is an Integer literal and converts to 65.0 on assignment.
        rf(18) = 65
        rf(19) = 64.01
        rf(20) = 63.03
        rf(21) = 62.04
        rf(22) = 61.05
        rf(23) = 60.07
        rf(24) = 59.08
        rf(25) = 58.09
        rf(26) = 57.11
        rf(27) = 56.12
        rf(28) = 55.14
        rf(29) = 54.15
        rf(30) = 53.16
        rf(31) = 52.18
        rf(32) = 51.2
        rf(33) = 50.21
        rf(34) = 49.23
        rf(35) = 48.25
        rf(36) = 47.27
        rf(37) = 46.29
        rf(38) = 45.32
        rf(39) = 44.34
        rf(40) = 43.37
        rf(41) = 42.4
        rf(42) = 41.44
        rf(43) = 40.47
        rf(44) = 39.52
        rf(45) = 38.56
        rf(46) = 37.61
        rf(47) = 36.66
        rf(48) = 35.73
        rf(49) = 34.79
        rf(50) = 33.86
        rf(51) = 32.94
        rf(52) = 32.02
        rf(53) = 31.11
        rf(54) = 30.2
        rf(55) = 29.29
        rf(56) = 28.4
        rf(57) = 27.5
        rf(58) = 26.61
        rf(59) = 25.73
        rf(60) = 24.85
        rf(61) = 23.98
        rf(62) = 23.12
        rf(63) = 22.26
        rf(64) = 21.41
        rf(65) = 20.56
        rf(66) = 19.72
        rf(67) = 18.89
        rf(68) = 18.05
        rf(69) = 17.23
        rf(70) = 16.41
        rf(71) = 15.6
        rf(72) = 14.8
        rf(73) = 14.01
        rf(74) = 13.25
        rf(75) = 12.49
        rf(76) = 11.77
        rf(77) = 11.05
        rf(78) = 10.36
        rf(79) = 9.7
        rf(80) = 9.06
        rf(81) = 8.44
        rf(82) = 7.85
        rf(83) = 7.28
        rf(84) = 6.75
        rf(85) = 6.25
        rf(86) = 5.78
        rf(87) = 5.34
        rf(88) = 4.94
        rf(89) = 4.6
        rf(90) = 4.27
        rf(91) = 3.96
        rf(92) = 3.68
        rf(93) = 3.42
        rf(94) = 3.19
        rf(95) = 2.97
        rf(96) = 2.78
        rf(97) = 2.6
        rf(98) = 2.43
        rf(99) = 2.28
        rf(100) = 2.15

        ' Only the upper end is capped; the caller keeps its own Alter.
        If Alter > 100 Then          '---alle >100 werden wie 100'er behandelt
            ' Example: Alter = 100 with geschlecht = 1 gives Faktor 1.888 and Restlebenserwartung
            ' 1.99.
            Alter = 100
        End If
        ' Example: Alter = 60 with geschlecht = 2 gives Faktor 13.743 and Restlebenserwartung
        ' 24.85. Only geschlecht = 1 reads männer and r.
        If geschlecht = 1 Then
            Faktor = männer(Alter) 'Männer
            Restlebenserwartung = r(Alter)
        Else
            ' Example: geschlecht = 0 with Alter = 45 reads frauen and rf and gives Faktor 16.312
            ' and Restlebenserwartung 38.56.
            Faktor = frauen(Alter) ' Frauen
            Restlebenserwartung = rf(Alter)
        End If
    End Sub

    ''' <summary>
    ''' Same layout and lookup as Anlage9_2009, with its own values and name texts.
    ''' </summary>
    Sub Anlage9_2013(ByVal Alter As Integer, ByVal geschlecht As Integer, ByRef Faktor As Double, ByRef Restlebenserwartung As Double, ByRef Tabellenname As String, ByRef tabellennameKurz As String)
        'Faktoren: Anlage 9, Anlage zum Bewertungsgesetz (BewG) für TOD nach dem 31.12.2012
        Tabellenname = "Anlage zu § 14 Abs. 1 BewG für Bewertungsstichtage ab 01.01.2013"
        tabellennameKurz = "Anlage zu § 14 BewG ab 01.01.2013"
        Dim männer()
        Dim frauen()
        Dim r()
        Dim rf()

        ' Each array must keep indexes 0 to 100, because Alter is capped at 100 before indexing.
        ReDim männer(0 To 100)
        ReDim frauen(0 To 100)
        ReDim r(0 To 100)
        ReDim rf(0 To 100)

        'Kapitalisierungsfaktoren-Männer - ab 01.01.2013
        männer(0) = 18.391
        männer(1) = 18.379
        männer(2) = 18.363
        männer(3) = 18.346
        männer(4) = 18.328
        männer(5) = 18.308
        männer(6) = 18.288
        männer(7) = 18.266
        männer(8) = 18.244
        männer(9) = 18.22
        männer(10) = 18.195
        männer(11) = 18.168
        männer(12) = 18.14
        männer(13) = 18.11
        männer(14) = 18.079
        männer(15) = 18.046
        männer(16) = 18.012
        männer(17) = 17.975
        männer(18) = 17.938
        männer(19) = 17.898
        männer(20) = 17.856
        männer(21) = 17.812
        männer(22) = 17.765
        männer(23) = 17.717
        männer(24) = 17.665
        männer(25) = 17.611
        männer(26) = 17.554
        männer(27) = 17.494
        männer(28) = 17.43
        männer(29) = 17.364
        männer(30) = 17.294
        männer(31) = 17.22
        männer(32) = 17.142
        männer(33) = 17.061
        männer(34) = 16.975
        männer(35) = 16.884
        männer(36) = 16.789
        männer(37) = 16.689
        männer(38) = 16.584
        männer(39) = 16.473
        männer(40) = 16.358
        männer(41) = 16.237
        männer(42) = 16.109
        männer(43) = 15.975
        männer(44) = 15.837
        männer(45) = 15.691
        männer(46) = 15.539
        männer(47) = 15.38
        männer(48) = 15.217
        männer(49) = 15.044
        männer(50) = 14.867
        männer(51) = 14.683
        männer(52) = 14.492
        männer(53) = 14.294
        männer(54) = 14.09
        männer(55) = 13.879
        männer(56) = 13.661
        männer(57) = 13.435
        männer(58) = 13.2
        männer(59) = 12.96
        männer(60) = 12.713
        männer(61) = 12.458
        männer(62) = 12.196
        männer(63) = 11.923
        männer(64) = 11.643
        männer(65) = 11.354
        männer(66) = 11.058
        männer(67) = 10.754
        männer(68) = 10.447
        männer(69) = 10.123
        männer(70) = 9.801
        männer(71) = 9.467
        männer(72) = 9.125
        männer(73) = 8.782
        männer(74) = 8.431
        männer(75) = 8.079
        männer(76) = 7.727
        männer(77) = 7.376
        männer(78) = 7.032
        männer(79) = 6.69
        männer(80) = 6.358
        männer(81) = 6.03
        männer(82) = 5.708
        männer(83) = 5.392
        männer(84) = 5.082
        männer(85) = 4.78
        männer(86) = 4.487
        männer(87) = 4.203
        männer(88) = 3.945
        männer(89) = 3.698
        männer(90) = 3.472
        männer(91) = 3.242
        männer(92) = 3.042
        männer(93) = 2.857
        männer(94) = 2.678
        männer(95) = 2.523
        männer(96) = 2.375
        männer(97) = 2.235
        männer(98) = 2.103
        männer(99) = 1.987
        männer(100) = 1.879

        'Kapitalisierungsfaktoren-Frauen - ab 01.01.2013
        frauen(0) = 18.459
        frauen(1) = 18.45
        frauen(2) = 18.438
        frauen(3) = 18.424
        frauen(4) = 18.41
        frauen(5) = 18.396
        frauen(6) = 18.38
        frauen(7) = 18.363
        frauen(8) = 18.346
        frauen(9) = 18.328
        frauen(10) = 18.308
        frauen(11) = 18.288
        frauen(12) = 18.266
        frauen(13) = 18.244
        frauen(14) = 18.22
        frauen(15) = 18.194
        frauen(16) = 18.168
        frauen(17) = 18.14
        frauen(18) = 18.11
        frauen(19) = 18.079
        frauen(20) = 18.047
        frauen(21) = 18.012
        frauen(22) = 17.976
        frauen(23) = 17.938
        frauen(24) = 17.897
        frauen(25) = 17.855
        frauen(26) = 17.81
        frauen(27) = 17.762
        frauen(28) = 17.712
        frauen(29) = 17.66
        frauen(30) = 17.605
        frauen(31) = 17.547
        frauen(32) = 17.485
        frauen(33) = 17.42
        frauen(34) = 17.352
        frauen(35) = 17.281
        frauen(36) = 17.205
        frauen(37) = 17.126
        frauen(38) = 17.043
        frauen(39) = 16.954
        frauen(40) = 16.862
        frauen(41) = 16.765
        frauen(42) = 16.664
        frauen(43) = 16.557
        frauen(44) = 16.445
        frauen(45) = 16.328
        frauen(46) = 16.205
        frauen(47) = 16.076
        frauen(48) = 15.941
        frauen(49) = 15.8
        frauen(50) = 15.653
        frauen(51) = 15.5
        frauen(52) = 15.337
        frauen(53) = 15.17
        frauen(54) = 14.995
        frauen(55) = 14.813
        frauen(56) = 14.622
        frauen(57) = 14.424
        frauen(58) = 14.216
        frauen(59) = 13.998
        frauen(60) = 13.772
        frauen(61) = 13.541
        frauen(62) = 13.296
        frauen(63) = 13.045
        frauen(64) = 12.783
        frauen(65) = 12.508
        frauen(66) = 12.224
        frauen(67) = 11.93
        frauen(68) = 11.624
        frauen(69) = 11.303
        frauen(70) = 10.972
        frauen(71) = 10.63
        frauen(72) = 10.278
        frauen(73) = 9.915
        frauen(74) = 9.546
        frauen(75) = 9.166
        frauen(76) = 8.787
        frauen(77) = 8.398
        frauen(78) = 8.005
        frauen(79) = 7.615
        frauen(80) = 7.223
        frauen(81) = 6.837
        frauen(82) = 6.45
        frauen(83) = 6.071
        frauen(84) = 5.701
        frauen(85) = 5.342
        frauen(86) = 4.994
        frauen(87) = 4.668
        frauen(88) = 4.357
        frauen(89) = 4.063
        frauen(90) = 3.802
        frauen(91) = 3.553
        frauen(92) = 3.341
        frauen(93) = 3.134
        frauen(94) = 2.933
        frauen(95) = 2.747
        frauen(96) = 2.584
        frauen(97) = 2.428
        frauen(98) = 2.279
        frauen(99) = 2.147
        frauen(100) = 2.022

        'Leibrentenbarwertfaktoren-Männer - ab 01.01.2013
        r(0) = 77.72
        r(1) = 77.02
        r(2) = 76.04
        r(3) = 75.06
        r(4) = 74.07
        r(5) = 73.08
        r(6) = 72.09
        r(7) = 71.09
        r(8) = 70.1
        r(9) = 69.11
        r(10) = 68.11
        r(11) = 67.12
        r(12) = 66.12
        r(13) = 65.13
        r(14) = 64.14
        r(15) = 63.15
        r(16) = 62.16
        r(17) = 61.17
        r(18) = 60.2
        r(19) = 59.22
        r(20) = 58.25
        r(21) = 57.28
        r(22) = 56.31
        r(23) = 55.34
        r(24) = 54.37
        r(25) = 53.4
        r(26) = 52.43
        r(27) = 51.46
        r(28) = 50.49
        r(29) = 49.52
        r(30) = 48.56
        r(31) = 47.59
        r(32) = 46.62
        r(33) = 45.66
        r(34) = 44.69
        r(35) = 43.72
        r(36) = 42.76
        r(37) = 41.8
        r(38) = 40.84
        r(39) = 39.88
        r(40) = 38.93
        r(41) = 37.98
        r(42) = 37.03
        r(43) = 36.08
        r(44) = 35.15
        r(45) = 34.22
        r(46) = 33.29
        r(47) = 32.37
        r(48) = 31.47
        r(49) = 30.56
        r(50) = 29.67
        r(51) = 28.79
        r(52) = 27.92
        r(53) = 27.06
        r(54) = 26.21
        r(55) = 25.37
        r(56) = 24.54
        r(57) = 23.72
        r(58) = 22.9
        r(59) = 22.1
        r(60) = 21.31
        r(61) = 20.53
        r(62) = 19.76
        r(63) = 18.99
        r(64) = 18.23
        r(65) = 17.48
        r(66) = 16.74
        r(67) = 16.01
        r(68) = 15.3
        r(69) = 14.58
        r(70) = 13.89
        r(71) = 13.2
        r(72) = 12.52
        r(73) = 11.86
        r(74) = 11.21
        r(75) = 10.58
        r(76) = 9.97
        r(77) = 9.38
        r(78) = 8.82
        r(79) = 8.28
        r(80) = 7.77
        r(81) = 7.28
        r(82) = 6.81
        r(83) = 6.36
        r(84) = 5.93
        r(85) = 5.52
        r(86) = 5.13
        r(87) = 4.76
        r(88) = 4.43
        r(89) = 4.12
        r(90) = 3.84
        r(91) = 3.56
        r(92) = 3.32
        r(93) = 3.1
        r(94) = 2.89
        r(95) = 2.71
        r(96) = 2.54
        r(97) = 2.38
        r(98) = 2.23
        r(99) = 2.1
        r(100) = 1.98

        'Leibrentenbarwertfaktoren-Frauen - ab 01.01.2013
        rf(0) = 82.73
        rf(1) = 81.99
        rf(2) = 81.01
        rf(3) = 80.02
        rf(4) = 79.03
        rf(5) = 78.04
        rf(6) = 77.05
        rf(7) = 76.05
        rf(8) = 75.06
        rf(9) = 74.06
        rf(10) = 73.07
        rf(11) = 72.08
        rf(12) = 71.08
        rf(13) = 70.09
        rf(14) = 69.09
        rf(15) = 68.1
        rf(16) = 67.11
        rf(17) = 66.12
        rf(18) = 65.13
        rf(19) = 64.14
        rf(20) = 63.16
        rf(21) = 62.17
        rf(22) = 61.18
        rf(23) = 60.2
        rf(24) = 59.21
        rf(25) = 58.22
        rf(26) = 57.24
        rf(27) = 56.25
        rf(28) = 55.26
        rf(29) = 54.28
        rf(30) = 53.29
        rf(31) = 52.31
        rf(32) = 51.32
        rf(33) = 50.34
        rf(34) = 49.36
        rf(35) = 48.38
        rf(36) = 47.4
        rf(37) = 46.42
        rf(38) = 45.45
        rf(39) = 44.47
        rf(40) = 43.5
        rf(41) = 42.53
        rf(42) = 41.57
        rf(43) = 40.6
        rf(44) = 39.64
        rf(45) = 38.69
        rf(46) = 37.74
        rf(47) = 36.79
        rf(48) = 35.85
        rf(49) = 34.91
        rf(50) = 33.98
        rf(51) = 33.06
        rf(52) = 32.13
        rf(53) = 31.22
        rf(54) = 30.31
        rf(55) = 29.41
        rf(56) = 28.51
        rf(57) = 27.62
        rf(58) = 26.73
        rf(59) = 25.84
        rf(60) = 24.96
        rf(61) = 24.1
        rf(62) = 23.23
        rf(63) = 22.38
        rf(64) = 21.53
        rf(65) = 20.68
        rf(66) = 19.84
        rf(67) = 19.01
        rf(68) = 18.18
        rf(69) = 17.35
        rf(70) = 16.53
        rf(71) = 15.72
        rf(72) = 14.92
        rf(73) = 14.13
        rf(74) = 13.36
        rf(75) = 12.6
        rf(76) = 11.87
        rf(77) = 11.15
        rf(78) = 10.45
        rf(79) = 9.78
        rf(80) = 9.13
        rf(81) = 8.51
        rf(82) = 7.91
        rf(83) = 7.34
        rf(84) = 6.8
        rf(85) = 6.29
        rf(86) = 5.81
        rf(87) = 5.37
        rf(88) = 4.96
        rf(89) = 4.58
        rf(90) = 4.25
        rf(91) = 3.94
        rf(92) = 3.68
        rf(93) = 3.43
        rf(94) = 3.19
        rf(95) = 2.97
        rf(96) = 2.78
        rf(97) = 2.6
        rf(98) = 2.43
        rf(99) = 2.28
        rf(100) = 2.14

        ' Only the upper end is capped; the caller keeps its own Alter.
        If Alter > 100 Then          '---alle >100 werden wie 100'er behandelt
            ' Example: Alter = 104 with geschlecht = 2 is capped to 100 and gives Faktor 2.022 and
            ' Restlebenserwartung 2.14.
            Alter = 100
        End If
        ' Example: Alter = 80 with geschlecht = 1 gives Faktor 6.358 and Restlebenserwartung 7.77.
        ' Any value other than 1 reads frauen and rf.
        If geschlecht = 1 Then
            Faktor = männer(Alter) 'Männer
            Restlebenserwartung = r(Alter)
        Else
            ' frauen and rf are always read at the same index, so the two outputs belong to one
            ' age.
            Faktor = frauen(Alter) ' Frauen
            Restlebenserwartung = rf(Alter)
        End If
    End Sub

    ''' <summary>
    ''' Same layout and lookup as Anlage9_2009, with its own values and name texts. The first männer
    ''' values repeat those of Anlage9_2013 but are separate copies, so an edit to one routine does
    ''' not reach the other.
    ''' </summary>
    Sub Anlage9_2016(ByVal Alter As Integer, ByVal geschlecht As Integer, ByRef Faktor As Double, ByRef Restlebenserwartung As Double, ByRef Tabellenname As String, ByRef tabellennameKurz As String)
        'Faktoren: Anlage 9, Anlage zum Bewertungsgesetz (BewG) für TOD nach dem 31.12.2015
        Tabellenname = "Anlage zu § 14 Abs. 1 BewG für Bewertungsstichtage ab 01.01.2016"
        tabellennameKurz = "Anlage zu § 14 BewG ab 01.01.2016"
        Dim männer()
        Dim frauen()
        Dim r()
        Dim rf()

        ' Each array must keep indexes 0 to 100, because Alter is capped at 100 before indexing.
        ReDim männer(0 To 100)
        ReDim frauen(0 To 100)
        ReDim r(0 To 100)
        ReDim rf(0 To 100)

        'Kapitalisierungsfaktoren-Männer - ab 01.01.2016
        männer(0) = 18.391
        männer(1) = 18.379
        männer(2) = 18.363
        männer(3) = 18.346
        männer(4) = 18.328
        männer(5) = 18.308
        männer(6) = 18.288
        männer(7) = 18.266
        männer(8) = 18.244
        männer(9) = 18.22
        männer(10) = 18.194
        männer(11) = 18.168
        männer(12) = 18.14
        männer(13) = 18.11
        männer(14) = 18.079
        männer(15) = 18.046
        männer(16) = 18.012
        männer(17) = 17.975
        männer(18) = 17.937
        männer(19) = 17.897
        männer(20) = 17.855
        männer(21) = 17.811
        männer(22) = 17.765
        männer(23) = 17.717
        männer(24) = 17.665
        männer(25) = 17.611
        männer(26) = 17.554
        männer(27) = 17.494
        männer(28) = 17.43
        männer(29) = 17.364
        männer(30) = 17.293
        männer(31) = 17.219
        männer(32) = 17.141
        männer(33) = 17.06
        männer(34) = 16.974
        männer(35) = 16.884
        männer(36) = 16.788
        männer(37) = 16.688
        männer(38) = 16.583
        männer(39) = 16.472
        männer(40) = 16.357
        männer(41) = 16.235
        männer(42) = 16.108
        männer(43) = 15.975
        männer(44) = 15.835
        männer(45) = 15.69
        männer(46) = 15.537
        männer(47) = 15.378
        männer(48) = 15.213
        männer(49) = 15.042
        männer(50) = 14.863
        männer(51) = 14.678
        männer(52) = 14.487
        männer(53) = 14.287
        männer(54) = 14.083
        männer(55) = 13.871
        männer(56) = 13.653
        männer(57) = 13.427
        männer(58) = 13.191
        männer(59) = 12.951
        männer(60) = 12.703
        männer(61) = 12.448
        männer(62) = 12.182
        männer(63) = 11.912
        männer(64) = 11.635
        männer(65) = 11.346
        männer(66) = 11.054
        männer(67) = 10.75
        männer(68) = 10.438
        männer(69) = 10.119
        männer(70) = 9.792
        männer(71) = 9.457
        männer(72) = 9.115
        männer(73) = 8.766
        männer(74) = 8.415
        männer(75) = 8.057
        männer(76) = 7.698
        männer(77) = 7.345
        männer(78) = 6.994
        männer(79) = 6.645
        männer(80) = 6.298
        männer(81) = 5.962
        männer(82) = 5.631
        männer(83) = 5.306
        männer(84) = 4.987
        männer(85) = 4.676
        männer(86) = 4.38
        männer(87) = 4.094
        männer(88) = 3.826
        männer(89) = 3.569
        männer(90) = 3.325
        männer(91) = 3.101
        männer(92) = 2.899
        männer(93) = 2.712
        männer(94) = 2.54
        männer(95) = 2.384
        männer(96) = 2.244
        männer(97) = 2.12
        männer(98) = 2.014
        männer(99) = 1.906
        männer(100) = 1.807

        'Kapitalisierungsfaktoren-Frauen - ab 01.01.2016
        frauen(0) = 18.46
        frauen(1) = 18.451
        frauen(2) = 18.439
        frauen(3) = 18.425
        frauen(4) = 18.411
        frauen(5) = 18.397
        frauen(6) = 18.381
        frauen(7) = 18.365
        frauen(8) = 18.347
        frauen(9) = 18.329
        frauen(10) = 18.31
        frauen(11) = 18.289
        frauen(12) = 18.268
        frauen(13) = 18.245
        frauen(14) = 18.221
        frauen(15) = 18.196
        frauen(16) = 18.17
        frauen(17) = 18.142
        frauen(18) = 18.112
        frauen(19) = 18.082
        frauen(20) = 18.049
        frauen(21) = 18.015
        frauen(22) = 17.978
        frauen(23) = 17.94
        frauen(24) = 17.9
        frauen(25) = 17.858
        frauen(26) = 17.813
        frauen(27) = 17.766
        frauen(28) = 17.716
        frauen(29) = 17.664
        frauen(30) = 17.609
        frauen(31) = 17.55
        frauen(32) = 17.489
        frauen(33) = 17.425
        frauen(34) = 17.357
        frauen(35) = 17.285
        frauen(36) = 17.211
        frauen(37) = 17.132
        frauen(38) = 17.048
        frauen(39) = 16.961
        frauen(40) = 16.869
        frauen(41) = 16.773
        frauen(42) = 16.671
        frauen(43) = 16.564
        frauen(44) = 16.452
        frauen(45) = 16.336
        frauen(46) = 16.212
        frauen(47) = 16.084
        frauen(48) = 15.949
        frauen(49) = 15.809
        frauen(50) = 15.663
        frauen(51) = 15.508
        frauen(52) = 15.348
        frauen(53) = 15.182
        frauen(54) = 15.007
        frauen(55) = 14.823
        frauen(56) = 14.635
        frauen(57) = 14.435
        frauen(58) = 14.228
        frauen(59) = 14.013
        frauen(60) = 13.791
        frauen(61) = 13.555
        frauen(62) = 13.313
        frauen(63) = 13.06
        frauen(64) = 12.798
        frauen(65) = 12.528
        frauen(66) = 12.245
        frauen(67) = 11.952
        frauen(68) = 11.65
        frauen(69) = 11.331
        frauen(70) = 11.005
        frauen(71) = 10.664
        frauen(72) = 10.309
        frauen(73) = 9.947
        frauen(74) = 9.58
        frauen(75) = 9.202
        frauen(76) = 8.813
        frauen(77) = 8.425
        frauen(78) = 8.034
        frauen(79) = 7.645
        frauen(80) = 7.248
        frauen(81) = 6.862
        frauen(82) = 6.476
        frauen(83) = 6.091
        frauen(84) = 5.722
        frauen(85) = 5.356
        frauen(86) = 5.009
        frauen(87) = 4.668
        frauen(88) = 4.349
        frauen(89) = 4.055
        frauen(90) = 3.77
        frauen(91) = 3.512
        frauen(92) = 3.275
        frauen(93) = 3.051
        frauen(94) = 2.849
        frauen(95) = 2.661
        frauen(96) = 2.489
        frauen(97) = 2.34
        frauen(98) = 2.191
        frauen(99) = 2.067
        frauen(100) = 1.951

        'Leibrentenbarwertfaktoren-Männer - ab 01.01.2016
        r(0) = 77.72
        r(1) = 77.01
        r(2) = 76.03
        r(3) = 75.05
        r(4) = 74.06
        r(5) = 73.07
        r(6) = 72.07
        r(7) = 71.08
        r(8) = 70.09
        r(9) = 69.09
        r(10) = 68.1
        r(11) = 67.11
        r(12) = 66.11
        r(13) = 65.12
        r(14) = 64.13
        r(15) = 63.14
        r(16) = 62.15
        r(17) = 61.16
        r(18) = 60.18
        r(19) = 59.21
        r(20) = 58.24
        r(21) = 57.27
        r(22) = 56.3
        r(23) = 55.34
        r(24) = 54.37
        r(25) = 53.4
        r(26) = 52.43
        r(27) = 51.46
        r(28) = 50.49
        r(29) = 49.52
        r(30) = 48.55
        r(31) = 47.58
        r(32) = 46.61
        r(33) = 45.65
        r(34) = 44.68
        r(35) = 43.72
        r(36) = 42.75
        r(37) = 41.79
        r(38) = 40.83
        r(39) = 39.87
        r(40) = 38.92
        r(41) = 37.97
        r(42) = 37.02
        r(43) = 36.08
        r(44) = 35.14
        r(45) = 34.21
        r(46) = 33.28
        r(47) = 32.36
        r(48) = 31.45
        r(49) = 30.55
        r(50) = 29.65
        r(51) = 28.77
        r(52) = 27.9
        r(53) = 27.03
        r(54) = 26.18
        r(55) = 25.34
        r(56) = 24.51
        r(57) = 23.69
        r(58) = 22.87
        r(59) = 22.07
        r(60) = 21.28
        r(61) = 20.5
        r(62) = 19.72
        r(63) = 18.96
        r(64) = 18.21
        r(65) = 17.46
        r(66) = 16.73
        ' r(67) = 16 is an Integer literal and converts to 16.0 when assigned.
        r(67) = 16
        r(68) = 15.28
        r(69) = 14.57
        r(70) = 13.87
        r(71) = 13.18
        r(72) = 12.5
        r(73) = 11.83
        r(74) = 11.18
        r(75) = 10.54
        r(76) = 9.92
        r(77) = 9.33
        r(78) = 8.76
        r(79) = 8.21
        r(80) = 7.68
        r(81) = 7.18
        r(82) = 6.7
        r(83) = 6.24
        r(84) = 5.8
        r(85) = 5.38
        r(86) = 4.99
        r(87) = 4.62
        r(88) = 4.28
        r(89) = 3.96
        r(90) = 3.66
        r(91) = 3.39
        r(92) = 3.15
        r(93) = 2.93
        r(94) = 2.73
        r(95) = 2.55
        r(96) = 2.39
        r(97) = 2.25
        r(98) = 2.13
        r(99) = 2.01
        r(100) = 1.9

        'Leibrentenbarwertfaktoren-Frauen - ab 01.01.2016
        rf(0) = 82.8
        rf(1) = 82.06
        rf(2) = 81.08
        rf(3) = 80.09
        rf(4) = 79.1
        rf(5) = 78.11
        rf(6) = 77.12
        rf(7) = 76.12
        rf(8) = 75.13
        rf(9) = 74.14
        rf(10) = 73.14
        rf(11) = 72.15
        rf(12) = 71.15
        rf(13) = 70.16
        rf(14) = 69.16
        rf(15) = 68.17
        rf(16) = 67.18
        rf(17) = 66.19
        rf(18) = 65.2
        rf(19) = 64.21
        rf(20) = 63.22
        rf(21) = 62.24
        rf(22) = 61.25
        rf(23) = 60.26
        rf(24) = 59.28
        rf(25) = 58.29
        rf(26) = 57.3
        rf(27) = 56.32
        rf(28) = 55.33
        rf(29) = 54.34
        rf(30) = 53.36
        rf(31) = 52.37
        rf(32) = 51.39
        rf(33) = 50.41
        rf(34) = 49.42
        rf(35) = 48.44
        rf(36) = 47.47
        rf(37) = 46.49
        rf(38) = 45.51
        rf(39) = 44.54
        rf(40) = 43.57
        rf(41) = 42.6
        rf(42) = 41.63
        rf(43) = 40.66
        rf(44) = 39.7
        rf(45) = 38.75
        rf(46) = 37.79
        rf(47) = 36.85
        rf(48) = 35.9
        rf(49) = 34.97
        rf(50) = 34.04
        rf(51) = 33.11
        rf(52) = 32.19
        rf(53) = 31.28
        rf(54) = 30.37
        rf(55) = 29.46
        rf(56) = 28.57
        rf(57) = 27.67
        rf(58) = 26.78
        rf(59) = 25.9
        rf(60) = 25.03
        rf(61) = 24.15
        rf(62) = 23.29
        rf(63) = 22.43
        rf(64) = 21.58
        rf(65) = 20.74
        rf(66) = 19.9
        rf(67) = 19.07
        rf(68) = 18.25
        rf(69) = 17.42
        rf(70) = 16.61
        rf(71) = 15.8
        rf(72) = 14.99
        rf(73) = 14.2
        rf(74) = 13.43
        rf(75) = 12.67
        rf(76) = 11.92
        rf(77) = 11.2
        rf(78) = 10.5
        rf(79) = 9.83
        rf(80) = 9.17
        rf(81) = 8.55
        rf(82) = 7.95
        rf(83) = 7.37
        rf(84) = 6.83
        rf(85) = 6.31
        rf(86) = 5.83
        rf(87) = 5.37
        rf(88) = 4.95
        rf(89) = 4.57
        rf(90) = 4.21
        rf(91) = 3.89
        rf(92) = 3.6
        rf(93) = 3.33
        rf(94) = 3.09
        rf(95) = 2.87
        rf(96) = 2.67
        rf(97) = 2.5
        rf(98) = 2.33
        rf(99) = 2.19
        rf(100) = 2.06

        ' Only the upper end is capped; the caller keeps its own Alter.
        If Alter > 100 Then          '---alle >100 werden wie 100'er behandelt
            ' Example: Alter = 100 with geschlecht = 1 gives Faktor 1.807 and Restlebenserwartung
            ' 1.9.
            Alter = 100
        End If
        ' Example: Alter = 75 with geschlecht = 2 gives Faktor 9.202 and Restlebenserwartung
        ' 12.67. Only geschlecht = 1 reads männer and r.
        If geschlecht = 1 Then
            ' Example: Alter = 50 with geschlecht = 1 gives Faktor 14.863 and Restlebenserwartung
            ' 29.65.
            Faktor = männer(Alter) 'Männer
            Restlebenserwartung = r(Alter)
        Else
            Faktor = frauen(Alter) ' Frauen
            Restlebenserwartung = rf(Alter)
        End If
    End Sub

End Module
