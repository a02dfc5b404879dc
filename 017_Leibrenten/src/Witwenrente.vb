' Defines the designer-held part of a Windows Forms window. Its fields hold the menu and toolbar
' items, a two-tab input area with text, date, combo and check boxes, three C1FlexGrid grids, file
' dialogs and the PDF and Excel components. It also holds a large set of class-level working
' variables that any method of the class can read and overwrite. The constructor builds the
' controls, and Dispose releases the designer's component container before handing over to the
' base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Witwenrente
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first: until it does, every WithEvents control field below is
    ''' Nothing, and any access to one would throw.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The disposing flag is False on the finalizer path, so the container is released only on
        ' an explicit Dispose. The Nothing check covers a form whose designer never created the
        ' container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in both branches so the form always releases its own window
        ' resources, whether or not the container existed.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods elsewhere in the class attach to these controls' events with Handles
    ''' clauses. Reassigning such a field moves the handlers to the new object.
    ''' </summary>
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' This PDF document object and the Excel workbook below are held as components rather than
    ''' visible controls.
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
    ''' <summary>
    ''' Status strip with two labels.
    ''' </summary>
    Friend WithEvents sst As System.Windows.Forms.StatusStrip
    Friend WithEvents TTs As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' EG, Matrix and fgG are the form's three C1FlexGrid grids. fgSpeich further down is a fourth
    ''' grid that is not a designer field.
    ''' </summary>
    Friend WithEvents EG As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ToolStripExcel As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents KurzergebnisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BerechnungstableauToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The split button named p sits beside ToolStripExcel and PDF_Export, and each of them carries
    ''' its own pair of menu items.
    ''' </summary>
    Friend WithEvents p As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents KurzergebnisToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BerechnungstableauToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SterbetafelnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnzeigenUndErstellenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Two tab pages. The controls whose names end in b duplicate many first-page inputs, such as
    ''' combo1b, combo2b, Betragb and zinsb.
    ''' </summary>
    Friend WithEvents TabC As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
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
    Friend WithEvents W4 As System.Windows.Forms.Label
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
    Friend WithEvents GroupBox2b As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents ALa As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents combo1b As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents comboV As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents MaxJahre As C1.Win.C1Input.C1TextBox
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
    Friend WithEvents PDF_Export As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents KurzergebnisToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BerechnungstableauToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents combo11 As System.Windows.Forms.ComboBox
    Friend WithEvents PBox As System.Windows.Forms.PictureBox
    Friend WithEvents KurzergebnisToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BerechnungstableauToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Plain Dim at class level makes the fields below Private to the class. They keep their values
    ''' between calls and across both tabs.
    ''' </summary>
    Dim toolname As String
    ''' <summary>
    ''' datenänderung starts at False by default. The explicit False on abbruch gives the same
    ''' value, so both flags begin cleared.
    ''' </summary>
    Dim datenänderung As Boolean, abbruch As Boolean = False
    ''' <summary>
    ''' datok alone among these flags starts as True rather than the Boolean default.
    ''' </summary>
    Dim datok As Boolean = True
    Dim Dateiname As String
    Dim inhalt As String
    ''' <summary>
    ''' i, j and z are shared counters. If one method loops over i and calls another that also loops
    ''' over i, the outer loop's value is overwritten.
    ''' </summary>
    Dim i, j, z As Integer
    Dim datensatz As Integer
    Dim loctoParseExact As Date
    ''' <summary>
    ''' Ten accepted date layouts. Two have no separators and need fixed widths: eight digits for
    ''' ddMMyyyy and six for ddMMyy. The other eight use dots and differ only in one or two digits
    ''' for day and month and two or four digits for the year. Adding a layout here widens the set
    ''' of strings accepted, since any one matching pattern suffices for a multi-format exact parse.
    ''' </summary>
    Dim zulässig() As String = New String() {"ddMMyyyy", "ddMMyy", "dd.MM.yy", "dd.MM.yyyy", "d.M.yyyy", "d.M.yy", "dd.M.yyyy", "dd.M.yy", "d.MM.yyyy", "d.MM.yy"}
    ''' <summary>
    ''' Typed Object, so these can hold the earlier value of a text, combo or check box, whatever
    ''' its type.
    ''' </summary>
    Dim wertalt, comboindexalt, checkindexalt As Object
    ''' <summary>
    ''' tb, tk and tc are single references of the three control kinds, so they can point to one
    ''' control at a time.
    ''' </summary>
    Dim tb As TextBox
    Dim tk As ComboBox
    Dim tc As CheckBox
    Dim Abstand As Integer
    ''' <summary>
    ''' Doubles start at 0.
    ''' </summary>
    Dim hi1, hi2, hi3 As Double
    ''' <summary>
    ''' Every Date field here starts at Date's minimum value until assigned, which is a valid date
    ''' rather than an empty marker. A test for an unset date must compare against that value.
    ''' </summary>
    Dim x, Hidat1, Hidat2, dat1, dat2, dat3, dat4, dat5, enddatum, dat20, dat21 As Date
    Dim dat22, dat23, dat24 As Date
    ''' <summary>
    ''' Object-typed numbers such as VEndwert and Barwert are late bound. Arithmetic on them is
    ''' resolved at run time from the type they hold at that moment.
    ''' </summary>
    Dim VEndwert, Barwert As Object
    Dim T0, TN As String
    Dim Meldung, Barwertdatum As String
    Dim effzi As Object
    Dim Firstdate As Date
    ''' <summary>
    ''' sprung and fall are Integers and start at 0.
    ''' </summary>
    Dim sprung, fall As Integer
    Dim br, kumZahlungen, EVI, Geszi, Betragneu As Object
    Dim anz, tt As Integer
    Dim Tagwert, Hilfswert As String
    ''' <summary>
    ''' Starts False.
    ''' </summary>
    Dim beprintingTable As Boolean
    ''' <summary>
    ''' The declared bound is the upper index, so Listarray has 26 slots, indices 0 through 25.
    ''' </summary>
    Dim Listarray(25) As Object
    Dim Dynstufen, Zeilen As Integer
    Dim kumBarwert, Lauftage, Faktor As Object
    ''' <summary>
    ''' In this declaration each array takes its own bound, and the As Object clause applies to
    ''' both. Each array has 116 elements, indices 0 through 115. Reading index 116 throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Dim ÜberlebensmatrixP1(115), ÜberlebensmatrixP2(115) As Object
    Dim Jahre, Tage, Fak, Al1, Al2, lx1, lx2, SuPx, zi As Object
    ''' <summary>
    ''' Two Long arrays of 116 elements each, all starting at 0. They share the 0 to 115 index range
    ''' of the Object arrays above, so a loop over one can index the others with the same counter.
    ''' </summary>
    Dim P1(115), P2(115) As Long
    Dim Bearbeiten, co1 As Integer
    Dim lang, lang2 As Object
    Dim Quellverzeichnis, Zielverzeichnis As String
    Dim datnam As String
    Dim Druckfehler As Integer
    ''' <summary>
    ''' Object-typed like the other amount holders, so they start as Nothing, not 0.
    ''' </summary>
    Dim Leibrentenbetrag, L1, L2, Ko1, Ko2 As Object
    Dim it As Integer
    Dim TName, prompt As String
    Dim comb5 As Integer
    ''' <summary>
    ''' monatsende starts False.
    ''' </summary>
    Dim monatsende As Boolean
    Dim reply, Zwert As Object
    ''' <summary>
    ''' Starts at 1 instead of the Double default of 0, so multiplying by it leaves a value
    ''' unchanged until it is set.
    ''' </summary>
    Dim Fak_zoom As Double = 1
    ''' <summary>
    ''' Created by the field initializer, which in VB runs inside the constructor before
    ''' InitializeComponent. The grid therefore exists from the start. Nothing here adds it to the
    ''' form's Controls collection, so it is never shown on screen.
    ''' </summary>
    Dim fgSpeich As New C1.Win.C1FlexGrid.C1FlexGrid
    ''' <summary>
    ''' Starts at 0.
    ''' </summary>
    Dim merk As Integer
End Class
