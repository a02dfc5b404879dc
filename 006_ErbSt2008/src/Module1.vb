Module Module1

    ''' <summary>
    ''' Only indexes 1 to 7 are filled by Vollversionscheck; index 0 stays unused.
    ''' </summary>
    Public Reg(7)
    Public Vers As Integer = 226
    Public mistake As Boolean
    Public Dateifehler As Integer
    Public fehlerindex As Integer
    Public appdatapath As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Erbschaftsteuer_Rechner")
    ''' <summary>
    ''' Base name without extension; the exporters add ".xls" or ".pdf" and a "_n" counter on retry.
    ''' </summary>
    Public Excel_Speicherort As String = appdatapath & "\Erbschaftsteuerrechner"
    Public fehlertext As String = "Fehler: Prüfen Sie bitte Ihre Eingaben."
    Public Programmname As String = " - dalbera.com"
    Public docname As String = "Erbschaftsteuer-Rechner - dalbera.com"
    Public Kopfzeile As String
    Public Fußzeile = "© dalbera.com"
    Public Fußtext As String = "© dalbera.com"
    Public Vollversion As Boolean = True

    '@@@@@@@@@@@@@@@@@@@@@@@@ Runden @@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@
    Public Sub runden(ByRef zahl As Double, ByVal Kommastellen As Integer)

        ' Rounds halves upward: 1.25 with one place gives 12.5 + 0.5 = 13, so 1.3. Since Int
        ' floors, -1.25 gives -1.2. The product is taken as Decimal, so a half that a Double
        ' stores just below it still rounds up. NaN and infinities stay as they are.
        If Double.IsNaN(zahl) Or Double.IsInfinity(zahl) Then Exit Sub
        Dim a As Decimal
        'round to closest whole number
        a = CDec(10 ^ Kommastellen)
        zahl = CDbl(Int(CDec(zahl) * a + 0.5D) / a)

    End Sub

End Module
