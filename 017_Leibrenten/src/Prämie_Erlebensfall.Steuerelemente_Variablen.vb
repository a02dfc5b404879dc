Option Explicit On
Imports C1.Win.C1FlexGrid
Imports Microsoft.Win32
Imports C1.C1Excel
Imports C1.C1Excel.Book
Imports C1.C1Zip
Imports system.String

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Prämie_Erlebensfall
    Inherits System.Windows.Forms.Form

    'Erforderlich für den Windows Form-Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, Handles clauses bind to the field and not to one
    ''' object. Assigning a new instance to one of them detaches the handlers from the old control
    ''' and attaches them to the new one.
    ''' </summary>
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' An ImageList stores images that other controls reference by index or key, so removing or
    ''' reordering its images changes which picture those references show.
    ''' </summary>
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    ''' <summary>
    ''' HelpProvider and ToolTip are extender components that add no visible control of their own.
    ''' Their text is attached to each control separately through calls such as SetHelpString or
    ''' SetToolTip.
    ''' </summary>
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents C1PdfDocument1 As C1.C1Pdf.C1PdfDocument
    Friend WithEvents C1XLBook1 As C1.C1Excel.C1XLBook
    ''' <summary>
    ''' Buttons on a ToolStrip and items of a MenuStrip are both ToolStripItem objects, so one
    ''' handler can list a button and a menu item in the same Handles clause.
    ''' </summary>
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonNeu As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonSpeichern As System.Windows.Forms.ToolStripButton
    Friend WithEvents Berechnen As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    ''' <summary>
    ''' A ToolStripMenuItem raises Click whether or not it has DropDownItems, so a top-level entry
    ''' that opens a submenu still fires its own Click.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NeuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ÖffnenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripSeparator only draws a divider, but it still counts in its owner's item
    ''' collection, so index-based access to neighbouring menu items has to step over it.
    ''' </summary>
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
    ''' <summary>
    ''' A ToolStripSplitButton raises ButtonClick when its main part is pressed and shows its
    ''' DropDownItems from the arrow. Clicking the button part and clicking an item listed under it
    ''' are separate events.
    ''' </summary>
    Friend WithEvents ToolStripExcel As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents KurzergebnisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents p As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents KurzergebnisToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SterbetafelnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnzeigenUndErstellenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A TabControl keeps its TabPages in order, and SelectedIndex and SelectedTab follow that
    ''' order. Controls on a page that is not shown still exist and keep their values.
    ''' </summary>
    Friend WithEvents TabC As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' C1TextBox and C1DateEdit come from C1.Win.C1Input, which is not among the Imports at the top
    ''' of the file, so these declarations spell out the full namespace.
    ''' </summary>
    Friend WithEvents Zins As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    ''' <summary>
    ''' A ComboBox reports SelectedIndex -1 while no item is selected, and again after its Items
    ''' collection is cleared.
    ''' </summary>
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
    ''' <summary>
    ''' The Imports of C1.Win.C1FlexGrid lets code in this class name grid types such as CellStyle
    ''' or Row without their namespace. That holds for these grids as well as the one declared
    ''' earlier.
    ''' </summary>
    Friend WithEvents Matrix As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Ergbox2 As System.Windows.Forms.GroupBox
    Friend WithEvents fgG As C1.Win.C1FlexGrid.C1FlexGrid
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
    ''' <summary>
    ''' CheckedChanged fires both when the user clicks a box and when code assigns Checked, so
    ''' setting these check boxes from code also runs their handlers.
    ''' </summary>
    Friend WithEvents check3 As System.Windows.Forms.CheckBox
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
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents GebJahr As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents ALa As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents combo1b As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Aufschubjahre As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents MaxJahre As C1.Win.C1Input.C1TextBox
    Friend WithEvents check3b As System.Windows.Forms.CheckBox
    Friend WithEvents Betragb As C1.Win.C1Input.C1TextBox
    Friend WithEvents MinJahre As C1.Win.C1Input.C1TextBox
    Friend WithEvents comboV As System.Windows.Forms.ComboBox
    Friend WithEvents combo2b As System.Windows.Forms.ComboBox
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Combo7b As System.Windows.Forms.ComboBox
    Friend WithEvents Label68 As System.Windows.Forms.Label
    ''' <summary>
    ''' A RichTextBox gives its plain content through Text and its formatted content through Rtf, so
    ''' the property that is read or written decides whether formatting is kept.
    ''' </summary>
    Friend WithEvents Notizb As System.Windows.Forms.RichTextBox
    Friend WithEvents KurzergebnisToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BerechnungstableauErlebensfallversicherungToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BerechnungstableauPrämieToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Dim at class level makes these fields Private to the form. Each form instance gets its own
    ''' set, but all methods of that instance read and write the same values, and the values persist
    ''' between calls.
    ''' </summary>
    Dim toolname As String
    ''' <summary>
    ''' Boolean flags start as False and Integer fields start at 0 when the form is created. They
    ''' keep any later value until code resets them.
    ''' </summary>
    Dim datenänderung As Boolean
    ''' <summary>
    ''' String fields start as Nothing. VB's = and Len treat Nothing like an empty string, but an
    ''' instance member such as .Length on it throws NullReferenceException.
    ''' </summary>
    Dim Dateiname As String
    Dim inhalt As String
    ''' <summary>
    ''' These counters are fields of the form, not locals. Every method that uses i, j or z shares
    ''' one copy, so a method called from inside another method's loop on the same counter changes
    ''' that loop's position.
    ''' </summary>
    Dim i As Integer
    Dim j As Integer
    Dim z As Integer
    Dim datensatz As Integer
    Dim loctoParseExact As Date
    ''' <summary>
    ''' Fields declared without As are Object. Arithmetic and comparisons on them are resolved at
    ''' run time, and each keeps the run-time type of whatever was last assigned to it.
    ''' </summary>
    Dim wertalt
    ''' <summary>
    ''' wertalt, comboindexalt and checkindexalt start as Nothing. Under late binding, comparing
    ''' Nothing with a number or a string treats it as 0 or as an empty string, so the first
    ''' comparison does not throw.
    ''' </summary>
    Dim comboindexalt
    Dim checkindexalt
    ''' <summary>
    ''' tb, tk and tc are plain references, not WithEvents, so assigning a control to them attaches
    ''' no handlers. They start as Nothing, and a member access before assignment throws
    ''' NullReferenceException.
    ''' </summary>
    Dim tb As TextBox
    Dim tk As ComboBox
    Dim tc As CheckBox
    Dim Abstand As Integer
    ''' <summary>
    ''' In VB, / on two Integers returns a Double, while \ truncates. A Double divided by zero gives
    ''' Infinity or NaN instead of throwing, but \ with a zero divisor throws DivideByZeroException.
    ''' </summary>
    Dim hi1 As Double
    Dim hi2 As Double
    Dim hi3 As Double
    ''' <summary>
    ''' Date fields start at Date.MinValue (1 January 0001) until assigned. Date arithmetic done
    ''' before assignment works from that value instead of raising an error.
    ''' </summary>
    Dim x As Date
    ''' <summary>
    ''' Each Date value also carries a time of day. Two values on the same calendar day compare
    ''' unequal when their times differ, and the Date property of each gives the day alone.
    ''' </summary>
    Dim Hidat1 As Date
    Dim Hidat2 As Date
    Dim dat1 As Date
    Dim dat2 As Date
    Dim dat3 As Date
    Dim dat4 As Date
    Dim dat5 As Date
    Dim enddatum As Date
    Dim dat20 As Date
    Dim dat21 As Date
    Dim dat22 As Date
    Dim dat23 As Date
    Dim dat24 As Date
    ''' <summary>
    ''' VEndwert and the other untyped amount fields take on whatever numeric type is assigned.
    ''' Adding an Integer to a Decimal stored in one yields a Decimal, and adding a Double yields a
    ''' Double, with the result type decided at run time.
    ''' </summary>
    Dim VEndwert
    Dim T0 As String
    Dim TN As String
    Dim Meldung As String
    Dim Barwertdatum As String
    Dim effzi
    Dim Firstdate As Date
    ''' <summary>
    ''' sprung and fall are Integer, so a fractional value assigned to them is rounded with banker's
    ''' rounding: 2.5 becomes 2 and 3.5 becomes 4.
    ''' </summary>
    Dim sprung As Integer
    Dim fall As Integer
    Dim br
    Dim kumZahlungen
    Dim EVI
    Dim Geszi
    Dim Betragneu
    ''' <summary>
    ''' Integer overflow checks are on by default in VB, so arithmetic on anz or tt that passes
    ''' 2,147,483,647 raises OverflowException instead of wrapping around.
    ''' </summary>
    Dim anz As Integer
    Dim tt As Integer
    Dim Tagwert As String
    Dim Hilfswert As String
    Dim beprintingTable As Boolean
    Dim Dynstufen As Integer
    Dim Zeilen As Integer
    Dim kumBarwert
    Dim Lauftage
    Dim Faktor
    Dim Al1
    ''' <summary>
    ''' Bearbeiten here is an Integer field, separate from the BearbeitenToolStripMenuItem control
    ''' field. Only the exact name decides which of the two a line of code refers to.
    ''' </summary>
    Dim Bearbeiten As Integer
    Dim co1 As Integer
    Dim lang
    Dim lang2

    ''' <summary>
    ''' Quellverzeichnis and Zielverzeichnis start as Nothing. Before they are assigned,
    ''' IO.Path.Combine with either of them throws ArgumentNullException, while &amp; concatenation
    ''' treats Nothing as an empty string.
    ''' </summary>
    Dim Quellverzeichnis As String
    Dim Zielverzeichnis As String

    Dim datnam As String
    Dim Druckfehler As Integer


    ''' <summary>
    ''' When one of these Object fields holds a String, late-bound arithmetic converts it using the
    ''' current culture, so text such as "1,5" is read differently under German and English regional
    ''' settings.
    ''' </summary>
    Dim Leibrentenbetrag
    Dim L1
    Dim L2
    Dim Ko1
    Dim Ko2

    Dim it As Integer
    Dim TName As String
    Dim comb5 As Integer
    Dim prompt As String
    Dim monatsende As Boolean
    Dim reply
    Dim Zwert
    Dim merk As Integer
    Dim abst As Integer
    Dim Kuda As String
    ''' <summary>
    ''' AddDays or DateAdd past 31 December 9999, or below Date.MinValue from an unassigned field,
    ''' throws ArgumentOutOfRangeException.
    ''' </summary>
    Dim abbruchdatum As Date
    Dim da1 As Date
    ''' <summary>
    ''' Prämie and Zielbarwert are typed Double, unlike most amount fields here, which are Object. A
    ''' value assigned to them is converted to Double at that point.
    ''' </summary>
    Dim Prämie As Double
    ''' <summary>
    ''' A Double holds binary fractions, so an amount such as 0.1 is stored only approximately.
    ''' Comparing Zielbarwert with a computed value using = can be False even when both print the
    ''' same, which would not happen with Decimal.
    ''' </summary>
    Dim Zielbarwert As Double
End Class
