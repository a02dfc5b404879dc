' Builds monthly depreciation (AfA) tables, with the private share and the tax on that share. It
' also computes the depreciation base AfaBGL and Liquidität from the form's inputs.
' PrivatAfa_Leasing adds three result columns to fgSchAfaL in place. USt_GV and USt_GV_Leasing
' expand the per-year rows of fgSchAfa and fgSchAfaL into one month-end row each in fgBWGV and
' fgBWGVL, stopping at the earlier of Afa_Ende and the source grid's last date. Both monthly
' builders read the year's amount from column 3 and a date from column 1, and apply the same
' Privat_Proz and USt_Satz rates.
Imports C1.C1Excel
Imports dLL_Kredite

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column 6 of fgSchAfaL is read as a remaining-month count. The months in a row's period are
    ''' therefore the drop in that count since the previous row, or since RestND for row 1.
    ''' </summary>
    Private Sub PrivatAfa_Leasing()
        Dim ND As Int16

        Try
            'Durchführen der schnellen Iteration für alle Monate
            fgSchAfaL.Cols.Count = 10
            fgSchAfaL(0, 7) = "AfA pro Monat"
            fgSchAfaL(0, 8) = "davon Privat"
            fgSchAfaL(0, 9) = "USt je Monat"

            fgSchAfaL.Cols(1).Width = 60
            For i = 2 To fgSchAfaL.Cols.Count - 1
                fgSchAfaL.Cols(i).Width = 100
            Next
            fgSchAfaL.Width = 885

            For i = 1 To fgSchAfaL.Rows.Count - 1
                If i = 1 Then
                    ' Example: RestND 60 and a column-6 value of 48 in row 1 give ND = 12. A
                    ' column-3 amount of 1200 then gives 100 per month, 30 private at 30% and 5.70
                    ' tax at 19%.
                    ND = RestND - fgSchAfaL(i, 6)
                Else
                    ND = fgSchAfaL(i - 1, 6) - fgSchAfaL(i, 6)
                End If
                'Normal Afa
                fgSchAfaL(i, 7) = fgSchAfaL(i, 3) / ND
                'Privatanteil Afa
                fgSchAfaL(i, 8) = fgSchAfaL(i, 7) * Privat_Proz.Value / 100
                'UST
                fgSchAfaL(i, 9) = fgSchAfaL(i, 8) * USt_Satz.Value / 100
            Next
            For i = 2 To fgSchAfaL.Cols.Count - 1
                fgSchAfaL.Cols(i).Format = "##,##0.00"
            Next

        Catch ex As Exception
            ' A failure stops the remaining rows and leaves earlier rows filled. Only the message
            ' reaches TTs; no exception leaves the method.
            TTs.Text = "Fehler: " & ex.Message
        End Try


    End Sub

    ''' <summary>
    ''' Each fgBWGV row carries the current fgSchAfa row's column-3 amount divided by the months
    ''' counted for that year.
    ''' </summary>
    Private Sub USt_GV()
        Dim Monat As Int32

        Try
            Dim DatumGV As DateTime
            Dim datum2Vergl As DateTime

            DatumGV = fgSchAfa(fgSchAfa.Rows.Count - 1, 1)

            ' The end date becomes whichever comes first: the schedule's last date or Afa_Ende.
            datum2Vergl = Afa_Ende

            'vergleich den kleinsten wert als enddatum
            If DateTime.Compare(DatumGV, datum2Vergl) < 0 Then
                'datumGv ist kleinest
                datum2Vergl = DatumGV
            Else
                'datumVergl ist kleiner 
            End If

            DatumGV = AK_Datum.Value

            ' This counts the months of the first year including the acquisition month; an October
            ' acquisition gives 13 - 10 = 3.
            Monat = 13 - Month(AK_Datum.Value)

            Dim jInt As Integer = Month(DatumGV)

            ' The loop walks to the last day of the acquisition month, then steps one month back,
            ' and DateAdd clamps to the shorter month: 10 Oct becomes 31 Oct, then 30 Sep. Row 1
            ' adds a month back, giving 30 Oct, and the month-end search gives 31 Oct.
            Do
                DatumGV = DateAdd(DateInterval.Day, 1, DatumGV)
                If Month(DatumGV) <> jInt Then
                    DatumGV = DateAdd(DateInterval.Day, -1, DatumGV)
                    DatumGV = DateAdd(DateInterval.Month, -1, DatumGV)
                    Exit Do
                End If
            Loop

            'Bewegungsgesetz erstellen
            'Gesamtvorschau und neue Zeile aufbauen
            fgBWGV.Clear()
            ' This row count is only an upper bound; the loop cuts Rows.Count back when it stops.
            fgBWGV.Rows.Count = Vergleichs_ND.Value + 100

            'Spaltenaufbau
            fgBWGV(0, 1) = "Datum"
            fgBWGV(0, 2) = "Normal-Afa"
            fgBWGV(0, 3) = "Privat-Anteil"
            fgBWGV(0, 4) = "USt"


            ' i and j are not local, so they are reset here. j is the target row in fgBWGV and i
            ' is the current row in fgSchAfa.
            j = 0

            'Bewegungsgesetz füllen
            i = 1

            Do
                j = j + 1
                'Vorschau füllen mit Datum und Normal-AfA
                Dim DatumImmer As DateTime
                'Normal-Afa
                If j = 1 Then
                    fgBWGV(j, 1) = DateAdd(DateInterval.Month, 1, DatumGV)
                Else
                    ' Adding a month to a month-end can fall short of the next month-end, as 30
                    ' Nov + 1 month = 30 Dec. The search below moves that date to 31 Dec.
                    fgBWGV(j, 1) = DateAdd(DateInterval.Month, 1, CDate(fgBWGV(j - 1, 1)))
                End If

                DatumImmer = fgBWGV(j, 1)

                'Monatsenden finden
                Do
                    DatumImmer = DateAdd(DateInterval.Day, 1, CDate(DatumImmer))
                Loop Until Month(DatumImmer) <> Month(fgBWGV(j, 1))

                fgBWGV(j, 1) = DateAdd(DateInterval.Day, -1, DatumImmer)

                ' Setting Rows.Count to j drops row j, which is already past the end date. Header
                ' row 0 and data rows 1 to j-1 remain.
                If fgBWGV(j, 1) > datum2Vergl Then
                    fgBWGV.Rows.Count = j
                    Exit Do
                End If


                ' Each January after row 1 moves on to the next fgSchAfa row, whose column-1 month
                ' becomes the divisor: 12 for a 31 Dec date, fewer for a shorter final year. The j
                ' > 1 test keeps a January acquisition on row 1.
                If Month(fgBWGV(j, 1)) = 1 And j > 1 Then
                    i = i + 1
                    ' Running past the last source row also ends the table, which is trimmed the
                    ' same way.
                    If i > fgSchAfa.Rows.Count - 1 Then
                        fgBWGV.Rows.Count = j
                        Exit Do
                    End If
                    'Monate pro Jahr
                    Monat = Month(fgSchAfa(i, 1))

                End If

                'Normal Afa
                fgBWGV(j, 2) = fgSchAfa(i, 3) / Monat
                'Privatanteil Afa
                fgBWGV(j, 3) = fgBWGV(j, 2) * Privat_Proz.Value / 100
                'UST
                fgBWGV(j, 4) = fgBWGV(j, 3) * USt_Satz.Value / 100


            Loop


        Catch ex As Exception
            ' Rows written before a failure stay in fgBWGV, and the row count may still be the
            ' preset upper bound.
            TTs.Text = "Fehler: " & ex.Message
        End Try


    End Sub

    ''' <summary>
    ''' This method runs the same monthly build as USt_GV, for fgSchAfaL starting at Kaufdatum_L and
    ''' filling fgBWGVL. It then hands the finished grid to Barwertmodul1.
    ''' </summary>
    Private Sub USt_GV_Leasing()
        Dim Monat As Int32

        Try
            Dim DatumGV As DateTime
            Dim datum2Vergl As DateTime

            DatumGV = fgSchAfaL(fgSchAfaL.Rows.Count - 1, 1)

            datum2Vergl = Afa_Ende

            'vergleich den kleinsten wert als enddatum
            If DateTime.Compare(DatumGV, datum2Vergl) < 0 Then
                'datumGv ist kleinest
                datum2Vergl = DatumGV
            Else
                'datumVergl ist kleiner 
            End If

            DatumGV = Kaufdatum_L
            ' A March purchase gives 10 months in the first year.
            Monat = 13 - Month(Kaufdatum_L)

            Dim jInt As Integer = Month(DatumGV)

            Do
                DatumGV = DateAdd(DateInterval.Day, 1, DatumGV)
                If Month(DatumGV) <> jInt Then
                    DatumGV = DateAdd(DateInterval.Day, -1, DatumGV)
                    DatumGV = DateAdd(DateInterval.Month, -1, DatumGV)
                    Exit Do
                End If
            Loop

            'Bewegungsgesetz erstellen
            'Gesamtvorschau und neue Zeile aufbauen
            fgBWGVL.Clear()
            fgBWGVL.Rows.Count = Vergleichs_ND.Value + 100

            'Spaltenaufbau
            fgBWGVL(0, 1) = "Datum"
            fgBWGVL(0, 2) = "Normal-Afa"
            fgBWGVL(0, 3) = "Privat-Anteil"
            fgBWGVL(0, 4) = "USt"


            ' This loop matches the USt_GV loop step for step, with fgBWGVL and fgSchAfaL in place
            ' of fgBWGV and fgSchAfa.
            j = 0

            'Bewegungsgesetz füllen
            i = 1

            Do
                j = j + 1
                'Vorschau füllen mit Datum und Normal-AfA
                Dim DatumImmer As DateTime
                'Normal-Afa
                If j = 1 Then
                    fgBWGVL(j, 1) = DateAdd(DateInterval.Month, 1, DatumGV)
                Else
                    fgBWGVL(j, 1) = DateAdd(DateInterval.Month, 1, CDate(fgBWGVL(j - 1, 1)))
                End If

                DatumImmer = fgBWGVL(j, 1)

                'Monatsenden finden
                Do
                    DatumImmer = DateAdd(DateInterval.Day, 1, CDate(DatumImmer))
                Loop Until Month(DatumImmer) <> Month(fgBWGVL(j, 1))

                fgBWGVL(j, 1) = DateAdd(DateInterval.Day, -1, DatumImmer)

                If fgBWGVL(j, 1) > datum2Vergl Then
                    ' This trims fgBWGVL to rows 0 to j-1, so the grid passed on below holds only
                    ' month rows within the end date.
                    fgBWGVL.Rows.Count = j
                    Exit Do
                End If


                If Month(fgBWGVL(j, 1)) = 1 And j > 1 Then
                    i = i + 1
                    If i > fgSchAfaL.Rows.Count - 1 Then
                        fgBWGVL.Rows.Count = j
                        Exit Do
                    End If
                    'Monate pro Jahr
                    Monat = Month(fgSchAfaL(i, 1))

                End If

                'Normal Afa
                fgBWGVL(j, 2) = fgSchAfaL(i, 3) / Monat
                'Privatanteil Afa
                fgBWGVL(j, 3) = fgBWGVL(j, 2) * Privat_Proz.Value / 100
                'UST
                fgBWGVL(j, 4) = fgBWGVL(j, 3) * USt_Satz.Value / 100


            Loop

            ' This call is reached only when the loop ended without an exception. fgBWGVL is
            ' passed as both the first and the last argument.
            Barwertmodul1.BarwertISMABar(fgBWGVL, abzi_nachSteuern, Kaufdatum_L, 1, Barwert_USt_Leasing, fgBWGVL)

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try


    End Sub

    ''' <summary>
    ''' combo16 selects how AK is treated, check5 whether tax is deductible, and combo18 whether the
    ''' full amount or only the non-private share counts. hi1, hi2, AfaBGL and Liquidität are not
    ''' local and are written here.
    ''' </summary>
    Private Sub Afa_Bemessungsgrundlage()
        Dim Afa_GrErSt As Double

        Try


            'Bemessungsgrundlage wird festgelegt!
            If combo16.SelectedIndex = 1 Then
                'wenn Bruttowert
                If check5.Checked Then
                    'USt ist abziehbar
                    hi1 = AK.Value
                    If combo18.SelectedIndex = 0 Then
                        'als Firma
                        AfaBGL = AK.Value
                        Afa_GrErSt = GrErSt.Value
                    Else
                        AfaBGL = AK.Value * (1 - Privat_Proz.Value / 100)
                        Afa_GrErSt = GrErSt.Value * (1 - Privat_Proz.Value / 100)
                    End If
                    ' Only the private part carries tax here. With AK 10000, Privat 30% and USt
                    ' 19%, AfaBGL is 7000, hi2 = 3000 × 0.19 = 570, and Liquidität is 10570 plus
                    ' GrErSt.
                    hi2 = (hi1 - AfaBGL) * (USt_Satz.Value / 100)
                    'es bleibt liquidität über von Hi1 minus Firmenanteil

                    Liquidität = (hi1 + hi2) + GrErSt.Value

                    ' GrErSt is added only after hi2 has been taken from AfaBGL, so the tax is
                    ' computed on the AK share alone.
                    AfaBGL = AfaBGL + Afa_GrErSt


                Else
                    'kein abzug der USt

                    If combo18.SelectedIndex = 0 Then
                        'als Firma
                        'kaufpreis brutto

                        AfaBGL = ((1 + USt_Satz.Value / 100) * AK.Value) + GrErSt.Value

                    Else
                        'als Privatperson
                        AfaBGL = ((1 + (USt_Satz.Value / 100)) * AK.Value * (1 - (Privat_Proz.Value / 100))) + (GrErSt.Value * (1 - (Privat_Proz.Value / 100)))

                    End If

                    ' Liquidität ignores the private share in this case: AK 10000 at 19% plus
                    ' GrErSt 500 gives 12400.
                    Liquidität = (1 + USt_Satz.Value / 100) * AK.Value + GrErSt.Value
                End If


            ElseIf combo16.SelectedIndex = 0 Then
                'Nettowert
                If check5.Checked = True Then
                    'bei rückerstattungsberechtigung ist jederzeit nur der nettoanteil abziehbar, >auch wenn als privatperson<
                    'd.h. in der 2. ermittlungsrunde ist der netto wert der neue werte
                    hi1 = ((1 / (1 + USt_Satz.Value / 100)) * AK.Value)
                    ' hi1 is AK with the tax removed, so 11900 at 19% gives 10000. The same net
                    ' value starts AfaBGL before any private reduction.
                    If combo18.SelectedIndex = 0 Then
                        AfaBGL = ((1 / (1 + USt_Satz.Value / 100)) * AK.Value)
                        Afa_GrErSt = GrErSt.Value

                    Else
                        'als Privatperson

                        AfaBGL = ((1 / (1 + USt_Satz.Value / 100)) * AK.Value) * (1 - (Privat_Proz.Value / 100))

                        Afa_GrErSt = GrErSt.Value * (1 - (Privat_Proz.Value / 100))
                    End If

                    ' As in the gross case, hi2 is the tax on the private part of the net amount.
                    hi2 = (hi1 - AfaBGL) * (USt_Satz.Value / 100)
                    'es bleibt liquidität über von Hi1 minus Firmenanteil

                    Liquidität = (hi1 + hi2) + GrErSt.Value


                    AfaBGL = AfaBGL + Afa_GrErSt

                Else
                    If combo18.SelectedIndex = 0 Then
                        'als Firma
                        AfaBGL = AK.Value
                        Afa_GrErSt = GrErSt.Value
                    Else
                        'als Privatperson
                        AfaBGL = AK.Value * (1 - Privat_Proz.Value / 100)
                        Afa_GrErSt = GrErSt.Value * (1 - Privat_Proz.Value / 100)
                    End If

                    ' With no deduction on a net value, Liquidität is AK plus the full GrErSt,
                    ' whatever the private share.
                    Liquidität = AK.Value + GrErSt.Value

                    AfaBGL = AfaBGL + Afa_GrErSt

                End If


            ElseIf combo16.SelectedIndex = 2 Then
                ' kein mwst-störer
                If combo18.SelectedIndex = 0 Then
                    AfaBGL = AK.Value
                    Afa_GrErSt = GrErSt.Value
                Else
                    AfaBGL = AK.Value * (1 - Privat_Proz.Value / 100)
                    Afa_GrErSt = GrErSt.Value * (1 - Privat_Proz.Value / 100)
                End If

                ' This branch fills AfaBGL and Liquidität only; hi1 and hi2 keep their earlier
                ' values.
                Liquidität = AK.Value + GrErSt.Value

                AfaBGL = AfaBGL + Afa_GrErSt

            End If

            ' This subtraction runs after whichever combo16 branch applied. With no matching
            ' combo16 index, it applies to AfaBGL's previous value.
            If combo6.SelectedIndex = 0 Then
                'zinsloses darlehen. minus investitionszuschuss
                AfaBGL = AfaBGL - InvZuschuss.Value
            End If

        Catch ex As Exception
            ' An error leaves AfaBGL and Liquidität at whatever was assigned before the failure.
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub


End Class
