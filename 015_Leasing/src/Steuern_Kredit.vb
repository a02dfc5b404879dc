''' <summary>
''' Computes, for each year of a loan schedule, the tax relief from the loan's financing costs,
''' writes it into the grid fgSteuK and adds it up into Steuerersparnis. Steu_Kredit first copies
''' year, interest, fees and Afa from the schedule, Disagio and depreciation grids. For each year it
''' then derives a trade-tax base and amount from the rate table fgGewSt. It also works out either a
''' corporate-tax-with-surcharge relief from fgDöst or income tax, surcharge and church tax
''' differences from fgEst via EstModul. Flags in column 2 of EG, rows 13, 14 and 21, choose the
''' branches, and any error is reported by message box and the fehler flag.
''' </summary>
Module Steuern_Kredit
    Public Sub Steu_Kredit(ByVal EG As C1.Win.C1FlexGrid.C1FlexGrid, ByVal fgD As C1.Win.C1FlexGrid.C1FlexGrid, ByVal fgGewSt As C1.Win.C1FlexGrid.C1FlexGrid, ByVal fgEst As C1.Win.C1FlexGrid.C1FlexGrid, ByVal fgDöst As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Bilanz As Boolean, ByVal fgAfa As C1.Win.C1FlexGrid.C1FlexGrid, ByVal fgDisagio As C1.Win.C1FlexGrid.C1FlexGrid, ByRef fgSteuK As C1.Win.C1FlexGrid.C1FlexGrid, ByRef Steuerersparnis As Double, ByRef fehler As Boolean)
        Dim startabfrage As Boolean
        Dim fb_g11_ohneVSt, est_ohne_soli, Est_in_D, Est_mit_Refinanzierung, Est_ohne_Refinanzierung, Est_ohne_VSt, Freigrenze, Est_KiSt As Double
        Dim GewST_in_D, versteuerung, VSt, steuersatz, bemessung_gewst, bemessung As Double
        Dim i, j As Integer
        Dim KiSt_mit_Refinanzierung, KiSt_ohne_Refinanzierung, Kistensatz, Köst_tarif, Freibetrag, Freibetrag_güter As Double
        Dim Soli_ohne_Refinanzierung, Soli_mit_Refinanzierung As Double
        Dim Tarifart, Jahr As Short

        Try
            startabfrage = True
            fehler = False
            ' Row 0 then receives the column headers; every later step addresses fgSteuK by these
            ' fixed column numbers.
            fgSteuK.Clear()
            fgSteuK(0, 1) = "Jahr"
            fgSteuK(0, 2) = "Zinsaufwand"
            fgSteuK(0, 3) = "Gebühren"
            fgSteuK(0, 4) = "Afa"
            fgSteuK(0, 5) = "Summe"
            fgSteuK(0, 6) = "§8 GewStG"
            fgSteuK(0, 7) = "FB §11"
            fgSteuK(0, 8) = "BGL GewSt"
            fgSteuK(0, 9) = "GewSt"
            fgSteuK(0, 10) = "Est"
            fgSteuK(0, 11) = "Soli"
            fgSteuK(0, 12) = "KiSt"
            fgSteuK(0, 13) = "Steuerersparnis"
            For i = 1 To fgD.Rows.Count - 1
                fgSteuK(i, 1) = fgD(i, 2)
                ' Interest is read from fgDisagio one row further down than the matching fgD row,
                ' so fgDisagio needs at least one more row than fgD.
                fgSteuK(i, 2) = fgDisagio(i + 1, 7)
                fgSteuK(i, 3) = fgD(i, 8)
                ' Years beyond the end of fgAfa get zero depreciation.
                If i < fgAfa.Rows.Count Then
                    fgSteuK(i, 4) = fgAfa(i, 5)
                Else
                    fgSteuK(i, 4) = 0       ' Wenn Analyse auf vollgezahlte Kredite angewandt wird
                End If
            Next
            For i = 2 To fgSteuK.Cols.Count - 1
                fgSteuK.Cols(i).Format = "##,##0.00"
            Next
            ' The row count follows fgD so the per-year loop below covers exactly the copied
            ' years.
            fgSteuK.Rows.Count = fgD.Rows.Count
            For i = 1 To fgSteuK.Rows.Count - 1
                fgSteuK(i, 5) = fgSteuK(i, 2) + fgSteuK(i, 3) + fgSteuK(i, 4)
                If EG(13, 2) = True Or EG(14, 2) = True Then
                    ' The share of the financing costs that is added back is 20% when EG(21,2) is
                    ' set, otherwise 65% for years before 2010 and 50% from 2010 on.
                    If EG(21, 2) = True Then
                        'Pauschalkredite
                        bemessung = fgSteuK(i, 5) * 0.2
                    ElseIf fgSteuK(i, 1) < 2010 Then
                        bemessung = fgSteuK(i, 5) * 0.65
                    Else
                        bemessung = fgSteuK(i, 5) * 0.5
                    End If
                    ' Takes the first table row whose start year is not after this year, so
                    ' fgGewSt must list the newest years first; if no row matches, steuersatz and
                    ' Freigrenze keep their values from the previous year.
                    For j = 1 To fgGewSt.Rows.Count - 1  'Steuersatz aus fgGewSt auslesen
                        If fgSteuK(i, 1) >= fgGewSt(j, 1) Then
                            steuersatz = fgGewSt(j, 2)
                            Freigrenze = 24500 - fgGewSt(j, 4)
                            If Freigrenze < 0 Then Freigrenze = 0
                            ' The allowance is 100,000 minus column 3, but never below zero; e.g.
                            ' a share of 130,000 with column 3 at 0 gives (130,000 − 100,000) ×
                            ' 0.25 = 7,500.
                            Freibetrag_güter = 100000 - fgGewSt(j, 3)
                            If Freibetrag_güter < 0 Then Freibetrag_güter = 0
                            bemessung = bemessung - Freibetrag_güter
                            If bemessung < 0 Then bemessung = 0

                            bemessung = 0.25 * bemessung '§ 8 Nr. 1 GewStG
                            Exit For
                        End If
                    Next
                    runden(bemessung, 2)
                    fgSteuK(i, 6) = bemessung
                    If EG(14, 2) = True Then fgSteuK(i, 7) = Freigrenze Else fgSteuK(i, 7) = 0

                    ' Base is costs plus add-back minus exemption, floored at zero.
                    bemessung_gewst = fgSteuK(i, 5) + fgSteuK(i, 6) - fgSteuK(i, 7)
                    If bemessung_gewst < 0 Then bemessung_gewst = 0

                    runden(bemessung_gewst, 2)
                    fgSteuK(i, 8) = bemessung_gewst
                    ' Truncated to whole hundreds before applying 3.5%; e.g. 12,345.67 becomes
                    ' 12,300, so VSt is 430.50, and with steuersatz 400 the tax is 1,722.00.
                    bemessung_gewst = Fix(bemessung_gewst / 100) * 100
                    VSt = bemessung_gewst * 3.5 / 100
                    GewST_in_D = bemessung_gewst * 3.5 / 100 * steuersatz / 100
                    runden(GewST_in_D, 2)
                    fgSteuK(i, 9) = GewST_in_D
                Else
                    fgSteuK(i, 9) = 0
                    GewST_in_D = 0
                    VSt = 0
                End If

                If EG(13, 2) = True Then  'Körperschaftsteuer, Solidaritätszuschlag
                    fgSteuK(0, 10) = "Köst, Soli"
                    For j = 1 To fgDöst.Rows.Count - 1
                        If fgSteuK(i, 1) >= fgDöst(j, 1) Then
                            ' E.g. 15 and 5.5 in columns 2 and 3 give 0.15 × 1.055 = 0.15825 of
                            ' the costs.
                            Köst_tarif = fgDöst(j, 2) / 100 * (1 + fgDöst(j, 3) / 100)
                            Exit For
                        End If
                    Next
                    fgSteuK(i, 10) = fgSteuK(i, 5) * Köst_tarif
                    runden(fgSteuK(i, 10), 2)
                Else 'Einkommensteuer bei Kommanditem

                    For j = 1 To fgEst.Rows.Count - 1
                        If fgSteuK(i, 1) >= fgEst(j, 1) Then

                            Est_in_D = fgEst(j, 2) : Freibetrag = fgEst(j, 3)

                            If EG(14, 2) = True Then
                                versteuerung = fgSteuK(i, 5)
                            Else
                                versteuerung = 0
                            End If

                            If fgEst(j, 4) = "Grundtarif" Then Tarifart = 1 Else Tarifart = 2
                            ' The first two characters of column 5 become the church tax
                            ' percentage.
                            Kistensatz = Mid(fgEst(j, 5), 1, 2)

                            Jahr = fgSteuK(i, 1)

                            ' Baseline tax on the full income, without financing costs.
                            EstModul(fgD, Est_in_D, Freibetrag, Tarifart, Jahr, Est_ohne_Refinanzierung, Soli_ohne_Refinanzierung, 0, 0, 0, 0, 0)
                            KiSt_ohne_Refinanzierung = Est_ohne_Refinanzierung * Kistensatz / 100

                            ' Income is reduced by the costs with VSt and GewSt passed; the next
                            ' call repeats this with them zeroed, so fb_g11_ohneVSt captures their
                            ' effect on income tax. Every call receives Soli_mit_Refinanzierung,
                            ' so the value read afterwards is the one from the last call that ran.
                            EstModul(fgD, Est_in_D - fgSteuK(i, 5), Freibetrag, Tarifart, Jahr, Est_mit_Refinanzierung, Soli_mit_Refinanzierung, versteuerung, VSt, 0, 0, GewST_in_D)
                            EstModul(fgD, Est_in_D - fgSteuK(i, 5), Freibetrag, Tarifart, Jahr, Est_ohne_VSt, Soli_mit_Refinanzierung, versteuerung, 0, 0, 0, 0)

                            fb_g11_ohneVSt = Est_ohne_VSt - Est_mit_Refinanzierung

                            ' Church tax with financing is only recomputed from 2002 on; earlier
                            ' years use KiSt_mit_Refinanzierung as it was last set.
                            If Jahr >= 2002 Then
                                est_ohne_soli = Est_in_D - fgSteuK(i, 5)
                                EstModul(fgD, est_ohne_soli, Freibetrag, Tarifart, Jahr, Est_KiSt, Soli_mit_Refinanzierung, versteuerung, VSt, 0, 0, GewST_in_D)
                                KiSt_mit_Refinanzierung = (Est_KiSt + fb_g11_ohneVSt) * Kistensatz / 100
                            End If
                            fgSteuK(i, 10) = Est_ohne_Refinanzierung - Est_mit_Refinanzierung
                            fgSteuK(i, 11) = Soli_ohne_Refinanzierung - Soli_mit_Refinanzierung

                            fgSteuK(i, 12) = KiSt_ohne_Refinanzierung - KiSt_mit_Refinanzierung
                            runden(fgSteuK(i, 10), 2)
                            runden(fgSteuK(i, 11), 2)
                            runden(fgSteuK(i, 12), 2)
                            Exit For
                        End If
                    Next
                End If
                ' Yearly relief is the trade tax plus the income or corporate tax, surcharge and
                ' church tax differences.
                fgSteuK(i, 13) = fgSteuK(i, 9) + fgSteuK(i, 10) + fgSteuK(i, 11) + fgSteuK(i, 12)
                runden(fgSteuK(i, 13), 2)
            Next
            ' Total relief over all years, returned through the ByRef parameter.
            Steuerersparnis = 0
            For i = 1 To fgSteuK.Rows.Count - 1
                Steuerersparnis = Steuerersparnis + fgSteuK(i, 13)
            Next

        Catch ex As Exception
            ' After an error the grid may be only partly filled, and fehler signals this to the
            ' caller.
            MsgBox("Fehler: " & ex.Message)
            fehler = True
        End Try
    End Sub
End Module
