' Interpolates values from the life table P at two ages, taken at the reference date and the
' payment date, and returns their ratio in SuPx.
Partial Module Module3

    Public Sub sterbetafelBerechnungen(ByVal Stichtag As Date, ByVal GebDatum As Date, ByVal Zahlungsdatum As Date, ByRef Alter1 As Double, ByRef Alter2 As Double, ByRef lx1 As Double, ByRef lx2 As Double, ByRef SuPx As Double, ByVal P As Array)


        Dim Zinst As Object
        Dim VAlt As Integer, HAlt As Integer
        Dim DifSt As Object, DifSd As Object, L As Object, e As Object, MJ As Integer

        ZinstagePANGV(GebDatum, Stichtag, Zinst)
        ' Age counts 360 days per year, so 9000 days give an age of 25.0.
        Alter1 = Zinst / 360
        ZinstagePANGV(GebDatum, Zahlungsdatum, Zinst)
        Alter2 = Zinst / 360
For MJ = 1 To 2
    If MJ = 1 Then
        VAlt = Fix(Alter1)
        HAlt = Fix(Alter1 + 1)
    Else
        VAlt = Fix(Alter2)
        HAlt = Fix(Alter2 + 1)
    End If

    ' Ages above 115 read as 0, so P must hold entries up to index 115.
    If VAlt > 115 Then
        L = 0
    ElseIf VAlt < 0 Then
        L = 1
    Else
        L = P(VAlt)
    End If

    If HAlt > 115 Then
        e = 0
    ElseIf HAlt = 0 Then
        e = 1
    Else
        e = P(HAlt)
    End If

    If MJ = 1 Then
        DifSd = L - e
        DifSt = Alter1 - Fix(Alter1)
        ' Linear interpolation, for example: age 40.25 with P(40)=0.9 and P(41)=0.88 gives
        ' 0.9-0.25*0.02=0.895.
        lx1 = L - DifSt * DifSd
    Else
        DifSd = L - e
        DifSt = Alter2 - Fix(Alter2)
        lx2 = L - DifSt * DifSd
    End If
Next MJ
' A zero lx1 yields 0 instead of dividing by zero.
If lx1 <> 0 Then
    SuPx = lx2 / lx1
Else
    SuPx = 0
End If
End Sub

End Module
