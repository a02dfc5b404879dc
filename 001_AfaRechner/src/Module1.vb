''' <summary>
''' Global state of the program: licence values, the data files under appdatapath (one set per
''' company, the company number is appended), the calculation choices and the shared grids.
''' </summary>
Module Module1
    ' Licence (Versionscheck): trial until the check has read a valid key file.
    Public Vollversion As Boolean = False
    Public Reg(7) As Object
    Public Vers As Integer = 238
    Public fehlertext As String = "Fehler: Prüfen Sie bitte Ihre Eingaben."

    ' Data files
    Public appdatapath As String = System.IO.Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData), "Afa_Rechner")
    Public Firma_Speicherort As String = appdatapath & "\Firmendatei"
    Public WG_Speicherort As String = appdatapath & "\WGDatei"
    Public Bew_Speicherort As String = appdatapath & "\BewDatei"
    Public LAFA_Speicherort As String = appdatapath & "\LAFADatei"
    Public MAFA_Speicherort As String = appdatapath & "\MAFADatei"
    Public STO_Speicherort As String = appdatapath & "\Standortdatei"
    Public SAFA_Speicherort As String = appdatapath & "\Sonderafadatei"
    Public GebAfa_Speicherort As String = appdatapath & "\Gebäudeafadatei"
    Public Konten_Speicherort As String = appdatapath & "\Kontendatei"
    Public KontenBasisdatei_Speicherort As String = appdatapath & "\Konten_BasisdateiSKR03"
    Public Bilanz_Speicherort As String = appdatapath & "\Bilanzdatei"
    Public BilanzBasisdatei_Speicherort As String = appdatapath & "\Bilanz_Basisdatei"
    Public Verw_Speicherort As String = appdatapath & "\Verwaltungsdatei"
    Public LetzteFirma As String = appdatapath & "\LetzteFirma"
    Public Excel_Speicherort As String = appdatapath & "\Afa-Rechner"

    ' Company and asset state
    Public firmenindex As Integer = 1
    Public FirmenExistieren As Boolean
    Public FirmaAufruf As Integer
    Public Spjahr As Integer
    Public akt_WG As Integer
    Public WG_Nr As Integer

    ' Calculation choices (BerechnenForm and its three dialogs)
    Public Berechnenaktion As Integer
    Public Berechnen_Index1 As Integer
    Public Berechnen_Index2 As Integer
    Public Berechnen_Index3 As Integer
    Public Berechnen_Sako1 As Integer
    Public Berechnen_Sako2 As Integer
    Public AnSp_index As Integer
    Public Kopfzeile As String
    Public y As Integer

    ' Shared grids
    Public fg_K As New C1.Win.C1FlexGrid.C1FlexGrid
    Public fg_Bew As New C1.Win.C1FlexGrid.C1FlexGrid
    Public fg_LAfa As New C1.Win.C1FlexGrid.C1FlexGrid
    Public fg_MAfa As New C1.Win.C1FlexGrid.C1FlexGrid
    Public fg_Firma As New C1.Win.C1FlexGrid.C1FlexGrid
    Public fg_GebAfa As New C1.Win.C1FlexGrid.C1FlexGrid
    Public fg_SAfa As New C1.Win.C1FlexGrid.C1FlexGrid
    Public fg_Sp As New C1.Win.C1FlexGrid.C1FlexGrid
    Public fgSachKo As New C1.Win.C1FlexGrid.C1FlexGrid
    Public fgBilanz As New C1.Win.C1FlexGrid.C1FlexGrid
    Public fgZ As New C1.Win.C1FlexGrid.C1FlexGrid
End Module
