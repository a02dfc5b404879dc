''' <summary>
''' Builds an interest ledger in a C1FlexGrid, where each data row is a dated movement.
''' zinsstaffelrechnen_St walks the rows in order and dispatches on the code in column 5 to helpers
''' that set the balance, the rate tranches, the day count, the interest and the running interest.
''' The helpers take no row argument: they share the module fields i (current row) and j
''' (neighbouring row) and pass results on through fields such as Tage, Zins1/Betrag1 and
''' Zins2/Betrag2, so they must run in the dispatcher's order. Rows coded 2 credit the accrued
''' interest, optionally taxed against a yearly allowance looked up in a second grid fgV and carried
''' from row to row in module fields. gridanzeige_St only sets column widths for one of three views.
''' </summary>
Module Steuermodul
    Dim j As Integer
    Dim i As Integer
    Dim z As Integer
    Dim Tage As Integer
    Dim Jahrtage As Integer
    Dim JahrtageA As Integer
    Dim JahrtageB As Integer
    Dim Zins1 As Single
    Dim Zins2 As Single
    Dim Betrag1 As Single
    Dim Betrag2 As Single
    Dim L1 As Single
    Dim L2 As Single
    Dim ZiSu1 As Single
    Dim ZiSu2 As Single
    Dim H1 As String
    Dim Zwi1 As Object
    Dim Zwi2 As Object
    Dim E As Date
    Dim datu1 As Date
    Dim datu2 As Date
    Dim x As Byte
    Dim merkjahr As Int16
    Dim StSatz As Double
    Dim Restfreibetrag As Double
    Dim Test As Object
    Dim fak As UInt16

    ''' <summary>
    ''' x picks the day-count convention (0 to 4) used by every helper, Steu turns on tax for
    ''' credits, and fgV is the tax table read by Konto2_St. merkjahr is reset first so the first
    ''' taxed credit of a run reloads the allowance instead of reusing what an earlier run left. Any
    ''' exception ends in a message box and is not rethrown, so rows after the failing one stay
    ''' unprocessed.
    ''' </summary>
    Sub zinsstaffelrechnen_St(ByRef fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal fgV As C1.Win.C1FlexGrid.C1FlexGrid, ByVal x As Byte, ByVal Steu As Boolean)

        Try
            ' zinsstaffel für Kundenkonto abwickeln.

            merkjahr = 0

            With fg

                fg(0, 1) = "Datum"
                fg(0, 2) = "Gebühr"
                fg(0, 3) = "Anlagebetrag"
                fg(0, 4) = "Zahlbetrag"
                fg(0, 5) = "Kennung"
                fg(0, 7) = "Vorgang"
                fg(0, 8) = "Vorgang"
                fg(0, 9) = "Zins1(+)"
                fg(0, 10) = "Zins2(+)"
                fg(0, 11) = "Guthabenlinie"
                fg(0, 12) = "Zins1(-)"
                fg(0, 13) = "Zins2(-)"
                fg(0, 14) = "Kreditlinie"
                fg(0, 15) = "Limitindex"
                fg(0, 16) = "Berechnungszins"
                fg(0, 17) = "Tage"
                fg(0, 18) = "Zinsen"
                fg(0, 19) = "kumul. Zinsen"
                fg(0, 20) = "Zinsgutschrift"
                fg(0, 21) = "Restsparerfreibetrag vor der Bewegung"
                fg(0, 22) = "Freibetrag"
                fg(0, 23) = "Steuer"
                fg(0, 24) = "Kontostand"

                ' Spaltenformating ---------
                .Cols(1).DataType = GetType(Date)
                .Cols(3).DataType = GetType(Double)
                .Cols(4).DataType = GetType(Double)
                .Cols(5).DataType = GetType(Byte)
                .Cols(7).DataType = GetType(String)
                .Cols(9).DataType = GetType(Single)
                .Cols(10).DataType = GetType(Single)
                .Cols(11).DataType = GetType(Double)
                .Cols(12).DataType = GetType(Single)
                .Cols(13).DataType = GetType(Single)
                .Cols(14).DataType = GetType(Double)
                .Cols(15).DataType = GetType(Byte)
                .Cols(16).DataType = GetType(Double)
                .Cols(17).DataType = GetType(Int64)
                .Cols(18).DataType = GetType(Double)
                .Cols(19).DataType = GetType(Double)
                .Cols(20).DataType = GetType(Double)
                .Cols(21).DataType = GetType(Double)
                .Cols(22).DataType = GetType(Double)
                .Cols(23).DataType = GetType(Double)
                .Cols(24).DataType = GetType(Double)

                ' Only the money columns get two decimals; the rate columns 9, 10, 12 and 13 and
                ' the days column stay unformatted.
                .Cols(4).Format = "##,##0.00"
                .Cols(11).Format = "##,##0.00"
                .Cols(14).Format = "##,##0.00"
                .Cols(18).Format = "##,##0.00"
                .Cols(19).Format = "##,##0.00"
                .Cols(20).Format = "##,##0.00"
                .Cols(21).Format = "##,##0.00"
                .Cols(22).Format = "##,##0.00"
                .Cols(23).Format = "##,##0.00"
                .Cols(24).Format = "##,##0.00"

                .Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                .Select(0, 0, 0, 0)

            End With

            ' The body runs before the exit test, so row 1 is processed even when it is the last
            ' row. Rows with a code other than 0, 1 or 2 are passed over unchanged.
            i = 0
            Do
                i = i + 1
                Select Case fg(i, 5)
                    Case 1 'Zugang
                        Übernahmezinsdaten_St(fg, x)
                        ' The balance has to exist before gültigerZinssatz_St, which splits it
                        ' into rate tranches.
                        Konto1_St(fg, x)

                        gültigerZinssatz_St(fg, x)

                        ' Sets Tage and points j at the next row; Zinsenrechnen_St uses both, so
                        ' this must come first.
                        Zinstagerechnen_St(fg, x)

                        Zinsenrechnen_St(fg, x)

                        kumulierteZinsenrechnen_St(fg, x)

                        ' A deposit row credits no interest.
                        fg(i, 20) = 0

                    ' Code 0 rows skip Übernahmezinsdaten_St, so their own columns 9 to 15 stay in
                    ' force and are what later rows copy. After row 1, these are the only rows
                    ' through which rate data can change.
                    Case 0 'Abgangswert = 0
                        fg(i, 4) = 0
                        If i = 1 Then 'Fall Abgang=0 und i=1 im ersten Durchlauf, dann setze KOntostand=0
                            fg(i, 24) = 0
                        Else
                            Konto1_St(fg, x)
                        End If
                        gültigerZinssatz_St(fg, x)
                        Zinstagerechnen_St(fg, x)
                        Zinsenrechnen_St(fg, x)
                        kumulierteZinsenrechnen_St(fg, x)

                    Case 2 'Abgang
                        Übernahmezinsdaten_St(fg, x)

                        ' Credits the interest accrued up to the previous row, then a new accrual
                        ' starts from this row.
                        Konto2_St(fg, x, Steu, fgV)

                        gültigerZinssatz_St(fg, x)

                        Zinstagerechnen_St(fg, x)

                        Zinsenrechnen_St(fg, x)

                        ' The running interest restarts at this row's own interest because the
                        ' earlier sum was just credited.
                        fg(i, 19) = fg(i, 18)

                End Select
            Loop Until i = fg.Rows.Count - 1

            ' The last row's payment column gets the negated closing balance. Its own interest is
            ' 0 because Zinstagerechnen_St pairs the last row with itself.
            fg(fg.Rows.Count - 1, 4) = -fg(fg.Rows.Count - 1, 24)

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Sub
    ''' <summary>
    ''' Row 1 starts at its column 3 amount. Later rows add column 3 to the previous balance, e.g.
    ''' 5000 + 2000 = 7000.
    ''' </summary>
    Sub Konto1_St(ByRef fg As Object, ByVal x As Object)

        If i <> 1 Then j = i - 1

        If i = 1 Then fg(i, 24) = fg(i, 3) Else fg(i, 24) = fg(j, 24) + fg(i, 3)
        runden(fg(i, 24), 2)

    End Sub
    ''' <summary>
    ''' Puts the previous row's running interest (column 19) into column 20 as the credit. When Steu
    ''' is True, it taxes the part of the credit that exceeds the remaining yearly allowance.
    ''' </summary>
    Sub Konto2_St(ByRef fg As Object, ByVal x As Object, ByVal Steu As Object, ByVal fgV As Object)
        Dim Rundungsstelle As Integer

        If i <> 1 Then j = i - 1
        fg(i, 20) = fg(j, 19)
        runden(fg(i, 20), 2)

        If Steu = True Then 'Steuer rechnen
            ' fgV is read only for the first taxed credit or when the year changes, so later
            ' credits in the same year keep drawing down the same Restfreibetrag.
            If merkjahr = 0 Or Not Year(fg(i, 1)) = merkjahr Then
                z = fgV.rows.count - 1
                ' Scans fgV from the bottom up and stops at the first row whose column 1 year is
                ' not after the credit's year. If fgV is sorted by ascending year, that is the
                ' latest applicable row.
                While z >= 1
                    Test = fg(i, 1)
                    Test = fgV(z, 1)
                    If IsDate(fg(i, 1)) And Len(fgV(z, 1)) >= 4 Then
                        If Year(fg(i, 1)) >= fgV(z, 1) Then
                            ' Grundtarif multiplies the base allowance in column 2 by 1, anything
                            ' else by 2. Column 4 is subtracted and the result floored at 0, and
                            ' the column 5 percentage becomes a fraction.
                            If fgV(z, 3) = "Grundtarif" Then
                                fak = 1
                            Else : fak = 2
                            End If


                            Restfreibetrag = fgV(z, 2) * fak - fgV(z, 4)
                            If Restfreibetrag < 0 Then Restfreibetrag = 0
                            StSatz = fgV(z, 5) / 100

                            merkjahr = Year(fg(i, 1))
                            Exit While
                        End If
                    End If
                    z = z - 1

                End While

            End If

            ' If the first lookup finds no fgV row, merkjahr stays 0, which means no allowance and
            ' no tax.
            If merkjahr = 0 Then
                Restfreibetrag = 0
                StSatz = 0
            End If

            fg(i, 21) = Restfreibetrag

            ' Example: allowance 801, credit 1000, StSatz 0.25 gives column 22 = 801 and allowance
            ' 0. Tax is 0.25 × 199 = 49.75, and the balance rises by 950.25.
            If fg(i, 20) >= Restfreibetrag Then 'es wird ein Freibetag erkannt
                fg(i, 22) = Restfreibetrag
                Restfreibetrag = 0
            Else
                ' A credit below the allowance is fully exempt. A negative credit exempts nothing
                ' but is still subtracted from the allowance before the floor at 0.
                If fg(i, 20) > 0 Then fg(i, 22) = fg(i, 20) Else fg(i, 22) = 0 'es wird ein Freibetag erkannt
                Restfreibetrag = Restfreibetrag - fg(i, 20)
                If Restfreibetrag < 0 Then Restfreibetrag = 0
            End If
            Rundungsstelle = 2

            fg(i, 23) = StSatz * (fg(i, 20) - fg(i, 22))
            runden(fg(i, 23), Rundungsstelle)

            ' A negative credit would produce negative tax, which is clamped to 0 here.
            If fg(i, 23) < 0 Then fg(i, 23) = 0

            fg(i, 24) = fg(i - 1, 24) + fg(i, 20) - fg(i, 23)
        Else
            fg(i, 24) = fg(i - 1, 24) + fg(i, 20)
        End If
        runden(fg(i, 24), 2)

    End Sub
    ''' <summary>
    ''' Counts days from this row's date to the next row's date; on the last row j is clamped to i,
    ''' giving 0. Cases 0 and 3 go through ZinstagePANGV with Tage as the argument, and the other
    ''' cases take the plain calendar-day difference.
    ''' </summary>
    Sub Zinstagerechnen_St(ByRef fg As Object, ByVal x As Object)
        j = i + 1
        If j > fg.Rows.Count - 1 Then j = fg.Rows.Count - 1
        Select Case x
            Case 0 ' 30 E/360 compensation

                ZinstagePANGV(fg(i, 1), fg(j, 1), Tage)
                fg(i, 17) = Tage
            Case 1 'Year Day 365 / 366

                Tage = DateDiff(DateInterval.Day, fg(i, 1), fg(j, 1))
                fg(i, 17) = Tage
            Case 2 'Month Day 30

                Tage = DateDiff(DateInterval.Day, fg(i, 1), fg(j, 1))
                fg(i, 17) = Tage
            Case 3 ' 30 E/Kal

                ZinstagePANGV(fg(i, 1), fg(j, 1), Tage)
                fg(i, 17) = Tage
            Case 4 ' CDOA-days

                Tage = DateDiff(DateInterval.Day, fg(i, 1), fg(j, 1))
                fg(i, 17) = Tage
        End Select

    End Sub
    ''' <summary>
    ''' Splits the balance in column 24 into up to two tranches. For a debit below the credit line
    ''' (column 14), everything goes at column 12. Otherwise, with limit index 1, everything goes at
    ''' column 13; if not, the line goes at column 12 and the excess at column 13. Example: −1500
    ''' against a line of 1000 gives −1000 and −500, so debit interest comes out negative.
    ''' </summary>
    Sub gültigerZinssatz_St(ByRef fg As Object, ByVal x As Object)
        Select Case fg(i, 24)
            Case Is < 0
                Select Case Math.Abs(fg(i, 24))
                    Case Is < fg(i, 14)
                        Zins1 = fg(i, 12)
                        Betrag1 = fg(i, 24)
                        Zins2 = fg(i, 12)
                        Betrag2 = 0

                    Case Else 'dh. haben, Betrag2 = Betrag1 + Betrag2(KV)
                        If fg(i, 15) = 1 Then
                            Zins1 = fg(i, 13)
                            Betrag1 = fg(i, 24)
                            Zins2 = fg(i, 13)
                            Betrag2 = 0
                        Else
                            Zins1 = fg(i, 12)
                            Betrag1 = -fg(i, 14)
                            Zins2 = fg(i, 13)
                            Betrag2 = fg(i, 24) + fg(i, 14)
                        End If
                End Select
            ' Credit balances follow the same pattern with Guthabenlinie (column 11) and rates 9
            ' and 10. Example: 15000 over a line of 10000 gives 10000 at column 9 and 5000 at
            ' column 10.
            Case Else
                Select Case fg(i, 24)
                    Case Is < fg(i, 11)
                        Zins1 = fg(i, 9)
                        Betrag1 = fg(i, 24)
                        Zins2 = fg(i, 9)
                        Betrag2 = 0

                    Case Else
                        If fg(i, 15) = 1 Then
                            Zins1 = fg(i, 10)
                            Betrag1 = fg(i, 24)
                            Zins2 = fg(i, 10)
                            Betrag2 = 0
                        Else
                            Zins1 = fg(i, 9)
                            Betrag1 = fg(i, 11)
                            Zins2 = fg(i, 10)
                            Betrag2 = fg(i, 24) - fg(i, 11)
                        End If
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Carries rate columns 9 to 15 forward from the previous row; row 1 keeps its own values.
    ''' </summary>
    Sub Übernahmezinsdaten_St(ByRef fg As Object, ByVal x As Object)
        If i = 1 Then Exit Sub
        j = i - 1
        fg(i, 9) = fg(j, 9)
        fg(i, 10) = fg(j, 10)
        fg(i, 11) = fg(j, 11)
        fg(i, 12) = fg(j, 12)
        fg(i, 13) = fg(j, 13)
        fg(i, 14) = fg(j, 14)
        fg(i, 15) = fg(j, 15)
    End Sub
    ''' <summary>
    ''' Interest for one period is the sum over both tranches of amount × rate/100 × days / year
    ''' basis. The basis is 360 for x = 0 and 2, 365 for x = 3 and 4, and the actual year length for
    ''' x = 1.
    ''' </summary>
    Sub Zinsenrechnen_St(ByRef fg As Object, ByVal x As Object)
        Select Case x
            Case 0 ' 30 E/360 compensation
                fg(i, 18) = Betrag1 * (Zins1 / 100) * Tage / 360 + Betrag2 * (Zins2 / 100) * Tage / 360
            Case 1 'Year Day 365 / 366

                ' The date strings are written day.month.year and converted using the current
                ' culture, so this branch depends on a culture that reads dates in that order.
                Zwi1 = Year(fg(i, 1))
                datu1 = "01.01." & Zwi1
                Zwi2 = Year(fg(i, 1))
                datu2 = "31.12." & Zwi2
                JahrtageA = 1 + DateDiff(DateInterval.Day, datu1, datu2)

                ' j here is the next row, set by Zinstagerechnen_St. Across a year end the period
                ' is split at 31.12. Example: 1000 at 2 % from 1.12. to 31.1. of a non-leap year
                ' gives L1 = 30 and L2 = 31, so 20 × 30/365 + 20 × 31/365 ≈ 3.34.
                If Year(fg(i, 1)) = Year(fg(j, 1)) Then
                    Tage = DateDiff(DateInterval.Day, fg(i, 1), fg(j, 1))
                    fg(i, 18) = Betrag1 * (Zins1 / 100) * Tage / JahrtageA + Betrag2 * (Zins2 / 100) * Tage / JahrtageA
                Else
                    Zwi1 = Year(fg(j, 1))
                    datu1 = "01.01." & Zwi1
                    Zwi2 = Year(fg(j, 1))
                    datu2 = "31.12." & Zwi2
                    JahrtageB = 1 + DateDiff(DateInterval.Day, datu1, datu2)

                    E = Trim("31.12." & Str(Year(fg(i, 1))))
                    L1 = DateDiff(DateInterval.Day, fg(i, 1), E)
                    L2 = DateDiff(DateInterval.Day, E, fg(j, 1))

                    ZiSu1 = Betrag1 * (Zins1 / 100) * L1 / JahrtageA + Betrag2 * (Zins2 / 100) * L1 / JahrtageA
                    ZiSu2 = Betrag1 * (Zins1 / 100) * L2 / JahrtageB + Betrag2 * (Zins2 / 100) * L2 / JahrtageB
                    fg(i, 18) = ZiSu1 + ZiSu2
                End If
            Case 2 'Month Day 30
                fg(i, 18) = Betrag1 * (Zins1 / 100) * Tage / 360 + Betrag2 * (Zins2 / 100) * Tage / 360
            Case 3 ' 30 E/Kal.
                fg(i, 18) = Betrag1 * (Zins1 / 100) * Tage / 365 + Betrag2 * (Zins2 / 100) * Tage / 365
            Case 4 ' CDOA-days
                fg(i, 18) = Betrag1 * (Zins1 / 100) * Tage / 365 + Betrag2 * (Zins2 / 100) * Tage / 365
        End Select
        runden(fg(i, 18), 2)

    End Sub
    ''' <summary>
    ''' Running interest total: row 1 starts with its own interest, and later rows add theirs to the
    ''' previous row's column 19.
    ''' </summary>
    Sub kumulierteZinsenrechnen_St(ByRef fg As Object, ByVal x As Object)
        If i <> 1 Then j = i - 1
        If i = 1 Then fg(i, 19) = fg(i, 18) Else fg(i, 19) = fg(j, 19) + fg(i, 18)
    End Sub
    ''' <summary>
    ''' Alternative credit step. It scans fgV top down, so the last row whose column 1 date year is
    ''' not after the credit year wins. The allowance is column 2 × (column 3 + 1) − column 4, and
    ''' StSatz is column 5 unscaled. Column 22 holds StSatz × credit, column 23 the part of that
    ''' covered by the allowance, and the balance grows by the credit minus their difference. With
    ''' Steu False, only the rounding of column 24 runs.
    ''' </summary>
    Sub zinsgutschrift_St(ByRef fg As Object, ByVal x As Object, ByVal Steu As Object, ByVal fgV As Object)
        If i <> 1 Then j = i - 1
        fg(i, 20) = fg(j, 19)
        runden(fg(i, 20), 2)

        If Steu = True Then 'Steuer rechnen
            If merkjahr = 0 Or Not Year(fg(i, 1)) = merkjahr Then

                For z = 1 To fgV.rows.count - 1 Step 1
                    If Year(fg(i, 1)) >= Year(fgV(z, 1)) Then
                        Restfreibetrag = fgV(z, 2) * (fgV(z, 3) + 1) - fgV(z, 4)
                        StSatz = fgV(z, 5)
                        merkjahr = Year(fg(i, 1))

                    End If
                Next

            End If

            fg(i, 21) = Restfreibetrag

            fg(i, 22) = StSatz * fg(i, 20)

            If fg(i, 22) >= Restfreibetrag Then
                fg(i, 23) = Restfreibetrag
                Restfreibetrag = 0
            Else
                fg(i, 23) = fg(i, 22)
                Restfreibetrag = Restfreibetrag - fg(i, 23)
            End If

            fg(i, 24) = fg(i, 22) - fg(i, 23)

            fg(i, 24) = fg(i - 1, 24) + fg(i, 20) - fg(i, 24)
        End If

        runden(fg(i, 24), 2)

    End Sub
    ''' <summary>
    ''' Width 0 hides a column. View 0 shows the date, columns 3 and 8, the credit and the balance.
    ''' View 1 adds interest and running interest, and view 2 also shows the four rates and the
    ''' days. Columns 21 to 23 keep their current widths.
    ''' </summary>
    Sub gridanzeige_St(ByVal fg As Object, ByVal x As Object)
        Select Case x
            Case 0 'Gesamtansicht
                With fg
                    .Cols(0).Width = 0
                    .Cols(1).Width = 70
                    .cols(2).width = 0
                    .cols(3).width = 90
                    .Cols(4).Width = 0
                    .Cols(5).Width = 0
                    .Cols(6).Width = 0
                    .Cols(7).Width = 0
                    .Cols(8).Width = 80
                    .Cols(9).Width = 0
                    .Cols(10).Width = 0
                    .Cols(11).Width = 0
                    .Cols(12).Width = 0
                    .Cols(13).Width = 0
                    .Cols(14).Width = 0
                    .Cols(15).Width = 0
                    .Cols(16).Width = 0
                    .Cols(17).Width = 0
                    .Cols(18).Width = 0
                    .Cols(19).Width = 0
                    .Cols(20).Width = 90
                    .Cols(24).Width = 100
                    .Width = 452

                End With
            Case 1 'Steueransicht
                With fg
                    .Cols(0).Width = 0
                    .Cols(1).Width = 70
                    .cols(2).width = 0
                    .cols(3).width = 90
                    .Cols(4).Width = 0
                    .Cols(5).Width = 0
                    .Cols(6).Width = 0
                    .Cols(7).Width = 0
                    .Cols(8).Width = 80
                    .Cols(9).Width = 0
                    .Cols(10).Width = 0
                    .Cols(11).Width = 0
                    .Cols(12).Width = 0
                    .Cols(13).Width = 0
                    .Cols(14).Width = 0
                    .Cols(15).Width = 0
                    .Cols(16).Width = 0
                    .Cols(17).Width = 0
                    .Cols(18).Width = 90
                    .Cols(19).Width = 90
                    .Cols(20).Width = 90
                    .Cols(24).Width = 100
                    .Width = 632

                End With
            Case 2 'Zinsansicht
                With fg
                    .Cols(0).Width = 0
                    .Cols(1).Width = 70
                    .cols(2).width = 0
                    .cols(3).width = 90
                    .Cols(4).Width = 0
                    .Cols(5).Width = 0
                    .Cols(6).Width = 0
                    .Cols(7).Width = 0
                    .Cols(8).Width = 80
                    .Cols(9).Width = 50
                    .Cols(10).Width = 50
                    .Cols(11).Width = 0
                    .Cols(12).Width = 50
                    .Cols(13).Width = 50
                    .Cols(14).Width = 0
                    .Cols(15).Width = 0
                    .Cols(16).Width = 0
                    .Cols(17).Width = 40
                    .Cols(18).Width = 90
                    .Cols(19).Width = 90
                    .Cols(20).Width = 90
                    .Cols(24).Width = 100
                    .Width = 682

                End With
        End Select
    End Sub

End Module
