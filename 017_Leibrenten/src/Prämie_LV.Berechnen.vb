' Runs the premium calculation of the form and builds a summary of its inputs and results.
' Berechnen_Click picks either the professional tab or the simple tab. The simple path copies its
' fields into the professional controls and then runs the same professional calculation. That
' calculation loads mortality data for both persons into P1 and P2 and adds the present values of
' the benefit series and of the running costs into Zielbarwert. It then solves by secant steps for
' the premium whose present value meets that target. Results go to labels such as PZ_Wert and
' P_Wert, and grunddaten copies them, with the inputs, into the grid fgG.
Imports System.Drawing.Printing
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid

Partial Public Class Prämie_LV
    Inherits System.Windows.Forms.Form

#Region "Berechnungroutinen"


    ''' <summary>
    ''' Fills fgG as a label/value listing from the current controls and result labels, so the
    ''' values it shows are those of the last calculation that wrote them.
    ''' </summary>
    Private Sub grunddaten()

        Try
            With fgG
                .Clear()
                ' 50 rows are reserved first; optional blocks below add rows only when their
                ' checkbox is set, and the count is cut back to the rows used at the end.
                fgG.Rows.Count = 50
                fgG.Cols.Count = 3
                ' Column 0 is hidden by zero width; labels go into column 1 and values into column
                ' 2.
                fgG.Cols(0).Width = 0

                fgG.Cols(1).Width = 350
                fgG.Cols(2).Width = 250
                fgG.Width = 625
                ' i is a form-level field, not a local, used here as the running row index and
                ' reused as the loop variable further down.
                i = 0
                fgG(i, 1) = toolname
                i += 1

                fgG(i, 1) = "Name"
                fgG(i, 2) = Namen.Value
                i += 1


                fgG(i, 1) = "Geschlecht"
                fgG(i, 2) = combo1.Text
                i += 1


                fgG(i, 1) = "Geburtsdatum"
                fgG(i, 2) = Gebdatum1.Text
                i += 1


                ' The second-person block adds four rows only when check1 is set, shifting every
                ' later row down by four.
                If check1.Checked = True Then

                    fgG(i, 1) = "2. Person"
                    fgG(i, 2) = ""
                    i += 1

                    fgG(i, 1) = "Name"
                    fgG(i, 2) = Namen2.Value
                    i += 1


                    fgG(i, 1) = "Geschlecht"
                    fgG(i, 2) = combo3.Text
                    i += 1


                    fgG(i, 1) = "Geburtsdatum"
                    fgG(i, 2) = Gebdatum2.Text
                    i += 1

                End If


                fgG(i, 1) = "Auszahlungsbetrag im Todesfall"
                fgG(i, 2) = Format(Betrag.Value, "###,#0.00") & "  " & W1.Text
                i += 1

                fgG(i, 1) = "Auszahlungsdatum"
                fgG(i, 2) = combo2.Text
                i += 1

                fgG(i, 1) = "Karenzzeit"
                fgG(i, 2) = Datum1.Value
                i += 1

                fgG(i, 1) = "Auszahlungsbetrag im Erlebensfall"
                fgG(i, 2) = Format(Betrag3.Value, "###,#0.00") & "  " & W1.Text
                i += 1

                fgG(i, 1) = "Auszahlungsdatum"
                fgG(i, 2) = Auszdatum.Value
                i += 1

                If check2.Checked = True Then
                    fgG(i, 1) = "Mindestlaufzeit der Rente"
                    fgG(i, 2) = Mindestdatum.Text
                    i += 1
                End If
                If check3.Checked = True Then
                    fgG(i, 1) = "Versicherungsende"
                    fgG(i, 2) = Höchstdatum.Text
                    i += 1
                End If


                fgG(i, 1) = "Zinssatz"
                fgG(i, 2) = Zins.Text & " %"
                i += 1

                fgG(i, 1) = "Sterbetafel"
                fgG(i, 2) = combo5.Text
                i += 1


                If check4.Checked = True Then

                    fgG(i, 1) = "Dynamisierung jeweils nach"
                    fgG(i, 2) = Anzahl.Text & " Zahlungen"
                    i += 1
                    If Delta.Value <> 0 Then
                        fgG(i, 1) = "Veränderung des Zahlungsbetrages"
                        fgG(i, 2) = Delta.Text & " %"
                        i += 1
                    End If

                    ' The label wording depends on whether a percentage change row precedes it:
                    ' "sowie" when Delta is non-zero, otherwise the plain wording.
                    If Delta2.Value <> 0 Then
                        If Delta.Value <> 0 Then
                            fgG(i, 1) = "sowie Veränderung des Zahlungsbetrages"
                        Else
                            fgG(i, 1) = "jeweilige Veränderung des Zahlungsbetrages"

                        End If
                        fgG(i, 2) = Delta2.Text & " " & Combo10.Text
                        i += 1
                    End If

                    If check7.Checked = True Then
                        fgG(i, 1) = "Begrenzung der Dynamisierungsstufen auf"
                        fgG(i, 2) = DynAnz.Value
                        i += 1
                    End If
                    If check6.Checked = True Then
                        fgG(i, 1) = "Begrenzung der maximalen Sparrate auf"
                        fgG(i, 2) = Maxsparrate.Text & " " & Combo10.Text
                        i += 1
                    End If

                End If


                fgG(i, 1) = Label52.Text
                fgG(i, 2) = Stichtag.Text
                i += 1

                fgG(i, 1) = Label45.Text
                fgG(i, 2) = P_Datum1.Text
                i += 1


                fgG(i, 1) = Label49.Text
                fgG(i, 2) = Combo7.Text & " Monate"
                i += 1

                fgG(i, 1) = Label47.Text
                fgG(i, 2) = Format(A_Kosten.Value, "###,#0.00") & "  " & W1.Text
                i += 1

                fgG(i, 1) = Label50.Text
                fgG(i, 2) = Format(B_Kosten.Value, "###,#0.00") & "  " & W1.Text
                i += 1

                fgG(i, 1) = Label61.Text
                fgG(i, 2) = Format(D1_Kosten.Value, "###,#0.00") & "  %"
                ' Advancing by two leaves one blank row between the cost inputs and the computed
                ' present values that follow.
                i += 2

                fgG(i, 1) = Label25.Text
                fgG(i, 2) = L_Barwert.Text & " " & W1.Text
                i += 1

                fgG(i, 1) = Label40.Text
                fgG(i, 2) = L_Barwert2.Text & " " & W1.Text
                i += 1

                fgG(i, 1) = Label43.Text
                fgG(i, 2) = L_Barwert3.Text & " " & W1.Text
                i += 1

                fgG(i, 1) = Label56.Text
                fgG(i, 2) = B_Barwert.Text & " " & W1.Text
                i += 1

                fgG(i, 1) = Label63.Text
                fgG(i, 2) = A_Ko.Text & " " & W1.Text
                i += 1

                fgG(i, 1) = Label58.Text
                fgG(i, 2) = Summe_Barwerte.Text & " " & W1.Text
                i += 1

                fgG(i, 1) = Label54.Text
                fgG(i, 2) = PZ_Wert.Text & " " & W1.Text
                i += 1

                fgG(i, 1) = Label48.Text
                ' i is not advanced after this last row, so Rows.Count = i + 1 keeps exactly the
                ' rows written and drops the unused ones of the 50.
                fgG(i, 2) = P_Wert.Text & " " & W1.Text

                fgG.Rows.Count = i + 1

                ' The loop starts at 1, so the heading row 0 holding toolname keeps its default
                ' height.
                For i = 1 To fgG.Rows.Count - 1

                    fgG.Rows(i).Height = 40

                Next

            End With

            fgG.Cols(2).TextAlign = TextAlignEnum.RightCenter

        Catch ex As Exception
            ' An error stops the listing at that point; rows already filled remain in the grid.
            MsgBox("Fehler: " & ex.Message)
        End Try


    End Sub




    ''' <summary>
    ''' Entry point of the calculation: it chooses the path by the selected tab and reports errors
    ''' in the status text TTs rather than in a message box.
    ''' </summary>
    Private Sub Berechnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Berechnen.Click


        Try
            ' The premium due on the valuation date belongs to the premium series (L_Zahlungsreihe
            ' leaves it out while Einbeziehen is False, as another form's Abfrage may have left it).
            Einbeziehen = True

            ' In the restricted version with geba set, rate and amounts on both tabs are
            ' overwritten with fixed values before either path runs, and the user is told which
            ' ones.
            If Vollversion = False And geba Then
                Zins.Value = 10
                zinsb.Value = 10
                Betrag.Value = 10000
                Betragb.Value = 10000
                Betrag3.Value = 100000
                Betrag3b.Value = 100000
                prompt = "In der Testversion werden einige Eingabefelder überschrieben:" & Chr(13) &
                        "Zins = 10 %" & Chr(13) &
                        "Auszahlungsbetrag im Erlebensfall = 100.000 €" & Chr(13) & "Auszahlungsbetrag im Todesfall = 10.000 €"
                reply = MsgBox(prompt, vbOKOnly, "OK")
            End If


            ' Tab index 1 is the professional tab; any other tab runs the simple path, which first
            ' warns that it overwrites the professional-tab fields.
            If TabC.SelectedIndex = 1 Then
                Berechnen_Profiversion()

            Else

                reply = MsgBox("Sie nutzen die 'Einfach-Version' des Programms." _
                     & Chr(13) & Chr(13) _
                     & "Sofern Sie im Register 'Profi-Version' bereits Daten eingetragen haben," _
                     & Chr(13) & "werden diese überschrieben." _
                     & Chr(13) & Chr(13) _
                     & "Um dies zu vermeiden, gehen Sie bitte wie folgt vor:" & Chr(13) & "1. Klicken Sie auf 'Abbrechen'." _
                     & Chr(13) & Chr(13) & "2. Speichern Sie die Daten unter einem anderen Dateinamen." _
                     & Chr(13) & Chr(13) & "3. Wechseln Sie dann in die Einfach-Version.",
                     vbOKCancel, "Bitte beachten !")

                ' Cancel leaves before any control is copied, so data on the professional tab
                ' stays as it was.
                If reply = vbCancel Then
                    Cursor = Cursors.Default
                    Exit Sub
                End If
                Berechnen_Einfachversion()

            End If
            ' Set after either path returns, including when a path stopped early because its data
            ' check failed.
            combo9.SelectedIndex = 2


        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub


    Private Sub Berechnen_Profiversion()

        EG.Focus()


        ' Abstand is combo2's index plus one, so the yearly choice at index 3 gives 4.
        Abstand = combo2.SelectedIndex + 1   '' " monatliche Zahlung"

        datencheck()

        ' datencheck sets datok; when it is False nothing is computed and einblenden is not
        ' reached either.
        If datok = False Then Exit Sub



        ' Both persons use the same table index and differ only in sex and birth date; P2 is
        ' loaded even when check1 leaves the second person out.
        Call sterbetafelDaten(combo5.SelectedIndex + 1, combo1.SelectedIndex, Gebdatum1.Value, P1)
        Call sterbetafelDaten(combo5.SelectedIndex + 1, combo3.SelectedIndex, Gebdatum2.Value, P2)


        ' allhilfe = 1 switches from solving the premium to solving the benefit amount against
        ' Betrag via iterationen.
        If allhilfe <> 1 Then

            Leibrentenbetrag = Betrag.Value

            Call zahlungsreihe()
            Call zahlungsreiheB()
            ' hi1 must be taken before the cost series below runs, because that call writes its
            ' result into kumBarwert too.
            hi1 = (kumBarwert + kumbarwert2)

            ' Running costs B_Kosten are valued as a payment series on the premium dates:
            ' L_Zahlungsreihe runs with Prämie set to the cost amount, and its kumBarwert is kept
            ' as hi2.
            If B_Kosten.Value <> 0 Then

                Prämie = B_Kosten.Value

                Leib_Rente.L_Zahlungsreihe(MatrixC, kumBarwert, check1.Checked, check2.Checked, True, False, _
                                  check5.Checked, check6.Checked, check7.Checked, check8.Checked, Gebdatum1.Value, _
                                  Gebdatum2.Value, Anpassung.Value, Anpassung2.Value, Stichtag.Value, Zins.Value, _
                                  P_Datum1.Value, Mindestdatum.Value, Höchstdatum.Value, Combo7.SelectedIndex, _
                                  combo6.SelectedIndex, combo6b.SelectedIndex, _
                                  Prämie, 0, 0, 0, 0, 0, 0, P1, P2)


                B_Barwert.Text = Format(kumBarwert, "###,#0.00")
                hi2 = kumBarwert
            Else
                B_Barwert.Text = Format(0, "###,#0.00")
                hi2 = 0
            End If


            ' Target present value is benefits plus running costs plus the one-off cost A_Kosten;
            ' e.g. hi1 50000, hi2 2000 and A_Kosten 1000 give 53000.
            Zielbarwert = hi1 + hi2 + A_Kosten.Value


            Call Prämien_iterationen()

            ' PZ_Wert shows the premium before the D1_Kosten surcharge; if the iteration found no
            ' solution it shows the last trial value.
            PZ_Wert.Text = Format(Prämie, "###,#0.00")


            ' D1_Kosten is a percentage of the gross premium, so gross = net / (1 - D1/100); e.g.
            ' net 950 with 5 % gives 1000.
            Prämie = Prämie / (1 - (D1_Kosten.Value / 100))
            P_Wert.Text = Format(Prämie, "###,#0.00")

            A_Ko.Text = Format(A_Kosten.Value, "###,#0.00")
            Summe_Barwerte.Text = Format(Zielbarwert, "###,#0.00")

        Else
            ' On this branch the result stays in Leibrentenbetrag; none of the result labels above
            ' are updated.
            iterationen()
        End If

        einblenden()
    End Sub

    ''' <summary>
    ''' The premium by the equivalence principle: Prämie is set so that the present value of the
    ''' premiums in MatrixC (from P_Datum1 every Combo7 months up to the insurance end) equals
    ''' Zielbarwert, found by the secant steps of iterationen.
    ''' </summary>
    Private Sub Prämien_iterationen()
        ' reihe reads Prämie and the controls at each call, so every call values the current trial
        ' premium; the code takes that value from kumBarwert afterwards.
        Dim reihe = Sub() Leib_Rente.L_Zahlungsreihe(MatrixC, kumBarwert, check1.Checked, check2.Checked, True, False, _
                                  check5.Checked, check6.Checked, check7.Checked, check8.Checked, Gebdatum1.Value, _
                                  Gebdatum2.Value, Anpassung.Value, Anpassung2.Value, Stichtag.Value, Zins.Value, _
                                  P_Datum1.Value, Mindestdatum.Value, Höchstdatum.Value, Combo7.SelectedIndex, _
                                  combo6.SelectedIndex, combo6b.SelectedIndex, _
                                  Prämie, 0, 0, 0, 0, 0, 0, P1, P2)
        Try
            ' Start at 1000, then scale by target over obtained value: if 1000 yields 8000 and the
            ' target is 20000, the second trial is 2500.
            Prämie = 1000
            reihe()
            L1 = Prämie
            Ko1 = kumBarwert
            Prämie = Prämie * Zielbarwert / kumBarwert
            runden(Prämie, 2)
            reihe()
            L2 = Prämie
            Ko2 = kumBarwert
            it = 0

            ' From here Ko1 and Ko2 hold present value minus target, so a residual of zero means
            ' the premium is found.
            Ko1 = Ko1 - Zielbarwert
            Ko2 = Ko2 - Zielbarwert
            Do
                it = it + 1
                ' Equal residuals would make the secant denominator zero, so the loop stops there.
                If Ko2 = Ko1 Then Exit Do
                ' Zero of the line through (L1, Ko1) and (L2, Ko2): with L1 1000, Ko1 -12000, L2
                ' 2500, Ko2 3000 the next trial is 1000 + 12000 * 1500 / 15000 = 2200.
                Prämie = L1 - Ko1 * (L2 - L1) / (Ko2 - Ko1)
                ' Negative trials are clamped to zero before valuing.
                If Prämie < 0 Then Prämie = 0
                reihe()
                L1 = L2 : Ko1 = Ko2
                L2 = Prämie : Ko2 = kumBarwert - Zielbarwert
            Loop Until Math.Abs(Ko2 - Ko1) < 0.1 Or it = 10

            ' Accepted when the last residual is within a thousandth of the target, e.g. 53 for
            ' 53000; otherwise the message appears and Prämie keeps its last trial value.
            If Math.Abs(Ko2) > Zielbarwert / 1000 Then
                prompt = "Es wurde keine Lösung gefunden. Prüfen Sie die Eingabedaten."
                reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")
                Exit Sub
            Else
                runden(Prämie, 2)
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' The death benefit whose present value (zahlungsreihe) equals Betrag, by secant steps.
    ''' </summary>
    Private Sub iterationen()

        ' Same secant scheme as Prämien_iterationen, varying Leibrentenbetrag and valuing with
        ' zahlungsreihe against Betrag.Value as target.
        Try
            Leibrentenbetrag = 1000
            zahlungsreihe()
            L1 = Leibrentenbetrag
            Ko1 = kumBarwert
            Leibrentenbetrag = Leibrentenbetrag * Betrag.Value / kumBarwert
            runden(Leibrentenbetrag, 2)
            zahlungsreihe()
            L2 = Leibrentenbetrag
            Ko2 = kumBarwert
            it = 0

            Ko1 = Ko1 - Betrag.Value
            Ko2 = Ko2 - Betrag.Value
            Do
                it = it + 1
                If Ko2 = Ko1 Then Exit Do
                Leibrentenbetrag = L1 - Ko1 * (L2 - L1) / (Ko2 - Ko1)
                If Leibrentenbetrag < 0 Then Leibrentenbetrag = 0
                zahlungsreihe()
                L1 = L2 : Ko1 = Ko2
                L2 = Leibrentenbetrag : Ko2 = kumBarwert - Betrag.Value
            Loop Until Math.Abs(Ko2 - Ko1) < 0.1 Or it = 10

            ' Accepted when the last residual is within a thousandth of Betrag; otherwise
            ' Leibrentenbetrag keeps its last trial value.
            If Math.Abs(Ko2) > Betrag.Value / 1000 Then
                prompt = "Es wurde keine Lösung gefunden. Prüfen Sie die Eingabedaten."
                reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")
                Exit Sub
            Else
                runden(Leibrentenbetrag, 2)
            End If
        Catch ex As Exception
            Me.TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' abst is the number of months between the possible payout dates and Kuda the period-end
    ''' day and month that zahlungsreihe starts from.
    ''' </summary>
    Private Sub combo2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles combo2.SelectedIndexChanged
        ' Index 0 to 3 map to monthly, quarterly, half-yearly and yearly, each with the last day
        ' of its first period as Kuda.
        Select Case combo2.SelectedIndex
            Case 0
                abst = 1
                Kuda = "31.01."
            Case 1
                abst = 3
                Kuda = "31.03."
            Case 2
                abst = 6
                Kuda = "30.06."
            Case 3
                abst = 12
                Kuda = "31.12."
        End Select
    End Sub

