' Declares a Windows Forms window for life-annuity and life-insurance figures. It holds the
' form-wide working state, which is shared by every method of one form instance, and every
' designer control the form uses. The controls include several C1FlexGrid grids, C1 date and
' numeric inputs, combo and check boxes, and a toolbar with Excel and PDF split buttons backed by
' a C1PdfDocument and a C1XLBook. Many fields are typed As Object, so arithmetic on them is
' late-bound and resolved at run time by the Visual Basic runtime. The constructor runs the field
' initializers first and then calls InitializeComponent, which creates the controls.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Lebensversicherung
    Inherits System.Windows.Forms.Form

#Region "Deklarationen"

    'Deklaration von Variablen, Konstanten ...
    Private toolname As String

    'Variable (Wird als True gesetzt, wenn sich Daten geändert haben... ---> Jetzt durch Frage vor dem Beenden der Anwendung realisiert)
    Private datenänderung As Boolean

    'Variable (Wird als True gesetzt, wenn das Bearbeiten von Daten noch nicht abgeschlossen ist) 
    Private abbruch As Boolean = False

    'Datum Ok?
    Private datok As Boolean = True

    'Variable (Wird als Stringwert verwendet und als Index für die Anzeige der Berechnungsformel benutzt)
    Private wertalt, comboindexalt, checkindexalt As Object

    'Variable für das Importieren von Daten aus TXT, DAT, INI ...
    Private Dateiname, inhalt As String

    'Variable werden als Index für For-Schleifen verwendet.
    Private i, j, z, datensatz As Integer
    'Variable für DateTime.ParseExact
    Private loctoParseExact As DateTime

    'Formate für die Datum-TimePickers ...
    Private zulässig As String() = New String() {"ddMMyyyy", "ddMMyy", "dd.MM.yy", "dd.MM.yyyy", "d.M.yyyy", "d.M.yy", "dd.M.yyyy", "dd.M.yy", "d.MM.yyyy", "d.MM.yy"}

    'Variablen... (Wird durch FG.MouseDown auf das Textbox -Objekt gesetzt)
    Private tb As TextBox

    'Variablen... (Wird durch FG.MouseDown auf das Combobox -Objekt gesetzt)
    Private tk As ComboBox

    'Variablen... (Wird durch FG.MouseDown auf das Checkbox -Objekt gesetzt)
    Private tc As CheckBox

    ''' <summary>
    ''' Abstand and the other Integer fields below start at 0, and they keep their values between
    ''' calls because they are fields rather than locals.
    ''' </summary>
    Private Abstand As Integer
    ''' <summary>
    ''' All three helper values are Double and start at 0 until a method assigns them.
    ''' </summary>
    Private hi1, hi2, hi3 As Double
    ''' <summary>
    ''' A single As clause types every name in this list, so all of them are DateTime, and each one
    ''' holds DateTime.MinValue until it is assigned.
    ''' </summary>
    Private x, Hidat1, Hidat2, dat1, dat2, dat3, dat4, dat5, enddatum, dat20, dat21, dat22, dat23, dat24 As DateTime
    ''' <summary>
    ''' VEndwert and Barwert are Object, so they hold Nothing until assigned, and numbers stored in
    ''' them keep whatever numeric type was assigned.
    ''' </summary>
    Private VEndwert, Barwert As Object
    ''' <summary>
    ''' These String fields start as Nothing, not as an empty string, so a method that reads them
    ''' before assigning them gets Nothing.
    ''' </summary>
    Private T0, TN, Meldung, Barwertdatum As String
    ''' <summary>
    ''' effzi is late-bound like the other Object fields, so a type mismatch in an operation on it
    ''' surfaces only at run time.
    ''' </summary>
    Private effzi As Object
    ''' <summary>
    ''' Date is the Visual Basic keyword for System.DateTime, so Firstdate has the same type as the
    ''' DateTime fields above.
    ''' </summary>
    Private Firstdate As Date
    ''' <summary>
    ''' sprung and fall are plain Integer fields that start at 0.
    ''' </summary>
    Private sprung, fall As Integer
    ''' <summary>
    ''' These five accumulators are all Object, so mixed Integer, Double or Decimal operands are
    ''' combined by late-bound operator rules rather than fixed at compile time.
    ''' </summary>
    Private br, kumZahlungen, EVI, Geszi, Betragneu As Object
    ''' <summary>
    ''' anz and tt start at 0 and persist across calls, so a method that counts with them sees
    ''' whatever value the last caller left.
    ''' </summary>
    Private anz, tt As Integer
    ''' <summary>
    ''' Both fields are String and start as Nothing.
    ''' </summary>
    Private Tagwert, Hilfswert As String
    ''' <summary>
    ''' beprintingTable starts as False.
    ''' </summary>
    Private beprintingTable As Boolean

    'Einrichten eines Array zur Aufnahme von Werten für die Berechnungstabelle
    Private Listarray(25) As Object

    'Variablen... (MatrixNeu_entry)
    Private Dynstufen, _
           Zeilen As Integer

    'Variablen... (Grundstringabfragen())
    Private kumBarwert, kumbarwert2, Lauftage, Faktor As Object

    'Variablen (erste Überlebensmatrix und Matrix_entry)
    Private ÜberlebensmatrixP1(115), _
           ÜberlebensmatrixP2(115) As Object

    'Variablen (Theoretisch gesehen sollten solche Variablen nicht global sein...)
    Private Jahre, Tage, Fak, Al1, Al2, lx1, lx2, SuPx, zi As Object
    ''' <summary>
    ''' In Visual Basic the number in an array declaration is the upper bound, so P1 and P2 each
    ''' have 116 Long elements with indexes 0 through 115, all starting at 0. Because the As clause
    ''' covers both names, both arrays are Long.
    ''' </summary>
    Private P1(115), P2(115) As Long

    'Bearbeitungsmodus für die Sterbetafeln ein/aus ...
    Private Bearbeiten As Integer

    'Nummer für Combobox (Vers_Art(0),Anzahlung_Art(1),Anpassung_Art(2),dynRente_Art(3), ... (Grundstring )
    Private co1 As Integer

    'Variable für Seidemann-Rechnung
    Private lang, lang2 As Object

    'Verzeichnisse für SourceFilesList
    Private Quellverzeichnis, Zielverzeichnis, datnam As String
    ''' <summary>
    ''' Druckfehler is an Integer that starts at 0.
    ''' </summary>
    Private Druckfehler As Integer

    'Variablen (Leibrente() )
    Private Leibrentenbetrag As Object

    ''' <summary>
    ''' L1 and L2 are Object fields that start as Nothing.
    ''' </summary>
    Private L1, L2 As Object
    ''' <summary>
    ''' Ko1 and Ko2 are late-bound Object fields that start as Nothing.
    ''' </summary>
    Private Ko1, Ko2 As Object

    'Variable für die Tabelle und das Drucken der Tabelle (Combo5)
    Private it As Integer
    ''' <summary>
    ''' TName is a String that starts as Nothing.
    ''' </summary>
    Private TName As String
    ''' <summary>
    ''' The Integer comb5 is a separate field from the ComboBox combo5 declared further down; the
    ''' two names differ by one letter.
    ''' </summary>
    Private comb5 As Integer
    ''' <summary>
    ''' prompt is a String field that starts as Nothing.
    ''' </summary>
    Private prompt As String
    ''' <summary>
    ''' monatsende starts as False.
    ''' </summary>
    Private monatsende As Boolean
    ''' <summary>
    ''' reply is an Object field, so it can hold a value of any type.
    ''' </summary>
    Private reply As Object

    'Variable zur Fehlerbehandlung der Funktion "Zinseszins..."
    Private Zwert As Object

    ''' <summary>
    ''' Fak_zoom is initialized to 1 rather than to the default 0, so any read made before it is
    ''' reassigned returns 1.
    ''' </summary>
    Private Fak_zoom As Double = 1

    ''' <summary>
    ''' This grid is created by its field initializer, which runs in the constructor before
    ''' InitializeComponent. It therefore exists independently of the designer grids EG, Matrix, fgG
    ''' and MatrixB and is not Nothing unless it is reassigned.
    ''' </summary>
    Private fgSpeich As New C1.Win.C1FlexGrid.C1FlexGrid

    'Schalter zum Merken des Menüitems im Startbildschirm... Für die Zahlrechnung, S.195 ff. (Combo11.Click(), o.a.)
    Private merk As Integer

    ''' <summary>
    ''' abst is an Integer that starts at 0.
    ''' </summary>
    Private abst As Integer ' Abstand von immer wiederkehrenden Zahlungen

    ''' <summary>
    ''' Kuda starts as Nothing, so a method that reads it before any file has been chosen gets
    ''' Nothing, not a path.
    ''' </summary>
    Private Kuda As String ' aktuelle Kundendatei (mit Pfad)

    'Abgekürzte Austrittsdaten in der Berechnungstabelle
    Private abbruchdatum As Date
    ''' <summary>
    ''' da1 is a Date that holds DateTime.MinValue until it is assigned.
    ''' </summary>
    Private da1 As Date

#End Region

    ''' <summary>
    ''' By the time the body runs, Visual Basic has already executed the instance field initializers
    ''' (abbruch, datok, zulässig, Fak_zoom and fgSpeich). InitializeComponent then creates the
    ''' WithEvents controls, so any access to those controls before this call finds Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The fields from here on are declared WithEvents, so Handles clauses can attach to them.
    ''' Assigning a new object to such a field moves the attached handlers to that object.
    ''' </summary>
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' ImageList1, HelpProvider1 and ToolTip1 are designer components rather than visible controls.
    ''' </summary>
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' C1PdfDocument1 is declared once at form level, so every PDF export made through this form
    ''' uses the same document object.
    ''' </summary>
    Friend WithEvents C1PdfDocument1 As C1.C1Pdf.C1PdfDocument
    ''' <summary>
    ''' C1XLBook1 is the single workbook object held by the form, declared alongside the Excel split
    ''' button that follows.
    ''' </summary>
    Friend WithEvents C1XLBook1 As C1.C1Excel.C1XLBook
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    ''' <summary>
    ''' Visual Basic identifiers are case-insensitive, so controls can be told apart only by their
    ''' spelling and suffixes, not by capitalization.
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
    ''' sst is the status strip, and TTs and ToolStripStatusLabel1 are its two status labels.
    ''' </summary>
    Friend WithEvents sst As System.Windows.Forms.StatusStrip
    Friend WithEvents TTs As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' EG is one of four C1FlexGrid grids declared by the designer; the other three are Matrix, fgG
    ''' and MatrixB.
    ''' </summary>
    Friend WithEvents EG As C1.Win.C1FlexGrid.C1FlexGrid
    ''' <summary>
    ''' The toolbar has three split buttons: ToolStripExcel, p and PDF_Export. The menu item names
    ''' Kurzergebnis, Berechnungstableau and BerechnungstableauErlebensfallversicherung recur with
    ''' no suffix and with suffixes 1, 2 and 3, so handlers must be attached to the correctly
    ''' numbered field.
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
    ''' TabC holds two pages, TabPage1 and TabPage2.
    ''' </summary>
    Friend WithEvents TabC As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Numeric entries such as Zins use C1TextBox, and date entries such as Stichtag use
    ''' C1DateEdit.
    ''' </summary>
    Friend WithEvents Zins As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents combo5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    ''' <summary>
    ''' Stichtag is a C1DateEdit.
    ''' </summary>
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
    ''' <summary>
    ''' The second person's name and birth date are held in Namen2 and Gebdatum2, declared
    ''' separately from Namen and Gebdatum1 further down.
    ''' </summary>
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
    ''' <summary>
    ''' Many inputs exist twice, once without and once with a b or neu suffix: check1/check1b,
    ''' combo3/combo3b, combo5/combo5b, combo6/combo6neu, Anpassung/Anpassungb, Zins/zinsb,
    ''' Betrag/Betragb, Notiz/Notizb and Matrix/MatrixB. An edit to one of these controls does not
    ''' change its twin.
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
    ''' Höchstdatum and Mindestdatum are C1DateEdit controls declared separately from Datum1.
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
    ''' Minsparrate and Maxsparrate are separate C1TextBox controls, and DynAnz is a third one next
    ''' to them.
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
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Auszdatum As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Betrag3 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    ''' <summary>
    ''' The results are shown in three text boxes, L_Barwert, L_Barwert2 and L_Barwert3, each with
    ''' its own W label.
    ''' </summary>
    Friend WithEvents L_Barwert2 As System.Windows.Forms.TextBox
    Friend WithEvents W5 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents L_Barwert3 As System.Windows.Forms.TextBox
    Friend WithEvents W6 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents MatrixB As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents Notiz As System.Windows.Forms.RichTextBox
    Friend WithEvents combo7 As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Betrag3b As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    ''' <summary>
    ''' These three fields differ only by their numeric suffix. The mixed capitalization of
    ''' ERlebensfall and Erlebensfall makes no difference in Visual Basic.
    ''' </summary>
    Friend WithEvents BerechnungstableauERlebensfallversicherungToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BerechnungstableauERlebensfallversicherungToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BerechnungstableauErlebensfallversicherungToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' PBox is a PictureBox.
    ''' </summary>
    Friend WithEvents PBox As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' These three items use the short type name ToolStripMenuItem, which compiles only because
    ''' System.Windows.Forms is imported for this code.
    ''' </summary>
    Friend WithEvents KurzergebnisToolStripMenuItem3 As ToolStripMenuItem
    Friend WithEvents BerechnungstableauToolStripMenuItem3 As ToolStripMenuItem
    Friend WithEvents BerechnungstableauErlebensfallversicherungToolStripMenuItem3 As ToolStripMenuItem
End Class
