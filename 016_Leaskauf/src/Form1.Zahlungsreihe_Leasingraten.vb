' Builds the leasing payment schedule in grid fgLBW from the rate rows in fgLRate, then totals it
' by calendar year into fgLJahr. Each rate row gets a cash amount (Liquidität) and an expense
' amount (Aufwand), which are handed with its end date (rechendatum) to Zahlungsreihe_Leasen to
' fill fgLBW. The yearly table then adds a per-row share of the deposit, the special payment's
' expense in its year, and a yearly lease expense spread either by days or as booked. Option
' Strict Off permits the late-bound arithmetic on grid Item values used throughout.
Option Strict Off
Option Explicit On

Imports C1.Win.C1Input
Imports C1.Win.C1FlexGrid
Imports System
Imports System.Math
Imports C1.C1Excel
Imports C1.C1Pdf

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '____________________________________________________________________
    '______für Leasingvertrag ___________________________________________
    '____________________________________________________________________
#Region "für Leasingvertrag "
    Private Sub Zahlungsreihe_Leasingraten()
        Dim text As String
        Dim k As Integer, anr As Double
        Dim dat_ti As Date
        Dim von_datum As Date, bis_datum As Date
        Dim summe As Double

        Try
            fgLBW.Clear()
            fgLJahr.Clear()
            'Formatierungen:
            fgLBW.Cols(1).DataType = GetType(Date)
            For i = 2 To 6
                fgLJahr.Cols(i).Format = "##,##0.00"
            Next
            startzeile = 0
            text = combo2.Text
            ' The day before Kaufdatum_L is the latest end date any rate period may have.
            dat_ti = DateAdd(DateInterval.Day, -1, Kaufdatum_L)
            If Len(fgLRate.Item(1, 1)) > 0 Then
                For i = 1 To fgLRate.Rows.Count - 1
                    ' The first rate writes from row 1; each later rate passes the current row
                    ' count, so its rows follow those already in fgLBW.
                    If i = 1 Then startzeile = 1 Else startzeile = fgLBW.Rows.Count
                    ' Only rows with an amount and a date on or before Afa_Ende are used; AndAlso
                    ' keeps CDate from running on a non-date.
                    If Len(fgLRate.Item(i, 2)) > 0 And IsDate(fgLRate.Item(i, 1)) AndAlso CDate(fgLRate.Item(i, 1)) <= Afa_Ende Then
                        'Die Liste wird gebildet als entgeltliches Geschäft und zeitlich bis zum AfA-Ende
                        If i < fgLRate.Rows.Count - 1 Then
                            ' A rate runs until the next rate's date if that row is valid, and
                            ' otherwise until the day before Kaufdatum_L.
                            If Len(fgLRate.Item(i + 1, 2)) > 0 And IsDate(fgLRate.Item(i + 1, 1)) Then
                                rechendatum = fgLRate.Item(i + 1, 1)
                                ' Caps the end at the day before Kaufdatum_L, even when the next
                                ' rate starts later.
                                If rechendatum > dat_ti Then rechendatum = dat_ti
                            Else
                                rechendatum = dat_ti
                            End If
                        Else
                            rechendatum = dat_ti
                        End If

                        ' Example for rate 100, USt 19 and Privat_Proz 20: unchecked gives
                        ' Liquidität 119 and Aufwand 95.2. Checked gives Aufwand 80, plus USt on
                        ' the private 20 (3.8), so Liquidität is 103.8.
                        If Combo17.SelectedIndex = 1 Then '... wenn 100 Leasingrate brutto
                            If check5.Checked Then
                                hi1 = fgLRate.Item(i, 2)
                                Aufwand = fgLRate.Item(i, 2) * (1 - Privat_Proz.Value / 100)
                                hi2 = (hi1 - Aufwand) * USt_Satz.Value / 100
                                Liquidität = hi1 + hi2
                            Else
                                Liquidität = (1 + USt_Satz.Value / 100) * fgLRate.Item(i, 2)
                                Aufwand = (1 + USt_Satz.Value / 100) * fgLRate.Item(i, 2) _
                                                                                    * (1 - Privat_Proz.Value / 100)
                            End If
                        ElseIf Combo17.SelectedIndex = 0 Then '100 = Leasingrate
                            If check5.Checked Then
                                ' Here the entered amount includes USt, so it is first reduced to
                                ' net. For example, 100 becomes about 84.03 and Aufwand about
                                ' 67.23.
                                hi1 = 1 / (1 + USt_Satz.Value / 100) * fgLRate.Item(i, 2)
                                Aufwand = 1 / (1 + USt_Satz.Value / 100) * fgLRate.Item(i, 2) _
                                                                                    * (1 - Privat_Proz.Value / 100)
                                hi2 = (hi1 - Aufwand) * USt_Satz.Value / 100
                                Liquidität = hi1 + hi2
                            Else
                                Liquidität = fgLRate.Item(i, 2)
                                Aufwand = fgLRate.Item(i, 2) * (1 - Privat_Proz.Value / 100)
                            End If
                        ElseIf Combo17.SelectedIndex = 2 Then 'wenn ohne USt
                            Liquidität = fgLRate.Item(i, 2)
                            Aufwand = fgLRate.Item(i, 2) * (1 - Privat_Proz.Value / 100)
                        End If
                        Zahlungsreihe_Leasen(fgLBW, CDate(fgLRate.Item(i, 1)), fgLRate.Item(i, 2), _
                                                        Liquidität, Aufwand, "Leasingrate", "", _
                                                        text, 1, 1, 0, 0, 1000000000000000.0#, -10000000000000.0#, _
                                                        rechendatum, ultimo, False, _
                                                        startzeile, 1, 1, 0)
                    End If
                Next
                ' Later year grouping compares each row only with the row before it, so fgLBW must
                ' be ordered by date in column 1.
                sortiergrid(fgLBW, 1)
            End If
            ' Splits the business share of the deposit evenly over the fgLBW data rows; the header
            ' row is excluded. For example, 1200 × 0.8 / 24 rows gives 40 per row.
            anr = Sparkaution.Value * (1 - Privat_Proz.Value / 100) / (fgLBW.Rows.Count - 1) 'ergibt den monatlichen Ratenbetrag

            runden(anr, 2)
            fgLJahr.Rows.Count = 200
            fgLJahr.Item(0, 0) = "Tage"
            fgLJahr.Item(0, 1) = "Jahr"
            fgLJahr.Item(0, 2) = "Leasingrate"
            fgLJahr.Item(0, 3) = "angesp.Kaution"
            fgLJahr.Item(0, 4) = "Leasing ohne Kaution"
            fgLJahr.Item(0, 5) = "Leasingsonderzahlung"
            fgLJahr.Item(0, 6) = "Leasingaufwand"



            ' Seeds the first year row from the first schedule row, which is why the loop below
            ' starts at row 2.
            If Len(fgLRate.Item(1, 2)) > 0 And IsDate(fgLRate.Item(1, 1)) Then
                fgLJahr.Item(1, 1) = Year(CDate(fgLRate.Item(1, 1)))
                fgLJahr.Item(1, 2) = fgLBW.Item(1, 3)
                fgLJahr.Item(1, 3) = anr
                fgLJahr.Item(1, 4) = fgLJahr.Item(1, 2) - fgLJahr.Item(1, 3)
            End If
            j = 1
            For i = 2 To fgLBW.Rows.Count - 1
                ' A row in the same year as the one before is added to the current year row; a new
                ' year opens the next row.
                If Year(CDate(fgLBW.Item(i, 1))) = Year(CDate(fgLBW.Item(i - 1, 1))) Then
                    fgLJahr.Item(j, 1) = Year(CDate(fgLBW.Item(i, 1)))
                    fgLJahr.Item(j, 2) = fgLJahr.Item(j, 2) + fgLBW.Item(i, 3)
                    fgLJahr.Item(j, 3) = fgLJahr.Item(j, 3) + anr
                    fgLJahr.Item(j, 4) = fgLJahr.Item(j, 2) - fgLJahr.Item(j, 3)
                Else
                    j = j + 1
                    fgLJahr.Item(j, 1) = Year(CDate(fgLBW.Item(i, 1)))
                    fgLJahr.Item(j, 2) = fgLBW.Item(i, 3)
                    fgLJahr.Item(j, 3) = anr
                    ' Column 4 of a new year is set here and updated when the next row of the same
                    ' year is added.
                    fgLJahr.Item(j, 4) = fgLJahr.Item(j, 2) - fgLJahr.Item(j, 3)
                End If

            Next
            fgLJahr.Rows.Count = j + 1
            ' k is the number of years from the acquisition year up to the first payment year. If
            ' k is 2, rows for the acquisition year and the year after it are added, so those
            ' years are also listed.
            k = fgLJahr.Item(1, 1) - Year(CDate(AK_Datum.Value))
            If k > 0 Then
                fgLJahr.Rows.Count = fgLJahr.Rows.Count + 1
                fgLJahr.Item(fgLJahr.Rows.Count - 1, 1) = Year(CDate(AK_Datum.Value))
                For i = 1 To k - 1
                    fgLJahr.Rows.Count = fgLJahr.Rows.Count + 1
                    fgLJahr.Item(fgLJahr.Rows.Count - 1, 1) = Year(CDate(AK_Datum.Value)) + i
                Next
            End If
            ' The filler years are appended at the end, so the table is re-sorted numerically by
            ' year.
            sortiergrid_Zahl(fgLJahr, 1)

            'Aufwand der Sonderzahlung:
            If Combo23.SelectedIndex = 1 Then '... wenn 100 für Entgeltgeschäft
                If check5.Checked Then
                    hi1 = Sz.Value
                    Sz_Aufwand = Sz.Value * (1 - Privat_Proz.Value / 100)
                    hi2 = (hi1 - Sz_Aufwand) * USt_Satz.Value / 100
                    Sz_Liquidität = hi1 + hi2
                Else
                    Sz_Liquidität = (1 + USt_Satz.Value / 100) * Sz.Value
                    Sz_Aufwand = (1 + USt_Satz.Value / 100) * Sz.Value * (1 - Privat_Proz.Value / 100)
                End If
            ElseIf Combo23.SelectedIndex = 0 Then '... wenn 100 für Sonderzahlung
                If check5.Checked Then
                    hi1 = 1 / (1 + USt_Satz.Value / 100) * Sz.Value
                    Sz_Aufwand = 1 / (1 + USt_Satz.Value / 100) * Sz.Value * (1 - Privat_Proz.Value / 100)
                    hi2 = (hi1 - Sz_Aufwand) * USt_Satz.Value / 100
                    Sz_Liquidität = hi1 + hi2
                Else
                    Sz_Liquidität = Sz.Value
                    Sz_Aufwand = Sz.Value * (1 - Privat_Proz.Value / 100)
                End If

            ElseIf Combo23.SelectedIndex = 2 Then 'wenn angegebener Betrag ohne USt
                Sz_Liquidität = Sz.Value
                Sz_Aufwand = Sz.Value * (1 - Privat_Proz.Value / 100)
            End If
            For i = 1 To fgLJahr.Rows.Count - 1
                ' Only the first row whose year matches Sz_Datum receives the special payment. If
                ' no year matches, column 5 stays empty.
                If Year(CDate(Sz_Datum.Value)) = fgLJahr.Item(i, 1) Then
                    fgLJahr.Item(i, 5) = Sz_Aufwand
                    Exit For
                End If
            Next
            'wenn linear gerechnet wird:
            If rb5.Checked Then
                ' Linear method: everything payable (rates net of deposit, plus special payment)
                ' is pooled and spread by day count. For example, 36000 over LLaufzeit 36 gives
                ' 36000 / 1080 ≈ 33.33 per day.
                summe = 0
                For i = 1 To fgLJahr.Rows.Count - 1
                    summe = summe + fgLJahr.Item(i, 4) + fgLJahr.Item(i, 5)
                Next
                summe = summe / (LLaufzeit.Value * 30)
                For i = 1 To fgLJahr.Rows.Count - 1
                    If fgLJahr.Item(i, 1) = Year(CDate(AK_Datum.Value)) Then
                        ' The first year counts from the acquisition date, and the year of
                        ' Kaufdatum_L counts only up to that date.
                        von_datum = CDate(AK_Datum.Value)
                    Else
                        ' The start is 1 January of the row's year.
                        von_datum = New Date(CInt(fgLJahr.Item(i, 1)), 1, 1)
                    End If
                    If fgLJahr.Item(i, 1) = Year(Kaufdatum_L) Then
                        bis_datum = Kaufdatum_L
                    Else
                        bis_datum = New Date(CInt(fgLJahr.Item(i, 1)), 12, 31)
                        ' Moves the end to 1 January of the next year, so the span covers 31
                        ' December.
                        bis_datum = DateAdd(DateInterval.Day, 1, bis_datum)
                    End If
                    ' Column 0 (Tage) holds the day count for this year's span, as passed to
                    ' ZinstagePANGV, and it weights the daily amount in column 6.
                    Call ZinstagePANGV(von_datum, bis_datum, fgLJahr.Item(i, 0))
                    fgLJahr.Item(i, 6) = summe * fgLJahr.Item(i, 0)
                Next
            Else
                'Wenn tingierte Methode
                For i = 1 To fgLJahr.Rows.Count - 1
                    ' Otherwise each year's expense is exactly what falls into it: rates net of
                    ' deposit plus the special payment.
                    fgLJahr.Item(i, 6) = fgLJahr.Item(i, 4) + fgLJahr.Item(i, 5)
                Next
            End If
        Catch ex As Exception
            ' Any exception stops the calculation, and its message is shown in TTs.
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

#End Region
End Class
