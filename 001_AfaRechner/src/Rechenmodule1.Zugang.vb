Partial Module Rechenmodule1

    ''' <summary>
    ''' Reads row zeile - 1 throughout, so zeile must be at least 1 and the previous row must hold a
    ''' date in column 1. Columns are written in order.
    ''' </summary>
    Private Sub Zugang(ByVal zeile As Integer)
        Try
            fg_K(zeile, 5) = fg_K(zeile - 1, 12) 'BSW AfA Berechnung EURO
            fg_K(zeile, 6) = fg_K(zeile, 4) 'AfA in Euro jed Jahr
            ' At a year change the yearly totals restart. Example: previous column 7 = 500 and
            ' column 6 = 200 gives 700 in the same year, 200 in a new year.
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 7) = fg_K(zeile, 6)
            Else
                fg_K(zeile, 7) = fg_K(zeile - 1, 7) + fg_K(zeile, 6)
            End If
            fg_K(zeile, 8) = 0
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 9) = 0
            Else
                fg_K(zeile, 9) = fg_K(zeile - 1, 9)
            End If
            fg_K(zeile, 10) = 0
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 11) = 0
            Else
                fg_K(zeile, 11) = fg_K(zeile - 1, 11) 'Zugang im Jahr
            End If
            ' Adds column 4 to the previous row and never resets at a year change.
            fg_K(zeile, 12) = fg_K(zeile - 1, 12) + fg_K(zeile, 4) 'BSW AfA Berechnung mit KO (erst mehrere Zugänge im Jahr berücksichtigt)
            fg_K(zeile, 13) = fg_K(zeile - 1, 35) 'Gesamtbetrag AfA (BSW AfA Berechnung mit KO)
            fg_K(zeile, 14) = fg_K(zeile - 1, 16)   'Höchstbetrag Euro
            fg_K(zeile, 15) = 0 'Zugang im jahr
            fg_K(zeile, 16) = fg_K(zeile - 1, 16) 'Bestandswert (erst mehrere Zugänge im Jahr berücksichtigt)
            ' After a Bilanzstichtag row, that row's column 29 is deducted from its column 30.
            If fg_K(zeile - 1, 3) = "Bilanzstichtag" Then
                fg_K(zeile, 17) = fg_K(zeile - 1, 30) - fg_K(zeile - 1, 29) 'Buchwert AfA Berechnung für neue IAB(BSW AfA Berechnung mit KO)
            Else
                fg_K(zeile, 17) = fg_K(zeile - 1, 30) 'Buchwert AfA Berechnung für neue IAB(BSW AfA Berechnung mit KO)
            End If
            fg_K(zeile, 18) = 0 'Amortisation
            fg_K(zeile, 19) = 0 'Amortisat zura AfA
            fg_K(zeile, 20) = 0 'Amortisat ab Umbuchung auf 07
            fg_K(zeile, 21) = 0 'Zeitwert Altf. 1.8.72
            fg_K(zeile, 22) = 0
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 23) = 0
            Else
                fg_K(zeile, 23) = fg_K(zeile - 1, 23) 'Abgang Euro
            End If
            fg_K(zeile, 24) = fg_K(zeile - 1, 24) 'Höchstbetrag Euro mit BW Abgang
            fg_K(zeile, 25) = fg_K(zeile - 1, 25) 'Bestandswert Euro mit BW Abgang
            fg_K(zeile, 26) = 0 'AfA Korrektur
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 27) = 0
            Else
                fg_K(zeile, 27) = fg_K(zeile - 1, 27)
            End If
            fg_K(zeile, 28) = 0 'Zeitwert Altf. Umbuchung
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 29) = 0 'AfA Umbuchung
            Else
                fg_K(zeile, 29) = fg_K(zeile - 1, 29) 'AfA Umbuchung
            End If

            ' Needs columns 17 and 26 of this row set first.
            fg_K(zeile, 30) = (fg_K(zeile, 17) + fg_K(zeile, 26)) 'NEU - AfA Gesamtbetrag mit KO
            fg_K(zeile, 31) = fg_K(zeile, 6) 'NEU - AfA Summe kum./Geschäftsw. Grafik
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 32) = fg_K(zeile, 6)
            Else
                fg_K(zeile, 32) = fg_K(zeile - 1, 32) + fg_K(zeile, 6)
            End If
            fg_K(zeile, 33) = 0  'Zuschreibung in Euro
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 34) = 0 'Zuschreibung kumuliert
            Else
                fg_K(zeile, 34) = fg_K(zeile - 1, 34) 'Zuschreibung kumuliert
            End If
            ' Needs column 13 set first.
            fg_K(zeile, 35) = fg_K(zeile, 13) + fg_K(zeile, 6) 'NEU - Gesamtbetrag AfA mit Korr       für BSW und Abschreibungsdauer
            fg_K(zeile, 36) = fg_K(zeile - 1, 36) 'AfA Korrektur vor.Zug.aus Vor Jahr
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                ' Unlike the other yearly columns, a year change does not reset this to 0. It
                ' takes the previous row's column 35.
                fg_K(zeile, 38) = fg_K(zeile - 1, 35) 'AfA Korrektur Laufendes Jahr
            Else
                fg_K(zeile, 38) = fg_K(zeile - 1, 38) 'AfA Korrektur Laufendes Jahr
            End If
            fg_K(zeile, 39) = fg_K(zeile - 1, 39) + fg_K(zeile, 4) 'Gesamtbetrag AfA mit Korrektur
            runden(fg_K(zeile, 35), 2)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

End Module
