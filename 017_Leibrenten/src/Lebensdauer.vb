' Holds the state of a Windows Forms form: many shared fields that the form's members read and
' write, plus construction and disposal. The constructor builds the designer controls, and Dispose
' releases the designer's component container before the base form.
Imports System.Windows.Forms
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Lebensdauer
    Inherits System.Windows.Forms.Form

    Dim Fak_zoom As Double = 1.0
    ''' <summary>
    ''' A C1FlexGrid instance is created by the field initializer, which runs before the constructor
    ''' body.
    ''' </summary>
    Dim fgSpeich As New C1.Win.C1FlexGrid.C1FlexGrid
    Dim merk As Integer
    Dim abst As Integer
    Dim Kuda As String
    Dim toolname As String, abbruch As Boolean = False
    Dim abbruchdatum, da1 As Date
    Dim datok As Boolean = True
    Dim Dateiname As String
    Dim inhalt As String
    Dim i, j, z, datensatz As Integer
    Dim loctoParseExact As Date
    ''' <summary>
    ''' Ten accepted date patterns: eight or six digits without separators, and dotted forms with
    ''' one- or two-digit day and month and a two- or four-digit year.
    ''' </summary>
    Dim zulässig() As String = {"ddMMyyyy", "ddMMyy", "dd.MM.yy", "dd.MM.yyyy", "d.M.yyyy",
                                "d.M.yy", "dd.M.yyyy", "dd.M.yy", "d.MM.yyyy", "d.MM.yy"}
    Dim tb As TextBox
    Dim tk As ComboBox
    Dim tc As CheckBox
    Dim Abstand As Integer
    Dim hi1, hi2, hi3 As Double
    Dim x, Hidat1, Hidat2, dat1, dat2, dat3, dat4, dat5, enddatum As Date
    Dim dat20, dat21, dat22, dat23, dat24 As Date
    Dim VEndwert, Barwert As Object
    Dim T0, TN, Meldung, Barwertdatum As String
    Dim effzi As Object
    Dim Firstdate As Date
    Dim sprung, fall As Integer
    Dim br, kumZahlungen, EVI, Geszi, Betragneu As Object
    Dim anz, tt As Integer
    Dim Tagwert As String, Hilfswert As String
    Dim beprintingTable As Boolean
    ''' <summary>
    ''' Upper bound 25 gives 26 slots, indices 0 to 25.
    ''' </summary>
    Dim Listarray(25) As Object
    Dim Dynstufen, Zeilen As Integer
    Dim kumBarwert, kumbarwert2, Lauftage, Faktor As Object
    ''' <summary>
    ''' Each bound of 115 gives 116 slots, indices 0 through 115.
    ''' </summary>
    Dim ÜberlebensmatrixP1(115), ÜberlebensmatrixP2(115), Jahre, Tage, Fak, Al1, Al2, lx1, lx2, SuPx, zi As Object
    Dim P1(115) As Long, P2(115) As Long
    Dim Bearbeiten As Integer
    Dim co1 As Integer
    Dim lang, lang2 As Object
    Dim Quellverzeichnis, Zielverzeichnis, datnam As String
    Dim Druckfehler As Integer
    Dim Leibrentenbetrag, L1, L2, Ko1, Ko2 As Object
    Dim it As Integer
    Dim TName As String
    Dim comb5 As Integer
    Dim prompt As String
    Dim monatsende As Boolean
    Dim reply, Zwert As Object
    Private components As System.ComponentModel.IContainer

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose and only when the designer created
        ' one.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
