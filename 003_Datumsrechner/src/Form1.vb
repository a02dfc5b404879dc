' Declares the window's input controls (text boxes, two date editors, a flex grid, combo boxes,
' labels, a group box and menu items), together with private working fields that any code in this
' form class can share. The controls are declared Friend WithEvents, so methods can handle their
' events with Handles clauses. The plain Dim fields keep their values for the life of the form
' instance, not just for one call. The import lets CellRange be written without its namespace.
Imports C1.Win.C1FlexGrid

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With WithEvents, assigning a different control to one of these fields moves any
    ''' Handles-bound handlers from the old object to the new one.
    ''' </summary>
    Friend WithEvents WochenW1 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents TagW1 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7d As System.Windows.Forms.GroupBox
    Friend WithEvents Label86 As System.Windows.Forms.Label
    ''' <summary>
    ''' Von_dat and Bis_dat are the form's only two C1DateEdit controls, so they are the only
    ''' date-entry fields in this class.
    ''' </summary>
    Friend WithEvents Bis_dat As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents Von_dat As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents BetragB As C1.Win.C1Input.C1TextBox
    Friend WithEvents fgT As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents combo17 As System.Windows.Forms.ComboBox
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents combo18 As System.Windows.Forms.ComboBox
    Friend WithEvents combo19 As System.Windows.Forms.ComboBox
    Friend WithEvents RatensparenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FristenrechnerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AußergerichtlicheRechtsbehelfsfristBeiVerwaltungsaktenDesFinanzamtesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KlageVorDemFinanzgerichtToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MutterschutzfristenUndElternzeitToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KündigungsfristenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BGBFristenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SteuerUndSVTermineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatumsBerechnungenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatumsAdditionSubtraktionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnzahlTageBerechnenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnzahlArbeitstageunterjährigToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RechnungsabgrenzungspostenAufwandsverteilungToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AufbewahrungsfristenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TeillohnzahlungszeiträumeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KalenderwochenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Dim at class level declares Private instance fields, and every method of this form shares
    ''' them.
    ''' </summary>
    Dim loctoParseExact As DateTime
    Dim inhalt As String
    Dim Lauftage As Integer
    Dim Laufmonate As Integer
    Dim Laufjahre As Integer
    ''' <summary>
    ''' Because t, M and reply are typed Object, value types stored in them are boxed, and member
    ''' calls on them are resolved late.
    ''' </summary>
    Dim t As Object
    Dim M As Object

    Dim i As Integer
    Dim j As Integer

    ''' <summary>
    ''' Date is the Visual Basic alias of System.DateTime, so DatK1 has the same type as
    ''' loctoParseExact.
    ''' </summary>
    Dim DatK1 As Date
    Dim ArbTage As Integer

    Dim To3 As String

    Dim reply As Object

    ''' <summary>
    ''' CellRange comes from the imported C1.Win.C1FlexGrid namespace, the same library as the fgT
    ''' grid.
    ''' </summary>
    Dim rng As CellRange

End Class
