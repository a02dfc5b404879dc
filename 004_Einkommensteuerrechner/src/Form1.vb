' Declares the form's controls (combo boxes, labels, toolstrip buttons, menu items, a timer, a
' picture box) and its PDF and Excel document components, plus per-instance working fields that
' the rest of the partial class shares. The constructor builds the controls through
' InitializeComponent, and Dispose releases the component container.
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents combo3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents combo6 As System.Windows.Forms.ComboBox
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents Export As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents C1PdfDocument1 As C1.C1Pdf.C1PdfDocument
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents C1XLBook1 As C1.C1Excel.C1XLBook
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ComboW As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HilfeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImpressumToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NutzungsbestimmungenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

    ''' <summary>
    ''' Created when the field initializes, before the constructor body runs. It is not declared
    ''' WithEvents, so Handles clauses cannot bind to its events.
    ''' </summary>
    Dim fgZ As New C1FlexGrid
    Dim Dateiname As String
    Dim Veranlagungsjahr As Integer
    Dim Einkommsteuer As Double
    Dim Solizuschlag As Double
    Dim Veranlagungsart As Integer
    Dim i As Integer ' aktuelle Zeilen-Nummer
    Dim merk As Integer
    ''' <summary>
    ''' Typed Object, so it can hold a value of any type.
    ''' </summary>
    Dim wertalt As Object
    Dim comboindexalt As Object
    ''' <summary>
    ''' Starts False, as a Boolean field's default.
    ''' </summary>
    Dim datenänderung As Boolean

    ''' <summary>
    ''' Declared without New, so it stays Nothing until code assigns a control.
    ''' </summary>
    Dim tk As ComboBox ' zum Ausfüllen der Spalte als ComboBox
    Dim tb As TextBox
    Dim abbruch As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' AndAlso skips the call when no container was ever created, so a Nothing components field
        ' is not dereferenced.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths, including when disposing is False, so the base form always gets to
        ' clean up.
        MyBase.Dispose(disposing)
    End Sub

End Class
