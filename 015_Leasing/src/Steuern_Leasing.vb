''' <summary>
''' Computes, per calendar year, the tax saving from lease payments, writes it into the grid fgSteu
''' and returns the total in Steuerersparnis. Lease rates and a one-off special payment are read
''' from the payment grid fg and summed per year. Column 5 of fg holds a type code, column 1 a date
''' and column 3 an amount. Depending on EG(17,2), the special payment is either booked in its
''' payment year or spread over the years up to the last lease rate. After sorting by year, each row
''' gets trade tax and then either corporate tax or income tax, Soli and church tax, each taken from
''' a rate table keyed by year. Any exception is shown in a message box and sets fehler.
''' </summary>
Module Steuern_Leasing
    Sub Steu_Leasing(ByVal EG As C1.Win.C1FlexGrid.C1FlexGrid, ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, _
                     ByVal fgGewSt As C1.Win.C1FlexGrid.C1FlexGrid, ByVal fgEst As C1.Win.C1FlexGrid.C1FlexGrid, _
                     ByVal fgKöst As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Bilanz As Boolean, _
                     ByRef fgSteu As C1.Win.C1FlexGrid.C1FlexGrid, ByRef Steuerersparnis As Double, ByRef fehler As Boolean)

        Dim z2 As Integer
        Dim TGZ As Date, Gez_Beginn As Date, Berufung As Date
        Dim Tage As Double, Tage1 As Double, SZ_E1 As Double
        Dim i As Integer, jz As Short, jahr As Short
        Dim j As Integer
        Dim LR As Double, SZ_E As Double, ZS As Double, GewSt8 As Double
        Dim BGL_GewSt As Double, FBG_GewSt As Double, ZSg As Double, Fkt As Double, findneu As Boolean
        Dim Köst As Double, Bilanz_S As Double
        Dim Est As Double, Soli As Double, est_Fakt As Double, Soli_Fakt As Double
        Dim KiSt As Double, KiSt2 As Double, KiSt_Fakt As Double, Esti As Double, Est1i As Double
        Dim OZ As Double, ZE1 As Double, Est2 As Double, Soli2 As Double, Est2i As Double
        Dim estgrund As Short

        Try
            ' findneu stays True until a matching year row is found; the non-distributed
            ' special-payment branch relies on this initial value.
            findneu = True
            fehler = False
            fgSteu.Clear()
            fgSteu(0, 1) = "Jahr"
            fgSteu(0, 2) = "Leasingraten"
            fgSteu(0, 3) = "Sonder-Z."
            fgSteu(0, 4) = "Summe"
            fgSteu(0, 5) = "§8 GewStG"
            fgSteu(0, 6) = "FB §11"
            fgSteu(0, 7) = "BGL GewSt"
            fgSteu(0, 8) = "GewSt"
            fgSteu(0, 9) = "Est"
            fgSteu(0, 10) = "Soli"
            fgSteu(0, 11) = "KiSt"
            fgSteu(0, 12) = "Steuerersparnis"
            'Leasingraten je Jahr summieren
            Dim Leasing_S As Double = 0
            z2 = 0
            'Zuerst die Leasingraten eintragen
            For i = 1 To fg.Rows.Count - 2
                If fg(i, 5) = 1 Then
                    Leasing_S = Leasing_S + fg(i, 3)
                    If Year(fg(i, 1)) <> Year(fg(i + 1, 1)) Then
                        z2 = z2 + 1
                        ' Grows the grid in blocks of 100 rows so that row z2 exists before it is
                        ' written; the surplus is cut off once all years are collected.
                        If fgSteu.Rows.Count - 1 <= z2 Then fgSteu.Rows.Count = z2 + 100
                        fgSteu(z2, 1) = Year(fg(i, 1))
                        fgSteu(z2, 2) = Leasing_S
                        Leasing_S = 0
                    End If
                End If
            Next i
            If fg(fg.Rows.Count - 1, 5) = 1 Then
                'Der letzte Datensatz ist eine Leasingrate
                Leasing_S = Leasing_S + fg(fg.Rows.Count - 1, 3)
            End If
            ' The last year is always written, using the year of the last fg row, even when that
            ' row is not a lease rate.
            z2 = z2 + 1
            fgSteu(z2, 1) = Year(fg(fg.Rows.Count - 1, 1))
            fgSteu(z2, 2) = Leasing_S
            fgSteu.Rows.Count = z2 + 1
            'Die Sonderzahlungen eintragen
            For i = 1 To fg.Rows.Count - 1
                If fg(i, 5) = 6 Then
                    Berufung = fg(i, 1)
                    ZSg = fg(i, 3)
                End If
            Next i
            If EG(17, 2) = False Then
                'Sonderzahlung komplett im Jahr der Zahlung
                For i = 1 To fgSteu.Rows.Count - 1
                    If Year(Berufung) = fgSteu(i, 1) Then
                        fgSteu(i, 3) = ZSg
                        findneu = False
                        Exit For
                    End If
                Next i
                If findneu Then
                    fgSteu.Rows.Count = fgSteu.Rows.Count + 1
                    fgSteu(fgSteu.Rows.Count - 1, 3) = ZSg
                    fgSteu(fgSteu.Rows.Count - 1, 1) = Year(Berufung)
                End If
            Else
                'Sonderzahlung anteilig auf die Jahre bis zum Beginn verteilen
                For i = 1 To fg.Rows.Count - 1
                    ' The last type-5 row gives the start date, and the last type-1 row gives the
                    ' end date of the distribution period.
                    If fg(i, 5) = 5 Then TGZ = fg(i, 1)
                    If fg(i, 5) = 1 Then Gez_Beginn = fg(i, 1)
                Next i
                ZinstagePANGV(TGZ, Gez_Beginn, Tage)
                jz = Year(TGZ)
                ZinstagePANGV(TGZ, Trim("31.12." & jz), Tage1)
                ' Tage ist der gesamte Zeitraum, Tage1 die Tage im ersten Jahr
                SZ_E = ZSg * (Tage1 / Tage)
                runden(SZ_E, 2)
                SZ_E1 = SZ_E   ' Summe der Sonderzahlungen bis zum aktuellen Jahr
                findneu = True
                For i = 1 To fgSteu.Rows.Count - 1
                    If jz = fgSteu(i, 1) Then
                        fgSteu(i, 3) = SZ_E
                        findneu = False
                        Exit For
                    End If
                Next i
                If findneu Then
                    fgSteu.Rows.Count = fgSteu.Rows.Count + 1
                    fgSteu(fgSteu.Rows.Count - 1, 3) = SZ_E
                    fgSteu(fgSteu.Rows.Count - 1, 1) = jz
                End If
                ' Each year after the first gets one row; if the start and end dates fall in the
                ' same year, the loop does not run and only the first share is booked.
                Do While jz <> Year(Gez_Beginn)
                    jz = jz + 1
                    If jz < Year(Gez_Beginn) Then
                        'Sonderzahlungen für das Jahr ermitteln
                        SZ_E = ZSg * 360 / Tage
                        runden(SZ_E, 2)
                        SZ_E1 = SZ_E1 + SZ_E
                    Else
                        'Restliche Sonderzahlungen für das letzte Jahr berechnen
                        SZ_E = ZSg - SZ_E1
                        runden(SZ_E, 2)
                    End If
                    'Und eintragen
                    findneu = True
                    For i = 1 To fgSteu.Rows.Count - 1
                        If jz = fgSteu(i, 1) Then
                            fgSteu(i, 3) = SZ_E
                            findneu = False
                            Exit For
                        End If
                    Next i
                    If findneu Then
                        fgSteu.Rows.Count = fgSteu.Rows.Count + 1
                        fgSteu(fgSteu.Rows.Count - 1, 3) = SZ_E
                        fgSteu(fgSteu.Rows.Count - 1, 1) = jz
                    End If
                Loop
            End If

            'Sortieren des Grids
            fgSteu.Cols(1).Sort = C1.Win.C1FlexGrid.SortFlags.Ascending
            ' Years added later for the special payment were appended at the end, so the rows are
            ' sorted by year before the per-year tax pass.
            fgSteu.Sort(C1.Win.C1FlexGrid.SortFlags.UseColSort, 1, 1)

            For i = 1 To fgSteu.Rows.Count - 1
                'Summe aus Leasingraten und Sonderzahlung
                fgSteu(i, 4) = fgSteu(i, 2) + fgSteu(i, 3)
                If EG(13, 2) = True Or EG(14, 2) = True Then
                    'Hinzurechnung nach §8 GewStG
                    If EG(21, 2) = True Then
                        ' EG(21,2) selects a 20% add-back; otherwise the rate is 65% before 2010
                        ' and 50% from 2010.
                        LR = fgSteu(i, 4) * 0.2
                    ElseIf fgSteu(i, 1) < 2010 Then
                        LR = fgSteu(i, 4) * 0.65
                    Else
                        LR = fgSteu(i, 4) * 0.5
                    End If
                    'Freibeträge berücksichtigen
                    For j = fgGewSt.Rows.Count - 1 To 1 Step -1
                        If Len(fgGewSt(j, 1)) > 2 Then
                            If fgSteu(i, 1) >= fgGewSt(j, 1) Then
                                GewSt8 = fgGewSt(j, 2)
                                BGL_GewSt = 24500 - fgGewSt(j, 4)
                                If BGL_GewSt < 0 Then BGL_GewSt = 0
                                FBG_GewSt = 100000 - fgGewSt(j, 3)
                                If FBG_GewSt < 0 Then FBG_GewSt = 0
                                LR = LR - FBG_GewSt
                                If LR < 0 Then LR = 0
                                ' Example: sum 300000 in 2012 gives LR 150000; with 0 in column 3
                                ' the allowance is 100000, leaving 50000, and a quarter of that is
                                ' 12500.
                                LR = 0.25 * LR
                                Exit For
                            End If
                        End If
                    Next j
                    runden(LR, 2)
                    fgSteu(i, 5) = LR
                    If EG(14, 2) = True Then
                        fgSteu(i, 6) = BGL_GewSt
                    Else
                        fgSteu(i, 6) = 0
                    End If
                    'Bemessungsgrundlage der Gewerbesteuer
                    Bilanz_S = fgSteu(i, 4) + fgSteu(i, 5) - fgSteu(i, 6)
                    If Bilanz_S < 0 Then Bilanz_S = 0
                    runden(Bilanz_S, 2)
                    fgSteu(i, 7) = Bilanz_S
                    'Abrunden auf volle 100 €
                    Bilanz_S = 100 * Fix(Bilanz_S / 100)
                    Fkt = Bilanz_S * 3.5 / 100
                    ' Fkt is 3.5% of the rounded base, and ZS applies GewSt8 as a percentage to
                    ' it. Example: 312500 gives Fkt 10937.5, and with GewSt8 400 ZS is 43750. Both
                    ' are passed to the income-tax calls below.
                    ZS = Bilanz_S * 3.5 / 100 * GewSt8 / 100
                    runden(ZS, 2)
                    fgSteu(i, 8) = ZS
                Else
                    fgSteu(i, 8) = 0
                    ZS = 0
                    Fkt = 0
                End If
                If EG(13, 2) = True Then
                    'Körperschaftsteuer einschl. Soli
                    fgSteu(0, 9) = "Köst, Soli"

                    For j = fgKöst.Rows.Count - 1 To 1 Step -1
                        If Len(fgKöst(j, 1)) > 2 Then
                            If fgSteu(i, 1) >= fgKöst(j, 1) Then
                                ' Combined rate: for example, 15 and 5.5 give 0.15 * 1.055 =
                                ' 0.15825. If no table row matches, the rate from an earlier year
                                ' is reused.
                                Köst = (fgKöst(j, 2) / 100) * (1 + (fgKöst(j, 3) / 100))
                                Exit For
                            End If
                        End If
                    Next j

                    ' In this branch only column 9 is filled; the Soli share is already contained
                    ' in the combined rate.
                    fgSteu(i, 9) = fgSteu(i, 4) * Köst
                    runden(fgSteu(i, 9), 2)
                Else
                    'Einkommensteuer, Soli und Kirchensteuer
                    For j = fgEst.Rows.Count - 1 To 1 Step -1
                        If Len(fgEst(j, 1)) > 2 Then
                            If fgSteu(i, 1) >= fgEst(j, 1) Then
                                est_Fakt = fgEst(j, 2)
                                Soli_Fakt = fgEst(j, 3)
                                ' The lease sum is passed as OZ only when EG(14,2) is set;
                                ' otherwise 0 is passed.
                                If EG(14, 2) = True Then
                                    OZ = fgSteu(i, 4)
                                Else
                                    OZ = 0
                                End If
                                If fgEst(j, 4) = "Grundtarif" Then
                                    estgrund = 1
                                Else
                                    estgrund = 2
                                End If
                                ' Only the first two characters of column 5 are read as the
                                ' church-tax percentage.
                                KiSt_Fakt = CDbl(Mid(fgEst(j, 5), 1, 2))
                                jahr = fgSteu(i, 1)
                                'Steuer ohne Leasingkosten
                                Call EstModul(fg, est_Fakt, Soli_Fakt, estgrund, jahr, Est, Soli, 0, 0, 0, 0, 0)
                                KiSt = Est * KiSt_Fakt / 100
                                'Steuer mit Leasingkosten
                                Call EstModul(fg, est_Fakt - fgSteu(i, 4), Soli_Fakt, estgrund, jahr, Esti, Soli2, OZ, Fkt, 0, 0, ZS)
                                Call EstModul(fg, est_Fakt - fgSteu(i, 4), Soli_Fakt, estgrund, jahr, Est1i, Soli2, OZ, 0, 0, 0, 0)
                                ' ZE1 is the part of the income tax that depends on the trade-tax
                                ' arguments.
                                ZE1 = Est1i - Esti
                                ' Before 2002, KiSt2 is not recomputed and keeps its previous
                                ' value, which is 0 on the first pass.
                                If jahr >= 2002 Then
                                    Est2 = est_Fakt - fgSteu(i, 4)
                                    Call EstModul(fg, Est2, Soli_Fakt, estgrund, jahr, Est2i, Soli2, OZ, Fkt, 0, 0, ZS)
                                    ' Church tax is based on income tax with the trade-tax effect
                                    ' ZE1 added back.
                                    KiSt2 = (Est2i + ZE1) * KiSt_Fakt / 100
                                End If
                                ' Each saving is the tax without leasing minus the tax with
                                ' leasing.
                                fgSteu(i, 9) = Est - Esti
                                ' Soli2 holds the result of whichever EstModul call ran last.
                                fgSteu(i, 10) = Soli - Soli2
                                fgSteu(i, 11) = KiSt - KiSt2
                                runden(fgSteu(i, 9), 2)
                                runden(fgSteu(i, 10), 2)
                                runden(fgSteu(i, 11), 2)
                                Exit For
                            End If
                        End If
                    Next j
                End If
                'Steuerersparnis des Jahres
                fgSteu(i, 12) = fgSteu(i, 8) + fgSteu(i, 9) + fgSteu(i, 10) + fgSteu(i, 11)
                runden(fgSteu(i, 12), 2)
            Next i
            Steuerersparnis = 0

            ' The total is built only from the rounded yearly values.
            For i = 1 To fgSteu.Rows.Count - 1
                Steuerersparnis = Steuerersparnis + fgSteu(i, 12)
            Next i
        Catch ex As Exception
            ' Fehler anzeigen
            MsgBox("Fehler: " & ex.Message)
            ' On error, fgSteu and Steuerersparnis may hold partial results, so callers should
            ' check fehler first.
            fehler = True
        End Try

    End Sub

End Module
