Option Explicit On
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports C1.C1Pdf
Imports System.IO.StringReader
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Leasing_Sonderzahlung
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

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
    Friend WithEvents Restwert As C1.Win.C1Input.C1TextBox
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
    Friend WithEvents check3 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' A Boolean field starts as False, so a newly created form counts as having no unsaved
    ''' changes.
    ''' </summary>
    Dim datenänderung As Boolean
    Dim abbruch As Boolean = False 'wurde Abbruch gedrückt?
    Dim datok As Boolean = True 'stimmt das Datumsformat?
    Dim Dateiname As String   'wird benötigt für druckvorgang
    Dim inhalt As String 'wird benötigt für druckvorgang
    ''' <summary>
    ''' These counters are form-level fields shared by every method of the form. A loop that calls
    ''' another method using the same counter will have its position overwritten.
    ''' </summary>
    Dim i As Integer, j As Integer, z As Integer ' Zählvariable
    Dim loctoParseExact As Date

    ''' <summary>
    ''' The patterns without separators need exactly two digits for day and month, so an entry of
    ''' six digits reads as a two-digit year and an entry of eight digits as a four-digit year. The
    ''' dotted patterns accept one or two digits for day and month.
    ''' </summary>
    Dim zulässig() As String = {"ddMMyyyy", "ddMMyy", "dd.MM.yy", "dd.MM.yyyy", "d.M.yyyy", "d.M.yy", _
      "dd.M.yyyy", "dd.M.yy", "d.MM.yyyy", "d.MM.yy"}
    ''' <summary>
    ''' Declared as Object so it can hold the previous value of any control type, for comparison or
    ''' restore after a rejected edit.
    ''' </summary>
    Dim wertalt As Object 'speichern des alten Textes
    ''' <summary>
    ''' Held as Object like the previous text, so it stays Nothing until a selection has been
    ''' stored.
    ''' </summary>
    Dim comboindexalt As Object 'speichern des alten Combo items
    Dim checkindexalt As Object

    Dim tb As TextBox 'für datümer überprüfung Textbox
    Dim tk As ComboBox 'für datümer überprüfung Combobox
    Dim tc As CheckBox ' für Überprüfung ob Checkbox aktiviert wurde und zwar eventuell für Inflation aktiviert wurde
    'insbesondere wegen check3
    Dim Abstand As Integer 'Abstand von Formel1 zu Formel2 für ablesezahl_ab_2
    ''' <summary>
    ''' Field initializers like this one run when the form is constructed, before
    ''' InitializeComponent in New. So this grid exists before any designer control does and can't
    ''' refer to them here.
    ''' </summary>
    Dim fgEff As New C1.Win.C1FlexGrid.C1FlexGrid 'FlexGrid speichern
    Dim effektivzins As Double, effektivzins_nSt As Double 'effektive Zinssatz vor und nach Steuer
    Dim hi1 As Double, hi2 As Double, hi3 As Double
    Dim Betrag As Double, Steuererstattung As Double
    ''' <summary>
    ''' The value must be set before either of the two named calculations runs, because both read
    ''' the same field.
    ''' </summary>
    Dim startzeile As Integer 'wird verwendet in Ratensparen_Kosten und Effektivzinssatz_nach_Steuer
    'gibt an welche_zeile bei der iteration triggerbar ist
    Dim ultimo As Byte 'wird benötigt für Iterationsverfahren
    Dim ant As Integer
    Dim Delta_R As Double, Delta2_R As Double 'Delta wird für die iteration bei der Ratenberechnung verwendet
    Dim Dynanz_R As Integer ' wird bei der Ratenberechnung für die Dynamisierung verwendet
    Dim maxsparrate_R As Double, minsparrate_R As Double 'max. Ratenbetrag
    Dim lauftage As Integer, Sz As Double
    Dim Ko1 As Double, Ko2 As Double 'Kosten1 und Kosten2
    ''' <summary>
    ''' B1 and B2 start at 0 and fehler at False each time the form is created, and they keep their
    ''' values between calculations until code resets them.
    ''' </summary>
    Dim B1 As Double, B2 As Double, fehler As Boolean = False 'B1 und B2 sind Variable für Berechung bei Guthabenberechung

    ''' <summary>
    ''' Both keep their last values between calculations, because they are fields rather than
    ''' locals.
    ''' </summary>
    Dim endvermögen As Double, enddatum As Date 'term und Vermögensberechnung

    ''' <summary>
    ''' Starts as False, so the key handling treats nothing as marked for deletion until this is
    ''' set.
    ''' </summary>
    Dim löschen As Boolean = False 'notwendig für Excel und wird verwendet in form1-Keydown

    Dim Kow1 As Double, Kow2 As Double 'kosten ohne werbung
    Dim BW1 As Double, BW2 As Double 'Ergebnis für Ohne Werbungsosten berechnungen Variable
    ''' <summary>
    ''' Kept at form level, so its last value is still there when the next iteration starts unless
    ''' it is reset.
    ''' </summary>
    Dim iterawert As Double

    ''' <summary>
    ''' Controls declared above stay Nothing until InitializeComponent returns. Any setup that
    ''' touches them has to come after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from finalization, and managed components must
        ' not be touched. The container is Nothing when the designer created no component that
        ' needed it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call must always run, even when there is no container, so the form's own window
        ' handle and child controls are released.
        MyBase.Dispose(disposing)
    End Sub
End Class
