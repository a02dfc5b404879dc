' A Windows Forms window, partial class Erlebensfall, which declares its designer-built controls
' and a large set of form-level working fields. The controls are built on a TabControl with two
' pages and include three C1FlexGrid grids, C1Input text and date boxes, and PDF and Excel export
' components from the same library. The constructor runs InitializeComponent, and Dispose releases
' the component container. Every field declared with Dim here is private to the class and is
' shared by all methods of every part of Erlebensfall.
Imports System.Drawing.Drawing2D
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports System.Drawing.Printing


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Erlebensfall
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Nothing check lets Dispose run on a form whose container was never created, and the
        ' disposing test limits the cleanup to an explicit Dispose call rather than a finalizer
        ' pass.
        If disposing AndAlso components IsNot Nothing Then
            ' Disposing the container also releases every component registered in it, so those
            ' components need no separate cleanup.
            components.Dispose()
        End If
        ' The base call runs whether or not disposing is True, so the Form always releases its
        ' window handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets any method of this class bind to these controls' events through a Handles
    ''' clause; a control assigned here at run time is rewired to those handlers automatically.
    ''' </summary>
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' The PDF document and the Excel workbook components are single instances held for the form's
    ''' lifetime, so successive exports reuse the same objects.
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
    ''' The status strip holds two status labels, which the form can use for short messages without
    ''' a dialog.
    ''' </summary>
    Friend WithEvents sst As System.Windows.Forms.StatusStrip
    Friend WithEvents TTs As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents EG As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ToolStripExcel As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents KurzergebnisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents p As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents KurzergebnisToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SterbetafelnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnzeigenUndErstellenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The TabControl separates the input controls into two pages.
    ''' </summary>
    Friend WithEvents TabC As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' C1TextBox and C1DateEdit come from the C1Input library, and their typed values are read
    ''' differently from the plain TextBox fields such as L_Barwert2 and A_Betrag.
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
    Friend WithEvents Ergbox2 As System.Windows.Forms.GroupBox
    Friend WithEvents fgG As C1.Win.C1FlexGrid.C1FlexGrid
    ''' <summary>
    ''' Many controls below repeat a name from the first group with a trailing b, such as check1b,
    ''' combo3b and zinsb, so code that reads one group has to name these fields explicitly.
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
    Friend WithEvents Höchstdatum As C1.Win.C1Input.C1DateEdit
    Friend WithEvents check3 As System.Windows.Forms.CheckBox
    Friend WithEvents Betrag As C1.Win.C1Input.C1TextBox
    Friend WithEvents Datum1 As C1.Win.C1Input.C1DateEdit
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
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Auszdatum As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Betrag3 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents L_Barwert2 As System.Windows.Forms.TextBox
    Friend WithEvents W5 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    ''' <summary>
    ''' MatrixB is a third grid, separate from EG and fgG, so each grid keeps its own rows, columns
    ''' and styles.
    ''' </summary>
    Friend WithEvents MatrixB As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Betrag3b As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents BerechnungstableauERlebensfallversicherungToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BerechnungstableauERlebensfallversicherungToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BerechnungstableauErlebensfallversicherungToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Notiz As System.Windows.Forms.RichTextBox
    Friend WithEvents A_Betrag As System.Windows.Forms.TextBox
    Friend WithEvents W6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents combo11 As System.Windows.Forms.ComboBox
    Friend WithEvents PBox As System.Windows.Forms.PictureBox
    Friend WithEvents KurzergebnisToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BerechnungstableauToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

#Region "Deklarationen"
    ''' <summary>
    ''' The fields from here on are all private to the form and keep their values between calls, so
    ''' a value left by one method is seen by the next.
    ''' </summary>
    Dim toolname As String
    Dim datenänderung As Boolean
    ''' <summary>
    ''' abbruch starts False and datok starts True, while every other Boolean here starts False by
    ''' default.
    ''' </summary>
    Dim abbruch As Boolean = False
    Dim datok As Boolean = True
    Dim Dateiname As String
    Dim inhalt As String
    ''' <summary>
    ''' These integers are form-level, so a method that uses one as a loop counter shares it with
    ''' every other method; a routine called inside such a loop must not reuse the same counter.
    ''' </summary>
    Dim i, j, z, datensatz As Integer
    Dim loctoParseExact As DateTime
    ''' <summary>
    ''' Passed as a format array to DateTime.ParseExact, a string is accepted if it matches any one
    ''' entry. For example "01022020" matches ddMMyyyy, "1.2.20" matches d.M.yy, and "01.2.2020"
    ''' matches dd.M.yyyy. A format with no separators needs exactly two digits for the day and two
    ''' for the month.
    ''' </summary>
    Dim zulässig As String() = {"ddMMyyyy", "ddMMyy", "dd.MM.yy", "dd.MM.yyyy", "d.M.yyyy", "d.M.yy", "dd.M.yyyy", "dd.M.yy", "d.MM.yyyy", "d.MM.yy"}
    ''' <summary>
    ''' These are typed Object so that they can hold a text, numeric, index or checked value alike;
    ''' each one stays Nothing until it is assigned.
    ''' </summary>
    Dim wertalt As Object
    Dim comboindexalt As Object
    Dim checkindexalt As Object
    Dim tb As TextBox 'nur für die prozedur tbenter
    Dim tk As ComboBox     'nur für die prozedur Comenter
    Dim tc As CheckBox 'nur für die prozedur checkenter
    ''' <summary>
    ''' All of these Double and Integer fields start at zero until a method assigns them.
    ''' </summary>
    Dim Abstand As Integer
    Dim hi1, hi2, hi3 As Double
    ''' <summary>
    ''' Every DateTime declared here starts at DateTime.MinValue, January 1 of year 1, so a
    ''' comparison against an unset date always finds it earlier than any real input.
    ''' </summary>
    Dim x, Hidat1, Hidat2, dat1, dat2, dat3, dat4, dat5, enddatum As DateTime
    Dim dat20, dat21, dat22, dat23, dat24 As DateTime
    ''' <summary>
    ''' Object-typed amounts such as Barwert and VEndwert stay Nothing until assigned, and
    ''' arithmetic on them is resolved at run time rather than at compile time.
    ''' </summary>
    Dim VEndwert, Barwert As Object
    Dim T0, TN, Meldung, Barwertdatum As String
    Dim effzi As Object
    Dim Firstdate As DateTime
    Dim sprung, fall As Integer
    Dim br, kumZahlungen, EVI, Geszi, Betragneu As Object
    Dim anz, tt As Integer
    'tagwert, hilfswert dienen zur Uebergabe der Summe aus sterbetafel und graduierungstafel, Barwertdatum aus dem Hauptform: wichtig für die anpassung, denn dort wird die Prozedur für die Anpassung aufgerufen und zwar vor der eigentlichen Aktualisierung auf 1 Jahr.
    Dim Tagwert, Hilfswert As String
    Dim beprintingTable As Boolean
    ''' <summary>
    ''' New Object(25) {} creates 26 slots, indices 0 through 25, all Nothing at the start.
    ''' </summary>
    Dim Listarray() As Object = New Object(25) {}
    Dim Dynstufen, Zeilen As Integer
    Dim kumBarwert, kumbarwert2, Lauftage, Faktor As Object
    ''' <summary>
    ''' The bound 115 gives each of the two arrays 116 Object slots, indices 0 through 115; code
    ''' indexing them must keep the index within that range or an IndexOutOfRangeException follows.
    ''' </summary>
    Dim ÜberlebensmatrixP1(115) As Object
    Dim ÜberlebensmatrixP2(115) As Object
    Dim Jahre, Tage, Fak As Object
    Dim Al1, Al2 As Object
    Dim lx1, lx2 As Object
    Dim SuPx, zi As Object
    ''' <summary>
    ''' P1 and P2 each have 116 Long slots, indices 0 to 115, starting at zero, and 64-bit storage
    ''' keeps large integer products from overflowing as early as Integer would.
    ''' </summary>
    Dim P1(115), P2(115) As Long
    Dim Bearbeiten, co1 As Integer
    Dim lang, lang2 As Object
    Dim Quellverzeichnis, Zielverzeichnis, datnam As String
    Dim Druckfehler As Integer
    Dim Leibrentenbetrag As Object
    Dim L1, L2 As Object
    Dim Ko1, Ko2 As Object
    Dim it As Integer
    Dim TName As String
    Dim comb5 As Integer
    Dim prompt As String
    ''' <summary>
    ''' monatsende starts False by default.
    ''' </summary>
    Dim monatsende As Boolean
    Dim reply As Object
    Dim Zwert As Object
    ''' <summary>
    ''' The start value of 1 means an unscaled preview until another factor is set.
    ''' </summary>
    Dim Fak_zoom As Double = 1 'zoomfaktor wird als 0.1...4 übergeben/ preview
    ''' <summary>
    ''' This grid is created by a field initializer, which runs before the constructor body and so
    ''' before InitializeComponent. It is a separate instance from EG, fgG and MatrixB, so changes
    ''' made in the displayed grids do not reach it.
    ''' </summary>
    Dim fgSpeich As New C1.Win.C1FlexGrid.C1FlexGrid 'Tabellenberechnung speichern
    Dim merk, abst As Integer
    Dim Kuda As String
    ''' <summary>
    ''' Date is the Visual Basic alias of DateTime, so these two fields compare and subtract
    ''' directly with the DateTime fields above and also start at DateTime.MinValue.
    ''' </summary>
    Dim abbruchdatum, da1 As Date
#End Region

    ''' <summary>
    ''' InitializeComponent must run before any code that touches a control field, because until
    ''' then those fields are Nothing and any access raises a NullReferenceException.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
