' Holds the form's shared state: FlexGrid instances built together with the form, status flags and
' accepted date formats, next to the constructor and the Dispose override.
Imports System
Imports System.Drawing.Printing
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports C1.C1Pdf
Imports C1.Win.C1Input


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each grid is created when the form object is constructed, before the constructor body and
    ''' InitializeComponent run.
    ''' </summary>
    Private fgÜ As New C1FlexGrid
    Private fgKE As New C1FlexGrid
    Private fgRAP As New C1FlexGrid
    Private fgKZ As New C1FlexGrid
    Private fgBW As New C1FlexGrid
    Private fgKBW As New C1FlexGrid
    Private fgKJahr As New C1FlexGrid
    Private fgGuV_K As New C1FlexGrid
    Private fgSchAfa As New C1FlexGrid
    Private fgBWGV As New C1FlexGrid
    Private fgLBW As New C1FlexGrid
    Private fgLJahr As New C1FlexGrid
    Private fgMietBW As New C1FlexGrid
    Private fgMietJahr As New C1FlexGrid
    Private fgLAfa As New C1FlexGrid
    Private fgKZL As New C1FlexGrid
    Private fgKLJahr As New C1FlexGrid
    Private fgKBWL As New C1FlexGrid
    Private fgGuV_L As New C1FlexGrid
    Private fgSchAfaL As New C1FlexGrid
    Private fgÜL As New C1FlexGrid
    Private fgDL As New C1FlexGrid
    Private fgKEL As New C1FlexGrid
    Private fgRAPL As New C1FlexGrid
    Private fgBWL As New C1FlexGrid
    Private fgBWGVL As New C1FlexGrid
    Private fgV As New C1FlexGrid
    Private abbruch As Boolean = False
    Private datok As Boolean = True
    ''' <summary>
    ''' Ten day-month-year patterns, with or without dots and with one- or two-digit day and month;
    ''' for example "5.3.24" fits "d.M.yy" and "05032024" fits "ddMMyyyy".
    ''' </summary>
    Private zulässig As String() = New String(9) {"ddMMyyyy", "ddMMyy", "dd.MM.yy", "dd.MM.yyyy", "d.M.yyyy", "d.M.yy", _
     "dd.M.yyyy", "dd.M.yy", "d.MM.yyyy", "d.MM.yy"}

    Dim fgEff As New C1FlexGrid
    Dim fehler As Boolean = False
    Dim löschen As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		' Managed components are released only on an explicit dispose, not during finalization,
		' while the base call runs in both cases.
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

End Class
