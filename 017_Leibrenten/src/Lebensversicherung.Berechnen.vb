' Runs the life-annuity calculation when the button is clicked, through one of two input paths.
' The simple path copies its own fields and derived dates into the professional fields and then
' follows the same steps as the professional path: validate, load mortality data for both persons
' into P1 and P2, build the payment series, and display the results. The steps share state through
' form fields such as Abstand, datok, Leibrentenbetrag and kumBarwert. When allhilfe is 1, the
' annuity amount is not taken from input; iterationen searches for the amount whose kumBarwert
' matches Betrag.
Partial Public Class Lebensversicherung
    Inherits System.Windows.Forms.Form

    Private Sub Berechnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Berechnen.Click
        Try

            ' Without the full version and with geba set, fixed values overwrite the rate and
            ' amount fields on both tabs before either path reads them, so the message lists the
            ' values actually used.
            If Not Vollversion And geba = True Then
                Zins.Value = 10
                zinsb.Value = 10
                Betrag.Value = 10000
                Betragb.Value = 10000
                Betrag3.Value = 100000
                Betrag3b.Value = 100000

                prompt = "In der Testversion werden einige Eingabefelder überschrieben:" & vbCr &
                        "Zins = 10 %" & vbCr &
                        "Auszahlungsbetrag im Erlebensfall = 100.000 €" & vbCr &
                        "Auszahlungsbetrag im Todesfall = 10.000 €"
                '
                reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")
            End If

            ' Tab index 1 runs the professional path directly; any other tab first warns that the
            ' simple path will overwrite the professional fields.
            If TabC.SelectedIndex = 1 Then
                Berechnen_Profiversion()
            Else
                reply = MsgBox("Sie nutzen die 'Einfach-Version' des Programms." & vbCr & vbCr _
                                & "Sofern Sie im Register 'Profi-Version' bereits Daten eingetragen haben," & vbCr _
                                & "werden diese überschrieben." & vbCr & vbCr _
                                & "Um dies zu vermeiden, gehen Sie bitte wie folgt vor:" & vbCr _
                                & "1. Klicken Sie auf 'Abbrechen'." & vbCr & vbCr _
                                & "2. Speichern Sie die Daten unter einem anderen Dateinamen." & vbCr & vbCr _
                                & "3. Wechseln Sie dann in die Einfach-Version.", MsgBoxStyle.OkCancel, "Bitte beachten !")
                ' On Cancel, nothing is calculated, and the cursor is reset before leaving.
                If reply = MsgBoxResult.Cancel Then
                    Cursor = System.Windows.Forms.Cursors.Default
                    Exit Sub
                Else
                    Berechnen_Einfachversion()
                End If
            End If
            ' Runs after either path completes, even when datok stopped the calculation early.
            combo7.SelectedIndex = 0

        Catch ex As Exception
            ' Errors are shown in the status text instead of a dialog, so a failed run leaves
            ' earlier results on screen.
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub


    '-------------------------------------------------------
    '---- Profi-Version 
    '-------------------------------------------------------
    '
    Private Sub Berechnen_Profiversion()
        EG.Focus()
        Dim i As Integer, j As Integer
        Dim GebDat As Date

        ' Abstand is the 1-based combo2 index (1 to 4), not the month count that
        ' combo2_SelectedIndexChanged stores in abst.
        Abstand = combo2.SelectedIndex + 1

        '---------------------------------------------------
        '--- Plausibilitätschecks
        '---------------------------------------------------
        '
        Call datencheck()
        ' datencheck sets datok; when the check fails, no tables or series are computed.
        If datok = False Then Exit Sub

        '----------------------------------------------------------------
        '--- Sterbetafeln bestimmen 
        '----------------------------------------------------------------
        '
        i = combo5.SelectedIndex + 1
        ' i is the 1-based table number from combo5 and is the same for both persons; combo1 and
        ' Gebdatum1 describe person 1 and fill P1, and combo3 and Gebdatum2 below fill P2.
        j = combo1.SelectedIndex
        GebDat = Gebdatum1.Value
        Call sterbetafelDaten(i, j, GebDat, P1)

        i = combo5.SelectedIndex + 1
        j = combo3.SelectedIndex
        GebDat = Gebdatum2.Value
        Call sterbetafelDaten(i, j, GebDat, P2)

        '
        '----------------------------------------------------------------
        '--- Zahlungsreihe bestimmen 
        '----------------------------------------------------------------
        '
        If allhilfe <> 1 Then
            ' In normal mode, the entered amount is the annuity and both series are built; in
            ' iteration mode, only zahlungsreihe runs, inside iterationen.
            Leibrentenbetrag = Betrag.Value
            Call zahlungsreihe()
            Call zahlungsreiheB()
        Else
            Call iterationen()
        End If

        ' Runs even when iterationen reported that no solution was found.
        Call einblenden()

    End Sub
    '
    '-------------------------------------------------------
    '---- Einfach-Version 
    '-------------------------------------------------------
    '
    Private Sub Berechnen_Einfachversion()
        EG.Focus()
        Dim i As Integer, j As Integer
        Dim Geburtsdatum As Date
        Dim GebDat As Date

        ' The spacing comes from combo2b here, because combo2 is overwritten further down.
        Abstand = combo2b.SelectedIndex + 1

        '---------------------------------------------------
        '--- Plausibilitätschecks
        '---------------------------------------------------
        '
        Call datencheck_EinfachVersion()
        '
        If datok = False Then Exit Sub
        '
        '--- Stichtag für die Berechnung festsetzen. Hierzu wird auf folgendes abgestellt: 
        '--- Die 1. Person "A" wird als die ältere Person angesehen, deren Alter sich automatisch ergibt aus:
        '--- aktuelles Jahr minus Geburtsjahr.  Vometzt werden die 1. und 2. Person, so dass: "Stichtag"= 1. Jan jeweils
        '--- im aktuellen Jahr ist.   
        '---
        If combo5b.SelectedIndex = AnzahlFix_Tafeln - 1 Or combo5b.SelectedIndex = AnzahlFix_Tafeln - 2 Then
            ' For the last two tables, the reference date is 1 January of the entered birth year
            ' plus age ALa, so person 1's birth date becomes exactly 1 January of that year: year
            ' Y with ALa 65 gives 1 January of Y+65.
            Geburtsdatum = "01.01." & GebJahr.Text '--- Variante: Alter explizit festgesetzt
            Geburtsdatum = DateAdd(DateInterval.Year, ALa.Value, Geburtsdatum)
        Else
            ' Otherwise, the reference date is 1 January of the current year, and both birth dates
            ' are counted back from it by ALa and ALb.
            Geburtsdatum = "01.01." & Year(Today) '--- der 1. Jan. entspricht bei der Berechnung dem 1. Juli
        End If
        '
        '---------------------------------------------------------------------
        '--- Wertübergabe an die Eingabefelder der Profi-Version
        '---------------------------------------------------------------------
        '
        combo1.SelectedIndex = combo1b.SelectedIndex
        ' Index 3 is the 12-month setting; when the index changes, combo2_SelectedIndexChanged
        ' sets abst to 12 and Kuda to "31.12.".
        combo2.SelectedIndex = 3
        ' Subtracting the ages from the reference date gives birth dates for which each person is
        ' exactly ALa or ALb years old at Stichtag.
        Gebdatum1.Value = DateAdd(DateInterval.Year, -ALa.Value, Geburtsdatum)
        check1.Checked = check1b.Checked
        combo3.SelectedIndex = combo3b.SelectedIndex
        Gebdatum2.Value = DateAdd(DateInterval.Year, -ALb.Value, Geburtsdatum)
        Anpassung.Value = Anpassungb.Value
        Anpassung2.Value = Anpassung2b.Value
        combo6.SelectedIndex = combo6neu.SelectedIndex
        combo6b.SelectedIndex = combo6bneu.SelectedIndex
        Stichtag.Value = Geburtsdatum
        Zins.Value = zinsb.Value
        Betrag.Value = Betragb.Value
        Betrag3.Value = Betrag3b.Value
        combo5.SelectedIndex = combo5b.SelectedIndex
        ' The deferral, minimum and maximum year counts are turned into dates by adding them to
        ' the reference date.
        Datum1.Value = DateAdd(DateInterval.Year, Aufschubjahre.Value, Geburtsdatum)
        check2.Checked = check2b.Checked
        check3.Checked = check3b.Checked
        Mindestdatum.Value = DateAdd(DateInterval.Year, MinJahre.Value, Geburtsdatum)
        Höchstdatum.Value = DateAdd(DateInterval.Year, MaxJahre.Value, Geburtsdatum)
        ' The payout date is the maximum date, and check4 is cleared, so the simple path always
        ' uses this fixed setup.
        Auszdatum.Value = Höchstdatum.Value
        check4.Checked = False

        '----------------------------------------------------------------
        '--- Plausibilitätschecks
        '----------------------------------------------------------------
        '
        Call datencheck()
        '
        If datok = False Then Exit Sub

        '----------------------------------------------------------------
        '--- Sterbetafeln bestimmen 
        '----------------------------------------------------------------
        '
        i = combo5.SelectedIndex + 1
        j = combo1.SelectedIndex
        GebDat = Gebdatum1.Value
        Call sterbetafelDaten(i, j, GebDat, P1)

        i = combo5.SelectedIndex + 1
        j = combo3.SelectedIndex
        GebDat = Gebdatum2.Value
        Call sterbetafelDaten(i, j, GebDat, P2)

        '----------------------------------------------------------------
        '--- Zahlungsreihe bestimmen 
        '----------------------------------------------------------------
        '
        If allhilfe <> 1 Then
            ' Betragb equals Betrag after the copy above, so both paths start from the same
            ' amount.
            Leibrentenbetrag = Betragb.Value
            Call zahlungsreihe()
            Call zahlungsreiheB()
        Else
            Call iterationen()
        End If

        Call einblenden()

    End Sub
    '
    '--------------------------------------------------------------------------------
    '--- Bestimmung der garantierten Todesfallleistung iterativ 
    '--------------------------------------------------------------------------------
    '
    Private Sub iterationen()

        Try


            ' 1000 is only a trial amount; zahlungsreihe turns it into kumBarwert, which gives the
            ' first point for the search.
            Leibrentenbetrag = 1000
            Call zahlungsreihe()
            L1 = Leibrentenbetrag
            Ko1 = kumBarwert
            ' Scales the trial amount linearly toward the target: with Betrag 100000 and
            ' kumBarwert 20000 at 1000, the second guess is 5000, rounded to cents.
            Leibrentenbetrag = Leibrentenbetrag * Betrag.Value / kumBarwert
            Call runden(Leibrentenbetrag, 2)
            Call zahlungsreihe()
            L2 = Leibrentenbetrag
            Ko2 = kumBarwert
            '
            it = 0
            ' From here on, Ko1 and Ko2 hold residuals (kumBarwert minus Betrag), so the search
            ' looks for a residual of zero.
            Ko1 = Ko1 - Betrag.Value
            Ko2 = Ko2 - Betrag.Value
            '
            Do

                it = it + 1
                ' Equal residuals would make the secant step divide by zero, so the loop stops and
                ' keeps the last amount.
                If Ko2 = Ko1 Then Exit Do

                ' Secant step: draws a straight line through the last two (amount, residual)
                ' points and takes its zero as the next amount, after which the points shift along
                ' by one.
                Leibrentenbetrag = L1 - Ko1 * (L2 - L1) / (Ko2 - Ko1)
                ' Negative annuity amounts are clamped to zero before the series is evaluated.
                If Leibrentenbetrag < 0 Then Leibrentenbetrag = 0
                '
                Call zahlungsreihe()
                '
                L1 = L2
                Ko1 = Ko2
                L2 = Leibrentenbetrag
                '
                Ko2 = kumBarwert - Betrag.Value
                '
            Loop Until Math.Abs(Ko2 - Ko1) < 0.1 Or it = 10
            '
            If Math.Abs(Ko2) > Betrag.Value / 1000 Then
                '
                prompt = "Es wurde keine Lösung gefunden. Prüfen Sie die Eingabedaten."
                ' The loop ends after 10 steps or when successive residuals differ by less than
                ' 0.1; a final residual above Betrag/1000 (100 for 100000) counts as failure, and
                ' the amount is left unrounded.
                reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")
                Exit Sub
                '
            End If
            '
            Call runden(Leibrentenbetrag, 2)
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    '
    '--------------------------------------------------------------------------------
    '--- Auswahl des Jahresabstands der Zahlungsreihe
    '--------------------------------------------------------------------------------
    '
    Private Sub combo2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo2.SelectedIndexChanged
        ' Maps the spacing choice to months between payments (1, 3, 6, 12) and the matching
        ' month-end day and month string; any other index leaves abst and Kuda unchanged.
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

End Class
