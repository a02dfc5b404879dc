''' <summary>
''' Fills a per-year tax grid for a leasing variant. Each data row of fgSteuK holds a year in column
''' 1 and amounts in columns 2 to 9, and the code adds trade tax, income or corporate tax before and
''' after the investment, the yearly saving, its present value and a running total. Rates come from
''' fgSteuSatz, fgGewSt, fgEst and fgDöst, each looked up by year, while EstModul and
''' Steuern_Kredit_Leasing.Gest supply the tariff amounts. With Rechart 0 only a flat rate table is
''' used; any other value runs the trade, income or corporate tax path. Both routines show a message
''' box on an exception and report it through the ByRef fehler flag.
''' </summary>
Module Steu_Leas

    ''' <summary>
    ''' Gets the saving as taxes before the investment minus taxes after it, where column 9 is added
    ''' to the income base after the investment. Row 0 labels depend on Rechart and KapGes. Each
    ''' year's saving is discounted at abzi_nSt percent a year from Startdatum to 31 December of
    ''' that row's year.
    ''' </summary>
    Public Sub Steu_Leasingvariante(ByVal Rechart As Byte, ByVal fgSteuSatz As C1.Win.C1FlexGrid.C1FlexGrid, _
    ByVal fgGewSt As C1.Win.C1FlexGrid.C1FlexGrid, ByVal fgEst As C1.Win.C1FlexGrid.C1FlexGrid, ByVal fgDöst As C1.Win.C1FlexGrid.C1FlexGrid, _
    ByVal KapGes As Boolean, ByVal GewBetrieb As Boolean, ByVal Bilanz As Boolean, ByVal BeweglichesWG As Boolean, _
    ByRef fgSteuK As C1.Win.C1FlexGrid.C1FlexGrid, ByRef fehler As Boolean, ByVal Startdatum As Date, ByVal abzi_nSt As Double)
        Try
            Dim i As Integer, j As Integer
            Dim AnzJahr As Short, Steuersatz As Double
            Dim G_steuer As Double, Gest As Double, GewSt As Double, zVE_ESt As Double, Stdifferenz_ESt As Double, b_SolAnteil As Boolean
            Dim FB11 As Double, GewSt_oI As Double, GewSt_nI As Double, Stdifferenz_GewSt_oI As Double
            Dim GestSatz As Double, Stage As Short, dtemp As Date, Kostensatz As Double, GewSt_Hb As Double
            Dim zulJB_anteil As Double, Nr_j As Double, zvE_oI As Double, GewerbesteuerSatz As Double, SoliAnteil As Double
            Dim lTage As Double, SollZins As Double, GestpR6 As Double, dGest_nI As Double, dGest_oI As Double

            ''''Kopfdaten in Steuerranking
            b_SolAnteil = True
            ' Reset first, so the caller sees False unless the Catch block runs.
            fehler = False


            ' Rechart 1 labels the detailed trade and income tax columns 10 to 25; for
            ' corporations the two income tax labels are replaced by corporate tax labels.
            If Rechart = 1 Then
                fgSteuK(0, 10) = "Gew.Ertrag vor Inv."
                fgSteuK(0, 11) = "Summe"
                fgSteuK(0, 12) = "§ 8 Nr.1 GewStG"
                fgSteuK(0, 13) = "§ 11 GewStG"
                fgSteuK(0, 14) = "BGL GewSt n. Inv."
                fgSteuK(0, 15) = "GewSt n. Inv."
                fgSteuK(0, 16) = "BGL GewSt vor Inv."
                fgSteuK(0, 17) = "GewSt vor Inv."
                fgSteuK(0, 18) = "zvE vor Inv."
                fgSteuK(0, 19) = "zvE n. Inv."
                fgSteuK(0, 20) = "ESt,Sz,Ki n. Inv."
                fgSteuK(0, 21) = "GewSt n. Inv."
                fgSteuK(0, 22) = "Summe Steuern n. Inv."
                fgSteuK(0, 23) = "ESt,Sz,Ki vor Inv."
                fgSteuK(0, 24) = "GewSt vor Inv."
                fgSteuK(0, 25) = "Summe Steuern vor Inv."
                If KapGes = True Then
                    fgSteuK(0, 20) = "Köst,Sz n. Inv."
                    fgSteuK(0, 23) = "Köst,Sz vor Inv."
                End If
            Else
                ' Other modes blank columns 10 to 25 except column 15, which the flat-rate path
                ' fills with the rate it applies.
                fgSteuK(0, 10) = ""
                fgSteuK(0, 11) = ""
                fgSteuK(0, 12) = ""
                fgSteuK(0, 13) = ""
                fgSteuK(0, 14) = ""
                fgSteuK(0, 15) = "Steuersatz %"
                fgSteuK(0, 16) = ""
                fgSteuK(0, 17) = ""
                fgSteuK(0, 18) = ""
                fgSteuK(0, 19) = ""
                fgSteuK(0, 20) = ""
                fgSteuK(0, 21) = ""
                fgSteuK(0, 22) = ""
                fgSteuK(0, 23) = ""
                fgSteuK(0, 24) = ""
                fgSteuK(0, 25) = ""
            End If

            fgSteuK(0, 26) = "Steuerersparnis"
            fgSteuK(0, 27) = "Barwert Steuerersp."
            fgSteuK(0, 28) = "kum. Barwert"
            fgSteuK(0, 29) = "Steuersatz v.Inv."

            ' Flat-rate mode: one percentage per year from fgSteuSatz applied to column 9, with no
            ' trade tax.
            If Rechart = 0 Then '''Gewerbesteuer wird nicht berechnet
                For i = 1 To fgSteuK.Rows.Count - 1 ''fgSteuK
                    ' Walks fgSteuSatz from the top, which relies on rows ascending by year. It
                    ' stops on a row whose year is not after the tax year when the next year cell
                    ' is empty or later. For rates from 2008 and 2010 and tax year 2009, j stops
                    ' on the 2008 row. If no Exit For fires, j ends at Rows.Count - 1 and the last
                    ' row's rate is used.
                    For j = 1 To fgSteuSatz.Rows.Count - 2 Step 1
                        If fgSteuSatz(j, 1) <= fgSteuK(i, 1) Then    '''Gültig vor Abschreibung Jahr
                            '''durchlaufen bis Steuersatz jünger als das aktuelle Steuerjahr 
                            '''oder bis die letzte Zeile
                            If fgSteuSatz(j + 1, 1) = "" Then
                                Exit For
                            ElseIf fgSteuSatz(j + 1, 1) > fgSteuK(i, 1) Then
                                Exit For
                            End If
                        End If
                    Next
                    Steuersatz = fgSteuSatz(j, 2)  ''jew. Steuersatz holen
                    fgSteuK(i, 15) = Steuersatz
                    fgSteuK(i, 29) = Steuersatz
                    ' Saving is column 9 times the rate in percent, e.g. 10 000 at 30 gives 3 000;
                    ' the rate is also shown in columns 15 and 29.
                    fgSteuK(i, 26) = fgSteuK(i, 9) * Steuersatz / 100 ''Steuerersparnis
                Next

                ''Barwert mit Stichtag Jahresende
                For i = 1 To fgSteuK.Rows.Count - 1
                    ' Builds the text 31.12.year from column 1; the implicit conversion to Date
                    ' depends on a culture that reads day.month.year.
                    dtemp = Trim("31.12." & fgSteuK(i, 1))
                    lTage = DateDiff(DateInterval.Day, Startdatum, dtemp)
                    ' Discount factor (1 + r/100)^(days/365): with abzi_nSt 5 and 365 days the
                    ' factor is 1.05, so a saving of 1 050 has a present value of 1 000. Years
                    ' ending before Startdatum give negative days and a factor below 1.
                    SollZins = (1 + abzi_nSt / 100) ^ (lTage / 365)
                    fgSteuK(i, 27) = fgSteuK(i, 26) / SollZins
                    ' Column 28 accumulates the present values down the rows; row 1 starts the
                    ' total.
                    If i > 1 Then
                        fgSteuK(i, 28) = fgSteuK(i - 1, 28) + fgSteuK(i, 27)
                    Else
                        fgSteuK(i, 28) = fgSteuK(i, 27)
                    End If
                Next
                ' Leaves here so the trade and income tax path below never runs in flat-rate mode.
                Exit Sub
            End If

            For i = 1 To fgSteuK.Rows.Count - 1 ''fgSteuK
                ' Trade tax is computed only for corporations or trade businesses. Otherwise
                ' columns 15 and 17 keep their previous contents, and GewerbesteuerSatz, Nr_j and
                ' the dGest values keep what an earlier row set, or 0.
                If KapGes = True Or GewBetrieb = True Then
                    ' Walks fgGewSt from the bottom and uses the first row whose year is not after
                    ' the tax year, i.e. the latest one when rows ascend by year. Year cells
                    ' shorter than 2 characters are skipped.
                    For j = fgGewSt.Rows.Count - 1 To 1 Step -1 ''Berechnung der Steuersätze

                        If Len(fgGewSt(j, 1)) < 2 Then GoTo nextj
                        If fgSteuK(i, 1) >= fgGewSt(j, 1) Then  '''vor Abschreibung applicable 
                            ' Column 5 is used again below: as Kostensatz for a trade business's
                            ' income tax and, for corporations, as the pre-investment base in
                            ' column 18.
                            Nr_j = fgGewSt(j, 2)
                            GewerbesteuerSatz = fgGewSt(j, 5)
                            ' Column 11 is the yearly amount in column 9 plus the addition from
                            ' column 4 of the trade tax row.
                            fgSteuK(i, 10) = fgGewSt(j, 4)  ''§ 8 Nr1
                            fgSteuK(i, 11) = fgSteuK(i, 9) + fgSteuK(i, 10)  '''Summe §8 Gewinn
                            ' Remaining allowance is 100 000 minus the amount in column 3, floored
                            ' at 0; 30 000 used leaves 70 000.
                            FB11 = 100000 - fgGewSt(j, 3) ''so viel Freibetrag noch übrig
                            If FB11 < 0 Then
                                FB11 = 0
                            End If
                            ' Add-back base: a share of columns 2 and 4 (20 % for movable assets,
                            ' 65 % up to 2009, 50 % after), plus all of column 5, minus the
                            ' remaining allowance. A positive result is taken at 25 %: 0.5 × (80
                            ' 000 + 20 000) + 10 000 − 40 000 = 20 000, giving 5 000.
                            If BeweglichesWG = True Then
                                zulJB_anteil = 0.2 * fgSteuK(i, 2) + 0.2 * fgSteuK(i, 4) + 1 * fgSteuK(i, 5) - FB11
                            ElseIf fgSteuK(i, 1) <= 2009 Then
                                zulJB_anteil = 0.65 * fgSteuK(i, 2) + 0.65 * fgSteuK(i, 4) + 1 * fgSteuK(i, 5) - FB11
                            Else
                                zulJB_anteil = 0.5 * fgSteuK(i, 2) + 0.5 * fgSteuK(i, 4) + 1 * fgSteuK(i, 5) - FB11
                            End If
                            If zulJB_anteil < 0 Then
                                zulJB_anteil = 0
                            Else
                                zulJB_anteil *= 0.25
                            End If
                            runden(zulJB_anteil, 2)
                            fgSteuK(i, 12) = zulJB_anteil
                            ' Deduction in column 13 is the full sum when it stays below 24 500,
                            ' otherwise 24 500, so small sums leave a base of 0. Corporations get
                            ' no deduction.
                            If fgSteuK(i, 11) + zulJB_anteil < 24500 Then  ''Einnahmen kleiner als Freibetrag
                                fgSteuK(i, 13) = fgSteuK(i, 11) + zulJB_anteil
                            Else
                                fgSteuK(i, 13) = 24500
                            End If
                            If KapGes = True Then
                                fgSteuK(i, 13) = 0
                            End If
                            ''Bemessungsgrundlage GewSt
                            fgSteuK(i, 14) = (fgSteuK(i, 11) + zulJB_anteil) - fgSteuK(i, 13)
                            ' Base after the investment is the sum plus the add-back minus the
                            ' deduction, floored at 0.
                            If fgSteuK(i, 14) < 0 Then
                                fgSteuK(i, 14) = 0
                            End If
                            runden(fgSteuK(i, 14), 2)

                            ' GewSt_nI, filled by this call from Nr_j and the base, becomes the
                            ' trade tax after the investment. dGest_nI goes into the income tax
                            ' call for the state after the investment.
                            Call Steuern_Kredit_Leasing.Gest(Nr_j, fgSteuK(i, 14), GewSt_nI, dGest_nI)
                            fgSteuK(i, 15) = GewSt_nI

                            ' Base before the investment is column 4 of the trade tax row alone,
                            ' reduced by 24 500 for trade businesses and floored at 0; 30 000
                            ' gives 5 500.
                            GewSt = fgGewSt(j, 4) ''BGL GewSt vor Abschreibung
                            If GewBetrieb = True Then
                                If GewSt < 24500 Then GewSt = 0 Else GewSt -= 24500
                            End If
                            If GewSt < 0 Then GewSt = 0

                            Call Steuern_Kredit_Leasing.Gest(Nr_j, GewSt, G_steuer, dGest_oI)

                            fgSteuK(i, 16) = GewSt
                            fgSteuK(i, 17) = G_steuer
                            ' Only the first matching trade tax row is applied.
                            Exit For
                        End If
