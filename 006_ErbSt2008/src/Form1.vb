' Declares the designer-backed state of the main form: menu and toolbar items, labels, input
' controls from the ComponentOne input library, an Excel workbook component, and many class-level
' numeric and Boolean fields. Because these are fields rather than locals, any method of Form1 can
' read and write the same values, and they keep their values between calls until overwritten. The
' constructor only calls InitializeComponent, which must run before any control field is used.
' Option Explicit On forces every variable to be declared.
Option Explicit On

Imports System
Imports System.ComponentModel
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers attach through Handles clauses, and assigning a new object to one
    ''' of these fields moves those handlers to that object. Friend makes the controls reachable
    ''' from the rest of the assembly.
    ''' </summary>
    Friend WithEvents SpeichernUnterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpeichernUnterToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DruckenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BeendenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BearbeitenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RückgängigToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AusschneidenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EinfügenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HilfeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonNeu As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonSpeichern As System.Windows.Forms.ToolStripButton
    Friend WithEvents Berechnen As System.Windows.Forms.ToolStripButton
    Friend WithEvents p As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents Export As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label50 As System.Windows.Forms.Label
    ''' <summary>
    ''' C1DateEdit and C1TextBox come from the ComponentOne input library rather than
    ''' System.Windows.Forms, so their value and formatting behaviour follows that library.
    ''' </summary>
    Friend WithEvents Erbdatum As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Zugewinnausgleich As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents check1 As System.Windows.Forms.CheckBox
    Friend WithEvents IV3 As C1.Win.C1Input.C1TextBox
    Friend WithEvents NR As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents comboBV1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents rb5 As System.Windows.Forms.RadioButton
    Friend WithEvents rb4 As System.Windows.Forms.RadioButton
    Friend WithEvents rb3 As System.Windows.Forms.RadioButton
    Friend WithEvents comboBV2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents LohnProz As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    ''' <summary>
    ''' C1XLBook is a ComponentOne Excel workbook object; held as a form field, it lives as long as
    ''' the form unless it is reassigned.
    ''' </summary>
    Friend WithEvents C1XLBook1 As C1.C1Excel.C1XLBook
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label

#Region ":::: Deklarationen ::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::"

    ''' <summary>
    ''' The grid is created by a field initializer, which in Visual Basic runs before the
    ''' constructor body and therefore before InitializeComponent.
    ''' </summary>
    Dim fgZ As New C1FlexGrid
    Dim i As Integer
    Dim j As Integer
    Dim z As Integer
    Dim ind As Integer
    Private Dateiname As String
    ''' <summary>
    ''' Declared As Object, these can hold a value of any type and are Nothing until first assigned,
    ''' so comparisons against them must allow for Nothing.
    ''' </summary>
    Private comboindexalt As Object
    Private wertalt As Object
    Private datenänderung As Boolean
    Private tb As System.Windows.Forms.TextBox
    Private tk As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' hi1 to hi8 start at 0.0 and, being fields, keep their last value between method calls.
    ''' </summary>
    Private hi1 As Double
    Private hi2 As Double
    Private hi3 As Double
    Private hi4 As Double
    Private hi5 As Double
    Private hi6 As Double
    Private hi7 As Double
    Private hi8 As Double
    ''' <summary>
    ''' abbruch is explicitly set to False, which matches the Boolean default.
    ''' </summary>
    Dim abbruch As Boolean = False
    Dim steuerklasse As Integer
    Dim fallindex As Integer
    ''' <summary>
    ''' Visual Basic array bounds are upper indices, so SteuTab has 8 by 5 = 40 cells (rows 0 to 7,
    ''' columns 0 to 4) and StKl has 19 by 4 = 76 cells; every cell starts at 0.0.
    ''' </summary>
    Dim SteuTab(7, 4) As Double
    Dim StKl(18, 3) As Double
    Dim anrVersorg As Double
    Dim Freibetrag16 As Double
    Dim Freibetrag17 As Double
    Dim BGL As Double
    Dim ErbSteuer As Double
    Dim Erbsteuer2 As Double
    Dim Erwerb As Double
    Dim Kleinbetragsgrenze As Double
#End Region

#Region ":::: Erbschaftsteuer berechnen ::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::"

    ''' <summary>
    ''' All these Doubles start at 0.0; Double division by zero yields Infinity or NaN rather than
    ''' raising an exception, so a divisor left at 0 passes Infinity or NaN into later results.
    ''' </summary>
    Dim Schuldfaktor As Double
    Dim Steuersatz As Double
    Dim Steuersatz2 As Double
    Dim Quotient As Double
    Dim Entlastung19a As Double
    Dim EF As Double
    Dim divisor As Double
    Dim Versbezug As Double
    Dim NS1w As Double
    Dim NS2w As Double
    Dim NS3w As Double
    Dim NS4w As Double
    Dim NS1aw As Double
    Dim NS2aw As Double
    Dim NS3aw As Double
    Dim NS4aw As Double
    Dim IV1w As Double
    Dim IV3w As Double
    ''' <summary>
    ''' Both flags stay False until set.
    ''' </summary>
    Dim Eigennutzungsfrist_Nichteinhaltung As Boolean
    Dim Rechtslage_Neu As Boolean
#End Region

    ''' <summary>
    ''' InitializeComponent creates and configures the designer controls, so code that touches
    ''' control fields has to run after this call; field initializers such as the one for fgZ have
    ''' already run by this point.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
