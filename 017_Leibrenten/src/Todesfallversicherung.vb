' Declares the state of a Windows Forms window: the controls and components it hosts, held as
' Friend WithEvents fields, and a large set of private working fields that its methods can share
' between calls. Construction runs the base Form constructor, then the field initializers, then
' InitializeComponent, in that fixed order. Dispose releases the designer's component container
' only during managed cleanup and then always hands off to the base form. Option Strict Off lets
' the many Object-typed fields below be used with late binding and implicit narrowing conversions
' instead of explicit casts.
Option Strict Off
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Todesfallversicherung
   Inherits System.Windows.Forms.Form

   'Required by the Windows Form Designer
   Private components As System.ComponentModel.IContainer

   ''' <summary>
   ''' WithEvents fields allow handlers to be bound with Handles clauses; assigning a new object to
   ''' such a field moves those handlers to the new object and detaches them from the old one. Each
   ''' field stays Nothing until something assigns it.
   ''' </summary>
   Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
   Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
   Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
   Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
   Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
   ''' <summary>
   ''' Component fields for PDF and Excel output from the ComponentOne libraries, declared like the
   ''' controls so they can raise events through Handles clauses.
   ''' </summary>
   Friend WithEvents C1PdfDocument1 As C1.C1Pdf.C1PdfDocument
   Friend WithEvents C1XLBook1 As C1.C1Excel.C1XLBook
   Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
   Friend WithEvents ToolStripButtonNeu As System.Windows.Forms.ToolStripButton
   Friend WithEvents ToolStripButtonSpeichern As System.Windows.Forms.ToolStripButton
   Friend WithEvents Berechnen As System.Windows.Forms.ToolStripButton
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
   ''' Declared as a ComponentOne FlexGrid, the same grid type as Matrix and fgG further down and
   ''' the private fgSpeich field.
   ''' </summary>
   Friend WithEvents EG As C1.Win.C1FlexGrid.C1FlexGrid
   Friend WithEvents ToolStripExcel As System.Windows.Forms.ToolStripSplitButton
   Friend WithEvents KurzergebnisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
   Friend WithEvents BerechnungstableauToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
   Friend WithEvents p As System.Windows.Forms.ToolStripSplitButton
   Friend WithEvents KurzergebnisToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
   Friend WithEvents BerechnungstableauToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
   Friend WithEvents SterbetafelnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
   Friend WithEvents AnzeigenUndErstellenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
   Friend WithEvents TabC As System.Windows.Forms.TabControl
   Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
   Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
   Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
   ''' <summary>
   ''' Numeric and date entry fields use ComponentOne C1TextBox and C1DateEdit controls rather than
   ''' plain TextBox, while L_Barwert and A_Betrag below are plain TextBox controls.
   ''' </summary>
   Friend WithEvents Zins As C1.Win.C1Input.C1TextBox
   Friend WithEvents Label23 As System.Windows.Forms.Label
   Friend WithEvents Label24 As System.Windows.Forms.Label
   Friend WithEvents combo5 As System.Windows.Forms.ComboBox
   Friend WithEvents Label22 As System.Windows.Forms.Label
   Friend WithEvents Stichtag As C1.Win.C1Input.C1DateEdit
   Friend WithEvents Label18 As System.Windows.Forms.Label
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
   Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
   Friend WithEvents Namen As C1.Win.C1Input.C1TextBox
   Friend WithEvents Label2 As System.Windows.Forms.Label
   Friend WithEvents Gebdatum1 As C1.Win.C1Input.C1DateEdit
   Friend WithEvents Label11 As System.Windows.Forms.Label
   Friend WithEvents combo1 As System.Windows.Forms.ComboBox
   Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
   Friend WithEvents Ergbox1 As System.Windows.Forms.GroupBox
   Friend WithEvents Matrix As C1.Win.C1FlexGrid.C1FlexGrid
   Friend WithEvents Ergbox2 As System.Windows.Forms.GroupBox
   Friend WithEvents fgG As C1.Win.C1FlexGrid.C1FlexGrid
   Friend WithEvents L_Barwert As System.Windows.Forms.TextBox
   Friend WithEvents Label25 As System.Windows.Forms.Label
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
   Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
   Friend WithEvents zinsb As C1.Win.C1Input.C1TextBox
   Friend WithEvents Label31 As System.Windows.Forms.Label
   Friend WithEvents Label32 As System.Windows.Forms.Label
   Friend WithEvents combo5b As System.Windows.Forms.ComboBox
   Friend WithEvents Label33 As System.Windows.Forms.Label
   Friend WithEvents Label28 As System.Windows.Forms.Label
   Friend WithEvents ALb As C1.Win.C1Input.C1TextBox
   Friend WithEvents Label29 As System.Windows.Forms.Label
   Friend WithEvents Label1 As System.Windows.Forms.Label
   Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
   Friend WithEvents Combo10 As System.Windows.Forms.ComboBox
   Friend WithEvents Höchstdatum As C1.Win.C1Input.C1DateEdit
   Friend WithEvents check3 As System.Windows.Forms.CheckBox
   Friend WithEvents Betrag As C1.Win.C1Input.C1TextBox
   Friend WithEvents Label10 As System.Windows.Forms.Label
   Friend WithEvents Datum1 As C1.Win.C1Input.C1DateEdit
   Friend WithEvents Label8 As System.Windows.Forms.Label
   Friend WithEvents Notiz As System.Windows.Forms.RichTextBox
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
   Friend WithEvents Mindestdatum As C1.Win.C1Input.C1DateEdit
   Friend WithEvents check2 As System.Windows.Forms.CheckBox
   Friend WithEvents check8 As System.Windows.Forms.CheckBox
   Friend WithEvents check4 As System.Windows.Forms.CheckBox
   Friend WithEvents combo2 As System.Windows.Forms.ComboBox
   Friend WithEvents Label5 As System.Windows.Forms.Label
   Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
   Friend WithEvents Label39 As System.Windows.Forms.Label
   Friend WithEvents GebJahr As C1.Win.C1Input.C1TextBox
   Friend WithEvents Label19 As System.Windows.Forms.Label
   Friend WithEvents ALa As C1.Win.C1Input.C1TextBox
   Friend WithEvents Label6 As System.Windows.Forms.Label
   Friend WithEvents combo1b As System.Windows.Forms.ComboBox
   Friend WithEvents Label20 As System.Windows.Forms.Label
   Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
   Friend WithEvents Notizb As System.Windows.Forms.RichTextBox
   Friend WithEvents Label9 As System.Windows.Forms.Label
   Friend WithEvents Label38 As System.Windows.Forms.Label
   Friend WithEvents Label37 As System.Windows.Forms.Label
   Friend WithEvents Aufschubjahre As C1.Win.C1Input.C1TextBox
   Friend WithEvents Label35 As System.Windows.Forms.Label
   Friend WithEvents MaxJahre As C1.Win.C1Input.C1TextBox
   Friend WithEvents check3b As System.Windows.Forms.CheckBox
   Friend WithEvents Betragb As C1.Win.C1Input.C1TextBox
   Friend WithEvents MinJahre As C1.Win.C1Input.C1TextBox
   Friend WithEvents comboV As System.Windows.Forms.ComboBox
   Friend WithEvents combo2b As System.Windows.Forms.ComboBox
   Friend WithEvents check2b As System.Windows.Forms.CheckBox
   Friend WithEvents PDF_Export As System.Windows.Forms.ToolStripSplitButton
   Friend WithEvents KurzergebnisToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
   Friend WithEvents BerechnungstableauToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
   Friend WithEvents W4 As System.Windows.Forms.Label
   Friend WithEvents A_Betrag As System.Windows.Forms.TextBox
   Friend WithEvents W5 As System.Windows.Forms.Label
   Friend WithEvents Label30 As System.Windows.Forms.Label
   Friend WithEvents combo11 As System.Windows.Forms.ComboBox
   Friend WithEvents PBox As System.Windows.Forms.PictureBox
   Friend WithEvents KurzergebnisToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
   Friend WithEvents BerechnungstableauToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem

   ''' <summary>
   ''' Private working fields start at their type defaults (Nothing, False, 0 or the minimum Date)
   ''' unless given an initializer, so any method reading them before another assigns them sees
   ''' those defaults.
   ''' </summary>
   Private toolname As String
   Private datenänderung As Boolean
   ''' <summary>
   ''' abbruch starts False and datok starts True explicitly, so both hold a defined state from
   ''' construction onward.
   ''' </summary>
   Private abbruch As Boolean = False
   Private datok As Boolean = True
   Private Dateiname As String
   Private inhalt As String
   Private i As Integer
   Private j As Integer
   Private z As Integer
   Private datensatz As Integer
   Private loctoParseExact As Date
   ''' <summary>
   ''' New String(9) sets the upper bound to 9, giving ten format patterns at indices 0 through 9.
   ''' An array like this suits the Date.ParseExact overload that takes a string array and accepts
   ''' input matching any one pattern. For example, "31122020" fits ddMMyyyy, "311220" fits ddMMyy
   ''' and "1.2.2020" fits d.M.yyyy. For the two-digit yy patterns, the calendar's two-digit-year
   ''' rule picks the century.
   ''' </summary>
   Private zulässig() As String = New String(9) {"ddMMyyyy", "ddMMyy", "dd.MM.yy", "dd.MM.yyyy", "d.M.yyyy", _
                                                 "d.M.yy", "dd.M.yyyy", "dd.M.yy", "d.MM.yyyy", "d.MM.yy"}

   ''' <summary>
   ''' Typed as Object so they can hold a value of any type; under Option Strict Off, comparing or
   ''' converting them is resolved at run time.
   ''' </summary>
   Private wertalt As Object
   Private comboindexalt As Object
   Private checkindexalt As Object
   Private tb As TextBox
   Private tk As ComboBox
   Private tc As CheckBox
   Private Abstand As Integer
   ''' <summary>
   ''' Double helper values, kept separate from the Object-typed fields so arithmetic on them is
   ''' early-bound.
   ''' </summary>
   Private hi1 As Double
   Private hi2 As Double
   Private hi3 As Double
   Private x As Date
   Private Hidat1 As Date
   Private Hidat2 As Date
   Private dat1 As Date
   Private dat2 As Date
   Private dat3 As Date
   Private dat4 As Date
   Private dat5 As Date
   Private enddatum As Date
   Private dat20 As Date
   Private dat21 As Date
   Private dat22 As Date
   Private dat23 As Date
   Private dat24 As Date
   ''' <summary>
   ''' Object-typed values like these defer operator and conversion choices to run time; a String in
   ''' one of them can be converted implicitly during arithmetic, and a conversion that fails throws
   ''' at run time rather than at compile time.
   ''' </summary>
   Private VEndwert As Object
   Private Barwert As Object
   Private T0 As String
   Private TN As String
   Private Meldung As String
   Private Barwertdatum As String
   Private effzi As Object
   Private Firstdate As Date
   Private sprung As Integer
   Private fall As Integer
   Private br As Object
   Private kumZahlungen As Object
   Private EVI As Object
   Private Geszi As Object
   Private Betragneu As Object
   Private anz As Integer
   Private tt As Integer
   Private Tagwert As String
   Private Hilfswert As String
   Private beprintingTable As Boolean
   ''' <summary>
   ''' Visual Basic array declarations give the upper bound, so Listarray has 26 elements, indices 0
   ''' through 25.
   ''' </summary>
   Private Listarray(25) As Object
   Private Dynstufen As Integer
   Private Zeilen As Integer
   Private kumBarwert As Object
   Private Lauftage As Object
   Private Faktor As Object
   ''' <summary>
   ''' Each matrix has 116 Object elements, indices 0 through 115; an index outside that range
   ''' throws IndexOutOfRangeException.
   ''' </summary>
   Private ÜberlebensmatrixP1(115) As Object
   Private ÜberlebensmatrixP2(115) As Object
   Private Jahre As Object
   Private Tage As Object
   Private Fak As Object
   Private Al1 As Object
   Private Al2 As Object
   Private lx1 As Object
   Private lx2 As Object
   Private SuPx As Object
   Private zi As Object
   Private P1(115) As Long
   Private P2(115) As Long

   Private Bearbeiten As Integer
   Private co1 As Integer
   Private lang As Object
   Private lang2 As Object
   Private Quellverzeichnis As String
   Private Zielverzeichnis As String
   Private datnam As String
   Private Druckfehler As Integer
   Private Leibrentenbetrag As Object
   Private L1 As Object
   Private L2 As Object
   Private Ko1 As Object
   Private Ko2 As Object
   Private it As Integer
   Private TName As String
   Private comb5 As Integer
   Private prompt As String
   Private monatsende As Boolean
   Private reply As Object
   Private Zwert As Object

   ''' <summary>
   ''' Initialized to 1 rather than the Double default of 0.
   ''' </summary>
   Private Fak_zoom As Double = 1
   ''' <summary>
   ''' Created by the field initializer when the form object is constructed, before
   ''' InitializeComponent runs, so this reference is never Nothing during the form's lifetime
   ''' unless reassigned.
   ''' </summary>
   Private fgSpeich As New C1.Win.C1FlexGrid.C1FlexGrid
   Private merk As Integer
   Private abst As Integer
   Private Kuda As String
   Private abbruchdatum As Date
   Private da1 As Date
#Region "Windows  Form Designer generated code "
   ''' <summary>
   ''' Visual Basic runs field initializers such as fgSpeich and zulässig after MyBase.New returns
   ''' and before the rest of this constructor body, so they are already set when
   ''' InitializeComponent executes.
   ''' </summary>
   Public Sub New()
      ' The base Form constructor must run first so the inherited form state exists before this
      ' class's initializers and InitializeComponent touch it.
      MyBase.New()
      InitializeComponent()
   End Sub

   'Form overrides dispose to clean up the component list.
   <System.Diagnostics.DebuggerNonUserCode()> _
   Protected Overrides Sub Dispose(ByVal disposing As Boolean)
      ' AndAlso short-circuits, so components is not dereferenced when no container was created;
      ' disposing the container disposes every component registered in it.
      If disposing AndAlso components IsNot Nothing Then
         components.Dispose()
      End If
      ' Always called last, whatever disposing is, so the base form can release its window handle
      ' and child controls after this class has cleaned up.
      MyBase.Dispose(disposing)
   End Sub
#End Region
End Class
