' Fills the summary grid fgG with the inputs and result of a life-annuity calculation, and runs
' that calculation in a detailed mode and a simple mode. The simple mode turns its ages and year
' counts into dates on the detailed-mode controls, then follows the same path as the detailed
' mode. Both paths validate, stop when datok is False, load mortality data for both persons into
' P1 and P2, then either value the given payment (allhilfe = 0) or call iterationen, and finish
' with einblenden. The grid builder uses i as the next free row.
Imports C1.Win.C1FlexGrid
Partial Public Class Leibrente
    Inherits System.Windows.Forms.Form

#Region "Grunddaten in Tabelle schreiben"


    Private Sub grunddaten()


        Try


            With fgG
                .Clear()
                ' 30 is an upper bound: with every optional block switched on, 26 rows are
                ' written, and the count is trimmed to the rows used at the end.
                .Rows.Count = 30
                .Cols.Count = 3
                ' Zero width hides column 0, so only the label and value columns show.
                .Cols(0).Width = 0
                .Cols(1).Width = 300
                .Cols(2).Width = 250
                .Width = 575
            End With

            i = 0
            ' Row 0 is the title, chosen by the same allhilfe switch that picks the calculation
            ' branch.
            If allhilfe = 0 Then
                fgG(i, 1) = "Barwert einer Leibrente"

            Else
                fgG(i, 1) = "Leibrente aus vorhandenem Kapital"
            End If
            i = i + 1

            fgG(i, 1) = "1. Person"
            fgG(i, 2) = ""
            i = i + 1

            fgG(i, 1) = "Name"
            fgG(i, 2) = Namen.Value
            i = i + 1

            fgG(i, 1) = "Geschlecht"
            fgG(i, 2) = combo1.Text
            i = i + 1

            fgG(i, 1) = "Geburtsdatum"
            fgG(i, 2) = Gebdatum1.Text
            i = i + 1

            ' The second-person block adds seven rows, including both adjustment rows for the
            ' death of either person.
            If check1.Checked = True Then

                fgG(i, 1) = "2. Person"
                fgG(i, 2) = ""
                i = i + 1

                fgG(i, 1) = "Name"
                fgG(i, 2) = Namen2.Value
                i = i + 1

                fgG(i, 1) = "Geschlecht"
                fgG(i, 2) = combo3.Text
                i = i + 1

                fgG(i, 1) = "Geburtsdatum"
                fgG(i, 2) = Gebdatum2.Text
                i = i + 1

                fgG(i, 1) = "Rentenanpassung"
                i = i + 1

                fgG(i, 1) = "Anpassung bei Tod von Person Nr. 2"
                fgG(i, 2) = Anpassung.Text & " " & combo6.Text
                i = i + 1

                fgG(i, 1) = "Anpassung bei Tod von Person Nr. 1"
                fgG(i, 2) = Anpassung2.Text & " " & combo6b.Text
                i = i + 1

            End If

            fgG(i, 1) = "Datum 1. Leibrentenzahlung"
            fgG(i, 2) = Datum1.Text
            i = i + 1

            fgG(i, 1) = "Zahlungsabstand der Rentenzahlungen"
            ' combo2 holds the months between payments; 1, 3, 6 and 12 get names, and any other
            ' value such as "2" shows as "2 Monate".
            If combo2.Text = "1" Then fgG(i, 2) = "Monatsweise"
            If combo2.Text = "3" Then fgG(i, 2) = "Quartalsweise"
            If combo2.Text = "6" Then fgG(i, 2) = "Halbjährlich"
            If combo2.Text = "12" Then fgG(i, 2) = "Jährlich"
            If combo2.Text <> "1" And combo2.Text <> "3" And combo2.Text <> "6" And combo2.Text <> "12" Then fgG(i, 2) = combo2.Text & " Monate"
            i = i + 1

            fgG(i, 1) = Label10.Text
            ' The format gives grouped thousands and exactly two decimals, followed by the
            ' currency text from W1.
            fgG(i, 2) = Format(Betrag.Value, "###,#0.00") & " " & W1.Text
            i = i + 1

            If check2.Checked = True Then
                fgG(i, 1) = "Mindestlaufzeit der Rente"
                fgG(i, 2) = Mindestdatum.Text
                i = i + 1
            End If
            If check3.Checked = True Then
                fgG(i, 1) = "Höchstlaufzeit der Rente"
                fgG(i, 2) = Höchstdatum.Text
                i = i + 1
            End If


            fgG(i, 1) = "Berechnung erfolgt zum Bewertungsstichtag"
            fgG(i, 2) = Stichtag.Text
            i = i + 1

            fgG(i, 1) = "Zinssatz"
            fgG(i, 2) = Zins.Text & " %"
            i = i + 1

            fgG(i, 1) = "Sterbetafel"
            fgG(i, 2) = combo5.Text
            i = i + 1


            If check4.Checked = True Then
                fgG(i, 1) = "Dynamisierung jeweils nach"
                fgG(i, 2) = Anzahl.Text & " Zahlungen"
                i = i + 1

                ' Both change amounts are optional, and the label of the Delta2 row depends on
                ' whether a Delta row came before it.
                If Delta.Value <> 0 Then
                    fgG(i, 1) = "Veränderung des Zahlungsbetrages"
                    fgG(i, 2) = Delta.Text & " %"
                    i = i + 1
                End If

                If Delta2.Value <> 0 Then
                    If Delta.Value <> 0 Then
                        fgG(i, 1) = "sowie Veränderung des Zahlungsbetrages"
                    Else
                        fgG(i, 1) = "jeweilige Veränderung des Zahlungsbetrages"
                    End If
                    fgG(i, 2) = Delta2.Text & " " & Combo10.Text
                    i = i + 1
                End If

                If check7.Checked = True Then
                    fgG(i, 1) = "Begrenzung der Dynamisierungsstufen auf"
                    fgG(i, 2) = DynAnz.Value
                    i = i + 1
                End If

                If check6.Checked = True Then
                    fgG(i, 1) = "Begrenzung der maximalen Sparrate auf"
                    fgG(i, 2) = Maxsparrate.Text & " " & Combo10.Text
                    i = i + 1
                End If
            End If

            fgG(i, 1) = Label25.Text
            fgG(i, 2) = L_Barwert.Text & " " & W1.Text
            i = i + 1

            ' i already points past the result row, so the grid ends with the result row.
            fgG.Rows.Count = i
            ' The loop reuses i after the row count is set; row 0 keeps its default height and
            ' every later row gets height 40.
            For i = 1 To fgG.Rows.Count - 1
                fgG.Rows(i).Height = 40
            Next i

            With fgG
                .Cols(2).TextAlign = TextAlignEnum.RightCenter
            End With
        Catch ex As Exception
            ' On any error the grid keeps whatever rows were filled before the failure.
            MsgBox("Fehler: " + ex.Message)
        End Try

    End Sub



