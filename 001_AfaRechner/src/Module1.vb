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

    ''' <summary>Rounds zahl to Kommastellen places, halves up (2,345 gives 2,35).</summary>
    Public Sub runden(ByRef zahl As Double, ByVal Kommastellen As Integer)
        Dim faktor As Double = 10 ^ Kommastellen
        zahl = Int(zahl * faktor + 0.5) / faktor
    End Sub

    ''' <summary>
    ''' Sorts rows 1 to the end by the date in column spalte, earliest first; rows without a date go
    ''' last. Columns from 1 on move with their row.
    ''' </summary>
    Public Sub sortiergrid(ByRef fgsort As C1.Win.C1FlexGrid.C1FlexGrid, ByVal spalte As Integer)
        Dim zeilen As New List(Of Object())
        For i = 1 To fgsort.Rows.Count - 1
            Dim z(fgsort.Cols.Count - 1) As Object
            For j = 1 To fgsort.Cols.Count - 1
                z(j) = fgsort(i, j)
            Next
            zeilen.Add(z)
        Next
        Dim sortiert = zeilen.OrderBy(Function(z) If(IsDate(z(spalte)), CDate(z(spalte)), Date.MaxValue)).ToList()
        For i = 1 To sortiert.Count
            For j = 1 To fgsort.Cols.Count - 1
                fgsort(i, j) = sortiert(i - 1)(j)
            Next
        Next
    End Sub
End Module
