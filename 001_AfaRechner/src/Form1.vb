' Declares part of a form: designer-created controls (a date edit, buttons, toolbar and menu
' items), form-level fields holding state shared by the form's other partial code, disposal of the
' designer component container, and a constructor that calls InitializeComponent. The WithEvents
' control fields stay Nothing until InitializeComponent has run.
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Imports C1.C1Excel
Imports System.IO.Path

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components can be Nothing, so it is checked first; when disposing is False (finalizer
        ' path), managed objects are not touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal runs in both cases, so base-class resources are released either way.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Umb_Datum As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents ToolStripButton_AfaTabellen As System.Windows.Forms.ToolStripButton
    Friend WithEvents OptionenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button8 As System.Windows.Forms.Button

    Dim datenok As Boolean
    Dim aktiveZeile As Integer
    Dim Speicherart As Integer 'Speichervariable für 1 = Neueingabe 2 = Speicherart ,-3 = Löschen
    Dim zeile As Integer
    Dim zeilemerk As Integer
    Dim j As Integer
    Dim k As Integer
    Dim n As Integer
    Dim neuezeile As Boolean = False
    Dim TabindexAlt As Integer

    Dim test As Object
    Dim datok As Boolean
    Dim editor_an As Boolean = True
    Dim AlteZeile As Integer
    Dim Last_SAfaJahr As Integer
    Dim max_DegrSatz As Double
    Dim loctoParseExact As Date
    ''' <summary>
    ''' Date layouts with and without dots, two- or four-digit years and one- or two-digit day and
    ''' month; for example "05032024" fits ddMMyyyy and "5.3.24" fits d.M.yy.
    ''' </summary>
    Dim zulässig As String() = {"ddMMyyyy", "ddMMyy", "dd.MM.yy", "dd.MM.yyyy", "d.M.yyyy", "d.M.yy", "dd.M.yyyy", "dd.M.yy", "d.MM.yyyy", "d.MM.yy"}
    Dim AD_Datum_Alt As Object
    Dim MAfa_Anwendung As Boolean = False
    Dim wertalt As Object
    Dim comboindexalt As Object
    Dim checkindexalt As Object
    Dim datenänderung As Boolean
    Dim tb As TextBox
    Dim tk As ComboBox
    Dim tc As CheckBox
    Dim tf As RadioButton
    Dim Bew_Bearbeiten As Boolean = False


    Dim Sperren As Boolean = False
    Dim hiJahr As Double
    Dim Listboxsperren As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
