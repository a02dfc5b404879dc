Partial Module Rechenmodule1


    ''' <summary>
    ''' Reads row zeile - 1 throughout, so zeile must be at least 1. Vollabgang is set only if every
    ''' step succeeds.
    ''' </summary>
    Private Sub UmbuchungAlt_Abgang(ByVal zeile As Integer, ByRef Afa_Datum As Date, ByVal Afa_Art As String, ByVal degr_AfaSatz As Double, ByVal Last_SafaJahr As Integer, ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Try


            'Abgang ohne Restbetrag
            fg_K(zeile, 4) = 0
            fg_K(zeile, 5) = fg_K(zeile - 1, 12) ' vor Abgang (wenn kein Abgang dann = Null)
            fg_K(zeile, 6) = 0
            ' Year totals restart at zero when this row's year differs from the previous row's;
            ' otherwise they are carried forward. The same rule applies in the other Year checks
            ' below.
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 7) = 0
            Else
                fg_K(zeile, 7) = fg_K(zeile - 1, 7)
            End If
            fg_K(zeile, 10) = -fg_K(zeile - 1, 12) 'Gegenbuchung Abgang negativ
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 9) = fg_K(zeile, 8)
            Else
                fg_K(zeile, 9) = fg_K(zeile - 1, 9) + fg_K(zeile, 8)
            End If

            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 11) = +fg_K(zeile, 10)
            Else
                fg_K(zeile, 11) = fg_K(zeile - 1, 11) + fg_K(zeile, 10)
            End If

            fg_K(zeile, 12) = fg_K(zeile - 1, 12) - fg_K(zeile, 8) + fg_K(zeile, 11) ' Kumulierte díeBuchung
            fg_K(zeile, 13) = fg_K(zeile - 1, 35)
            fg_K(zeile, 14) = fg_K(zeile - 1, 16)
            fg_K(zeile, 15) = fg_K(zeile - 1, 14)
            fg_K(zeile, 16) = 0
            Call Normal_Afa(zeile, Afa_Art, degr_AfaSatz, Last_SafaJahr, fg) 'AfA-Betrag aller buchungen berechnen
            ' Cols 15 and 16 are set again after Normal_Afa, so anything it leaves there is
            ' replaced.
            fg_K(zeile, 15) = fg_K(zeile, 14)
            fg_K(zeile, 16) = 0
            If fg_K(zeile - 1, 3) = "Bilanzstichtag" Then
                fg_K(zeile, 17) = fg_K(zeile - 1, 30) - fg_K(zeile - 1, 29) 'Restbuchwert wird auf Null gesetzt 
            Else
                fg_K(zeile, 17) = fg_K(zeile - 1, 30) 'Restbuchwert wird auf Null gesetzt 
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
            ' Col 35 is only temporary here: it is rounded, copied to col 33, then cleared. The
            ' next row reads col 35 into cols 13 and 38, so it gets zero.
            fg_K(zeile, 35) = fg_K(zeile, 13) - fg_K(zeile, 18) - fg_K(zeile, 19) - fg_K(zeile, 20) - fg_K(zeile, 21) - fg_K(zeile, 22) ' kumulierte Buchung des bereits umgegebrochenen Restbuchwertes
            runden(fg_K(zeile, 35), 2) 'Fehlerunterdrückung durch Rundung z.B 0,00000000000714   
            fg_K(zeile, 33) = fg_K(zeile, 35) 'Diese Buchung
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 34) = fg_K(zeile, 33)
            Else
                fg_K(zeile, 34) = fg_K(zeile - 1, 34) + fg_K(zeile, 33)
            End If

            fg_K(zeile, 35) = 0
            ' Must run after col 33 and col 30 are set. Example: col 8 = 500 and col 33 = 200 give
            ' col 37 = 300, and col 30 drops by 300.
            fg_K(zeile, 37) = fg_K(zeile, 8) - fg_K(zeile, 33) ' Restbetrag = AfA-Betrag minus Nachholbetrag des bereits umgebauchten Gebäudeteiles
            fg_K(zeile, 30) = fg_K(zeile, 30) - fg_K(zeile, 37) ' Nur noch der Betrag der nicht mehr auf Afa-Umbuchung fällt wird auf Afa-Abgang gegegbucht

            'die RB-Buchung vom Afa-Betrag (im Nachhinein) aus dem Afa-Konto unter verbunden mit
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 38) = fg_K(zeile - 1, 35) 'Summe der Umbuchungen werden übertragen Rest auf Abgang)
            Else
                fg_K(zeile, 38) = fg_K(zeile - 1, 38)
            End If
            Vollabgang = True
        Catch ex As Exception
            ' Errors are only shown. Cells already written stay in the row.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

End Module
