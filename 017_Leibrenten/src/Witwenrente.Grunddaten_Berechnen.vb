' Runs the annuity calculation for a form with a simple tab and a professional tab.
' Berechnen_Click may first overwrite some inputs, then either runs the professional path directly
' or asks for confirmation and runs the simple path. The simple path validates the simple-tab
' fields, copies them into the professional controls and joins the same route. Both routes rely on
' the shared datok flag set by the validation routines, load mortality-table data into P1 and P2,
' call zahlungsreihe or iterationen depending on allhilfe, and end with einblenden. grunddaten
' separately writes an input summary into the grid fgG, one label and value per row.
Option Explicit On 

Partial Public Class Witwenrente
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validates the simple-tab inputs and leaves datok True only when every check passes. A
    ''' failing check colours its field and TTs salmon, writes a hint into TTs, focuses the field
    ''' and exits, so only the first problem found is reported.
    ''' </summary>
    Private Sub datencheck_EinfachVersion()
        Try
            ' Reset first, so that an early Exit Sub or an exception leaves callers seeing a
            ' failure.
            datok = False

            ' Blank numeric fields are forced to 0 so that later comparisons and DateAdd calls on
            ' values such as ALa never work on empty text.
            If Anpassungb.Text = "" Then Anpassungb.Value = 0
            If Anpassung2b.Text = "" Then Anpassung2b.Value = 0
            If Betragb.Text = "" Then Betragb.Value = 0
            If zinsb.Text = "" Then zinsb.Value = 0
            If ALa.Text = "" Then ALa.Value = 0
            If ALb.Text = "" Then ALb.Value = 0
            If GebJahr.Text = "" Then GebJahr.Value = 0

            ' The last two entries of combo5b are the generation tables, and they need a
            ' four-character birth year. For example, with AnzahlFix_Tafeln = 10, indexes 8 and 9
            ' trigger this check.
            If combo5b.SelectedIndex = AnzahlFix_Tafeln - 1 Or combo5b.SelectedIndex = AnzahlFix_Tafeln - 2 Then
                If Len(GebJahr.Text) <> 4 Then
                    GebJahr.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Sie haben eine Generationensterbetafel gewählt. Geben Sie daher das Geburtsjahr ein: z.B. 1949"
                    GebJahr.Focus()
                    Exit Sub
                Else
                    GebJahr.BackColor = Color.Empty
                End If
            End If

            ' For the second-to-last table, the birth year must lie in 1910 to 2004. For example,
            ' 2005 fails and 2004 passes.
            If combo5b.SelectedIndex = AnzahlFix_Tafeln - 2 Then
                If GebJahr.Value < 1910 Or GebJahr.Value > 2004 Then
                    GebJahr.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Die ausgewählte Generationensterbetafel gilt nur für Geburtsjahre von 1910 bis 2004"
                    GebJahr.Focus()
                    Exit Sub
                Else
                    GebJahr.BackColor = Color.Empty
                End If
            End If

            ' The last table allows the wider range 1910 to 2009.
            If combo5b.SelectedIndex = AnzahlFix_Tafeln - 1 Then
                If GebJahr.Value < 1910 Or GebJahr.Value > 2009 Then
                    GebJahr.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Die ausgewählte Generationensterbetafel gilt nur für Geburtsjahre von 1910 bis 2009"
                    GebJahr.Focus()
                    Exit Sub
                Else
                    GebJahr.BackColor = Color.Empty
                End If
            End If

            If check2.Checked Then
                If Not IsDate(Mindestdatum.Value) Then
                    Mindestdatum.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Bitte das Mindestdatum eingeben, bis zu dem Rentenzahlungen erfolgen."
                    Mindestdatum.Focus()
                    Exit Sub
                End If
            Else
                Mindestdatum.BackColor = Color.Empty
            End If

            ' A maximum term of 0 years would make Höchstdatum equal Datum1 when
            ' Berechnen_Einfachversion adds MaxJahre to it, so a positive value is demanded.
            If check3b.Checked Then
                If MaxJahre.Value = 0 Then
                    MaxJahre.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Sie haben ´Höchstlaufzeit´ für die Rente gewählt. Geben Sie einen Wert >0 ein."
                    MaxJahre.Focus()
                    Exit Sub
                End If
            Else
                MaxJahre.BackColor = Color.Empty
            End If

            ' Reached only when no check exited early. The hint area is then cleared.
            datok = True
            TTs.Text = ""
            TTs.BackColor = Color.Empty

        Catch ex As Exception
            ' After an exception datok is still False, so both calling paths stop before
            ' calculating.
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Builds the printable summary in fgG. Row 0 gets a title chosen by allhilfe, and values other
    ''' than 0, 2, 3, 4 or 5 leave it blank. The field i counts the rows written, and optional rows
    ''' appear only when their checkbox or value asks for them.
    ''' </summary>
    Private Sub grunddaten()
        Try
            With fgG
                fgG.Clear()
                ' Thirty rows cover the longest case: 1 title, 4 per person for two persons,
                ' payment date, interval and amount (3), both term limits (2), date, interest and
                ' table (3), five dynamisation rows and the result row make 24.
                fgG.Rows.Count = 30
                fgG.Cols.Count = 3
                ' Width 0 hides column 0, leaving labels in column 1 and values in column 2. The
                ' 300 plus 250 fits inside the grid width of 575.
                fgG.Cols(0).Width = 0
                fgG.Cols(1).Width = 300
                fgG.Cols(2).Width = 250
                fgG.Width = 575

                i = 0


                If allhilfe = 0 Then
                    fgG(i, 1) = "Barwert einer Leibrente"
                ElseIf allhilfe = 2 Then
                    fgG(i, 1) = "Barwert einer Witwenrente"
                ElseIf allhilfe = 3 Then
                    fgG(i, 1) = "Barwert einer Witwerrente"
                ElseIf allhilfe = 4 Then
                    fgG(i, 1) = "Witwenrente aus vorhandenem Kapital"
                ElseIf allhilfe = 5 Then
                    fgG(i, 1) = "Witwerrente aus vorhandenem Kapital"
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

                If check1.Checked Then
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
                End If

                fgG(i, 1) = "Datum 1. Leibrentenzahlung"
                fgG(i, 2) = Datum1.Text
                i = i + 1

                fgG(i, 1) = "Zahlungsabstand der Rentenzahlungen"
                ' combo2.Text holds the interval in months. 1, 3, 6 and 12 get names, and any
                ' other entry is shown literally, e.g. "2" becomes "2 Monate".
                If combo2.Text = "1" Then
                    fgG(i, 2) = "Monatsweise"
                ElseIf combo2.Text = "3" Then
                    fgG(i, 2) = "Quartalsweise"
                ElseIf combo2.Text = "6" Then
                    fgG(i, 2) = "Halbjährlich"
                ElseIf combo2.Text = "12" Then
                    fgG(i, 2) = "Jährlich"
                Else
                    fgG(i, 2) = combo2.Text + " Monate"
                End If
                i = i + 1

                ' The label is taken from Label10's caption, so this row's wording follows
                ' whatever the form currently shows.
                fgG(i, 1) = Label10.Text
                fgG(i, 2) = Format(Betrag.Value, "###,#0.00") & " " & W1.Text
                i = i + 1

                If check2.Checked Then
                    fgG(i, 1) = "Mindestlaufzeit der Rente"
                    fgG(i, 2) = Mindestdatum.Text
                    i = i + 1
                End If

                If check3.Checked Then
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

                If check4.Checked Then
                    fgG(i, 1) = "Dynamisierung jeweils nach"
                    fgG(i, 2) = Anzahl.Text & " Zahlungen"
                    i = i + 1

                    If Delta.Value <> 0 Then
                        fgG(i, 1) = "Veränderung des Zahlungsbetrages"
                        fgG(i, 2) = Delta.Text & " %"
                        i = i + 1
                    End If

                    ' The wording depends on whether a percentage-change row was already written
                    ' above. Both wordings show the value with the unit from Combo10.
                    If Delta2.Value <> 0 Then
                        If Delta.Value <> 0 Then
                            fgG(i, 1) = "sowie Veränderung des Zahlungsbetrages"
                        Else
                            fgG(i, 1) = "jeweilige Veränderung des Zahlungsbetrages"
                        End If
                        fgG(i, 2) = Delta2.Text & " " & Combo10.Text
                        i = i + 1
                    End If

                    If check7.Checked Then
                        fgG(i, 1) = "Begrenzung der Dynamisierungsstufen auf"
                        fgG(i, 2) = DynAnz.Value
                        i = i + 1
                    End If

                    If check6.Checked Then
                        fgG(i, 1) = "Begrenzung der maximalen Sparrate auf"
                        fgG(i, 2) = Maxsparrate.Text & " " & Combo10.Text
                        i = i + 1
                    End If
                End If

                fgG(i, 1) = Label25.Text
                fgG(i, 2) = L_Barwert.Text & " " & W1.Text
                i = i + 1

                ' Trimming to i drops the unused preallocated rows, e.g. 17 written rows leave
                ' Rows.Count = 17.
                fgG.Rows.Count = i

                ' The loop uses the class field i as its counter, so i no longer holds the row
                ' count afterwards. Row 0, the title, keeps its default height.
                For Me.i = 1 To fgG.Rows.Count - 1
                    fgG.Rows(Me.i).Height = 40
                Next

            End With

            fgG.Cols(2).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Entry point for the calculate button. All errors end up in TTs rather than a message box.
    ''' </summary>
    Private Sub Berechnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Berechnen.Click

        Try

            ' When Vollversion is False and geba is set, interest and amount are overwritten in
            ' both tabs before calculating. allhilfe 2 or 3 gets an amount of 1000 and every other
            ' value gets 100000.
            If Not Vollversion And geba Then
                Zins.Value = 10
                zinsb.Value = 10

                If allhilfe = 2 Or allhilfe = 3 Then
                    Betrag.Value = 1000
                    Betragb.Value = 1000
                    prompt = "In der Testversion werden einige Eingabefelder überschrieben:" & vbCr & "Zins = 10 %" & vbCr & _
                    "Rentenbetrag = 1.000 €"
                Else
                    Betrag.Value = 100000
                    Betragb.Value = 100000
                    prompt = "In der Testversion werden einige Eingabefelder überschrieben:" & vbCr & "Zins = 10 %" & vbCr & _
                    "zu verrentendes Kapital = 100.000 €"
                End If

                reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")
            End If

            ' Tab index 1 runs the professional path directly. Any other tab first warns that the
            ' simple path overwrites the professional fields.
            If TabC.SelectedIndex = 1 Then
                Berechnen_Profiversion()
            Else
                reply = MsgBox("Sie nutzen die 'Einfach-Version' des Programms." & _
                                vbCr & vbCr & "Sofern Sie im Register 'Profi-Version' bereits Daten eingetragen haben," & _
                                vbCr & "werden diese überschrieben." & vbCr & vbCr & "Um dies zu vermeiden, gehen Sie bitte wie folgt vor:" & _
                               vbCr & "1. Klicken Sie auf 'Abbrechen'." & vbCr & vbCr & "2. Speichern Sie die Daten unter einem anderen Dateinamen." & _
                               vbCr & vbCr & "3. Wechseln Sie dann in die Einfach-Version.", MsgBoxStyle.OkCancel, "Bitte beachten !")


                ' On Cancel the cursor is reset and nothing is copied or calculated.
                If reply = MsgBoxResult.Cancel Then
                    Cursor = Cursors.Default
                    Exit Sub
                End If

                Berechnen_Einfachversion()
            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try


    End Sub

    ''' <summary>
    ''' Professional path: validates with datencheck, loads table data for both persons, then
    ''' computes either the payment series for a given amount (allhilfe 2 or 3) or runs iterationen
    ''' (allhilfe 4 or 5) before displaying results.
    ''' </summary>
    Private Sub Berechnen_Profiversion()

        EG.Focus()

        ' Abstand is the combo index plus one, so index 0 gives 1 and index 2 gives 3.
        Abstand = combo2.SelectedIndex + 1

        datencheck()
        If Not datok Then Exit Sub

        ' The table index is passed one-based. Data for the second person is loaded into P2 even
        ' when check1 is unchecked.
        sterbetafelDaten(combo5.SelectedIndex + 1, combo1.SelectedIndex, Gebdatum1.Value, P1)
        sterbetafelDaten(combo5.SelectedIndex + 1, combo3.SelectedIndex, Gebdatum2.Value, P2)


        ' For allhilfe values outside 2 to 5 neither routine runs, and only einblenden is called.
        If allhilfe = 2 Or allhilfe = 3 Then
            Leibrentenbetrag = Betrag.Value
            zahlungsreihe()


        ElseIf allhilfe = 4 Or allhilfe = 5 Then
            iterationen()
        End If

        einblenden()

    End Sub

    ''' <summary>
    ''' Simple path: checks the simple fields, translates ages and year counts into the dates the
    ''' professional controls expect, then repeats the full datencheck and the same calculation as
    ''' the professional path.
    ''' </summary>
    Private Sub Berechnen_Einfachversion()

        EG.Focus()

        Abstand = combo2b.SelectedIndex + 1

        datencheck_EinfachVersion()     'Datencheck für Einfachversion
        If Not datok Then Exit Sub


        '-----------------------  Übertragung der Daten vom Einfachen in das Profiformualar -------------------------

        'Bewertungsstichtage:
        Dim Stichtageinfach As Date
        ' For generation tables, the valuation date is 1 January of the birth year plus age A. For
        ' example, GebJahr 1949 and ALa 70 give 01.01.2019. Other tables use 1 January of the
        ' current year.
        If combo5b.SelectedIndex = AnzahlFix_Tafeln - 1 Or combo5b.SelectedIndex = AnzahlFix_Tafeln - 2 Then
            Stichtageinfach = DateAdd(DateInterval.Year, ALa.Value, CDate("01.01." & GebJahr.Text))
        Else
            Stichtageinfach = CDate("01.01." & Year(Today))
        End If

        'Person A

        combo1.SelectedIndex = combo1b.SelectedIndex
        combo2.SelectedIndex = combo2b.SelectedIndex
        ' Birth dates are derived backwards from the valuation date, so each person is exactly the
        ' entered age on it. For example, 01.01.2019 minus 70 years gives 01.01.1949. The same
        ' applies to ALb.
        Gebdatum1.Value = DateAdd(DateInterval.Year, -ALa.Value, Stichtageinfach)

        check1.Checked = check1b.Checked
        combo3.SelectedIndex = combo3b.SelectedIndex
        Gebdatum2.Value = DateAdd(DateInterval.Year, -ALb.Value, Stichtageinfach)

        Anpassung.Value = Anpassungb.Value
        Anpassung2.Value = Anpassung2b.Value
        combo6.SelectedIndex = combo6neu.SelectedIndex
        combo6b.SelectedIndex = combo6bneu.SelectedIndex

        Stichtag.Value = Stichtageinfach                    'Stichtag ist nun bekannt !

        Zins.Value = zinsb.Value
        Betrag.Value = Betragb.Value
        combo5.SelectedIndex = combo5b.SelectedIndex
        ' comboV index 0 places the first payment on the valuation date. Otherwise it falls one
        ' interval later, e.g. combo2b index 2 moves 01.01.2019 to 01.04.2019.
        If comboV.SelectedIndex = 0 Then Datum1.Value = Stichtageinfach Else Datum1.Value = DateAdd(DateInterval.Month, combo2b.SelectedIndex + 1, Stichtageinfach)


        ' Deferral years shift the first payment further, e.g. Aufschubjahre 5 turns 01.04.2019
        ' into 01.04.2024.
        Datum1.Value = DateAdd(DateInterval.Year, Aufschubjahre.Value, Datum1.Value)
        check2.Checked = check2b.Checked
        check3.Checked = check3b.Checked

        ' Both limits are counted from the shifted first payment and are computed even when their
        ' checkboxes are off. MinJahre 10 with the date above gives 01.04.2034.
        Mindestdatum.Value = DateAdd(DateInterval.Year, MinJahre.Value, Datum1.Value)
        Höchstdatum.Value = DateAdd(DateInterval.Year, MaxJahre.Value, Datum1.Value)

        check4.Checked = False              'Bewusste Entscheidung zugunsten des Anwenders im Sinne der Transparenz

        '------------------------------------------------------------------------------------------------------------------------------------

        datencheck()
        ' The second check validates the copied professional values, so inconsistencies introduced
        ' by the translation also stop the calculation.
        If Not datok Then Exit Sub

        sterbetafelDaten(combo5.SelectedIndex + 1, combo1.SelectedIndex, Gebdatum1.Value, P1)
        sterbetafelDaten(combo5.SelectedIndex + 1, combo3.SelectedIndex, Gebdatum2.Value, P2)

        If allhilfe = 2 Or allhilfe = 3 Then
            Leibrentenbetrag = Betrag.Value
            zahlungsreihe()

        ElseIf allhilfe = 4 Or allhilfe = 5 Then
            iterationen()
        End If

        einblenden()

    End Sub

End Class
