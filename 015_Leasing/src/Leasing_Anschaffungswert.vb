' A Windows Forms dialog built on ComponentOne input, grid, Excel and PDF controls: date fields,
' text boxes for residual value, instalment count, pre-tax effective rate and lease rate, three
' tax grids, radio-button groups and a notes box. The control fields are bound to event handlers
' through WithEvents, and the form-level variables keep state between those handlers. The
' constructor only builds the designer layout, and Dispose releases the designer's component
' container.
Imports System.Math
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports C1.C1Pdf

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Leasing_Anschaffungswert
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to whatever instance is stored in each field, so
    ''' assigning a new control to a field moves its handlers to that control.
    ''' </summary>
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Sz_Datum As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents AK_Datum As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Combo1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents restwert As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Ratenzahl As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents EffzivorSteu As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Sz As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Leasingrate As C1.Win.C1Input.C1TextBox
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
    Friend WithEvents sst As System.Windows.Forms.StatusStrip
    Friend WithEvents TTs As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents C1PdfDocument1 As C1.C1Pdf.C1PdfDocument
    Friend WithEvents BookA As C1.C1Excel.C1XLBook
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents check3 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' One Dim declares many fields: datenänderung starts False, abbruch is set False explicitly,
    ''' datok starts True, and i, j and z are all Integer.
    ''' </summary>
    Dim datenänderung As Boolean, abbruch As Boolean = False, datok As Boolean = True, Dateiname As String, inhalt As String, i, j, z As Integer
    Dim loctoParseExact As DateTime
    ''' <summary>
    ''' These are format patterns of the kind DateTime.ParseExact accepts as an array, where a match
    ''' on any pattern succeeds. ddMMyy takes six digits with no separators, and d.M.yy allows a
    ''' one-digit day and month.
    ''' </summary>
    Private zulässig() As String = {"ddMMyyyy", "ddMMyy", "dd.MM.yy", "dd.MM.yyyy", "d.M.yyyy", "d.M.yy", "dd.M.yyyy", "dd.M.yy", "d.MM.yyyy", "d.MM.yy"}

    ''' <summary>
    ''' These are typed Object so one field can hold a text value, a combo index or a check state.
    ''' </summary>
    Dim wertalt, comboindexalt, checkindexalt As Object
    Dim tb As TextBox
    Dim tk As ComboBox
    Dim tc As CheckBox


    Dim Abstand As Integer
    ''' <summary>
    ''' Unlike the designer controls, this grid is created by a field initializer, so it exists
    ''' before InitializeComponent runs in the constructor.
    ''' </summary>
    Dim fgEff As C1.Win.C1FlexGrid.C1FlexGrid = New C1.Win.C1FlexGrid.C1FlexGrid()
    Dim effektivzins, effektivzins_nSt As Double, hi1, hi2, hi3, Betrag, Steuererstattung As Double
    Dim startzeile As Integer
    ''' <summary>
    ''' As a Byte this field can hold only values from 0 to 255.
    ''' </summary>
    Dim ultimo As Byte

    Dim ant As Integer
    Dim Delta_R, Delta2_R As Double, Dynanz_R As Integer, maxsparrate_R, minsparrate_R As Double, lauftage As Integer
    Private Ko1, Ko2, B1, B2 As Double
    Dim fehler As Boolean = False

    Dim endvermögen As Double, enddatum As Date
    Dim löschen As Boolean = False
  
    ''' <summary>
    ''' These Doubles start at 0.0 until some code assigns them.
    ''' </summary>
    Private AK, Kow1, Kow2, BW1, BW2, iterawert As Double

    ''' <summary>
    ''' InitializeComponent must run before any handler touches the controls, because the WithEvents
    ''' fields stay Nothing until it assigns them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False, the call comes from finalization, and managed components must
        ' not be touched. The Nothing check covers a container that was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call always runs, so the form's handle and child controls are released even
        ' without a components container.
        MyBase.Dispose(disposing)
    End Sub

End Class
