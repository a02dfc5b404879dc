''' <summary>
''' The rest of Barwertmodul1 (taken by link): the present value of one payment, discounted as
''' BarwertISMABar discounts each payment of a series.
''' </summary>
Partial Module Barwertmodul1
    ''' <summary>
    ''' Present value at startdatum of Betrag paid on Zahldatum: Betrag / (1 + Abzins/100)^(days/365),
    ''' with calendar days. A payment before startdatum counts 0, as in BarwertISMABar.
    ''' </summary>
    Sub EZ_BarwertISMA(ByVal startdatum As Date, ByVal Zahldatum As Date, ByVal Betrag As Double, ByVal Abzins As Double, ByRef Barwert As Double)
        Barwert = 0
        If Zahldatum < startdatum Then Exit Sub
        Barwert = Betrag / (1 + Abzins / 100) ^ (DateDiff(DateInterval.Day, startdatum, Zahldatum) / 365)
    End Sub
End Module
