Partial Public Class Todesfallversicherung
    Inherits System.Windows.Forms.Form

    ' Listen der Sterbewahrscheinlichkeiten
    ' Leibrentenbetrag bei Iterationen
    ' HilfsBeträge bei Iterationen


    Private Sub Berechnen_Profiversion()
        ' Einblendungen:

        EG.Focus()

        ' berechneter Abstand zwischen monatlichen Einzahlungen und jährl. Leibrentenzahlung
        Abstand = combo2.SelectedIndex + 1
        datencheck()
        If Not datok Then Exit Sub
        ' Sterbetafeldaten zusammenstellen
        sterbetafelDaten(combo5.SelectedIndex + 1, combo1.SelectedIndex, CType(Gebdatum1.Value, System.DateTime), P1)
        sterbetafelDaten(combo5.SelectedIndex + 1, combo3.SelectedIndex, CType(Gebdatum2.Value, System.DateTime), P2)

        ' Only 0 and 1 calculate anything; for any other value einblenden still runs with the
        ' existing results.
        If allhilfe = 0 Then
            'H1 = Prüfung. Es wurde der Leibrentenbetrag eingegeben
            Leibrentenbetrag = Betrag.Value
            zahlungsreihe()
            'H1 = beendet
        ElseIf allhilfe = 1 Then
            'H1 = Prüfung. Es soll der Leibrentenbetrag berechnet werden
            ' diese Aufgaben übernimmmt das Unterprogramm iterationen
            iterationen()
            'bei allhilfe = 2 ist alles erledigt 

        End If

        einblenden()

    End Sub

    Private Sub Berechnen_Einfachversion()
        ' Einblendungen:
        EG.Focus()

        Abstand = combo2b.SelectedIndex + 1

        datencheck_EinfachVersion()
        If Not datok Then Exit Sub

        Dim curDate0 As DateTime

        ' For the last two tables the reference date is 1 January of birth year plus age, e.g.
        ' 1950 and 65 give 01.01.2015; otherwise it is 1 January of the current year.
        If combo5b.SelectedIndex = AnzahlFix_Tafeln - 1 Or combo5b.SelectedIndex = AnzahlFix_Tafeln - 2 Then

            ' The string is converted with the current culture, so it needs a day.month.year date
            ' format.
            curDate0 = CType("01.01." & Me.GebJahr.Text, System.DateTime)
            curDate0 = DateAdd(DateInterval.Year, CDbl(Me.ALa.Value), curDate0)

        Else
            curDate0 = CType("01.01." & Year(Today), System.DateTime)
        End If

        Me.combo1.SelectedIndex = combo1b.SelectedIndex
        ' Index 3 is the 12-month spacing in combo2_SelectedIndexChanged.
        Me.combo2.SelectedIndex = 3
        ' Subtracting the age from the reference date makes the person exactly that age on
        ' Stichtag.
        Me.Gebdatum1.Value = DateAdd(DateInterval.Year, CDbl(-Me.ALa.Value), curDate0)
        Me.check1.Checked = check1b.Checked
        Me.combo3.SelectedIndex = combo3b.SelectedIndex
        Me.Gebdatum2.Value = DateAdd(DateInterval.Year, CDbl(-Me.ALb.Value), curDate0)
        Me.Anpassung.Value = Anpassungb.Value
        Me.Anpassung2.Value = Anpassung2b.Value
        Me.combo6.SelectedIndex = combo6neu.SelectedIndex
        Me.combo6b.SelectedIndex = combo6bneu.SelectedIndex
        Me.Stichtag.Value = curDate0
        Me.Zins.Value = zinsb.Value
        Me.Betrag.Value = Betragb.Value
        Me.combo5.SelectedIndex = combo5b.SelectedIndex
        Me.Datum1.Value = DateAdd(DateInterval.Year, CDbl(Me.Aufschubjahre.Value), curDate0)
        Me.check2.Checked = check2b.Checked
        Me.check3.Checked = check3b.Checked
        Mindestdatum.Value = DateAdd(DateInterval.Year, CDbl(Me.MinJahre.Value), curDate0)
        Höchstdatum.Value = DateAdd(DateInterval.Year, CDbl(Me.MaxJahre.Value), curDate0)
        Me.check4.Checked = False

        ' The copied and derived values are checked again with the same rules as the full entry
        ' mode.
        datencheck()
        If Not datok Then Exit Sub

        sterbetafelDaten(combo5.SelectedIndex + 1, combo1.SelectedIndex, CType(Gebdatum1.Value, System.DateTime), P1)
        sterbetafelDaten(combo5.SelectedIndex + 1, combo3.SelectedIndex, CType(Gebdatum2.Value, System.DateTime), P2)


        If allhilfe = 0 Then
            'H1 = Prüfung. Es wurde der Leibrentenbetrag eingegeben
            Leibrentenbetrag = Betrag.Value
            zahlungsreihe()
            'H1 = beendet
        ElseIf allhilfe = 1 Then
            'H1 = Prüfung. Es soll der Leibrentenbetrag berechnet werden
            ' diese Aufgaben übernimmmt das Unterprogramm iterationen
            iterationen()
            'bei allhilfe = 2 ist alles erledigt 

        End If

        einblenden()

    End Sub

    Private Sub iterationen()

        Try
            Leibrentenbetrag = 1000
            zahlungsreihe()
            L1 = Leibrentenbetrag
            Ko1 = kumBarwert
            ' The second guess scales the 1000 start in proportion. Example: if 1000 yields a
            ' present value of 50000 and Betrag is 200000, the next guess is 4000.
            Leibrentenbetrag = Leibrentenbetrag * Betrag.Value / kumBarwert
            runden(Leibrentenbetrag, 2)
            zahlungsreihe()
            ' Zweiter Intervallpunkt 
            L2 = Leibrentenbetrag
            Ko2 = kumBarwert
            it = 0

            Ko1 = Ko1 - Betrag.Value
            Ko2 = Ko2 - Betrag.Value
            ' H2 = Iterationsschleife
            Do
                it = it + 1
                ' falls Ko1 = Ko2 = 0 abbrechen
                ' sonst Fehlerabbruch Division durch 0
                If Ko2 = Ko1 Then Exit Do
                ' Secant step on the shortfall Ko = kumBarwert − Betrag. Example: L1 = 1000, Ko1 =
                ' −150000, L2 = 4000, Ko2 = 5000 gives 1000 + 150000 × 3000 / 155000 ≈ 3903.23.
                Leibrentenbetrag = L1 - Ko1 * (L2 - L1) / (Ko2 - Ko1)
                ' Schutz vor falscher Division
                If Leibrentenbetrag < 0 Then Leibrentenbetrag = 0
                zahlungsreihe()
                ' altes Intervall überschreiben
                L1 = L2 : Ko1 = Ko2
                L2 = Leibrentenbetrag : Ko2 = kumBarwert - Betrag.Value
            Loop Until Math.Abs(Ko2 - Ko1) < 0.1 Or it = 10 ' Abbruchbedingung

            ' falls keine Lösung gefunden wurde
            If Math.Abs(Ko2) > Betrag.Value / 1000 Then
                prompt = "Es wurde keine Lösung gefunden. Prüfen Sie die Eingabedaten."
                reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")
                Exit Sub
            Else
                runden(Leibrentenbetrag, 2)
            End If
        Catch ex As Exception
            ' Any exception ends the search and is shown only in the status bar, with no message
            ' box.
            Me.TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub

    Private Sub combo2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles combo2.SelectedIndexChanged
        ' Kuda is the first period end of the year. An index of −1 leaves abst and Kuda unchanged.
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