#End Region

#Region "Gleichgewicht zw. Barwert und Leistung passend machen"

    Private Sub Berechnen_Profiversion()
        EG.Focus()

        ' Abstand comes from the list position, not from the text that grunddaten reads; for
        ' example, position 2 gives 3.
        Abstand = combo2.SelectedIndex + 1

        datencheck()
        If datok = False Then Exit Sub

        ' The table index is shifted by one while the sex index is passed as is; P2 is loaded even
        ' when no second person is checked.
        sterbetafelDaten((combo5.SelectedIndex + 1), (combo1.SelectedIndex), Gebdatum1.Value, P1)
        sterbetafelDaten((combo5.SelectedIndex + 1), (combo3.SelectedIndex), Gebdatum2.Value, P2)

        If allhilfe = 0 Then
            Leibrentenbetrag = Betrag.Value
            zahlungsreihe()
            If Barwerttabelle_rechnen = True Then Barwerttabelle(Matrix)
        Else
            'geht gleichzeitig mit berechnen
            iterationen()
        End If

        einblenden()

    End Sub

    Private Sub Berechnen_Einfachversion()
        EG.Focus()

        Dim stichtagb As Date

        Abstand = combo2b.SelectedIndex + 1

        datencheck_EinfachVersion()
        If datok = False Then Exit Sub

        ' For the last two tables, the reference date is 1 January of GebJahr plus ALa years, e.g.
        ' GebJahr 1950 and ALa 70 give 01.01.2020. For the other tables it is 1 January of the
        ' current year.
        If combo5b.SelectedIndex = AnzahlFix_Tafeln - 1 Or combo5b.SelectedIndex = AnzahlFix_Tafeln - 2 Then
            stichtagb = CDate("01.01." & GebJahr.Text)
            stichtagb = DateAdd(DateInterval.Year, ALa.Value, stichtagb)
        Else
            stichtagb = CDate("01.01." & Year(Today))
        End If


        ' alle Daten übernehmen
        combo1.SelectedIndex = combo1b.SelectedIndex
        combo2.SelectedIndex = combo2b.SelectedIndex
        ' Subtracting the entered age from the reference date makes the person exactly ALa years
        ' old on the valuation date.
        Gebdatum1.Value = DateAdd(DateInterval.Year, -ALa.Value, stichtagb)
        check1.Checked = check1b.Checked
        combo3.SelectedIndex = combo3b.SelectedIndex
        Gebdatum2.Value = DateAdd(DateInterval.Year, -ALb.Value, stichtagb)
        Anpassung.Value = Anpassungb.Value
        Anpassung2.Value = Anpassung2b.Value
        combo6.SelectedIndex = combo6neu.SelectedIndex
        combo6b.SelectedIndex = combo6bneu.SelectedIndex

        Stichtag.Value = stichtagb
        Zins.Value = zinsb.Value
        Betrag.Value = Betragb.Value
        combo5.SelectedIndex = combo5b.SelectedIndex

        ' With index 0 the first payment falls on the reference date; otherwise it falls one
        ' payment interval later, e.g. 3 months for position 2. Aufschubjahre then defers it by
        ' whole years.
        If comboV.SelectedIndex = 0 Then
            Datum1.Value = stichtagb
        Else
            Datum1.Value = DateAdd(DateInterval.Month, combo2b.SelectedIndex + 1, stichtagb)
        End If
        Datum1.Value = DateAdd(DateInterval.Year, Aufschubjahre.Value, Datum1.Value)

        check2.Checked = check2b.Checked
        check3.Checked = check3b.Checked
        ' Minimum and maximum terms count from the first payment, e.g. Datum1 01.04.2020 with
        ' MinJahre 10 gives 01.04.2030.
        Mindestdatum.Value = DateAdd(DateInterval.Year, MinJahre.Value, Datum1.Value)
        Höchstdatum.Value = DateAdd(DateInterval.Year, MaxJahre.Value, Datum1.Value)

        ' Clearing check4 also keeps the dynamization rows out of the summary grid.
        check4.Checked = False 'keine Dynamisierung im Einfachmodus

        ' Berechnen
        datencheck()
        ' The second check applies the detailed-mode rules to the copied values before any
        ' mortality data is loaded.
        If datok = False Then Exit Sub

        sterbetafelDaten((combo5.SelectedIndex + 1), (combo1.SelectedIndex), Gebdatum1.Value, P1)
        sterbetafelDaten((combo5.SelectedIndex + 1), (combo3.SelectedIndex), Gebdatum2.Value, P2)

        If allhilfe = 0 Then
            Leibrentenbetrag = Betrag.Value
            zahlungsreihe()
            If Barwerttabelle_rechnen = True Then Barwerttabelle(Matrix)
        Else
            'geht gleichzeitig mit berechnen
            iterationen()
        End If

        einblenden()

    End Sub

#End Region


End Class
