' Holds globals shared by the form and the exporters, such as the export base path, the error text
' and the header and footer strings. Module2 adds a rounding helper. Print and export code writes
' Kopfzeile, Fußzeile and docname here before each output.
Imports System.IO

Module Module1

    'Allgemeine Conststanten
    Public appdatapath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Einkommensteuer_Rechner")
    Public syvibex As Boolean = True
    Public geba As Boolean = True    'nur dummy 27.04.2011 Querverweise lösen
    Public fehlertext As String = "Fehler: Prüfen Sie bitte Ihre Eingaben."
    ''' <summary>
    ''' A base name without an extension; exporters append ".xls" or ".pdf" and, when saving fails,
    ''' "_1", "_2" and so on.
    ''' </summary>
    Public Excel_Speicherort As String = appdatapath & "\ExcelExport"       'Speicherort Appdata
    Public Programmname As String = "Einkommensteuerrechner - Beispielhaus - Version 2016.1"

    Public Fußzeile As Object = "© Beispielhaus"
    Public Fußtext As String = "© Beispielhaus"
    Public Dateifehler As Integer
    Public mistake As Boolean

    Public fehlerindex As Integer

    'Excel Kopzeile
    Public Kopfzeile As String

    'Druck/Export Dateiname
    Public docname As String

End Module

Module Module2


#Region "runden"

    ''' <summary>
    ''' Rounds half up in place. For example, 1377.856 with 2 places gives 137785.6; adding 0.5
    ''' gives 137786.1; Int gives 137786; dividing by 100 gives 1377.86.
    ''' </summary>
    Public Sub runden(ByRef zahl As Double, ByVal Kommastellen As Integer)

        Dim Teiler As Decimal = CDec(10 ^ Kommastellen)            '=100
        Dim wert As Decimal = CDec(zahl) * Teiler          'z.B. 1377,856*100 = 137786
        wert = wert + 0.5D             'z.B. 137786+0,5 = 137786,5
        wert = Int(wert)   'Int = nur ganze Zahlen, daher: = 137786
        zahl = CDbl(wert / Teiler)          '=1377,86

    End Sub
#End Region

End Module
