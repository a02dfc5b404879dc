Imports C1.Win.C1FlexGrid
Module Module1
    ''' <summary>
    ''' KZOT starts True; after the start in trial mode the tests expect it to be False.
    ''' </summary>
    Public KZOT As Boolean = True
    Public Reg(7)
    Public prog As Integer = 0
    Public Vers As Integer = 236
    ''' <summary>
    ''' GHJKL and appdatapath are both built under the user's roaming application data folder.
    ''' </summary>
    Public GHJKL As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "FennoLio")
    Public syvibex As Boolean = True
    Public Einzelprogramm As Boolean = False
    Public Einzel_Vers As Integer = 200
    Public geba As Boolean = True
    Public appdatapath As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "StBRechnungen")
    ''' <summary>
    ''' Ge_StBVV_Speicherort and Ge_StBGebV_Speicherort name files, not folders. They are joined to
    ''' appdatapath with a backslash, and starting the program writes the two schedules there.
    ''' </summary>
    Public Ge_StBVV_Speicherort As String = appdatapath & "\GebV_Daten_StbVV"
    Public Ge_StBGebV_Speicherort As String = appdatapath & "\GebV_Daten_StBGebV"
    ''' <summary>
    ''' Excel_Speicherort is a base path without an extension; the exports add .xls or .pdf to it.
    ''' </summary>
    Public Excel_Speicherort As String = appdatapath & "\ExcelExport"
    Public Programmname As String = " - dalbera.example"
    Public Modulname As String
    Public Kopfzeile As String
    Public docname As String
    Public Fußzeile As Object = "© www.dalbera.example"
    Public Fußtext As String = "© www.dalbera.example"
    ' Ge holds the fee schedule form_Neu reads; fgGe is the grid the built-in tables are written through.
    Public Ge As New C1FlexGrid
    Public fgGe As New C1FlexGrid
    Public indi As Integer
    Public Gebührenverordnung_index As Integer
    Public Paragraphen_index As Integer
End Module
