' Shares two unset strings and two nested folder paths under the user's roaming application data
' directory.
Imports System.IO

Module Module1
    Public Fußzeile As String
    Public Kopfzeile As String
    Public appdatapath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "FennoLio")
    Public Excel_Speicherort As String = appdatapath + "\" + "Währungsrechner"
End Module
