' Runs the lease-versus-buy-on-credit comparison when Berechnen is clicked: input is validated, a
' loan schedule is produced by an external loan library, and depreciation, cost, profit-and-loss
' and tax tables are built for the credit variant and then for the leasing variant. Each payment
' series is discounted to AK_Datum through BarwertModul1 into form-level Barwert_* fields, which
' GesVergleich then uses. Afa_Ende from Ende_Vergleichszeitraum must exist before depreciation and
' sale-proceeds discounting. The helpers catch their own exceptions and write them to TTs, so the
' main routine carries on after a failed step.
Imports rtf
Imports C1.Win.C1FlexGrid
Imports System.Math
Imports Leaskauf.Module1
Imports System.Data.OleDb

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Berechnen_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Berechnen.Click
        Try
            EG.Select(0, 0, 0, 0)
            EG.Focus()
            ' datencheck sets datok; if it is False, nothing is cleared or calculated.
            Call datencheck()
            If datok = False Then
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor

            ' For every cell from row 1 and column 1 of fgSAfa's size, this grid holds "0". The
            ' private-share depreciation runs get it where the main run gets fgSAfa, so they
            ' receive zeros there.
            Dim fg_Null As New C1.Win.C1FlexGrid.C1FlexGrid
            For i = 1 To fgSAfa.Rows.Count - 1
                For j = 1 To fgSAfa.Cols.Count - 1
                    fg_Null.Item(i, j) = "0"
                Next
            Next

            ' Decimal places handed to the loan libraries.
            Dim Nachkomma As Byte = 3
            fgAfa.Clear()
            fgGuV_K.Clear()
            fgGuV_L.Clear()
            fgMietBW.Clear()
            fgMietJahr.Clear()
            fgLAfa.Clear()
            fgDL.Clear()
            fgÜL.Clear()
            fgBWL.Clear()
            fgBWGV.Clear()

            ' Resets the present values so a previous click's results don't survive; fields
            ' assigned only on some paths stay zero otherwise.
            Barwert_Mietzahlungen = 0
            Barwert_Kosten_Leasing = 0
            Barwert_InvZulage = 0
            Barwert_Restwertzahlung = 0
            Barwert_Sonderzahlung = 0
            Barwert_Einmalkaution = 0
            Barwert_Kredit_Kauf = 0
            Barwert_Kredit_Leasing = 0
            Barwert_USt = 0
            Barwert_USt_Leasing = 0

            ' Index 3 of Co1 uses the instalment-loan library with Kreditbedarf and fgRKredit.
            ' Every other index uses the simple-loan library with the full parameter set. Both
            ' fill fgÜ, fgKE, fgRAP, fgD and fgBW.
            If Co1.SelectedIndex <> 3 Then
                Dim KLr As New dLL_Kredite.Form1
                KLr.Datenübernahme_KreditEinfach(fgÜ, fgKE, fgRAP, fgD, fgBW, Co1.SelectedIndex, CDbl(Darlehensbetrag.Value), CDbl(Disagio.Value), 0, CDbl(zins.Value), True, True, 0, 0, CDbl(Tzins.Value), CDbl(Rate.Value), CDbl(RSchuld.Value), RadioButton1.Checked, RadioButton2.Checked, RadioButton6.Checked, CByte(Co2.SelectedIndex), CByte(Co3.SelectedIndex), CByte(Co4.SelectedIndex), Kreditdatum.Value, Zahlungsdatum.Value, Tilgungsdatum.Value, Tilgungsdatum.Value, CDbl(Zinsbindung.Value), CDbl(zins.Value), True, False, 0, False, True, Nachkomma, 3, abzi_nachSteuern, False, Zinsabgrenz_berechnen, False)

                ' Column types and layout are set after the library has filled the grids; column 8
                ' of fgRAP is hidden and the grid is cut to 11 columns.
                fgÜ.Cols(2).DataType = GetType(System.DateTime)
                fgD.Cols(2).DataType = GetType(System.String)
                fgRAP.Cols(8).Width = 0
                fgRAP.Cols.Count = 11

            Else
                Dim KLr As New dLL_Ratenkredit.Form1
                KLr.Datenübernahme_Ratenkredit(fgÜ, fgKE, fgRAP, fgD, fgBW, CDbl(Kreditbedarf.Value), AK_Datum.Value, fgRKredit, Nachkomma, abzi_nachSteuern, False)

            End If
            ' fg mirrors fgÜ in size, column types and widths. The copy starts at column 1, so
            ' column 0 is not copied.
            fg.Rows.Count = fgÜ.Rows.Count
            fg.Cols.Count = fgÜ.Cols.Count
            fg.PrintParameters.HeaderFont = New Font("Tahoma", 12, FontStyle.Bold)

            For i = 0 To fgÜ.Cols.Count - 1
                fg.Cols(i).DataType = fgÜ.Cols(i).DataType
                fg.Cols(i).Width = fgÜ.Cols(i).Width
            Next
            For i = 0 To fg.Rows.Count - 1
                For j = 1 To fg.Cols.Count - 1
                    fg(i, j) = fgÜ(i, j)
                Next
            Next

            ' Order matters: Afa_Ende is needed by the depreciation and by the discounting of the
            ' sale proceeds below.
            Ende_Vergleichszeitraum()
            Afa_Bemessungsgrundlage()

            ' A checked rb4b skips every depreciation, profit-and-loss and tax step, in the credit
            ' and in the leasing part.
            If rb4b.Checked = False Then
                Afa.Abschreibung(fgAfa, fgGebAfa, fgSAfa, AfaBGL, AK_Datum.Value, rb7.Checked, rb9.Checked, Check3.Checked, Afa_Satz.Value, ND.Value, check4.Checked, Afa_Ende, keineBGL.Value, Buchwert)
            End If

            Dim hilfswert As Double
            ' A second depreciation run for the private share happens only with a positive
            ' Privat_Proz, combo18 at index 0 and rb4b off. Its book-value output goes into
            ' hilfswert and is not used further.
            If Privat_Proz.Value > 0 And combo18.SelectedIndex = 0 And rb4b.Checked = False Then
                Afa.Abschreibung(fgSchAfa, fgGebAfa, fg_Null, AfaBGL, AK_Datum.Value, rb7.Checked, rb9.Checked, Check3.Checked, Afa_Satz.Value, ND.Value, check4.Checked, Afa_Ende, keineBGL.Value, hilfswert)
                PrivatAfa()

                USt_GV()
            End If

            Zahlungsreihe_Kosten()

            Marktwert_Ansatz()
            If rb4b.Checked = False Then
                GuV_Kredit()
            End If
            Dim VersBefr_GuV_k As Boolean
            ' Index 0 of Combo15 sets the flag passed to the credit tax calculation.
            If Combo15.SelectedIndex = 0 Then
                VersBefr_GuV_k = True
            Else
                VersBefr_GuV_k = False
            End If
            If rb4b.Checked = False Then
                Steuern_Kredit_Leasing.Steu_Kredit(Combo10.SelectedIndex, fgSteuSatz, fgGewSt, fgEst, fgKöst, rb1.Checked, rb2.Checked, rb5.Checked, fgGuV_K, fehler, AK_Datum.Value, Kalk_Zins.Value, VersBefr_GuV_k, abzi_nachSteuern)
            End If

            ' fgBWGV is both input and output here. It was cleared above, so it holds data only if
            ' USt_GV filled it.
            Call BarwertModul1.BarwertISMABar(fgBWGV, abzi_nachSteuern, AK_Datum.Value, 1, Barwert_USt, fgBWGV)

            ' Kreditbarwert rebuilds fgBW from fgÜ, so it must run after the loan schedule exists.
            Kreditbarwert()
            '1. Anschaffungskosten
            Call BarwertModul1.BarwertISMABar(fgKZ, abzi_nachSteuern, AK_Datum.Value, 1, Barwert_Kosten_Kauf, fgKBW)

            'Einmalige Zahlungen aller Varianten
            Call BarwertModul1.EZ_BarwertISMA(AK_Datum.Value, InvZulDat.Value, InvZulage.Value, abzi_nachSteuern, Barwert_InvZulage)

            Me.Cursor = Cursors.Default
            ' The sale proceeds fall due at Afa_Ende, the end of the comparison period, and are
            ' discounted back to AK_Datum.
            Call BarwertModul1.EZ_BarwertISMA(AK_Datum.Value, Afa_Ende, Veräusserungserlös, abzi_nachSteuern, Barwert_Veräusserungserlös_Kredit)
            Me.Cursor = Cursors.Default

            '------------------------------------------------------
            'Ab hier Leasing:
            '------------------------------------------------------

            Call Leasing_Ende()

            Call Zahlungsreihe_Leasingraten()

            Call BarwertModul1.BarwertISMABar(fgLBW, abzi_nachSteuern, AK_Datum.Value, 1, Barwert_Leasingraten, fgLBW)

            Call Zahlungsreihe_KostenLeasing()

            Call BarwertModul1.BarwertISMABar(fgKZL, abzi_nachSteuern, AK_Datum.Value, 1, Barwert_Kosten_Leasing, fgKBWL)

            ' Index 2 of Combo7 builds the follow-on rent series; otherwise depreciation after
            ' purchasing at lease end is computed, unless rb4b is checked.
            If Combo7.SelectedIndex = 2 Then
                Call Zahlungsreihe_Anschlussmiete()
            ElseIf rb4b.Checked = False Then
                Afa_KaufnachLeasing()
            End If

            'Restwert ab ND nach Leasingsende
            If Combo7.SelectedIndex = 1 Then
                ' The cautions reduce the amount to finance. Example: 10000 minus 1500 minus 500
                ' gives 8000; if the cautions exceed the requirement, the result is clamped to 0.
                Darlehensbetrag_Leasing = Kreditbedarf_Leasing - Einmalkaution.Value - Sparkaution.Value
                If Darlehensbetrag_Leasing < 0 Then
                    Darlehensbetrag_Leasing = 0
                End If
                Call BarwertModul1.EZ_BarwertISMA(AK_Datum.Value, Kaufdatum_L, Darlehensbetrag_Leasing, abzi_nachSteuern, Barwert_Restwertzahlung)
            Else
                Barwert_Restwertzahlung = 0
            End If

            Call BarwertModul1.EZ_BarwertISMA(AK_Datum.Value, Sz_Datum.Value, Sz_Liquidität, abzi_nachSteuern, Barwert_Sonderzahlung)

            Call BarwertModul1.EZ_BarwertISMA(AK_Datum.Value, Kautionsdate.Value, Einmalkaution.Value, abzi_nachSteuern, Barwert_Einmalkaution)

            ' Outside index 2 the same sale proceeds count for leasing too.
            If Combo7.SelectedIndex <> 2 Then
                Barwert_Veräusserungserlös_Leasing = Barwert_Veräusserungserlös_Kredit
            Else
                Barwert_Veräusserungserlös_Leasing = 0
            End If

            '------------------------------------------------------
            'Bei Mindestleasingzeit
            '------------------------------------------------------
            If Combo7.SelectedIndex = 2 Then
                ' At index 2 both cautions come back in full; otherwise the residual value is
                ' offset. Example: 2000 of cautions against a residual of 5000 gives -3000, so the
                ' present value becomes 0.
                Rückzahlung_Kaution = Einmalkaution.Value + Sparkaution.Value
            Else
                Rückzahlung_Kaution = Einmalkaution.Value + Sparkaution.Value - restwert.Value
            End If
            If Rückzahlung_Kaution <= 0 Then
                Barwert_Rückzahlung_Kaution = 0
            Else
                Call BarwertModul1.EZ_BarwertISMA(AK_Datum.Value, Kaufdatum_L, Rückzahlung_Kaution, abzi_nachSteuern, Barwert_Rückzahlung_Kaution)
            End If


            ' Kredit_Leasing is run only for index 0 of Combo7.
            If Combo7.SelectedIndex = 0 Then

                Kredit_Leasing()
            End If

            If rb4b.Checked = False Then
                GuV_Leasing()
            End If

            If rb4b.Checked = False Then
                Steu_Leas.Steu_Leasingvariante(Combo10.SelectedIndex, fgSteuSatz, fgGewSt, fgEst, fgKöst, rb1.Checked, rb2.Checked, rb5.Checked, rb7.Checked, fgGuV_L, fehler, AK_Datum.Value, abzi_nachSteuern)
            End If

            If Privat_Proz.Value > 0 And combo18.SelectedIndex = 0 And rb4b.Checked = False Then
                ' Same private-share run as for the credit variant, but starting at Kaufdatum_L
                ' with RestND as useful life.
                Afa.Abschreibung(fgSchAfaL, fgGebAfa, fg_Null, AfaBGL, Kaufdatum_L, rb7.Checked, rb9.Checked, Check3.Checked, Afa_Satz.Value, RestND, check4.Checked, Afa_Ende, keineBGL.Value, hilfswert)
                PrivatAfa_Leasing()
                USt_GV_Leasing()
            End If

            Me.Cursor = Cursors.Default
            ' GesVergleich comes last because it needs all present values set above.
            GesVergleich()

            Dim Ergebnisform As New Ergebniss_Form
            ' ShowDialog blocks until the result form closes; it is disposed right after.
            Call Ergebnisform.datenübernahme(fgÜ, fgD, fgBW, fgRAP, fgAfa, fgKBW, fgGuV_K, fgV, fgLBW, fgLJahr, fgMietBW, fgKBWL, fgÜL, fgDL, fgLAfa, fgBWL, fgSchAfa, fgBWGV, fgGuV_L, fgRAPL, Dateiname)

            Ergebnisform.ShowDialog()
            Ergebnisform.Dispose()

        Catch ex As Exception
            ' The cursor is reset here because an exception skips the resets in the Try block.
            Me.Cursor = Cursors.Default
            TTs.Text = "Fehler: " + ex.Message
        End Try

    End Sub


    ''' <summary>
    ''' Gives the last day of the comparison period: AK_Datum plus Vergleichs_ND months, minus one
    ''' day. Example: a start on the 1st of a month with 36 months ends on the last day of the month
    ''' 35 months later.
    ''' </summary>
    Private Sub Ende_Vergleichszeitraum()
        Try
            Afa_Ende = DateAdd(DateInterval.Month, Vergleichs_ND.Value, AK_Datum.Value)
            Afa_Ende = DateAdd(DateInterval.Day, -1, Afa_Ende)
        Catch ex As Exception
            TTs.Text = "Fehler: " + ex.Message
        End Try
    End Sub


    ''' <summary>
    ''' Overwrites the fgBW filled by the loan library. Column 1 gets the date from fgÜ column 2,
    ''' and column 4 gets the sum of fgÜ columns 5 and 20. The result is discounted to AK_Datum into
    ''' Barwert_Kredit_Kauf.
    ''' </summary>
    Private Sub Kreditbarwert()
        Try

            fgBW.Clear()
            fgBW.Rows.Count = fgÜ.Rows.Count
            For i = 1 To fgÜ.Rows.Count - 1
                fgBW(i, 1) = fgÜ(i, 2)
                fgBW(i, 4) = fgÜ(i, 5) + fgÜ(i, 20)
            Next
            Call BarwertModul1.BarwertISMABar(fgBW, abzi_nachSteuern, AK_Datum.Value, 1, Barwert_Kredit_Kauf, fgBW)

        Catch ex As Exception
            TTs.Text = "Fehler: " + ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Same construction as Kreditbarwert, but from fgÜL into fgBWL, giving Barwert_Kredit_Leasing.
    ''' </summary>
    Private Sub Kreditbarwert_Leasing()
        Try
            fgBWL.Clear()
            fgBWL.Rows.Count = fgÜL.Rows.Count
            For i = 1 To fgÜL.Rows.Count - 1
                fgBWL(i, 1) = fgÜL(i, 2)
                fgBWL(i, 4) = fgÜL(i, 5) + fgÜL(i, 20)
            Next
            Call BarwertModul1.BarwertISMABar(fgBWL, abzi_nachSteuern, AK_Datum.Value, 1, Barwert_Kredit_Leasing, fgBWL)

        Catch ex As Exception
            TTs.Text = "Fehler: " + ex.Message
        End Try
    End Sub


    ''' <summary>
    ''' Extends fgSchAfa with monthly depreciation, its private share and the VAT on that share.
    ''' </summary>
    Private Sub PrivatAfa()
        Try
            'Neuen Grid hinzufügen: Private AfA:
            fgSchAfa.Cols.Count = 10
            fgSchAfa.Item(0, 7) = "AfA pro Monat"
            fgSchAfa.Item(0, 8) = "davon Privat"
            fgSchAfa.Item(0, 9) = "USt je Monat"
            fgSchAfa.Cols(1).Width = 60
            For i = 2 To fgSchAfa.Cols.Count - 1
                fgSchAfa.Cols(i).Width = 100
            Next
            fgSchAfa.Width = 885
            Dim diff_monate As Short
            For i = 1 To fgSchAfa.Rows.Count - 1
                If i = 1 Then
                    ' Column 6 is compared row by row: the first row against ND, later rows
                    ' against the previous row. Example: ND 60 and 48 in row 1 give 12 months;
                    ' 1200 in column 3 gives 100 per month, 30 percent private gives 30, and 19
                    ' percent VAT gives 5.70.
                    diff_monate = ND.Value - fgSchAfa(i, 6)
                Else
                    diff_monate = fgSchAfa(i - 1, 6) - fgSchAfa(i, 6)
                End If
                fgSchAfa(i, 7) = fgSchAfa(i, 3) / diff_monate
                fgSchAfa(i, 8) = fgSchAfa(i, 7) * Privat_Proz.Value / 100
                fgSchAfa(i, 9) = fgSchAfa(i, 8) * USt_Satz.Value / 100

            Next
            ' Formatting starts at column 2 and leaves column 1 as it is.
            For i = 2 To fgSchAfa.Cols.Count - 1
                fgSchAfa.Cols(i).Format = "##,##0.00"
            Next

        Catch ex As Exception
            TTs.Text = "Fehler: " + ex.Message
        End Try
    End Sub

End Class
