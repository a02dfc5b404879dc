' Declares the controls and private working state of a Windows Forms form built from ComponentOne
' date and text inputs, FlexGrid tables, radio-button groups, an Excel book and a PDF document,
' plus standard file dialogs, help and tooltips. The constructor creates and wires the controls
' through InitializeComponent, and Dispose releases the component container before the base form
' cleans itself up. Most state fields start at their type defaults; only a few flags and the
' date-pattern list get explicit initial values.
Imports System
Imports System.Windows.Forms
Imports C1.C1Excel
Imports C1.C1Pdf
Imports C1.Win.C1Input

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Leasing_Restwert
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the components registered with the form so that Dispose can release them together.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets event handlers attach to these controls through Handles clauses, and Friend
    ''' makes them reachable from other classes in the same assembly.
    ''' </summary>
    Friend WithEvents Leasing_Datum As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Sz_Datum As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents AK_Datum As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Combo1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Ratenzahl As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents EffzivorSteu As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Sz As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents AK As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents rb8 As System.Windows.Forms.RadioButton
    Friend WithEvents rb7 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupKöst As System.Windows.Forms.GroupBox
    Friend WithEvents fgKöst As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents GroupEst As System.Windows.Forms.GroupBox
    Friend WithEvents fgEst As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents GroupGewSt As System.Windows.Forms.GroupBox
    Friend WithEvents fgGewSt As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rb6 As System.Windows.Forms.RadioButton
    Friend WithEvents rb5 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rb4 As System.Windows.Forms.RadioButton
    Friend WithEvents rb3 As System.Windows.Forms.RadioButton
    Friend WithEvents rb2 As System.Windows.Forms.RadioButton
    Friend WithEvents rb1 As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Notiz As C1.Win.C1Input.C1TextBox
    Friend WithEvents C1PdfDocument1 As C1.C1Pdf.C1PdfDocument
    Friend WithEvents BookA As C1.C1Excel.C1XLBook
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Leasingrate As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents check3 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Starts as False, since a Boolean field without an initializer defaults to False.
    ''' </summary>
    Private datenänderung As Boolean
    Private abbruch As Boolean = False
    Private datok As Boolean = True
    Private Dateiname As String, inhalt As String
    ''' <summary>
    ''' These counters live at class level, so every method of the form shares them; a loop over one
    ''' must not call another method that reuses the same counter.
    ''' </summary>
    Private i As Integer, j As Integer, z As Integer
    Private loctoParseExact As DateTime
    ''' <summary>
    ''' All ten patterns put the day before the month; the two forms without separators need
    ''' two-digit day and month, while the dotted forms also accept one-digit parts and two- or
    ''' four-digit years.
    ''' </summary>
    Private zulässig As String() = New String() {"ddMMyyyy", "ddMMyy", "dd.MM.yy", "dd.MM.yyyy", "d.M.yyyy", "d.M.yy", "dd.M.yyyy", "dd.M.yy", "d.MM.yyyy", "d.MM.yy"}
    ''' <summary>
    ''' Typed as Object so they can hold a control's earlier value, whatever its type.
    ''' </summary>
    Private wertalt, comboindexalt, checkindexalt As Object
    Private tb As TextBox
    Private tk As ComboBox
    Private tc As CheckBox
    Private Abstand As Integer
    ''' <summary>
    ''' Created by its field initializer, which in VB runs before the constructor body and so before
    ''' InitializeComponent.
    ''' </summary>
    Private fgEff As New C1.Win.C1FlexGrid.C1FlexGrid
    Private effektivzins, effektivzins_nSt, hi1, hi2, hi3, Betrag, Steuererstattung As Double
    Private startzeile As Integer
    Private ultimo As Byte
    Private ant As Integer
    Private Delta_R, Delta2_R As Double
    Private Dynanz_R As Integer
    Private maxsparrate_R, minsparrate_R As Double
    Private lauftage As Integer
    Private Restwert, Ko1, Ko2, B1, B2 As Double
    Private fehler As Boolean = False
    Private endvermögen As Double
    Private enddatum As Date
    Private löschen As Boolean = False
    Private Kow1, Kow2, BW1, BW2 As Double
    Private iterawert As Double

    ''' <summary>
    ''' InitializeComponent must run first; until it does, the WithEvents control fields are
    ''' Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when no component needed a container, so the check prevents a
        ' NullReferenceException.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both the explicit Dispose path and the finalizer path, so the base form always
        ' releases its own resources.
        MyBase.Dispose(disposing)
    End Sub
End Class
