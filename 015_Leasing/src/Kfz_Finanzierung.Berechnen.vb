' Handles the Berechnen button by building dated cash-flow schedules for two financing offers in
' fg_H and fg_B, deriving an effective rate for each, and merging both into fg_D as offer H minus
' offer B to get a comparison rate. Each schedule starts with the acquisition cost as an outflow
' and the down payment, both on the first day of next month. The instalments after them are either
' read block by block from an entry grid (fgH or fgB) or derived from a flat-rate credit sum split
' into a first, a middle and a last part. Rows are appended through zahlungsreihe, and each grid
' is sorted by columns 1 and 5 before a rate is computed from it. The order of steps matters: fg_D
' is filled only after both schedules exist, and EffzinsAuto receives eff1 and eff2 from the two
' earlier effzinsglobal calls.
Imports System.Drawing.Imaging
Imports C1.C1Pdf
Imports C1.Win.C1FlexGrid

Partial Public Class Kfz_Finanzierung
    Inherits System.Windows.Forms.Form


#Region "Berechnen"

    ''' <summary>
    ''' The whole calculation runs in one pass inside a single Try, so any exception ends it at the
    ''' Catch, and einblenden is then not reached.
    ''' </summary>
    Private Sub Berechnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Berechnen.Click

        Try

            TabA.Focus()
            TabA.SelectedIndex = 0
            Nebenrechnung_1()
            Nebenrechnung_2()
            Nebenrechnung_3()
            
            ' Kopfzeile is set before the input check, so it changes even when datok later turns
            ' out False.
            Kopfzeile = "Ratensparen - Endkapital" & Programmname & Space(5) & Dateiname

            Dim ratentemp As Double
            Dim kreditsumme As Double
            Dim Raten1to99 As Double
            Dim Raten4bis100 As Double
            Dim letzterate As Double
            Dim rateH As Double
            Dim ratenzahlweiseH As Double

            Call Eingabedaten()
            Call datcheck()


            ' datok, tested right after Eingabedaten and datcheck, decides the branch: when it is
            ' False no grid is touched, and only the cursor is reset and ausblenden is called.
            If datok = False Then

                Me.Cursor = Cursors.Default
                Call ausblenden()

            Else

                ' All six result grids are emptied and column 1 is typed as DateTime, so the later
                ' ascending sort on column 1 orders the rows by date rather than as text.
                fg_H.Clear()
                fg_B.Clear()
                fg_D.Clear()
                fg_EffH.Clear()
                fg_EFFB.Clear()
                fg_EffD.Clear()
                fg_H.Cols(1).DataType = GetType(System.DateTime)
                fg_B.Cols(1).DataType = GetType(System.DateTime)
                fg_D.Cols(1).DataType = GetType(System.DateTime)
                fg_EffH.Cols(1).DataType = GetType(System.DateTime)
                fg_EFFB.Cols(1).DataType = GetType(System.DateTime)
                fg_EffD.Cols(1).DataType = GetType(System.DateTime)


                Dim DatumAnfang As Date
                Dim DatumAnfang2 As Date
                Dim startzahl As Byte = 1
                Dim rateanfang As Integer = 1

                Dim teiler As Double = 1

                ' The schedule starts on day 1 of the month after today. In December, DateAdd has
                ' already moved into January of the next year, so the year is taken from the
                ' shifted date.
                DatumAnfang = DateAdd(DateInterval.Month, 1, Today)
                ' The date is rebuilt as text in day.month.year order and turned back into a Date
                ' by implicit conversion.
                DatumAnfang = "01." & Month(DatumAnfang) & "." & Year(DatumAnfang)


                startzahl = 1

                ' Index 0 takes the instalments from the entry grid fgH. Any other index derives
                ' them from Kreditbedarf, zins, BebGeb and Ratenzahl.
                If Combo1.SelectedIndex = 0 Then ' Kreditbeträge sind Zahlungen

                    ' Bearbeitungsgebühr ist nicht zu berücksichtigen

                    'Anschaffungskosten
                    Call zahlungsreihe(fg_H, DatumAnfang, -AK.Value, "Anschaffungskosten", 1, 1, 1, 1, 0, 0, 0, 0, DatumAnfang, startzahl, False, rateanfang, 1, 1, 0)
                    ' Before each later series, rateanfang is set to the grid's current row count,
                    ' which is passed on to zahlungsreihe.
                    rateanfang = fg_H.Rows.Count

                    'Anzahlung
                    Call zahlungsreihe(fg_H, DatumAnfang, Anzahlung.Value, "Anzahlung", 1, 1, 1, 1, 0, 0, 0, 0, DatumAnfang, startzahl, False, rateanfang, 2, 1, 0)

                    ' With index 1 the first instalment falls on the same date as the acquisition
                    ' cost and the down payment. Any other index moves it one payment interval
                    ' later.
                    If Combo8.SelectedIndex = 1 Then  'gleich nachschüssig
                        DatumAnfang = DatumAnfang
                    Else
                        ' Combo7.SelectedIndex + 1 is the number of months between instalments, so
                        ' index 0 gives monthly payments and index 2 gives one payment every three
                        ' months.
                        DatumAnfang = DateAdd(DateInterval.Month, Combo7.SelectedIndex + 1, DatumAnfang)
                    End If

                    ' Each fgH row is a block of equal instalments: columns 1 and 2 bound an
                    ' inclusive range of instalment numbers and column 3 holds the amount. The
                    ' loop stops at the first row whose column 1 is empty.
                    For i = 1 To fgH.Rows.Count - 1
                        If fgH(i, 1) = "" Then Exit For
                        rateanfang = fg_H.Rows.Count
                        ' A row with 4 and 12 in columns 1 and 2 yields 1 + 12 - 4 = 9
                        ' instalments, each of column 3's amount.
                        Call zahlungsreihe(fg_H, DatumAnfang, fgH(i, 3), "Rate", 1 + fgH(i, 2) - fgH(i, 1), Combo7.SelectedIndex + 1, 1, 1, 0, 0, rateH, ratenzahlweiseH, 0, startzahl, False, rateanfang, 3, 1, 0)
                        ' Blocks are laid end to end. With a two-month interval those 9
                        ' instalments span 18 months, so the next block starts 18 months after
                        ' this one.
                        hi1 = (1 + CInt(fgH(i, 2)) - CInt(fgH(i, 1))) * (Combo7.SelectedIndex + 1)
                        DatumAnfang = DateAdd(DateInterval.Month, hi1, DatumAnfang)
                    Next

                Else

                    ' combo3 index 0 uses zins as the rate per instalment. Any other index treats
                    ' it as yearly and divides it by 12.
                    Dim zinsprozent As Double

                    'Effektivzinssatz umwandeln
                    If combo3.SelectedIndex = 0 Then zinsprozent = zins.Value Else zinsprozent = zins.Value / 12

                    ' The credit sum adds flat interest on the full loan for every instalment plus
                    ' a one-off fee. With Kreditbedarf 10000, a yearly 6 (0.5 per instalment), 24
                    ' instalments and a fee of 2, this is 10000 + 1200 + 200 = 11400.
                    kreditsumme = Kreditbedarf.Value + (zinsprozent / 100 * Ratenzahl.Value * Kreditbedarf.Value) + (Kreditbedarf.Value * BebGeb.Value) / 100
                    Call runden(kreditsumme, 2)

                    ' The base instalment is the credit sum split evenly and rounded to cents:
                    ' 11400 / 24 gives 475.00. The Combo4 mode then decides which instalment
                    ' absorbs the rounding difference.
                    ratentemp = kreditsumme / Ratenzahl.Value
                    Call runden(ratentemp, 2)
                    ' Raten1to99 is the first instalment, Raten4bis100 each middle instalment and
                    ' letzterate the last one, matching the three zahlungsreihe calls further
                    ' down.
                    Select Case Combo4.SelectedIndex

                        ' Exact mode: every instalment is the rounded base, and the last one takes
                        ' the cent difference. With 11800 over 36, the base is 327.78 and the last
                        ' is 11800 - 35 × 327.78 = 327.70.
                        Case 0
                            Raten1to99 = ratentemp
                            Raten4bis100 = ratentemp
                            letzterate = kreditsumme - (Ratenzahl.Value - 1) * ratentemp
                            Call runden(letzterate, 2)

                        Case 1
                            ' Rounds up to the next multiple of teiler (1, so whole currency
                            ' units); a ratentemp that is already whole stays, so 475.00 stays 475
                            ' and 475.40 becomes 476. The first instalment takes the remainder.
                            hi1 = teiler * Math.Ceiling(ratentemp / teiler)

                            Raten4bis100 = hi1
                            letzterate = hi1
                            Raten1to99 = kreditsumme - (Ratenzahl.Value - 1) * hi1
                            Call runden(Raten1to99, 2)
                            ' If rounding pushes the balancing instalment below zero, the status
                            ' text explains why, the results are hidden and nothing is built.
                            If Raten1to99 < 0 Then
                                datok = False
                                TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                                TTs.Text = "Keine zulässige Rundung der Raten. Mindestens eine Rate wird dabei negativ."
                                Me.Cursor = Cursors.Default
                                Call ausblenden()
                                Exit Sub
                            End If

                        ' Rounds toward zero to whole units and lets the first instalment take the
                        ' remainder. With 11800 over 36, 327.78 becomes 327 and the first
                        ' instalment is 11800 - 35 × 327 = 355.
                        Case 2
                            hi1 = teiler * Fix(ratentemp / teiler)

                            Raten4bis100 = hi1
                            letzterate = hi1
                            Raten1to99 = kreditsumme - (Ratenzahl.Value - 1) * hi1
                            Call runden(Raten1to99, 2)
                            If Raten1to99 < 0 Then
                                datok = False
                                TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                                TTs.Text = "Keine zulässige Rundung der Raten. Mindestens eine Rate wird dabei negativ."
                            End If

                        ' Rounds up, but lets the last instalment absorb the difference: 327.78
                        ' becomes 328 and the last is 11800 - 35 × 328 = 320. If that last amount
                        ' would be negative, the run stops in the same way as in case 1.
                        Case 3
                            hi1 = teiler * Math.Ceiling(ratentemp / teiler)
                            Raten1to99 = hi1
                            Raten4bis100 = hi1
                            letzterate = kreditsumme - (Ratenzahl.Value - 1) * hi1
                            Call runden(letzterate, 2)
                            If letzterate < 0 Then
                                datok = False
                                TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                                TTs.Text = "Keine zulässige Rundung der Raten. Mindestens eine Rate wird dabei negativ."
                                Me.Cursor = Cursors.Default
                                Call ausblenden()
                                Exit Sub
                            End If

                        ' Rounds toward zero, and the last instalment takes the remainder: 327.78
                        ' becomes 327 and the last is 11800 - 35 × 327 = 355.
                        Case 4
                            hi1 = teiler * Fix(ratentemp / teiler)
                            Raten1to99 = hi1
                            Raten4bis100 = hi1
                            letzterate = kreditsumme - (Ratenzahl.Value - 1) * hi1
                            Call runden(letzterate, 2)
                            If letzterate < 0 Then
                                datok = False
                                TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                                TTs.Text = "Keine zulässige Rundung der Raten. Mindestens eine Rate wird dabei negativ."
                            End If

                    End Select
                    'Anschaffungskosten
                    Call zahlungsreihe(fg_H, DatumAnfang, -AK.Value, "Anschaffungskosten", 1, 1, 1, 1, 0, 0, 0, 0, DatumAnfang, startzahl, False, rateanfang, 1, 1, 0)
                    ' In this branch the acquisition cost and the down payment share the first
                    ' date in the same way as in the grid branch.
                    rateanfang = fg_H.Rows.Count

                    'Anzahlung
                    Call zahlungsreihe(fg_H, DatumAnfang, Anzahlung.Value, "Anzahlung", 1, 1, 1, 1, 0, 0, 0, 0, DatumAnfang, startzahl, False, rateanfang, 2, 1, 0)


                    If Combo8.SelectedIndex = 1 Then  'gleich nachschüssig
                        DatumAnfang = DatumAnfang
                    Else
                        DatumAnfang = DateAdd(DateInterval.Month, Combo7.SelectedIndex + 1, DatumAnfang)
                    End If

                    rateanfang = fg_H.Rows.Count
                    ' The first instalment is a single payment on the first instalment date.
                    Call zahlungsreihe(fg_H, DatumAnfang, Raten1to99, "Rate", 1, 1, 1, 1, 0, 0, 0, 0, DatumAnfang, startzahl, False, rateanfang, 3, 1, 0)

                    ' The middle block starts one interval after the first instalment.
                    DatumAnfang = DateAdd(DateInterval.Month, Combo7.SelectedIndex + 1, DatumAnfang)
                    rateanfang = fg_H.Rows.Count

                    ' DatumAnfang2 is the date of the last middle instalment. The middle block has
                    ' Ratenzahl - 2 payments, so it ends Ratenzahl - 3 intervals after its start:
                    ' with 36 monthly instalments, the first falls in month 0 and the middle ones
                    ' in months 1 to 34.
                    DatumAnfang2 = DateAdd(DateInterval.Month, (Ratenzahl.Value - 3) * (Combo7.SelectedIndex + 1), DatumAnfang)
                    Call zahlungsreihe(fg_H, DatumAnfang, Raten4bis100, "Rate", Ratenzahl.Value - 2, 1, 1, 1, 0, 0, 0, 0, DatumAnfang2, startzahl, False, rateanfang, 3, 1, 0)

                    rateanfang = fg_H.Rows.Count
                    ' The last instalment comes one interval after DatumAnfang2, which is month 35
                    ' for 36 monthly instalments, giving 1 + 34 + 1 = 36 payments in all.
                    DatumAnfang = DateAdd(DateInterval.Month, Combo7.SelectedIndex + 1, DatumAnfang2)
                    Call zahlungsreihe(fg_H, DatumAnfang, letzterate, "Rate", 1, 1, 1, 1, 0, 0, 0, 0, DatumAnfang, startzahl, False, rateanfang, 3, 1, 0)

                End If

                ' UseColSort makes the sort follow each column's own Sort setting over columns 1
                ' to 5, so the rows end up by date and then by column 5 before effzinsglobal reads
                ' them.
                fg_H.Cols(1).Sort = SortFlags.Ascending
                fg_H.Cols(5).Sort = SortFlags.Ascending
                fg_H.Sort(SortFlags.UseColSort, 1, 5)
                ' eff1 and existiert are read right after this call to show either the rate or
                ' "--". fg_EffH and the index fgVW(1, 1) are handed over with them.
                Call effzinsglobal(fg_H, fgVW(1, 1), fg_EffH, eff1, existiert)

                If existiert = True Then
                    ' The rate is shown with five decimal places and a trailing percent sign.
                    H_effzins.Value = Format(eff1, "##,##0.00000") & " %"
                Else
                    H_effzins.Value = "--"
                End If


                ' The settings combo is set to the same index that was passed to effzinsglobal, so
                ' its text can name the method in both Effektivzins labels. Label55 further down
                ' relies on this assignment.
                Verwaltung.ComboV1.SelectedIndex = fgVW(1, 1)
                Label47.Text = "Effektivzins (" & Verwaltung.ComboV1.Text & ")"


                H_Anzahlung.Value = Anzahlung.Value
                hi1 = 0
                ' The sum starts at row 3, so the code relies on the acquisition cost and down
                ' payment rows sorting into rows 1 and 2 and staying out of the instalment total.
                For i = 3 To fg_H.Rows.Count - 1
                    hi1 = hi1 + fg_H(i, 4)
                Next

                H_Gesamtraten.Value = hi1
                ' For example, a down payment of 2000 with instalments totalling 11800 gives total
                ' costs of 13800.
                H_Gesamtkosten.Value = H_Gesamtraten.Value + H_Anzahlung.Value


                Call ergebnisdarstellung()

                ' The start date is recomputed from today, so offer B begins on the same
                ' first-of-next-month date no matter where offer H ended.
                DatumAnfang = DateAdd(DateInterval.Month, 1, Today)
                DatumAnfang = "01." & Month(DatumAnfang) & "." & Year(DatumAnfang)

                'Nun Einlagen aufzeichnen

                startzahl = 1
                rateanfang = 1

                'Ratensparen 2 (Einlagen)
                If Combo1B.SelectedIndex = 0 Then  ' Endkapital

                    'Anschaffungskosten
                    Call zahlungsreihe(fg_B, DatumAnfang, -AK_B.Value, "Anschaffungskosten", 1, 1, 1, 1, 0, 0, 0, 0, DatumAnfang, startzahl, False, rateanfang, 1, 1, 0)
                    ' Offer B is laid out exactly like offer H, but from its own _B controls and
                    ' grids.
                    rateanfang = fg_B.Rows.Count

                    'Anzahlung
                    Call zahlungsreihe(fg_B, DatumAnfang, Anzahlung_B.Value, "Anzahlung", 1, 1, 1, 1, 0, 0, 0, 0, DatumAnfang, startzahl, False, rateanfang, 2, 1, 0)

                    ' Combo8b and Combo7b play the same roles for offer B that Combo8 and Combo7
                    ' play for offer H.
                    If Combo8b.SelectedIndex = 1 Then  'gleich nachschüssig
                        DatumAnfang = DatumAnfang
                    Else
                        DatumAnfang = DateAdd(DateInterval.Month, Combo7b.SelectedIndex + 1, DatumAnfang)
                    End If

                    'ratenzahlung
                    For i = 1 To fgB.Rows.Count - 1
                        ' This uses the same block layout as fgH, with Combo7b giving the months
                        ' between instalments.
                        If fgB(i, 1) = "" Then Exit For
                        rateanfang = fg_B.Rows.Count
                        Call zahlungsreihe(fg_B, DatumAnfang, fgB(i, 3), "Rate", 1 + fgB(i, 2) - fgB(i, 1), Combo7b.SelectedIndex + 1, 1, 1, 0, 0, rateH, ratenzahlweiseH, 0, startzahl, False, rateanfang, 3, 1, 0)
                        hi1 = (1 + CInt(fgB(i, 2)) - CInt(fgB(i, 1))) * (Combo7b.SelectedIndex + 1)
                        DatumAnfang = DateAdd(DateInterval.Month, hi1, DatumAnfang)
                    Next

                Else  ' Kreditbeträge / Raten

                    ' This branch repeats offer H's credit-sum and rounding logic with Combo3b,
                    ' Combo4b and the _B inputs, so a change to one branch must be mirrored in the
                    ' other.
                    Dim zinsprozent As Double
                    'Effektivzinssatz umwandeln
                    If Combo3b.SelectedIndex = 0 Then zinsprozent = zins_B.Value Else zinsprozent = zins_B.Value / 12

                    kreditsumme = Kreditbedarf_B.Value + (zinsprozent / 100 * Ratenzahl_B.Value * Kreditbedarf_B.Value) + (Kreditbedarf_B.Value * BebGeb_B.Value) / 100
                    Call runden(kreditsumme, 2)

                    ratentemp = kreditsumme / Ratenzahl_B.Value
                    Call runden(ratentemp, 2)
                    ' The Combo4b cases use the same rounding rules and worked numbers as Combo4
                    ' above.
                    Select Case Combo4b.SelectedIndex

                        Case 0
                            Raten1to99 = ratentemp
                            Raten4bis100 = ratentemp
                            letzterate = kreditsumme - (Ratenzahl_B.Value - 1) * ratentemp
                            Call runden(letzterate, 2)

                        Case 1
                            hi1 = teiler * Math.Ceiling(ratentemp / teiler)
                            Raten4bis100 = hi1
                            letzterate = hi1
                            Raten1to99 = kreditsumme - (Ratenzahl_B.Value - 1) * hi1
                            Call runden(Raten1to99, 2)
                            If Raten1to99 < 0 Then
                                datok = False
                                TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                                TTs.Text = "Keine zulässige Rundung der Raten. Mindestens eine Rate wird dabei negativ."
                                Me.Cursor = Cursors.Default
                                Call ausblenden()
                                Exit Sub
                            End If

                        Case 2
                            hi1 = teiler * Fix(ratentemp / teiler)
                            Raten4bis100 = hi1
                            letzterate = hi1
                            Raten1to99 = kreditsumme - (Ratenzahl_B.Value - 1) * hi1
                            Call runden(Raten1to99, 2)

                            If Raten1to99 < 0 Then
                                datok = False
                                TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                                TTs.Text = "Keine zulässige Rundung der Raten. Mindestens eine Rate wird dabei negativ."
                            End If

                        Case 3
                            hi1 = teiler * Math.Ceiling(ratentemp / teiler)
                            Raten1to99 = hi1
                            Raten4bis100 = hi1
                            letzterate = kreditsumme - (Ratenzahl_B.Value - 1) * hi1
                            Call runden(letzterate, 2)
                            If letzterate < 0 Then
                                datok = False
                                TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                                TTs.Text = "Keine zulässige Rundung der Raten. Mindestens eine Rate wird dabei negativ."
                                Me.Cursor = Cursors.Default
                                Call ausblenden()
                                Exit Sub
                            End If

                        Case 4
                            hi1 = teiler * Fix(ratentemp / teiler)
                            Raten1to99 = hi1
                            Raten4bis100 = hi1
                            letzterate = kreditsumme - (Ratenzahl_B.Value - 1) * hi1
                            Call runden(letzterate, 2)
                            If letzterate < 0 Then
                                datok = False
                                TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                                TTs.Text = "Keine zulässige Rundung der Raten. Mindestens eine Rate wird dabei negativ."
                            End If

                    End Select

                    'Anschaffungskosten
                    Call zahlungsreihe(fg_B, DatumAnfang, -AK_B.Value, "Anschaffungskosten", 1, 1, 1, 1, 0, 0, 0, 0, DatumAnfang, startzahl, False, rateanfang, 1, 1, 0)
                    rateanfang = fg_B.Rows.Count

                    'Anzahlung
                    Call zahlungsreihe(fg_B, DatumAnfang, Anzahlung_B.Value, "Anzahlung", 1, 1, 1, 1, 0, 0, 0, 0, DatumAnfang, startzahl, False, rateanfang, 2, 1, 0)


                    If Combo8b.SelectedIndex = 1 Then  'gleich nachschüssig
                        DatumAnfang = DatumAnfang
                    Else

                        DatumAnfang = DateAdd(DateInterval.Month, Combo7b.SelectedIndex + 1, DatumAnfang)
                    End If


                    rateanfang = fg_B.Rows.Count
                    Call zahlungsreihe(fg_B, DatumAnfang, Raten1to99, "Rate", 1, 1, 1, 1, 0, 0, 0, 0, DatumAnfang, startzahl, False, rateanfang, 3, 1, 0)

                    DatumAnfang = DateAdd(DateInterval.Month, Combo7b.SelectedIndex + 1, DatumAnfang)
                    rateanfang = fg_B.Rows.Count


                    ' This uses the same first, middle and last date arithmetic as offer H, with
                    ' Combo7b's interval.
                    DatumAnfang2 = DateAdd(DateInterval.Month, (Ratenzahl_B.Value - 3) * (Combo7b.SelectedIndex + 1), DatumAnfang)
                    Call zahlungsreihe(fg_B, DatumAnfang, Raten4bis100, "Rate", Ratenzahl_B.Value - 2, 1, 1, 1, 0, 0, 0, 0, DatumAnfang2, startzahl, False, rateanfang, 3, 1, 0)

                    rateanfang = fg_B.Rows.Count

                    DatumAnfang = DateAdd(DateInterval.Month, Combo7b.SelectedIndex + 1, DatumAnfang2)
                    Call zahlungsreihe(fg_B, DatumAnfang, letzterate, "Rate", 1, 1, 1, 1, 0, 0, 0, 0, DatumAnfang, startzahl, False, rateanfang, 3, 1, 0)

                End If


                fg_B.Cols(1).Sort = SortFlags.Ascending
                fg_B.Cols(5).Sort = SortFlags.Ascending
                fg_B.Sort(SortFlags.UseColSort, 1, 5)
                ' eff2 is kept as well, because EffzinsAuto receives it together with eff1 further
                ' down.
                Call effzinsglobal(fg_B, fgVW(1, 1), fg_EFFB, eff2, existiert)


                If existiert = True Then
                    B_Effzins.Value = Format(eff2, "##,##0.00000") & " %"
                Else
                    B_Effzins.Value = "--"
                End If

                ' This reuses the method name that was set on ComboV1 for offer H.
                Label55.Text = "Effektivzins (" & Verwaltung.ComboV1.Text & ")"

                B_Anzahlung.Value = Anzahlung_B.Value
                hi1 = 0
                ' As for offer H, the sum skips rows 1 and 2 of the sorted grid.
                For i = 3 To fg_B.Rows.Count - 1
                    hi1 = hi1 + fg_B(i, 4)
                Next

                B_Gesamtraten.Value = hi1
                B_Gesamtkosten.Value = B_Gesamtraten.Value + B_Anzahlung.Value

                '''''' für Auswertung

                fg_D.Rows.Count = fg_H.Rows.Count + fg_B.Rows.Count - 1
                ' fg_D holds both schedules stacked under a single shared header row, which is why
                ' its row count is H + B - 1. Its columns follow fg_H.
                fg_D.Cols.Count = fg_H.Cols.Count


                ' Offer H's rows are copied unchanged from row 1 onward.
                For i = 1 To fg_H.Rows.Count - 1
                    For j = 1 To fg_H.Cols.Count - 1
                        fg_D(i, j) = fg_H(i, j)
                    Next
                Next

                ' rateanfang2 is the offset that puts B's row 1 right after H's last row. If fg_H
                ' has 40 rows including the header, B's row 1 lands in row 40.
                Dim rateanfang2 As Integer = fg_H.Rows.Count - 1


                For i = 1 To fg_B.Rows.Count - 1

                    fg_D(i + rateanfang2, 1) = fg_B(i, 1)
                    ' Columns 2 to 4 of offer B are negated, so fg_D holds offer H minus offer B
                    ' as one cash-flow series. Column 1 and columns 5 to 8 are copied unchanged.
                    fg_D(i + rateanfang2, 2) = -fg_B(i, 2)
                    fg_D(i + rateanfang2, 3) = -fg_B(i, 3)
                    fg_D(i + rateanfang2, 4) = -fg_B(i, 4)
                    fg_D(i + rateanfang2, 5) = fg_B(i, 5)
                    fg_D(i + rateanfang2, 6) = fg_B(i, 6)
                    fg_D(i + rateanfang2, 7) = fg_B(i, 7)
                    fg_D(i + rateanfang2, 8) = fg_B(i, 8)

                Next

                ' The merged grid is sorted again so that the rows of both offers interleave by
                ' date and column 5.
                fg_D.Cols(1).Sort = SortFlags.Ascending
                fg_D.Cols(5).Sort = SortFlags.Ascending
                fg_D.Sort(SortFlags.UseColSort, 1, 5)

                ' fg_EffD is given as many rows as fg_D before EffzinsAuto is called with it.
                fg_EffD.Rows.Count = fg_D.Rows.Count

                ' EffzinsAuto receives both single-offer rates and the merged series. Afterwards
                ' effektivzins, existiert and Meldetext are read for the display and the note
                ' text.
                Call EffzinsAuto(fg_D, eff1, eff2, effektivzins, Meldetext, existiert, fg_EffD, empfehlung)


                If existiert = True Then
                    D_Effzins.Value = Format(effektivzins, "##,##0.00000") & " %"
                Else
                    D_Effzins.Value = "--"
                End If


                ' The results are shown only here, after every grid and value has been set.
                Call einblenden()
                Combo5.SelectedIndex = 0
                Hinweis.Text = Meldetext

            End If

        Catch ex As Exception
            ' Any exception ends the run here with just its message, for example when a grid cell
            ' cannot be converted by CInt.
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

#End Region


End Class
