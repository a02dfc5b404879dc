''' <summary>
''' Globals of the loan report: the page header and footer text that Druckvorschau prints on every
''' page. The caller sets them before it calls Druckvorschau.anzeigen.
''' </summary>
Public Module Module1
    Public Kopfzeile As String = ""
    Public FußzeileB As String = ""
End Module