nextj:
                    Next
                End If

                ' Income tax path for non-corporations, again using the latest fgEst row whose
                ' year is not after the tax year; year cells of 2 characters or fewer are skipped.
                If KapGes = False Then
                    For j = fgEst.Rows.Count - 1 To 1 Step -1 ''EST-Ranking

                        If Len(fgEst(j, 1)) <= 2 Then GoTo nextj2
                        If fgSteuK(i, 1) >= fgEst(j, 1) Then  '''vor Abschreibung applicable
                            zVE_ESt = fgEst(j, 2)
                            Stdifferenz_ESt = fgEst(j, 3)
                            ' Stage is 1 for the text Grundtarif and 2 for anything else. GestSatz
                            ' is the first two characters of column 5, converted to a number and
                            ' used as the percent for SoliAnteil.
                            If fgEst(j, 4) = "Grundtarif" Then Stage = 1 Else Stage = 2
                            GestSatz = Mid(fgEst(j, 5), 1, 2)
                            AnzJahr = fgSteuK(i, 1)

                            fgSteuK(i, 18) = zVE_ESt '''vor AfA
                            If GewBetrieb = True Then ''gewerblich
                                Kostensatz = GewerbesteuerSatz
                            Else
                                Kostensatz = 0
                            End If
                            ' Each state gets two EstModul calls. The first, with the trade tax
                            ' figures (dGest_oI and column 17), fills Gest and GewSt_oI; the
                            ' second, without them, fills zvE_oI. Their difference is added to
                            ' Gest as the base for SoliAnteil.
                            Call EstModul(fgGewSt, zVE_ESt, Stdifferenz_ESt, Stage, AnzJahr, Gest, GewSt_oI, Kostensatz, dGest_oI, 0, 0, fgSteuK(i, 17))

                            Call EstModul(fgGewSt, zVE_ESt, Stdifferenz_ESt, Stage, AnzJahr, zvE_oI, GewSt_Hb, Kostensatz, 0, 0, 0, 0)

                            Stdifferenz_GewSt_oI = zvE_oI - Gest    '''Differenz zwischen Durchschnitts- und Grenzsatz
                            ' SoliAnteil is recomputed only from 2002 on; for earlier years it
                            ' keeps the value from a previous row or stays 0.
                            If AnzJahr >= 2002 Then
                                SoliAnteil = (Gest + Stdifferenz_GewSt_oI) * GestSatz / 100
                            End If
                            fgSteuK(i, 23) = Gest + GewSt_oI + SoliAnteil

                            ''Werte mit Abschreibung
                            If GewBetrieb = True Then
                                ' After the investment, a trade business's Kostensatz grows by
                                ' column 9, and column 19 is the income before the investment plus
                                ' column 9.
                                Kostensatz = GewerbesteuerSatz + fgSteuK(i, 9)
                            Else
                                Kostensatz = 0
                            End If
                            fgSteuK(i, 19) = zVE_ESt + fgSteuK(i, 9)
                            Call EstModul(fgGewSt, fgSteuK(i, 19), Stdifferenz_ESt, Stage, AnzJahr, Gest, GewSt_oI, Kostensatz, dGest_nI, 0, 0, fgSteuK(i, 15))

                            Call EstModul(fgGewSt, fgSteuK(i, 19), Stdifferenz_ESt, Stage, AnzJahr, zvE_oI, GewSt_Hb, Kostensatz, 0, 0, 0, 0)

                            Stdifferenz_GewSt_oI = zvE_oI - Gest    '''Differenz zwischen Durchschnitts- und Grenzsatz
                            If AnzJahr >= 2002 Then
                                SoliAnteil = (Gest + Stdifferenz_GewSt_oI) * GestSatz / 100
                            End If
                            fgSteuK(i, 20) = Gest + GewSt_oI + SoliAnteil
                            ' Column 22 totals the taxes after the investment and column 25 the
                            ' taxes before it; the trade tax parts are copied from columns 15 and
                            ' 17.
                            fgSteuK(i, 21) = fgSteuK(i, 15)
                            fgSteuK(i, 22) = fgSteuK(i, 20) + fgSteuK(i, 21)

                            fgSteuK(i, 24) = fgSteuK(i, 17)
                            fgSteuK(i, 25) = fgSteuK(i, 23) + fgSteuK(i, 24)
                            Exit For
                        End If
