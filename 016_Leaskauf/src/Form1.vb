' Declares a Windows Forms window and the state its code works on. The window holds a tab control
' with C1FlexGrid grids, radio-button groups, a tool strip, a menu, a status strip, PDF and Excel
' objects, a help provider and a timer. After these come form-level fields for dates, amounts,
' flags and counters. Because the class is Partial, these declarations join every other part of
' Form1 into one class, and every method of that class reads and writes the same fields. Every
' control in the designer region is declared WithEvents, so handlers can bind to it with Handles
' clauses.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds a container reference and stays Nothing until something assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

#Region "Vom Designer erstellter Code"
    ''' <summary>
    ''' Assigning a new object to a WithEvents field detaches its Handles-bound handlers from the
    ''' old object and attaches them to the new one.
    ''' </summary>
    Friend WithEvents TabA As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents ErgBox2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' C1FlexGrid is a grid control, so its values are read and written by row and column index.
    ''' </summary>
    Friend WithEvents fgEffnSt As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fgnSt As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fgSteu As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fgG As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Combo5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents fgEffzins As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' In Windows Forms, radio buttons with the same parent exclude each other. The parent each of
    ''' rb1 to rb8 gets therefore decides which of them form one choice.
    ''' </summary>
    Friend WithEvents rb8 As System.Windows.Forms.RadioButton
    Friend WithEvents rb7 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupKöst As System.Windows.Forms.GroupBox
    Friend WithEvents fgKöst As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents GroupEst As System.Windows.Forms.GroupBox
    Friend WithEvents fgEst As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents GroupGewSt As System.Windows.Forms.GroupBox
    Friend WithEvents fgGewSt As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rb6 As System.Windows.Forms.RadioButton
    Friend WithEvents rb5 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rb4 As System.Windows.Forms.RadioButton
    Friend WithEvents rb3 As System.Windows.Forms.RadioButton
    Friend WithEvents rb2 As System.Windows.Forms.RadioButton
    Friend WithEvents rb1 As System.Windows.Forms.RadioButton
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
    ''' Document and workbook objects from the C1 libraries, used to build PDF and Excel output.
    ''' </summary>
    Friend WithEvents C1PdfDocument1 As C1.C1Pdf.C1PdfDocument
    Friend WithEvents BookA As C1.C1Excel.C1XLBook
    ''' <summary>
    ''' HelpProvider links controls to help text or a help file shown on F1.
    ''' </summary>
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents GrErSt_L As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Disagio_L As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Button27 As System.Windows.Forms.Button
    Friend WithEvents OptionenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerwaltungToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button1 As System.Windows.Forms.Button
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can touch controls
    ''' without marshalling.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents UpdateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImpressumToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NutzungsbestimmungenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
#End Region

    ''' <summary>
    ''' Boolean fields start as False, and String fields start as Nothing, not as an empty string.
    ''' </summary>
    Dim iterationsende As Boolean
    Dim Anfangsschuld As Double
    Dim Abb As Integer
    ''' <summary>
    ''' Date fields start at the minimum Date value until a method assigns them.
    ''' </summary>
    Dim datum As Date
    Dim rechendatum As Date
    Dim Beschreibung As String
    Dim DeltaletzteRate As Double
    Dim abstand2 As Integer
    Dim abstand3 As Integer
    Dim abst As Integer
    Dim einheit As Integer
    ''' <summary>
    ''' Single keeps about seven significant digits, fewer than the Double fields around it.
    ''' </summary>
    Dim maxbetrag As Single
    Dim anzahl As Integer
    Dim Rechenart As Integer
    Dim datenok As Boolean
    Dim öffnenstart As Boolean
    Dim datenänderung As Boolean
    Dim Dateiname As String
    Dim inhalt As String
    ''' <summary>
    ''' These counters are fields, not locals, so any method that uses them overwrites the value
    ''' another method holds across a call.
    ''' </summary>
    Dim i As Integer
    Dim j As Integer
    Dim z As Integer
    Dim loctoParseExact As Date
    ''' <summary>
    ''' In VB.NET one As clause types every name in the list, so all three are Object and can hold
    ''' any boxed value.
    ''' </summary>
    Dim wertalt, comboindexalt, checkindexalt As Object
    ''' <summary>
    ''' These control references lack WithEvents, so their events can only be wired with AddHandler.
    ''' </summary>
    Private tb As System.Windows.Forms.TextBox
    Private tk As System.Windows.Forms.ComboBox
    Private tc As System.Windows.Forms.CheckBox
    Dim Abstand As Integer
    Dim effektivzins As Double
    Dim effektivzins_nSt As Double
    ''' <summary>
    ''' All four names are Double, because the trailing As applies to the whole list.
    ''' </summary>
    Dim hi1, hi2, hi3, Betrag As Double
    Dim Steuererstattung As Double
    Dim startzeile As Integer
    ''' <summary>
    ''' Byte limits the value to 0 through 255, and assigning a larger number throws an
    ''' OverflowException.
    ''' </summary>
    Dim ultimo As Byte
    Dim ant As Integer
    Dim Delta_R, Delta2_R As Double
    Dim Dynanz_R As Integer
    Dim maxsparrate_R As Double
    Dim minsparrate_R As Double
    Dim lauftage As Integer
    Dim Ko1, Ko2 As Double
    Dim B1, B2 As Double
    Dim endvermögen As Double
    Dim enddatum As Date
    ''' <summary>
    ''' Both fields are Date.
    ''' </summary>
    Dim Afa_Ende, Leasingende As Date
    Dim Barwert_Kosten_Kauf As Double
    Dim Barwert_Leasingraten As Double
    Dim Barwert_Mietzahlungen As Double
    Dim Buchwert As Double
    Dim Buchwert_Leasing As Double
    Dim Kaufdatum_L As Date
    Dim Darlehensbetrag_Leasing As Double
    ''' <summary>
    ''' The line continuations make this one declaration, so every name through Sz_Aufwand is
    ''' Double.
    ''' </summary>
    Dim Barwert_Kosten_Leasing, Barwert_InvZulage, Barwert_Restwertzahlung, _
    Barwert_Sonderzahlung, Barwert_Einmalkaution, Barwert_Kredit_Kauf, Barwert_Kredit_Leasing, Barwert_Veräusserungserlös_Kredit, _
    Barwert_Veräusserungserlös_Leasing, Barwert_USt, Barwert_USt_Leasing, Barwert_Rückzahlung_Kaution, Rückzahlung_Kaution, _
    AfaBGL, Sz_Liquidität, Sz_Aufwand As Double
    Dim RestND As Integer
    Dim Aufwand, Liquidität As Double
    Dim Kreditbedarf_Leasing As Double
    ''' <summary>
    ''' All three names are Double.
    ''' </summary>
    Dim Veräusserungserlös, Betr_Veräusserungserlös, Priv_Veräusserungserlös As Double
    Dim Zinsabgrenz_berechnen As Boolean


End Class
