' Works out, year by year, the tax saving an investment brings and discounts each year's saving
' back to a start date, writing every figure into the grid fgSteuK. Column 1 of fgSteuK holds the
' year and column 9 the amount the investment adds to the tax base. In dialog mode (Rechart 0)
' each year gets a flat rate from fgSteuSatz. In BWA mode (Rechart 1) trade tax, income or
' corporation tax are worked out before and after the investment from the rate tables fgGewSt,
' fgEst and fgDöst. Gest supplies the trade tax figures, and EstModul is called four times per
' year.
Option Explicit On 
Imports System.Math
Module Steuern_Kredit_Leasing
    'Rechart 0/1=Dialog/BWA
    Public Sub Steu_Kredit(ByVal Rechart As Byte, _
                       ByVal fgSteuSatz As C1.Win.C1FlexGrid.C1FlexGrid, _
                       ByVal fgGewSt As C1.Win.C1FlexGrid.C1FlexGrid, _
                        ByVal fgEst As C1.Win.C1FlexGrid.C1FlexGrid, ByVal fgDöst As C1.Win.C1FlexGrid.C1FlexGrid, _
                    ByVal KapGes As Boolean, ByVal GewBetrieb As Boolean, ByVal Bilanz As Boolean, _
                       ByRef fgSteuK As C1.Win.C1FlexGrid.C1FlexGrid, _
                        ByRef fehler As Boolean, ByVal Startdatum As Date, ByVal abzins As Double, ByVal Kalkzi_berechnen As Boolean, ByRef abzi_nSt As Double)
        Dim gew As Boolean, Zerobond As Double
        Dim fakt As Double, Gewera As Double, sum_stfreib As Double, Gewst As Double, st_grundl As Double, sumSt As Double, SolZ As Double
        Dim Veranlagungsart As Short, stpfl_Ertr As Double, zvE As Double, bez_gesamt As Double, bez_PreS As Double
        Dim bez_PlSt As Double, gewmessbetrag As Double, gewmessbetrag_vInv As Double
        Dim DatJahresende As Date, Diff As Double
        Dim Kstz As Double, Steuerjahr As Short
        Dim StpflErtrag As Double, Erlrbez As Double, Verlroutp As Double, VerlrTo As Double, Juk As Double, Estz As Double, KSt As Double
        Dim ZeileG As Integer, ZeileEst As Integer, Zeilez As Integer
        Dim Zähl As Integer, Zähl1 As Integer
        Dim Steuersatz As Double, SteuerSum As Double, SteuZinsDurchschnitt As Double
        Dim Gewerbeeinhei As Double, Steuerfrei As Double, GewStHebsatz As Double
        Dim GewStGrundp, GewSt_nInv As Double, BGL_GewSt_nInv As Double
        Dim GewSt_vInv As Double, BGL_GewSt_vInv As Double
        Dim zvE_vInv As Double, zvE_nInv As Double, Est_Sz_Ki_nInv As Double, Est_Sz_Ki_vInv As Double
        Dim GewerbeE_vorInv As Double, zvE_n_Inv As Double, Gewh_vor_Inv As Double
        Dim zvE_v_Inv As Double, Gewh_n_Inv As Double
        Dim Summe_Steuern_vInv As Double, Summe_Steuern_nInv As Double
        Dim dblTemp As Double
        Dim Steu_Zinslauf As Double, Steu_zinsen As Double, Steu_Kum_Zinsen As Double
        Dim DifferenzeTage As Double, Abzinssatznach_Steuer As Double
        Dim Satz As Double, BasisGrTa As Double, Stufen As Integer, Kapitalertragsteuer As Double, SoliKöSt As Double
        Dim Anteilsatz As Double, Kirchensteuer As Double, Kirchensteuer_ohneGew As Double
        ' Any exception shows its message and sets fehler, leaving whatever cells were already
        ' written in fgSteuK.
        Try
            gew = True
            fehler = False
            ' Row 0 of columns 10 to 25 gets headings only in BWA mode, because only that mode
            ' fills these columns.
            If Rechart = 1 Then
                fgSteuK.Item(0, 10) = "Gew.Ertrag vor Inv."
                fgSteuK.Item(0, 11) = "Summe"
                fgSteuK.Item(0, 12) = "§ 8 Nr.1 GewStG"
                fgSteuK.Item(0, 13) = "§ 11 GewStG"
                fgSteuK.Item(0, 14) = "BGL GewSt n. Inv."
                fgSteuK.Item(0, 15) = "GewSt n. Inv."
                fgSteuK.Item(0, 16) = "BGL GewSt vor Inv."
                fgSteuK.Item(0, 17) = "GewSt vor Inv."
                fgSteuK.Item(0, 18) = "zvE vor Inv."
                fgSteuK.Item(0, 19) = "zvE n. Inv."
                fgSteuK.Item(0, 20) = "ESt,Sz,Ki n. Inv."
                fgSteuK.Item(0, 21) = "GewSt n. Inv."
                fgSteuK.Item(0, 22) = "Summe Steuern n. Inv."
                fgSteuK.Item(0, 23) = "ESt,Sz,Ki vor Inv."
                fgSteuK.Item(0, 24) = "GewSt vor Inv."
                fgSteuK.Item(0, 25) = "Summe Steuern vor Inv."
                If KapGes Then
                    fgSteuK.Item(0, 20) = "Köst,Sz n. Inv."
                    fgSteuK.Item(0, 23) = "Köst,Sz vor Inv."
                End If
            Else
                ' Dialog mode uses column 15 for the rate and blanks the other BWA headings, so
                ' labels left from an earlier BWA run do not stay.
                fgSteuK.Item(0, 10) = ""
                fgSteuK.Item(0, 11) = ""
                fgSteuK.Item(0, 12) = ""
                fgSteuK.Item(0, 13) = ""
                fgSteuK.Item(0, 14) = ""
                fgSteuK.Item(0, 15) = "Steuersatz %"
                fgSteuK.Item(0, 16) = ""
                fgSteuK.Item(0, 17) = ""
                fgSteuK.Item(0, 18) = ""
                fgSteuK.Item(0, 19) = ""
                fgSteuK.Item(0, 20) = ""
                fgSteuK.Item(0, 21) = ""
                fgSteuK.Item(0, 22) = ""
                fgSteuK.Item(0, 23) = ""
                fgSteuK.Item(0, 24) = ""
                fgSteuK.Item(0, 25) = ""
            End If
            ' Both modes fill columns 26 to 29: the saving, its present value, the running total
            ' of present values, and the rate used for the discount average.
            fgSteuK.Item(0, 26) = "Steuerersparnis"
            fgSteuK.Item(0, 27) = "Barwert Steuerersp."
            fgSteuK.Item(0, 28) = "kum. Barwert"
            fgSteuK.Item(0, 29) = "Steuersatz v.Inv."
            If Rechart = 0 Then
                For Zeilez = 1 To fgSteuK.Rows.Count - 1
                    ' Picks the fgSteuSatz row whose year is at most the target year and whose
                    ' next row is empty or later. If no row matches, the loop runs to the end and
                    ' Zähl ends at Rows.Count - 1, so the last table row is used.
                    For Zähl = 1 To fgSteuSatz.Rows.Count - 2
                        If fgSteuSatz.Item(Zähl, 1) <= fgSteuK.Item(Zeilez, 1) Then
                            If fgSteuSatz.Item(Zähl + 1, 1) = "" Then Exit For
                            If fgSteuSatz.Item(Zähl + 1, 1) > fgSteuK.Item(Zeilez, 1) Then Exit For
                        End If
                    Next Zähl
                    Steuersatz = CDbl(fgSteuSatz.Item(Zähl, 2))
                    fgSteuK.Item(Zeilez, 15) = Steuersatz
                    fgSteuK.Item(Zeilez, 29) = Steuersatz
                    ' With a rate of 40 and 10,000 in column 9, the saving is 4,000.
                    fgSteuK.Item(Zeilez, 26) = fgSteuK.Item(Zeilez, 9) * Steuersatz / 100
                Next Zeilez
                ' The discount rate is reduced by the average rate in column 29. With abzins 6 and
                ' an average of 40, abzi_nSt is 6 × 0.6 = 3.6. The ByRef value is then also used
                ' by the caller.
                If Kalkzi_berechnen Then
                    SteuZinsDurchschnitt = 0
                    For Zeilez = 1 To fgSteuK.Rows.Count - 1
                        SteuZinsDurchschnitt += fgSteuK.Item(Zeilez, 29)
                    Next Zeilez
                    abzi_nSt = SteuZinsDurchschnitt / (fgSteuK.Rows.Count - 1)
                    abzi_nSt = abzins * (1 - abzi_nSt / 100)
                Else
                    abzi_nSt = abzins
                End If
                For Zeilez = 1 To fgSteuK.Rows.Count - 1
                    ' The date text is in day.month.year order, so CDate needs a culture that
                    ' reads it that way.
                    DatJahresende = CDate(Trim("31.12." & CStr(fgSteuK.Item(Zeilez, 1))))
                    Diff = DateDiff(DateInterval.Day, Startdatum, DatJahresende)
                    ' Discounts over actual days from Startdatum, in years of 365 days. With 183
                    ' days at 3.6, fakt = 1.036^(183/365), about 1.0179. A year end before
                    ' Startdatum gives a negative Diff, so the value is compounded up.
                    fakt = Pow((1 + abzi_nSt / 100), Diff / 365)
                    fgSteuK.Item(Zeilez, 27) = fgSteuK.Item(Zeilez, 26) / fakt
                    If Zeilez > 1 Then
                        ' Column 28 adds up the present values row by row, so rows must be in year
                        ' order for this to be a running total.
                        fgSteuK.Item(Zeilez, 28) = fgSteuK.Item(Zeilez - 1, 28) + fgSteuK.Item(Zeilez, 27)
                    Else
                        fgSteuK.Item(Zeilez, 28) = fgSteuK.Item(Zeilez, 27)
                    End If
                Next Zeilez
                ' Leaves here so that the BWA calculation below runs only for Rechart 1.
                Exit Sub
            End If
            ' Each year takes the latest table row whose year is not after it. The tables are
            ' searched from the bottom up, and the first match ends each search.
            For Zeilez = 1 To fgSteuK.Rows.Count - 1
                ' Steuersätze vor Investition  31.12- 16,17,24,25   
                If KapGes Or GewBetrieb Then
                    For ZeileG = fgGewSt.Rows.Count - 1 To 1 Step -1
                        ' Rows whose column 1 holds two characters or fewer are skipped as empty.
                        If Len(fgGewSt.Item(ZeileG, 1)) > 2 Then
                            If fgSteuK.Item(Zeilez, 1) >= fgGewSt.Item(ZeileG, 1) Then
                                GewStHebsatz = CDbl(fgGewSt.Item(ZeileG, 2))
                                GewerbeE_vorInv = CDbl(fgGewSt.Item(ZeileG, 5))
                                fgSteuK.Item(Zeilez, 10) = fgGewSt.Item(ZeileG, 4)
                                fgSteuK.Item(Zeilez, 11) = fgSteuK.Item(Zeilez, 9) + fgSteuK.Item(Zeilez, 10)
                                ' Column 3 reduces the 100,000 free amount, with a floor of zero.
                                ' A quarter of what column 2 exceeds it by is added back. Example:
                                ' column 3 = 20,000 leaves 80,000 free, so column 2 = 100,000
                                ' gives 0.25 × 20,000 = 5,000.
                                Steuerfrei = 100000 - fgGewSt.Item(ZeileG, 3)
                                If Steuerfrei < 0 Then Steuerfrei = 0
                                sum_stfreib = fgSteuK.Item(Zeilez, 2) - Steuerfrei
                                If sum_stfreib < 0 Then
                                    sum_stfreib = 0
                                Else
                                    sum_stfreib = 0.25 * sum_stfreib
                                End If
                                runden(sum_stfreib, 2)
                                fgSteuK.Item(Zeilez, 12) = sum_stfreib
                                ' The allowance is the base itself, capped at 24,500, so it can
                                ' take the base to zero but never below.
                                If fgSteuK.Item(Zeilez, 11) + sum_stfreib < 24500 Then
                                    fgSteuK.Item(Zeilez, 13) = fgSteuK.Item(Zeilez, 11) + sum_stfreib
                                Else
                                    fgSteuK.Item(Zeilez, 13) = 24500
                                End If
                                ' Corporations get no allowance, so their whole base stays
                                ' taxable.
                                If KapGes Then fgSteuK.Item(Zeilez, 13) = 0
                                ' After-investment base is the sum plus the add-back minus the
                                ' allowance, floored at zero. The gewmessbetrag that Gest returns
                                ' here is later passed to the after-investment EstModul call.
                                fgSteuK.Item(Zeilez, 14) = fgSteuK.Item(Zeilez, 11) + sum_stfreib - fgSteuK.Item(Zeilez, 13)
                                If fgSteuK.Item(Zeilez, 14) < 0 Then fgSteuK.Item(Zeilez, 14) = 0
                                runden(fgSteuK.Item(Zeilez, 14), 2)
                                Call Gest(GewStHebsatz, fgSteuK.Item(Zeilez, 14), Gewst, gewmessbetrag)
                                fgSteuK.Item(Zeilez, 15) = Gewst
                                ' Before-investment base comes straight from fgGewSt column 4.
                                ' Only for GewBetrieb is the 24,500 allowance taken off here, with
                                ' a floor of zero.
                                Gewera = fgGewSt.Item(ZeileG, 4)
                                If GewBetrieb Then
                                    If Gewera < 24500 Then
                                        Gewera = 0
                                    Else
                                        Gewera = Gewera - 24500
                                    End If
                                End If
                                If Gewera < 0 Then Gewera = 0
                                Call Gest(GewStHebsatz, Gewera, GewSt_vInv, gewmessbetrag_vInv)
                                fgSteuK.Item(Zeilez, 16) = Gewera
                                fgSteuK.Item(Zeilez, 17) = GewSt_vInv
                                Exit For
                            End If
                        End If
                    Next ZeileG
                End If
                If Not KapGes Then
                    ' Income tax path for non-corporations: column 2 of fgEst gives the taxable
                    ' income before the investment, and column 4 chooses Veranlagungsart 1 for
                    ' "Grundtarif" and 2 otherwise.
                    For ZeileEst = fgEst.Rows.Count - 1 To 1 Step -1
                        If Len(fgEst.Item(ZeileEst, 1)) > 2 Then
                            If fgSteuK.Item(Zeilez, 1) >= fgEst.Item(ZeileEst, 1) Then
                                zvE = CDbl(fgEst.Item(ZeileEst, 2))
                                Estz = CDbl(fgEst.Item(ZeileEst, 3))
                                If fgEst.Item(ZeileEst, 4) = "Grundtarif" Then
                                    Veranlagungsart = 1
                                Else
                                    Veranlagungsart = 2
                                End If
                                ' Only the first two characters of column 5 are turned into a
                                ' number, so the rate must start with its digits.
                                Kstz = CDbl(Mid(CStr(fgEst.Item(ZeileEst, 5)), 1, 2))
                                Steuerjahr = CShort(fgSteuK.Item(Zeilez, 1))
                                fgSteuK.Item(Zeilez, 18) = zvE
                                If GewBetrieb Then
                                    Gewerbeeinhei = GewerbeE_vorInv
                                Else
                                    Gewerbeeinhei = 0
                                End If
                                ' Each scenario calls EstModul twice, once with the trade tax
                                ' figures and once with zeros. SolZ holds the difference between
                                ' the two main results, and Kirchensteuer comes from the first
                                ' call.
                                Call EstModul(fgGewSt, zvE, Estz, Veranlagungsart, Steuerjahr, Est_Sz_Ki_vInv, Kirchensteuer, Gewerbeeinhei, _
                                gewmessbetrag_vInv, 0, 0, CDbl(fgSteuK.Item(Zeilez, 17)))
                                Call EstModul(fgGewSt, zvE, Estz, Veranlagungsart, Steuerjahr, Est_Sz_Ki_nInv, Kirchensteuer_ohneGew, Gewerbeeinhei, _
                               0, 0, 0, 0)
                                SolZ = Est_Sz_Ki_nInv - Est_Sz_Ki_vInv
                                ' (Est_Sz_Ki_vInv + SolZ) equals the result of the zero call, so
                                ' KSt is that result times Kstz/100. Before 2002 KSt is not
                                ' assigned.
                                If Steuerjahr >= 2002 Then
                                    KSt = (Est_Sz_Ki_vInv + SolZ) * Kstz / 100
                                End If
                                fgSteuK.Item(Zeilez, 23) = Est_Sz_Ki_vInv + Kirchensteuer + KSt
                                ' For the after-investment case, column 9 is added both to the
                                ' trade income given to EstModul and to the taxable income in
                                ' column 19.
                                If GewBetrieb Then
                                    Gewerbeeinhei = GewerbeE_vorInv + fgSteuK.Item(Zeilez, 9)
                                Else
                                    Gewerbeeinhei = 0
                                End If
                                fgSteuK.Item(Zeilez, 19) = zvE + fgSteuK.Item(Zeilez, 9)
                                Call EstModul(fgGewSt, fgSteuK.Item(Zeilez, 19), Estz, Veranlagungsart, Steuerjahr, Est_Sz_Ki_vInv, Kirchensteuer, Gewerbeeinhei, _
                                gewmessbetrag, 0, 0, CDbl(fgSteuK.Item(Zeilez, 15)))
                                Call EstModul(fgGewSt, fgSteuK.Item(Zeilez, 19), Estz, Veranlagungsart, Steuerjahr, Est_Sz_Ki_nInv, Kirchensteuer_ohneGew, Gewerbeeinhei, _
                              0, 0, 0, 0)
                                SolZ = Est_Sz_Ki_nInv - Est_Sz_Ki_vInv
                                If Steuerjahr >= 2002 Then
                                    KSt = (Est_Sz_Ki_vInv + SolZ) * Kstz / 100
                                End If
                                fgSteuK.Item(Zeilez, 20) = Est_Sz_Ki_vInv + Kirchensteuer + KSt
                                fgSteuK.Item(Zeilez, 21) = fgSteuK.Item(Zeilez, 15)
                                ' Column 22 is the total tax after the investment and column 25
                                ' the total before it. Column 26 later takes their difference.
                                fgSteuK.Item(Zeilez, 22) = fgSteuK.Item(Zeilez, 20) + fgSteuK.Item(Zeilez, 21)
                                fgSteuK.Item(Zeilez, 24) = fgSteuK.Item(Zeilez, 17)
                                fgSteuK.Item(Zeilez, 25) = fgSteuK.Item(Zeilez, 23) + fgSteuK.Item(Zeilez, 24)
                                Exit For
                            End If
                        End If
                    Next ZeileEst
                ElseIf KapGes Then
                    'Kapitalerträge 
                    For ZeileEst = fgDöst.Rows.Count - 1 To 1 Step -1
                        ' Corporation path: the latest fgDöst row gives a combined rate.
                        If Len(fgDöst.Item(ZeileEst, 1)) > 2 Then
                            If fgSteuK.Item(Zeilez, 1) >= fgDöst.Item(ZeileEst, 1) Then
                                ' Column 2 is a percent raised by the column 3 percent. Example:
                                ' 25 and 5.5 give 0.25 × 1.055 = 0.26375.
                                Anteilsatz = CDbl(fgDöst.Item(ZeileEst, 2) / 100 * (1 + fgDöst.Item(ZeileEst, 3) / 100))
                                Exit For
                            End If
                        End If
                    Next ZeileEst
                    ' The corporation tax base before the investment is the fgGewSt column 5
                    ' value, and after it that value plus column 9. Both are taxed at Anteilsatz.
                    fgSteuK.Item(Zeilez, 18) = GewerbeE_vorInv
                    fgSteuK.Item(Zeilez, 19) = fgSteuK.Item(Zeilez, 18) + fgSteuK.Item(Zeilez, 9)
                    fgSteuK.Item(Zeilez, 20) = fgSteuK.Item(Zeilez, 19) * Anteilsatz
                    fgSteuK.Item(Zeilez, 21) = fgSteuK.Item(Zeilez, 15)
                    fgSteuK.Item(Zeilez, 22) = fgSteuK.Item(Zeilez, 20) + fgSteuK.Item(Zeilez, 21)
                    fgSteuK.Item(Zeilez, 23) = fgSteuK.Item(Zeilez, 18) * Anteilsatz
                    fgSteuK.Item(Zeilez, 24) = fgSteuK.Item(Zeilez, 17)
                    fgSteuK.Item(Zeilez, 25) = fgSteuK.Item(Zeilez, 23) + fgSteuK.Item(Zeilez, 24)
                End If
                ' The saving is the tax before the investment minus the tax after it, so an
                ' investment that lowers the base gives a positive value.
                fgSteuK.Item(Zeilez, 26) = fgSteuK.Item(Zeilez, 25) - fgSteuK.Item(Zeilez, 22)
                ' Column 29 is the total tax before the investment as a percent of the column 18
                ' base. A base of zero or less gives 0, which avoids a division by zero.
                If fgSteuK.Item(Zeilez, 18) > 0 Then
                    fgSteuK.Item(Zeilez, 29) = 100 * fgSteuK.Item(Zeilez, 25) / fgSteuK.Item(Zeilez, 18)
                Else
                    fgSteuK.Item(Zeilez, 29) = 0
                End If
            Next Zeilez
            ' Same discount-rate rule as in dialog mode, now averaging the effective rates from
            ' column 29.
            If Kalkzi_berechnen Then
                SteuZinsDurchschnitt = 0
                For Zeilez = 1 To fgSteuK.Rows.Count - 1
                    SteuZinsDurchschnitt += fgSteuK.Item(Zeilez, 29)
                Next Zeilez
                abzi_nSt = SteuZinsDurchschnitt / (fgSteuK.Rows.Count - 1)
                abzi_nSt = abzins * (1 - abzi_nSt / 100)
            Else
                abzi_nSt = abzins
            End If
            ' Same discounting and running total as in dialog mode, applied to the BWA savings.
            For Zeilez = 1 To fgSteuK.Rows.Count - 1
                DatJahresende = CDate(Trim("31.12." & CStr(fgSteuK.Item(Zeilez, 1))))
                Diff = DateDiff(DateInterval.Day, Startdatum, DatJahresende)
                fakt = Pow((1 + abzi_nSt / 100), Diff / 365)
                fgSteuK.Item(Zeilez, 27) = fgSteuK.Item(Zeilez, 26) / fakt
                If Zeilez > 1 Then
                    fgSteuK.Item(Zeilez, 28) = fgSteuK.Item(Zeilez - 1, 28) + fgSteuK.Item(Zeilez, 27)
                Else
                    fgSteuK.Item(Zeilez, 28) = fgSteuK.Item(Zeilez, 27)
                End If
            Next Zeilez
        Catch exc As Exception
            MsgBox("Fehler: " & exc.Message)
            fehler = True
        End Try
    End Sub
    ''' <summary>
    ''' Trade tax: the income is cut to full hundreds, a 3.5 percent base figure is taken, and the
    ''' municipal rate Hebsatz (in percent) is applied to it. Gewmessbetrag is returned without the
    ''' runden call that Gewerbesteuer gets.
    ''' </summary>
    Public Sub Gest(ByVal Hebsatz As Double, ByVal Gewerbeertrag As Double, ByRef Gewerbesteuer As Double, ByRef Gewmessbetrag As Double)
        ' Fix cuts toward zero, so 24,567.89 becomes 24,500. This gives a base figure of 857.5,
        ' and with Hebsatz 400 the tax is 3,430. Gewerbeertrag is ByVal, so the caller's value is
        ' unchanged.
        Gewerbeertrag = 100 * Fix(Gewerbeertrag / 100)
        Gewmessbetrag = Gewerbeertrag * 3.5 / 100
        Gewerbesteuer = Gewerbeertrag * 3.5 / 100 * Hebsatz / 100
        runden(Gewerbesteuer, 2)
    End Sub
End Module
