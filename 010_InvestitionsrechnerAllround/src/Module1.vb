' Holds the program's shared global state: settings paths under the user's ApplicationData folder,
' four shared grids, version and mode flags, and values such as date bounds. Verwaltungladen fills
' the shared grid fgVW from the file at dateiVerwaltung and guarantees defaults for several cells
' in column 1, so code reading fgVW should run after it.
Option Explicit On
Imports System.Security.Principal
Imports System.IO
Imports System.Data.OleDb
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports C1.C1Pdf
Imports System
Imports Microsoft.Win32
Imports System.Net.Mail

Module Module1
    Public effzart
    Public mindate, maxdate As Date
    Public abbrech, existiert As Boolean
    Public Programmname As String = " - invest-tools.example"
    Public appdatapath As String = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Investitionsrechner")
    ''' <summary>
    ''' The storage paths below are the ApplicationData folder plus a fixed name joined with a
    ''' backslash.
    ''' </summary>
    Public STO_Speicherort As String = appdatapath & "\Inv_Typus"
    Public fgC_Speicherort As String = appdatapath & "\Inv_Typus_Datei"
    Public Excel_Speicherort As String = appdatapath & "\Investitionsrechner"
    Public Fußtext As String = "© invest-tools.example"
    Public dateiVerwaltung As String = appdatapath & "\VerwAQX"
    Public dateiVerwaltung_Steuern As String = appdatapath & "\VerwPKT"
    Public Kopfzeile As String, Fußzeile As Object, docname As String

    Public fgH As New C1.Win.C1FlexGrid.C1FlexGrid
    Public fgQ As New C1.Win.C1FlexGrid.C1FlexGrid
    Public fgVW As New C1.Win.C1FlexGrid.C1FlexGrid
    Public fgV As New C1.Win.C1FlexGrid.C1FlexGrid
    Public Extra_Headline As String
    Public prog As Integer = 0
    Public Reg(7)
    Public editoran As Boolean = True
    Public Vollversion As Boolean = True
    Public Vers As Integer = 232


    Public Sub Verwaltungladen()

        Try
            fgVW.LoadGrid(dateiVerwaltung, C1.Win.C1FlexGrid.FileFormatEnum.Excel, C1.Win.C1FlexGrid.FileFlags.AsDisplayed)


            ' After a successful load, only rows 1, 20 and 21 get a default when blank; row 22 is
            ' left as loaded.
            If Convert.ToString(fgVW(1, 1)) = "" Then fgVW(1, 1) = 3

            If Convert.ToString(fgVW(20, 1)) = "" Then fgVW(20, 1) = 3

            If Convert.ToString(fgVW(21, 1)) = "" Then fgVW(21, 1) = 10

        Catch

            ' Any exception during loading, such as a missing or unreadable file, lands here and
            ' fills rows 2 and 3 with placeholder text plus the numeric defaults, including row
            ' 22.
            fgVW(2, 1) = "Max Mustermann"
            fgVW(3, 1) = "Dipl.-Kfm. u. Steuerberater"


            fgVW(1, 1) = 3

            fgVW(20, 1) = 3

            fgVW(21, 1) = 10

            fgVW(22, 1) = 1

        End Try


    End Sub

End Module
