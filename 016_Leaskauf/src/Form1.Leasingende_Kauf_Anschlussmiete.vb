' Works out the end of a leasing contract, where the asset is either bought at the value in
' restwert or rented on, within the Form1 partial class. Leasing_Ende sets Kaufdatum_L from
' AK_Datum and the lease term. Kreditbedarf_AFA_BGL_Leasing turns restwert into a financing need
' and a depreciation base, shaped by the VAT handling and the private share. Afa_KaufnachLeasing
' and Kredit_Leasing pass these on to the depreciation and loan calculations, and
' Zahlungsreihe_Anschlussmiete builds the follow-on rent schedule and its present value. The
' methods share form fields (Kaufdatum_L, Kreditbedarf_Leasing, AfaBGL), so the date must be set
' first and the financing need must be computed before the loan; each method reports exceptions in
' TTs instead of rethrowing.
Imports C1.C1Excel
Imports C1.C1Pdf
Imports C1.Win.C1FlexGrid

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the loan that finances the purchase by handing grids, amounts, dates and combo
    ''' choices to the external credit form. It reads Kreditbedarf_Leasing and Kaufdatum_L, so
    ''' Leasing_Ende and Kreditbedarf_AFA_BGL_Leasing must already have run.
    ''' </summary>
    Private Sub Kredit_Leasing()
        Try
            Dim neu1_Kredit As New dLL_Kredite.Form1
            Dim zahlzahl As Byte = 3
            Dim stgTG As Integer
            Dim stgTÜL As Integer
            ' Maps the step choice to months: indexes 0..3 give 1, 3, 6 or 12. With any other
            ' index stgTG stays 0, so BeginnÜL equals Kaufdatum_L.
            Select Case Combo9.SelectedIndex
                Case 0 : stgTG = 1
                Case 1 : stgTG = 3
                Case 2 : stgTG = 6
                Case 3 : stgTG = 12
            End Select
            Dim BeginnÜL As Date
            If Combo14.SelectedIndex = 0 Then
                ' Example: index 1 gives a 3-month shift, so a purchase on 31 January starts on 30
                ' April, because DateAdd clamps to the month's last day.
                BeginnÜL = DateAdd(DateInterval.Month, stgTG, Kaufdatum_L)
            Else
                BeginnÜL = Kaufdatum_L
            End If
            Dim r2ÜL As Boolean, r1ÜL As Boolean, r3ÜL As Boolean, DLkv As Double, DLggv As Double, TRate_ÜL As Double
            ' Exactly one of the three flags is set, and Tilg_Restkredit goes into the matching
            ' amount (DLkv, TRate_ÜL or DLggv). If the index is outside 0..2, all flags stay False
            ' and all amounts stay 0.
            If Combo13.SelectedIndex = 0 Then
                r1ÜL = True : DLkv = CDbl(Tilg_Restkredit.Value) : r2ÜL = False : DLggv = 0 : r3ÜL = False : TRate_ÜL = 0
            ElseIf Combo13.SelectedIndex = 1 Then
                r1ÜL = False : DLkv = 0 : r2ÜL = False : DLggv = 0 : r3ÜL = True : TRate_ÜL = CDbl(Tilg_Restkredit.Value)
            ElseIf Combo13.SelectedIndex = 2 Then
                r1ÜL = False : DLkv = 0 : r2ÜL = True : DLggv = CDbl(Tilg_Restkredit.Value) : r3ÜL = False : TRate_ÜL = 0
            End If
            Dim stgTm As Integer
            Dim BeginnM As Date
            ' Only index 2 of combo11 delays BeginnM, by the Combo12 period mapped the same way as
            ' Combo9. In every other case BeginnM starts on the purchase date.
            If combo11.SelectedIndex = 2 Then
                Select Case Combo12.SelectedIndex
                    Case 0 : stgTm = 1
                    Case 1 : stgTm = 3
                    Case 2 : stgTm = 6
                    Case 3 : stgTm = 12
                End Select
                BeginnM = DateAdd(DateInterval.Month, stgTm, Kaufdatum_L)
            Else
                BeginnM = Kaufdatum_L
            End If

            ' The borrowed amount is the financing need minus both deposits. Example: a need of
            ' 10,380 with deposits of 1,000 and 500 gives 8,880.
            Darlehensbetrag_Leasing = Kreditbedarf_Leasing - Einmalkaution.Value - Sparkaution.Value
            neu1_Kredit.Datenübernahme_KreditEinfach(fgÜL, fgKEL, fgRAPL, fgDL, fgBWL, CByte(combo11.SelectedIndex) _
                                                     , Darlehensbetrag_Leasing, Disagio_L.Value, 0, Kredit_L_Zi.Value, True, False, 0 _
                                                     , 0, TRate_ÜL, DLggv, DLkv, r3ÜL, r2ÜL, r1ÜL, CByte(Combo9.SelectedIndex), CByte(Combo12.SelectedIndex) _
                                                     , CByte(Combo24.SelectedIndex), Kaufdatum_L, BeginnÜL, BeginnM, BeginnM, Laufzeit_LKredit.Value _
                                                     , Kredit_L_Zi.Value, True, False, 0, False, True, zahlzahl, CByte(3), Kalk_Zins.Value, False _
                                                     , Zinsabgrenz_berechnen, False)
            ' Runs after the credit form has filled the grids, so the present value is based on
            ' the new schedule.
            Kreditbarwert_Leasing()
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Converts Marktwert into a sale proceeds figure and splits it into business and private
    ''' parts.
    ''' </summary>
    Private Sub Marktwert_Ansatz()
        Try
            If Combo22.SelectedIndex = 0 Then
                ' Index 0 treats Marktwert as gross and removes VAT: 11,900 at 19 % gives 10,000.
                ' Indexes 1 and 2 take it unchanged. Any other index leaves Veräusserungserlös at
                ' its previous value.
                Veräusserungserlös = Marktwert.Value / (1 + USt_Satz.Value / 100)
            ElseIf Combo22.SelectedIndex = 1 Then
                Veräusserungserlös = Marktwert.Value
            ElseIf Combo22.SelectedIndex = 2 Then
                Veräusserungserlös = Marktwert.Value
            End If
            ' With a private share of 30 %, 10,000 splits into 7,000 business and 3,000 private.
            ' Index 0 of combo18, or a 0 % share, leaves everything on the business side.
            If combo18.SelectedIndex = 0 Or Privat_Proz.Value = 0 Then
                Betr_Veräusserungserlös = Veräusserungserlös
            Else
                Betr_Veräusserungserlös = Veräusserungserlös * (1 - Privat_Proz.Value / 100)
            End If
            Priv_Veräusserungserlös = Veräusserungserlös - Betr_Veräusserungserlös
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Derives Kreditbedarf_Leasing (cash to finance) and AfaBGL (depreciation base) from restwert
    ''' and GrErSt_L. combo19 sets whether restwert is net or gross, check5 sets how VAT is treated,
    ''' and combo18 sets whether the private share is removed. If combo19 is outside 0..2, both
    ''' fields keep their earlier values.
    ''' </summary>
    Private Sub Kreditbedarf_AFA_BGL_Leasing()
        Try
            Dim hillf As Double
            If combo19.SelectedIndex = 1 Then                'netto
                ' When check5 is set, only the VAT on the private share is financed. Example:
                ' restwert 10,000, private 20 %, VAT 19 % gives AfaBGL 8,000 and hi2 = 2,000 ×
                ' 0.19 = 380, so the need is 10,380 plus GrErSt_L. For Unternehmen hi2 is 0.
                If check5.Checked Then
                    hi1 = restwert.Value
                    If combo18.SelectedIndex = 0 Then               'Unternehmen
                        AfaBGL = restwert.Value
                        hillf = GrErSt_L.Value
                    Else
                        AfaBGL = restwert.Value * (1 - Privat_Proz.Value / 100)
                        hillf = GrErSt_L.Value * (1 - Privat_Proz.Value / 100)
                    End If
                    hi2 = (hi1 - AfaBGL) * (USt_Satz.Value / 100)
                    Kreditbedarf_Leasing = hi1 + hi2 + GrErSt_L.Value
                    ' GrErSt_L is added to the base only after hi2 is computed; adding it earlier
                    ' would put it into the VAT difference.
                    AfaBGL = AfaBGL + hillf
                Else
                    If combo18.SelectedIndex = 0 Then                               'Unternehmen
                        ' Without check5, the full gross value (restwert × 1.19 at 19 %) is both
                        ' financed and, reduced by the private share, depreciated.
                        AfaBGL = (1 + USt_Satz.Value / 100) * restwert.Value + GrErSt_L.Value
                    Else                                                            'Privatperson
                        AfaBGL = (1 + USt_Satz.Value / 100) * restwert.Value * (1 - Privat_Proz.Value / 100) + GrErSt_L.Value * (1 - Privat_Proz.Value / 100)
                    End If
                    Kreditbedarf_Leasing = (1 + USt_Satz.Value / 100) * restwert.Value + GrErSt_L.Value
                End If

            ElseIf combo19.SelectedIndex = 0 Then             'brutto
                If check5.Checked Then                'brutto
                    ' restwert is gross here, so it is first reduced to net (11,900 becomes 10,000
                    ' at 19 %); the steps then follow the net case.
                    hi1 = (1 / (1 + USt_Satz.Value / 100)) * restwert.Value            '1. Rest-Kredit
                    If combo18.SelectedIndex = 0 Then               'Unternehmen
                        AfaBGL = (1 / (1 + USt_Satz.Value / 100)) * restwert.Value
                        hillf = GrErSt_L.Value
                    Else
                        AfaBGL = (1 / (1 + USt_Satz.Value / 100)) * restwert.Value * (1 - Privat_Proz.Value / 100)
                        hillf = GrErSt_L.Value * (1 - Privat_Proz.Value / 100)
                    End If
                    hi2 = (hi1 - AfaBGL) * (USt_Satz.Value / 100)
                    Kreditbedarf_Leasing = hi1 + hi2 + GrErSt_L.Value
                    AfaBGL = AfaBGL + hillf
                Else
                    ' The gross value is financed as entered, and the depreciation base is the
                    ' gross value less the private share.
                    If combo18.SelectedIndex = 0 Then               'Unternehmen
                        AfaBGL = restwert.Value
                        hillf = GrErSt_L.Value
                    Else
                        AfaBGL = restwert.Value * (1 - Privat_Proz.Value / 100)
                        hillf = GrErSt_L.Value * (1 - Privat_Proz.Value / 100)
                    End If
                    Kreditbedarf_Leasing = restwert.Value + GrErSt_L.Value
                    AfaBGL = AfaBGL + hillf
                End If
            ElseIf combo19.SelectedIndex = 2 Then           'volle MwSt. als Aufwand
                ' Same result as the gross case without check5: the full amount is financed, and
                ' only the private share is removed from the base.
                If combo18.SelectedIndex = 0 Then               'Unternehmen
                    AfaBGL = restwert.Value
                    hillf = GrErSt_L.Value
                Else
                    AfaBGL = restwert.Value * (1 - Privat_Proz.Value / 100)
                    hillf = GrErSt_L.Value * (1 - Privat_Proz.Value / 100)
                End If
                Kreditbedarf_Leasing = restwert.Value + GrErSt_L.Value
                AfaBGL = AfaBGL + hillf
            End If
            If öffnenstart = False Then
                AfaBGL = (1 - keineBGL.Value / 100) * AfaBGL 'bei Vertragsende wird die BGL nicht als Abschreibungsgrundlage angesetzt
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Kaufdatum_L is read by every other method here as the start of the purchase or follow-on
    ''' period.
    ''' </summary>
    Private Sub Leasing_Ende()
        Try
            Kaufdatum_L = DateAdd(DateInterval.Month, LLaufzeit.Value, AK_Datum.Value) 'Ende laut Vertrag
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub Afa_KaufnachLeasing()
        Try
            ' Must run first so that AfaBGL is up to date before it is passed to the depreciation.
            Kreditbedarf_AFA_BGL_Leasing()        'Berechnung neue Abschreibungsgrundlage nach Leasing
            Dim letzteRestND As Integer
            Call ZinstagePANGV(AK_Datum.Value, Kaufdatum_L, letzteRestND)
            ' The day count is divided by 30 and truncated before it is subtracted: 365 days give
            ' 12, so an ND of 60 leaves 48.
            RestND = ND.Value - Int(letzteRestND / 30)
            Call Afa.Abschreibung(fgLAfa, fgGebAfa, fgSAfa, AfaBGL, Kaufdatum_L, rb7.Checked, rb9.Checked, Check3.Checked, Afa_Satz.Value, RestND _
                                 , check4.Checked, Afa_Ende, keineBGL.Value, Buchwert_Leasing)
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Builds the follow-on rent schedule in fgMietBW, sums it per year into fgMietJahr and
    ''' discounts it into Barwert_Mietzahlungen.
    ''' </summary>
    Private Sub Zahlungsreihe_Anschlussmiete()
        Try
            startzeile = 1
            Dim zahlzahl As Integer
            ' Payment interval in months: 1, 3, 6 or 12. Any other index leaves zahlzahl at 0.
            If Combo8.SelectedIndex = 0 Then
                zahlzahl = 1
            ElseIf Combo8.SelectedIndex = 1 Then
                zahlzahl = 3
            ElseIf Combo8.SelectedIndex = 2 Then
                zahlzahl = 6
            ElseIf Combo8.SelectedIndex = 3 Then
                zahlzahl = 12
            End If
            If combo20.SelectedIndex = 1 Then            '1. netto
                ' Same VAT logic as for the purchase. Example: net rent 1,000, private 20 %, VAT
                ' 19 % gives Aufwand 800 and Liquidität 1,000 + 200 × 0.19 = 1,038.
                If check5.Checked Then
                    hi1 = Miete.Value
                    Aufwand = Miete.Value * (1 - Privat_Proz.Value / 100)
                    hi2 = (hi1 - Aufwand) * (USt_Satz.Value / 100)
                    Liquidität = hi1 + hi2
                Else
                    Liquidität = (1 + USt_Satz.Value / 100) * Miete.Value
                    Aufwand = (1 + USt_Satz.Value / 100) * Miete.Value * (1 - Privat_Proz.Value / 100)
                End If
            ElseIf combo20.SelectedIndex = 0 Then       '2. brutto
                If check5.Checked Then
                    hi1 = (1 / (1 + USt_Satz.Value / 100)) * Miete.Value
                    Aufwand = (1 / (1 + USt_Satz.Value / 100)) * Miete.Value * (1 - Privat_Proz.Value / 100)
                    hi2 = (hi1 - Aufwand) * (USt_Satz.Value / 100)
                    Liquidität = hi1 + hi2
                Else
                    Liquidität = Miete.Value
                    Aufwand = Miete.Value * (1 - Privat_Proz.Value / 100)
                End If
            ElseIf combo20.SelectedIndex = 2 Then            '3. brutto, voller Aufwand
                Liquidität = Miete.Value
                Aufwand = Miete.Value * (1 - Privat_Proz.Value / 100)
            End If

            'Liquidität AW Miete eingeben
            Call Kostentermine(fgMietBW, Kaufdatum_L, "Miete", Miete.Value, Liquidität, Aufwand, 5, 1000, zahlzahl, 1, Afa_Ende, 1, startzeile)

            With fgMietJahr
                ' Room for at most 199 year rows below the header row; the count is trimmed to j +
                ' 1 at the end.
                .Rows.Count = 200                             'Begrenzung
                .Item(0, 1) = "Jahr" : .Item(0, 2) = "Betrag"
                ' Row 1 is seeded only if the first schedule row has an amount and a date. The
                ' loop then continues from row 2.
                If Len(fgMietBW.Item(1, 2)) > 0 And IsDate(fgMietBW.Item(1, 1)) = True Then
                    .Item(1, 1) = CDate(fgMietBW.Item(1, 1)).Year 'Jahr Anschlussmiete
                    .Item(1, 2) = fgMietBW.Item(1, 3)         'Betrag
                End If
                j = 1                              'Anzahl der jahresreihen
                ' Rows in the same calendar year as the previous row are added to year row j, and
                ' a year change opens row j + 1. Example: payments in March and June of one year
                ' and January of the next give two rows. A row without a date makes CDate throw,
                ' which the Catch reports.
                For i = 2 To fgMietBW.Rows.Count - 1
                    If CDate(fgMietBW.Item(i, 1)).Year = CDate(fgMietBW.Item(i - 1, 1)).Year Then
                        .Item(j, 1) = CDate(fgMietBW.Item(i, 1)).Year 'Jahr
                        .Item(j, 2) = .Item(j, 2) + fgMietBW.Item(i, 3) 'Betrag
                    Else
                        j = j + 1                           'neue Zeil eöffnen
                        .Item(j, 1) = CDate(fgMietBW.Item(i, 1)).Year 'Jahr
                        .Item(j, 2) = fgMietBW.Item(i, 3)   'Betrag
                    End If
                Next i

                'Barwert der Zahlungsreihe
                Call BarwertISMABar(fgMietBW, abzi_nachSteuern, AK_Datum.Value, 1, Barwert_Mietzahlungen, fgMietBW)
                ' Cuts the grid to the header plus the j year rows that were actually filled.
                .Rows.Count = j + 1 'Anpassung auf die Anzahl der tatsächlichen Zahlungen
            End With
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

End Class
