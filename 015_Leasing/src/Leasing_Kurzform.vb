' Declares the designer-generated part of a leasing form: toolbar buttons, flex grids, a combo box
' and a numeric input, plus form-level working state for date parsing, change tracking and
' interest figures. The constructor builds the controls, and Dispose frees the component container
' before the base form cleans up.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Leasing_Kurzform
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolStripExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents PDF_Export As System.Windows.Forms.ToolStripButton
    Friend WithEvents ErgBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fgEffzins As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Combo5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents effzins As C1.Win.C1Input.C1TextBox
    Friend WithEvents fgG As C1.Win.C1FlexGrid.C1FlexGrid

    Dim datenänderung As Boolean
    ''' <summary>
    ''' abbruch starts False and datok starts True. The other flags and numbers start at their type
    ''' defaults.
    ''' </summary>
    Dim abbruch As Boolean = False
    Dim datok As Boolean = True
    Dim Dateiname As String ' Datei, die geöffnet wird
    Dim inhalt As String
    Dim i, j, z As Integer
    Dim loctoParseExact As Date
    ''' <summary>
    ''' Every pattern puts the day before the month. Some use no separators, others use dots, and
    ''' years have two or four digits.
    ''' </summary>
    Dim zulässig() As String = {"ddMMyyyy", "ddMMyy", _
    "dd.MM.yy", "dd.MM.yyyy", "d.M.yyyy", "d.M.yy", "dd.M.yyyy", "dd.M.yy", "d.MM.yyyy", "d.MM.yy"}
    Dim wertalt As Object, comboindexalt As Object, checkindexalt As Object ' Werte vor der Änderung
    Dim tb As TextBox, tk As ComboBox, tc As CheckBox ' aktive Controls TextBox, ComboBox, CheckBox
    Dim Abstand As Integer
    ''' <summary>
    ''' fgEff is a separate grid created with the form, distinct from the designer's fgEffzins.
    ''' </summary>
    Dim fgEff As New C1.Win.C1FlexGrid.C1FlexGrid
    Dim effektivzins As Double, hi1 As Double, hi2 As Double, hi3 As Double ' Zinsen
    Dim Betrag As Double ' als Ultimorate
    Dim startzeile As Integer ' Startzeile Fehler oder richtige Ergebnisse

    Dim ultimo As Byte, ant As Integer ' ant = Anzahl der Raten im ersten Jahr
    Dim Delta_R, Delta2_R, maxsparrate_R, minsparrate_R As Double
    Dim Dynanz_R As Integer
    Dim lauftage As Integer
    Dim Ko1, Ko2, B1, B2, endvermögen As Double
    Dim enddatum As Date

    ''' <summary>
    ''' InitializeComponent must run first so that the controls exist before any other code touches
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when no designer part needed it. Cleanup is skipped when
        ' disposing is False.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs unconditionally, so the form's own resources are released either way.
        MyBase.Dispose(disposing)
    End Sub

End Class
