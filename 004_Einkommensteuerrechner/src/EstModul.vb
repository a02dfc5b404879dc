''' <summary>
''' Income tax of one assessment year 1998–2016: the tariff of § 32a EStG (basic table, or splitting
''' for Veranlagungsart 2), the progression proviso (§ 32b), the tariff limit for business income
''' (§ 32c: trade income up to 2000, profit income against the 45 % rate in 2007), the trade-tax
''' credit (§ 35, from 2001) and the solidarity surcharge with its zone (§§ 3, 4 SolZG).
''' Up to 2001 the tariff is in DM: with Währungsindex 1 the amounts are euro and are converted.
''' </summary>
Module EStTarif

    Private Const Eurokurs As Double = 1.95583

    ''' <summary>
    ''' The form without currency index (amounts in euro): arguments as in the form below, from zvE on.
    ''' </summary>
    Public Sub EstModul(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal zvE As Double, ByVal Progeinkommen As Double, ByVal Veranlagungsart As Integer, ByVal Jahr As Integer,
                        ByRef ESt As Double, ByRef SolZ As Double, ByVal GewEinkünfte As Double, ByVal Messbetrag As Double,
                        ByVal selbstArbeitLuF As Double, ByVal SonstigeEinkünfte As Double, ByVal Gewerbesteuer As Double)
        EstModul(fg, 1, zvE, Progeinkommen, Veranlagungsart, Jahr, ESt, SolZ, GewEinkünfte, Messbetrag, selbstArbeitLuF, SonstigeEinkünfte, Gewerbesteuer)
    End Sub

    ''' <summary>
    ''' ESt (after the § 35 credit, whole DM/€ as assessed) and SolZ for the zvE, of which GewEinkünfte
    ''' are trade income, selbstArbeitLuF other profit income and SonstigeEinkünfte the rest;
    ''' Progeinkommen is tax-free income under the progression proviso, Messbetrag and Gewerbesteuer
    ''' the trade-tax assessment base and the trade tax to pay. Währungsindex 0 = DM, 1 = €.
    ''' </summary>
    Public Sub EstModul(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Währungsindex As Integer, ByVal zvE As Double, ByVal Progeinkommen As Double,
                        ByVal Veranlagungsart As Integer, ByVal Jahr As Integer, ByRef ESt As Double, ByRef SolZ As Double,
                        ByVal GewEinkünfte As Double, ByVal Messbetrag As Double, ByVal selbstArbeitLuF As Double,
                        ByVal SonstigeEinkünfte As Double, ByVal Gewerbesteuer As Double)
        Dim k As Double = If(Jahr <= 2001 And Währungsindex = 1, Eurokurs, 1)
        Dim n As Integer = If(Veranlagungsart = 2, 2, 1)
        Dim x As Double = zvE * k, gew As Double = GewEinkünfte * k
        Dim st As Double = Tarif(x, n, Jahr)
        If Progeinkommen <> 0 And x > 0 And x + Progeinkommen * k > 0 Then
            ' § 32b: the rate of the tariff on zvE plus the tax-free income, applied to the zvE
            st = Int(x * Tarif(x + Progeinkommen * k, n, Jahr) / (x + Progeinkommen * k))
        End If
        Dim p As TarifParameter = Parameter(Jahr)
        Dim anteil As Double = 0
        If Jahr <= 2000 And gew > 0 And x > 0 Then
            ' § 32c (to 2000): the trade share of the tax above the point where the marginal rate
            ' reaches 47 % (1998), 45 % (1999) or 43 % (2000) is charged at that rate only
            Dim satz As Double = If(Jahr <= 1998, 0.47, If(Jahr = 1999, 0.45, 0.43))
            Dim grenze As Double = Int((p.Z0 + 10000 * (satz * 10000 - p.B3) / (2 * p.A3)) / 54) * 54
            If x / n > grenze Then
                anteil = Math.Min(1, gew / x)
                st -= Int(anteil * n * (Grundtarif(x / n, Jahr) - Grundtarif(grenze, Jahr) - satz * (Int(x / n / 54) * 54 - grenze)))
            End If
        ElseIf Jahr = 2007 And x / n >= p.S5 Then
            ' § 32c (2007): profit income (trade, self-employment, agriculture) keeps the 42 % rate;
            ' its share is its ratio to the sum of all income
            Dim summe As Double = gew + selbstArbeitLuF + SonstigeEinkünfte
            If summe > 0 Then anteil = Math.Max(0, Math.Min(1, (gew + selbstArbeitLuF) / summe))
            st -= Int(anteil * n * ((p.R5 - p.R4) * Int(x / n) - (p.C5 - p.C4)))
        End If
        If Jahr >= 2001 And Messbetrag > 0 And gew > 0 And x > 0 Then
            ' § 35: 1.8 (from 2008: 3.8) times the trade-tax base, at most the tax on the trade share
            ' of the income and, from 2008, at most the trade tax to pay
            Dim ermäßigung As Double = If(Jahr >= 2008, 3.8, 1.8) * Messbetrag * k
            ermäßigung = Math.Min(ermäßigung, st * Math.Min(1, gew / x))
            If Jahr >= 2008 Then ermäßigung = Math.Min(ermäßigung, Gewerbesteuer)
            st -= ermäßigung
        End If
        If st < 0 Then st = 0
        ' SolZ: 5.5 % of the tax above the exemption limit (1,836 DM / 972 €, doubled for joint
        ' assessment), at most 20 % of the excess; fractions of a Pfennig/Cent are dropped
        Dim frei As Double = If(Jahr <= 2001, 1836, 972) * n
        Dim soli As Double = 0
        If st > frei Then soli = Math.Floor(Math.Round(Math.Min(st * 0.055, (st - frei) * 0.2) * 100, 6)) / 100
        ESt = st / k
        SolZ = soli / k
    End Sub

    ''' <summary>Income tax of the years before 2001 (no § 35 credit, no profit split).</summary>
    Public Sub EstModul_vor2001(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Währungsindex As Integer, ByVal zvE As Double, ByVal Progeinkommen As Double,
                                ByVal Veranlagungsart As Integer, ByVal Jahr As Integer, ByRef ESt As Double, ByRef SolZ As Double,
                                ByVal GewEinkünfte As Double, ByVal Messbetrag As Double)
        EstModul(fg, Währungsindex, zvE, Progeinkommen, Veranlagungsart, Jahr, ESt, SolZ, GewEinkünfte, Messbetrag, 0, 0, 0)
    End Sub

    ''' <summary>Tariff tax of zvE x, basic table (n = 1) or splitting (n = 2: twice the tax on half).</summary>
    Private Function Tarif(ByVal x As Double, ByVal n As Integer, ByVal Jahr As Integer) As Double
        Return n * Grundtarif(x / n, Jahr)
    End Function

    ''' <summary>§ 32a Abs. 1 and 2 of the year, in whole DM (to 2001) or euro.</summary>
    Private Function Grundtarif(ByVal x As Double, ByVal Jahr As Integer) As Double
        Dim p As TarifParameter = Parameter(Jahr)
        ' Abs. 2: to 2001 down to a multiple of 54 DM, 2002/2003 down to a multiple of 36 € plus
        ' 18 €, from 2004 down to whole euro
        If Jahr <= 2001 Then
            x = Int(x / 54) * 54
        ElseIf Jahr <= 2003 Then
            x = Int(x / 36) * 36 + 18
        Else
            x = Int(x)
        End If
        Dim st As Double
        If x <= p.Grundfreibetrag Then
            st = 0
        ElseIf x < p.S3 Then
            Dim y As Double = (x - p.Y0) / 10000
            st = (p.A2 * y + p.B2) * y
        ElseIf x < p.S4 Then
            Dim z As Double = (x - p.Z0) / 10000
            st = (p.A3 * z + p.B3) * z + p.C3
        ElseIf x < p.S5 Then
            st = p.R4 * x - p.C4
        Else
            st = p.R5 * x - p.C5
        End If
        Return Int(st)
    End Function

    Private Structure TarifParameter
        Dim Grundfreibetrag, Y0, A2, B2, S3, Z0, A3, B3, C3, S4, R4, C4, S5, R5, C5 As Double
    End Structure

    ''' <summary>
    ''' § 32a Abs. 1 of the year: zone 2 (A2·y + B2)·y with y = (x − Y0)/10,000 from the basic
    ''' allowance on; zone 3 from S3 (A3·z + B3)·z + C3 with z = (x − Z0)/10,000; from S4 R4·x − C4;
    ''' from S5 (2007 on) R5·x − C5. Years outside 1998–2016 take the nearest year.
    ''' </summary>
    Private Function Parameter(ByVal Jahr As Integer) As TarifParameter
        Dim v As Double()
        Select Case Jahr
            Case Is <= 1998 : v = {12365, 12312, 91.19, 2590, 58644, 58590, 151.96, 3434, 13938, 120042, 0.53, 22843}
            Case 1999 : v = {13067, 13014, 262.33, 2390, 17064, 17010, 131.03, 2600, 997, 120042, 0.53, 21927}
            Case 2000 : v = {13499, 13446, 387.89, 2290, 17496, 17442, 128.53, 2600, 977, 114696, 0.51, 20075}
            Case 2001 : v = {14093, 14040, 387.89, 1990, 18090, 18036, 142.49, 2300, 857, 107568, 0.485, 19299}
            Case 2002, 2003 : v = {7235, 7235, 768.85, 1990, 9252, 9251, 278.65, 2300, 432, 55008, 0.485, 9872}
            Case 2004 : v = {7664, 7664, 793.1, 1600, 12740, 12739, 265.78, 2405, 1016, 52152, 0.45, 8845}
            Case 2005, 2006 : v = {7664, 7664, 883.74, 1500, 12740, 12739, 228.74, 2397, 989, 52152, 0.42, 7914}
            Case 2007, 2008 : v = {7664, 7664, 883.74, 1500, 12740, 12739, 228.74, 2397, 989, 52152, 0.42, 7914, 250001, 0.45, 15414}
            Case 2009 : v = {7834, 7834, 939.68, 1400, 13140, 13139, 228.74, 2397, 1007, 52552, 0.42, 8064, 250401, 0.45, 15576}
            Case 2010 To 2012 : v = {8004, 8004, 912.17, 1400, 13470, 13469, 228.74, 2397, 1038, 52882, 0.42, 8172, 250731, 0.45, 15694}
            Case 2013 : v = {8130, 8130, 933.7, 1400, 13470, 13469, 228.74, 2397, 1014, 52882, 0.42, 8196, 250731, 0.45, 15718}
            Case 2014 : v = {8354, 8354, 974.58, 1400, 13470, 13469, 228.74, 2397, 971, 52882, 0.42, 8239, 250731, 0.45, 15761}
            Case 2015 : v = {8472, 8472, 997.6, 1400, 13470, 13469, 228.74, 2397, 948.68, 52882, 0.42, 8261.29, 250731, 0.45, 15783.19}
            Case Else : v = {8652, 8652, 993.62, 1400, 13670, 13669, 225.4, 2397, 952.48, 53666, 0.42, 8394.14, 254447, 0.45, 16027.52}
        End Select
        If v.Length = 12 Then
            ReDim Preserve v(14)
            v(12) = Double.MaxValue
        End If
        Return New TarifParameter With {.Grundfreibetrag = v(0), .Y0 = v(1), .A2 = v(2), .B2 = v(3), .S3 = v(4), .Z0 = v(5), .A3 = v(6), .B3 = v(7),
                                        .C3 = v(8), .S4 = v(9), .R4 = v(10), .C4 = v(11), .S5 = v(12), .R5 = v(13), .C5 = v(14)}
    End Function

End Module
