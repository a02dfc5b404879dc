' Declares the controls of the Prämie_LV form as WithEvents fields, and a region of class-level
' variables that all of its methods share as working state. The controls include three C1FlexGrid
' grids, C1TextBox and C1DateEdit inputs, combo boxes, check boxes, a two-page tab control, menu
' and toolbar items, file dialogs, and C1PdfDocument and C1XLBook objects. No logic runs here.
' None of the fields has an initializer, so each holds Nothing or its type's default until
' something assigns it. Option Strict Off is needed because many variables below are typed As
' Object or have no type, and late-bound member access and implicit narrowing on them compile only
' with Option Strict Off.
Option Strict Off
Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid.ScrollBars


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Prämie_LV
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.

    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' Each control field here is WithEvents, so handlers can attach to it with Handles clauses.
    ''' Assigning a new instance to one of these fields moves those handlers from the old object to
    ''' the new one.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' PDF document and Excel workbook objects from the C1 libraries. They are fields rather than
    ''' locals, so one instance serves the whole form and keeps its content between uses until it is
    ''' cleared.
    ''' </summary>
    Friend WithEvents C1PdfDocument1 As C1.C1Pdf.C1PdfDocument
    Friend WithEvents C1XLBook1 As C1.C1Excel.C1XLBook
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    ''' <summary>
    ''' Toolbar buttons. Berechnen is a ToolStripButton like the two before it, even though its name
    ''' carries no ToolStrip prefix.
    ''' </summary>
    Friend WithEvents ToolStripButtonNeu As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonSpeichern As System.Windows.Forms.ToolStripButton
    Friend WithEvents Berechnen As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NeuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ÖffnenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SpeichernUnterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' SpeichernUnterToolStripMenuItem and SpeichernUnterToolStripMenuItem1 are two separate menu
    ''' items; only the suffix tells them apart.
    ''' </summary>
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
    ''' <summary>
    ''' Split button whose drop-down items follow it. Items that differ only by a trailing number
    ''' (for example KurzergebnisToolStripMenuItem and KurzergebnisToolStripMenuItem1) are distinct
    ''' controls and need their own handlers.
    ''' </summary>
    Friend WithEvents ToolStripExcel As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents KurzergebnisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BerechnungstableauToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents p As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents KurzergebnisToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BerechnungstableauToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SterbetafelnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnzeigenUndErstellenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Tab control; TabPage1 and TabPage2 are the only page fields declared.
    ''' </summary>
    Friend WithEvents TabC As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' C1TextBox input, like most numeric and text entry fields on this form.
    ''' </summary>
    Friend WithEvents Zins As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents combo5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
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
    ''' <summary>
    ''' Date inputs are C1DateEdit controls; Gebdatum1 and Gebdatum2 form a pair, matching Namen and
    ''' Namen2.
    ''' </summary>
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
    ''' <summary>
    ''' L_Barwert is a plain Windows Forms TextBox, not a C1TextBox, so members specific to
    ''' C1TextBox are not available on it.
    ''' </summary>
    Friend WithEvents L_Barwert As System.Windows.Forms.TextBox
    Friend WithEvents W4 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    ''' <summary>
    ''' Fields ending in b (check1b, GroupBox3b, combo3b, zinsb, combo5b, ALb, Anpassungb,
    ''' Anpassung2b) mirror by name the fields without the suffix. combo6neu and combo6bneu mirror
    ''' combo6 and combo6b.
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
    ''' <summary>
    ''' Höchstdatum and Mindestdatum (below) are both C1DateEdit controls and form a pair of date
    ''' bounds by name.
    ''' </summary>
    Friend WithEvents Höchstdatum As C1.Win.C1Input.C1DateEdit
    Friend WithEvents check3 As System.Windows.Forms.CheckBox
    Friend WithEvents Betrag As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Datum1 As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents W3 As System.Windows.Forms.Label
    Friend WithEvents W2 As System.Windows.Forms.Label
    ''' <summary>
    ''' Minsparrate and Maxsparrate are a matching pair of C1TextBox inputs.
    ''' </summary>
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
    ''' <summary>
    ''' Four separate menu items that share the base name BerechnungstableauPrämieToolStripMenuItem
    ''' and differ only by suffix.
    ''' </summary>
    Friend WithEvents BerechnungstableauPrämieToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BerechnungstableauPrämieToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BerechnungstableauPrämieToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents D1_Kostenb As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents B_Kostenb As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents A_Kostenb As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Combo7b As System.Windows.Forms.ComboBox
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents KurzergebnisToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BerechnungstableauRisikoversicherungToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BerechnungstableauErlebensfallversicherungToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BerechnungstableauPrämieToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem

#Region "Declarations"
    ''' <summary>
    ''' Dim in a class body declares Private instance fields. Every value here outlives the method
    ''' that set it and is shared by all methods and event handlers of the same form, so results of
    ''' one run stay in place until overwritten.
    ''' </summary>
    Dim toolname As String
    ''' <summary>
    ''' A Boolean field, so it starts as False for each new form instance.
    ''' </summary>
    Dim datenänderung As Boolean
    Dim Dateiname As String
    Dim inhalt As String
    ''' <summary>
    ''' Loop counters are form-level rather than local. A method that loops on i and calls another
    ''' method that also uses i will find i changed when the call returns.
    ''' </summary>
    Dim i As Integer
    Dim j As Integer
    Dim z As Integer
    Dim datensatz As Integer
    ''' <summary>
    ''' Date fields with no initializer start at Date.MinValue, which is midnight of 1 January of
    ''' year 1.
    ''' </summary>
    Dim loctoParseExact As Date
    ''' <summary>
    ''' These names have no As clause, so each is Object. Under Option Strict Off, assignments to
    ''' them box values and later uses are late-bound.
    ''' </summary>
    Dim wertalt, comboindexalt, checkindexalt
    Dim tb As TextBox, tk As ComboBox, tc As CheckBox
    ''' <summary>
    ''' Each declarator in this Dim has its own As clause, so every name here is strongly typed:
    ''' Integer, Double or Date.
    ''' </summary>
    Dim Abstand As Integer, hi1 As Double, hi2 As Double, hi3 As Double, x As Date, Hidat1 As Date, Hidat2 As Date, dat1 As Date, dat2 As Date, dat3 As Date, dat4 As Date, dat5 As Date, enddatum As Date, dat20 As Date, dat21 As Date, dat22 As Date, dat23 As Date, dat24 As Date
    ''' <summary>
    ''' In VB.NET a trailing As applies to every untyped name before it, so VEndwert and Barwert are
    ''' both Object. effzi has no type and is Object as well.
    ''' </summary>
    Dim VEndwert, Barwert As Object, T0 As String, TN As String, Meldung As String, Barwertdatum As String, effzi
    ''' <summary>
    ''' br, kumZahlungen, EVI, Geszi and Betragneu all take the final As Object, while Firstdate,
    ''' sprung and fall keep their own types.
    ''' </summary>
    Dim Firstdate As Date, sprung As Integer, fall As Integer, br, kumZahlungen, EVI, Geszi, Betragneu As Object       'br Bruchrest
    ''' <summary>
    ''' Tagwert and Hilfswert are Strings, so they start as Nothing rather than as text.
    ''' </summary>
    Dim anz As Integer, tt As Integer, Tagwert As String, Hilfswert As String    'tt Tanteille der Zahlungsperiode
    Dim beprintingTable As Boolean
    Dim Dynstufen As Integer
    Dim Zeilen As Integer
    ''' <summary>
    ''' Lauftage and Faktor have no As clause and are therefore Object.
    ''' </summary>
    Dim Lauftage
    Dim Faktor
    ''' <summary>
    ''' The Object fields from here on accept any value. Arithmetic on them is resolved at run time,
    ''' and a value that cannot be converted fails only when the arithmetic executes.
    ''' </summary>
    Dim Jahre As Object
    Dim Tage As Object
    Dim Fak As Object
    Dim Al1 As Object
    Dim Al2 As Object
    Dim lx1 As Object
    Dim lx2 As Object
    Dim SuPx As Object
    Dim zi As Object
    Dim Bearbeiten As Integer
    Dim co1 As Integer
    ''' <summary>
    ''' lang and lang2 are untyped and so Object.
    ''' </summary>
    Dim lang
    Dim lang2
    ''' <summary>
    ''' This Dim runs onto the next line after the final comma. Leibrentenbetrag, L1, L2, Ko1 and
    ''' Ko2 all take As Object, and reply and Zwert on the continuation line are Object too.
    ''' </summary>
    Dim Quellverzeichnis As String, Zielverzeichnis As String, datnam As String, Druckfehler As Integer, Leibrentenbetrag, L1, L2, Ko1, Ko2 As Object, it As Integer, TName As String, comb5 As Integer, prompt As String,
    reply, Zwert As Object
    Dim merk As Integer
    Dim abst As Integer
    Dim Kuda As String
    ''' <summary>
    ''' abbruchdatum and da1 are Date fields and start at Date.MinValue until assigned.
    ''' </summary>
    Dim abbruchdatum As Date
    Dim da1 As Date
    ''' <summary>
    ''' The single As Double covers both names, so Prämie and Zielbarwert are each Double and start
    ''' at 0.
    ''' </summary>
    Dim Prämie, Zielbarwert As Double
#End Region
End Class
