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

    ''' <summary>
    ''' Monatsende is True when dat1 is the last day of its month, e.g. 31.12.2006.
    ''' </summary>
    Public Sub monatsletzter(ByVal dat1 As Date, ByRef Monatsende As Boolean)
        Monatsende = Month(dat1) <> Month(DateAdd(DateInterval.Day, 1, dat1))
    End Sub
End Module
