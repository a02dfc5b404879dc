''' <summary>
''' Gewerbesteuermessbetrag for years before 2008 (§ 11 GewStG in the version up to 2007).
''' Gewerbeertrag comes in after the Freibetrag (24.500 € or 0) and is rounded down to full
''' 100 €. Rechtsform 0 (sole traders, partnerships): 1 %, 2 %, 3 %, 4 % on each of the first
''' four 12.000 € and 5 % above; Rechtsform 1 (corporations): 5 % throughout.
''' </summary>
Module Gewerbesteuer_light
    Public Sub Gewerbesteuermessbetrag(ByVal Gewerbeertrag As Double, ByVal Rechtsform As Integer, ByRef Messbetrag As Object)
        Dim ertrag As Double = Math.Max(0, Int(Gewerbeertrag / 100) * 100)
        If Rechtsform <> 0 Then
            Messbetrag = ertrag * 0.05
            Exit Sub
        End If
        Dim betrag As Double = 0
        For stufe As Integer = 1 To 4
            betrag = betrag + Math.Min(ertrag, 12000) * stufe / 100
            ertrag = Math.Max(0, ertrag - 12000)
        Next
        Messbetrag = betrag + ertrag * 0.05
    End Sub
End Module
