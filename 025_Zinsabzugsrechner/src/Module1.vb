' Holds application-wide state shared by the forms: program flags, folder and file paths under
' ApplicationData, print and header texts, dates, and a shared grid. It also provides runden, an
' in-place rounding helper.
Option Explicit On
Imports C1.Win.C1FlexGrid
Imports C1.win.C1Input

Module Module1
    Public syvibex As Boolean = True
    Public Einzelprogramm As Boolean = False
    Public Vers As Integer = 235
    Public Einzel_Vers As Integer = 200
    Public KZOT As Boolean = True
    Public Reg(7)
    Public prog As Integer = 0
    Public CheckDateiPfad As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "FennoLio")
    Public GHJKL As String = CheckDateiPfad
    Public Programmname As String = " - syvibex-soft.com"
    Public Firmenname As String = "© syvibex-soft"
    Public Fußtext As String = "© Syvibex-Soft GmbH"
    Public Anzahl_Gesellschafter As Short    'max Anzahl Bis total 10
    Public appdatapath As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Zinsabzugsrechner")
    ''' <summary>
    ''' Base path without extension. FlexPdfCreator.Save appends ".pdf" and lengthens this value
    ''' after a failed save, so the change persists for later saves.
    ''' </summary>
    Public Excel_Speicherort As String = appdatapath & "\Zinsab"
    Public fgVW As New C1FlexGrid()
    Public dateiVerwaltung As String = appdatapath & "\QTBSMX"
    Public EditorAn As Boolean = True
    Public dat1 As DateTime
    Public dat2 As DateTime
    Public dat4 As DateTime
    Public prompt As String
    Public reply
    Public mistake As Boolean
    Public Dateifehler As Integer
    Public fehlerindex As Integer
    Public inhalt As String
    Public Fußzeile As String
    Public FußzeileB As String
    Public Kopfzeile As String
    Public BerechnenAktion As Integer
    Public DruckenAktion As Integer
    Public Druckart As Byte
    Public effmethode As String
    Public Extra_Headline As String
    Public hiSt As Boolean

    ''' <summary>
    ''' Rounds halves upward, toward positive infinity: 2.345 with 2 places gives 234.5 + 0.5 = 235,
    ''' which becomes 2.35, and -2.345 gives -234, which becomes -2.34. Values beyond Decimal range
    ''' raise OverflowException.
    ''' </summary>
    Public Sub runden(ByRef zahl As Double, ByVal Kommastellen As Integer)
        ' The product is taken as Decimal, so a half that a Double stores just below it still
        ' rounds up. NaN and infinities stay as they are.
        If Double.IsNaN(zahl) Or Double.IsInfinity(zahl) Then Exit Sub
        Dim multiplikator As Decimal
        multiplikator = CDec(10 ^ Kommastellen)
        zahl = CDbl(Int(CDec(zahl) * multiplikator + 0.5D) / multiplikator)
    End Sub
End Module
