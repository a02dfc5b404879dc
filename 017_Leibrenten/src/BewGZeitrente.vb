' Declares the controls and form-wide working state of a Windows Forms window built from standard
' WinForms controls plus ComponentOne input boxes, date editors and FlexGrid grids. The
' constructor runs InitializeComponent, and Dispose releases the designer's component container
' before handing off to the base form. Everything below the control list is instance state shared
' by all of the class's methods and lives as long as the form does.
Option Explicit On
Imports System.Data.OleDb
Imports C1.Win.C1FlexGrid
Imports System.Math

Imports C1.Win.C1Input

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class BewGZeitrente
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events through Handles clauses; Friend
    ''' exposes them to the rest of the assembly.
    ''' </summary>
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
    Friend WithEvents Ergbox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Matrix As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Ergbox2 As System.Windows.Forms.GroupBox
    Friend WithEvents fgG As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents L_Barwert As System.Windows.Forms.TextBox
    Friend WithEvents W4 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents combo11 As System.Windows.Forms.ComboBox
    Friend WithEvents fgB As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents PDF_Export As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents KurzergebnisToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BerechnungstableauERlebensfallversicherungToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents fgT As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Berechnen As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents BarwertZumBewertungsstichtagToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BarwerttabelleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Höchstdatum As C1.Win.C1Input.C1DateEdit
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Notiz As System.Windows.Forms.RichTextBox
    Friend WithEvents PBox As System.Windows.Forms.PictureBox
    Friend WithEvents KurzergebnisToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BerechnungstableauToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem

    ' Variablendefinitionen
    Dim toolname As String
    Dim datenänderung As Boolean
    ''' <summary>
    ''' Starts explicitly False, so any code reading it before it is set sees that value.
    ''' </summary>
    Dim abbruch As Boolean = False

    ''' <summary>
    ''' In VB.NET one As clause types every name in its list, so both names here are String, and all
    ''' four names on the next line are Integer.
    ''' </summary>
    Dim Dateiname, inhalt As String
    Dim i, j, z, datensatz As Integer
    ''' <summary>
    ''' Starts True, unlike the Boolean fields above it, which default to False.
    ''' </summary>
    Dim datok As Boolean = True
    Dim loctoParseExact As DateTime
    ''' <summary>
    ''' Day-first custom DateTime format patterns, with and without separators; "ddMMyyyy" expects
    ''' eight digits, while "d.M.yy" also accepts one-digit day and month with a two-digit year.
    ''' </summary>
    Dim zulässig() As String = New String() {"ddMMyyyy", "ddMMyy", "dd.MM.yy", "dd.MM.yyyy", _
        "d.M.yyyy", "d.M.yy", "dd.M.yyyy", "dd.M.yy", "d.MM.yyyy", "d.MM.yy"}

    Dim wertalt, comboindexalt, checkindexalt As Object
    Dim tb As Windows.Forms.TextBox
    Dim tk As Windows.Forms.ComboBox
    Dim tc As Windows.Forms.CheckBox
    Dim Abstand As Integer
    Dim hi1, hi2, hi3 As Double
    Dim x, Hidat1, Hidat2 As Date
    Dim dat1, dat2, dat3, dat4, dat5, enddatum, dat20, dat21, dat22, dat23, dat24 As DateTime
    ''' <summary>
    ''' Object-typed fields like these take whatever value is assigned, and members used on them are
    ''' resolved at run time.
    ''' </summary>
    Dim VEndwert, Barwert As Object
    Dim T0, TN As String
    Dim Meldung, Barwertdatum As String
    Dim effzi As Object, Firstdate As DateTime
    Dim sprung As Integer
    Dim fall As Integer
    Dim br, kumZahlungen As Object
    Dim EVI, Geszi, Betragneu As Object
    Dim anz, tt As Integer
    Dim Tagwert, Hilfswert As String
    Dim beprintingTable As Boolean
    ''' <summary>
    ''' VB array bounds are inclusive upper indices, so this holds 26 slots, indices 0 through 25.
    ''' </summary>
    Dim Listarray(25) As Object
    Dim Dynstufen, Zeilen As Integer
    Dim kumBarwert, Lauftage, Faktor As Object
    ''' <summary>
    ''' Each of these arrays, and P1 and P2 below, holds 116 entries, indices 0 through 115.
    ''' </summary>
    Dim ÜberlebensmatrixP1(115) As Object
    Dim ÜberlebensmatrixP2(115) As Object
    Dim Jahre, Tage, Fak As Object
    Dim Al1, Al2, lx1, lx2, SuPx, zi As Object
    Dim P1(115) As Long
    Dim P2(115) As Long
    Dim Bearbeiten As Integer
    Dim co1 As Integer
    Dim lang As Object
    Dim lang2 As Object
    Dim Quellverzeichnis, Zielverzeichnis, datnam As String
    Dim Druckfehler As Integer
    Dim Leibrentenbetrag, L1, L2, Ko1, Ko2 As Object
    Dim it As Integer
    Dim TName As String
    Dim comb5 As Integer
    Dim prompt As String
    Dim monatsende As Boolean
    Dim reply, Zwert As Object
    ''' <summary>
    ''' Initialised to 1 rather than the Double default of 0.
    ''' </summary>
    Dim Fak_zoom As Double = 1
    ''' <summary>
    ''' This grid is created by the field initializer, before the constructor body runs, and is not
    ''' added to the form's controls in this class.
    ''' </summary>
    Dim fgSpeich As New C1.Win.C1FlexGrid.C1FlexGrid
    Dim merk As Integer
    Dim tabellenname As String
    Dim Alter1, Alter2 As Object
    Dim Alt1, Alt2 As Integer
    Dim Restlebenserwartung As Object
    Dim a_Faktor, b_Faktor, A_Betrag, B_Betrag, Barwert_Ergebnis, Barwert_Leibrente As Double
    Dim Barwerttabelle_rechnen As Boolean

    ''' <summary>
    ''' InitializeComponent must run before any control field is used, since those fields stay
    ''' Nothing until it assigns them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit dispose; components may be Nothing
        ' when the designer created no container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Always calls the base form so its own resources and child controls are released on both
        ' paths.
        MyBase.Dispose(disposing)
    End Sub
End Class
