' Fills one row of the fg_K table for a remaining-useful-life period. It copies values forward
' from the row above, has Normal_Afa compute the regular depreciation, and then derives the
' residual book value. Columns that hold running totals restart at zero whenever the calendar year
' in column 1 differs from the previous row; otherwise they continue that row's total. Every step
' reads row zeile - 1, so a filled preceding row is required.
Option Strict Off
Option Explicit On
Imports C1.Win.C1FlexGrid
Module Rechenmodule1

    Private Sub Restnutzungsdauer(ByVal zeile As Integer, ByRef Afa_Datum As Date, ByVal Afa_Art As String, ByVal degr_AfaSatz As Double, ByVal Last_SafaJahr As Integer, ByVal fg As C1FlexGrid)
        Try
            ' Remaining duration comes from the previous row, while the per-period day, month and
            ' column 10 values are zeroed so that only accumulated columns carry history.
            fg_K(zeile, 5) = fg_K(zeile - 1, 12) 'Restdauer / Jahre
            fg_K(zeile, 6) = 0 'In diesem Jahr AfA-Tage
            ' With the previous row in 2023 and this row in 2024, the accumulated days reset to 0,
            ' whereas two rows in the same year keep the running total.
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 7) = 0 'AfA-Tage aufgelaufen
            Else
                fg_K(zeile, 7) = fg_K(zeile - 1, 7) 'AfA-Tage aufgelaufen
            End If
            fg_K(zeile, 8) = 0 'Afa_Monate
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 9) = 0 'Afa_Monate aufgelaufen
            Else
                fg_K(zeile, 9) = fg_K(zeile - 1, 9) 'Afa_Monate aufgelaufen
            End If
            fg_K(zeile, 10) = 0
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 11) = 0
            Else
                fg_K(zeile, 11) = fg_K(zeile - 1, 11)
            End If

            fg_K(zeile, 12) = fg_K(zeile - 1, 12) 'Afa_Jahr_Rest
            fg_K(zeile, 13) = fg_K(zeile - 1, 35) 'Rest_Buchwert
            fg_K(zeile, 14) = fg_K(zeile - 1, 16) 'Afa_Bemessung
            ' Normal_Afa must run before column 4 is read on the next line, because the annual
            ' amount is taken from there.
            Normal_Afa(zeile, Afa_Art, degr_AfaSatz, Last_SafaJahr, fg)
            fg_K(zeile, 16) = fg_K(zeile, 4) 'Afa_Betrag für GJ ohne Anlaufkorrekturen
            ' After a balance sheet date row, the amount already held in column 29 is subtracted
            ' from column 30, e.g. 1200 - 300 = 900.
            If fg_K(zeile - 1, 3) = "Bilanzstichtag" Then
                fg_K(zeile, 17) = fg_K(zeile - 1, 30) - fg_K(zeile - 1, 29)
            Else
                fg_K(zeile, 17) = fg_K(zeile - 1, 30) 'Afa_Betrag für GJ mit Anlaufkorrekturen
            End If
            ' With a base of 5000 and an annual amount of 500, column 15 becomes 4500.
            fg_K(zeile, 15) = fg_K(zeile, 14) - fg_K(zeile, 16)
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 23) = 0 'Sonderafa_1 aufgelaufen
            Else
                fg_K(zeile, 23) = fg_K(zeile - 1, 23) 'Sonderafa_1 aufgelaufen
            End If
            fg_K(zeile, 24) = fg_K(zeile - 1, 24) 'Restjahre
            fg_K(zeile, 25) = fg_K(zeile - 1, 25) 'AfA_Satz
            fg_K(zeile, 26) = 0 'Sonder_AfA
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 27) = 0 'Sonder_AfA_aufgelaufen
            Else
                fg_K(zeile, 27) = fg_K(zeile - 1, 27) 'Sonder_AfA_aufgelaufen
            End If
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 29) = 0
            Else
                fg_K(zeile, 29) = fg_K(zeile - 1, 29) ' Afa_Betrag für GJ in Anlaufsp. Vor.
            End If
            ' Column 17 must already be set above, since column 30 copies it.
            fg_K(zeile, 30) = fg_K(zeile, 17) 'Afa_Betrag für GJ mit Anlaufkorrekturen
            fg_K(zeile, 31) = 0

            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 32) = 0
            Else
                fg_K(zeile, 32) = fg_K(zeile - 1, 32) 'Afa für GJ in StB
            End If
            ' Zeroed before the book value below is computed, so it does not reduce it here.
            fg_K(zeile, 33) = 0 'Sonderafa_1 nicht kalkulatorischer Restbetrag aufgelaufen

            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 34) = 0 'Afa_Restbetrag aufgelaufen, neues Maschinenjahr
            Else
                fg_K(zeile, 34) = fg_K(zeile - 1, 34) 'Afa_Restbetrag aufgelaufen
            End If
            ' Column 13 at 1000 with a single deduction of 100 gives 900.
            fg_K(zeile, 35) = fg_K(zeile, 13) - fg_K(zeile, 18) - fg_K(zeile, 19) - fg_K(zeile, 20) - fg_K(zeile, 21) - fg_K(zeile, 22) - fg_K(zeile, 33) 'Restbuchwert

            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                ' At a year change, the previous row's residual book value becomes the opening
                ' value for the new year.
                fg_K(zeile, 38) = fg_K(zeile - 1, 35) 'Zugangszeitpunkt im GJ, BW 1.1.
            Else
                fg_K(zeile, 38) = fg_K(zeile - 1, 38) 'Afa_restbetrag für Bewegungsnachweis
            End If
            fg_K(zeile, 39) = fg_K(zeile - 1, 39)
            runden(fg_K(zeile, 35), 2) 'Rundungsfehler beseitigen
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub
End Module
