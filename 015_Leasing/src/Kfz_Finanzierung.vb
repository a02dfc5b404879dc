' Declares a WinForms form whose designer-held controls are labels, ComponentOne input text boxes
' and three designer flex grids, alongside a set of private working fields for flags, dates,
' amounts and counters. The constructor builds the controls through InitializeComponent, and
' Dispose releases the designer component container before the base form.
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Kfz_Finanzierung
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose (disposing True), and the Nothing
        ' check covers a form whose designer created no components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed in every case, after the components.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents H_Anzahlung As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents H_Gesamtraten As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents H_effzins As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents B_Effzins As C1.Win.C1Input.C1TextBox
    Friend WithEvents B_Gesamtkosten As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents B_Anzahlung As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents B_Gesamtraten As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    ''' <summary>
    ''' All three grids declared with WithEvents stay Nothing until InitializeComponent assigns
    ''' them.
    ''' </summary>
    Friend WithEvents fg_D As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fg_EffD As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Hinweis As C1.Win.C1Input.C1TextBox
    Friend WithEvents D_Effzins As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents fgG As C1.Win.C1FlexGrid.C1FlexGrid

    ''' <summary>
    ''' Both flags start False, datenänderung by the Boolean default and abbruch explicitly.
    ''' </summary>
    Dim datenänderung As Boolean, abbruch As Boolean = False
    Dim datok As Boolean = True
    Dim Dateiname As String
    Dim inhalt As String
    Dim i, j, z As Integer
    Dim loctoParseExact As Date
    ''' <summary>
    ''' Patterns use .NET custom date format syntax; for example "05.03.2021" fits dd.MM.yyyy,
    ''' "5.3.21" fits d.M.yy and "050321" fits ddMMyy.
    ''' </summary>
    Dim zulässig As String() = {"ddMMyyyy", "ddMMyy", "dd.MM.yy", "dd.MM.yyyy", "d.M.yyyy", "d.M.yy", "dd.M.yyyy", "dd.M.yy", "d.MM.yyyy", "d.MM.yy"}
    Dim wertalt As Object
    Dim comboindexalt As Object
    Dim checkindexalt As Object
    Dim tb As TextBox
    Dim tk As ComboBox
    Dim tc As CheckBox
    Dim Abstand As Integer
    ''' <summary>
    ''' Unlike the designer grids, this grid is created by the field initializer, so it already
    ''' exists before InitializeComponent runs.
    ''' </summary>
    Dim fgEff As New C1.Win.C1FlexGrid.C1FlexGrid
    ''' <summary>
    ''' In VB one As clause types every name in the list, so all three are Double.
    ''' </summary>
    Dim effektivzins, eff1, eff2 As Double
    Dim hi1, hi2, hi3 As Double
    Dim Betrag, Steuererstattung As Double
    Dim startzeile As Integer
    ''' <summary>
    ''' Being a Byte, ultimo holds only 0 to 255.
    ''' </summary>
    Dim ultimo As Byte
    Dim ant As Integer
    Dim Delta_R, Delta2_R As Double
    Dim Dynanz_R As Integer
    Dim maxsparrate_R, minsparrate_R As Double
    Dim lauftage As Integer
    Dim Ko1, Ko2, B1, B2 As Double
    Dim fehler As Boolean = False
    Dim endvermögen As Double
    Dim enddatum As Date
    Dim Meldetext As String
    Dim Kennung As Integer
    Dim empfehlung As String

    ''' <summary>
    ''' The WithEvents controls are usable only after InitializeComponent has run here.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
