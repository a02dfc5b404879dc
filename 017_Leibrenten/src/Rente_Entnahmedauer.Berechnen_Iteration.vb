' Finds the date on which periodic withdrawals bring an account's balance down to a target end
' value, then shows that schedule and its totals. Berechnen_Click copies the form options into
' shared fields. iteration rebuilds the whole grid fg for whatever date is in enddatum, so
' enddatum must be set before each call; the last row's column 24 is then read as the resulting
' balance. A first run over 150 years brackets the crossing between two row dates, and a bisection
' in days narrows it. The dates and balances on either side are kept in enddatumU/kontostandU and
' enddatumO/KontostandO, and the closer one is rebuilt for the effective-rate and display
' routines.
Partial Public Class Rente_Entnahmedauer
    Inherits System.Windows.Forms.Form

    Private Sub Berechnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Berechnen.Click
        Try
            ' In the test version, Zins and Betrag are overwritten before any calculation, so
            ' results use 10 and 1000 whatever was entered.
            If Vollversion = False And geba = True Then
                Zins.Value = 10
                Betrag.Value = 1000
                prompt = "In der Testversion werden einige Eingabefelder überschrieben:" & vbCr & "Zins = 10 %" & vbCr & "Betrag = 1.000 €"
                reply = MsgBox(prompt, vbOKOnly, "OK")

            End If
            TabA.Focus()
            TabA.SelectedIndex = 0
            Ausblenden()
            Me.Cursor = Cursors.WaitCursor
            Kopfzeile = "Entnahmedauer einer Zeitrente" & Programmname & "     " & Dateiname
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

            ' The dynamic count only takes effect when check2 and check3 are both checked. With
            ' check2 off, every growth parameter is zero and the cap of 99999999999 leaves the
            ' rate effectively unlimited.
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
                    maxsparrate_R = 99999999999
                End If

                If check5.Checked = True Then
                    minsparrate_R = Minsparrate.Value
                Else
                    minsparrate_R = 0
                End If
            Else
                ant = 0
                Delta_R = 0
                Delta2_R = 0
                Dynanz_R = 0
                maxsparrate_R = 99999999999
                minsparrate_R = 0
            End If

            Me.Cursor = Cursors.WaitCursor

            ' The U/O flags start at 0 so the code after the bisection can tell whether a pass
            ' ever landed on each side of the target.
            kontostandU = 0
            KontostandO = 0
            KStU = 0
            KSTO = 0


            ' The first run spans 150 years so that the crossing, if any, lies inside the grid.
            enddatum = DateAdd(DateInterval.Year, 150, Anfdatum.Value)

            iteration()

            enddatum_Alt = Anfdatum.Value
            ' Scans for the first row whose adjusted figure reaches or falls below the target.
            ' enddatum_Alt keeps the date of the row before it, so the crossing lies between those
            ' two row dates.
            For i = 2 To fg.Rows.Count - 1
                If fg(i, 24) - fg(i, 20) + fg(i, 23) + fg(i - 1, 19) <= Endvermögen.Value Then
                    enddatum = fg(i, 1)
                    Exit For
                Else
                    enddatum_Alt = fg(i, 1)
                End If
            Next i

            ' If the balance is still above the target after 150 years, no end date exists within
            ' the computed range.
            If fg(fg.Rows.Count - 1, 24) > Endvermögen.Value Then
                MsgBox("Das Programm berechnet nur bis zu 150 Jahren. In diesem Zeitraum wurde das Anfangskapital nicht verbraucht !")
                Me.Cursor = Cursors.Default
                Exit Sub

            End If

            ' The search starts halfway between the bracketing dates. For a 32-day gap, hi1 = 16,
            ' and later passes step 8, 4, 2, 1 and finally 0 days.
            hi1 = DateDiff(DateInterval.Day, enddatum_Alt, enddatum)
            hi1 = hi1 / 2
            runden(hi1, 0)
            enddatum = enddatum_Alt
            enddatum = DateAdd(DateInterval.Day, hi1, enddatum)
            enddatum_Alt = enddatum

            ' Bisection on the end date. Each pass rebuilds the whole schedule for enddatum. The
            ' withdrawals make the balance fall with time, so it steps back while the final balance
            ' is below the end value and forward otherwise, with the step halved every pass.
            Do
                iteration()
                Dim compare As Object
                compare = fg(fg.Rows.Count - 1, 24)
                ' A step of 1 is forced to 0 rather than halved. The pass after a 1-day move
                ' therefore moves nothing and ends the loop.
                If hi1 = 1 Then hi1 = 0
                hi1 = hi1 / 2
                runden(hi1, 0)

                ' A balance below the target means the date is too late: it is recorded as the U
                ' side and the next date moves earlier. Otherwise it is recorded as the O side and
                ' the next date moves later.
                If fg(fg.Rows.Count - 1, 24) < Endvermögen.Value Then
                    enddatum = enddatum_Alt
                    enddatumU = enddatum_Alt
                    kontostandU = fg(fg.Rows.Count - 1, 24)
                    enddatum = DateAdd(DateInterval.Day, -hi1, enddatum)
                    KStU = 1
                Else
                    enddatum = enddatum_Alt
                    enddatumO = enddatum_Alt
                    KontostandO = fg(fg.Rows.Count - 1, 24)
                    enddatum = DateAdd(DateInterval.Day, hi1, enddatum)
                    KSTO = 1
                End If

                enddatum_Alt = enddatum

            Loop While hi1 <> 0

            hi1 = DateDiff("d", Anfdatum.Value, enddatum)

            ' When the result is one day after the start, the start date itself may be closer to
            ' the target, judged by comparing the starting capital against the computed balance.
            If hi1 = 1 Then
                hi2 = Math.Abs(fg(fg.Rows.Count - 1, 24) - Endvermögen.Value)
                hi3 = Math.Abs(Endvermögen.Value - Anfvermögen.Value)
                If hi3 <= hi2 Then
                    MsgBox("Das Anfangsdatum selbst ist das Datum, an dem Sie dem gesuchten Vermögensenwert am nächsten sind.")
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            End If

            ' If every pass fell below the target, the day before enddatumU is computed as the O
            ' side. The KStU check covers the mirror case, so both sides always carry a balance
            ' for the comparison below.
            If KSTO = 0 Then
                enddatum = DateAdd("d", -1, enddatumU)
                enddatumO = enddatum
                iteration()
                KontostandO = fg(fg.Rows.Count - 1, 24)

            Else

                If KStU = 0 Then
                    enddatum = DateAdd("d", 1, enddatumO)
                    enddatumU = enddatum
                    iteration()
                    kontostandU = fg(fg.Rows.Count - 1, 24)
                End If

            End If

            hi1 = Math.Abs(Endvermögen.Value - kontostandU)
            hi2 = Math.Abs(Endvermögen.Value - KontostandO)


            ' The date whose balance lies nearer the target wins. fg is rebuilt only when that
            ' date differs from the last bisection date.
            If hi1 < hi2 Then
                enddatum = enddatumU
            Else
                enddatum = enddatumO
            End If
            If enddatum <> enddatum_Alt Then iteration()

            DatumU.Value = enddatumU
            DatumO.Value = enddatumO
            KoStandU.Value = kontostandU
            KoStandO.Value = KontostandO

            fgEff.Clear()
            effzinsglobal(fg, Combo6.SelectedIndex, fgEff, effektivzins, existiert)
            effzins.Value = Format(effektivzins, "##,##0.00000") & " %"

            hi1 = 0
            hi2 = 0
            ' Sums columns 20 and 23 over all rows. For example, an end value of 0, starting
            ' capital of 100000, column-20 total of 12000 and column-23 total of 3000 give 0 −
            ' 100000 − 12000 + 3000 = −109000.
            For i = 1 To fg.Rows.Count - 1
                hi1 = hi1 + fg(i, 20)
                hi2 = hi2 + fg(i, 23)
            Next i
            ANKap.Value = Anfvermögen.Value
            Gesamtzinsen.Value = hi1
            Tax.Value = hi2
            EV.Value = fg(fg.Rows.Count - 1, 24)
            Gesamtzahlungssumme.Value = EV.Value - Anfvermögen.Value - hi1 + hi2
            fg(0, 3) = "Betrag"
            Combo5.SelectedIndex = 2

            ergebnisdarstellung()

            einblenden()
            fg.Row = fg.Rows.Count - 1
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Rebuilds fg from scratch for the current enddatum. Each series is cut off at that date, and
    ''' startzeile is advanced to the row count before each append.
    ''' </summary>
    Private Sub iteration()
        fg.Clear()

        startzeile = 1


        Zinskonditionenreihe(fg, Anfdatum.Value, "Zinsänderung", 1, 1, 1, Zins.Value, Zins.Value, 0, Zins.Value, Zins.Value, 0, 1, enddatum, 1, startzeile)

        ' Adds one rate change per fgzins row dated before enddatum. The scan stops at the first
        ' row that lacks a date or a rate.
        For i = 1 To fgzins.Rows.Count - 1
            If IsDate(fgzins(i, 1)) And fgzins(i, 2) <> "" Then
                If CDate(fgzins(i, 1)) < enddatum Then
                    startzeile = startzeile + 1
                    Zinskonditionenreihe(fg, fgzins(i, 1), "Zinsänderung", 1, 1, 1, fgzins(i, 2), fgzins(i, 2), 0, fgzins(i, 2), fgzins(i, 2), 0, 1, enddatum, 1, startzeile)
                End If
            Else
                Exit For
            End If
        Next i

        startzeile = fg.Rows.Count
        Zahlungsreihe_Rente(fg, Anfdatum.Value, Anfvermögen.Value, "Startkapital", 1, combo1.SelectedIndex + 1, 1, 1, 0, 0, 0, 0, enddatum, ultimo, 0, startzeile, 1, 1, 0)
        startzeile = fg.Rows.Count

        Zinsterminreihe(fg, Anfdatum.Value, "Zinstermin", Combo4.SelectedIndex, enddatum, startzeile, 2)
        startzeile = fg.Rows.Count

        ' Betrag is passed negated so the payouts are booked as withdrawals against the starting
        ' capital.
        Zahlungsreihe_Rente(fg, ratdatum1.Value, -Betrag.Value, "Rente", ant, combo1.SelectedIndex + 1, 1, Dynanz_R, Delta2_R, Delta_R, maxsparrate_R, minsparrate_R, enddatum, ultimo, 0, startzeile, 1, 1, 0)


        ' Sorting by date (column 1) and then column 5 merges the separately appended series into
        ' one time order before zinsstaffelrechnen_St runs over the grid.
        fg.Cols(1).Sort = C1.Win.C1FlexGrid.SortFlags.Ascending
        fg.Cols(5).Sort = C1.Win.C1FlexGrid.SortFlags.Ascending
        fg.Sort(C1.Win.C1FlexGrid.SortFlags.UseColSort, 1, 5)

        zinsstaffelrechnen_St(fg, fgV, combo7.SelectedIndex, check6.Checked)

        Dim compare As Object
        compare = fg(fg.Rows.Count - 1, 24)
    End Sub

    
End Class
