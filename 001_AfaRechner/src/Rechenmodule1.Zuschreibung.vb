Option Strict Off


Imports Afa_Rechner.Module1


Partial Module Rechenmodule1

    ''' <summary>
    ''' Fills row zeile from row zeile - 1, so the previous row must exist and column 1 of both rows
    ''' must hold dates. Any error only shows a message box and can leave the row partly filled.
    ''' </summary>
    Private Sub Zuschreibung(ByVal zeile As Integer)
        Try

            fg_K(zeile, 5) = fg_K(zeile - 1, 12)    ' Gesamtfortschreibung AK AK gesamt / Gesamtfortschreibung AK AK vom Vorjahr
            fg_K(zeile, 6) = 0  ' Gesamtfortschreibung AK Zugänge
            ' Columns 7, 9, 11, 23, 32 and 34 restart at 0 when this row's year differs from the
            ' previous row's, and carry over within a year.
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 7) = 0
            Else
                fg_K(zeile, 7) = fg_K(zeile - 1, 7)
            End If  ' Gesamtfortschreibung AK AK gesamt / Gesamtfortschreibung AK AK vom Vorjahr
            fg_K(zeile, 8) = 0  ' Gesamtfortschreibung AK Zugänge 
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 9) = 0
            Else
                fg_K(zeile, 9) = fg_K(zeile - 1, 9)
            End If  ' Gesamtfortschreibung AK AK gesamt / Gesamtfortschreibung AK AK vom Vorjahr
            fg_K(zeile, 10) = 0 ' Gesamtfortschreibung AK Zugänge
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 11) = 0
            Else
                fg_K(zeile, 11) = fg_K(zeile - 1, 11)
            End If
            fg_K(zeile, 12) = fg_K(zeile - 1, 12)   ' Gesamtfortschreibung AK AK gesamt / Gesamtfortschreibung AK AK vom Vorjahr
            fg_K(zeile, 13) = fg_K(zeile - 1, 35)   ' Gesamtfortschreibung AK Zugänge
            fg_K(zeile, 14) = fg_K(zeile - 1, 16) ' Abgänge NBW
            fg_K(zeile, 15) = 0 ' Abgänge RHB-Wert
            fg_K(zeile, 16) = fg_K(zeile - 1, 16)   'Fortgeführter Buchwert
            If fg_K(zeile - 1, 3) = "Bilanzstichtag" Then
                ' When the previous row is "Bilanzstichtag", its column 29 is deducted, e.g. 1000
                ' - 200 = 800.
                fg_K(zeile, 17) = fg_K(zeile - 1, 30) - fg_K(zeile - 1, 29)  'Umbuchung
            Else
                fg_K(zeile, 17) = fg_K(zeile - 1, 30)   'Umbuchung
            End If
            fg_K(zeile, 18) = 0 ' Zuschreibung ohne Terminologie
            fg_K(zeile, 19) = 0 ' §8 Abs. 4 EStG
            fg_K(zeile, 20) = 0 ' §6b EStG
            fg_K(zeile, 21) = 0 ' Bilanzierungshilfe
            fg_K(zeile, 22) = 0 'Berichtigung
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 23) = 0 '§7g
            Else
                fg_K(zeile, 23) = fg_K(zeile - 1, 23)  '§7g
            End If
            fg_K(zeile, 24) = fg_K(zeile - 1, 24)   'Np-AfA (Invest-Abzugsbetrag)
            fg_K(zeile, 25) = fg_K(zeile - 1, 25) ' Sonder-AfA
            fg_K(zeile, 26) = 0 ' Abgänge Sonderposten
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                ' Column 26 was just set to 0, so a new year always gives 0 here.
                fg_K(zeile, 27) = fg_K(zeile, 26)
            Else
                fg_K(zeile, 27) = fg_K(zeile - 1, 27)
            End If '    Zugänge nach HK-Minderungen  / Abgänge Sonderposten
            fg_K(zeile, 28) = fg_K(zeile, 4)
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 29) = fg_K(zeile, 28)
            Else
                ' Column 28 must be set first, e.g. 300 + 50 = 350 within a year, only 50 in a new
                ' one.
                fg_K(zeile, 29) = fg_K(zeile - 1, 29) + fg_K(zeile, 28)
            End If ' Affärwerte lfd. Wirtschaftjahr  /  Affarwerte Startjahr
            fg_K(zeile, 30) = fg_K(zeile, 17)   'Umbuchung
            fg_K(zeile, 31) = 0 ' Abgänge
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 32) = 0 'Zugänge nach HK-Minderungen  Geändert am 08.11.07
            Else
                fg_K(zeile, 32) = fg_K(zeile - 1, 32)   'Zugänge nach HK-Minderungen  Geändert am 09.11.12
            End If
            fg_K(zeile, 33) = 0 'Nachträgliche  Geändert am 08.11.07
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 34) = 0 'Kumulierte-aufgelauf.AfA  /  Sonderabschr. nach§6 Abs.2 Satz 4 ESt
            Else
                fg_K(zeile, 34) = fg_K(zeile - 1, 34)   'Kumulierte-aufgelauf.AfA  /  Sonderabschr. nach§6 Abs.2 Satz 4 ESt
            End If
            fg_K(zeile, 35) = fg_K(zeile, 13) + fg_K(zeile, 4)  'Affärwerte lfd. Wirtschaftjahr
            ' Needs columns 28 and 30 already set above.
            fg_K(zeile, 36) = fg_K(zeile, 30) - fg_K(zeile, 28) 'Endwert nach  G 34
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 38) = fg_K(zeile - 1, 35)   'Affärwerte vom Vorjahr
            Else
                fg_K(zeile, 38) = fg_K(zeile - 1, 38)   'Affärwerte vom Vorjahr Geändert am 09.11.12
            End If
            ' Column 39 adds column 4 on every row and is never reset on a new year.
            fg_K(zeile, 39) = fg_K(zeile - 1, 39) + fg_K(zeile, 4)  ' Verrechnung nach § 9 Teil 4 GewStDV 09.11.12 Geändert am 12.04.16
            runden(fg_K(zeile, 35), 2)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
End Module
