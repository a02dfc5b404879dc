' Declares the Leibrente form's controls and the form-wide working state, and supplies its
' construction and disposal. The constructor runs InitializeComponent, which builds the controls
' held in the WithEvents fields; those fields have no initializers, so they stay Nothing until
' that call returns and nothing may touch them earlier. The plain Dim fields after the controls
' are private to the form and keep their values between event handlers, so every method of the
' class reads and writes the same dates, counters, arrays and Object values. Dispose releases the
' components container and then hands off to the Form base class.
Imports System
Imports System.ComponentModel
Imports System.Drawing.Graphics

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Leibrente
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The dialogs, image list, help provider and tooltip are components rather than visible
    ''' controls. WithEvents lets methods bind to their events through Handles clauses, and
    ''' assigning a new object to such a field moves those bindings to the new object.
    ''' </summary>
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' The PDF document and Excel workbook are held as fields, so one instance of each lives as
    ''' long as the form does.
    ''' </summary>
    Friend WithEvents C1PdfDocument1 As C1.C1Pdf.C1PdfDocument
    Friend WithEvents C1XLBook1 As C1.C1Excel.C1XLBook
    ''' <summary>
    ''' Toolbar buttons and menu items are separate objects even where their captions suggest the
    ''' same action, so each needs its own handler binding.
    ''' </summary>
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonNeu As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonSpeichern As System.Windows.Forms.ToolStripButton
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
    Friend WithEvents EG As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ToolStripExcel As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents KurzergebnisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BerechnungstableauToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents p As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents KurzergebnisToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BerechnungstableauToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SterbetafelnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnzeigenUndErstellenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A tab control with two pages, TabPage1 and TabPage2, hosts the input group boxes.
    ''' </summary>
    Friend WithEvents TabC As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Numeric inputs use C1TextBox and date inputs use C1DateEdit rather than the plain Windows
    ''' Forms controls.
    ''' </summary>
    Friend WithEvents Zins As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents combo5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Stichtag As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents check8 As System.Windows.Forms.CheckBox
    Friend WithEvents Combo10 As System.Windows.Forms.ComboBox
    Friend WithEvents Notiz As System.Windows.Forms.RichTextBox
    Friend WithEvents Höchstdatum As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Mindestdatum As C1.Win.C1Input.C1DateEdit
    Friend WithEvents check3 As System.Windows.Forms.CheckBox
    Friend WithEvents check2 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents W3 As System.Windows.Forms.Label
    Friend WithEvents W2 As System.Windows.Forms.Label
    Friend WithEvents Minsparrate As C1.Win.C1Input.C1TextBox
    Friend WithEvents Maxsparrate As C1.Win.C1Input.C1TextBox
    Friend WithEvents DynAnz As C1.Win.C1Input.C1TextBox
    Friend WithEvents check5 As System.Windows.Forms.CheckBox
    Friend WithEvents check6 As System.Windows.Forms.CheckBox
    Friend WithEvents check7 As System.Windows.Forms.CheckBox
    Friend WithEvents W1 As System.Windows.Forms.Label
    Friend WithEvents Delta2 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Delta As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Anzahl As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents check4 As System.Windows.Forms.CheckBox
    Friend WithEvents Betrag As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents combo2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Datum1 As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents check1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents combo6b As System.Windows.Forms.ComboBox
    Friend WithEvents Anpassung2 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents combo6 As System.Windows.Forms.ComboBox
    Friend WithEvents Anpassung As C1.Win.C1Input.C1TextBox
    Friend WithEvents combo3 As System.Windows.Forms.ComboBox
    Friend WithEvents Namen2 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Gebdatum2 As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Namen As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Gebdatum1 As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents combo1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Ergbox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Matrix, fgG and fgT are C1FlexGrid grids; together with fgSpeich further down, the form
    ''' holds several grids of this type.
    ''' </summary>
    Friend WithEvents Matrix As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Ergbox2 As System.Windows.Forms.GroupBox
    Friend WithEvents fgG As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents L_Barwert As System.Windows.Forms.TextBox
    Friend WithEvents W4 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    ''' <summary>
    ''' Many controls from here on carry a b suffix and match an earlier control of the same type,
    ''' for example check1/check1b, check2/check2b, Betrag/Betragb, Notiz/Notizb and combo2/combo2b.
    ''' </summary>
    Friend WithEvents check1b As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3b As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents combo6bneu As System.Windows.Forms.ComboBox
    Friend WithEvents Anpassung2b As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents combo6neu As System.Windows.Forms.ComboBox
    Friend WithEvents Anpassungb As C1.Win.C1Input.C1TextBox
    Friend WithEvents combo3b As System.Windows.Forms.ComboBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents ALa As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents combo1b As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents comboV As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents MaxJahre As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents MinJahre As C1.Win.C1Input.C1TextBox
    Friend WithEvents Notizb As System.Windows.Forms.RichTextBox
    Friend WithEvents check3b As System.Windows.Forms.CheckBox
    Friend WithEvents check2b As System.Windows.Forms.CheckBox
    Friend WithEvents Betragb As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents combo2b As System.Windows.Forms.ComboBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents zinsb As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents combo5b As System.Windows.Forms.ComboBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents ALb As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Aufschubjahre As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents GebJahr As C1.Win.C1Input.C1TextBox
    Friend WithEvents combo11 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Berechnen, PDF_Export and ToolStripExcel are split buttons, which raise a click for the
    ''' button face and separate clicks for each drop-down item.
    ''' </summary>
    Friend WithEvents Berechnen As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents BarwertZumBewertungsstichtagToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BarwerttabelleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents fgT As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents PDF_Export As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents KurzergebnisToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BerechnungstableauToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PBox As System.Windows.Forms.PictureBox
    Friend WithEvents KurzergebnisToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BerechnungstableauToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Class-level Dim fields are Private and start as Nothing for strings, False for Booleans and
    ''' zero for numbers unless an initializer is given.
    ''' </summary>
    Dim toolname, Dateiname, inhalt As String
    Dim datenänderung As Boolean
    ''' <summary>
    ''' abbruch starts False and datok starts True, so both hold defined values before any handler
    ''' first runs.
    ''' </summary>
    Dim abbruch As Boolean = False
    Private datok As Boolean = True
    Dim loctoParseExact As Date

    ''' <summary>
    ''' Custom day-first date patterns, from eight or six unseparated digits (ddMMyyyy, ddMMyy) to
    ''' dotted forms that accept one- or two-digit day and month with either two- or four-digit
    ''' years. For example, d.M.yyyy accepts a one-digit day and month, while dd.MM.yyyy requires
    ''' two digits for each.
    ''' </summary>
    Dim zulässig() As String = {"ddMMyyyy", "ddMMyy", "dd.MM.yy", "dd.MM.yyyy", "d.M.yyyy", "d.M.yy", "dd.M.yyyy", "dd.M.yy", "d.MM.yyyy", "d.MM.yy"}

    ''' <summary>
    ''' These hold values of any type as Object, so comparisons and arithmetic on them are resolved
    ''' by late binding at run time rather than checked at compile time.
    ''' </summary>
    Dim wertalt, comboindexalt, checkindexalt As Object
    Dim tb As TextBox
    Dim tk As ComboBox
    Dim tc As CheckBox
    Dim Abstand As Integer
    Dim hi1, hi2, hi3 As Double
    ''' <summary>
    ''' Date fields with no assignment hold Date.MinValue, not Nothing, so a test for an unset date
    ''' must compare against that value.
    ''' </summary>
    Dim x, Hidat1, Hidat2, dat1, dat2, dat3, dat4, dat5 As Date
    Dim enddatum, dat20, dat21, dat22, dat23, dat24 As Date
    ''' <summary>
    ''' Object fields that carry amounts, such as Barwert and kumZahlungen, are boxed when assigned,
    ''' and arithmetic on them goes through the Visual Basic runtime's late-bound operators.
    ''' </summary>
    Dim VEndwert, Barwert As Object
    Dim T0, TN, Meldung, Barwertdatum As String
    Dim effzi As Object
    Dim Firstdate As Date
    Dim sprung, fall As Integer
    Dim br, kumZahlungen As Object
    Dim EVI, Geszi, Betragneu As Object
    Dim anz As Integer
    ''' <summary>
    ''' Being fields, these counters are shared by every method of the form and keep their last
    ''' value between calls. A method that changes one while another method is still using it
    ''' overwrites that value.
    ''' </summary>
    Dim tt, i, j, z, y, c As Integer
    Dim datensatz As Integer
    Dim Tagwert, Hilfswert As String
    Dim beprintingTable As Boolean
    ''' <summary>
    ''' An upper bound of 25 gives 26 slots, indexed 0 to 25.
    ''' </summary>
    Dim Listarray(25) As Object
    Dim Dynstufen, Zeilen As Integer
    Dim kumBarwert, Lauftage, Faktor As Object
    ''' <summary>
    ''' Each array has upper bound 115, giving 116 entries indexed 0 to 115. The Object arrays start
    ''' filled with Nothing, while the Long arrays P1 and P2 start filled with zero.
    ''' </summary>
    Dim ÜberlebensmatrixP1(115) As Object
    Dim ÜberlebensmatrixP2(115) As Object
    Dim Jahre, Tage, Fak, Al1, Al2, lx1, lx2, SuPx, zi As Object
    Dim P1(115) As Long
    Dim P2(115) As Long
    Dim Bearbeiten, co1 As Integer
    Dim lang, lang2 As Object
    Dim Quellverzeichnis, Zielverzeichnis, datnam As String
    Dim Druckfehler As Integer
    Dim Leibrentenbetrag, L1, L2, Ko1, Ko2 As Object
    Dim it, comb5, merk As Integer
    Dim TName As String
    Dim prompt As String
    Dim monatsende As Boolean
    Dim reply, Zwert As Object
    ''' <summary>
    ''' Starting at 1 makes the factor neutral when it multiplies a size before any other value is
    ''' set.
    ''' </summary>
    Dim Fak_zoom As Double = 1
    ''' <summary>
    ''' This grid is created by its initializer, which Visual Basic runs after the base constructor
    ''' and before InitializeComponent, so it already exists when the designer code runs. It is not
    ''' stored in the components container.
    ''' </summary>
    Dim fgSpeich As New C1.Win.C1FlexGrid.C1FlexGrid
    ''' <summary>
    ''' Starts False, so no table calculation is flagged until code sets it.
    ''' </summary>
    Dim Barwerttabelle_rechnen As Boolean = False

    ''' <summary>
    ''' All control construction, property setup and event wiring happen inside InitializeComponent,
    ''' so any setup code added to this constructor must come after that call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer created nothing that needs the container, and
        ' AndAlso skips the call in that case. On the finalizer path (disposing False) managed
        ' components are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This line sits outside the If, so it runs for both values of disposing and lets the Form
        ' base class release its window handle and child controls.
        MyBase.Dispose(disposing)
    End Sub
End Class
