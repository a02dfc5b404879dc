' Fills the rows of grid fgE for one case column with the steps that lead to the taxable
' acquisition, and stores the final sum in Erwerb. Every input is scaled by the share factor EF,
' taken from Proz as a percent. SteuerpflichtigerErwerb2008 writes to column ind;
' SteuerpflichtigerErwerb2007 follows an older scheme and always writes to column 5;
' Steuerdarstellung2008 fills rows 37 to 46 of a column from values that must already be set in
' form fields. All three share the form-level fields EF, Schuldfaktor and hi1 to hi5. Any
' exception puts fehlertext into TTs and leaves the rows written so far in place.
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports System.Drawing.Printing

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Erbschaftsteuer------------------------------------------------------------------------

    Private Sub SteuerpflichtigerErwerb2008(ByVal ind As Integer)
        ' Stays 0 unless a branch below sets it, so it is also 0 when none of rb3, rb4 or rb5 is
        ' checked; row 7 is then left as it was.
        Dim Abzugsbetrag As Double
        Try
            EF = Proz.Value / 100
            fgE.Item(6, ind) = EF * BV1.Value
            Dim Staffel As Integer
            Dim sptage As Double
            Dim hi4 As Double
            If rb3.Checked = True Then      'Betriebsvermoegen
                If comboBV1.SelectedIndex = 0 Then  'Kapitalgesellschaft
                    fgE.Item(7, ind) = EF * 0.85 * BV1.Value
                    hi4 = EF * BV1.Value - fgE.Item(7, ind)
                    ' The deduction of 150000 shrinks by half of whatever the remaining value hi4
                    ' exceeds 150000, e.g. hi4 = 200000 gives hi5 = 25000 and a deduction of
                    ' 125000; from hi4 = 450000 on it is 0.
                    hi5 = (hi4 - 150000) * 0.5
                    If hi5 < 0 Then hi5 = 0
                    Abzugsbetrag = 150000 - hi5
                    If Abzugsbetrag < 0 Then Abzugsbetrag = 0
                    ' The deduction may not exceed what is left after row 7, so row 9 never goes
                    ' below zero from it.
                    If Abzugsbetrag > fgE.Item(6, ind) - fgE.Item(7, ind) Then Abzugsbetrag = fgE.Item(6, ind) - fgE.Item(7, ind)

                Else ' Einzel- oder Mitunternehmen----------------------------------
                    fgE.Item(7, ind) = EF * 1 * BV1.Value
                    Abzugsbetrag = 0
                End If

            ElseIf rb4.Checked = True Then   'Land- und Forstwirtschaft
                ' Row 7 is prorated by sptage, capped at 400 or 700 depending on comboBV1, e.g.
                ' sptage 200 with index 0 gives EF * 0.85 * BV1 * 0.5.
                sptage = LohnProz.Value
                If comboBV1.SelectedIndex = 0 Then 'Land- und Forstwirtschaft
                    If LohnProz.Value > 400 Then sptage = 400
                    fgE.Item(7, ind) = EF * 0.85 * BV1.Value * sptage / 400
                Else 'Einzel- oder Mitunternehmen
                    If LohnProz.Value > 700 Then sptage = 700
                    fgE.Item(7, ind) = EF * 1 * BV1.Value * sptage / 700
                End If
                hi4 = EF * BV1.Value - fgE.Item(7, ind)
                hi5 = (hi4 - 150000) * 0.5
                If hi5 < 0 Then hi5 = 0
                Abzugsbetrag = 150000 - hi5
                If Abzugsbetrag < 0 Then Abzugsbetrag = 0
                If Abzugsbetrag > fgE.Item(6, ind) - fgE.Item(7, ind) Then
                    Abzugsbetrag = fgE.Item(6, ind) - fgE.Item(7, ind)
                End If

            ElseIf rb5.Checked = True Then  'Haus- u. Grundvermoegen
                'Staffel für die Kapitalgesellschaft berechnen
                Staffel = CType(comboBV2.Text, Integer)
                ' A non-numeric comboBV2.Text makes CType throw, which ends in the Catch. Staffel
                ' 1 (or 0) gives no exempt part and 6 gives the full 85 percent, e.g. Staffel 3
                ' gives 0.85 * 2 / 5 = 34 percent of EF * BV1.
                If Staffel = 0 Then Staffel = 1
                If comboBV1.SelectedIndex = 0 Then
                    If Staffel > 6 Then Staffel = 6
                    fgE.Item(7, ind) = EF * 0.85 * BV1.Value * ((Staffel - 1) / 5)
                    ' The tapered deduction is applied only from list position 6 on; lower
                    ' positions get none.
                    If comboBV2.SelectedIndex < 6 Then
                        Abzugsbetrag = 0
                    Else
                        hi4 = EF * BV1.Value - fgE.Item(7, ind)
                        hi5 = (hi4 - 150000) * 0.5
                        If hi5 < 0 Then hi5 = 0
                        Abzugsbetrag = 150000 - hi5
                        If Abzugsbetrag < 0 Then Abzugsbetrag = 0
                        If Abzugsbetrag > fgE.Item(6, ind) - fgE.Item(7, ind) Then
                            Abzugsbetrag = fgE.Item(6, ind) - fgE.Item(7, ind)
                        End If
                    End If
                Else
                    ' Same scale with eight steps and 100 percent, e.g. Staffel 5 gives 4 / 7 of
                    ' EF * BV1; the deduction starts at list position 9.
                    Staffel = CType(comboBV2.Text, Integer)
                    If Staffel = 0 Then Staffel = 1
                    If Staffel > 8 Then Staffel = 8
                    fgE.Item(7, ind) = EF * 1 * BV1.Value * ((Staffel - 1) / 7)
                    If comboBV2.SelectedIndex < 9 Then
                        Abzugsbetrag = 0
                    Else
                        hi4 = EF * BV1.Value - fgE.Item(7, ind)
                        hi5 = (hi4 - 150000) * 0.5
                        If hi5 < 0 Then hi5 = 0
                        Abzugsbetrag = 150000 - hi5
                        If Abzugsbetrag < 0 Then Abzugsbetrag = 0
                        If Abzugsbetrag > fgE.Item(6, ind) - fgE.Item(7, ind) Then
                            Abzugsbetrag = fgE.Item(6, ind) - fgE.Item(7, ind)
                        End If
                    End If
                End If
            End If

            fgE.Item(8, ind) = Abzugsbetrag
            fgE.Item(9, ind) = fgE.Item(6, ind) - fgE.Item(7, ind) - fgE.Item(8, ind)

            fgE.Item(11, ind) = EF * BV2.Value

            ' Share of the value that stays taxable after exemption and deduction; it scales the
            ' liability in row 31. A zero or negative row 6 falls back to 1 to avoid dividing by
            ' zero.
            If fgE.Item(6, ind) > 0 Then
                Schuldfaktor = fgE.Item(9, ind) / fgE.Item(6, ind)
            Else
                Schuldfaktor = 1
            End If

            fgE.Item(14, ind) = EF * IV1w
            ' Row 15 is always 10 percent of row 14, so row 17 counts 90 percent of IV1w plus row
            ' 16.
            fgE.Item(15, ind) = EF * 0.1 * IV1w  'Werbungskostenpauschbetrag

            fgE.Item(16, ind) = EF * IV2.Value
            If check1.Checked = True Then
                fgE.Item(16, ind) = fgE.Item(16, ind) + EF * IV3w
            End If

            fgE.Item(17, ind) = fgE.Item(14, ind) - fgE.Item(15, ind) + fgE.Item(16, ind)
            fgE.Item(20, ind) = EF * SV1.Value
            fgE.Item(21, ind) = EF * SV2.Value
            fgE.Item(22, ind) = EF * SV3.Value
            ' For steuerklasse above 1, except fallindex 15, SV2 and SV3 share one cap of 12000;
            ' otherwise SV2 is capped at 12000 and SV3 at 41000 separately. With EF = 1, SV2 =
            ' 20000 and SV3 = 30000 this gives 12000 or 42000.
            If steuerklasse > 1 And fallindex <> 15 Then
                hi1 = EF * (SV2.Value + SV3.Value)
                If hi1 > 12000 Then
                    fgE.Item(23, ind) = 12000
                Else
                    fgE.Item(23, ind) = hi1
                End If
            Else
                If EF * SV2.Value > 12000 Then
                    hi2 = 12000
                Else
                    hi2 = EF * SV2.Value
                End If
                If EF * SV3.Value > 41000 Then
                    hi3 = 41000
                Else
                    hi3 = EF * SV3.Value
                End If
                fgE.Item(23, ind) = hi2 + hi3
            End If

            fgE.Item(24, ind) = fgE.Item(20, ind) + fgE.Item(21, ind) + fgE.Item(22, ind) - fgE.Item(23, ind)

            fgE.Item(31, ind) = EF * Schuldfaktor * NS1w
            fgE.Item(32, ind) = EF * 0.9 * NS2w 'Verpflichtungen aus Ruhens- oder Altenteilsleistungen.
            fgE.Item(33, ind) = EF * NS3w 'Verpflichtungen aus Ruhens- oder Altenteilsleistungen.
            ' With index 0 of c5b, row 34 is at least EF * 10300, i.e. the larger of EF * NS4w and
            ' EF * 10300; any other index gives 0.
            If c5b.SelectedIndex = 0 Then
                If EF * NS4w < EF * 10300 Then
                    fgE.Item(34, ind) = EF * 10300
                Else
                    fgE.Item(34, ind) = EF * NS4w
                End If
            Else
                fgE.Item(34, ind) = 0
            End If

            'Versorgungsleistungen + Steuerkorrekturpauschale
            fgE.Item(35, ind) = fgE.Item(31, ind) + fgE.Item(32, ind) + fgE.Item(33, ind) + fgE.Item(34, ind)
            'Übernahmegewinn----
            fgE.Item(36, ind) = fgE.Item(9, ind) + fgE.Item(11, ind) + fgE.Item(17, ind) + fgE.Item(24, ind) - fgE.Item(35, ind)
            ' Erwerb keeps its earlier value if anything above throws.
            Erwerb = CDbl(fgE.Item(36, ind))    'Steuerpflichtiger Erwerb

        Catch
            TTs.Text = fehlertext
        End Try
    End Sub
    ''' <summary>
    ''' Older scheme, always in column 5: a fixed allowance of 225000 comes off rows 6 and 7, then
    ''' 35 percent of the rest is taken as row 9 and the remaining 65 percent becomes row 10, which
    ''' feeds the sum in row 36.
    ''' </summary>
    Private Sub SteuerpflichtigerErwerb2007()

        Try


            EF = Proz.Value / 100
            fgE.Item(6, 5) = EF * BV1a.Value
            fgE.Item(7, 5) = EF * BV2a.Value

            If rb1.Checked = True Then          '15% des Betriebsvermögens
                fgE.Item(8, 5) = EF * 225000
            Else
                ' Here the allowance is BSatz percent of 225000 and is not scaled by EF.
                fgE.Item(8, 5) = BSatz.Value / 100 * 225000  'Basisverzinsung ohne EF!!
            End If
            ' The allowance is capped at rows 6 plus 7, so row 10 cannot go negative. With EF = 1,
            ' rb1, row 6 = 500000 and row 7 = 0: row 8 = 225000, row 9 = 96250, row 10 = 178750.
            If fgE.Item(8, 5) > fgE.Item(6, 5) + fgE.Item(7, 5) Then
                fgE.Item(8, 5) = fgE.Item(6, 5) + fgE.Item(7, 5)
            End If

            fgE.Item(9, 5) = 0.35 * (fgE.Item(6, 5) + fgE.Item(7, 5) - fgE.Item(8, 5)) 'Steuerwert der Schulden 

            fgE.Item(10, 5) = fgE.Item(6, 5) + fgE.Item(7, 5) - fgE.Item(8, 5) - fgE.Item(9, 5) 'Steuerwert des BV(40)

            ' Row 10 relative to row 7, capped at 1, or 1 when row 7 is not positive; unlike the
            ' 2008 variant it scales NS2aw in row 32.
            If fgE.Item(7, 5) > 0 Then
                Schuldfaktor = fgE.Item(10, 5) / fgE.Item(7, 5)
            Else
                Schuldfaktor = 1
            End If
            If Schuldfaktor > 1 Then Schuldfaktor = 1
            fgE.Item(17, 5) = EF * IV1a.Value
            fgE.Item(20, 5) = EF * SV1a.Value
            fgE.Item(21, 5) = EF * SV2a.Value
            fgE.Item(22, 5) = EF * SV3a.Value

            ' Same split as in the 2008 variant, but the shared cap and the cap on SV2a are 10300
            ' instead of 12000.
            If steuerklasse > 1 And fallindex <> 15 Then
                hi1 = EF * (SV2a.Value + SV3a.Value)
                If hi1 > 10300 Then
                    fgE.Item(23, 5) = 10300
                Else
                    fgE.Item(23, 5) = hi1
                End If
            Else
                If EF * SV2a.Value > 10300 Then
                    hi2 = 10300
                Else
                    hi2 = EF * SV2a.Value
                End If
                If EF * SV3a.Value > 41000 Then
                    hi3 = 41000
                Else
                    hi3 = EF * SV3a.Value
                End If
                fgE.Item(23, 5) = hi2 + hi3
            End If

            fgE.Item(24, 5) = fgE.Item(20, 5) + fgE.Item(21, 5) + fgE.Item(22, 5) - fgE.Item(23, 5)

            fgE.Item(31, 5) = EF * NS1aw
            fgE.Item(32, 5) = EF * Schuldfaktor * NS2aw 'Verpflichtungen aus Ruhens- oder Altenteilsleistungen.
            fgE.Item(33, 5) = EF * NS3aw 'Verpflichtungen aus Ruhens- oder Altenteilsleistungen.
            If c5b.SelectedIndex = 0 Then
                If EF * NS4aw < EF * 10300 Then
                    fgE.Item(34, 5) = EF * 10300
                Else
                    fgE.Item(34, 5) = EF * NS4aw
                End If
            Else
                fgE.Item(34, 5) = 0
            End If

            'Versorgungsleistungen + Steuerkorrekturpauschale
            fgE.Item(35, 5) = fgE.Item(31, 5) + fgE.Item(32, 5) + fgE.Item(33, 5) + fgE.Item(34, 5)

            'Übernahmegewinn----
            fgE.Item(36, 5) = fgE.Item(10, 5) + fgE.Item(17, 5) + fgE.Item(24, 5) - fgE.Item(35, 5)

            ' As in the 2008 variant, rows 9 and 11 have no part here; the sum starts from row 10.
            Erwerb = CDbl(fgE.Item(36, 5))    'Steuerpflichtiger Erwerb

        Catch
            TTs.Text = fehlertext
        End Try
    End Sub

    ''' <summary>
    ''' Copies allowances, class, rate and tax from form fields into rows 37 to 45 of column ind, so
    ''' it must run after those fields are set. The only calculation is row 46, the tax in row 44
    ''' less the relief in row 45.
    ''' </summary>
    Private Sub Steuerdarstellung2008(ByVal ind As Integer)

        Try

            fgE.Item(37, ind) = Freibetrag16
            fgE.Item(38, ind) = Freibetrag17
            fgE.Item(39, ind) = anrVersorg
            fgE.Item(40, ind) = Zugewinnausgleich.Value
            fgE.Item(41, ind) = BGL
            fgE.Item(42, ind) = steuerklasse
            ' Row 43 holds text, e.g. a Steuersatz of 19 shows as "19 %".
            fgE.Item(43, ind) = CStr(Steuersatz) & " %"
            fgE.Item(44, ind) = ErbSteuer
            fgE.Item(45, ind) = Entlastung19a
            fgE.Item(46, ind) = fgE.Item(44, ind) - fgE.Item(45, ind)

        Catch
            TTs.Text = fehlertext
        End Try
    End Sub

End Class
