' Declares a Windows Forms leasing-rate window, with date and amount inputs, tax grids, radio and
' check options, a notes box, a status strip, and PDF, Excel and file-dialog components. Every
' control field is WithEvents, so event handlers can bind to it through Handles clauses. The
' form-level variables keep their values between event calls and are shared by every method of the
' class. The disposal override releases the components container before the base form cleans up.
Imports C1.C1Excel
Imports C1.C1Pdf
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Leasing_Rate
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only an explicit Dispose call (disposing True) releases the container. When a finalizer
        ' calls this, disposing is False and managed components are left alone. A form that never
        ' created the container also skips this step.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case, so the base form frees its handle and child controls even when the
        ' container was Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Fields declared WithEvents can be named in Handles clauses, and those handlers follow the
    ''' field when it is given a new instance.
    ''' </summary>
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

    Friend WithEvents Leas_Rate As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents check3 As System.Windows.Forms.CheckBox

#Region "Allg. Variablen"
    ''' <summary>
    ''' Starts as False, since Boolean fields default to False.
    ''' </summary>
    Dim datenänderung As Boolean
    ''' <summary>
    ''' Starts False, while datok just below starts True, so the two flags begin in opposite states.
    ''' </summary>
    Dim abbruch As Boolean = False
    Dim datok As Boolean = True
    Dim Dateiname As String
    Dim inhalt As String
    Dim i As Integer
    Dim j As Integer
    Dim z As Integer
    Dim loctoParseExact As DateTime
    ''' <summary>
    ''' These are exact patterns for DateTime.ParseExact. "ddMMyyyy" and "ddMMyy" accept plain
    ''' digits, eight or six of them. The dotted patterns accept one- or two-digit days and months
    ''' with two- or four-digit years. For example, "d.M.yy" matches a day and a month of a single
    ''' digit each.
    ''' </summary>
    Dim zulässig As String() = {"ddMMyyyy", "ddMMyy", "dd.MM.yy", "dd.MM.yyyy", "d.M.yyyy", "d.M.yy", "dd.M.yyyy", "dd.M.yy", "d.MM.yyyy", "d.MM.yy"}
    ''' <summary>
    ''' Typed as Object, so these can hold a text value, an index or a check state without
    ''' conversion.
    ''' </summary>
    Dim wertalt, comboindexalt, checkindexalt As Object
    Dim tb As TextBox
    Dim tk As ComboBox
    Dim tc As CheckBox

    Dim Abstand As Integer

    ''' <summary>
    ''' Created by a field initializer, so the grid already exists when the constructor body runs,
    ''' before the call to InitializeComponent.
    ''' </summary>
    Dim fgEff As C1.Win.C1FlexGrid.C1FlexGrid = New C1.Win.C1FlexGrid.C1FlexGrid

    Dim effektivzins, effektivzins_nSt, hi1, hi2, hi3, Betrag, Steuererstattung As Double
    Dim startzeile As Integer
    ''' <summary>
    ''' As a Byte, this field can only hold 0 to 255. Assigning a value outside that range throws an
    ''' OverflowException.
    ''' </summary>
    Dim ultimo As Byte
    Dim ant As Integer
    Dim Delta_R As Double
    Dim Delta2_R As Double
    Dim Dynanz_R As Integer
    Dim maxsparrate_R As Double
    Dim minsparrate_R As Double
    Dim lauftage As Integer
    Dim Ko1, Ko2, B1, B2 As Double

    ''' <summary>
    ''' Starts as False, like löschen below.
    ''' </summary>
    Dim fehler As Boolean = False
    Dim endvermögen As Double
    Dim enddatum As DateTime

    Dim löschen As Boolean = False

    Dim Leasingrate As Double
    Dim Kow1 As Double
    Dim Kow2 As Double
    Dim BW1 As Double
    Dim BW2 As Double
    Dim iterawert As Double

#End Region

    ''' <summary>
    ''' Calls InitializeComponent first, so the designer controls are created before any other code
    ''' in this constructor uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
