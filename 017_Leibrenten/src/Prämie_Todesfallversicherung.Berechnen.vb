Imports C1.Win.C1FlexGrid

Partial Public Class Prämie_Todesfallversicherung
    Inherits System.Windows.Forms.Form

#Region "Berechnungroutinen"

    ''' <summary>
    ''' Fills fgG with one label/value pair per row, taken from the inputs and the result texts,
    ''' using i as the running row index.
    ''' </summary>
    Private Sub grunddaten()
        Try
            ' Starts from 50 rows as headroom; the real count is set once the last row is written.
            fgG.Clear()
            fgG.Rows.Count = 50
            fgG.Cols.Count = 3
            ' Column 0 is hidden. Labels go in column 1 and values in column 2.
            fgG.Cols(0).Width = 0
            fgG.Cols(1).Width = 350
            fgG.Cols(2).Width = 250
            fgG.Width = 625
            ' Row 0 holds only the tool name, as a title without a value.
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
            fgG(i, 1) = "Auszahlungsbetrag im Todesfall"
            fgG(i, 2) = Format(Betrag.Value, "###,#0.00") & "  " & W1.Text
            i += 1
            fgG(i, 1) = "Auszahlungsdatum"
            fgG(i, 2) = combo2.Text
            i += 1
            fgG(i, 1) = "Karenzzeit"
            fgG(i, 2) = Datum1.Value
            i += 1
            ' The Versicherungsende row exists only when check3 is set, which shifts every later
            ' row down by one.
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
            ' One row is left blank before the present values.
            i += 2
            fgG(i, 1) = Label25.Text
            fgG(i, 2) = L_Barwert.Text & " " & W1.Text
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
            fgG(i, 2) = P_Wert.Text & " " & W1.Text
            ' Trims the grid to the last filled row: with check3 on, the Versicherungsende row
            ' pushes everything down one, the blank row sits at 16 and the final value lands in
            ' row 22, giving 23 rows; with check3 off the count is 22.
            fgG.Rows.Count = i + 1
            ' Starts at row 1, so the title row with the tool name keeps its default height while
            ' every label/value row gets 40.
            For i = 1 To fgG.Rows.Count - 1
                fgG.Rows(i).Height = 40
            Next
            fgG.Cols(2).TextAlign = TextAlignEnum.RightCenter
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the trial limits, then runs either the Profi calculation directly or the Einfach one
    ''' after confirmation.
    ''' </summary>
    Private Sub Berechnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Berechnen.Click
        Try
            ' Both the Profi fields (Zins, Betrag) and the Einfach fields (zinsb, Betragb) are
            ' overwritten, so either calculation path uses 10 % and 100000.
            If Vollversion = False And geba = True Then
                Zins.Value = 10
                zinsb.Value = 10
                Betrag.Value = 100000
                Betragb.Value = 100000
                prompt = "In der Testversion werden einige Eingabefelder überschrieben:" & Chr(13) & "Zins = 10 %" & Chr(13) & "Auszahlungsbetrag im Todesfall = 100.000 €"
                reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")
            End If
            ' A premium due on the insurance start is paid (L_Zahlungsreihe reads the flag).
            Einbeziehen = True

            ' Index 1 is the Profi tab; the Einfach tab overwrites the Profi inputs.
            If TabC.SelectedIndex = 1 Then
                Berechnen_Profiversion()
            Else
                reply = MsgBox("Sie nutzen die 'Einfach-Version' des Programms." & Chr(13) _
                               & Chr(13) & "Sofern Sie im Register 'Profi-Version' bereits Daten eingetragen haben," & Chr(13) _
                               & "werden diese überschrieben." & Chr(13) _
                               & Chr(13) & "Um dies zu vermeiden, gehen Sie bitte wie folgt vor:" & Chr(13) & "1. Klicken Sie auf 'Abbrechen'." & Chr(13) _
                               & Chr(13) & "2. Speichern Sie die Daten unter einem anderen Dateinamen." _
                               & Chr(13) & Chr(13) & "3. Wechseln Sie dann in die Einfach-Version.", MsgBoxStyle.OkCancel, _
                               "Bitte beachten !")
                ' Cancel leaves before any Einfach input is copied onto the Profi controls, so the
                ' Profi data stays as it was.
                If reply = MsgBoxResult.Cancel Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                Berechnen_Einfachversion()
            End If
            ' Shows the premium tableau.
            combo9.SelectedIndex = 1
        Catch ex As Exception
            ' Errors from either calculation path are shown in the TTs status text, not in a
            ' message box as in grunddaten.
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Present value of the death benefit (Matrix), of the costs per premium payment and of the
    ''' closing costs; the net premium makes the present value of the premiums equal to that sum,
    ''' the gross premium adds the collection costs D1 (% of the gross premium).
    ''' </summary>
    Private Sub Berechnen_Profiversion()
        EG.Focus()
        ' combo2 index 0..3 becomes Abstand 1..4.
        Abstand = combo2.SelectedIndex + 1
        ' datencheck sets datok; a false value stops the calculation before any result text is
        ' changed.
        datencheck()
        If datok = False Then Exit Sub

        ' Mortality data for both persons is loaded into P1 and P2 first, because both the benefit
        ' series and every premium run read them.
        sterbetafelDaten(combo5.SelectedIndex + 1, combo1.SelectedIndex, Gebdatum1.Value, P1)
        sterbetafelDaten(combo5.SelectedIndex + 1, combo3.SelectedIndex, Gebdatum2.Value, P2)

        ' The death benefit goes through zahlungsreihe as the payment amount; its kumBarwert is
        ' the benefit's present value.
        Leibrentenbetrag = Betrag.Value
        zahlungsreihe()
        hi1 = kumBarwert

        ' A zero cost per payment skips a run. Any run here also rewrites MatrixC, which is why
        ' Prämien_iterationen must come last, so MatrixC ends up holding the premium series.
        If B_Kosten.Value <> 0 Then
            hi2 = Prämienbarwert(B_Kosten.Value)
        Else
            hi2 = 0
        End If
        B_Barwert.Text = Format(hi2, "###,#0.00")

        ' For example, a benefit present value of 40000, costs per payment worth 500 and closing
        ' costs of 1000 give a target of 41500.
        Zielbarwert = hi1 + hi2 + A_Kosten.Value
        Prämien_iterationen()
        If datok = False Then Exit Sub

        ' PZ_Wert shows the net premium before the collection-cost gross-up.
        PZ_Wert.Text = Format(Prämie, "###,#0.00")
        ' Grosses up the net premium for collection costs given as a share of the gross premium,
        ' e.g. 1000 with D1 = 5 gives 1000 / 0.95 = 1052.63.
        Prämie = Prämie / (1 - (D1_Kosten.Value / 100))
        P_Wert.Text = Format(Prämie, "###,#0.00")
        A_Ko.Text = Format(A_Kosten.Value, "###,#0.00")
        Summe_Barwerte.Text = Format(Zielbarwert, "###,#0.00")

        ' einblenden runs only after every result text has been set.
        einblenden()
    End Sub

    ''' <summary>
    ''' The premiums fall from P_Datum1 every Combo7 months while the insured lives, up to the
    ''' insurance end (for life without it). Their present value is linear in the premium, so the
    ''' run with 1 gives the annuity factor and Zielbarwert / factor the premium, whose series is
    ''' then left in MatrixC.
    ''' </summary>
    Private Sub Prämien_iterationen()
        ' A premium of 1 gives the annuity factor. It is zero or less when no premium date carries
        ' value, and then datok = False also stops Berechnen_Profiversion.
        Dim Rentenfaktor As Double = Prämienbarwert(1)
        If Rentenfaktor <= 0 Then
            datok = False
            prompt = "Es wurde keine Lösung gefunden. Prüfen Sie die Eingabedaten."
            reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")
            Exit Sub
        End If
        ' For example, 41500 / 12.5 = 3320 per premium date.
        Prämie = Zielbarwert / Rentenfaktor
        ' The return value is not needed; this run only leaves the series of the actual premium in
        ' MatrixC.
        Prämienbarwert(Prämie)
    End Sub

    Private Function Prämienbarwert(ByVal Zahlung As Double) As Double
        Dim Barwert As Double
        ' Every call passes the same inputs except Zahlung, and each one rewrites MatrixC, so the
        ' last call decides what the premium tableau holds.
        Leib_Rente.L_Zahlungsreihe(MatrixC, Barwert, check1.Checked, check2.Checked, check3.Checked, False, _
                                   check5.Checked, check6.Checked, check7.Checked, check8.Checked, Gebdatum1.Value, _
                                   Gebdatum2.Value, Anpassung.Value, Anpassung2.Value, Stichtag.Value, Zins.Value, _
                                   P_Datum1.Value, Mindestdatum.Value, Höchstdatum.Value, Combo7.SelectedIndex, _
                                   combo6.SelectedIndex, combo6b.SelectedIndex, Zahlung, 0, 0, 0, 0, 0, 0, P1, P2)
        Return Barwert
    End Function

    Private Sub combo2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles combo2.SelectedIndexChanged
        ' Sets the months between payments and the period-end day/month, e.g. index 2 gives 6 and
        ' "30.06."; any other index leaves both unchanged.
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
    ''' Copies the simple-tab inputs onto the Profi controls and then runs the same Profi
    ''' calculation, so one calculation serves both tabs.
    ''' </summary>
    Private Sub Berechnen_Einfachversion()
        EG.Focus()
        Abstand = combo2b.SelectedIndex + 1
        datencheck_EinfachVersion()
        If datok = False Then Exit Sub

        Dim VJB As Date
        ' For the generation tables the start is 1 January of birth year plus age, otherwise 1
        ' January of the current year.
        If combo5b.SelectedIndex = AnzahlFix_Tafeln - 1 Or combo5b.SelectedIndex = AnzahlFix_Tafeln - 2 Then
            VJB = "01.01." & GebJahr.Text
            VJB = DateAdd(DateInterval.Year, ALa.Value, VJB)
        Else
            VJB = "01.01." & Year(Today)
        End If

        combo1.SelectedIndex = combo1b.SelectedIndex
        ' Fixed to index 3, i.e. yearly payments with period end "31.12.".
        combo2.SelectedIndex = 3
        ' Going back by the entered age gives 1 January of GebJahr for the last two tables,
        ' otherwise 1 January of the current year minus the age.
        Gebdatum1.Value = DateAdd(DateInterval.Year, -ALa.Value, VJB)
        check1.Checked = check1b.Checked
        combo3.SelectedIndex = combo3b.SelectedIndex
        Gebdatum2.Value = DateAdd(DateInterval.Year, -ALb.Value, VJB)
        Anpassung.Value = Anpassungb.Value
        Anpassung2.Value = Anpassung2b.Value
        combo6.SelectedIndex = combo6neu.SelectedIndex
        combo6b.SelectedIndex = combo6bneu.SelectedIndex
        Combo7.SelectedIndex = Combo7b.SelectedIndex
        Stichtag.Value = VJB
        P_Datum1.Value = VJB
        Zins.Value = zinsb.Value
        Betrag.Value = Betragb.Value
        combo5.SelectedIndex = combo5b.SelectedIndex
        ' The Karenzzeit ends Aufschubjahre years after the start, e.g. 2 years from 01.01.2025
        ' gives 01.01.2027.
        Datum1.Value = DateAdd(DateInterval.Year, Aufschubjahre.Value, VJB)
        check2.Checked = check2b.Checked
        check3.Checked = check3b.Checked
        ' The Mindestdatum likewise lies MinJahre years after the common start date.
        Mindestdatum.Value = DateAdd(DateInterval.Year, MinJahre.Value, VJB)
        ' The cover ends the day before the anniversary, so MaxJahre premiums fall within it.
        Höchstdatum.Value = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Year, MaxJahre.Value, VJB))
        check4.Checked = False
        A_Kosten.Value = A_Kostenb.Value
        B_Kosten.Value = B_Kostenb.Value
        D1_Kosten.Value = D1_Kostenb.Value

        ' Runs only after every Profi field has been set, since Berechnen_Profiversion reads those
        ' fields and not the Einfach ones.
        Berechnen_Profiversion()
    End Sub
#End Region

End Class
