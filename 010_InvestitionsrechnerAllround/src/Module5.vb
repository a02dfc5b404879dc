' Finds the date when a running value in one grid column turns from negative to non-negative, with
' dates read from column 1. It interpolates linearly between the two rows around the crossing and
' returns the date through ByRef arguments.
Option Explicit On
Imports System.Security.Principal
Imports System.Data.OleDb
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports C1.C1Pdf
Imports System
Imports Microsoft.Win32

Module Module5


    Public Sub Amort_Datum(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Spalte As Byte, ByRef AmortDatum As String, ByRef Amort_exist As Boolean)

        Try
            Dim i As Integer
            Amort_exist = False
            ' A last-row value of zero or below means no crossing is reported, and Amort_exist
            ' stays False.
            If fg(fg.Rows.Count - 1, Spalte) <= 0 Then 'keine Amortisation innerhalb des Zeitraumes
                Exit Sub
            End If

            ' Scanning backwards from the last row finds the latest crossing; the loop stops at
            ' row 2, which is compared with row 1.
            For i = fg.Rows.Count - 1 To 2 Step -1


                If fg(i, Spalte) >= 0 And fg(i - 1, Spalte) < 0 Then 'Stelle gefunden y= m*x+c
                    Dim AmortEnde As Integer, Sa As Double, Tage As Integer, Amortdat As Integer
                    ZinstagePANGV(fg(i - 1, 1), fg(i, 1), Tage)
                    Sa = Math.Abs(fg(i, Spalte)) + Math.Abs(fg(i - 1, Spalte))
                    ' Example: Tage 90, previous -300, current 600 gives Sa 900 and 90*300/900 =
                    ' 30 days.
                    Amortdat = Tage * Math.Abs(fg(i - 1, Spalte)) / Sa

                    runden(Amortdat, 0)
                    ' Days are split into 30-day months: 75 days becomes 2 months plus 15 days,
                    ' added to the earlier row's date.
                    AmortEnde = CInt(Fix(Amortdat / 30))
                    Amortdat = Amortdat - (AmortEnde * 30)

                    AmortDatum = DateAdd(DateInterval.Month, AmortEnde, CDate(fg(i - 1, 1)))
                    AmortDatum = DateAdd(DateInterval.Day, Amortdat, CDate(AmortDatum))

                    Amort_exist = True
                    Exit For
                End If

            Next

        Catch
            Throw
        End Try


    End Sub


End Module
