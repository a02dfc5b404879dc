Module Module1

    Public appdatapath As String
    Public fehlertext As String = "Fehler: Prüfen Sie bitte Ihre Eingaben."
    Public Programmname As String = " * syvibex-soft.com"
    Public Vollversion As Boolean = True
    Public mistake As Boolean
    Public Dateifehler, fehlerindex As Integer
    Public Vers As Integer = 222
    ''' <summary>
    ''' Reg(7) declares eight Object slots, indexes 0 to 7.
    ''' </summary>
    Public Reg(7)
End Module
