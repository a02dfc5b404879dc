' Computes a fee for a base amount from a fixed step table, returning it through the ByRef Gebühr
' argument. Each routine first writes its breakpoints into the supplied grid and then scans it, so
' the grid serves as scratch storage and stays filled after the call. Column 1 holds an inclusive
' upper bound and column 2 the fee for that bound. Bases above the last row start from the last
' row's fee and add a fixed surcharge for each started step of 50000 in successive bands.
Partial Module TabelleA

    ''' <summary>
    ''' Uses a 47-row table ending at 500000, plus one open-ended band that adds 150 per started
    ''' 50000.
    ''' </summary>
    Public Sub StGebVTabE1(Bemessungsgrundlage As Double, ByRef Gebühr As Double, TA As C1.Win.C1FlexGrid.C1FlexGrid)

        ' Bemessungsgrundlage
        Dim i As Integer
        Dim GrenzeS As Integer

        ' Tabelle einlesen ! ab hier -------------------------------------------------------------------

        Dim TabE(3, 3) As Object

        ' Rows 1 to 47 are rewritten on every call, so the grid needs at least 48 rows and 3
        ' columns. The bounds must ascend because the scan below stops at the first match.
        TA.Item(1, 1) = 300
        TA.Item(1, 2) = 25
        TA.Item(2, 1) = 600
        TA.Item(2, 2) = 45
        TA.Item(3, 1) = 900
        TA.Item(3, 2) = 65
        TA.Item(4, 1) = 1200
        TA.Item(4, 2) = 85
        TA.Item(5, 1) = 1500
        TA.Item(5, 2) = 105
        TA.Item(6, 1) = 2000
        TA.Item(6, 2) = 133
        TA.Item(7, 1) = 2500
        TA.Item(7, 2) = 161
        TA.Item(8, 1) = 3000
        TA.Item(8, 2) = 189
        TA.Item(9, 1) = 3500
        TA.Item(9, 2) = 217
        TA.Item(10, 1) = 4000
        TA.Item(10, 2) = 245
        TA.Item(11, 1) = 4500
        TA.Item(11, 2) = 273
        TA.Item(12, 1) = 5000
        TA.Item(12, 2) = 301
        TA.Item(13, 1) = 6000
        TA.Item(13, 2) = 338
        TA.Item(14, 1) = 7000
        TA.Item(14, 2) = 375
        TA.Item(15, 1) = 8000
        TA.Item(15, 2) = 412
        TA.Item(16, 1) = 9000
        TA.Item(16, 2) = 449
        TA.Item(17, 1) = 10000
        TA.Item(17, 2) = 486
        TA.Item(18, 1) = 13000
        TA.Item(18, 2) = 526
        TA.Item(19, 1) = 16000
        TA.Item(19, 2) = 566
        TA.Item(20, 1) = 19000
        TA.Item(20, 2) = 606
        TA.Item(21, 1) = 22000
        TA.Item(21, 2) = 646
        TA.Item(22, 1) = 25000
        TA.Item(22, 2) = 686
        TA.Item(23, 1) = 30000
        TA.Item(23, 2) = 758
        TA.Item(24, 1) = 35000
        TA.Item(24, 2) = 830
        TA.Item(25, 1) = 40000
        TA.Item(25, 2) = 902
        TA.Item(26, 1) = 45000
        TA.Item(26, 2) = 974
        TA.Item(27, 1) = 50000
        TA.Item(27, 2) = 1046
        TA.Item(28, 1) = 65000
        TA.Item(28, 2) = 1123
        TA.Item(29, 1) = 80000
        TA.Item(29, 2) = 1200
        TA.Item(30, 1) = 95000
        TA.Item(30, 2) = 1277
        TA.Item(31, 1) = 110000
        TA.Item(31, 2) = 1354
        TA.Item(32, 1) = 125000
        TA.Item(32, 2) = 1431
        TA.Item(33, 1) = 140000
        TA.Item(33, 2) = 1508
        TA.Item(34, 1) = 155000
        TA.Item(34, 2) = 1585
        TA.Item(35, 1) = 170000
        TA.Item(35, 2) = 1662
        TA.Item(36, 1) = 185000
        TA.Item(36, 2) = 1739
        TA.Item(37, 1) = 200000
        TA.Item(37, 2) = 1816
        TA.Item(38, 1) = 230000
        TA.Item(38, 2) = 1934
        TA.Item(39, 1) = 260000
        TA.Item(39, 2) = 2052
        TA.Item(40, 1) = 290000
        TA.Item(40, 2) = 2170
        TA.Item(41, 1) = 320000
        TA.Item(41, 2) = 2288
        TA.Item(42, 1) = 350000
        TA.Item(42, 2) = 2406
        TA.Item(43, 1) = 380000
        TA.Item(43, 2) = 2524
        TA.Item(44, 1) = 410000
        TA.Item(44, 2) = 2642
        TA.Item(45, 1) = 440000
        TA.Item(45, 2) = 2760
        TA.Item(46, 1) = 470000
        TA.Item(46, 2) = 2878
        TA.Item(47, 1) = 500000
        TA.Item(47, 2) = 2996


        ' This limit is so large that the single band has no practical upper end.
        TabE(1, 1) = 999999999999.0    ' Grenze / Bemessungsgrundlage
        TabE(1, 2) = 50000             ' nächste Wertangabe nach Tabelleneintrag
        TabE(1, 3) = 150               ' Gebühr pro  startet ab Bemessungsgrundlage 500000

        ' Tabelle einlesen ! bis hier --------------------------------------------------------------------

        ' Gebühr ermitteln

        For i = 1 To 47
            ' The first bound that reaches the base decides, so bounds are inclusive. A base of
            ' 1000 hits row 4 (1200) and gives 85, and 300 gives 25. Zero or negative bases also
            ' land on row 1 and give 25.
            If TA.Item(i, 1) >= Bemessungsgrundlage Then
                Gebühr = TA.Item(i, 2)
                Exit Sub
            End If
        Next i

        If TA.Item(47, 1) = Bemessungsgrundlage Then
            Gebühr = TA.Item(47, 2)
            Exit Sub
        Else
            ' Bases above the table start from the last row's fee, and the band surcharge is added
            ' to it.
            Gebühr = TA.Item(47, 2)

            Dim Betrag1
            Dim Betrag
            Dim Werte

            If Bemessungsgrundlage <= TabE(1, 1) Then
                ' Only the part above 500000 counts. For 520000, Betrag is 20000, which is 0.4
                ' steps, rounded up to 1, so the fee is 2996 + 150 = 3146.
                Betrag = Bemessungsgrundlage - TA.Item(47, 1)
                GrenzeS = 1
            Else
                Betrag = TabE(1, 1) - TA.Item(47, 1)
            End If

            Werte = Betrag / TabE(1, 2)
            ' A started step counts as a whole step. 0.4 becomes 1, while an exact 2.0 stays 2.
            If Werte <> Fix(Werte) Then
                Werte = Fix(Werte) + 1
            End If
            Betrag1 = Werte * TabE(1, 3)

            Gebühr = Gebühr + Betrag1
            ' GrenzeS marks that the base ended inside this band, so no later band may add
            ' anything.
            If GrenzeS = 1 Then Exit Sub

        End If



    End Sub

    ''' <summary>
    ''' Uses the same scheme with 49 rows up to 600000 and three cumulative bands that add 126, 95
    ''' and 74 per started 50000.
    ''' </summary>
    Public Sub StGebVTabA1_Neu(Bemessungsgrundlage As Double, ByRef Gebühr As Double, TA As C1.Win.C1FlexGrid.C1FlexGrid)


        ' Bemessungsgrundlage
        Dim i As Integer
        Dim GrenzeS As Integer

        ' Tabelle einlesen ! ab hier -------------------------------------------------------------------

        Dim TabE(3, 3) As Object

        TA.Item(1, 1) = 300
        TA.Item(1, 2) = 26


        TA.Item(2, 1) = 600
        TA.Item(2, 2) = 47


        TA.Item(3, 1) = 900
        TA.Item(3, 2) = 68


        TA.Item(4, 1) = 1200
        TA.Item(4, 2) = 89
        TA.Item(5, 1) = 1500
        TA.Item(5, 2) = 110
        TA.Item(6, 1) = 2000
        TA.Item(6, 2) = 140
        TA.Item(7, 1) = 2500
        TA.Item(7, 2) = 169
        TA.Item(8, 1) = 3000
        TA.Item(8, 2) = 198
        TA.Item(9, 1) = 3500
        TA.Item(9, 2) = 228
        TA.Item(10, 1) = 4000
        TA.Item(10, 2) = 257
        TA.Item(11, 1) = 4500
        TA.Item(11, 2) = 287
        TA.Item(12, 1) = 5000
        TA.Item(12, 2) = 316
        TA.Item(13, 1) = 6000
        TA.Item(13, 2) = 355
        TA.Item(14, 1) = 7000
        TA.Item(14, 2) = 394
        TA.Item(15, 1) = 8000
        TA.Item(15, 2) = 433
        TA.Item(16, 1) = 9000
        TA.Item(16, 2) = 471
        TA.Item(17, 1) = 10000
        TA.Item(17, 2) = 510
        TA.Item(18, 1) = 13000
        TA.Item(18, 2) = 552
        TA.Item(19, 1) = 16000
        TA.Item(19, 2) = 594
        TA.Item(20, 1) = 19000
        TA.Item(20, 2) = 636
        TA.Item(21, 1) = 22000
        TA.Item(21, 2) = 678
        TA.Item(22, 1) = 25000
        TA.Item(22, 2) = 720
        TA.Item(23, 1) = 30000
        TA.Item(23, 2) = 796
        TA.Item(24, 1) = 35000
        TA.Item(24, 2) = 872
        TA.Item(25, 1) = 40000
        TA.Item(25, 2) = 947
        TA.Item(26, 1) = 45000
        TA.Item(26, 2) = 1023
        TA.Item(27, 1) = 50000
        TA.Item(27, 2) = 1098
        TA.Item(28, 1) = 65000
        TA.Item(28, 2) = 1179
        TA.Item(29, 1) = 80000
        TA.Item(29, 2) = 1260
        TA.Item(30, 1) = 95000
        TA.Item(30, 2) = 1341
        TA.Item(31, 1) = 110000
        TA.Item(31, 2) = 1422
        TA.Item(32, 1) = 125000
        TA.Item(32, 2) = 1503
        TA.Item(33, 1) = 140000
        TA.Item(33, 2) = 1583
        TA.Item(34, 1) = 155000
        TA.Item(34, 2) = 1664
        TA.Item(35, 1) = 170000
        TA.Item(35, 2) = 1745
        TA.Item(36, 1) = 185000
        TA.Item(36, 2) = 1826
        TA.Item(37, 1) = 200000
        TA.Item(37, 2) = 1907
        TA.Item(38, 1) = 230000
        TA.Item(38, 2) = 2031
        TA.Item(39, 1) = 260000
        TA.Item(39, 2) = 2155
        TA.Item(40, 1) = 290000
        TA.Item(40, 2) = 2279
        TA.Item(41, 1) = 320000
        TA.Item(41, 2) = 2408
        TA.Item(42, 1) = 350000
        TA.Item(42, 2) = 2464
        TA.Item(43, 1) = 380000
        TA.Item(43, 2) = 2519
        TA.Item(44, 1) = 410000
        TA.Item(44, 2) = 2573
        TA.Item(45, 1) = 440000
        TA.Item(45, 2) = 2624
        TA.Item(46, 1) = 470000
        TA.Item(46, 2) = 2674
        TA.Item(47, 1) = 500000
        TA.Item(47, 2) = 2724
        TA.Item(48, 1) = 550000
        TA.Item(48, 2) = 2796
        TA.Item(49, 1) = 600000
        TA.Item(49, 2) = 2867


        ' Band limits are absolute base amounts and must ascend. Each band charges only the slice
        ' between the previous limit (or 600000) and its own limit.
        TabE(1, 1) = 5000000                      ' Grenze / Bemessungsgrundlage
        TabE(1, 2) = 50000                        ' nächste Wertangabe nach Tabelleneintrag
        TabE(1, 3) = 126                          ' Gebühr pro  startet ab Bemessungsgrundlage 600000
        TabE(2, 1) = 25000000
        TabE(2, 2) = 50000
        TabE(2, 3) = 95
        TabE(3, 1) = 999999999999.0
        TabE(3, 2) = 50000
        TabE(3, 3) = 74

        ' Tabelle einlesen ! bis hier --------------------------------------------------------------------

        ' Gebühr ermitteln

        For i = 1 To 49
            ' With the table ending at 600000, any base up to 600000 returns here with a table
            ' fee; for example, 550000 gives 2796.
            If TA.Item(i, 1) >= Bemessungsgrundlage Then
                Gebühr = TA.Item(i, 2)
                Exit Sub
            End If
        Next i

        If TA.Item(34, 1) = Bemessungsgrundlage Then
            Gebühr = TA.Item(49, 2)
            Exit Sub
        Else
            ' Bases above 600000 start from 2867, the fee of row 49.
            Gebühr = TA.Item(49, 2)

            Dim Betrag1
            Dim Betrag
            Dim Werte

            If Bemessungsgrundlage <= TabE(1, 1) Then
                ' Example: 700000 gives Betrag 100000, which is 2 steps. The surcharge is 2 × 126
                ' = 252, for a fee of 3119. A base of exactly 5000000 gives 88 × 126 = 11088 and a
                ' fee of 13955.
                Betrag = Bemessungsgrundlage - TA.Item(49, 1)
                GrenzeS = 1
            Else
                ' If the base exceeds 5000000, the first band is charged in full (13955 in total)
                ' and the calculation continues.
                Betrag = TabE(1, 1) - TA.Item(49, 1)
            End If


            Werte = Betrag / TabE(1, 2)
            If Werte <> Fix(Werte) Then
                Werte = Fix(Werte) + 1
            End If
            Betrag1 = Werte * TabE(1, 3)

            Gebühr = Gebühr + Betrag1

            If GrenzeS = 1 Then Exit Sub

            If Bemessungsgrundlage <= TabE(2, 1) Then
                ' Example: 6000000 adds (6000000 − 5000000) / 50000 = 20 steps × 95 = 1900, for a
                ' fee of 15855.
                Betrag = Bemessungsgrundlage - TabE(1, 1)
                GrenzeS = 1
            Else
                ' If the base is above 25000000, the whole second band is charged: 400 steps × 95
                ' = 38000.
                Betrag = TabE(2, 1) - TabE(1, 1)
            End If

            Werte = Betrag / TabE(2, 2)
            If Werte <> Fix(Werte) Then
                Werte = Fix(Werte) + 1
            End If
            Betrag1 = Werte * TabE(2, 3)

            Gebühr = Gebühr + Betrag1

            If GrenzeS = 1 Then Exit Sub

            ' The last band has no limit check, so the rest of the base is charged. For 30000000,
            ' the remaining 5000000 is 100 steps × 74 = 7400, giving 13955 + 38000 + 7400 = 59355.
            Betrag = Bemessungsgrundlage - TabE(2, 1)
            Werte = Betrag / TabE(3, 2)
            If Werte <> Fix(Werte) Then
                Werte = Fix(Werte) + 1
            End If
            Betrag1 = Werte * TabE(3, 3)
            Gebühr = Gebühr + Betrag1


        End If


    End Sub


End Module
