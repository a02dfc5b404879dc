' Declares the designer half of the Mindestrabatt form: the controls it holds, the flags, counters
' and working values its methods share, a constructor that builds the controls, and the disposal
' of the component container. Every field lives at class level, so a value written by one handler
' stays visible to the next until it is overwritten. Option Strict On rules out implicit narrowing
' conversions and late binding throughout the class.
Option Explicit On
Option Strict On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Mindestrabatt
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend lets other code in the same assembly reach each control, and WithEvents lets handler
    ''' methods bind to its events through Handles clauses.
    ''' </summary>
    Friend WithEvents AK As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Notiz As C1.Win.C1Input.C1TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Combo8 As System.Windows.Forms.ComboBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Combo7 As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents fgH As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Combo6 As System.Windows.Forms.ComboBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Combo2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Combo4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents BebGeb As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents combo3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents zins As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Ratenzahl As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Combo1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2b As System.Windows.Forms.GroupBox
    Friend WithEvents C1PdfDocument1 As C1.C1Pdf.C1PdfDocument
    Friend WithEvents BookA As C1.C1Excel.C1XLBook
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Erg_Rabatt As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents H_AK As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents B_AK As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents B_Effzins As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents EziB As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label

    Private datenänderung As Boolean
    Private abbruch As Boolean = False
    Dim datok As Boolean = True
    Dim Dateiname As String
    Dim inhalt As String
    ''' <summary>
    ''' These counters are class-level rather than local, so any methods that use them share and
    ''' overwrite the same values.
    ''' </summary>
    Dim i, j, z As Integer
    Dim loctoParseExact As Date
    ''' <summary>
    ''' Patterns for exact date parsing. They accept day, month and year with or without dots, and
    ''' two- or four-digit years; only the dotted forms allow a one-digit day or month.
    ''' </summary>
    Dim zulässig() As String = {"ddMMyyyy", "ddMMyy", "dd.MM.yy", "dd.MM.yyyy", "d.M.yyyy", "d.M.yy", "dd.M.yyyy", "dd.M.yy", "d.MM.yyyy", "d.MM.yy"}

    ''' <summary>
    ''' These are typed As Object, so under Option Strict a stored value must be cast back to its
    ''' real type before it is compared or used.
    ''' </summary>
    Dim wertalt, comboindexalt, checkindexalt As Object
    Dim tb As TextBox
    Dim tk As ComboBox
    Dim tc As CheckBox
    Dim Abstand As Integer

    ''' <summary>
    ''' This grid is created with each form instance instead of being declared WithEvents, so
    ''' Handles clauses cannot bind to its events.
    ''' </summary>
    Dim fgEff As New C1.Win.C1FlexGrid.C1FlexGrid

    Dim effektivzins, eff1, eff2, hi1, hi2, hi3, Betrag, Steuererstattung As Double
    Dim startzeile As Integer
    ''' <summary>
    ''' A Byte holds only 0 to 255, and assigning a value outside that range raises an
    ''' OverflowException.
    ''' </summary>
    Dim ultimo As Byte
    Dim ant As Integer
    Dim Delta_R, Delta2_R As Double
    Dim Dynanz_R As Integer
    Dim maxsparrate_R, minsparrate_R As Double
    Dim lauftage As Integer
    Dim Ko1, Ko2, B1, B2, iterawert, Rabatt As Double

    Dim fehler As Boolean = False

    Dim endvermögen As Double
    Dim enddatum As Date
    Dim Meldetext As String
    Dim Kennung As Integer
    Dim empfehlung As String

    ''' <summary>
    ''' InitializeComponent has to run first, because the control fields stay Nothing until it
    ''' assigns them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' AndAlso skips the container when Dispose is reached with disposing False, and also when
        ' no container was ever created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Form is disposed on every call, whichever branch ran above.
        MyBase.Dispose(disposing)
    End Sub

End Class
