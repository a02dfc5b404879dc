' Declares the controls and form-wide working state of a Windows Forms window with date and amount
' inputs, several grids, a note field, toolbar and menu commands, and Excel and PDF export
' components. The constructor builds the controls through InitializeComponent, and Dispose
' releases the component container when the form is disposed. Every control is declared
' WithEvents, so handlers in the partial class can attach to its events with Handles clauses.
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Imports C1.C1Excel
Imports C1.C1Pdf

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Rente_Entnahmedauer
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Anfdatum As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label11 As System.Windows.Forms.Label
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
    ''' <summary>
    ''' BookA and C1PdfDocument1 are non-visual components held by the form for spreadsheet and PDF
    ''' output, alongside the file dialogs declared below.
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
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents PBox As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' Class-level Dim makes these private fields, so they keep their values between event calls
    ''' for the life of the form instance; abbruch starts False, datok starts True and datenänderung
    ''' defaults to False.
    ''' </summary>
    Dim datenänderung As Boolean
    Dim abbruch As Boolean = False
    Dim datok As Boolean = True
    Dim Dateiname, inhalt As String
    Dim i, j, z As Integer
    Dim loctoParseExact As DateTime
    ''' <summary>
    ''' Day-first patterns in .NET custom format syntax, with or without dots and with two- or
    ''' four-digit years; one-digit day or month is allowed only in the dotted forms, so "5.3.2024"
    ''' matches "d.M.yyyy" while an unseparated input such as "050324" needs the two-digit "ddMMyy".
    ''' </summary>
    Dim zulässig() As String = {"ddMMyyyy", "ddMMyy", "dd.MM.yy", "dd.MM.yyyy", "d.M.yyyy", "d.M.yy", "dd.M.yyyy", "dd.M.yy", "d.MM.yyyy", "d.MM.yy"}
    Dim wertalt, comboindexalt, checkindexalt As Object
    Dim tb As TextBox
    Dim tk As ComboBox
    Dim tc As CheckBox
    Dim Abstand As Integer
    ''' <summary>
    ''' fgEff is created by its field initializer when the form is constructed, which runs before
    ''' InitializeComponent, so it is never Nothing even before the designer controls exist.
    ''' </summary>
    Dim fgEff As New C1FlexGrid
    Dim effektivzins, hi1, hi2, hi3 As Double

    Dim startzeile As Integer
    ''' <summary>
    ''' As a Byte, ultimo holds only 0 to 255; assigning a larger value throws an OverflowException
    ''' under Visual Basic's default checked conversions.
    ''' </summary>
    Dim ultimo As Byte

    Dim ant As Integer
    Dim Delta_R, Delta2_R, maxsparrate_R, minsparrate_R As Double
    Dim Dynanz_R As Integer

    Dim lauftage As Integer
    Dim Ko1, Ko2, B1, B2 As Double
    ''' <summary>
    ''' Until assigned, each of these Date fields holds Date.MinValue, the Visual Basic default for
    ''' Date.
    ''' </summary>
    Dim enddatum, enddatum_Alt, enddatumU, enddatumO As Date

    Dim kontostandU, KontostandO As Double
    Dim KStU, KSTO As Integer

    ''' <summary>
    ''' InitializeComponent must run before any control field is touched, because until then every
    ''' WithEvents control above is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is disposed only on an explicit Dispose call, not during finalization, and
        ' only when a container was actually created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' MyBase.Dispose runs in every case so the Form base class still releases its window
        ' handle and child controls.
        MyBase.Dispose(disposing)
    End Sub
End Class
