' Declares a Windows Forms window (present-value calculator) with grid, combo box, radio button,
' text box and PDF document controls. It also holds private working fields: error and abort flags,
' loop counters, a file name, saved previous values and a list of accepted date formats. The
' constructor builds the controls through InitializeComponent, and Dispose releases the component
' container when the form is closed.
Imports C1.C1Excel
Imports C1.Win.C1Input
Imports C1.C1Pdf
Imports C1.Win.C1FlexGrid

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class BarwertRechner
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on explicit disposal, not from the finalizer path,
        ' and only if the container was ever created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed last, after its owned components have been released.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers bind to these controls with Handles clauses.
    ''' </summary>
    Friend WithEvents rb1 As System.Windows.Forms.RadioButton
    Friend WithEvents fgGuV As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents EG As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Combo2 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ErgEffnSt_ As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ErgnSt_ As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents combo1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Amort_DatnSt As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Amort_Dat As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents C1PdfDocument1 As C1.C1Pdf.C1PdfDocument

    Private fehler As Boolean
    Private prompt As String
    Private reply As Object
    Private c1index As Byte
    Private effzins As Double
    Private datenänderung As Boolean
    Private abbruch As Boolean = False
    Private datok As Boolean = True
    Private Dateiname As String
    Private inhalt As String
    Private i As Integer
    Private j As Integer
    Private z As Integer
    Private k As Integer
    Private m As Integer
    Private v As Integer
    Private loctoParseExact As DateTime
    ''' <summary>
    ''' Accepts day-month-year input with or without dots, one or two digit day and month, and two
    ''' or four digit year, in the form expected by DateTime.ParseExact's format array.
    ''' </summary>
    Dim zulässig() As String = {"ddMMyyyy", "ddMMyy", "dd.MM.yy", "dd.MM.yyyy", "d.M.yyyy", "d.M.yy", "dd.M.yyyy", "dd.M.yy", "d.MM.yyyy", "d.MM.yy"}
    ''' <summary>
    ''' In this VB declaration all three names are typed As Object.
    ''' </summary>
    Dim wertalt, comboindexalt, checkindexalt As Object
    Private tb As System.Windows.Forms.TextBox
    Private tk As System.Windows.Forms.ComboBox
    Private tc As System.Windows.Forms.CheckBox
    Dim Abstand As Integer
    ''' <summary>
    ''' All four variables share the Double type.
    ''' </summary>
    Dim effektivzins, hi1, hi2, hi3 As Double
    Private test As Object
    Private editieren As Boolean = True
    Private Barwert As Double
    Private löschen As Boolean = False
    Dim amort_exist As Boolean = False
    Dim AMDat As String
    Dim datenok As Boolean
    Dim combo_Eingabe As String

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
