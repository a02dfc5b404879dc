' Module-level state shared across the program: two FlexGrid instances, report header and footer
' texts, a date range, folders under the roaming application data directory, and version and mode
' flags.
Imports System.IO
Imports C1.C1Pdf
Imports C1.Win.C1Input
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid


Module Module1


    Public fgZi As New C1FlexGrid()
    Public fgK_Faktor As New C1FlexGrid()
    Public Kopfzeile, docname, Extra_Headline As String
    Public Programmname As String = " * beispielsoft.example"
    Public Fußzeile
    Public mindate, maxdate As DateTime
    Public appdatapath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "RStG_BilMoG")
    Public CheckDateiPfad As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "FennoLio")
    Public Anzahl_Gesellschafter As Short
    ''' <summary>
    ''' Declared without a type, so its elements are Object; the bound 7 gives eight slots, indices
    ''' 0 to 7.
    ''' </summary>
    Public Reg(7)
    ''' <summary>
    ''' Depends on appdatapath being set first, because module field initializers run in declaration
    ''' order.
    ''' </summary>
    Public Excel_Speicherort As String = appdatapath & "\modulname"
    Public syvibex As Boolean = False
    Public effzart
    Public Fußtext As String = "© Beispielsoft / www.beispielsoft.example"
    Public Einzelprogramm As Boolean = False
    Public Vers As Integer = 239
    Public Einzel_Vers As Integer = 200
    Public Vollversion As Boolean = True
    Public prog As Integer = 0
    Public existiert As Boolean
    Public abbrech As Boolean
    Public KZOT As Boolean = True
    Public Modulname As String
End Module
