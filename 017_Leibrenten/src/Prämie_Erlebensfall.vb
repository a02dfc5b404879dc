' Windows form with survival arrays and date patterns as fields; the constructor builds its
' controls and Dispose releases them.
Imports C1.Win.C1FlexGrid
Partial Public Class Prämie_Erlebensfall
    Inherits System.Windows.Forms.Form
    Dim abbruch As Boolean = False
    Dim datok As Boolean = True
    ''' <summary>
    ''' Day-month-year patterns, with or without dots and leading zeros, with two- or four-digit
    ''' years.
    ''' </summary>
    Dim zulässig() As String = {"ddMMyyyy", "ddMMyy", "dd.MM.yy", "dd.MM.yyyy", "d.M.yyyy", "d.M.yy", "dd.M.yyyy", "dd.M.yy", "d.MM.yyyy", "d.MM.yy"}
    Dim Listarray(25) As Object
    ''' <summary>
    ''' VB array bounds are inclusive, so these hold 116 entries, indices 0 to 115.
    ''' </summary>
    Dim ÜberlebensmatrixP1(115) As Object
    Dim ÜberlebensmatrixP2(115) As Object
    Dim P1(115) As Long
    Dim P2(115) As Long
    Dim Fak_zoom As Double = 1
    Dim fgSpeich As New C1.Win.C1FlexGrid.C1FlexGrid

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit dispose, not from the finalizer path.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
