' Declares the form's shared state (accepted date input patterns, two object tables, an integer
' array, Boolean flags, a grid and a text array) together with its construction and disposal.
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports C1.C1Pdf
Imports C1.Win.C1Input
Imports Microsoft.VisualBasic
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Day precedes month in every pattern, while separators, leading zeros and year length vary.
    ''' </summary>
    Dim zulässig() As String = New String() {"ddMMyyyy", "ddMMyy", "dd.MM.yy", "dd.MM.yyyy", "d.M.yyyy", "d.M.yy", "dd.M.yyyy", "dd.M.yy", "d.MM.yyyy", "d.MM.yy"}
    ''' <summary>
    ''' Untyped, so elements are Object, and inclusive bounds give 31 by 5.
    ''' </summary>
    Dim FTK(30, 4)
    Dim FTF(30, 4)
    Dim Startwerte(12) As Integer
    Dim gestartet As Boolean = False
    Dim EditorAn As Boolean = True
    Dim DatOK As Boolean = True
    Dim fga As New C1FlexGrid
    Dim TTX_Text(8) As String

    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are released only on explicit disposal, not from the finalizer.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.

End Class