#End Region


#Region "Einfach-Version"
    ''' <summary>
    ''' Turns the simple tab's ages and year counts into the professional tab's dates, all measured
    ''' from one reference date VJB, then runs the professional calculation.
    ''' </summary>
    Private Sub Berechnen_Einfachversion()

        EG.Focus()

        ' Berechnen_Profiversion later sets Abstand again from combo2, which is 3 by then, giving
        ' 4; the value set here holds only until then.
        Abstand = combo2b.SelectedIndex + 1   '' " monatliche Zahlung"

        datencheck_EinfachVersion()

        If datok = False Then Exit Sub

        Dim VJB As Date

        ' For the last two fixed tables VJB is 1 January of birth year GebJahr plus age ALa; for
        ' any other table it is 1 January of the current year.
        If combo5b.SelectedIndex = AnzahlFix_Tafeln - 1 Or combo5b.SelectedIndex = AnzahlFix_Tafeln - 2 Then
            VJB = "01.01." & GebJahr.Text
            VJB = DateAdd(DateInterval.Year, ALa.Value, VJB)
        Else
            VJB = "01.01." & Year(Today)
        End If

        combo1.SelectedIndex = combo1b.SelectedIndex

        ' Forces the yearly interval, which raises combo2_SelectedIndexChanged when the index
        ' changes and so sets abst to 12 and Kuda to the year end.
        combo2.SelectedIndex = 3

        ' Birth dates count the entered ages back from VJB: with GebJahr G and ALa 65, VJB is 1
        ' January of G+65 and Gebdatum1 comes back to 1 January of G.
        Gebdatum1.Value = DateAdd(DateInterval.Year, -ALa.Value, VJB)


        check1.Checked = check1b.Checked


        combo3.SelectedIndex = combo3b.SelectedIndex
        Gebdatum2.Value = DateAdd(DateInterval.Year, -ALb.Value, VJB)

        Anpassung.Value = Anpassungb.Value
        Anpassung2.Value = Anpassung2b.Value

        combo6.SelectedIndex = combo6neu.SelectedIndex
        combo6b.SelectedIndex = combo6bneu.SelectedIndex

        Combo7.SelectedIndex = Combo7b.SelectedIndex
        ' Valuation date and first premium date are both VJB, so the first premium falls due on
        ' the valuation date, which Einbeziehen = True keeps in the series.
        Stichtag.Value = VJB
        P_Datum1.Value = VJB

        Zins.Value = zinsb.Value

        Betrag.Value = Betragb.Value
        Betrag3.Value = Betrag3b.Value

        combo5.SelectedIndex = combo5b.SelectedIndex

        ' Deferral, minimum term and insurance end are given in years counted from VJB.
        Datum1.Value = DateAdd(DateInterval.Year, Aufschubjahre.Value, VJB)

        check2.Checked = check2b.Checked
        check3.Checked = check3b.Checked

        Mindestdatum.Value = DateAdd(DateInterval.Year, MinJahre.Value, VJB)

        Höchstdatum.Value = DateAdd(DateInterval.Year, MaxJahre.Value, VJB)

        ' The survival payout falls on the insurance end.
        Auszdatum.Value = Höchstdatum.Value

        ' The simple version never uses dynamization, whatever check4 held before.
        check4.Checked = False

        A_Kosten.Value = A_Kostenb.Value
        B_Kosten.Value = B_Kostenb.Value
        D1_Kosten.Value = D1_Kostenb.Value

        Call Berechnen_Profiversion()
    End Sub
#End Region

End Class
