' Windows Forms form that holds a list of accepted date formats, paired 116-element arrays, a zoom
' factor of 1.0 and a spare C1FlexGrid as its state; the constructor builds the designer
' components and Dispose releases them before base disposal.
Partial Public Class Prämie_Todesfallversicherung
    Inherits System.Windows.Forms.Form

#Region "Variables"
    Dim abbruch As Boolean = False
    Dim datok As Boolean = True
    ''' <summary>
    ''' Covers day and month with or without leading zeros, with or without dots, and two- or
    ''' four-digit years.
    ''' </summary>
    Dim zulässig As String() = {"ddMMyyyy", "ddMMyy", "dd.MM.yy", "dd.MM.yyyy", "d.M.yyyy", _
                                "d.M.yy", "dd.M.yyyy", "dd.M.yy", "d.MM.yyyy", "d.MM.yy"}
    Dim Listarray(25) As Object
    Dim ÜberlebensmatrixP1(115), ÜberlebensmatrixP2(115) As Object
    ''' <summary>
    ''' VB array bounds are inclusive, so each of these arrays holds 116 elements, indices 0 through
    ''' 115.
    ''' </summary>
    Dim P1(115), P2(115) As Long
    Dim Fak_zoom As Double = 1.0
    Dim fgSpeich As New C1.Win.C1FlexGrid.C1FlexGrid
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components may be Nothing, so it is checked first; base disposal runs in either case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
End Class
