' Declares the controls and the class-level working variables of the Prämie_Leibrente form, one
' part of a partial class whose other parts read and write them. The controls are WithEvents
' fields, so Handles clauses anywhere in the class attach to whichever instance each field holds.
' The Dim fields are private to the class but shared by every method in every part of it. A value
' one method leaves in such a field is still there for the next method or the next call.
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports C1.C1Pdf
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Imports System.Globalization.CultureInfo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Prämie_Leibrente
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes the control reachable from other code in the same assembly. WithEvents means
    ''' that assigning a new control to this field detaches the declared handlers from the old
    ''' instance and attaches them to the new one.
    ''' </summary>
    Friend WithEvents check1b As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3b As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents Anpassung2b As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Anpassungb As C1.Win.C1Input.C1TextBox
    Friend WithEvents combo3b As System.Windows.Forms.ComboBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents combo1b As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents MaxJahre As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents MinJahre As C1.Win.C1Input.C1TextBox
    Friend WithEvents check3b As System.Windows.Forms.CheckBox
    Friend WithEvents check2b As System.Windows.Forms.CheckBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents GebJahr As C1.Win.C1Input.C1TextBox
    Friend WithEvents PDF_Export As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents KurzergebnisToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BerechnungstableauToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PBox As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Combo7 As System.Windows.Forms.ComboBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents P_Datum1 As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Berechnen As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents W6 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents W7 As System.Windows.Forms.Label
    Friend WithEvents W8 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents W9 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents W10 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Summe_Barwerte As System.Windows.Forms.TextBox
    Friend WithEvents W11 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Notizb As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Combo7b As System.Windows.Forms.ComboBox
    Friend WithEvents Label69 As System.Windows.Forms.Label
    ''' <summary>
    ''' Matrixb is spelled with its full type name, and the C1FlexGrid namespace is also imported,
    ''' so the short name C1FlexGrid used elsewhere refers to the same type.
    ''' </summary>
    Friend WithEvents Matrixb As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents BerechnungstableauRentenbarwertToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' BerechnungstableuaPrämieToolStripMenuItem and the next field are separate menu items whose
    ''' names differ only in two letters, so code and Handles clauses must name the intended one
    ''' exactly.
    ''' </summary>
    Friend WithEvents BerechnungstableuaPrämieToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BerechnungstableauPrämieToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents W5 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents W12 As System.Windows.Forms.Label
    Friend WithEvents PZ_Wert As System.Windows.Forms.TextBox
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents KurzergebnisToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BerechnungstableauToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BerechnungstableauPrämieToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Dim at class level declares a Private field, visible to all parts of this partial class but
    ''' not outside it. Reference-type fields such as this String start as Nothing.
    ''' </summary>
    Dim toolname As String ' Toolbezeichnung
    Dim datenänderung As Boolean ' Für Sicherheitsabfrage bei Verlassen des Eingabeformulars
    Dim abbruch As Boolean
    Dim datok As Boolean ' Datum korrekt ja/nein
    Dim Dateiname As String ' Dateiname in Infozeile
    Dim inhalt As String
    ''' <summary>
    ''' i and j are class fields, not locals. If a method loops on one of them and calls another
    ''' method that also uses it, the first method finds the counter changed on return.
    ''' </summary>
    Dim i As Integer ' Überlauf
    Dim j As Integer ' Überlauf
    Dim y As Integer ' Spalten
    Dim c As Integer ' Comboindex
    Dim datensatz As Integer ' Indexpointer für Leibrentendatei
    ''' <summary>
    ''' A DateTime field starts at DateTime.MinValue until it is assigned.
    ''' </summary>
    Dim loctoParseExact As DateTime
    ''' <summary>
    ''' zulässig is an array field that starts as Nothing. Indexing it before an assignment or ReDim
    ''' throws NullReferenceException.
    ''' </summary>
    Dim zulässig() As String
    ''' <summary>
    ''' Fields declared without As, such as wertalt, are Object, and operators on them bind at run
    ''' time. An unassigned one is Nothing, which numeric operations treat as 0.
    ''' </summary>
    Dim wertalt
    Dim comboindexalt
    Dim checkindexalt
    ''' <summary>
    ''' tb, tk and tc are typed references. Assigning a control of another type fails at compile
    ''' time for typed expressions, or at run time with InvalidCastException when the value comes
    ''' from an Object.
    ''' </summary>
    Dim tb As System.Windows.Forms.TextBox
    Dim tk As System.Windows.Forms.ComboBox
    Dim tc As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Double fields start at 0.
    ''' </summary>
    Dim hi1 As Double
    Dim hi2 As Double
    Dim hi3 As Double

    ''' <summary>
    ''' Date fields start at Date.MinValue, not at today, so date arithmetic done before assignment
    ''' works from that minimum.
    ''' </summary>
    Dim Hidat1 As Date ' Hilfsdatum 1 (anfang)
    Dim Hidat2 As Date ' Hilfsdatum 2 (ende)
    Dim dat1 As Date ' Eingegebenes Datum Person 1
    Dim dat2 As Date ' Eingegebenes Datum Person 1 Kapitalisiert
    Dim dat3 As Date
    Dim dat4 As Date
    Dim dat5 As Date
    Dim enddatum As Date
    Dim dat20 As Date ' Eingabedatum
    Dim dat21 As Date ' 30.06. oder 31.12. In der Zukunft
    Dim dat22 As Date
    Dim dat23 As Date ' Eingegebenes Datum
    Dim dat24 As Date ' Aktuelles Datum
    Dim VEndwert
    Dim T0 As String
    Dim TN As String
    Dim Meldung As String
    Dim Barwertdatum As String ' Datum für Barwertberechnung 30.06. oder 31.12.z.B.
    Dim effzi
    Dim Firstdate As Date
    Dim sprung As Integer ' Monate für Sparrate oder Zahlzeitpunkte
    Dim fall As Integer
    Dim br ' Brutto Versicherungsleistung
    Dim kumZahlungen
    Dim EVI 'Eigenverwendete Immobilien als Prozeßvariable verwendet
    Dim Geszi ' Lokale neue Zinssätze innerhalb einer Zinsperiode
    Dim Betragneu
    ''' <summary>
    ''' Integer fields such as anz start at 0. Visual Basic checks integer overflow by default, so
    ''' exceeding Integer.MaxValue raises OverflowException instead of wrapping.
    ''' </summary>
    Dim anz As Integer
    Dim tt As Integer ' Tage kapitalisiert
    Dim Tagwert As String
    Dim Hilfswert As String
    ''' <summary>
    ''' Boolean fields start as False.
    ''' </summary>
    Dim beprintingTable As Boolean
    ''' <summary>
    ''' Listarray() without As is an array of Object. It stays Nothing until ReDim gives it a size,
    ''' and ReDim without Preserve discards earlier contents.
    ''' </summary>
    Dim Listarray() ' Übergabearray an Safe_Work über Datagrid
    Dim Dynstufen As Integer
    Dim Zeilen As Integer
    Dim kumBarwert
    Dim Lauftage
    Dim Faktor
    ''' <summary>
    ''' Like Listarray, ÜberlebensmatrixP1 and ÜberlebensmatrixP2 are Object arrays with no size
    ''' until ReDim. Their elements take whatever types the code stores in them.
    ''' </summary>
    Dim ÜberlebensmatrixP1() ' Übergabe der Überlebensmatrix an Safe_Leibrente
    Dim ÜberlebensmatrixP2()
    Dim Al1
    Dim Bearbeiten As Integer
    Dim co1 As Integer
    Dim lang
    Dim lang2
    Dim Quellverzeichnis As String
    Dim Zielverzeichnis As String
    Dim datnam As String
    Dim Druckfehler As Integer
    Dim Leibrentenbetrag
    Dim L1
    Dim L2
    Dim Ko1
    Dim Ko2
    Dim it As Integer
    Dim TName As String ' Tabellenname
    Dim comb5 As Integer ' Indexfeld für CB5
    Dim Zwert

    ''' <summary>
    ''' Fak_zoom starts at 0. A Double division by it before assignment yields Infinity or NaN, not
    ''' an exception.
    ''' </summary>
    Dim Fak_zoom As Double
    ''' <summary>
    ''' The form's own grid for reading the user mortality tables (combo5_aufbauen).
    ''' </summary>
    Dim fgSpeich As New C1.Win.C1FlexGrid.C1FlexGrid
    Dim merk As Integer
    ''' <summary>
    ''' Zielbarwert is a typed Double, unlike the Object fields kumBarwert and Leibrentenbetrag. A
    ''' value that cannot convert to Double therefore fails at the assignment itself, not later
    ''' where it is used.
    ''' </summary>
    Dim Zielbarwert As Double
End Class
