' Builds the payment series of a life annuity for one or two persons and values each change in the
' annual amount as of the valuation date, with one result row per change in the fgB grid. A
' life-table factor for each person's age comes from a table routine chosen by the valuation year,
' and Anlage9a supplies deferral factors. Optional minimum- and maximum-term factors bound the
' value of each row. Module1.Zahlungsreihe first fills a scratch grid with one row per payment,
' and that grid is then reduced to its changes. Shared form fields such as Tage, enddatum and
' Barwert_Ergebnis are overwritten along the way, and Barwert_Ergebnis ends up holding the
' cumulative total.
Imports C1.C1Pdf
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Partial Public Class BewGLeibrente
    Inherits System.Windows.Forms.Form

    Private Sub zahlungsreihe_AltBewG()
        Dim fg As New C1.Win.C1FlexGrid.C1FlexGrid
        ' Module1.Zahlungsreihe fills this scratch grid, and the loop below walks every row after
        ' the header.
        fg.Rows.Count = 1391
        fg.Cols.Count = 20

        Dim endgeprueft As String
        Dim laufbeginnneu As String
        Dim barwert, BW_Mindestlaufzeit, BW_Hoechstlaufzeit As Double

        Dim TafelfaktorA, TafelfaktorB As Double
        Dim Anzahl As Integer
        Dim AnzahlDynamisierung As Integer
        Dim Delta2 As Double
        Dim Delta As Double
        Dim Maxsparrate As Double
        Dim Minsparrate As Double

        Dim Faktor1, Faktor2, Faktor3 As Double
        Dim Monate, Jahre, Rest As Integer
        Dim Richtung As Short

        Dim aa As Byte
        Dim nn As Integer
        Try
            ' Age is the number of whole 360-day years in the day count from birth to the
            ' valuation date, e.g. 16,250 days gives Fix(45.14) = 45.
            Call ZinstagePANGV(Gebdatum1.Value, Stichtag.Value, Tage)
            Alt1 = Fix(Tage / 360)
            ' The table routine is picked by the valuation year: one routine for each year in the
            ' early range, a shared one for a three-year span, and the last for all later years;
            ' only the oldest routine leaves Restlebenserwartung unfilled.
            If Year(Stichtag.Value) < 2009 Then
                Call Anlage9(Alt1, combo1.SelectedIndex + 1, TafelfaktorA, tabellenname, tabellennameKurz)
            ElseIf Year(Stichtag.Value) = 2009 Then
                Call Anlage9_2009(Alt1, combo1.SelectedIndex + 1, TafelfaktorA, Restlebenserwartung, tabellenname, tabellennameKurz)
            ElseIf Year(Stichtag.Value) = 2010 Then
                Call Anlage9_2010(Alt1, combo1.SelectedIndex + 1, TafelfaktorA, Restlebenserwartung, tabellenname, tabellennameKurz)
            ElseIf Year(Stichtag.Value) = 2011 Then
                Call Anlage9_2011(Alt1, combo1.SelectedIndex + 1, TafelfaktorA, Restlebenserwartung, tabellenname, tabellennameKurz)
            ElseIf Year(Stichtag.Value) = 2012 Then
                Call Anlage9_2012(Alt1, combo1.SelectedIndex + 1, TafelfaktorA, Restlebenserwartung, tabellenname, tabellennameKurz)
            ElseIf Year(Stichtag.Value) >= 2013 And Year(Stichtag.Value) <= 2015 Then
                Call Anlage9_2013(Alt1, combo1.SelectedIndex + 1, TafelfaktorA, Restlebenserwartung, tabellenname, tabellennameKurz)
            Else
                Call Anlage9_2016(Alt1, combo1.SelectedIndex + 1, TafelfaktorA, Restlebenserwartung, tabellenname, tabellennameKurz)
            End If
            ' A second person is valued only when check1 is set; its factor goes into
            ' TafelfaktorB, which otherwise stays 0.
            If check1.Checked = True Then
                Call ZinstagePANGV(Gebdatum2.Value, Stichtag.Value, Tage)
                Alt2 = Fix(Tage / 360)
                If Year(Stichtag.Value) < 2009 Then
                    Call Anlage9(Alt2, combo3.SelectedIndex + 1, TafelfaktorB, tabellenname, tabellennameKurz)
                ElseIf Year(Stichtag.Value) = 2009 Then
                    Call Anlage9_2009(Alt2, combo3.SelectedIndex + 1, TafelfaktorB, Restlebenserwartung, tabellenname, tabellennameKurz)
                ElseIf Year(Stichtag.Value) = 2010 Then
                    Call Anlage9_2010(Alt2, combo3.SelectedIndex + 1, TafelfaktorB, Restlebenserwartung, tabellenname, tabellennameKurz)
                ElseIf Year(Stichtag.Value) = 2011 Then
                    Call Anlage9_2011(Alt2, combo3.SelectedIndex + 1, TafelfaktorB, Restlebenserwartung, tabellenname, tabellennameKurz)
                ElseIf Year(Stichtag.Value) = 2012 Then
                    Call Anlage9_2012(Alt2, combo3.SelectedIndex + 1, TafelfaktorB, Restlebenserwartung, tabellenname, tabellennameKurz)
                ElseIf Year(Stichtag.Value) >= 2013 And Year(Stichtag.Value) <= 2015 Then
                    Call Anlage9_2013(Alt2, combo3.SelectedIndex + 1, TafelfaktorB, Restlebenserwartung, tabellenname, tabellennameKurz)
                Else
                    Call Anlage9_2016(Alt2, combo3.SelectedIndex + 1, TafelfaktorB, Restlebenserwartung, tabellenname, tabellennameKurz)
                End If
            End If
            ' The series ends 1380 months (115 years) after the earlier of the two birth dates, or
            ' after the first birth date when only one person is valued.
            If check1.Checked = False Then
                enddatum = DateAdd("m", 1380, Gebdatum1.Value)
            ElseIf Gebdatum1.Value < Gebdatum2.Value Then
                enddatum = DateAdd("m", 1380, Gebdatum1.Value)
            Else
                enddatum = DateAdd("m", 1380, Gebdatum2.Value)
            End If
            'Mindest- und Höchstlaufzeit
            If check3.Checked = True Then
                ' AufschubundLaufbeginn aligns the maximum-term date into endgeprueft. The day
                ' count to it, plus one, is split into whole 360-day blocks (Monate), whole 30-day
                ' blocks (Jahre) and leftover days (Rest) for Anlage9a, e.g. 800 days become 801,
                ' then Monate 2, Jahre 2, Rest 21.
                Call AufschubundLaufbeginn(1, Stichtag.Value, Datum1.Value, Abstand, Höchstdatum.Value, laufbeginnneu, endgeprueft)
                Call ZinstagePANGV(Stichtag.Value, endgeprueft, Tage)
                Tage = Tage + 1
                Monate = Fix(Tage / 360)
                Tage = Tage - (Monate * 360)
                Jahre = Fix(Tage / 30)
                Rest = Tage - (Jahre * 30)
                Call Anlage9a(Monate, Jahre, Rest, Faktor2)
            End If
            If check2.Checked = True Then
                ' The same split for the minimum-term date gives Faktor3; when check2 or check3 is
                ' off, its factor stays 0 and is not used in choosing the value.
                Call AufschubundLaufbeginn(1, Stichtag.Value, Datum1.Value, Abstand, Mindestdatum.Value, laufbeginnneu, endgeprueft)
                Call ZinstagePANGV(Stichtag.Value, endgeprueft, Tage)
                Tage = Tage + 1
                Monate = Fix(Tage / 360)
                Tage = Tage - (Monate * 360)
                Jahre = Fix(Tage / 30)
                Rest = Tage - (Jahre * 30)
                Call Anlage9a(Monate, Jahre, Rest, Faktor3)
            End If

            nn = 1
            If check7.Checked = True Then
                AnzahlDynamisierung = DynAnz.Value
            Else
                AnzahlDynamisierung = 0
            End If
            ' aa hands check8 to Module1.Zahlungsreihe as 1 or 0.
            If check8.Checked = True Then
                aa = 1
            Else
                aa = 0
            End If
            ' Without check4 the step inputs are zeroed, and the rate bounds are set to plus and
            ' minus 99999999999 as far-off limits.
            If check4.Checked = True Then
                Anzahl = Me.Anzahl.Value
                Delta = Me.Delta.Value
                Delta2 = Me.Delta2.Value
                If check7.Checked = True Then
                    AnzahlDynamisierung = DynAnz.Value
                Else
                    AnzahlDynamisierung = 0
                End If
                If check6.Checked = True Then
                    Maxsparrate = Me.Maxsparrate.Value
                Else
                    Maxsparrate = 99999999999
                End If
                If check5.Checked = True Then
                    Minsparrate = Me.Minsparrate.Value
                Else
                    Minsparrate = -99999999999
                End If
            Else
                Anzahl = 0
                Delta = 0
                Delta2 = 0
                AnzahlDynamisierung = 0
                Maxsparrate = 99999999999
                Minsparrate = -99999999999
            End If


            nn = 1
            ' Fills fg from Datum1 with Leibrentenbetrag at payment interval combo2.SelectedIndex
            ' + 1 up to enddatum; the loop below reads each payment date from column 1 and each
            ' amount from column 4.
            Call Module1.Zahlungsreihe(fg, Datum1.Value, Leibrentenbetrag, "Rente", Anzahl, combo2.SelectedIndex + 1, 1, AnzahlDynamisierung, Delta2, Delta, Maxsparrate, Minsparrate, enddatum, aa, 0, nn, 1, 1, 0)

            ' Column 0 is hidden by width 0; columns 1 to 11 hold one row per change in the
            ' amount.
            fgB.Clear()
            fgB.Rows.Count = 1391
            fgB.Cols.Count = 12
            fgB(0, 1) = "Datum"
            fgB(0, 2) = "Jahresbetrag"
            fgB(0, 3) = "Veränderung"
            fgB(0, 4) = "Laufzeitbeginn"
            fgB(0, 5) = "Aufschubfaktor"
            fgB(0, 6) = "Barwert"
            fgB(0, 7) = "Rechenweg"
            fgB(0, 8) = "BW (Mindestlaufzeit)"
            fgB(0, 9) = "BW (Höchstlaufzeit)"
            fgB(0, 10) = "massgeblicher BW"
            fgB(0, 11) = "kumul. Barwert"
            fgB.Rows(0).TextAlign = TextAlignEnum.CenterCenter
            fgB.Cols(0).Width = 0
            fgB.Cols(1).Width = 70
            fgB.Cols(2).Width = 80
            fgB.Cols(3).Width = 80
            fgB.Cols(4).Width = 80
            fgB.Cols(5).Width = 80
            fgB.Cols(6).Width = 80
            fgB.Cols(7).Width = 280
            fgB.Cols(8).Width = 110
            fgB.Cols(9).Width = 110
            fgB.Cols(10).Width = 100
            fgB.Cols(11).Width = 100
            fgB.Width = 975
            j = 0
            ' A result row is written for the first payment and again whenever the column-4 amount
            ' differs from the previous payment, so each row stands for one step in the amount; j
            ' counts these rows.
            For i = 1 To fg.Rows.Count - 1
                If i = 1 Or fg(i, 4) <> fg(i - 1, 4) Then
                    j = j + 1
                    fgB(j, 1) = fg(i, 1)
                    ' Annualises the per-payment amount with 12 divided by the interval index plus
                    ' one, e.g. index 2 gives 12/3 = 4, so 250 per payment becomes 1,000 a year.
                    fgB(j, 2) = fg(i, 4) * (12 / (combo2.SelectedIndex + 1))
                    Call runden(fgB(j, 2), 2)
                    ' Column 3 is the step against the previous annual amount; the first row
                    ' carries the whole amount as its step, so the row values add up to the value
                    ' of the full series.
                    If j > 1 Then
                        fgB(j, 3) = fgB(j, 2) - fgB(j - 1, 2)
                    Else
                        fgB(j, 3) = fgB(j, 2)
                    End If
                    Call runden(fgB(j, 3), 2)
                    ' Richtung keeps the sign of the step, so any value below whose sign runs
                    ' against it is cut to 0.
                    If fgB(j, 3) < 0 Then
                        Richtung = -1
                    Else
                        Richtung = 1
                    End If
                    ' The payment start for this step comes back in column 4. Its day count from
                    ' the valuation date, split into 360- and 30-day blocks without the +1 used
                    ' for the term dates, gives the deferral factor Faktor1.
                    Call AufschubundLaufbeginn(0, Stichtag.Value, fgB(j, 1), combo2.SelectedIndex + 1, enddatum, fgB(j, 4), "")
                    Call ZinstagePANGV(Stichtag.Value, fgB(j, 4), Tage)
                    Monate = Fix(Tage / 360)
                    Tage = Tage - (Monate * 360)
                    Jahre = Fix(Tage / 30)
                    Rest = Tage - (Jahre * 30)
                    Call Anlage9a(Monate, Jahre, Rest, Faktor1)
                    fgB(j, 5) = Faktor1
                    ' With two persons the step is split: the smaller table factor becomes
                    ' A_Faktor and the larger B_Faktor. B's share is set by combo6b with
                    ' Anpassung2, or by combo6 with Anpassung, depending on whose factor is
                    ' smaller, and A gets the rest, e.g. step 1,200 with mode 0 and 25 gives B 300
                    ' and A 900.
                    If check1.Checked = True Then 'BestandAlt / BestandNeu
                        If TafelfaktorA < TafelfaktorB Then
                            A_Faktor = TafelfaktorA
                            B_Faktor = TafelfaktorB
                            Select Case combo6b.SelectedIndex
                                Case 0
                                    B_Betrag = fgB(j, 3) * Anpassung2.Value / 100
                                Case 1
                                    B_Betrag = fgB(j, 3) * 0
                                Case 2
                                    B_Betrag = fgB(j, 3) - Anpassung2.Value
                                Case 3
                                    B_Betrag = fgB(j, 3) + Anpassung2.Value
                            End Select
                            A_Betrag = fgB(j, 3) - B_Betrag
                        Else
                            A_Faktor = TafelfaktorB
                            B_Faktor = TafelfaktorA
                            Select Case combo6.SelectedIndex
                                Case 0
                                    B_Betrag = fgB(j, 3) * Anpassung.Value / 100
                                Case 1
                                    B_Betrag = fgB(j, 3) * 0
                                Case 2
                                    B_Betrag = fgB(j, 3) - Anpassung.Value
                                Case 3
                                    B_Betrag = fgB(j, 3) + Anpassung.Value
                            End Select
                            A_Betrag = fgB(j, 3) - B_Betrag
                        End If
                    Else
                        ' With one person the whole step uses TafelfaktorA, and the B part is 0.
                        A_Faktor = TafelfaktorA
                        B_Faktor = TafelfaktorB
                        A_Betrag = fgB(j, 3)
                        B_Betrag = 0
                    End If
                    ' Each part is valued with its table factor less the deferral factor, e.g.
                    ' (12.5 - 2.0) x 900 + (14.0 - 2.0) x 300 = 9,450 + 3,600 = 13,050.
                    barwert = (A_Faktor - Faktor1) * A_Betrag + (B_Faktor - Faktor1) * B_Betrag
                    If barwert * Richtung < 0 Then barwert = 0
                    Call runden(barwert, 2)
                    fgB(j, 6) = barwert
                    ' Column 7 shows the formula with the actual numbers so each row's value can
                    ' be followed.
                    fgB(j, 7) = "(" & A_Faktor & " - " & Faktor1 & ") x " & A_Betrag & " + (" & B_Faktor & " - " & Faktor1 & ") x " & B_Betrag
                    ' The term-bound values apply the minimum- or maximum-term factor to the whole
                    ' step rather than to the split parts, and the same sign rule cuts them to 0.
                    BW_Mindestlaufzeit = (Faktor3 - Faktor1) * fgB(j, 3)
                    If BW_Mindestlaufzeit * Richtung < 0 Then BW_Mindestlaufzeit = 0
                    fgB(j, 8) = BW_Mindestlaufzeit
                    Call runden(fgB(j, 8), 2)
                    BW_Hoechstlaufzeit = (Faktor2 - Faktor1) * fgB(j, 3)
                    If BW_Hoechstlaufzeit * Richtung < 0 Then BW_Hoechstlaufzeit = 0
                    fgB(j, 9) = BW_Hoechstlaufzeit
                    Call runden(fgB(j, 9), 2)
                    ' The minimum term can only raise the magnitude and the maximum term can only
                    ' lower it; the maximum is checked last, so it prevails when both apply, e.g.
                    ' barwert 13,050, minimum 8,000 and maximum 10,000 give 10,000.
                    hi1 = barwert
                    If check2.Checked = True Then
                        If Math.Abs(BW_Mindestlaufzeit) > Math.Abs(hi1) Then hi1 = BW_Mindestlaufzeit
                    End If

                    If check3.Checked = True Then
                        If Math.Abs(BW_Hoechstlaufzeit) < Math.Abs(hi1) Then hi1 = BW_Hoechstlaufzeit
                    End If

                    Barwert_Ergebnis = hi1
                    fgB(j, 10) = Barwert_Ergebnis
                    Call runden(fgB(j, 10), 2)
                    ' Column 11 holds the running total of the chosen values.
                    If j = 1 Then
                        fgB(j, 11) = Barwert_Ergebnis
                    Else
                        fgB(j, 11) = fgB(j - 1, 11) + Barwert_Ergebnis
                    End If
                    Call runden(fgB(j, 11), 2)
                End If
            Next i
            ' Trims the grid to the rows written; the last running total becomes Barwert_Ergebnis,
            ' the value of the whole series.
            fgB.Rows.Count = j + 1
            Barwert_Ergebnis = CDbl(fgB(j, 11))
            fgB.Cols(2).Format = "###,##.00"
            fgB.Cols(3).Format = "###,##.00"
            fgB.Cols(6).Format = "###,##.00"
            fgB.Cols(8).Format = "###,##.00"
            fgB.Cols(9).Format = "###,##.00"
            fgB.Cols(10).Format = "###,##.00"
            fgB.Cols(11).Format = "###,##.00"
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
End Class
