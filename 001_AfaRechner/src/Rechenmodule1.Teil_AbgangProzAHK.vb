' Fills one row of fg_K for a partial disposal given as a percentage, turning that percentage into
' an amount and deriving the row's balances from the row above it. Columns that accumulate within
' a calendar year restart when the year in column 1 differs from the previous row's, and otherwise
' carry the previous value forward. Normal_Afa is called midway, after columns 4 to 17 are set and
' before columns 23 to 39 are built. Errors are shown in a message box rather than raised.
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports System.Math
Imports C1.C1Pdf

Partial Module Rechenmodule1

    ''' <summary>
    ''' Needs a row above zeile, and column 4 must hold a percentage on entry. Column 4 is
    ''' overwritten with an amount, so a second run on the same row would apply the percentage to
    ''' that amount.
    ''' </summary>
    Private Sub Teil_AbgangProzAHK(ByVal zeile As Integer, ByRef Afa_Datum As Date, ByVal Afa_Art As String, ByVal degr_AfaSatz As Double, ByVal Last_SafaJahr As Integer, ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Try
            Dim summe As Double = 0
            Dim merk_dbl As Double
            Dim abg_afa As Double = 0
            fg_K(zeile, 5) = fg_K(zeile - 1, 12)
            fg_K(zeile, 6) = 0
            ' The same year test recurs for columns 9, 11, 23, 27, 29, 32, 34 and 38. Each one
            ' restarts on a new year and carries forward within it.
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 7) = 0
            Else
                fg_K(zeile, 7) = fg_K(zeile - 1, 7)
            End If
            ' The base sums column 8 minus column 6 over earlier rows whose column-2 date is in
            ' the same year but later than this row's. The previous row's column 12 is then added.
            For p = zeile - 1 To 1 Step -1

                If Year(fg_K(p, 2)) = Year(fg_K(zeile, 2)) And CDate(fg_K(p, 2)) > CDate(fg_K(zeile, 2)) Then
                    summe = summe + fg_K(p, 8) - fg_K(p, 6)

                End If
            Next

            summe = summe + fg_K(zeile - 1, 12)
            ' Example: a base of 10000 and 25 in column 4 gives 2500. Column 8 repeats that amount
            ' and column 12 subtracts it.
            fg_K(zeile, 4) = summe * fg_K(zeile, 4) / 100
            summe = 0
            fg_K(zeile, 8) = fg_K(zeile, 4)

            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 9) = fg_K(zeile, 8)
            Else
                fg_K(zeile, 9) = fg_K(zeile - 1, 9) + fg_K(zeile, 8)
            End If
            fg_K(zeile, 10) = 0
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 11) = 0

            Else
                fg_K(zeile, 11) = fg_K(zeile - 1, 11)
            End If
            fg_K(zeile, 12) = fg_K(zeile - 1, 12) - fg_K(zeile, 8)
            fg_K(zeile, 13) = fg_K(zeile - 1, 35)
            fg_K(zeile, 14) = fg_K(zeile - 1, 16)
            ' After a Bilanzstichtag row, that row's column 29 is taken off its column 30 before
            ' it is carried into column 17.
            If fg_K(zeile - 1, 3) = "Bilanzstichtag" Then
                fg_K(zeile, 17) = fg_K(zeile - 1, 30) - fg_K(zeile - 1, 29)
            Else
                fg_K(zeile, 17) = fg_K(zeile - 1, 30)
            End If
            Call Normal_Afa(zeile, Afa_Art, degr_AfaSatz, Last_SafaJahr, fg)

            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 23) = 0
            Else
                fg_K(zeile, 23) = fg_K(zeile - 1, 23)
            End If
            fg_K(zeile, 24) = fg_K(zeile - 1, 24)
            fg_K(zeile, 25) = fg_K(zeile - 1, 25)
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 27) = fg_K(zeile, 26)
            Else
                fg_K(zeile, 27) = fg_K(zeile - 1, 27) + fg_K(zeile, 26)
            End If

            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 29) = 0

            Else
                fg_K(zeile, 29) = fg_K(zeile - 1, 29)
            End If

            fg_K(zeile, 30) = fg_K(zeile, 17) + fg_K(zeile, 26)
            fg_K(zeile, 31) = 0
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 32) = 0
            Else
                fg_K(zeile, 32) = fg_K(zeile - 1, 32)
            End If

            merk_dbl = fg_K(zeile, 13) - fg_K(zeile, 18) - fg_K(zeile, 19) - fg_K(zeile, 20) - fg_K(zeile, 21) - fg_K(zeile, 22)
            ' Rebuilds the same base from earlier rows, because summe was cleared after the
            ' percentage was converted.
            For p = zeile - 1 To 1 Step -1

                If Year(fg_K(p, 2)) = Year(fg_K(zeile, 2)) And CDate(fg_K(p, 2)) > CDate(fg_K(zeile, 2)) Then
                    summe = summe + fg_K(p, 8) - fg_K(p, 6)

                End If
            Next
            summe = summe + fg_K(zeile - 1, 12)


            ' Column 36 shrinks by the disposal's share of the base. Example: 4000 * 2500 / 10000
            ' = 1000, so column 33 gets 1500 and column 36 becomes 3000. A zero base gives a share
            ' of 0.
            If summe <> 0 Then
                abg_afa = fg_K(zeile, 36) * fg_K(zeile, 4) / summe
            End If
            fg_K(zeile, 33) = fg_K(zeile, 4) - abg_afa
            fg_K(zeile, 36) = fg_K(zeile, 36) - abg_afa
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 34) = fg_K(zeile, 33)
            Else
                fg_K(zeile, 34) = fg_K(zeile - 1, 34) + fg_K(zeile, 33)
            End If


            fg_K(zeile, 35) = fg_K(zeile, 13) - fg_K(zeile, 18) - fg_K(zeile, 19) - fg_K(zeile, 20) - fg_K(zeile, 21) - fg_K(zeile, 22) - fg_K(zeile, 33)
            ' Column 37 is the part of the disposal amount not in column 33, and column 30 is
            ' reduced by it.
            fg_K(zeile, 37) = fg_K(zeile, 8) - fg_K(zeile, 33)
            fg_K(zeile, 30) = fg_K(zeile, 30) - fg_K(zeile, 37)
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 38) = fg_K(zeile - 1, 35)
            Else
                fg_K(zeile, 38) = fg_K(zeile - 1, 38)

            End If


            ' Column 39 carries the previous row's value less the disposal amount.
            fg_K(zeile, 39) = fg_K(zeile - 1, 39) - fg_K(zeile, 8)

            ' Only columns 33, 35 and 36 are passed to runden. The other columns stay as computed.
            runden(fg_K(zeile, 33), 2)

            runden(fg_K(zeile, 35), 2)
            runden(fg_K(zeile, 36), 2)
        Catch ex As Exception
            ' An exception leaves the row part-filled, and the columns already set keep their
            ' values.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub


End Module
