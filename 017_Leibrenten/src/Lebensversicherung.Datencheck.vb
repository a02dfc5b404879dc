' Validates the inputs of a life-annuity form and builds a two-column summary grid from them. The
' two validators, one for the full input set and one for the simpler variant whose controls end in
' "b" and which takes a birth year instead of a birth date, first put 0 into blank numeric fields.
' They then run their checks in a fixed order and stop at the first failure: the failing control
' and the status field TTs are tinted salmon, TTs gets a German message, and focus moves to that
' control. The shared flag datok is cleared on entry and set only after every check passes.
' grunddaten writes label/value rows into the C1FlexGrid fgG, adds the optional blocks only when
' their checkboxes are set, and then trims the grid to the rows it filled.
Imports C1.Win.C1FlexGrid

Partial Public Class Lebensversicherung
    Inherits Form


    Private Sub datencheck()
        Try
            ' Clearing datok first means every early Exit Sub, and any exception caught below,
            ' leaves datok False; only the end of the method sets it True.
            datok = False
            'Text vorhanden falls

            If Anpassung.Text = "" Then
                ' Blank numeric fields get 0 so the later comparisons always have a number to work
                ' with. For example, a blank Maxsparrate becomes 0 and then fails the Maxsparrate
                ' > Betrag test whenever dynamization and the rate cap are on and Betrag is 0 or
                ' more.
                Anpassung.Value = 0
            End If

            If Anpassung2.Text = "" Then
                Anpassung2.Value = 0
            End If

            If Betrag.Text = "" Then
                Betrag.Value = 0
            End If

            If Anzahl.Text = "" Then
                Anzahl.Value = 0
            End If

            If Delta.Text = "" Then
                Delta.Value = 0
            End If

            If Delta2.Text = "" Then
                Delta2.Value = 0
            End If

            If DynAnz.Text = "" Then
                DynAnz.Value = 0
            End If

            If Maxsparrate.Text = "" Then
                Maxsparrate.Value = 0
            End If

            If Zins.Text = "" Then
                Zins.Value = 0
            End If

            ' The first person's birth date is always required. Checking it here, before the
            ' generation-table tests, is what lets those tests call CDate on Gebdatum1.Value
            ' without failing on a non-date.
            If Not IsDate(Gebdatum1.Value) Then
                Gebdatum1.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte das Geburtsdatum der 1. berechtigten Person eingeben"
                Gebdatum1.Focus()
                Exit Sub
            Else : Gebdatum1.BackColor = Nothing
            End If

            ' The second birth date is required only when check1 marks a second entitled person;
            ' otherwise any earlier highlight on it is cleared.
            If check1.Checked = True Then
                If Not IsDate(Gebdatum2.Value) Then
                    Gebdatum2.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Sie haben angekreuzt, das es eine 2. berechtigte Person gibt. Bitte daher das Geburtsdatum der 2. berechtigten Person eingeben"
                    Gebdatum2.Focus()
                    Exit Sub
                End If
            Else
                Gebdatum2.BackColor = Nothing
            End If


            'Test, ob bei Auswahl einer Generationentafel das Alter des Plänebeforges im zulässigen Bereich liegt

            If combo5.SelectedIndex = AnzahlFix_Tafeln - 2 Then
                ' The second-to-last table index (AnzahlFix_Tafeln - 2) accepts birth years 1910
                ' through 2004 inclusive. For example, 1909 or 2005 is rejected, and 1910 passes.
                If Year(CDate(Gebdatum1.Value)) < 1910 Or Year(CDate(Gebdatum1.Value)) > 2004 Then
                    Gebdatum1.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Die ausgewählte Generationensterbetafel gilt nur für Geburtsjahre von 1910 bis 2004"
                    Gebdatum1.Focus()
                    Exit Sub
                Else
                    Gebdatum1.BackColor = Nothing
                End If
            Else
                ' When this table is not selected, the highlight on Gebdatum1 is still reset, so a
                ' red mark from an earlier failed run does not linger.
                Gebdatum1.BackColor = Nothing
            End If


            If combo5.SelectedIndex = AnzahlFix_Tafeln - 1 Then
                ' The last table index (AnzahlFix_Tafeln - 1) accepts birth years 1910 through
                ' 2009, which is five years wider than the other generation table.
                If Year(CDate(Gebdatum1.Value)) < 1910 Or Year(CDate(Gebdatum1.Value)) > 2009 Then
                    Gebdatum1.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Die ausgewählte Generationensterbetafel gilt nur für Geburtsjahre von 1910 bis 2009"
                    Gebdatum1.Focus()
                    Exit Sub
                Else
                    Gebdatum1.BackColor = Nothing
                End If
            Else
                Gebdatum1.BackColor = Nothing
            End If

            ' The valuation date is always required; per the message, the present value is
            ' computed as of this date.
            If Not IsDate(Stichtag.Value) Then
                Stichtag.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte das Bewertungsdatum eingeben. Der Barwert wird auf dieses Datum bezogen berechnet."
                Stichtag.Focus()
                Exit Sub
            Else : Stichtag.BackColor = Nothing
            End If

            Dim d As Date
            Dim e As Date
            d = Stichtag.Value
            e = Gebdatum1.Value

            ' The comparison is strict, so a birth date equal to the valuation date passes. A
            ' birth date of 2020-05-01 against a valuation date of 2020-01-01 is rejected.
            If e > d Then
                Gebdatum1.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Das Geburtsdatum darf nicht nach dem Bewertungsstichtag liegen."
                Gebdatum1.Focus()
                Exit Sub
            Else
                Gebdatum1.BackColor = Nothing
            End If

            ' The second person's birth date gets the same not-after-valuation test, but only when
            ' check1 is set.
            If check1.Checked = True Then
                d = Stichtag.Value
                e = Gebdatum2.Value
                If e > d Then
                    Gebdatum2.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das Geburtsdatum darf nicht nach dem Bewertungsstichtag liegen."
                    Gebdatum2.Focus()
                    Exit Sub
                End If
            Else
                Gebdatum2.BackColor = Nothing
            End If


            ' The waiting-period date in Datum1 is required in every case, not only when an option
            ' is ticked.
            If Not IsDate(Datum1.Value) Then
                Datum1.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte das Karenzdatum eingeben."
                Datum1.Focus()
                Exit Sub
            Else : Datum1.BackColor = Nothing
            End If

            ' The minimum payment date is checked only when check2 is set; when check2 is off, its
            ' highlight is cleared.
            If check2.Checked = True Then
                If Not IsDate(Mindestdatum.Value) Then
                    Mindestdatum.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Bitte das Mindestdatum eingeben, bis zu dem Rentenzahlungen erfolgen."
                    Mindestdatum.Focus()
                    Exit Sub
                End If
            Else
                Mindestdatum.BackColor = Nothing
            End If

            ' The insurance end date is required only when check3 is set.
            If check3.Checked = True Then
                If Not IsDate(Höchstdatum.Value) Then
                    Höchstdatum.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Bitte das Datum des Versicherungsendes eingeben."
                    Höchstdatum.Focus()
                    Exit Sub
                End If
            Else : Höchstdatum.BackColor = Nothing
            End If


            ' The ordering test runs only when both optional dates are active. Equal dates pass,
            ' and a minimum date one day after the end date is rejected.
            If check2.Checked = True And check3.Checked = True Then
                Dim termin1 As Date
                Dim termin2 As Date

                termin1 = Mindestdatum.Value
                termin2 = Höchstdatum.Value
                If termin1 > termin2 Then
                    Mindestdatum.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das Mindestdatum darf nicht größer sein als das Höchstdatum"
                    Mindestdatum.Focus()
                    Exit Sub
                End If
            Else : Mindestdatum.BackColor = Nothing
            End If



            ' With dynamization on (check4), the number of payments between adjustments must not
            ' be 0. A field left blank was turned into 0 above and fails here.
            If Anzahl.Value = 0 And check4.Checked = True Then
                Anzahl.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Sie haben Dynamisierung gewählt. Die Anzahl der Zahlungen,nach denen eine Anpassung der Sparrate erfolgt, muss grösser als '0' sein."
                Anzahl.Focus()
                Exit Sub
            Else : Anzahl.BackColor = Nothing
            End If


            ' A stage count of 0 is rejected only when both check4 and check7 are set.
            If check4.Checked = True And check7.Checked = True And DynAnz.Value = 0 Then
                DynAnz.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Sie haben Dynamisierung gewählt. Die Anzahl der Dynamisierungsstufen muss bei einer Begrenzug größer als '0' sein. "
                DynAnz.Focus()
                Exit Sub
            Else : DynAnz.BackColor = Nothing
            End If

            ' The maximum-rate test is skipped entirely unless allhilfe is 0; in every other case
            ' the Maxsparrate highlight is just cleared.
            If allhilfe = 0 Then
                ' The cap must be strictly above the starting amount. With Betrag 100, a
                ' Maxsparrate of 100 is rejected and 101 passes.
                If check4.Checked = True And check6.Checked = True And Maxsparrate.Value <= Betrag.Value Then
                    Maxsparrate.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Der maximale Sparbetrag muss größer sein als der Anfangssparbetrag"
                    Maxsparrate.Focus()
                    Exit Sub
                Else : Maxsparrate.BackColor = Nothing
                End If
            Else : Maxsparrate.BackColor = Nothing
            End If

            ' This point is reached only when no check exited early, so the status line is emptied
            ' and its color reset.
            datok = True
            TTs.Text = ""
            TTs.BackColor = Nothing

        Catch ex As Exception
            ' An exception leaves datok False and does not reset the TTs color; only the message
            ' text shows the error.
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as datencheck, but for the controls ending in "b". This version uses a birth
    ''' year and a maximum term in years instead of a birth date, a valuation date and an end date.
    ''' </summary>
    Private Sub datencheck_EinfachVersion()
        Try
            ' As in datencheck, any exit before the end keeps datok False.
            datok = False
            'Text vorhanden falls

            If Anpassungb.Text = "" Then
                Anpassungb.Value = 0
            End If

            If Anpassung2b.Text = "" Then
                Anpassung2b.Value = 0
            End If

            If Betragb.Text = "" Then
                Betragb.Value = 0
            End If


            If zinsb.Text = "" Then
                zinsb.Value = 0
            End If

            If ALa.Text = "" Then
                ALa.Value = 0
            End If

            If ALb.Text = "" Then
                ALb.Value = 0
            End If

            If GebJahr.Text = "" Then
                GebJahr.Value = 0
            End If


            'Test, ob bei Auswahl einer Generationentafel das Alter des Plänebeforges im zulässigen Bereich liegt
            If combo5b.SelectedIndex = AnzahlFix_Tafeln - 1 Or combo5b.SelectedIndex = AnzahlFix_Tafeln - 2 Then
                ' Either generation table needs a four-character year before the range tests run.
                ' For example, "949" is rejected here, while "1949" goes on to the range check.
                If Len(GebJahr.Text) <> 4 Then
                    GebJahr.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Sie haben eine Generationensterbetafel gewählt. Geben Sie daher das Geburtsjahr ein: z.B. 1949"
                    GebJahr.Focus()
                    Exit Sub
                Else
                    GebJahr.BackColor = Nothing
                End If
            End If


            If combo5b.SelectedIndex = AnzahlFix_Tafeln - 2 Then
                ' The range for the second-to-last table is 1910 to 2004, matching the full
                ' version but applied to the numeric year value.
                If GebJahr.Value < 1910 Or GebJahr.Value > 2004 Then
                    GebJahr.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Die ausgewählte Generationensterbetafel gilt nur für Geburtsjahre von 1910 bis 2004"
                    GebJahr.Focus()
                    Exit Sub
                Else
                    GebJahr.BackColor = Nothing
                End If
            End If

            If combo5b.SelectedIndex = AnzahlFix_Tafeln - 1 Then
                ' The last table allows years up to 2009; a year of 2010 is rejected.
                If GebJahr.Value < 1910 Or GebJahr.Value > 2009 Then
                    GebJahr.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Die ausgewählte Generationensterbetafel gilt nur für Geburtsjahre von 1910 bis 2009"
                    GebJahr.Focus()
                    Exit Sub
                Else
                    GebJahr.BackColor = Nothing
                End If
            End If

            ' This version uses the same check2 checkbox and Mindestdatum control as the full
            ' version, not controls ending in "b".
            If check2.Checked = True Then
                If Not IsDate(Mindestdatum.Value) Then
                    Mindestdatum.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Bitte das Mindestdatum eingeben, bis zu dem Rentenzahlungen erfolgen."
                    Mindestdatum.Focus()
                    Exit Sub
                End If
            Else
                Mindestdatum.BackColor = Nothing
            End If


            If check3b.Checked = True Then
                ' When a maximum annuity term is chosen (check3b), a term of 0 years is rejected.
                If MaxJahre.Value = 0 Then
                    MaxJahre.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Sie haben ´Höchstlaufzeit´ für die Rente gewählt. Geben Sie einen Wert > 0 ein."
                    MaxJahre.Focus()
                    Exit Sub
                End If
            Else
                MaxJahre.BackColor = Nothing
            End If

            ' Reached only when every check passed, so the status line is cleared.
            datok = True
            TTs.Text = ""
            TTs.BackColor = Nothing

        Catch ex As Exception
            ' On an exception datok stays False and the error text replaces the status message.
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub


    ''' <summary>
    ''' Fills fgG with one label/value row per input and result, in a fixed order. The counter i
    ''' always points at the next free row, and optional rows advance it only when they are written,
    ''' so no gaps appear.
    ''' </summary>
    Private Sub grunddaten()
        Try
            With fgG
                .Clear()
                ' Thirty rows are allocated in advance, which leaves room for the largest layout
                ' before the grid is trimmed at the end.
                .Rows.Count = 30
                .Cols.Count = 3
                ' Column 0 gets width 0 so only the label column (1) and the value column (2) are
                ' visible.
                .Cols(0).Width = 0
                .Cols(1).Width = 300
                .Cols(2).Width = 250
                .Width = 575
            End With

            i = 0
            ' Row 0 holds the tool name as a title; the loop near the end leaves this row at its
            ' default height.
            fgG.Item(i, 1) = toolname

            i = i + 1
            fgG.Item(i, 1) = "Name"
            fgG.Item(i, 2) = Namen.Value

            i = i + 1
            fgG.Item(i, 1) = "Geschlecht"
            fgG.Item(i, 2) = combo1.Text

            i = i + 1
            fgG.Item(i, 1) = "Geburtsdatum"
            fgG.Item(i, 2) = Gebdatum1.Text

            ' The increment before the branch moves i past the birth-date row. The second-person
            ' block then uses four rows and ends with i on the next free row.
            i = i + 1
            If check1.Checked = True Then
                fgG.Item(i, 1) = "2. Person"
                fgG.Item(i, 2) = ""

                i = i + 1
                fgG.Item(i, 1) = "Name"
                fgG.Item(i, 2) = Namen2.Value

                i = i + 1
                fgG.Item(i, 1) = "Geschlecht"
                fgG.Item(i, 2) = combo3.Text

                i = i + 1
                fgG.Item(i, 1) = "Geburtsdatum"
                fgG.Item(i, 2) = Gebdatum2.Text

                i = i + 1
            End If

            fgG.Item(i, 1) = "Auszahlungsbetrag im Todesfall"
            ' The "###,#0.00" format groups thousands and keeps two decimals, followed by the
            ' currency text from W1. For example, 12345.6 becomes 12,345.60 with separators taken
            ' from the current culture.
            fgG.Item(i, 2) = Format(Betrag.Value, "###,#0.00") & "  " & W1.Text

            i = i + 1
            fgG.Item(i, 1) = "Auszahlungsdatum"
            fgG.Item(i, 2) = combo2.Text

            i = i + 1
            fgG.Item(i, 1) = "Karenzzeit"
            fgG.Item(i, 2) = Datum1.Value

            i = i + 1
            fgG.Item(i, 1) = "Auszahlungsbetrag im Erlebensfall"
            fgG.Item(i, 2) = Format(Betrag3.Value, "###,#0.00") & "  " & W1.Text

            i = i + 1
            fgG.Item(i, 1) = "Auszahlungsdatum"
            fgG.Item(i, 2) = Auszdatum.Value

            i = i + 1
            ' The minimum-term and insurance-end rows appear only when their checkboxes are set.
            If check2.Checked = True Then
                fgG.Item(i, 1) = "Mindestlaufzeit der Rente"
                fgG.Item(i, 2) = Mindestdatum.Text
                i = i + 1
            End If

            If check3.Checked = True Then
                fgG.Item(i, 1) = "Versicherungsende"
                fgG.Item(i, 2) = Höchstdatum.Text
                i = i + 1
            End If

            fgG.Item(i, 1) = "Berechnung erfolgt zum Bewertungsstichtag"
            fgG.Item(i, 2) = Stichtag.Text

            i = i + 1
            fgG.Item(i, 1) = "Zinssatz"
            fgG.Item(i, 2) = Zins.Text & " %"

            i = i + 1
            fgG.Item(i, 1) = "Sterbetafel"
            fgG.Item(i, 2) = combo5.Text

            i = i + 1
            ' The dynamization block appears only when check4 is set. Inside it, each sub-row is
            ' added only when its value or option applies.
            If check4.Checked = True Then
                fgG.Item(i, 1) = "Dynamisierung jeweils nach"
                fgG.Item(i, 2) = Anzahl.Text & " Zahlungen"

                i = i + 1
                ' A zero percentage change is left out, not shown as 0 %.
                If Delta.Value <> 0 Then
                    fgG.Item(i, 1) = "Veränderung des Zahlungsbetrages"
                    fgG.Item(i, 2) = Delta.Text & " %"

                    i = i + 1
                End If
                If Delta2.Value <> 0 Then
                    ' The label depends on whether a percentage row was just written: "sowie ..."
                    ' continues it, and the other wording stands alone.
                    If Delta.Value <> 0 Then
                        fgG.Item(i, 1) = "sowie Veränderung des Zahlungsbetrages"
                    Else
                        fgG.Item(i, 1) = "jeweilige Veränderung des Zahlungsbetrages"
                    End If
                    fgG.Item(i, 2) = Delta2.Text & " " & Combo10.Text
                    i = i + 1
                End If

                If check7.Checked = True Then
                    fgG.Item(i, 1) = "Begrenzung der Dynamisierungsstufen auf"
                    fgG.Item(i, 2) = DynAnz.Value
                    i = i + 1
                End If


                If check6.Checked = True Then
                    fgG.Item(i, 1) = "Begrenzung der maximalen Sparrate auf"
                    fgG.Item(i, 2) = Maxsparrate.Text & " " & Combo10.Text

                    i = i + 1
                End If

            End If

            ' The three result rows take their labels from existing form captions and their values
            ' from the present-value labels, each followed by the currency text from W1.
            fgG.Item(i, 1) = Label25.Text
            fgG.Item(i, 2) = L_Barwert.Text & " " & W1.Text

            i = i + 1
            fgG.Item(i, 1) = Label40.Text
            fgG.Item(i, 2) = L_Barwert2.Text & " " & W1.Text

            i = i + 1
            fgG.Item(i, 1) = Label43.Text
            fgG.Item(i, 2) = L_Barwert3.Text & " " & W1.Text

            i = i + 1
            ' The previous step leaves i on the next free row, so the grid is cut there, with no
            ' empty row below the last entry. With every option on, the last data row is 25 and the
            ' grid keeps 26 rows. With no options, the last data row is 14 and the grid keeps 15 rows.
            fgG.Rows.Count = i
            ' Starting at 1 applies the height of 40 to every data row but leaves the title row
            ' unchanged.
            For i = 1 To fgG.Rows.Count - 1
                fgG.Rows(i).Height = 40
            Next

            With fgG
                ' The value column is right-aligned so that amounts line up.
                .Cols(2).TextAlign = TextAlignEnum.RightCenter
            End With

        Catch ex As Exception
            ' Unlike the validators, which write errors into TTs, this method reports errors in a
            ' message box.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

End Class
