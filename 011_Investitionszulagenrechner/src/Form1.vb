Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports C1.C1Excel
Imports C1.C1Pdf
Imports C1.Win.C1Input
Imports C1.Win.C1FlexGrid
Imports Microsoft.VisualBasic

Partial Public Class Form1

    ''' <summary>
    ''' Created together with the form object, before InitializeComponent runs, so this grid already
    ''' exists while the designer grids are still Nothing.
    ''' </summary>
    Private fgZ As New C1.Win.C1FlexGrid.C1FlexGrid

    Dim inhalt As String 'aktueller Zelleninhalt
    Dim Thesbetrag, Nachbetrag As Double 'Differenzbeträge
    Dim Index1 As Integer ' Manipulationsindex
    Dim index2 As Integer
    Dim index3 As Integer
    Dim wertalt As Object 'Wert der durch die wertAufruf procedure vorher übertragen wurde
    Dim comboindexalt As Object
    Dim datenänderung As Boolean 'merkt die Datenänderung im MIP und umrechnung schriftlich auf dem Formular
    Dim tb As System.Windows.Forms.TextBox 'manipulationsfeld
    Dim tk As System.Windows.Forms.ComboBox ' manipulationsfeld
    Dim hi1, hi2, hi3, hi4, hi5, hi6, hi7, hi8 As Double 'Hilfsvariable für Anlagenklasse, InvProz, AFAProz, Dismost, AntragsprÜfung etc
    Dim z As Integer
    Dim i, j As Integer 'Hilfsvariablen
    Dim abbruch As Boolean = False
    Private Anzahljahre As Integer
    Private enddatum As Date
    Private afabeginndatum
    Private min As Double
    Private Rücklage As Double
    Private BAbzug As Double
    Private RestAfaBGL As Double
    Private Restnutzungsdauer As Double
    Private Exist_Steuerdaten As Boolean

    ''' <summary>
    ''' Designer controls stay Nothing until InitializeComponent runs, so any setup that touches
    ''' them must come after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
