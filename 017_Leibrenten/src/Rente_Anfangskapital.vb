' Declares a Windows Forms dialog: its menus, toolbar, grids, input boxes, export components and a
' set of form-level working fields for dates, rates and intermediate values. The constructor
' builds the controls through InitializeComponent, and Dispose releases the designer's component
' container before handing off to the base form. All fields are private to the instance, so any
' code sharing this partial class reads and writes the same state.
Imports System.Globalization.CultureInfo
Imports C1.C1Excel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Rente_Anfangskapital
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents control field stays Nothing
    ''' until it assigns them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is only set when the designer adds non-visual components, so it can be
        ' Nothing; releasing it only when disposing is True keeps finalizer-driven calls from
        ' touching other managed objects.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths, so the form's own handle and child controls are
        ' released even when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls, and assigning a new instance to a
    ''' field moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents Anfdatum As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label11 As System.Windows.Forms.Label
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
    ''' <summary>
    ''' Two Excel books and two PDF documents are declared, and each is an independent instance with
    ''' its own contents.
    ''' </summary>
    Friend WithEvents BookA As C1.C1Excel.C1XLBook
    Friend WithEvents C1PdfDocument1 As C1.C1Pdf.C1PdfDocument
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents EG As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ANKap As C1.Win.C1Input.C1TextBox
    Friend WithEvents label78 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents C1XLBook1 As C1.C1Excel.C1XLBook
    Friend WithEvents C1PdfDocument2 As C1.C1Pdf.C1PdfDocument
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents PBox As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' A Boolean field starts as False until code sets it; abbruch and datok below are given
    ''' explicit starting values of False and True.
    ''' </summary>
    Dim datenänderung As Boolean
    Dim abbruch As Boolean = False
    Dim datok As Boolean = True

    Dim Dateiname As String
    Dim inhalt As String
    Dim i As Integer
    Dim j As Integer
    Dim z As Integer
    Dim loctoParseExact As DateTime
    ''' <summary>
    ''' Date patterns differ in separators, day and month width and year length: "05032021" fits
    ''' ddMMyyyy, while "5.3.21" fits d.M.yy.
    ''' </summary>
    Dim zulässig() As String = {"ddMMyyyy", "ddMMyy", "dd.MM.yy", "dd.MM.yyyy", "d.M.yyyy", "d.M.yy", "dd.M.yyyy", "dd.M.yy", "d.MM.yyyy", "d.MM.yy"}
    ''' <summary>
    ''' Typed as Object, these three can hold a value of any type, and they are Nothing until
    ''' assigned.
    ''' </summary>
    Dim wertalt As Object
    Dim comboindexalt As Object
    Dim checkindexalt As Object

    ''' <summary>
    ''' These references start as Nothing and must be assigned before their members are used.
    ''' </summary>
    Dim tb As System.Windows.Forms.TextBox
    Dim tk As System.Windows.Forms.ComboBox
    Dim tc As System.Windows.Forms.CheckBox
    Dim Abstand As Integer
    ''' <summary>
    ''' This grid is created along with the form, and the code shown never adds it to any control
    ''' collection.
    ''' </summary>
    Dim fgEff As New C1.Win.C1FlexGrid.C1FlexGrid

    Dim effektivzins As Double
    Dim hi1 As Double
    Dim hi2 As Double
    Dim hi3 As Double

    Dim startzeile As Integer

    ''' <summary>
    ''' As a Byte, ultimo only holds whole values from 0 to 255, and any assignment outside that
    ''' range raises an overflow error.
    ''' </summary>
    Dim ultimo As Byte
    Dim ant As Integer

    Dim Delta_R As Double
    Dim Delta2_R As Double
    Dim Dynanz_R As Integer
    Dim maxsparrate_R As Double
    Dim minsparrate_R As Double
    ''' <summary>
    ''' The Integer and Double fields below all start at zero until assigned.
    ''' </summary>
    Dim lauftage As Integer
    Dim Ko1 As Double
    Dim Ko2 As Double
    Dim B1 As Double
    Dim B2 As Double
    Dim anfvermögen As Double
End Class
