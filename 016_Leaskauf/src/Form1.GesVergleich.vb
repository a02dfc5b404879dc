' Builds a summary comparing buying against leasing in the grid fgV, using values already computed
' elsewhere on the form. The upper part puts the present value of each purchase item in columns
' 1–2 and of each leasing item in columns 4–5. It sums both blocks and labels the option with the
' smaller total as the advantage. From row 19 down it lists the inputs: purchase, loan and general
' tax data down the left side with counter i, and leasing data down the right side with counter j.
' The present-value fields and the result grids fgGuV_K and fgGuV_L must be filled before this
' runs, because it only reads them.
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports System.Globalization.CultureInfo

#Const _DEBUG = 1

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub GesVergleich()

        Dim LText As String
        Dim Kauf As Double
        Dim Leasing As Double
        Dim Differenz As Double

        Try
            ' Clearing first removes content from an earlier run, so a shorter list now does not
            ' leave old rows showing below it.
            fgV.Clear()
            ' The grid is sized to 100 rows while filling (with every cost and special-depreciation
            ' row filled, the left column takes about 75) and trimmed to the last left-column row
            ' at the end.
            fgV.Rows.Count = 100
            ' Column 0 and row 0 are collapsed to zero size, so the visible table starts at cell
            ' (1,1). The two blocks of label 210, value 110 and unit 110 add up to 860 of the
            ' 885-pixel grid width.
            fgV.Cols.Count = 7
            fgV.Cols(0).Width = 0

            fgV.Cols(1).Width = 210
            fgV.Cols(2).Width = 110
            fgV.Cols(3).Width = 110
            fgV.Cols(4).Width = 210
            fgV.Cols(5).Width = 110
            fgV.Cols(6).Width = 110
            fgV.Width = 885
            fgV.Rows(0).Height = 0

            ' Row 1 holds the block headings and row 2 stays empty as a spacer before the first
            ' value row 3.
            fgV(1, 1) = "Ergebnis Kauf"
            fgV(1, 2) = "Barwert"

            fgV(3, 1) = "Eigenmittel"
            fgV(3, 2) = Eigenkapital.Value
            fgV(4, 1) = "Kreditraten"
            fgV(4, 2) = Barwert_Kredit_Kauf
            fgV(5, 1) = "sonstige Kosten"
            fgV(5, 2) = Barwert_Kosten_Kauf
            fgV(6, 1) = "Investitionszulage"
            ' Negated because the allowance is money received, so it lowers the purchase total.
            ' Sale proceeds and the returned deposit below follow the same sign rule.
            fgV(6, 2) = -Barwert_InvZulage     'gewährter Zuschuss

            fgV(7, 1) = "Steuerersparnis"
            ' The tax saving is read from the bottom row and second-to-last column of the purchase
            ' profit-and-loss grid fgGuV_K. It is added without a sign change, so its sign is
            ' whatever is stored there.
            fgV(7, 2) = fgGuV_K(fgGuV_K.Rows.Count - 1, fgGuV_K.Cols.Count - 2)
            fgV(8, 1) = "USt auf AfA wegen Privatnutzung"
            fgV(8, 2) = Barwert_USt
            fgV(9, 1) = "Veräusserungserlös (Marktwert)"
            fgV(9, 2) = -Barwert_Veräusserungserlös_Kredit

            ' Sums rows 3 to 9 of the value column, each of which is filled above. A new purchase
            ' row must also widen this range, or it is shown but not counted.
            For i = 3 To 9
                Kauf = Kauf + fgV(i, 2)
            Next i

            ' Both totals share row 14, which lies below the last leasing item in row 13.
            fgV(14, 1) = "Summe"
            fgV(14, 2) = Kauf

            fgV(1, 4) = "Ergebnis Leasing"
            fgV(1, 5) = "Barwert"
            fgV(3, 4) = "Leasingraten"
            fgV(3, 5) = Barwert_Leasingraten
            fgV(4, 4) = "Sonderzahlung"
            fgV(4, 5) = Barwert_Sonderzahlung
            fgV(5, 4) = "Einmalkaution"
            fgV(5, 5) = Barwert_Einmalkaution
            fgV(6, 4) = "sonstige Kosten"
            fgV(6, 5) = Barwert_Kosten_Leasing
            fgV(7, 4) = "Restwertzahlung (Bar)"
            fgV(7, 5) = Barwert_Restwertzahlung
            fgV(8, 4) = "Kreditraten"
            fgV(8, 5) = Barwert_Kredit_Leasing

            fgV(9, 4) = "Mietzahlungen"
            fgV(9, 5) = Barwert_Mietzahlungen       ' nur bei Mietkauf
            fgV(10, 4) = "Steuerersparnis"
            ' Taken the same way as the purchase tax saving, from the bottom row and
            ' second-to-last column of fgGuV_L.
            fgV(10, 5) = fgGuV_L(fgGuV_L.Rows.Count - 1, fgGuV_L.Cols.Count - 2)
            fgV(11, 4) = "USt auf AfA wegen Privatnutzung"
            fgV(11, 5) = Barwert_USt_Leasing

            fgV(12, 4) = "Veräusserungserlös (Marktwert)"
            fgV(12, 5) = -Barwert_Veräusserungserlös_Leasing
            fgV(13, 4) = "Rückzahlung Kaution"
            fgV(13, 5) = -Barwert_Rückzahlung_Kaution
            ' Sums the eleven leasing rows 3 to 13. Any row added to the leasing block must fall
            ' inside this range.
            For i = 3 To 13
                Leasing = Leasing + fgV(i, 5)
            Next i

            fgV(14, 4) = "Summe"
            fgV(14, 5) = Leasing

            Differenz = Kauf - Leasing

            ' Both totals are costs, so the smaller one wins. For example, Kauf 50,000 and Leasing
            ' 52,000 give Differenz -2,000, the label "Vorteil Kauf" and 2,000 in the value cell.
            ' A difference of exactly zero is labelled as a leasing advantage.
            If Differenz < 0 Then
                fgV(16, 1) = "Vorteil Kauf"
            Else
                fgV(16, 1) = "Vorteil Leasing"
            End If

            fgV(16, 2) = Math.Abs(Differenz)
            fgV(17, 1) = "Kalkulationszins nach Steuern"
            ' Four decimals with group separators in the current culture, so 3.5 shows as 3.5000
            ' followed by the percent sign.
            fgV(17, 2) = Format(abzi_nachSteuern, "##,##0.0000") & " %"

            'Annahmen
            i = i + 1
            ' The input section starts at row 19 on both sides, leaving row 18 blank below the
            ' interest rate row.
            i = 19
            fgV(i, 1) = "Kauf / Kreditdaten :"
            i = i + 1
            fgV(i, 1) = "Nettokaufpreis (" & AK_Datum.Text & ")"
            fgV(i, 2) = Nettpreis.Value
            i = i + 1
            fgV(i, 1) = "Grunderwerbsteuer"
            fgV(i, 2) = GrErSt.Value
            i = i + 1
            fgV(i, 1) = "Investitionszuschuss (" & combo6.Text & ")"
            fgV(i, 2) = InvZuschuss.Value
            i = i + 1
            fgV(i, 1) = "Eigenmittel"
            fgV(i, 2) = Eigenkapital.Value

            i = i + 1
            fgV(i, 1) = "Kreditbedarf"
            fgV(i, 2) = Kreditbedarf.Value
            ' Skips one row so a blank line separates the loan heading, the text of the loan type
            ' chosen in Co1.
            i = i + 2

            fgV(i, 1) = Co1.Text
            i = i + 1

            ' Every loan type except index 3 lists the individual loan fields. Index 3 lists the
            ' rows of the fgRKredit grid instead.
            If Co1.SelectedIndex <> 3 Then
                fgV(i, 1) = "Kreditbetrag"
                fgV(i, 2) = Darlehensbetrag.Value
                i = i + 1
                fgV(i, 1) = "Disagio"
                fgV(i, 2) = Disagio.Text & " %"
                i = i + 1
                fgV(i, 1) = "Zins"
                fgV(i, 2) = zins.Text & " %"
                i = i + 1
                fgV(i, 1) = "Disagio"
                fgV(i, 2) = Disagio_L.Text & " %"
                i = i + 1
                fgV(i, 1) = "Laufzeit"
                fgV(i, 2) = Zinsbindung.Value
                fgV(i, 3) = "Monate"
                i = i + 1

                ' Only one repayment parameter is shown: the residual debt when RadioButton6 is
                ' checked, otherwise the repayment rate or the instalment for RadioButton1 or
                ' RadioButton2. If none of the three is checked, no row is added.
                If RadioButton6.Checked Then
                    fgV(i, 1) = "Restschuld bei Kreditende"
                    fgV(i, 2) = RSchuld.Value
                    i = i + 1
                Else
                    If RadioButton1.Checked Then
                        fgV(i, 1) = "Tilgungszins"
                        fgV(i, 2) = Tzins.Value
                        i = i + 1
                    ElseIf RadioButton2.Checked Then
                        fgV(i, 1) = "Kreditrate"
                        fgV(i, 2) = Rate.Value
                        i = i + 1
                    End If

                End If
                fgV(i, 1) = "Zahlungsweise"
                fgV(i, 2) = Co2.Text
                i = i + 1
                fgV(i, 1) = "Tilgungsverrechnung"
                fgV(i, 2) = Co3.Text
                i = i + 1
                fgV(i, 1) = "Zinsverrechnung"
                fgV(i, 2) = Co4.Text
                i = i + 1
                fgV(i, 1) = "Kreditauszahlungsdatum"
                fgV(i, 2) = Kreditdatum.Text
                i = i + 1
                fgV(i, 1) = "1. Zahlungsrate"
                fgV(i, 2) = Zahlungsdatum.Text
                i = i + 1
                fgV(i, 1) = "1. Tilgungsverrechnung"
                fgV(i, 2) = Tilgungsdatum.Text
                i = i + 1
                fgV(i, 1) = "1. Zinsverrechnung"
                fgV(i, 2) = Zinsdatum.Text
                i = i + 1
            Else
                ' Copies schedule rows until the first row with an empty name cell, so rows after
                ' such a gap are not shown. Each entry becomes name with interval, amount, and
                ' payment count.
                For z = 1 To fgRKredit.Rows.Count - 1
                    If fgRKredit(z, 1) = "" Then
                        Exit For
                    End If
                    fgV(i, 1) = fgRKredit(z, 1) + "  / Abstand: " + fgRKredit(z, 3)
                    fgV(i, 2) = fgRKredit(z, 2)
                    fgV(i, 3) = fgRKredit(z, 4) + " Zahlung(en)"
                    i = i + 1
                Next

            End If

            fgV(i, 1) = "Investitionszulage (" & InvZulDat.Text & ")"
            fgV(i, 2) = InvZulage.Value
            ' Advances two rows to leave a blank line before the cost list.
            i = i + 2

            ' The "Kosten" heading appears only when the first cost row has a name, which matches
            ' the loop below stopping at the first empty name.
            If fgKKost(1, 1) <> "" Then
                fgV(i, 1) = "Kosten"
                i = i + 1
            End If
            For z = 1 To fgKKost.Rows.Count - 1
                If fgKKost(z, 1) = "" Then
                    Exit For
                End If
                fgV(i, 1) = fgKKost(z, 1) + "  / Abstand: " + fgKKost(z, 3)
                fgV(i, 2) = fgKKost(z, 2)
                fgV(i, 3) = fgKKost(z, 4) + " Zahlung(en)"
                i = i + 1
            Next

            ' The right side restarts at row 19 with its own counter j, independent of i, so the
            ' two input columns can differ in length.
            j = 19
            fgV(j, 4) = "Leasingdaten:"
            j = j + 1
            fgV(j, 4) = "Vertragslaufzeit"
            fgV(j, 5) = LLaufzeit.Value
            fgV(j, 6) = "Monate"
            j = j + 1
            ' One line per lease-rate period, again ending at the first row without a start entry.
            ' CStr turns the start cell into text for both the test and the label.
            For z = 1 To fgLRate.Rows.Count - 1
                If CStr(fgLRate(z, 1)) = "" Then
                    Exit For
                End If
                fgV(j, 4) = "ab " & CStr(fgLRate(z, 1)) + " Leasingrate (" + Combo17.Text + ")"
                fgV(j, 5) = fgLRate(z, 2)
                fgV(j, 6) = "alle " & combo2.Text & " Monate"
                j = j + 1
            Next
            fgV(j, 4) = "Sonderzahlung (" & Combo23.Text & ") (" & Sz_Datum.Text & ")"
            fgV(j, 5) = Sz.Value
            j = j + 1
            fgV(j, 4) = "Einmalkaution (" & Kautionsdate.Text & ")"
            fgV(j, 5) = Einmalkaution.Value

            j = j + 1
            fgV(j, 4) = "angesparte Kaution"
            fgV(j, 5) = Sparkaution.Value
            j = j + 1
            fgV(j, 4) = "vereinbarter Restwert (" & combo19.Text & ")"
            fgV(j, 5) = restwert.Value
            j = j + 2
            fgV(j, 4) = "Nach Leasingende:"
            fgV(j, 5) = Combo7.Text
            j = j + 1

            ' The leasing land-transfer tax row appears only when rb8 is checked.
            If rb8.Checked Then
                fgV(j, 4) = "Grunderwerbsteuer"
                fgV(j, 5) = GrErSt_L.Value
                j = j + 1
            End If
            ' Combo7 decides what follows lease end. Index 0 lists the follow-up loan details and
            ' index 2 lists rent and its payment frequency. Index 1 or any other index adds no
            ' rows.
            If Combo7.SelectedIndex = 0 Then 'Nachfinanzierung
                fgV(j, 4) = combo11.Text
                j = j + 1
                fgV(j, 4) = "Laufzeit"
                fgV(j, 5) = Laufzeit_LKredit.Value
                fgV(j, 6) = "Monate"
                j = j + 1
                fgV(j, 4) = "Zins"
                fgV(j, 5) = Kredit_L_Zi.Text & " %"
                j = j + 1
                fgV(j, 4) = "Zahlungsweise"
                fgV(j, 5) = Combo9.Text
                fgV(j, 6) = Combo14.Text
                j = j + 1
                fgV(j, 4) = "Tilgungsverrechnung"
                fgV(j, 5) = Combo12.Text
                j = j + 1
                fgV(j, 4) = "Zinsverrechnung"
                fgV(j, 5) = Combo24.Text
                j = j + 1
                fgV(j, 4) = "Tilgung:"
                j = j + 1
                fgV(j, 4) = Combo13.Text
                fgV(j, 5) = Tilg_Restkredit.Value
                j = j + 1
            ElseIf Combo7.SelectedIndex = 1 Then 'Anschlussfinanzierung
            ElseIf Combo7.SelectedIndex = 2 Then 'Mietzahlungen
                fgV(j, 4) = "Miete"
                fgV(j, 5) = Miete.Value
                j = j + 1
                fgV(j, 4) = "Zahlungsweise"
                fgV(j, 5) = Combo8.Text
                j = j + 1
            End If
            j = j + 1

            If fgLKost(1, 1) <> "" Then
                fgV(j, 4) = "Kosten"
                j = j + 1
            End If
            For z = 1 To fgLKost.Rows.Count - 1
                If fgLKost(z, 1) = "" Then
                    Exit For
                End If
                fgV(j, 4) = fgLKost(z, 1) + "  / Abstand: " + fgLKost(z, 3)
                fgV(j, 5) = fgLKost(z, 2)
                fgV(j, 6) = fgLKost(z, 4) + " Zahlung(en)"
                j = j + 1
            Next

            ' Switches back to the left column one row below its last entry, leaving a blank line
            ' before the general data.
            i = i + 1

            If rb5.Checked Then
                LText = rb5.Text
            Else
                LText = rb6.Text
            End If

            ' Allgemeine Daten

            fgV(i, 1) = "Allgemeine Daten :"
            i = i + 1
            ' One row names the chosen legal or tax form. If none of the five buttons is checked,
            ' no row is written.
            If rb1.Checked Then
                fgV(i, 1) = "Kapitalgesellschaft"
                i = i + 1
            ElseIf rb2.Checked Then
                fgV(i, 1) = "Gewerbebetrieb"
                i = i + 1
            ElseIf rb3.Checked Then
                fgV(i, 1) = "Freiberufler"
                i = i + 1
            ElseIf rb4.Checked Then
                fgV(i, 1) = "Überschuss Einkünfte"
                i = i + 1
            ElseIf rb4b.Checked Then
                fgV(i, 1) = "Privatnutzung"
                i = i + 1
            End If

            ' The tax and depreciation details are listed only when the private-use option rb4b is
            ' not selected.
            If rb4b.Checked = False Then

                If rb5.Checked Then
                    LText = rb5.Text
                Else
                    LText = rb6.Text
                End If
                fgV(i, 1) = LText

                i = i + 1

                If rb7.Checked Then
                    LText = rb7.Text
                Else
                    LText = rb8.Text
                End If
                fgV(i, 1) = LText
                i = i + 1

                If rb9.Checked Then
                    LText = rb9.Text
                Else
                    LText = rb10.Text
                    ' The depreciation rate is appended to the rb10 text only when rb7 is also
                    ' checked.
                    If rb7.Checked Then
                        LText = LText & " " & Afa_Satz.Text & " %"
                    End If
                End If
                fgV(i, 1) = LText
                i = i + 1

                For z = 1 To fgSAfa.Rows.Count - 1
                    ' Only years with a special-depreciation percentage above zero are listed,
                    ' each as year number and percent.
                    If fgSAfa(z, 2) > 0 Then
                        fgV(i, 1) = "Sonder-AfA  " + fgSAfa(z, 1) + ".Jahr"
                        fgV(i, 2) = fgSAfa(z, 2) + " %"
                        i = i + 1
                    End If
                Next

                If check4.Checked Then
                    fgV(i, 1) = check4.Text
                    i = i + 1
                End If

                If Check3.Checked Then
                    fgV(i, 1) = Check3.Text
                    i = i + 1
                End If

                fgV(i, 1) = "AfA-Dauer"
                fgV(i, 2) = ND.Value
                fgV(i, 3) = "Monate"
                i = i + 1
                fgV(i, 1) = "nicht abschreibbare AK"
                fgV(i, 2) = keineBGL.Text & " %"
                i = i + 1

                If check5.Checked Then
                    fgV(i, 1) = "Vorsteuerabzugsberechtigung"
                    fgV(i, 2) = "Ja"
                    i = i + 1
                Else
                    fgV(i, 1) = "Vorsteuerabzugsberechtigung"
                    fgV(i, 2) = "Nein"
                    i = i + 1
                End If

                fgV(i, 1) = "USt-Satz"
                fgV(i, 2) = USt_Satz.Text & " %"
                i = i + 1
                fgV(i, 1) = "Privatnutzung"
                fgV(i, 2) = Privat_Proz.Text & " %"
                i = i + 1
                fgV(i, 1) = "Zuordnung zum Betriebsvermögen"
                fgV(i, 2) = combo18.Text
                i = i + 1
            End If

            ' These three rows appear in every case, after whichever optional rows above were
            ' written.
            fgV(i, 1) = "Vergleichszeitraum"
            fgV(i, 2) = Vergleichs_ND.Value
            fgV(i, 3) = "Monate"
            i = i + 1
            fgV(i, 1) = "Marktwert (" & Combo22.Text & ")"
            fgV(i, 2) = Marktwert.Value
            i = i + 1
            fgV(i, 1) = "Kalkulationszins (" & Combo15.Text & ")"
            fgV(i, 2) = Kalk_Zins.Text & " %"
            i = i + 1

            'Ende

            fgV.Rows.Count = i + 1

        Catch ex As Exception
            ' Any error stops the fill at the failing step, keeping the rows written so far, and
            ' shows only the message in the TTs status text.
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
End Class
