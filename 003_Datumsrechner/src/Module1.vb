' Holds application-wide state shared by forms and modules: export header and footer texts, flags,
' date bounds, two FlexGrid instances and file locations under the user's application-data folder.
Imports System.IO
Imports C1.Win.C1FlexGrid

Module Module1

    Public Kopfzeile As String
    Public Fußzeile As Object
    Public effzart As Object
    Public abbrech As Boolean
    Public existiert As Boolean
    Public docname As String
    Public Anzahl_Gesellschafter As Short
    Public Extra_Headline As String
    Public syvibex As Boolean = True
    Public Einzelprogramm As Boolean = False
    Public Vers As Integer = 238
    Public Einzel_Vers As Integer = 200
    Public mindate As Date
    Public maxdate As Date
    Public prog As Integer = 0
    Public Modulname As String
    Public Tabellenname As String
    Public Programmname As String = " * syvibex-soft.com"
    Public appdatapath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Datumsrechner_ALLEVIO")
    Public dateiVerwaltung As String = appdatapath & "\EinstellungenB"
    ''' <summary>
    ''' Base path without an extension; the Excel and PDF exports append "_n" and ".xls" or ".pdf"
    ''' to it.
    ''' </summary>
    Public Excel_Speicherort As String = appdatapath & "\Datumsrechner_ALLEVIO"
    Public Fußtext As String = "© syvibex-soft / Dipl.-Kfm. Norviren Prideno / www.syvibex-soft.com"
    Public fGS As New C1.Win.C1FlexGrid.C1FlexGrid
    Public FFFG As New C1.Win.C1FlexGrid.C1FlexGrid 'Eigenheim
    ''' <summary>
    ''' VB array bounds are inclusive, so Reg has eight slots (0 to 7) and ZMatrix is five by four.
    ''' </summary>
    Public Reg(7) As Object
    Public ZMatrix(4, 3) As String
    Public KZOT As Boolean = True 'Kündigungskalender
    Public CheckDateiPfad As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "FennoLio")
    Public Vollversion As Boolean = True

End Module
