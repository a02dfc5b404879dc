' Declares the designer half of a partial Windows Forms class: the controls it hosts and a large
' set of form-level working fields. The controls include C1 FlexGrid tables, C1 text and date
' inputs, menu and tool strips, file dialogs, and PDF and Excel document components. The fields
' hold dates, amounts, counters and per-age arrays that the class's methods share. All state lives
' in fields rather than locals, so a value survives from one event handler to the next and each
' method sees what the previous one left. The constructor only runs InitializeComponent, and
' Dispose releases the components container before handing off to the base Form.
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1FlexGrid.Util
Imports C1.C1Excel
Imports C1.Win.C1Input

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class BewGLeibrente
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring these as WithEvents lets Handles clauses on this class's methods bind to their
    ''' events. Assigning a new object to one of these fields moves the attached handlers to that
    ''' object automatically. Friend makes each control reachable from anywhere in the same
    ''' assembly.
    ''' </summary>
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' The dialogs are held in fields, so each time one is shown it is the same instance, still
    ''' carrying the settings it last had.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' C1PdfDocument and C1XLBook are non-visual objects from the C1 libraries; they hold a PDF
    ''' document and an Excel workbook in memory rather than drawing on the form.
    ''' </summary>
    Friend WithEvents C1PdfDocument1 As C1.C1Pdf.C1PdfDocument
    Friend WithEvents C1XLBook1 As C1.C1Excel.C1XLBook
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    ''' <summary>
    ''' The tool strip buttons and the menu items below are separate objects, so enabling, disabling
    ''' or renaming one does not change its counterpart.
    ''' </summary>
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
    ''' <summary>
    ''' EG, Matrix, fgG, fgB and fgT are all separate C1FlexGrid instances, each with its own row
    ''' and column collections, so filling one grid leaves the others untouched.
    ''' </summary>
    Friend WithEvents EG As C1.Win.C1FlexGrid.C1FlexGrid
    ''' <summary>
    ''' A ToolStripSplitButton has a button part and a drop-down part: clicking the button part
    ''' raises ButtonClick, while each item listed beneath it raises its own Click event.
    ''' </summary>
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
    ''' C1TextBox and C1DateEdit expose their content through a Value property typed as Object, so
    ''' code reading it works with a boxed value rather than a typed number or date.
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
    ''' <summary>
    ''' Notiz and Notizb are RichTextBox controls, so besides plain Text their content can carry
    ''' formatting through the Rtf property.
    ''' </summary>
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
    Friend WithEvents combo5b As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents ALb As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Aufschubjahre As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents GebJahr As C1.Win.C1Input.C1TextBox
    Friend WithEvents combo11 As System.Windows.Forms.ComboBox
    Friend WithEvents fgB As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents PDF_Export As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents KurzergebnisToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BerechnungstableauERlebensfallversicherungToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Bew_JAHR As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents fgT As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Berechnen As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents BarwertZumBewertungsstichtagToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BarwerttabelleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PBox As System.Windows.Forms.PictureBox
    Friend WithEvents KurzergebnisToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BerechnungstableauToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Every field from here on is shared by all methods of the class and keeps its value between
    ''' calls, so a value written by one handler is still there when another runs.
    ''' </summary>
    Dim toolname As String
    Dim datenänderung As Boolean
    ''' <summary>
    ''' abbruch and datok are the only Boolean fields with explicit initial values. datok starts
    ''' True, while datenänderung, beprintingTable, monatsende and Barwerttabelle_rechnen start
    ''' False as the language default.
    ''' </summary>
    Dim abbruch As Boolean = False
    Dim datok As Boolean = True
    Dim Dateiname As String
    Dim inhalt As String
    ''' <summary>
    ''' In VB.NET one As clause applies to every name in the list, so i, j and z are all Integer;
    ''' the same holds for the Object, Double and Date lists further down.
    ''' </summary>
    Dim i, j, z As Integer
    Dim datensatz As Integer
    Dim loctoParseExact As Date
    ''' <summary>
    ''' Ten custom date patterns, all in day-month-year order, with or without dots, one- or
    ''' two-digit day and month, and two- or four-digit year. An eight-digit entry with no
    ''' separators fits ddMMyyyy and a six-digit one fits ddMMyy. With the .NET parse methods, a
    ''' two-digit year is placed in a century by the calendar's TwoDigitYearMax setting.
    ''' </summary>
    Dim zulässig() As String = {"ddMMyyyy", "ddMMyy", _
                                "dd.MM.yy", "dd.MM.yyyy", _
                                "d.M.yyyy", "d.M.yy", _
                                "dd.M.yyyy", "dd.M.yy", _
                                "d.MM.yyyy", "d.MM.yy"}
    ''' <summary>
    ''' Being Object, these start as Nothing and can hold a boxed value of any type, so the type of
    ''' their content is set by whichever code last wrote them.
    ''' </summary>
    Dim wertalt, comboindexalt, checkindexalt As Object
    Dim tb As System.Windows.Forms.TextBox
    Dim tk As ComboBox
    Dim tc As CheckBox

    Dim Abstand As Integer

    Dim hi1, hi2, hi3 As Double
    Dim x As Date
    Dim Hidat1, Hidat2 As Date
    ''' <summary>
    ''' Date fields default to Date.MinValue rather than to an empty state, so an unassigned date
    ''' still compares and subtracts like any other date.
    ''' </summary>
    Dim dat1, dat2, dat3, dat4, dat5, enddatum As Date
    Dim dat20, dat21, dat22, dat23, dat24 As Date
    Dim VEndwert, Barwert As Object
    Dim T0, TN As String
    Dim Meldung As String
    Dim Barwertdatum As String
    Dim effzi As Object
    Dim Firstdate As Date
    Dim sprung As Integer
    Dim fall As Integer
    ''' <summary>
    ''' Like the other Object fields, these are Nothing until first assigned, so code reading them
    ''' before any calculation has run gets Nothing, not zero.
    ''' </summary>
    Dim br, kumZahlungen, EVI, Geszi, Betragneu As Object
    Dim anz As Integer
    Dim tt As Integer
    Dim Tagwert As String
    Dim Hilfswert As String
    Dim beprintingTable As Boolean
    ''' <summary>
    ''' Declared with upper bound 25, so it holds 26 elements, indexed 0 through 25.
    ''' </summary>
    Dim Listarray(25) As Object 'Listarray für Erläuterung im Kopfdaten (21.04.2015)
    Dim Dynstufen As Integer     'Anzahl der Dynamisierungsstufen (21.04.2015)
    Dim Zeilen As Integer        'Hilfsvariable zur Speicherung der Anzahl von Tabellenzeilen (29.04.2015)
    Dim kumBarwert As Object            'Hilfsvariable (29.04.2015)
    Dim Lauftage As Object              'Anzahl der Tage im Monat
    Dim Faktor As Object                'Faktor für Anteil des Monatsbetrags
    'Überlebensmatrizen der Person1 und der Person2
    'Die Summe als Tageswert bis Alter bzw. der Summe als Jahreswert nach Alter wird optional als Information angezeigt
    Dim ÜberlebensmatrixP1(115) As Object    'bis zum 115.Lebensjahr
    Dim ÜberlebensmatrixP2(115) As Object    'bis zum 115.Lebensjahr
    Dim Jahre As Object                 'Anzahl der Jahre seit Mindestdatum
    Dim Tage As Object                  'Anzahl der Tage seit Mindestdatum
    Dim Fak As Object                   'Faktor für unterjährige Zahlung
    Dim Al1 As Object                   'Hilfsvariable für Alter1
    Dim Al2 As Object                   'Hilfsvariable für Alter2
    Dim lx1 As Object                   'Anzahl der überlebenden Person 1
    Dim lx2 As Object                   'Anzahl der überlebenden Person 2
    Dim SuPx As Object                  'Summe der überlebenden Personen
    Dim zi As Object                    'Jahreszins in Dezimalschreibweise

    ''' <summary>
    ''' Same 0 to 115 range as the matrices above, but typed Long, so every element starts at 0 and
    ''' arithmetic on them stays integral; a result beyond Long.MaxValue raises an
    ''' OverflowException.
    ''' </summary>
    Dim P1(115), P2(115) As Long        'Anzahl der Überlebenden für Person 1 und 2 bis zum Alter 115

    ''' <summary>
    ''' Integer fields such as these default to 0 until assigned, and being shared they keep
    ''' whatever count the last method left in them.
    ''' </summary>
    Dim Bearbeiten As Integer
    Dim co1 As Integer
    Dim lang, lang2 As Object
    Dim Quellverzeichnis, Zielverzeichnis As String
    Dim datnam As String
    Dim Druckfehler As Integer
    Dim Leibrentenbetrag, L1, L2 As Object
    Dim Ko1, Ko2 As Object
    Dim it As Integer   'indextabelle
    Dim TName As String
    Dim comb5 As Integer
    Dim prompt As String
    Dim monatsende As Boolean
    Dim reply As Object
    Dim Zwert As Object

    ''' <summary>
    ''' Fak_zoom starts at 1 instead of the Double default of 0.
    ''' </summary>
    Dim Fak_zoom As Double = 1
    ''' <summary>
    ''' Created by its field initializer, which runs as the form is constructed, ahead of the
    ''' constructor body, so this grid exists before InitializeComponent. It is not one of the
    ''' WithEvents controls declared above.
    ''' </summary>
    Dim fgSpeich As New C1.Win.C1FlexGrid.C1FlexGrid
    Dim merk As Integer
    Dim tabellenname As String
    Dim tabellennameKurz As String
    Dim Alter1, Alter2 As Object
    Dim Alt1, Alt2 As Integer

    Dim Restlebenserwartung As Object
    ''' <summary>
    ''' These Double fields start at 0 and, being shared, carry the last computed value into the
    ''' next calculation unless a method reassigns them first.
    ''' </summary>
    Dim a_Faktor, b_Faktor As Double
    Dim A_Betrag, B_Betrag As Double
    Dim Barwert_Ergebnis As Double

    Dim Barwerttabelle_rechnen As Boolean

    ''' <summary>
    ''' All construction work is delegated to InitializeComponent. The WithEvents control fields are
    ''' Nothing until something assigns them, so code reading them belongs after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call, not when the finalizer runs.
        ' components is checked for Nothing because the container exists only if something
        ' assigned it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Called in every case, after the components are released, so the base Form can release
        ' its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
