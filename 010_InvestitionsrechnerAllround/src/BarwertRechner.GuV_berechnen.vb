' Builds a per-year profit-and-loss table (fgGuV) from the positions in grid fgB, and computes a
' present value, an effective interest rate and an amortisation date, first from the payment
' schedule and optionally again after the extra taxes. Zahlungsreihe_Investition expands each
' dated fgB row into a payment schedule in fgTmp5, and also into fgTmp7 for rows whose column 7 is
' True. fgTmp5 drives the first set of results and the yearly GuV sums. Those sums then drive the
' trade tax row and either the corporate tax rows or the income tax rows. When Barwert_Abfrage.rb3
' is checked, the yearly extra taxes are appended to fgTmp7 as negative year-end payments and the
' three results are computed again. Any exception writes its message to TTs, sets fehler and
' leaves the method.
Imports C1.Win.C1FlexGrid

Partial Public Class BarwertRechner
    Inherits Form

    ''' <summary>
    ''' Reads fgB, fgGewSt, fgKöst and fgEst and the option buttons rb1, rb2 and rb3, and writes the
    ''' form-level results mindate, Barwert, effzins, existiert, AMDat and amort_exist as it goes.
    ''' </summary>
    Private Sub GuV_berechnen()

        Dim Monate_Zahlungsrhythmus As Integer, Anzahl_pro_Jahr As Integer
        Dim Argdatum As Date
        Dim Zahlungsrhythmus_Text As String
        Dim Geldstrom As Double, GuVBetrag As Double
        Dim Gewerb_abzugsf_Teil As Double
        Dim J As Integer
        Dim row_start As Integer, row_start_Mehrsteu As Integer
        Dim Gewerbesteuer As Double, Messbetrag As Double
        Dim GewerbeStOption As Integer
        Dim Summe As Double, Position As Short
        Dim Hebesatz As Single
        Dim Köst_Satz As Double, Soli_Satz As Double, Einkommensteuer_Satz As Integer
        Dim Einkommen_bei_Investi As Double, persifreibetrag As Double, gesamtsteuer As Double
        Dim Soli_bei_Investi As Double, Mehrsteuern As Double
        Try
            Dim fgB_Tmp As New C1.Win.C1FlexGrid.C1FlexGrid
            Dim arrIndex(100) As String
            Dim fgTmp5 As New C1.Win.C1FlexGrid.C1FlexGrid
            Dim fgTmp7 As New C1.Win.C1FlexGrid.C1FlexGrid
            Dim fgTmp6 As New C1.Win.C1FlexGrid.C1FlexGrid
            Dim Zahlung_neg As Boolean, Zahlung_pos As Boolean
            Zahlung_pos = False : Zahlung_neg = False

            TabA.SelectedIndex = 0
            fgGuV.Clear()
            fgTmp5.Clear()
            fgGuV.Cols(0).Width = 0
            fgGuV.Rows(0).TextAlign = TextAlignEnum.CenterCenter

            fgB.Row = 2
            fgB.Col = 2
            fgB.Row = 1
            fgB.Col = 1

            'Tilgungszahlungsreihe erstellen
            For i = 1 To fgB.Rows.Count - 1
                If IsDate(fgB.Item(i, 1)) = True Then
                    ' The first two characters of column 4 give the payment rhythm in months; "Ei"
                    ' or an empty cell is treated as one month, and any other text is converted
                    ' implicitly, so non-numeric text ends in the Catch block.
                    Zahlungsrhythmus_Text = Trim(Mid(fgB.Item(i, 4), 1, 2))
                    If Zahlungsrhythmus_Text = "Ei" Or Zahlungsrhythmus_Text = "" Then
                        Monate_Zahlungsrhythmus = 1
                    Else
                        Monate_Zahlungsrhythmus = Trim(Mid(fgB.Item(i, 4), 1, 2))
                    End If
                    ' Points to the month of the last payment: with start 01.01.2020, a rhythm of
                    ' 3 and a count of 4 in column 5, the offset is 3*4-1 = 11 months, giving
                    ' 01.12.2020.
                    Argdatum = DateAdd(DateInterval.Month, (-1 + Monate_Zahlungsrhythmus * fgB.Item(i, 5)), CDate(fgB.Item(i, 1)))
                    ' With a rhythm of 3 this gives 4 payments per year; the result is assigned to
                    ' an Integer, so a rhythm of 5 gives 2.4, stored as 2.
                    Anzahl_pro_Jahr = 12 / Monate_Zahlungsrhythmus

                    ' Only rows flagged in column 7 put their amount into the cash flow; other
                    ' rows contribute 0 cash and only their GuV amount.
                    If fgB.Item(i, 7) = True Then
                        Geldstrom = fgB.Item(i, 3)
                    Else
                        Geldstrom = 0
                    End If

                    ' The GuV amount is column 3 times the percentage in column 8, e.g. 10000 * 20
                    ' / 100 = 2000.
                    GuVBetrag = (fgB.Item(i, 3) * fgB.Item(i, 8)) / 100
                    Zahlungsreihe_Investition(fgTmp5, CDate(fgB.Item(i, 1)), CSng(Geldstrom), fgB.Item(i, 2), CStr(Anzahl_pro_Jahr), Monate_Zahlungsrhythmus, 1, 99999999, 0, CSng(fgB.Item(i, 6)), 999999999999999.0#, -99999999999999998.0, CStr(Argdatum), 255, False, row_start, 1, 1, GuVBetrag)
                    ' The current row count is kept so that the next call appends its rows after
                    ' the ones already written.
                    row_start = fgTmp5.Rows.Count
                    ' fgTmp7 receives only the flagged rows and keeps its own row counter, so its
                    ' schedule can later be extended with the tax rows.
                    If fgB.Item(i, 7) = True Then
                        Zahlungsreihe_Investition(fgTmp7, CDate(fgB.Item(i, 1)), CSng(Geldstrom), fgB.Item(i, 2), CStr(Anzahl_pro_Jahr), Monate_Zahlungsrhythmus, 1, 99999999, 0, CSng(fgB.Item(i, 6)), 999999999999999.0#, -99999999999999998.0, CStr(Argdatum), 255, False, row_start_Mehrsteu, 1, 1, GuVBetrag)
                        row_start_Mehrsteu = fgTmp7.Rows.Count
                    End If
                End If
            Next i

            ' The date of the first fgB row is the reference date for discounting both fgTmp5 and
            ' fgTmp7.
            mindate = fgB.Item(1, 1)
            fgTmp5.Sort(SortFlags.Ascending, 1, 1)

            Dim Zins As Double
            Zins = Barwert_Abfrage.Barzins.Value
            KlassikBarwert_MitText(fgTmp5, Zins, 0, CStr(mindate), 1, Barwert, fgEff)  ' Aufruf Barwertberechnung
            Erg_.Value = Format(Barwert, "##,#0.00")
            Zahlung_pos = False : Zahlung_neg = False
            ' An effective rate is only sought when column 4 holds both a positive and a negative
            ' amount; otherwise the display reads "Existiert nicht".
            For i = 1 To fgTmp5.Rows.Count - 1
                If fgTmp5.Item(i, 4) > 0 Then
                    Zahlung_pos = True
                Else
                    If fgTmp5.Item(i, 4) < 0 Then
                        Zahlung_neg = True
                    End If
                End If
            Next
            If Zahlung_pos And Zahlung_neg Then
                effzinsglobal(fgTmp5, 3, fgTmp6, effzins, existiert, False)
            Else
                existiert = False
            End If
            If existiert Then
                ErgEff_.Value = Format(effzins, "##,#0.00000") & " %"
            Else
                ErgEff_.Value = "Existiert nicht"
            End If
            ' Amort_Datum reads fgEff, the same grid that was just passed to
            ' KlassikBarwert_MitText.
            Call Amort_Datum(fgEff, 9, AMDat, amort_exist)
            If amort_exist Then
                Amort_Dat.Value = AMDat
            Else
                Amort_Dat.Value = "Nein"
            End If

            'Zahlungsreihe für GuV erstellen
            fgB_Tmp.Rows.Count = fgTmp5.Rows.Count
            ' The 250 columns are a working cap; the loop below writes one year label per column,
            ' from the year of the first schedule row to the year of the last one. For example,
            ' 2020 to 2024 fills columns 2 to 6 and leaves Cols.Count at 7. This relies on fgTmp5
            ' being sorted, so that the last row has the latest year.
            fgGuV.Cols.Count = 25 * 10   'für maximale Nutzungsdauer von 25 Jahren
            fgGuV.Rows.Count = fgB.Rows.Count + 6   'je Position eine Zeile, dazu Ergebnis und fünf Steuerzeilen
            fgGuV.Item(0, 1) = "GuV-Position"
            z = 1
            Do
                z = z + 1
                fgGuV.Item(0, z) = Year(fgTmp5.Item(1, 1)) + z - 2
            Loop Until fgGuV.Item(0, z) = Year(fgTmp5.Item(fgTmp5.Rows.Count - 1, 1))
            fgGuV.Cols.Count = z + 1
            fgGuV.Cols(1).Width = 200

            For i = 2 To fgGuV.Cols.Count - 1
                fgGuV.Cols(i).Width = 110
            Next

            ' Walks fgB until column 2 is empty and keeps only positions with a percentage above
            ' 0. A name that already has a GuV row is skipped through weiter1, so each name gets
            ' exactly one row, in the order it first appears.
            j = 0 : k = 0
            Do Until fgB.Item(j + 1, 2) = ""
                j = j + 1
                If fgB.Item(j, 8) > 0 Then

                    For v = 1 To k
                        If fgGuV.Item(v, 1) = fgB.Item(j, 2) Then GoTo weiter1
                    Next v

                    k = k + 1
                    fgGuV.Item(k, 1) = fgB.Item(j, 2)
                    ' Summing starts at the year of the position's own date.
                    Position = Year(fgB.Item(j, 1))
                    Summe = 0
                    ' Adds column 2 of every fgTmp5 row whose column 7 matches the name, year by
                    ' year. When a row from a later year appears, the running sum goes into the
                    ' column at 2 + year - first year and restarts. For example, matching rows
                    ' 2020:100, 2020:50 and 2021:80 put 150 under 2020, then 80 under 2021 at the
                    ' last row.
                    For i = 1 To fgTmp5.Rows.Count - 1
                        If Year(fgTmp5.Item(i, 1)) = Position And fgTmp5.Item(i, 7) = fgGuV.Item(k, 1) Then
                            Summe = Summe + fgTmp5.Item(i, 2)
                            If i = fgTmp5.Rows.Count - 1 Then
                                fgGuV.Item(k, 2 + Position - fgGuV.Item(0, 2)) = Summe
                                Summe = fgTmp5.Item(i, 2)
                            End If
                        Else
                            If Year(fgTmp5.Item(i, 1)) > Position Then
                                fgGuV.Item(k, 2 + Position - fgGuV.Item(0, 2)) = Summe   'Wert ist in Summe enthalten
                                If fgTmp5.Item(i, 7) = fgGuV.Item(k, 1) Then
                                    Summe = fgTmp5.Item(i, 2)
                                Else
                                    Summe = 0 'Wert ist nicht in Summe enthalten
                                End If
                                Position = Year(fgTmp5.Item(i, 1))
                                If i = fgTmp5.Rows.Count - 1 Then fgGuV.Item(k, 2 + Position - fgGuV.Item(0, 2)) = Summe

                            Else
                                If i = fgTmp5.Rows.Count - 1 Then fgGuV.Item(k, 2 + Position - fgGuV.Item(0, 2)) = Summe
                            End If
                        End If

                    Next i
                End If
weiter1:
10:
            Loop

            'Summe berechnen
            k = k + 1
            fgGuV.Item(k, 1) = "Ergebnis vor Steuern"

            For j = 2 To fgGuV.Cols.Count - 1
                Summe = 0
                For i = 1 To k - 1
                    Summe = Summe + fgGuV.Item(i, j)
                Next i
                fgGuV.Item(k, j) = Summe
            Next j

            ' Option 1 comes from rb1, option 2 from rb2, and 0 means no trade tax is computed.
            If rb1.Checked = True Then
                GewerbeStOption = 1
            Else
                If rb2.Checked = True Then
                    GewerbeStOption = 2
                Else
                    GewerbeStOption = 0
                End If
            End If

            ' Row layout: k-1 is the result before taxes, k is trade tax, k+1 the assessment
            ' amount, k+2 the tax before the investment, k+3 the tax after it and k+4 the extra
            ' taxes.
            k = k + 1
            fgGuV.Item(k, 1) = "Gewerbesteuer"
            fgGuV.Item(k + 1, 1) = "Messbetrag"
            If rb1.Checked = True Then
                fgGuV.Item(k + 2, 1) = "Körperschaftsteuer + Soli vor Invest."
                fgGuV.Item(k + 3, 1) = "Körperschaftsteuer + Soli nach Invest."
            Else
                fgGuV.Item(k + 2, 1) = "Einkommensteuer + Soli vor Invest."
                fgGuV.Item(k + 3, 1) = "Einkommensteuer + Soli nach Invest."
            End If
            fgGuV.Item(k + 4, 1) = "Mehrsteuern Investition"
            'Besteuerung berechnen

            For j = 2 To fgGuV.Cols.Count - 1
                If GewerbeStOption > 0 Then
                    ' The table is scanned bottom-up, and the first row with a year no later than
                    ' the column's year supplies the rates. For example, with rows for 2015 and
                    ' 2020, the year 2018 takes the 2015 rates. If no row matches, the values from
                    ' the previous column stay in place.
                    For z = fgGewSt.Rows.Count - 1 To 1 Step -1
                        If fgGewSt.Item(z, 1) <> "" Then
                            If CInt(fgGuV.Item(0, j)) >= CInt(fgGewSt.Item(z, 1)) Then
                                Hebesatz = fgGewSt.Item(z, 2)
                                Gewerb_abzugsf_Teil = fgGewSt.Item(z, 3)
                                Exit For
                            End If
                        End If
                    Next z
                    Call Gewsteuer(fgGuV.Item(0, j), 1, fgGuV.Item(k - 1, j), Hebesatz, GewerbeStOption, Gewerbesteuer, 0, Messbetrag, 0, 0, Combo2.SelectedIndex, 0, Gewerb_abzugsf_Teil)
                    fgGuV.Item(k, j) = Gewerbesteuer
                    fgGuV.Item(k + 1, j) = Messbetrag
                Else
                    fgGuV.Item(k, j) = 0
                    ' These variables are zeroed so that the later income tax call sees no trade
                    ' tax for this year.
                    Mehrsteuern = 0
                    Messbetrag = 0
                    Gewerbesteuer = 0
                End If
                If rb1.Checked = True Then
                    ' Corporate tax uses the same lookup. Up to 2007 the base is the result minus
                    ' trade tax; later the base is the result itself. For example, 10000 * 0.15 *
                    ' 1.055 = 1582.5 at 15 % and 5.5 % Soli, and row k+4 adds the trade tax to
                    ' this.
                    For z = fgKöst.Rows.Count - 1 To 1 Step -1
                        If fgKöst.Item(z, 1) <> "" Then
                            If CInt(fgGuV.Item(0, j)) >= CInt(fgKöst.Item(z, 1)) Then
                                Köst_Satz = fgKöst.Item(z, 2)
                                Soli_Satz = fgKöst.Item(z, 3)
                                Exit For
                            End If
                        End If
                    Next z
                    'Investi = ja
                    If CInt(fgGuV.Item(0, j)) <= 2007 Then
                        fgGuV.Item(k + 3, j) = (fgGuV.Item(k - 1, j) - fgGuV.Item(k, j)) * (Köst_Satz / 100) * (1 + (Soli_Satz / 100))
                    Else
                        fgGuV.Item(k + 3, j) = (fgGuV.Item(k - 1, j)) * (Köst_Satz / 100) * (1 + (Soli_Satz / 100))
                    End If
                    fgGuV.Item(k + 4, j) = fgGuV.Item(k, j) + fgGuV.Item(k + 3, j)
                Else
                    ' The income tax table supplies the base income, an allowance and the tariff:
                    ' "Grundtarif" gives 1, anything else gives 2.
                    For z = fgEst.Rows.Count - 1 To 1 Step -1
                        If fgEst.Item(z, 1) <> "" Then
                            If CInt(fgGuV.Item(0, j)) >= CInt(fgEst.Item(z, 1)) Then
                                Einkommen_bei_Investi = fgEst.Item(z, 2)
                                persifreibetrag = fgEst.Item(z, 3)
                                If fgEst.Item(z, 4) = "Grundtarif" Then
                                    Einkommensteuer_Satz = 1
                                Else
                                    Einkommensteuer_Satz = 2
                                End If
                                Exit For
                            End If
                        End If
                    Next z
                    ' EstModul runs twice: first on the base income alone, then with the
                    ' investment's taxable result added. Row k+4 is trade tax plus the difference
                    ' between the two results.
                    EstModul(fgB, Einkommen_bei_Investi, persifreibetrag, Einkommensteuer_Satz, fgGuV.Item(0, j), gesamtsteuer, Soli_bei_Investi, 0, 0, 0, 0, 0) 'Mehrsteuern Investition => Investi = nein
                    fgGuV.Item(k + 2, j) = gesamtsteuer + Soli_bei_Investi
                    If CInt(fgGuV.Item(0, j)) <= 2007 Then
                        Mehrsteuern = fgGuV.Item(k - 1, j) - fgGuV.Item(k, j)
                    Else
                        Mehrsteuern = fgGuV.Item(k - 1, j)
                    End If
                    Einkommen_bei_Investi = Einkommen_bei_Investi + Mehrsteuern
                    EstModul(fgB, Einkommen_bei_Investi, persifreibetrag, Einkommensteuer_Satz, fgGuV.Item(0, j), gesamtsteuer, Soli_bei_Investi, Mehrsteuern, Messbetrag, 0, 0, Gewerbesteuer) 'Mehrsteuern Investition => Investi = ja
                    fgGuV.Item(k + 3, j) = gesamtsteuer + Soli_bei_Investi  'Steuer mit Invest
                    fgGuV.Item(k + 4, j) = fgGuV.Item(k, j) + fgGuV.Item(k + 3, j) - fgGuV.Item(k + 2, j)
                End If
            Next j
            ' One row per year column is appended, dated 31.12. of that year, with the negative
            ' extra taxes in column 4. The grid is then re-sorted and discounted with the same
            ' rate and reference date as the first calculation.
            If Barwert_Abfrage.rb3.Checked = True Then
                row_start_Mehrsteu = fgTmp7.Rows.Count
                fgTmp7.Rows.Count = fgTmp7.Rows.Count + fgGuV.Cols.Count - 2
                For i = 2 To fgGuV.Cols.Count - 1
                    fgTmp7.Item(row_start_Mehrsteu + i - 2, 1) = CDate("31.12." & fgGuV.Item(0, i))
                    fgTmp7.Item(row_start_Mehrsteu + i - 2, 4) = -fgGuV.Item(k + 4, i)
                    fgTmp7.Item(row_start_Mehrsteu + i - 2, 7) = "Mehr-Steuern"
                    fgTmp7.Item(row_start_Mehrsteu + i - 2, 8) = "Mehr-Steuern"
                Next i
                fgTmp7.Sort(SortFlags.Ascending, 1, 1)
                Zins = Barwert_Abfrage.Barzins.Value
                KlassikBarwert_MitText(fgTmp7, Zins, 0, CStr(mindate), 1, Barwert, fgEff)  ' Aufruf Barwertberechnung
                ErgnSt_.Value = Format(Barwert, "##,#0.00")
                Zahlung_pos = False : Zahlung_neg = False
                For i = 1 To fgTmp7.Rows.Count - 1
                    If fgTmp7.Item(i, 4) > 0 Then
                        Zahlung_pos = True
                    Else
                        If fgTmp7.Item(i, 4) < 0 Then
                            Zahlung_neg = True
                        End If
                    End If
                Next
                If Zahlung_pos And Zahlung_neg Then
                    effzinsglobal(fgTmp7, 3, fgTmp6, effzins, existiert, False)
                Else
                    existiert = False
                End If
                If existiert Then
                    ErgEffnSt_.Value = Format(effzins, "##,#0.00000") & " %"
                Else
                    ErgEffnSt_.Value = "Existiert nicht"
                End If
                Call Amort_Datum(fgEff, 9, AMDat, amort_exist)
                If amort_exist Then
                    Amort_DatnSt.Value = AMDat
                Else
                    Amort_DatnSt.Value = "Nein"
                End If
            End If
            ' Trims the grid to rows 0 through k+7, which still covers the tax rows k through k+4,
            ' before the table is displayed.
            fgGuV.Rows.Count = k + 8
            Call Anzeig_GuV_Tableau()
        Catch ex As Exception
            ' The error text is shown in TTs, and fehler tells callers that the calculation did
            ' not complete.
            TTs.Text = "Fehler: " & ex.Message
            fehler = True
            Exit Sub
        End Try
   End Sub

End Class
