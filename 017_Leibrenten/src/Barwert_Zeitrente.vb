' Declares the designer-owned half of a Windows Forms window whose caption text is held in
' toolname, with its menu, status strip, FlexGrid, date input, PDF and Excel objects and the
' form-wide working fields. The constructor builds the controls, and Dispose releases what the
' designer container tracks. Working values are instance fields rather than locals, so they carry
' state from one event handler to the next and between calculation runs on the same form.
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports C1.Win
Imports System.Drawing.Printing
Imports C1.Win.C1Input
Imports System.Math

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Barwert_Zeitrente
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first, because until it does every WithEvents control field
    ''' below is Nothing; code that touches a control has to come after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose, when disposing is True, and not
        ' from the finalizer, where managed objects may already be gone. The Nothing check covers
        ' a form whose container was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in both cases, so the window handle is freed even when components
        ' holds nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach through Handles clauses, and reassigning one of these fields
    ''' moves those handlers from the old object to the new one.
    ''' </summary>
    Friend WithEvents BeendenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BearbeitenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RückgängigToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AusschneidenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EinfügenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HilfeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sst As System.Windows.Forms.StatusStrip
    Friend WithEvents TTs As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents BookA As C1.C1Excel.C1XLBook
    Friend WithEvents C1PdfDocument1 As C1.C1Pdf.C1PdfDocument
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents EG As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents PBox As System.Windows.Forms.PictureBox
    Friend WithEvents Ende_Datum As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents PDF_Export As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents KurzergebnisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BerechnungstableauToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripExcel As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents KurzergebnisToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BerechnungstableauToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents p As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents KurzergebnisToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BerechnungstableauToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Berechnen As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents BarwertZumBewertungsstichtagToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BarwerttabelleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

#Region " Variablen "
    Dim toolname As String = "Barwert einer Zeitrente "
    Dim datenänderung As Boolean
    Dim abbruch As Boolean = False
    Dim datok As Boolean = True
    Dim Dateiname As String
    Dim inhalt As String
    ''' <summary>
    ''' Because these counters are fields, they keep their last value after a method returns and are
    ''' shared by every method of the form.
    ''' </summary>
    Dim i, j, z As Integer
    Dim loctoParseExact As Date
    ''' <summary>
    ''' In every pattern the day comes before the month. The list covers eight or six digits without
    ''' separators, and dotted forms with a one- or two-digit day and month and a two- or four-digit
    ''' year; for example, d.M.yy takes a one-digit day and month.
    ''' </summary>
    Dim zulässig() As String = {"ddMMyyyy", _
                                 "ddMMyy", _
                                 "dd.MM.yy", _
                                 "dd.MM.yyyy", _
                                 "d.M.yyyy", _
                                 "d.M.yy", _
                                 "dd.M.yyyy", _
                                 "dd.M.yy", _
                                 "d.MM.yyyy", _
                                 "d.MM.yy"}
    Dim wertalt As Object
    Dim comboindexalt As Object
    Dim checkindexalt As Object
    Dim tb As TextBox
    Dim tk As ComboBox
    Dim tc As CheckBox
    Dim Abstand As Integer
    ''' <summary>
    ''' The New initializer runs before the constructor body, so this grid exists before
    ''' InitializeComponent and apart from the designer-created EG.
    ''' </summary>
    Dim fg2 As New C1.Win.C1FlexGrid.C1FlexGrid
    Dim effektivzins As Double
    Dim hi1, hi2, hi3 As Double
    Dim startzeile As Integer
    ''' <summary>
    ''' Byte limits this value to the range 0 through 255.
    ''' </summary>
    Dim ultimo As Byte
    Dim ant As Integer
    Dim Delta_R, Delta2_R As Double
    Dim Dynanz_R As Integer
    Dim maxsparrate_R As Double
    Dim minsparrate_R As Double
    Dim lauftage As Integer
    Dim Ko1, Ko2 As Double
    Dim B1, B2 As Double
    Dim enddatum As Date
    Dim enddatum_Alt As Date 'wird beim Laden einer Datei mit Ultimokorrektur benötigt
    Dim enddatumU As Date
    Dim enddatumO As Date
    Dim kontostandU As Double
    Dim KontostandO As Double
    Dim KStU As Integer
    Dim KSTO As Integer
    Dim Bar_wert As Double
    Dim Tableau_Zeigen As Boolean
    Dim Barwerttabelle_rechnen As Boolean
    Dim monatsende As Boolean

#End Region
End Class
