' Fills one row of the module-level grid fg_K for two kinds of asset events. Umb_Plus writes a
' fresh revaluation row from its arguments alone, while Voll_Abgang builds a full-disposal row
' from the row directly above it. Voll_Abgang carries year-to-date columns forward only while
' column 1 of both rows falls in the same calendar year, and restarts them otherwise. It calls
' Normal_Afa partway through so that later steps can use what Normal_Afa writes, and it finally
' sets the module flag Vollabgang. Both routines report any exception in a message box and leave
' the row as far as it was written.
Imports System.Math
Imports C1.C1Excel


Partial Module Rechenmodule1

    ''' <summary>
    ''' Reads no other row, so it can start a new sequence. The transfer value goes to columns 10,
    ''' 11 and 35, the new cost to 12 and 39, and the remaining life to 14 and 16. Column 36 sums
    ''' both accumulated depreciation figures, e.g. kumNAFA 300 plus kumSAfa 200 gives 500. Column
    ''' 37 is not written.
    ''' </summary>
    Private Sub Umb_Plus(ByVal zeile As Integer _
                         , ByVal AK As Double _
                         , ByVal ÜWert As Double _
                         , ByVal ND As Integer _
                         , ByVal RND As Integer _
                         , ByVal kumSatz As Double _
                         , ByVal kumSAfa As Double _
                         , ByVal kumNAFA As Double _
                         )
        Try
            fg_K(zeile, 4) = 0
            fg_K(zeile, 5) = 0
            fg_K(zeile, 6) = 0
            fg_K(zeile, 7) = 0
            fg_K(zeile, 8) = 0
            fg_K(zeile, 9) = 0

            fg_K(zeile, 10) = ÜWert             'Übertragungswert
            fg_K(zeile, 11) = ÜWert
            fg_K(zeile, 12) = AK               'Anschaffungs- und Herstellungskosten neu
            fg_K(zeile, 13) = 0
            fg_K(zeile, 14) = RND                 'Restlaufzeitberechung
            fg_K(zeile, 15) = 0
            fg_K(zeile, 16) = RND                'nach Umbewertung
            fg_K(zeile, 17) = 0
            fg_K(zeile, 18) = 0
            fg_K(zeile, 19) = 0
            fg_K(zeile, 20) = 0
            fg_K(zeile, 21) = 0
            fg_K(zeile, 22) = 0
            fg_K(zeile, 23) = 0
            fg_K(zeile, 24) = kumSAfa
            fg_K(zeile, 25) = kumSatz

            fg_K(zeile, 26) = 0
            fg_K(zeile, 27) = 0
            fg_K(zeile, 28) = 0
            fg_K(zeile, 28) = 0
            fg_K(zeile, 29) = 0
            fg_K(zeile, 30) = 0
            fg_K(zeile, 31) = 0
            fg_K(zeile, 32) = 0
            fg_K(zeile, 33) = 0
            fg_K(zeile, 34) = 0

            fg_K(zeile, 35) = ÜWert
            fg_K(zeile, 36) = kumNAFA + kumSAfa
            fg_K(zeile, 38) = 0

            fg_K(zeile, 39) = AK
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Needs zeile to be at least 1 with the row above already filled, because nearly every value
    ''' is taken from row zeile - 1.
    ''' </summary>
    Private Sub Voll_Abgang(ByVal zeile As Integer _
                         , ByRef Afa_Datum As Date _
                         , ByVal Afa_Art As String _
                         , ByVal degr_AfaSatz As Double _
                         , ByVal Last_SafaJahr As Integer _
                         , ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Try

            fg_K(zeile, 4) = 0
            ' The whole previous book value from column 12 becomes the disposed amount, e.g. 5000
            ' above gives 5000 in columns 5 and 8 and 0 in column 12 below.
            fg_K(zeile, 5) = fg_K(zeile - 1, 12)
            fg_K(zeile, 6) = 0

            ' Year-to-date columns all follow this pattern: a new calendar year in column 1
            ' restarts them, while the same year carries over or adds to the previous row's value.
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 7) = 0
            Else
                fg_K(zeile, 7) = fg_K(zeile - 1, 7)
            End If

            fg_K(zeile, 8) = fg_K(zeile - 1, 12)
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 9) = fg_K(zeile, 8)
            Else
                ' E.g. 1000 in column 9 above plus 5000 disposed gives 6000 in the same year, but
                ' only 5000 in a new year.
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
            fg_K(zeile, 15) = fg_K(zeile - 1, 14)
            fg_K(zeile, 16) = 0

            ' Normal_Afa runs after columns 13 to 16 are prepared from the previous row; columns
            ' 15 and 16 are set again afterwards, so whatever it stored there is overridden.
            Normal_Afa(zeile, Afa_Art, degr_AfaSatz, Last_SafaJahr, fg)

            fg_K(zeile, 15) = fg_K(zeile, 14)
            fg_K(zeile, 16) = 0
            ' After a balance-sheet-date row, the previous row's column 29 is taken out of the
            ' carried transfer value.
            If fg_K(zeile - 1, 3) = "Bilanzstichtag" Then
                fg_K(zeile, 17) = fg_K(zeile - 1, 30) - fg_K(zeile - 1, 29)          'Übertragungswert aus dem WJ
            Else
                fg_K(zeile, 17) = fg_K(zeile - 1, 30)          'Übertragungswert aus dem WJ
            End If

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

            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 32) = 0
            Else
                fg_K(zeile, 32) = fg_K(zeile - 1, 32)
            End If

            ' Column 35 is used as scratch here: the opening value in 13 minus columns 18 to 22 is
            ' passed to runden with two places, copied into 33, and then column 35 is cleared to
            ' zero.
            fg_K(zeile, 35) = fg_K(zeile, 13) _
                - fg_K(zeile, 18) - fg_K(zeile, 19) - fg_K(zeile, 20) - fg_K(zeile, 21) - fg_K(zeile, 22)

            runden(fg_K(zeile, 35), 2)

            fg_K(zeile, 33) = fg_K(zeile, 35)
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 34) = fg_K(zeile, 33)
            Else
                fg_K(zeile, 34) = fg_K(zeile - 1, 34) + fg_K(zeile, 33)
            End If

            fg_K(zeile, 35) = 0
            ' Column 37 is the part of the disposed amount not covered by column 33, e.g. 5000
            ' minus 4800 gives 200, and column 30 is then reduced by it.
            fg_K(zeile, 37) = fg_K(zeile, 8) - fg_K(zeile, 33)
            fg_K(zeile, 30) = fg_K(zeile, 30) - fg_K(zeile, 37)

            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                ' In a new year, column 38 takes the previous row's column 35 instead of resetting
                ' to zero.
                fg_K(zeile, 38) = fg_K(zeile - 1, 35)
            Else
                fg_K(zeile, 38) = fg_K(zeile - 1, 38)
            End If

            fg_K(zeile, 39) = 0

            ' The flag stays unchanged if an exception ends the routine earlier.
            Vollabgang = True

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub


End Module
