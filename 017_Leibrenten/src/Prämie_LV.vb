' Declares this form's shared fields, builds its designer controls in the constructor and, on
' disposal, releases the component container before the base form.
Option Strict Off
Option Explicit On

Partial Public Class Prämie_LV
	Inherits System.Windows.Forms.Form

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	Dim abbruch As Boolean = False
	Dim datok As Boolean = True
	''' <summary>
	''' Day-first date patterns, with or without dots and with two- or four-digit years.
	''' </summary>
	Dim zulässig() As String = {"ddMMyyyy", "ddMMyy", "dd.MM.yy", "dd.MM.yyyy", "d.M.yyyy", "d.M.yy", "dd.M.yyyy", "dd.M.yy", "d.MM.yyyy", "d.MM.yy"}

	Dim Listarray(25) As Object

	''' <summary>
	''' Upper bound 115 gives 116 slots, indexed 0 to 115.
	''' </summary>
	Dim ÜberlebensmatrixP1(115) As Object
	Dim ÜberlebensmatrixP2(115) As Object

	Dim P1(115) As Long
	Dim P2(115) As Long
	Dim Fak_zoom As Double = 1

	Dim fgSpeich As C1.Win.C1FlexGrid.C1FlexGrid = New C1.Win.C1FlexGrid.C1FlexGrid

	Public Sub New()
		InitializeComponent()
	End Sub

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		' components stays Nothing when the designer created none, so it is disposed only when
		' present.
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub
End Class
