Module Afa
    ''' <summary>
    ''' Fills fgAfa with one row per year (row 1 is the acquisition year) and returns the final book
    ''' value in Buchwert. ND is in months, as column 6 and the month-based shares show.
    ''' </summary>
    Public Sub Abschreibung(ByRef fgAfa As C1.Win.C1FlexGrid.C1FlexGrid, ByVal degrGebAfaSätze As C1.Win.C1FlexGrid.C1FlexGrid, ByVal fgSAfA As C1.Win.C1FlexGrid.C1FlexGrid, ByVal AK As Double, ByVal AD As Date, ByVal beweglichesWG As Boolean, ByVal AfaArt As Boolean, ByVal VR As Boolean, ByVal degrAfa_Satz As Double, ByVal ND As Integer, ByVal AfaWechsel As Boolean, ByVal Afa_Stop As String, ByVal nichtAbschreibbar As Double, ByRef Buchwert As Double)
        ' AfaArt = Linear=True/Degressiv=False
        Dim Nicht_nach_Restwert_Auflösen As Boolean = False
        Dim Afa_Stop_D As Date
        Dim Buchwert_1 As Double
        Dim i As Integer, j As Integer
        Dim behalbfAfa As Integer
        Dim degrADT_letzt As Integer
        Dim Ergänzen3 As Double
        Dim s As Integer
        Dim degrADT_min_1 As Integer
        Dim SAfA_vorhanden As Boolean = False
        Dim Wechsel_möglich As Double
        If IsDate(Afa_Stop) Then
            Afa_Stop_D = Afa_Stop
        Else
            ' If there is no valid stop date, one is set 2400 months after acquisition, so the
            ' stop checks never end the schedule early.
            Afa_Stop_D = DateAdd(DateInterval.Month, 2400, AD)
        End If

        fgAfa.Clear()
        fgAfa.Rows.Count = 1000
        fgAfa(0, 1) = "Datum"
        fgAfa(0, 2) = "Buchwert t-1"
        fgAfa(0, 3) = "AfA"
        fgAfa(0, 4) = "Sonder-AfA"
        fgAfa(0, 5) = "Buchwert t"
        fgAfa(0, 6) = "RND (Monate)"
        fgAfa.Cols.Count = 7
        fgAfa.Cols(1).DataType = GetType(Date)
        fgAfa.Cols(0).Width = 0
        fgAfa.Width = 625
        For i = 2 To fgAfa.Cols.Count - 2
            fgAfa.Cols(i).Format() = "##,##0.00"
        Next
        For i = 1 To fgAfa.Cols.Count - 1
            fgAfa.Cols(i).Width = 100
        Next
        ' Blank special-depreciation rates become 0 so later arithmetic on them works. The flag
        ' records whether any year has a positive rate.
        For i = 1 To fgSAfA.Rows.Count - 1
            If fgSAfA(i, 2) = Nothing Then
                fgSAfA(i, 2) = 0
            ElseIf CDbl(fgSAfA(i, 2)) > 0 Then
                SAfA_vorhanden = True
            End If
        Next

        ' Expands the five rate-table rows (column 1 rate, column 2 number of years) into one rate
        ' per year. Rows 1 to 4 at 10 and row 2 at 3 years of 5 give years 1-4 at 10 and 5-7 at 5.
        ' The year counts must total at most 100.
        Dim deg_mitAdT As New C1.Win.C1FlexGrid.C1FlexGrid
        deg_mitAdT.Rows.Count = 101
        deg_mitAdT.Cols.Count = 2
        degrADT_letzt = degrGebAfaSätze(1, 2)
        For i = 1 To degrADT_letzt
            deg_mitAdT(i, 1) = degrGebAfaSätze(1, 1)
        Next
        For j = 2 To 5
            degrADT_min_1 = degrADT_letzt
            s = degrADT_min_1 + 1
            degrADT_letzt = degrADT_min_1 + degrGebAfaSätze(j, 2)
            For i = s To degrADT_letzt
                deg_mitAdT(i, 1) = degrGebAfaSätze(j, 1)
            Next
        Next
        ' The depreciable base excludes the non-depreciable share. AK 10000 with 20 gives 8000.
        Buchwert_1 = AK * (1 - (nichtAbschreibbar) / 100)

        ' Without VR, months are counted from the acquisition month: March gives 13 - 3 = 10. With
        ' VR the half-year rule applies: 6 months from July on, otherwise 12.
        If VR = False Then
            behalbfAfa = 13 - Month(AD)
        ElseIf Month(AD) >= 7 Then
            behalbfAfa = 6
        Else
            behalbfAfa = 12
        End If

        If behalbfAfa > ND Then behalbfAfa = ND
        fgAfa(1, 1) = "31.12." & Str(Year(AD))
        fgAfa(1, 2) = AK

        ' A stop date before the first year end limits the first year to the months up to the stop
        ' month. The flag then ends the schedule after row 1.
        If Afa_Stop_D < fgAfa(1, 1) Then
            behalbfAfa = 1 + Month(Afa_Stop_D) - Month(AD)
            If behalbfAfa > ND Then behalbfAfa = ND
            Nicht_nach_Restwert_Auflösen = True
        End If
        If AfaArt = True Then '= Linear-absetzung
            ' 10 months with ND 60 on a base of 8000 gives 1333.33.
            fgAfa(1, 3) = (behalbfAfa / ND * Buchwert_1)
            ' With zero months, the whole base is written off in row 1.
            If behalbfAfa = 0 Then
                fgAfa(1, 3) = Buchwert_1
                fgAfa(1, 5) = 0
                Buchwert = 0
            End If
        ElseIf AfaArt = False And beweglichesWG = True Then 'degressive Afa moberl.  Bewegliche WG
            ' 10 months at rate 25 on a base of 8000 gives 1666.67.
            fgAfa(1, 3) = behalbfAfa / 12 * AK * (1 - (nichtAbschreibbar / 100)) * degrAfa_Satz / 100
            ' With switching allowed, the larger of the declining-balance and straight-line
            ' amounts is used.
            If AfaWechsel = True Then
                Wechsel_möglich = behalbfAfa / ND * Buchwert_1
                If Wechsel_möglich > fgAfa(1, 3) Then
                    fgAfa(1, 3) = Wechsel_möglich
                End If
            End If
        ElseIf AfaArt = False And beweglichesWG = False Then 'degressive AfA-unbewegliche WG
            ' The building table applies the full annual rate in year 1, prorated only when the
            ' stop date falls in that year.
            fgAfa(1, 3) = deg_mitAdT(1, 1) / 100 * AK * (1 - (nichtAbschreibbar / 100))
            If Nicht_nach_Restwert_Auflösen = True Then
                fgAfa(1, 3) = deg_mitAdT(1, 1) / 100 * AK * (1 - (nichtAbschreibbar / 100)) * Month(Afa_Stop_D) / 12
            End If
        End If
        runden(fgAfa(1, 3), 2)
        ' Special depreciation is taken on full AK and never for declining-balance buildings.
        If fgSAfA(1, 2) <> Nothing And Not (beweglichesWG = False And AfaArt = False) Then
            fgAfa(1, 4) = AK * fgSAfA(1, 2) / 100
            runden(fgAfa(1, 4), 2)
        End If
        fgAfa(1, 5) = AK - fgAfa(1, 3) - fgAfa(1, 4)
        runden(fgAfa(1, 5), 2)

        ' A negative book value is absorbed by cutting special depreciation, and the schedule ends
        ' at zero.
        If fgAfa(1, 5) < 0 Then
            fgAfa(1, 4) = fgAfa(1, 4) + fgAfa(1, 5)
            fgAfa(1, 5) = 0
            Buchwert = 0
            fgAfa.Rows.Count = 2
            Exit Sub
        End If
        fgAfa(1, 6) = ND - behalbfAfa

        ' A remainder below 1 is added to this year's depreciation, and the schedule ends.
        If fgAfa(1, 5) < 1 Then
            fgAfa(1, 3) = fgAfa(1, 3) + fgAfa(1, 5)
            fgAfa(1, 5) = fgAfa(1, 2) - fgAfa(1, 3) - fgAfa(1, 4)
            Buchwert = fgAfa(1, 5)
            fgAfa.Rows.Count = 2
            Exit Sub
        End If

        ' Book value may not fall below the non-depreciable share, so depreciation is cut by the
        ' shortfall.
        If fgAfa(1, 5) < AK * nichtAbschreibbar / 100 Then
            Ergänzen3 = AK * nichtAbschreibbar / 100 - fgAfa(1, 5)
            fgAfa(1, 3) = fgAfa(1, 3) - Ergänzen3
            fgAfa(1, 5) = fgAfa(1, 2) - fgAfa(1, 3) - fgAfa(1, 4)
            Buchwert = fgAfa(1, 5)
            fgAfa.Rows.Count = 2
            Exit Sub
        End If
        If Afa_Stop_D < fgAfa(1, 1) Then
            fgAfa(1, 1) = Afa_Stop_D
            fgAfa(1, 3) = fgAfa(1, 3) * (Month(Afa_Stop_D) / behalbfAfa)
            runden(fgAfa(1, 3), 2)
            fgAfa(1, 5) = fgAfa(1, 2) - fgAfa(1, 3) - fgAfa(1, 4)
            Buchwert = fgAfa(1, 5)
            fgAfa(1, 6) = 0
            fgAfa.Rows.Count = 2
            Exit Sub
        End If
        If Nicht_nach_Restwert_Auflösen = True Then
            Buchwert = fgAfa(1, 5)
            fgAfa.Rows.Count = i + 1
            Exit Sub
        End If
        '-----------------------Bestimmung-Absetzung t2-tn-------------------------
        For i = 2 To fgAfa.Rows.Count - 1
            If fgAfa(i - 1, 1) = Afa_Stop_D Then
                Buchwert = fgAfa(i - 1, 5)
                fgAfa.Rows.Count = i
                Exit Sub
            ElseIf fgAfa(i - 1, 6) > 0 And fgAfa(i - 1, 5) > 0 Then
                fgAfa(i, 1) = DateAdd(DateInterval.Year, 1, fgAfa(i - 1, 1))
                fgAfa(i, 2) = fgAfa(i - 1, 5)
                ' Each later row covers 12 months, or fewer in the last year.
                If fgAfa(i - 1, 6) >= 12 Then
                    behalbfAfa = 12
                Else
                    behalbfAfa = fgAfa(i - 1, 6)
                End If
                'Sonder-AfA
                If i <= 5 Then
                    If fgSAfA(i, 2) <> "" And Not (beweglichesWG = False And AfaArt = False) Then
                        fgAfa(i, 4) = AK * fgSAfA(i, 2) / 100
                        runden(fgAfa(i, 4), 2)
                    End If
                End If

                'AfA berechnen
                If AfaArt = True Then 'linear-absetzung
                    If beweglichesWG = True Then 'bewegliche WG
                        If i > 5 Then
                            Buchwert_1 = fgAfa(5, 5)
                            ' After year 5, the remaining book value above the non-depreciable
                            ' share is spread evenly. Book value 3000 with 24 months left gives
                            ' 1500.
                            fgAfa(i, 3) = (behalbfAfa / fgAfa(i - 1, 6)) * (fgAfa(i, 2) - nichtAbschreibbar / 100 * AK)
                        Else
                            fgAfa(i, 3) = behalbfAfa / ND * Buchwert_1
                        End If
                    Else
                        If i > 5 And SAfA_vorhanden = True Then
                            ' The year-5 book value is spread over ND - 60 months, so ND must
                            ' exceed 60.
                            fgAfa(i, 3) = 12 / (ND - 60) * fgAfa(5, 5)
                        Else
                            fgAfa(i, 3) = behalbfAfa / ND * Buchwert_1
                        End If
                    End If
                Else
                    'degressive Afa beweglichesWG
                    If beweglichesWG = True Then
                        ' In the last 12 months, everything down to the non-depreciable share is
                        ' written off.
                        If fgAfa(i - 1, 6) <= 12 Then
                            fgAfa(i, 3) = fgAfa(i, 2) - fgAfa(i, 4) - AK * (nichtAbschreibbar / 100) 'Restwert auflösen.
                        Else
                            fgAfa(i, 3) = behalbfAfa / 12 * (fgAfa(i - 1, 5) - AK * (nichtAbschreibbar / 100)) * degrAfa_Satz / 100
                            If AfaWechsel = True Then
                                Wechsel_möglich = 12 / fgAfa(i - 1, 6) * (fgAfa(i, 2) - AK * (nichtAbschreibbar / 100))
                                If Wechsel_möglich > fgAfa(i, 3) Then
                                    fgAfa(i, 3) = Wechsel_möglich
                                End If
                            End If
                        End If
                    Else
                        ' Taken on full AK; the check below keeps the book value at or above the
                        ' non-depreciable share.
                        fgAfa(i, 3) = deg_mitAdT(i, 1) / 100 * AK

                    End If
                End If
                runden(fgAfa(i, 3), 2)

                fgAfa(i, 5) = fgAfa(i, 2) - fgAfa(i, 3) - fgAfa(i, 4)

                If fgAfa(i, 5) < 1 Then
                    fgAfa(i, 3) = fgAfa(i, 3) + fgAfa(i, 5)
                    fgAfa(i, 5) = fgAfa(i, 2) - fgAfa(i, 3) - fgAfa(i, 4)
                    Buchwert = fgAfa(i, 5)
                    fgAfa.Rows.Count = i + 1
                    ' The row date moves from the year end to the end of the months actually used.
                    fgAfa(i, 1) = DateAdd(DateInterval.Month, behalbfAfa, fgAfa(i - 1, 1))
                    Exit Sub
                End If

                If fgAfa(i, 5) < AK * nichtAbschreibbar / 100 Then
                    Ergänzen3 = (AK * nichtAbschreibbar / 100 - fgAfa(i, 5))
                    fgAfa(i, 3) = fgAfa(i, 3) - Ergänzen3
                    fgAfa(i, 5) = fgAfa(i, 2) - fgAfa(i, 3) - fgAfa(i, 4)
                    Buchwert = fgAfa(i, 5)
                    fgAfa.Rows.Count = i + 1
                    fgAfa(i, 1) = DateAdd(DateInterval.Month, behalbfAfa, fgAfa(i - 1, 1))
                    Exit Sub
                End If

                If Afa_Stop_D < fgAfa(i, 1) Then 'Afa_Stopdatum wird erreicht
                    fgAfa(i, 1) = Afa_Stop_D
                    fgAfa(i, 3) = fgAfa(i, 3) * (Month(Afa_Stop_D) / 12)
                    runden(fgAfa(i, 3), 2)
                    fgAfa(i, 5) = fgAfa(i, 2) - fgAfa(i, 3) - fgAfa(i, 4)
                    Buchwert = fgAfa(i, 5)
                    ' A result of -1 is clamped to 0 remaining months.
                    fgAfa(i, 6) = fgAfa(i - 1, 6) - Month(Afa_Stop_D)
                    If fgAfa(i, 6) = -1 Then fgAfa(i, 6) = 0
                    fgAfa.Rows.Count = i + 1
                    Exit Sub
                End If

                'testen ob sich die laufenden Restlaufzeit geändert hat
                runden(fgAfa(i, 5), 2)
                fgAfa(i, 6) = fgAfa(i - 1, 6) - behalbfAfa

            Else
                Buchwert = fgAfa(i, 5)
                fgAfa.Rows.Count = i + 1
                Exit For
            End If
        Next i

    End Sub
End Module
