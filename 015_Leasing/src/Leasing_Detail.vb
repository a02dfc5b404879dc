' Declares the controls and working state of a Windows Forms form as the designer-managed half of
' a partial class. Date editors, C1 text boxes, radio buttons, checkboxes, several C1FlexGrid
' grids and PDF and Excel components are WithEvents fields, so handlers elsewhere in the class can
' bind to them with Handles clauses. Private fields below them are shared by every method of the
' form. The constructor runs InitializeComponent, and Dispose releases the component container
' before handing off to the base form.
Imports C1.Win.C1Input
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports C1.C1Pdf
Imports System.Drawing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Leasing_Detail
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents fields start as Nothing and only refer to objects once InitializeComponent has
    ''' assigned them, so no handler or method may touch them before the constructor finishes.
    ''' </summary>
    Friend WithEvents C1PdfDocument1 As C1.C1Pdf.C1PdfDocument
    Friend WithEvents BookA As C1.C1Excel.C1XLBook
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Sz_Datum As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents AK_Datum As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Leasing_Datum As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents RW_Datum As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents combo2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Datum_letzteRate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents check1 As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rb4 As System.Windows.Forms.RadioButton
    Friend WithEvents rb3 As System.Windows.Forms.RadioButton
    Friend WithEvents rb2 As System.Windows.Forms.RadioButton
    Friend WithEvents rb1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupGewSt As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rb6 As System.Windows.Forms.RadioButton
    Friend WithEvents rb5 As System.Windows.Forms.RadioButton
    Friend WithEvents fgGewSt As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents GroupEst As System.Windows.Forms.GroupBox
    Friend WithEvents fgEst As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents GroupKöst As System.Windows.Forms.GroupBox
    Friend WithEvents fgKöst As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents rb8 As System.Windows.Forms.RadioButton
    Friend WithEvents rb7 As System.Windows.Forms.RadioButton
    Friend WithEvents fgSteu As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Check2 As System.Windows.Forms.CheckBox
    Friend WithEvents fgnSt As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fgEffnSt As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Steuerersparnis As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Sonderzahlung As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents RW As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents GesZnSt As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents EZinSt As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Hinweis As C1.Win.C1Input.C1TextBox
    Friend WithEvents check3 As System.Windows.Forms.CheckBox

#Region "Globale Variablen"
    ''' <summary>
    ''' Boolean fields default to False; abbruch and fehler are set to False explicitly, while datok
    ''' is the only flag that starts True.
    ''' </summary>
    Private datenänderung As Boolean
    Private abbruch As Boolean = False
    Private datok As Boolean = True
    Private Dateiname As String
    Private inhalt As String
    ''' <summary>
    ''' Because these are fields rather than locals, their values persist between calls, and every
    ''' method of the form reads and writes the same i, j and z.
    ''' </summary>
    Private i As Integer
    Private j As Integer
    Private z As Integer
    ''' <summary>
    ''' An uninitialised DateTime field holds DateTime.MinValue until it is assigned.
    ''' </summary>
    Private loctoParseExact As DateTime
    ''' <summary>
    ''' Patterns use .NET custom date syntax, with compact forms without dots and dotted forms with
    ''' optional leading zeros. For example, 31122024 fits ddMMyyyy, 1.2.24 fits d.M.yy and
    ''' 01.2.2024 fits dd.M.yyyy. The forms without dots always need two-digit day and month.
    ''' </summary>
    Private zulässig() As String = {"ddMMyyyy", "ddMMyy", "dd.MM.yy", "dd.MM.yyyy", "d.M.yyyy", "d.M.yy", "dd.M.yyyy", "dd.M.yy", "d.MM.yyyy", "d.MM.yy"}
#End Region

#Region "Variablen für Detailberechnungen"
    ''' <summary>
    ''' Typed as Object, so these fields can hold a value of any type, and they are Nothing until
    ''' first assigned.
    ''' </summary>
    Private wertalt As Object
    Private comboindexalt As Object
    Private checkindexalt As Object
    ''' <summary>
    ''' These only hold references to TextBox, ComboBox and CheckBox controls. They are Nothing
    ''' until assigned.
    ''' </summary>
    Private tb As TextBox
    Private tk As ComboBox
    Private tc As CheckBox
    Private Abstand As Integer
    ''' <summary>
    ''' Unlike the designer grids above, this grid is created by its New initializer when the form
    ''' is constructed, so it exists before InitializeComponent runs.
    ''' </summary>
    Private fgEff As New C1FlexGrid
    Private effektivzins As Double
    Private effektivzins_nSt As Double
    Private hi1 As Double
    Private hi2 As Double
    Private hi3 As Double
    Private Betrag As Double
    Private Steuererstattung As Double
    Private startzeile As Integer
    ''' <summary>
    ''' As a Byte, ultimo can only hold values from 0 to 255.
    ''' </summary>
    Private ultimo As Byte
    Private ant As Integer
    Private Delta_R As Double
    Private Delta2_R As Double
    Private Dynanz_R As Integer
    Private maxsparrate_R As Double
    Private minsparrate_R As Double
    Private lauftage As Integer
    Private Ko1 As Double
    Private Ko2 As Double
    Private B1 As Double
    Private B2 As Double
    Private fehler As Boolean = False
    Private endvermögen As Double
    Private enddatum As Date
    Private löschen As Boolean = False
#End Region

    ''' <summary>
    ''' InitializeComponent has to run first, because it creates and assigns the WithEvents controls
    ''' that the rest of the class relies on.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only when disposing is True. components stays Nothing if
        ' nothing was ever added to it, hence the check.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in both cases, so the form's handle and child controls are released
        ' even when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

End Class
