' Finds the level periodic payment that takes a capital sum from its starting value to the target
' end value by the end date. The click handler checks the input and copies the payment settings
' into shared fields. It then takes a first estimate from rathöhe.Rechnen2 and refines it with a
' secant search. Each trial calls iteration, which rebuilds the grid fg and recalculates it; the
' resulting end balance is read from the last row, column 24. iteration reads Betrag, ant,
' Dynanz_R, Delta_R, Delta2_R, maxsparrate_R, minsparrate_R and ultimo, so these must be set
' before each call.
Partial Public Class Rente_Rate
    Inherits System.Windows.Forms.Form

    Private Sub Berechnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Berechnen.Click
        Try
            If Vollversion = False And geba = True Then
                Zins.Value = 10
                Anfvermögen.Value = 100000
                prompt = "In der Testversion werden einige Eingabefelder überschrieben:" + Chr(13) + "Zins = 10 %" + Chr(13) + "zu verrentendes Kapital = 100.000 €"
                reply = MsgBox(prompt, vbOKOnly, "OK")
            End If

            Ausblenden()
            ' The tolerance is 0.002 % of the capital, with a floor of 0.01: 100000 gives 2, while
            ' 200 gives 0.004, which is raised to 0.01.
            Dim zielgenauigkeit As Double = Anfvermögen.Value * 0.00002
            If zielgenauigkeit < 0.01 Then zielgenauigkeit = 0.01

            Me.Cursor = Cursors.WaitCursor

            Kopfzeile = "Rente - Rentenbetrag " & Programmname & "     " & Dateiname

            TabA.Focus()
            TabA.SelectedIndex = 0
            ' datencheck sets datok; on failure the cursor is reset before leaving.
            datencheck()
            If datok = False Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            fg.Clear()
            startzeile = 1

            If check3.Checked = True Then
                Dynanz_R = DynAnz.Value
            Else
                Dynanz_R = 0
            End If

            If check1.Checked = True Then
                ultimo = 1
            Else
                ultimo = 0
            End If

            ' Without check2 there is no dynamisation, and the ±99999999999 bounds act as no
            ' limit.
            If check2.Checked = True Then
                ant = Anzahl.Value
                Delta_R = Delta.Value
                Delta2_R = Delta2.Value
                If check3.Checked = True Then
                    Dynanz_R = DynAnz.Value
                Else
                    Dynanz_R = 0
                End If
                If check4.Checked = True Then
                    maxsparrate_R = Maxsparrate.Value
                Else
                    maxsparrate_R = 99999999999.0
                End If

                If check5.Checked = True Then
                    minsparrate_R = Minsparrate.Value
                Else
                    minsparrate_R = -99999999999.0
                End If
            Else
                ant = 0
                Delta_R = 0.0
                Delta2_R = 0.0
                Dynanz_R = 0
                maxsparrate_R = 99999999999.0
                minsparrate_R = -99999999999.0
            End If

            ZinstagePANGV(ratdatum1.Value, Enddatum.Value, lauftage)

            ' Splits the term into 360-day years and leftover days, so 800 days gives hi1 = 2 and
            ' hi2 = 80.
            hi1 = Fix(lauftage / 360)
            hi2 = lauftage - hi1 * 360
            hi3 = Zins.Value
            ' A zero rate is replaced by 0.1 for this estimate only; iteration still uses
            ' Zins.Value.
            If hi3 = 0.0 Then hi3 = 0.1
            ' The frequency argument is 12 / (index + 1), so index 0 passes 12 and index 2 passes
            ' 4.
            rathöhe.Rechnen2(hi1, hi2, hi3, 12 / (combo1.SelectedIndex + 1), Anfvermögen.Value, 1, Endvermögen.Value, Betrag)

            ' Payments are negative, so the maximum bound keeps Betrag at or above -Maxsparrate;
            ' with 500, -600 becomes -500.
            If check2.Checked And check4.Checked Then
                If Betrag < -Maxsparrate.Value Then
                    Betrag = -Maxsparrate.Value
                End If
            End If

            If check2.Checked And check5.Checked Then
                If Betrag > -Minsparrate.Value Then
                    Betrag = -Minsparrate.Value
                End If
            End If

            iteration()

            Ko1 = fg(fg.Rows.Count - 1, 24)
            B1 = Betrag

            ' The second trial is 90 % of the first. If clamping pulls it back onto B1, it is
            ' forced to 0.9 * B1 so the secant denominator stays nonzero.
            Betrag = Betrag * 0.9

            If check2.Checked And check4.Checked Then
                If Betrag < -Maxsparrate.Value Then
                    Betrag = -Maxsparrate.Value
                End If
            End If

            If check2.Checked And check5.Checked Then
                If Betrag > -Minsparrate.Value Then
                    Betrag = -Minsparrate.Value
                End If
            End If

            If Betrag = B1 Then Betrag = 0.9 * B1

            iteration()

            Ko2 = fg(fg.Rows.Count - 1, 24)
            B2 = Betrag

            ' The balances become deviations from the target end value, so the search looks for
            ' zero.
            Ko1 = Ko1 - Endvermögen.Value
            Ko2 = Ko2 - Endvermögen.Value
            j = 0

            Do
                j = j + 1

                ' Secant step: with B1 = -1000, Ko1 = 50, B2 = -900 and Ko2 = -30, Betrag = -1000
                ' - 50 * 100 / -80 = -937.5.
                Betrag = B1 - Ko1 * (B2 - B1) / (Ko2 - Ko1)
                runden(Betrag, 2)

                If check2.Checked And check4.Checked Then
                    If Betrag < -Maxsparrate.Value Then
                        Betrag = -Maxsparrate.Value
                    End If
                End If

                If check2.Checked And check5.Checked Then
                    If Betrag > -Minsparrate.Value Then
                        Betrag = -Minsparrate.Value
                    End If
                End If

                iteration()
                ' The newest trial replaces the older one, and its deviation is read from the grid
                ' just rebuilt.
                B1 = B2
                Ko1 = Ko2
                B2 = Betrag
                Ko2 = fg(fg.Rows.Count - 1, 24) - Endvermögen.Value

                ' The loop stops when successive deviations differ by less than the tolerance, or
                ' after seven steps; fg keeps the last trial's schedule.
                If Math.Abs(Ko2 - Ko1) < zielgenauigkeit Or j = 7 Then Exit Do
            Loop

            fgEff.Clear()

            If check2.Checked Then
                ' With dynamisation, a leftover deviation above 0.05 % of the capital (50 for
                ' 100000) is reported, but the results are still shown.
                If Math.Abs(Ko2) > Anfvermögen.Value * 0.0005 Then
                    MsgBox("Es wurde keine akzeptable Lösung gefunden. Heben Sie ggf. die Grenzen bei der Dynamisierung auf.")
                    Me.Cursor = Cursors.Default
                End If
            End If

            effzinsglobal(fg, Combo6.SelectedIndex, fgEff, effektivzins, existiert)
            effzins.Value = Format(effektivzins, "##,##0.00000") & " %"

            hi1 = 0.0
            hi2 = 0.0
            ' Row 0 holds headers, so summing starts at row 1.
            For i = 1 To fg.Rows.Count - 1
                hi1 = hi1 + fg(i, 20)
                hi2 = hi2 + fg(i, 23)
            Next

            ANKap.Value = Anfvermögen.Value
            Gesamtzinsen.Value = hi1
            Tax.Value = hi2
            EV.Value = fg(fg.Rows.Count - 1, 24)
            ' Total payments are the end value minus the capital and the summed column 20, plus
            ' the summed column 23.
            Gesamtzahlungssumme.Value = EV.Value - Anfvermögen.Value - hi1 + hi2

            fg(0, 3) = "Betrag"
            Combo5.SelectedIndex = 2
            ergebnisdarstellung()
            einblenden()

            fg.Row = fg.Rows.Count - 1
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Builds the full schedule for the current Betrag and recalculates it into fg.
    ''' </summary>
    Private Sub iteration()
        fg.Clear()
        startzeile = 1
        ' The first interest row applies Zins.Value from Anfdatum.
        Zinskonditionenreihe(fg, Anfdatum.Value, "Zinsänderung", 1, 1, 1, Zins.Value, Zins.Value, 0.0, Zins.Value, Zins.Value, 0.0, 1, Enddatum.Value, 1, startzeile)

        For i = 1 To fgzins.Rows.Count - 1
            ' fgzins is read until the first row lacking a date or a rate; only changes dated
            ' before the end date are added.
            If IsDate(fgzins(i, 1)) And fgzins(i, 2) <> "" Then
                If CDate(fgzins(i, 1)) < Enddatum.Value Then
                    startzeile = startzeile + 1
                    Zinskonditionenreihe(fg, fgzins(i, 1), "Zinsänderung", 1, 1, 1, fgzins(i, 2), fgzins(i, 2), 0.0, fgzins(i, 2), fgzins(i, 2), 0.0, 1, Enddatum.Value, 1, startzeile)
                End If
            Else
                Exit For
            End If
        Next

        ' Each series starts at the current row count, so it is appended after the rows already
        ' present.
        startzeile = fg.Rows.Count
        Zahlungsreihe_Rente(fg, Anfdatum.Value, Anfvermögen.Value, "Startkapital", 1, combo1.SelectedIndex + 1, 1, 1, 0.0, 0.0, 0.0, 0.0, Enddatum.Value, ultimo, False, startzeile, 1, 1, 0.0)

        startzeile = fg.Rows.Count
        Zinsterminreihe(fg, Anfdatum.Value, "Zinstermin", Combo4.SelectedIndex, Enddatum.Value, startzeile, 2)

        startzeile = fg.Rows.Count
        Zahlungsreihe_Rente(fg, ratdatum1.Value, Betrag, "Rentenzahlung", ant, combo1.SelectedIndex + 1, 1, Dynanz_R, Delta2_R, Delta_R, maxsparrate_R, minsparrate_R, Enddatum.Value, ultimo, False, startzeile, 1, 1, 0.0)

        ' Sorting by column 1, then column 5, puts all entries in order before
        ' zinsstaffelrechnen_St processes them.
        fg.Cols(1).Sort = C1.Win.C1FlexGrid.SortFlags.Ascending
        fg.Cols(5).Sort = C1.Win.C1FlexGrid.SortFlags.Ascending
        fg.Sort(C1.Win.C1FlexGrid.SortFlags.UseColSort, 1, 5)
        zinsstaffelrechnen_St(fg, fgV, combo7.SelectedIndex, check6.Checked)

    End Sub

End Class
