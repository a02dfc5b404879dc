' Declares the designer half of a Windows Forms window. It holds the window's C1 text boxes, flex
' grids, tool and menu strips, status strip, Excel book, PDF document and file dialogs, along with
' private working fields for dates, edit tracking and calculation values. The constructor has to
' call InitializeComponent before any control is used, because that call creates and wires them.
' Dispose releases what the components container holds and then hands over to the base form's
' cleanup.
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Imports Microsoft.Win32

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Rente_Rate
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents allows Handles clauses in the partial class to attach to these controls' events,
    ''' and Friend makes them reachable from anywhere in the same assembly.
    ''' </summary>
    Friend WithEvents Anfvermögen As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents fgzins As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents fgV As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Notiz As C1.Win.C1Input.C1TextBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonNeu As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonSpeichern As System.Windows.Forms.ToolStripButton
    Friend WithEvents Berechnen As System.Windows.Forms.ToolStripButton
    Friend WithEvents p As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents PDF_Export As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NeuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ÖffnenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SpeichernUnterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpeichernUnterToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DruckenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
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
    Friend WithEvents ANKap As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents PBox As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' Start values are datenänderung False (the Boolean default), abbruch False and datok True.
    ''' </summary>
    Dim datenänderung As Boolean
    Dim abbruch As Boolean = False
    Dim datok As Boolean = True
    Dim Dateiname As String
    Dim inhalt As String

    ''' <summary>
    ''' Class-level counters rather than locals, so any method that uses i, j or z shares the same
    ''' values with every other method that uses them.
    ''' </summary>
    Dim i As Integer
    Dim j As Integer
    Dim z As Integer

    Dim loctoParseExact As Date

    ''' <summary>
    ''' Accepted day-month-year patterns, with and without dots, with two- or four-digit years and
    ''' one- or two-digit day and month; for example "1.2.24" fits "d.M.yy" and "01022024" fits
    ''' "ddMMyyyy".
    ''' </summary>
    Dim zulässig As String() = { _
        "ddMMyyyy", _
        "ddMMyy", _
        "dd.MM.yy", _
        "dd.MM.yyyy", _
        "d.M.yyyy", _
        "d.M.yy", _
        "dd.M.yyyy", _
        "dd.M.yy", _
        "d.MM.yyyy", _
        "d.MM.yy" _
    }

    ''' <summary>
    ''' Declared without a type, so each holds an Object and any comparison with it is late-bound.
    ''' </summary>
    Dim wertalt
    Dim comboindexalt
    Dim checkindexalt

    Dim tb As System.Windows.Forms.TextBox
    Dim tk As System.Windows.Forms.ComboBox
    Dim tc As System.Windows.Forms.CheckBox

    Dim Abstand As Integer
    ''' <summary>
    ''' Field initializers run before the constructor body, so fgEff exists before
    ''' InitializeComponent is called; it is not placed in the components container.
    ''' </summary>
    Private fgEff As New C1FlexGrid

    Dim effektivzins As Double
    Dim hi1 As Double
    Dim hi2 As Double
    Dim hi3 As Double
    Dim Betrag As Double
    Dim startzeile As Integer
    ''' <summary>
    ''' As a Byte, ultimo only takes 0 to 255; assigning a value outside that range raises an
    ''' OverflowException while overflow checking is on.
    ''' </summary>
    Dim ultimo As Byte
    Dim ant As Integer
    Dim Delta_R As Double
    Dim Delta2_R As Double
    Dim Dynanz_R As Integer
    Dim maxsparrate_R As Double
    Dim minsparrate_R As Double
    Dim lauftage As Integer
    Dim Ko1 As Double
    Dim Ko2 As Double
    Dim B1 As Double
    Dim B2 As Double

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False on the finalizer path, and then the managed components are left
        ' alone; the null test handles a form that never created a container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form's Dispose runs on both paths, so its own resources are released whatever
        ' disposing is.
        MyBase.Dispose(disposing)
    End Sub
End Class
