' Holds program-wide state: file locations in a Leasing-Rechner folder under the user's roaming
' application data, the shared grids fgV and fgVW, and flags such as Vollversion. Verwaltungladen
' fills fgVW from the binary file at dateiVerwaltung and supplies defaults for rows 1, 20 and 21
' when those cells are blank.
Imports System.IO
Imports C1.C1Excel.C1XLBook

Module Module1
    Public Programmname As String = " * musterware.example"
    Public appdatapath As String = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Leasing-Rechner")
    ''' <summary>
    ''' Resolves to a second Leasing-Rechner folder nested inside appdatapath.
    ''' </summary>
    Public Excel_Speicherort As String = appdatapath & "\" & "Leasing-Rechner"
    Public Fußtext As String = "© musterware / Dipl.-Kfm. Erika Muster"

    Public dateiVerwaltung As String = appdatapath & "\" & "VerwPAZ"

    Public dateiVerwaltung_SteuernGewsT As String = appdatapath & "\" & "VerwPKEGewSt"
    Public dateiVerwaltung_SteuernEst As String = appdatapath & "\" & "VerwPKEEst"
    Public dateiVerwaltung_SteuernKöst As String = appdatapath & "\" & "VerwPKEKöst"

    ''' <summary>
    ''' Without their own As clause, docname and Extra_Headline take the following As String, so
    ''' both are strings, while effzart below has no type and is Object.
    ''' </summary>
    Public Kopfzeile As String, Fußzeile As Object, docname, Extra_Headline As String


    Public EditorAn As Boolean = True

    Public effzart
    Public abbrech, existiert As Boolean

    Public mindate, maxdate As Date

    Public fgV As New C1.Win.C1FlexGrid.C1FlexGrid
    Public fgVW As New C1.Win.C1FlexGrid.C1FlexGrid


    Public Vollversion As Boolean = True

    ''' <summary>
    ''' Eight untyped elements, indices 0 to 7.
    ''' </summary>
    Public Reg(7)
    Public Vers As Integer = 225

    ''' <summary>
    ''' If loading throws, for instance because the file does not exist yet, the catch writes a full
    ''' default set, including rows 2, 3 and 22, which the success path never touches.
    ''' </summary>
    Public Sub Verwaltungladen()
        Try
            fgVW.LoadGrid(dateiVerwaltung, C1.Win.C1FlexGrid.FileFormatEnum.Binary, C1.Win.C1FlexGrid.FileFlags.AsDisplayed)
            If CStr(fgVW.Item(1, 1)) = "" Then fgVW.Item(1, 1) = 3
            If CStr(fgVW.Item(20, 1)) = "" Then fgVW.Item(20, 1) = 3
            If CStr(fgVW.Item(21, 1)) = "" Then fgVW.Item(21, 1) = 10
        Catch
            fgVW.Item(2, 1) = "Max Mustermann"
            fgVW.Item(3, 1) = "Dipl.-Kfm. u. Steuerberater"
            fgVW.Item(1, 1) = 3
            fgVW.Item(20, 1) = 3
            fgVW.Item(21, 1) = 10
            fgVW.Item(22, 1) = 1
        End Try
    End Sub
End Module
