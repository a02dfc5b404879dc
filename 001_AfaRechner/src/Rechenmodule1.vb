' Declares module-level fields shared by every part of the partial module Rechenmodule1; nothing
' is calculated here, so each value persists between calls until another part overwrites it.
Imports C1.C1Excel
Imports System.Math
Partial Module Rechenmodule1

    ' * * * * * * * * * * * * * * * '
    '
    '   Rechenmodul 1 von 17
    '   ---------------------
    '
    ' * * * * * * * * * * * * * * * '
#Region "1.wichtigste globale Variablen und Feldimensionierung"
    Dim test As Object
    Dim ND As Double
    Dim RND As Double
    Dim Gesleistung As Double
    Dim TT As Single
    Dim DaS As String
    ''' <summary>
    ''' The trailing As Integer applies to every name in the list, so all six are Integer.
    ''' </summary>
    Dim p, k, j, n, anzJ, ASatz As Integer
    Dim Restwert, Erinnerungswert, maxRestWert As Double
    Dim Afa_Differenz, hiW As Double
    Dim GebAfaArt As String
    Dim linGebAfaSatz As Double
    Dim Begünstigungsjahre As Short
    Dim SAFA_aktiviert As Boolean
    Dim AFA_RBGL As Double
    Dim Afa_RSatz As Double
    Dim HAK_R As Double
    Dim Afa_Jahr As Integer
    Dim Info_MaxSatz As Double
    Dim AB_Datum As DateTime
    Dim AD_Datum As DateTime
    Dim hidat1 As DateTime
    Dim hidat2 As DateTime
    ''' <summary>
    ''' Declared without a type, so Tage is an Object and can hold any value.
    ''' </summary>
    Dim Tage
    Dim Afa_Wechsel As Boolean
    Dim MAFA_Anwendung As Boolean
    Dim UmbZugang As Boolean
    Dim Vollabgang As Boolean = False
    Dim Umb_Datum As DateTime
    Dim Umb_Bewdatum As DateTime
    ''' <summary>
    ''' Upper bounds are inclusive, giving a 102 by 3 array of untyped Object elements.
    ''' </summary>
    Dim GebDegAfa(101, 2)
#End Region
    ' // 11-11-2013 '
End Module
