' Holds the form's working fields and the list of accepted date patterns, builds the controls in
' the constructor, and releases the component container when the form is disposed.
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports C1.C1Pdf

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Dim hi11 As Double
    Dim hi21 As Double
    Dim hi31 As Double
    Dim reply As Object
    Dim prompt As String
    Dim i As Integer, j As Integer, z As Integer, k As Integer
    Dim jahr As Integer
    Dim Spaltenanzahl As Integer
    Dim combo2_Alt As Integer
    Dim combo2_Aktuell As Integer
    Dim combo1_Alt As Integer
    Dim Dateiname As String
    Dim loctoParseExact As Date

    Dim öffnenstart As Boolean = True
    Dim abbruch As Boolean = False
    Dim starten As Boolean
    Dim datenänderung As Boolean
    Dim nenner As Double
    Dim nabz_Schuldzinsen As Double
    Dim hi1 As Double

    ''' <summary>
    ''' Every pattern puts day before month before year, with or without dots, one- or two-digit day
    ''' and month, and a two- or four-digit year; for example "05032024" fits ddMMyyyy and "5.3.24"
    ''' fits d.M.yy.
    ''' </summary>
    Dim zulässig As String() = New String() {"ddMMyyyy", "ddMMyy", "dd.MM.yy", "dd.MM.yyyy", "d.M.yyyy", "d.M.yy", "dd.M.yyyy", "dd.M.yy", "d.MM.yyyy", "d.MM.yy"}

    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Nothing check avoids disposing a container that was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base class is disposed whether disposing is True or False.
        MyBase.Dispose(disposing)
    End Sub

End Class