nextj2:
                    Next
                ElseIf KapGes = True Then  '''Körperschaftsteuerrechnung
                    ' Combined corporate rate = rate × (1 + surcharge), e.g. 15 and 5.5 give
                    ' 0.15825. If no row applies, GestpR6 keeps its value from an earlier row.
                    For j = fgDöst.Rows.Count - 1 To 1 Step -1 ''Köst-Ranking
                        If Len(fgDöst(j, 1)) <= 2 Then GoTo nextj3
                        If fgSteuK(i, 1) >= fgDöst(j, 1) Then  '''vor Abschreibung Jahr
                            GestpR6 = (fgDöst(j, 2) / 100) * (1 + (fgDöst(j, 3) / 100))
                            Exit For
                        End If
nextj3:
                    Next

                    ' For corporations the pre-investment base is GewerbesteuerSatz from the trade
                    ' tax row, and the post-investment base adds column 9; each is multiplied by
                    ' the combined rate.
                    fgSteuK(i, 18) = GewerbesteuerSatz
                    fgSteuK(i, 19) = fgSteuK(i, 18) + fgSteuK(i, 9)

                    fgSteuK(i, 20) = fgSteuK(i, 19) * GestpR6

                    fgSteuK(i, 21) = fgSteuK(i, 15)
                    fgSteuK(i, 22) = fgSteuK(i, 20) + fgSteuK(i, 21)

                    fgSteuK(i, 23) = fgSteuK(i, 18) * GestpR6
                    fgSteuK(i, 24) = fgSteuK(i, 17)
                    fgSteuK(i, 25) = fgSteuK(i, 23) + fgSteuK(i, 24)
                End If
                ' Saving is before minus after, so a negative column 9 (lower income) gives a
                ' positive saving.
                fgSteuK(i, 26) = fgSteuK(i, 25) - fgSteuK(i, 22)
                ' Column 29 is the total pre-investment tax as a percent of column 18, computed
                ' only for a positive base to avoid dividing by zero.
                If fgSteuK(i, 18) > 0 Then
                    fgSteuK(i, 29) = 100 * (fgSteuK(i, 25) / fgSteuK(i, 18))
                Else
                    fgSteuK(i, 29) = 0
                End If
            Next

            ' Present values and running total as in the flat-rate path, done after all rows are
            ' computed.
            For i = 1 To fgSteuK.Rows.Count - 1
                dtemp = Trim("31.12." & fgSteuK(i, 1))
                lTage = DateDiff(DateInterval.Day, Startdatum, dtemp)
                SollZins = (1 + abzi_nSt / 100) ^ (lTage / 365)
                fgSteuK(i, 27) = fgSteuK(i, 26) / SollZins
                If i > 1 Then
                    fgSteuK(i, 28) = fgSteuK(i - 1, 28) + fgSteuK(i, 27)
                Else
                    fgSteuK(i, 28) = fgSteuK(i, 27)
                End If
            Next

        Catch ex As Exception
            ' Any exception, such as a non-numeric cell or an unreadable date, shows its message
            ' and sets fehler; rows already written stay in the grid.
            MsgBox("Fehler: " & ex.Message)
            fehler = True
        End Try

    End Sub

    ''' <summary>
    ''' Narrower layout in columns 10 to 18. Trade tax is computed directly as the base, rounded
    ''' down to hundreds, × 3.5 % × the rate, without calling Steuern_Kredit_Leasing.Gest. Each row
    ''' is discounted inside the main loop.
    ''' </summary>
    Public Sub Steu_Leasingvariante_Alt(ByVal Rechart As Byte, ByVal fgSteuSatz As C1.Win.C1FlexGrid.C1FlexGrid, _
    ByVal fgGewSt As C1.Win.C1FlexGrid.C1FlexGrid, ByVal fgEst As C1.Win.C1FlexGrid.C1FlexGrid, ByVal fgDöst As C1.Win.C1FlexGrid.C1FlexGrid, _
    ByVal KapGes As Boolean, ByVal GewBetrieb As Boolean, ByVal Bilanz As Boolean, ByVal beweglichesWG As Boolean, _
    ByRef fgSteuK As C1.Win.C1FlexGrid.C1FlexGrid, ByRef fehler As Boolean, ByVal Startdatum As Date, ByVal abzins As Double)
        Try
            Dim i As Integer, j As Integer
            Dim AnzJahr As Short, Steuersatz As Double
            Dim Gest As Double, GewSt As Double, zVE_ESt As Double, Stdifferenz_ESt As Double, b_SolAnteil As Boolean
            Dim FB11 As Double, GewSt_oI As Double, Stdifferenz_GewSt_oI As Double, BGL_GewSt_oI As Double, BGL_GewSt_nI As Double
            Dim GestSatz As Double, Stage As Short, dtemp As Date, Kostensatz As Double, GewSt_Hb As Double
            Dim zulJB_anteil As Double, GewerbesteuerSatz As Double, Stdifferenz As Double, zvE As Double, Gest_nI As Double
            Dim PV As Double, lTage As Double, SollZins As Double, KSTpro6 As Double, Stdifferenz_j As Double, Soli_AnteilV As Double, Stdifferenz_GewSt_Hb As Double

            ''''Kopfdaten in Steuerranking
            b_SolAnteil = True
            fehler = False

            fgSteuK(0, 16) = "Steuerersparnis"
            fgSteuK(0, 17) = "Barwert"
            fgSteuK(0, 18) = "kumBarwert"

            If Rechart = 1 Then
                fgSteuK(0, 10) = "§8 GewStG"
                fgSteuK(0, 11) = "FB §11"
                fgSteuK(0, 12) = "BGL GewSt"
                fgSteuK(0, 13) = "GewSt"
                fgSteuK(0, 14) = "Est+Soli+Ki vor Inv."
                fgSteuK(0, 15) = "Est+Soli+Ki nach Inv."
            Else
                fgSteuK(0, 10) = ""
                fgSteuK(0, 11) = ""
                fgSteuK(0, 12) = ""
                fgSteuK(0, 13) = ""
                fgSteuK(0, 14) = ""
                fgSteuK(0, 15) = ""
            End If

            ' Flat-rate mode, using the same rate lookup as the routine above, but saving, present
            ' value and running total go into columns 16, 17 and 18.
            If Rechart = 0 Then '''Gewerbesteuer wird nicht berechnet
                For i = 1 To fgSteuK.Rows.Count - 1
                    For j = 1 To fgSteuSatz.Rows.Count - 2 Step 1
                        If fgSteuSatz(j, 1) <= fgSteuK(i, 1) Then    '''Gültig vor Abschreibung Jahr
                            '''durchlaufen bis Steuersatz jünger als das aktuelle Steuerjahr 
                            '''oder bis die letzte Zeile
                            If fgSteuSatz(j + 1, 1) = "" Then
                                Exit For
                            ElseIf fgSteuSatz(j + 1, 1) > fgSteuK(i, 1) Then
                                Exit For
                            End If
                        End If
                    Next
                    Steuersatz = fgSteuSatz(j, 2)  ''jew. Steuersatz holen
                    fgSteuK(i, 16) = (fgSteuK(i, 9) * Steuersatz) / 100 ''Steuerersparnis

                    dtemp = Trim("31.12." & fgSteuK(i, 1))
                    lTage = DateDiff(DateInterval.Day, Startdatum, dtemp)
                    SollZins = (1 + abzins / 100) ^ (lTage / 365)
                    fgSteuK(i, 17) = fgSteuK(i, 16) / SollZins
                    If i > 1 Then
                        fgSteuK(i, 18) = fgSteuK(i - 1, 18) + fgSteuK(i, 17)
                    Else
                        fgSteuK(i, 18) = fgSteuK(i, 17)
                    End If
                Next
                Exit Sub
            End If

            For i = 1 To fgSteuK.Rows.Count - 1
                If KapGes = True Or GewBetrieb = True Then
                    ' Add-back share of columns 2 and 4 is 20 % for movable assets, 65 % up to
                    ' 2009 and 50 % after, plus all of column 5.
                    If beweglichesWG = True Then
                        zulJB_anteil = (0.2 * (fgSteuK(i, 2) + fgSteuK(i, 4)))
                    ElseIf fgSteuK(i, 1) <= 2009 Then
                        zulJB_anteil = (0.65 * (fgSteuK(i, 2) + fgSteuK(i, 4)))
                    Else
                        zulJB_anteil = (0.5 * (fgSteuK(i, 2) + fgSteuK(i, 4)))
                    End If
                    zulJB_anteil += fgSteuK(i, 5)
                    ' Walks fgGewSt from the top and takes the first row whose year is not after
                    ' the tax year. If no row matches, the allowance and the 25 % factor are not
                    ' applied to this row.
                    For j = 1 To fgGewSt.Rows.Count - 1
                        If fgSteuK(i, 1) >= fgGewSt(j, 1) Then
                            GewerbesteuerSatz = fgGewSt(j, 2)
                            ' FB11 = 24 500 minus column 4 and BGL_GewSt_oI = 100 000 minus column
                            ' 3, both floored at 0; BGL_GewSt_oI is subtracted before the 25 %
                            ' step.
                            FB11 = 24500 - fgGewSt(j, 4)
                            If FB11 < 0 Then FB11 = 0
                            BGL_GewSt_oI = 100000 - fgGewSt(j, 3)
                            If BGL_GewSt_oI < 0 Then BGL_GewSt_oI = 0
                            zulJB_anteil -= BGL_GewSt_oI
                            If zulJB_anteil < 0 Then zulJB_anteil = 0
                            zulJB_anteil *= 0.25
                            Exit For
                        End If
                    Next
                    runden(zulJB_anteil, 2)
                    fgSteuK(i, 10) = zulJB_anteil
                    ' Only trade businesses get the FB11 deduction in column 11.
                    If GewBetrieb = True Then
                        fgSteuK(i, 11) = FB11 ''berechneter Freibetrag
                    Else
                        fgSteuK(i, 11) = 0    ''weil kein Gewerbebetrieb
                    End If
                    ' Base is column 9 plus the add-back minus the deduction, shown in column 12.
                    PV = (fgSteuK(i, 9) + fgSteuK(i, 10)) - fgSteuK(i, 11)
                    runden(PV, 2)
                    fgSteuK(i, 12) = PV

                    ' Truncated to whole hundreds toward zero, then taken at 3.5 % and at the rate
                    ' percent: 12 345 → 12 300 → 430.50 → at 400 %, 1 722.
                    PV = Fix((PV / 100)) * 100
                    BGL_GewSt_nI = PV * 3.5 / 100
                    GewSt = PV * 3.5 / 100 * GewerbesteuerSatz / 100
                    runden(GewSt, 2)
                    fgSteuK(i, 13) = GewSt
                Else
                    ' Other entities pay no trade tax, and zero values are passed on to the income
                    ' tax calls.
                    fgSteuK(i, 13) = 0
                    GewSt = 0
                    BGL_GewSt_nI = 0
                End If

                If KapGes = True Then
                    ' The header label is set again on every corporate row.
                    fgSteuK(0, 14) = "Köst, Soli"
                    For j = 1 To fgDöst.Rows.Count - 1
                        If fgSteuK(i, 1) >= fgDöst(j, 1) Then
                            KSTpro6 = (fgDöst(j, 2) / 100) * (1 + (fgDöst(j, 3) / 100))
                            Exit For
                        End If
                    Next
                    ' Corporate tax is column 9 times the combined rate; the saving in column 16
                    ' is the trade tax plus that amount.
                    fgSteuK(i, 14) = fgSteuK(i, 9) * KSTpro6
                    fgSteuK(i, 16) = fgSteuK(i, 13) + fgSteuK(i, 14)

                    runden(fgSteuK(i, 14), 2)

                    fgSteuK(i, 16) = fgSteuK(i, 13) + fgSteuK(i, 14)

                Else
                    ' Income tax uses the first fgEst row from the top whose year is not after the
                    ' tax year; Kostensatz is column 9 for trade businesses.
                    For j = 1 To fgEst.Rows.Count - 1
                        If fgSteuK(i, 1) >= fgEst(j, 1) Then
                            zVE_ESt = fgEst(j, 2)
                            Stdifferenz_ESt = fgEst(j, 3)
                            If GewBetrieb = True Then Kostensatz = fgSteuK(i, 9) Else Kostensatz = 0
                            If fgEst(j, 4) = "Grundtarif" Then Stage = 1 Else Stage = 2
                            GestSatz = Mid(fgEst(j, 5), 1, 2)

                            AnzJahr = fgSteuK(i, 1)
                            ' Tax before the investment at zVE_ESt; the surcharge part
                            ' Stdifferenz_j is Gest × GestSatz percent.
                            Call EstModul(fgGewSt, zVE_ESt, Stdifferenz_ESt, Stage, AnzJahr, Gest, Stdifferenz_GewSt_oI, 0, 0, 0, 0, 0)
                            ''Soli-Anteil vor Investition
                            Stdifferenz_j = Gest * GestSatz / 100
                            ' Income after the investment here is zVE_ESt minus column 9. Two
                            ' calls, with and without the trade tax figures, give GewSt_oI and
                            ' GewSt_Hb, whose difference feeds Soli_AnteilV.
                            Call EstModul(fgGewSt, zVE_ESt - fgSteuK(i, 9), Stdifferenz_ESt, Stage, AnzJahr, GewSt_oI, Stdifferenz_GewSt_Hb, Kostensatz, BGL_GewSt_nI, 0, 0, GewSt)
                            Call EstModul(fgGewSt, zVE_ESt - fgSteuK(i, 9), Stdifferenz_ESt, Stage, AnzJahr, GewSt_Hb, Stdifferenz_GewSt_Hb, Kostensatz, 0, 0, 0, 0)
                            Stdifferenz = GewSt_Hb - GewSt_oI
                            ' Soli_AnteilV is recomputed only from 2002 on; for earlier years it
                            ' keeps the value from a previous row or stays 0.
                            If AnzJahr >= 2002 Then
                                zvE = zVE_ESt - fgSteuK(i, 9)
                                Call EstModul(fgGewSt, zvE, Stdifferenz_ESt, Stage, AnzJahr, Gest_nI, Stdifferenz_GewSt_Hb, Kostensatz, BGL_GewSt_nI, 0, 0, GewSt)
                                Soli_AnteilV = (Gest_nI + Stdifferenz) * GestSatz / 100
                            End If
                            fgSteuK(i, 14) = Gest + Stdifferenz_GewSt_oI + Stdifferenz_j
                            fgSteuK(i, 15) = GewSt_oI + Stdifferenz_GewSt_Hb + Soli_AnteilV
                            ' Saving is the tax before minus the tax after, plus the trade tax in
                            ' column 13.
                            fgSteuK(i, 16) = (fgSteuK(i, 14) - fgSteuK(i, 15)) + fgSteuK(i, 13)  ''Steuerersparnis
                            runden(fgSteuK(i, 14), 2)
                            runden(fgSteuK(i, 15), 2)
                            runden(fgSteuK(i, 16), 2)
                            Exit For
                        End If
                    Next
                End If
                ' Present value and running total per row, with the same 31 December discounting
                ' as in the routine above.
                dtemp = Trim("31.12." & fgSteuK(i, 1))
                lTage = DateDiff(DateInterval.Day, Startdatum, dtemp)
                SollZins = (1 + abzins / 100) ^ (lTage / 365)
                fgSteuK(i, 17) = fgSteuK(i, 16) / SollZins
                If i > 1 Then
                    fgSteuK(i, 18) = fgSteuK(i - 1, 18) + fgSteuK(i, 17)
                Else
                    fgSteuK(i, 18) = fgSteuK(i, 17)
                End If
            Next
        Catch ex As Exception
            ' On any exception the message is shown and fehler is set; rows already processed keep
            ' their values.
            MsgBox("Fehler: " & ex.Message)
            fehler = True
        End Try

    End Sub

End Module
