' Summarises a life-annuity calculation's inputs in a grid and runs the calculation from either
' the full input tab or the simple input tab. grunddaten writes one label/value row per input into
' fgG, using the form-level counter i as its write position. rechnen picks the input path from
' TabC and routes to rechnenBewG or iterationen depending on allhilfe. For the simple tab,
' Berechnen_Einfachversion first copies the simple inputs into the full-version controls and sets
' datok, which rechnen checks before going on.
Partial Public Class BewGLeibrente
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds the summary grid. Trace with one person, no minimum or maximum term and no dynamics:
    ''' heading at row 0, person rows 1-4, first payment at 5, interval 6, amount 7, Stichtag 8,
    ''' Zins 9, Sterbetafel 10, Label25 at 11, so the grid ends with 12 rows.
    ''' </summary>
    Private Sub grunddaten()

        Try

            With fgG
                .Clear()
                ' Reserves 30 rows up front. The rows that go unused are removed once i is known.
                .Rows.Count = 30
                .Cols.Count = 3
                ' A width of zero hides column 0. Labels go in column 1 and values in column 2.
                .Cols(0).Width = 0
                .Cols(1).Width = 300
                .Cols(2).Width = 250

                .Width = 575

                ' i is a shared field, not a local. After each block it points at the next free
                ' row.
                i = 0
                If allhilfe = 0 Or allhilfe = 2 Then
                    .Item(i, 1) = "Barwert einer Leibrente"
                Else
                    .Item(i, 1) = "Leibrente aus vorhandenem Kapital"
                End If
                '
                i = i + 1
                .Item(i, 1) = "1. Person"
                .Item(i, 2) = ""

                i = i + 1
                .Item(i, 1) = "Name"
                .Item(i, 2) = Namen.Value
                i = i + 1
                .Item(i, 1) = "Geschlecht"
                .Item(i, 2) = combo1.Text
                i = i + 1
                .Item(i, 1) = "Geburtsdatum"
                .Item(i, 2) = Gebdatum1.Text

                ' Moves past the birth-date row. The second-person block ends with its own
                ' increment, so the first-payment row lands on a free row either way.
                i = i + 1
                If check1.Checked Then
                    .Item(i, 1) = "2. Person"
                    .Item(i, 2) = ""
                    i = i + 1
                    .Item(i, 1) = "Name"
                    .Item(i, 2) = Namen2.Value
                    i = i + 1
                    .Item(i, 1) = "Geschlecht"
                    .Item(i, 2) = combo3.Text
                    i = i + 1
                    .Item(i, 1) = "Geburtsdatum"
                    .Item(i, 2) = Gebdatum2.Text
                    '
                    i = i + 1
                    .Item(i, 1) = "Rentenanpassung"
                    i = i + 1
                    .Item(i, 1) = "Anpassung bei Tod von Person Nr. 2"
                    .Item(i, 2) = Anpassung.Text & " " & combo6.Text
                    i = i + 1
                    .Item(i, 1) = "Anpassung bei Tod von Person Nr. 1"
                    .Item(i, 2) = Anpassung2.Text & " " & combo6b.Text
                    '
                    i = i + 1
                End If
                '
                .Item(i, 1) = "Datum 1. Leibrentenzahlung"
                .Item(i, 2) = Datum1.Text
                i = i + 1
                .Item(i, 1) = "Zahlungsabstand der Rentenzahlungen"
                ' combo2 holds the interval in months. The values 1, 3, 6 and 12 get names, and
                ' any other value, for example 2, is shown as "2 Monate".
                If combo2.Text = "1" Then
                    .Item(i, 2) = "Monatsweise"
                ElseIf combo2.Text = "3" Then
                    .Item(i, 2) = "Quartalsweise"
                ElseIf combo2.Text = "6" Then
                    .Item(i, 2) = "Halbjährlich"
                ElseIf combo2.Text = "12" Then
                    .Item(i, 2) = "Jährlich"
                Else
                    .Item(i, 2) = combo2.Text & " Monate"
                End If
                i = i + 1
                .Item(i, 1) = Label10.Text
                ' Formats the amount with thousands grouping and two decimals. The separators
                ' follow the current culture.
                .Item(i, 2) = Format(Betrag.Value, "###,#0.00") & " " & W1.Text
                '
                i = i + 1
                If check2.Checked Then
                    .Item(i, 1) = "Mindestlaufzeit der Rente"
                    .Item(i, 2) = Mindestdatum.Text
                    i = i + 1
                End If
                If check3.Checked Then
                    .Item(i, 1) = "Höchstlaufzeit der Rente"
                    .Item(i, 2) = Höchstdatum.Text
                    i = i + 1
                End If
                '
                .Item(i, 1) = "Berechnung erfolgt zum Bewertungsstichtag"
                .Item(i, 2) = Stichtag.Text
                '
                i = i + 1
                .Item(i, 1) = "Zinssatz"
                .Item(i, 2) = Zins.Text & " %"
                i = i + 1
                .Item(i, 1) = "Sterbetafel"
                .Item(i, 2) = tabellennameKurz
                i = i + 1
                If check4.Checked Then
                    .Item(i, 1) = "Dynamisierung jeweils nach"
                    .Item(i, 2) = Anzahl.Text & " Zahlungen"
                    i = i + 1
                    ' The Delta row appears only when Delta is nonzero. Whether it appeared
                    ' decides the wording of the Delta2 label.
                    If Delta.Value <> 0 Then
                        .Item(i, 1) = "Veränderung des Zahlungsbetrages"
                        .Item(i, 2) = Delta.Text & " %"
                        i = i + 1
                    End If
                    '
                    If Delta2.Value <> 0 Then
                        If Delta.Value <> 0 Then
                            .Item(i, 1) = "sowie Veränderung des Zahlungsbetrages"
                        Else
                            .Item(i, 1) = "jeweilige Veränderung des Zahlungsbetrages"
                        End If
                        .Item(i, 2) = Delta2.Text & " " & Combo10.Text
                        i = i + 1
                    End If
                    '
                    If check7.Checked Then
                        .Item(i, 1) = "Begrenzung der Dynamisierungsstufen auf"
                        .Item(i, 2) = DynAnz.Value
                        i = i + 1
                    End If
                    If check6.Checked Then
                        .Item(i, 1) = "Begrenzung der maximalen Sparrate auf"
                        .Item(i, 2) = Maxsparrate.Text & " " & Combo10.Text
                        i = i + 1
                    End If
                End If
                '
                .Item(i, 1) = Label25.Text
                .Item(i, 2) = L_Barwert.Text & " " & W1.Text


                i = i + 1
                ' The last written row is i-1, so i equals the number of filled rows, and the rest
                ' of the 30 are dropped.
                .Rows.Count = i

                ' Starts at 1 so the heading row keeps its default height. Me.i overwrites the row
                ' counter here.
                For Me.i = 1 To .Rows.Count - 1
                    .Rows(i).Height = 40
                Next
                '
            End With
            ' 
            fgG.Cols(2).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter

        Catch ex As Exception
            ' On error the grid stays as far as it was filled.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Starts a calculation. It hides output via Ausblenden, sets the wait cursor, then branches on
    ''' the selected tab.
    ''' </summary>
    Private Sub rechnen()
        Try
            Ausblenden()

            Me.Cursor = Cursors.WaitCursor

            ' When Vollversion is false and geba is true, this forces index 1 in both gender
            ' combos. It also sets both amount fields to 1000 (allhilfe 0 or 2) or 100000
            ' (allhilfe 1 or 3) before calculating, and tells the user.
            If Not Vollversion And geba = True Then
                combo1.SelectedIndex = 1
                combo1b.SelectedIndex = 1
                If allhilfe = 0 Or allhilfe = 2 Then
                    Betrag.Value = 1000
                    Betragb.Value = 1000
                    prompt = "In der Testversion werden einige Eingabefelder überschrieben:" & Chr(13) & _
                                "Geschlecht Person 1 = Weiblich" & Chr(13) & "Rentenbetrag = 1.000 €"
                ElseIf allhilfe = 1 Or allhilfe = 3 Then
                    Betrag.Value = 100000
                    Betragb.Value = 100000
                    prompt = "In der Testversion werden einige Eingabefelder überschrieben:" & Chr(13) & _
                                "Geschlecht Person 1 = Weiblich" & Chr(13) & "zu verrentendes Kapital = 100.000 €"
                End If
                reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")
            End If


            ' Tab 1 uses the full-version fields directly. For allhilfe 2, Betrag is taken as
            ' Leibrentenbetrag and rechnenBewG runs; every other allhilfe value goes through
            ' iterationen.
            If TabC.SelectedIndex = 1 Then

                If allhilfe = 2 Then
                    Leibrentenbetrag = Betrag.Value
                    rechnenBewG()
                Else
                    iterationen()
                End If

            Else
                ' Simple tab: copying overwrites the full-version fields. Cancel returns before
                ' anything is copied.
                reply = MsgBox("Sie nutzen die 'Einfach-Version' des Programms." & Chr(13) & _
                    Chr(13) & _
                    "Sofern Sie im Register 'Profi-Version' bereits Daten eingetragen haben," & Chr(13) & _
                "werden diese überschrieben." & Chr(13) & _
                Chr(13) & _
                "Um dies zu vermeiden, gehen Sie bitte wie folgt vor:" & Chr(13) & _
                "1. Klicken Sie auf 'Abbrechen'." & Chr(13) & _
                Chr(13) & _
                "2. Speichern Sie die Daten unter einem anderen Dateinamen." & Chr(13) & _
                Chr(13) & _
                "3. Wechseln Sie dann in die Einfach-Version.", MsgBoxStyle.OkCancel, "Bitte beachten !")

                If reply = MsgBoxResult.Cancel Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If

                Call Berechnen_Einfachversion()

                ' datok is set by datencheck_EinfachVersion inside Berechnen_Einfachversion. False
                ' means the inputs failed that check.
                If datok = False Then Exit Sub

                If allhilfe = 2 Then
                    Leibrentenbetrag = Betrag.Value
                    rechnenBewG()
                Else
                    iterationen()
                End If

            End If


            tooltip_Texte()


            fgB.Select(0, 0, 0, 0)
        Catch ex As Exception
            ' Errors in this method go to TTs rather than to a message box.
            TTs.Text = "Fehler: " & ex.Message
            Me.Cursor = Cursors.Default
        End Try
        '
    End Sub

    ''' <summary>
    ''' Copies the simple-tab inputs (mostly suffix b) into the full-version controls. Birth dates
    ''' and payment dates are derived from ages, a year and counts of months and years.
    ''' </summary>
    Private Sub Berechnen_Einfachversion()


        EG.Focus()
        ' Abstand is the combo index plus one; index 2 gives 3.
        Abstand = combo2b.SelectedIndex + 1

        Call datencheck_EinfachVersion()

        ' On failed validation nothing is copied and the cursor is reset. The caller sees datok
        ' and stops.
        If datok = False Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ' The valuation date is 1 January of the year entered in Bew_JAHR. The "01.01." prefix is
        ' parsed by CDate according to the current culture.
        Dim stichtagDatum As Date = CDate("01.01." & Bew_JAHR.Text)



        combo1.SelectedIndex = combo1b.SelectedIndex
        combo2.SelectedIndex = combo2b.SelectedIndex

        ' Subtracts the age ALa in whole years from the valuation date, so age 65 gives a birth
        ' date on 1 January, 65 years earlier.
        Gebdatum1.Value = DateAdd(DateInterval.Year, -ALa.Value, stichtagDatum)


        ' The second person's fields below are copied whether or not check1b is set; check1
        ' decides whether they are used.
        check1.Checked = check1b.Checked

        combo3.SelectedIndex = combo3b.SelectedIndex
        Gebdatum2.Value = DateAdd(DateInterval.Year, -ALb.Value, stichtagDatum)
        Anpassung.Value = Anpassungb.Value
        Anpassung2.Value = Anpassung2b.Value
        combo6.SelectedIndex = combo6neu.SelectedIndex
        combo6b.SelectedIndex = combo6bneu.SelectedIndex


        Stichtag.Value = stichtagDatum
        Zins.Value = zinsb.Value
        Betrag.Value = Betragb.Value
        combo5.SelectedIndex = combo5b.SelectedIndex

        '
        'Datum 1. Leibrentenzahlung
        If comboV.SelectedIndex = 0 Then
            ' Datum 1. Leibrentenzahlung = Stichtag
            Datum1.Value = stichtagDatum
        Else
            ' Otherwise the first payment falls combo2b.SelectedIndex + 1 months after the
            ' valuation date; index 2 gives 3 months.
            Datum1.Value = DateAdd(DateInterval.Month, combo2b.SelectedIndex + 1, stichtagDatum)
        End If
        '

        Datum1.Value = DateAdd(DateInterval.Year, Aufschubjahre.Value, Datum1.Value)


        ' Both term dates are computed from the shifted Datum1 in every case. The check boxes
        ' decide whether they appear in grunddaten.
        check2.Checked = check2b.Checked
        check3.Checked = check3b.Checked
        'Mindestlaufzeit Rente
        Mindestdatum.Value = DateAdd(DateInterval.Year, MinJahre.Value, Datum1.Value)
        'Höchstlaufzeit Rente
        Höchstdatum.Value = DateAdd(DateInterval.Year, MaxJahre.Value, Datum1.Value)

        ' Clearing check4 turns dynamics off for the simple version, so grunddaten writes no
        ' dynamics rows.
        check4.Checked = False
        rechnenBewG()

    End Sub

End Class
