' Holds state shared across the application: flags such as KZOT, syvibex and geba, version
' numbers, and paths under the user's roaming application-data folder. It also holds the shared
' flex grids. Verwaltungladen fills the settings grid fgVW from its binary file and puts defaults
' in empty cells. Form1 calls it again after the settings dialog, and other code reads fgVW cells
' by row.
Imports ratenkredit.ratenkredit
Imports dLL_Kredite

Module Module1

    Public Einzelprogramm As Boolean = False
    Public Vers As Int32 = 237
    Public Kopfzeile As String
    Public Fußzeile
    Public docname As String
    Public KZOT As Boolean = True
    Public Einzel_Vers As Int32 = 200
    Public Extra_Headline As String
    Public syvibex As Boolean = True
    Public prog As Integer = 0

    ''' <summary>
    ''' These paths are resolved once, when the module is first used. The derived file paths below
    ''' are built with a backslash separator.
    ''' </summary>
    Public CheckDateiPfad As String = System.IO.Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "FennoLio")
    Public Programmname As String = " - syvibex-soft.com"



    Public appdatapath As String = System.IO.Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "LeasKauf")

    Public Excel_Speicherort As String = appdatapath & "\Leasen_oder_Kaufen"

    Public Fußtext As String = "© Syvibex-Soft GmbH"

    Public dateiVerwaltung As String = appdatapath & "\VerwPAZ"
    Public dateiVerwaltung_SteuernGewsT As String = appdatapath & "\VerwPKEGewSt"
    Public dateiVerwaltung_SteuernEst As String = appdatapath & "\VerwPKEEst"
    Public dateiVerwaltung_SteuernKöst As String = appdatapath & "\VerwPKEKöst"

    Public EditorAn As Boolean = True

    Public mindate As DateTime
    Public maxdate As DateTime

#Region "AfA-Grids"

    Public fgGebAfa As New C1.Win.C1FlexGrid.C1FlexGrid
    Public fgAfa As New C1.Win.C1FlexGrid.C1FlexGrid

#End Region

#Region "Verwaltungs-grids"
    ''' <summary>
    ''' Verwaltungs-grids
    ''' </summary>
    Public fgVW As New C1.Win.C1FlexGrid.C1FlexGrid
    Public fgV As New C1.Win.C1FlexGrid.C1FlexGrid
    Public abbrech As Boolean
    Public existiert As Boolean
#End Region

    Public effzart
    Public Reg(7)
    ''' <summary>
    ''' GHJKL copies CheckDateiPfad's value at startup; assigning CheckDateiPfad later does not
    ''' change it.
    ''' </summary>
    Public GHJKL As String = CheckDateiPfad
    ''' <summary>
    ''' True picks the prideno2 icon in the results and depreciation-stages windows, False the ALLEVIO one.
    ''' </summary>
    Public geba As Boolean = True
    Public GebAfa_Speicherort As String = appdatapath & "\Gebäudeafadatei"
    Public Extra_vergleichskalk As Boolean
    Public abzi_nachSteuern As Double

    Public Sub Verwaltungladen()
        Try
            ' The grid is loaded from the binary settings file, with its cells as displayed.
            fgVW.LoadGrid(Module1.dateiVerwaltung, C1.Win.C1FlexGrid.FileFormatEnum.Binary, C1.Win.C1FlexGrid.FileFlags.AsDisplayed)

            ' Empty cells get defaults: rows 1 and 20 get 3, and row 21 gets 10.
            If CStr(fgVW.Item(1, 1)) = "" Then fgVW.Item(1, 1) = 3
            If CStr(fgVW.Item(20, 1)) = "" Then fgVW.Item(20, 1) = 3
            If CStr(fgVW.Item(21, 1)) = "" Then fgVW.Item(21, 1) = 10

        Catch
            ' If loading fails, for example because the file is missing, column 1 is filled with
            ' defaults instead. Row 12 is not set here, so the tooltip code in Form1 leaves the
            ' tooltip settings unchanged.
            fgVW.Item(2, 1) = ""
            fgVW.Item(11, 1) = ""
            fgVW.Item(1, 1) = 3
            fgVW.Item(3, 1) = ""
            fgVW.Item(14, 1) = ""
            fgVW.Item(15, 1) = ""
            fgVW.Item(20, 1) = 3
            fgVW.Item(21, 1) = 10
            fgVW.Item(22, 1) = 1

        End Try
    End Sub

End Module
