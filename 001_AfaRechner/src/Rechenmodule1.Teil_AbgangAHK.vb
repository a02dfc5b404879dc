Option Strict Off
Option Explicit On


Imports C1.Win.C1Input
Imports System.Math
Imports C1.Win.C1FlexGrid
Imports System.Drawing.FontStyle
Imports C1.C1Excel

Imports System.IO.File

Partial Module Rechenmodule1

    ''' <summary>
    ''' Fills row zeile of fg_K from row zeile - 1, so zeile must be at least 1. The fg argument is
    ''' only passed on to Normal_Afa.
    ''' </summary>
    Private Sub Teil_AbgangAHK(ByVal zeile As Integer, ByRef Afa_Datum As Date, ByVal Afa_Art As String, ByVal degr_AfaSatz As Double, ByVal Last_SafaJahr As Integer, ByVal fg As C1FlexGrid)
        Dim anteiliger_degrAfa, kum_Inv_alt As Double
        ' ======== Buchwerte 1.1. ======================
        Try
            kum_Inv_alt = 0
            anteiliger_degrAfa = 0
            '=================================
            fg_K.Item(zeile, 5) = fg_K.Item(zeile - 1, 12) '= Buchverluste
            ' Gewerbesteuer/Körper-Gemeinnützigkeit
            fg_K.Item(zeile, 6) = 0
            ' A new year in column 1 compared with the previous row restarts this and the other
            ' running totals. Otherwise they carry forward.
            If CDate(fg_K.Item(zeile, 1)).Year <> CDate(fg_K.Item(zeile - 1, 1)).Year Then    ' Stillegung Gewerbeertrag
                fg_K.Item(zeile, 7) = 0
            Else
                fg_K.Item(zeile, 7) = fg_K.Item(zeile - 1, 7)
            End If
            ' Kum., Saldenvortrag
            fg_K.Item(zeile, 8) = fg_K.Item(zeile, 4)
            If CDate(fg_K.Item(zeile, 1)).Year <> CDate(fg_K.Item(zeile - 1, 1)).Year Then    ' Stillegung Gewerbeertrag
                fg_K.Item(zeile, 9) = fg_K.Item(zeile, 8)
            Else
                fg_K.Item(zeile, 9) = fg_K.Item(zeile - 1, 9) + fg_K.Item(zeile, 8)
            End If
            ' vorgetragene Verluste
            fg_K.Item(zeile, 10) = 0
            If CDate(fg_K.Item(zeile, 1)).Year <> CDate(fg_K.Item(zeile - 1, 1)).Year Then    ' Stillegung Verlust E+L
                fg_K.Item(zeile, 11) = 0
            Else
                fg_K.Item(zeile, 11) = fg_K.Item(zeile - 1, 11)
            End If
            ' Column 12 carries across year changes and falls by column 8, which equals column 4.
            fg_K.Item(zeile, 12) = fg_K.Item(zeile - 1, 12) - fg_K.Item(zeile, 8)

            ' InvFördermaßnahme ; 1. Berechnung
            ' J: ="DS die nicht in Abgang ist "
            fg_K.Item(zeile, 13) = fg_K.Item(zeile - 1, 35) '' "1. ..
            ' =G37
            fg_K.Item(zeile, 14) = fg_K.Item(zeile - 1, 16)
            ' K
            If fg_K.Item(zeile - 1, 3) = "Bilanzstichtag" Then
                fg_K.Item(zeile, 17) = fg_K.Item(zeile - 1, 30) - fg_K.Item(zeile - 1, 29)
            Else
                fg_K.Item(zeile, 17) = fg_K.Item(zeile - 1, 30) '=M37
            End If
            ' Columns 18 to 22, 26 and 36 are read below but are not written here.
            Normal_Afa(zeile, Afa_Art, degr_AfaSatz, Last_SafaJahr, fg)
            '29. ="reduziert auf AHK nach FörderM (kum.) §6b(5)EStG"
            If CDate(fg_K.Item(zeile, 1)).Year <> CDate(fg_K.Item(zeile - 1, 1)).Year Then    ' Stillegung lfd. Afa
                fg_K.Item(zeile, 23) = 0
            Else
                fg_K.Item(zeile, 23) = fg_K.Item(zeile - 1, 23) '' NUR Für  3. Berechnung EinzelstilleGJ
            End If
            fg_K.Item(zeile, 24) = fg_K.Item(zeile - 1, 24) '' NUR Für  3. Berechnung EinzelstilleGJ
            fg_K.Item(zeile, 25) = fg_K.Item(zeile - 1, 25) '' NUR Für  3. Berechnung EinzelstilleGJ
            If CDate(fg_K.Item(zeile, 1)).Year <> CDate(fg_K.Item(zeile - 1, 1)).Year Then    ' Stillegung lfd. Afa
                fg_K.Item(zeile, 27) = fg_K.Item(zeile, 26)
            Else
                fg_K.Item(zeile, 27) = fg_K.Item(zeile - 1, 27) + fg_K.Item(zeile, 26) '' NUR Für  3. Berechnung EinzelstilleGJ
            End If
            ' §6 9
            If CDate(fg_K.Item(zeile, 1)).Year <> CDate(fg_K.Item(zeile - 1, 1)).Year Then    ' Stillegung lfd. Afa
                fg_K.Item(zeile, 29) = 0
            Else
                fg_K.Item(zeile, 29) = fg_K.Item(zeile - 1, 29)
            End If
            ' This is only a first value. It is reduced further below by column 37, which needs
            ' columns 8 and 33.
            fg_K.Item(zeile, 30) = fg_K.Item(zeile, 17) + fg_K.Item(zeile, 26)   '  M 
            '31. AfaMehrbetrag abzgl. Übertrag GewSt Körper §6 (9)EStG
            fg_K.Item(zeile, 31) = 0
            If CDate(fg_K.Item(zeile, 1)).Year <> CDate(fg_K.Item(zeile - 1, 1)).Year Then    ' Stillegung lfd. Afa
                fg_K.Item(zeile, 32) = 0
            Else
                fg_K.Item(zeile, 32) = fg_K.Item(zeile - 1, 32)
            End If
            ' Kürzung der Förderm./Stille-Reserve III. Art
            ' 17.01.2019 NEU 
            ' Ermittlung der anteilig abgehenden Stille-Reserve III. Art auf den Einzelposten
            ' AHK: N37
            ' anteiliger AHK-Pauschal§6b Abs.3aeStG, wenn kein Veräußerungsgewinn vorliegt
            '  35. ="DS nicht in Abgang (kum.) nach §6b(3a)EStG+§13(3)EStG)"
            Dim Inv_kum_dif As Double
            ' Inv_kum_dif =       ANSCHAFFUNGSJAHR      AHK  + de kum_Inv
            Inv_kum_dif = fg_K.Item(zeile, 13) - _
                          fg_K.Item(zeile, 18) - _
                          fg_K.Item(zeile, 19) - _
                          fg_K.Item(zeile, 20) - _
                          fg_K.Item(zeile, 21) - _
                          fg_K.Item(zeile, 22)
            ' Scans upward to row 1 for rows whose column 2 date is in the same year as this row's
            ' but later, adding column 8 less column 6.
            For p = zeile - 1 To 1 Step -1
                ' Suche Summe aller Afa-Posten Anschaffungsjahr und bisherigen Abgänge im AJ
                If (CDate(fg_K.Item(p, 2)).Year = CDate(fg_K.Item(zeile, 2)).Year) And (CDate(fg_K.Item(p, 2)) > CDate(fg_K.Item(zeile, 2))) Then
                    kum_Inv_alt = kum_Inv_alt + fg_K.Item(p, 8) - fg_K.Item(p, 6)
                End If
            Next
            ' The sum over earlier rows plus the previous column 12 is the divisor for the share
            ' on the next line. Example: column 36 = 1,000, column 4 = 200, sum = 10,000 gives a
            ' share of 20, column 33 = 180 and column 36 = 980. A zero sum gives a share of 0.
            kum_Inv_alt = kum_Inv_alt + fg_K.Item(zeile - 1, 12)
            ' Löschung der Luftbuchungen
            ' nur kum.: zusätzliche Afa Jahr
            If kum_Inv_alt <> 0 Then
                anteiliger_degrAfa = fg_K.Item(zeile, 36) * fg_K.Item(zeile, 4) / (kum_Inv_alt)  ' BWN
            End If
            ' BWN: über Afa-Abgangsjahr
            fg_K.Item(zeile, 33) = fg_K.Item(zeile, 4) - anteiliger_degrAfa

            ' This must stay after column 33, because column 33 uses column 36 before this
            ' reduction.
            fg_K.Item(zeile, 36) = fg_K.Item(zeile, 36) - anteiliger_degrAfa
            ' Summe des kumulierten verbleibenden Afa.-Abgangsjahr
            If CDate(fg_K.Item(zeile, 1)).Year <> CDate(fg_K.Item(zeile - 1, 1)).Year Then    ' Stillegung lfd. Afa
                fg_K.Item(zeile, 34) = fg_K.Item(zeile, 33)
            Else
                fg_K.Item(zeile, 34) = fg_K.Item(zeile - 1, 34) + fg_K.Item(zeile, 33)
            End If

            fg_K.Item(zeile, 35) = fg_K.Item(zeile, 13) - fg_K.Item(zeile, 18) - fg_K.Item(zeile, 19) - fg_K.Item(zeile, 20) - fg_K.Item(zeile, 21) - fg_K.Item(zeile, 22) - fg_K.Item(zeile, 33)
            '37 =L
            ' aktuell die vorher ermittelte degr. AfA
            ' der anteilige degressive
            fg_K.Item(zeile, 37) = fg_K.Item(zeile, 8) - fg_K.Item(zeile, 33)
            ' Veränderung der lfd. Afa auf Grund des Abganges
            '  N bzw. M - L, hier AHK - anteilger degr. Afa
            fg_K.Item(zeile, 30) = fg_K.Item(zeile, 30) - fg_K.Item(zeile, 37)
            ' = [=ZS_-ZS_i]-[=ZS_-ZS_i-1]
            ' für den anteiligen allgemeinen Afa-Satz muss die kumulierte laufende Afa abgesucht werden
            ' ob abgehenden Anlage ins Abgangsjahr geht 
            ' L definier: noch fest was Zugang im Anschaffungsjahr und kum_Abgang bis dahin
            If CDate(fg_K.Item(zeile, 1)).Year <> CDate(fg_K.Item(zeile - 1, 1)).Year Then    ' spezielle Anfangsbedingung
                fg_K.Item(zeile, 38) = fg_K.Item(zeile - 1, 35)
            Else
                fg_K.Item(zeile, 38) = fg_K.Item(zeile - 1, 38)
            End If
            ' Column 39 also carries across years and falls by column 8.
            fg_K.Item(zeile, 39) = fg_K.Item(zeile - 1, 39) - fg_K.Item(zeile, 8)
            '40 ""
            runden(fg_K.Item(zeile, 33), 2)
            ' Rounding comes only after columns 30, 34 and 37 were derived from the unrounded
            ' values.
            runden(fg_K.Item(zeile, 35), 2)
            runden(fg_K.Item(zeile, 36), 2)
        Catch ex As Exception
            ' Columns written before the error stay in the row.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

End Module
