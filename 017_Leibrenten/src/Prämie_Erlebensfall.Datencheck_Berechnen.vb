' Validates the input of a survival-benefit premium calculator, computes the premium by the
' equivalence principle and lists inputs and results in a summary grid. Berechnen_Click routes
' either to the Profi path or, after confirmation, to the Einfach path. The Einfach path copies
' its simpler inputs (ages, years) into the Profi controls and then runs the Profi path, so both
' paths end in the same validation and calculation. Validation reports through the shared flag
' datok and the status field TTs. The calculation passes intermediate present values through
' shared fields such as Prämie, kumBarwert, hi1 to hi3 and Zielbarwert, and grunddaten writes the
' form's inputs and result fields into fgG.
Partial Public Class Prämie_Erlebensfall
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks the Profi inputs in a fixed order and stops at the first failure. That control is
    ''' tinted, TTs shows the reason in the same tint, focus moves to the control and datok stays
    ''' False. Only when every check passes does datok become True and TTs get cleared, so callers
    ''' must test datok after the call.
    ''' </summary>
    Private Sub datencheck()
        Try
            ' Reset first so that an early Exit Sub or an exception leaves the data marked
            ' invalid.
            datok = False

            ' Empty numeric fields are set to 0 so the later comparisons and the calculation read
            ' a number instead of blank text.
            If Anpassung.Text = "" Then Anpassung.Value = 0
            If Anpassung2.Text = "" Then Anpassung2.Value = 0
            If Anzahl.Text = "" Then Anzahl.Value = 0
            If Delta.Text = "" Then Delta.Value = 0
            If Delta2.Text = "" Then Delta2.Value = 0
            If DynAnz.Text = "" Then DynAnz.Value = 0
            If Maxsparrate.Text = "" Then Maxsparrate.Value = 0
            If Zins.Text = "" Then Zins.Value = 0

            If Not IsDate(Gebdatum1.Value) Then
                Gebdatum1.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte das Geburtsdatum der 1. berechtigten Person eingeben"
                Gebdatum1.Focus()
                Exit Sub
            Else
                Gebdatum1.BackColor = Color.Empty
            End If
            ' The second birth date is required only when check1 marks a second person; otherwise
            ' any earlier tint is removed.
            If check1.Checked = True Then
                If Not IsDate(Gebdatum2.Value) Then
                    Gebdatum2.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Sie haben angekreuzt, das es eine 2. berechtigte Person gibt. Bitte daher das Geburtsdatum der 2. berechtigten Person eingeben"
                    Gebdatum2.Focus()
                    Exit Sub
                Else
                    Gebdatum2.BackColor = Color.Empty
                End If
            Else
                Gebdatum2.BackColor = Color.Empty
            End If

            Dim d1, d2 As Date
            ' The last two entries of the table list are generation tables with different valid
            ' birth-year ranges, and only the first person's birth year is tested against them.
            ' With AnzahlFix_Tafeln = 10, for example, index 8 admits 1910 to 2004 and index 9
            ' admits 1910 to 2009.
            If combo5.SelectedIndex = AnzahlFix_Tafeln - 2 Then
                d2 = CDate(Gebdatum1.Value)
                If Year(d2) < 1910 Or Year(d2) > 2004 Then
                    Gebdatum1.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Die ausgewählte Generationensterbetafel gilt nur für Geburtsjahre von 1910 bis 2004"
                    Gebdatum1.Focus()
                    Exit Sub
                Else
                    Gebdatum1.BackColor = Color.Empty
                End If
            Else
                Gebdatum1.BackColor = Color.Empty

            End If

            If combo5.SelectedIndex = AnzahlFix_Tafeln - 1 Then
                d2 = CDate(Gebdatum1.Value)
                If Year(d2) < 1910 Or Year(d2) > 2009 Then
                    Gebdatum1.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Die ausgewählte Generationensterbetafel gilt nur für Geburtsjahre von 1910 bis 2009"
                    Gebdatum1.Focus()
                    Exit Sub
                Else
                    Gebdatum1.BackColor = Color.Empty
                End If
            Else
                Gebdatum1.BackColor = Color.Empty
            End If


            If Not IsDate(Stichtag.Value) Then
                Stichtag.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte das Bewertungsdatum eingeben. Der Barwert wird auf dieses Datum bezogen berechnet."
                Stichtag.Focus()
                Exit Sub
            Else
                Stichtag.BackColor = Color.Empty
            End If
            ' Both values passed IsDate above, so CDate can convert them. A birth date equal to
            ' Stichtag is accepted; only a later one fails.
            d1 = CDate(Stichtag.Value)
            d2 = CDate(Gebdatum1.Value)
            If d2 > d1 Then
                Gebdatum1.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Das Geburtsdatum darf nicht nach dem Bewertungsstichtag liegen."
                Gebdatum1.Focus()
                Exit Sub
            Else
                Gebdatum1.BackColor = Color.Empty
            End If

            If check1.Checked = True Then
                d1 = CDate(Stichtag.Value)
                d2 = CDate(Gebdatum2.Value)
                If d2 > d1 Then
                    Gebdatum2.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das Geburtsdatum darf nicht nach dem Bewertungsstichtag liegen."
                    Gebdatum2.Focus()
                    Exit Sub
                Else
                    Gebdatum2.BackColor = Color.Empty
                End If
            Else
                Gebdatum2.BackColor = Color.Empty
            End If

            ' Mindestdatum and Höchstdatum are required only when their options check2 and check3
            ' are set.
            If check2.Checked = True Then
                If Not IsDate(Mindestdatum.Value) Then
                    Mindestdatum.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Bitte das Mindestdatum eingeben, bis zu dem Rentenzahlungen erfolgen."
                    Mindestdatum.Focus()
                    Exit Sub
                Else
                    Mindestdatum.BackColor = Color.Empty
                End If
            Else
                Mindestdatum.BackColor = Color.Empty
            End If

            If check3.Checked = True Then
                If Not IsDate(Höchstdatum.Value) Then
                    Höchstdatum.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Bitte das Datum des Versicherungsendes eingeben."
                    Höchstdatum.Focus()
                    Exit Sub
                Else
                    Höchstdatum.BackColor = Color.Empty
                End If
            Else
                Höchstdatum.BackColor = Color.Empty
            End If

            ' The order rule applies only when both dates are in use, and equal dates pass.
            If check2.Checked = True And check3.Checked = True Then
                d1 = CDate(Mindestdatum.Value)
                d2 = CDate(Höchstdatum.Value)
                If d1 > d2 Then
                    Mindestdatum.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das Mindestdatum darf nicht größer sein als das Höchstdatum"
                    Mindestdatum.Focus()
                    Exit Sub
                Else
                    Mindestdatum.BackColor = Color.Empty
                End If
            Else
                Mindestdatum.BackColor = Color.Empty
            End If




            ' Anzahl must be positive whenever check4 is set; with check4 off, a 0 is accepted.
            If Anzahl.Value = 0 And check4.Checked = True Then
                Anzahl.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Sie haben Dynamisierung gewählt. Die Anzahl der Zahlungen,nach denen eine Anpassung der Sparrate erfolgt, muss grösser als '0' sein."
                Anzahl.Focus()
                Exit Sub
            Else
                Anzahl.BackColor = Color.Empty
            End If

            ' The number of steps is required only when check4 and check7 are both set.
            If check4.Checked = True And check7.Checked = True And DynAnz.Value = 0 Then
                DynAnz.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Sie haben Dynamisierung gewählt. Die Anzahl der Dynamisierungsstufen muss bei einer Begrenzug größer als '0' sein. "
                DynAnz.Focus()
                Exit Sub
            Else
                DynAnz.BackColor = Color.Empty
            End If

            datok = True
            TTs.Text = ""
            TTs.BackColor = Color.Empty

        Catch ex As Exception
            ' An unexpected error ends the check with datok still False and the error message in
            ' TTs.
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub


    ''' <summary>
    ''' Same pattern for the Einfach tab: the first failing input is tinted, explained in TTs and
    ''' focused, and datok becomes True only after all checks pass.
    ''' </summary>
    Private Sub datencheck_EinfachVersion()
        Try
            datok = False

            If Anpassungb.Text = "" Then Anpassungb.Value = 0
            If Anpassung2b.Text = "" Then Anpassung2b.Value = 0
            If Betragb.Text = "" Then Betragb.Value = 0
            If zinsb.Text = "" Then zinsb.Value = 0
            If ALa.Text = "" Then ALa.Value = 0
            If ALb.Text = "" Then ALb.Value = 0

            If GebJahr.Text = "" Then GebJahr.Value = 0
            If A_Kostenb.Text = "" Then A_Kostenb.Value = 0
            If B_Kostenb.Text = "" Then B_Kostenb.Value = 0
            If D1_Kostenb.Text = "" Then D1_Kostenb.Value = 0

            ' For either generation table the birth year must have exactly four characters; the
            ' range tests below then limit it to that table's years.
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

            If check2.Checked = True Then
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


            ' With check3b set, MaxJahre must be non-zero.
            If check3b.Checked = True Then
                If MaxJahre.Value = 0 Then
                    MaxJahre.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Sie haben ´Höchstlaufzeit´ für die Rente gewählt. Geben Sie einen Wert > 0 ein."
                    MaxJahre.Focus()
                    Exit Sub
                End If

                MaxJahre.BackColor = Color.Empty
            Else
                MaxJahre.BackColor = Color.Empty

            End If

            ' This comparison runs whether or not check3b is set. Aufschubjahre may equal MaxJahre
            ' but not exceed it, so MaxJahre 20 with Aufschubjahre 25 fails.
            If MaxJahre.Value < Aufschubjahre.Value Then
                Aufschubjahre.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Die Karenzzeit darf nicht größer als die Versicherungsdauer sein."
                Aufschubjahre.Focus()
                Exit Sub
            Else
                Aufschubjahre.BackColor = Color.Empty
            End If
            datok = True
            TTs.Text = ""
            TTs.BackColor = Color.Empty

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub

#Region "Berechnungroutinen"

    ''' <summary>
    ''' Fills the short result fgG: labels in column 1, values in column 2; the rows of the second
    ''' person and of the minimum term and insurance end appear only when chosen.
    ''' </summary>
    Private Sub grunddaten()
        Try
            ' The grid starts with 40 rows, more than the largest layout needs, and is trimmed to
            ' i + 1 at the end. The shared counter i is advanced after each row is written.
            With fgG
                .Clear()
                .Rows.Count = 40
                .Cols.Count = 3
                ' Column 0 is hidden by zero width; captions go to column 1 and values to column
                ' 2.
                .Cols(0).Width = 0
                .Cols(1).Width = 350
                .Cols(2).Width = 250
                fgG.Width = 625
                i = 0
                ' Row 0 holds only the title.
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
                ' Form label texts are reused as row captions so the grid matches the form's
                ' wording, and money values carry the currency text from W1.
                fgG(i, 1) = Label30.Text
                fgG(i, 2) = Format(Betrag3.Value, "###,#0.00") & "  " & W1.Text
                i += 1
                fgG(i, 1) = "Auszahlungsdatum"
                fgG(i, 2) = Auszdatum.Text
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
                ' D1 is shown as a percentage, not as a currency amount.
                fgG(i, 1) = Label61.Text
                fgG(i, 2) = Format(D1_Kosten.Value, "###,#0.00") & "  %"
                ' One blank row before the present values.
                i += 2
                fgG(i, 1) = Label40.Text
                fgG(i, 2) = L_Barwert2.Text & " " & W1.Text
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
                ' Without optional rows, i ends at 20, giving 21 rows. A second person adds four
                ' rows and check2 and check3 add one each, so the grid has at most 27 rows.
                .Rows.Count = i + 1
                ' Heights are set from row 1 on, so the title row 0 keeps its default height.
                For i = 1 To .Rows.Count - 1
                    .Rows(i).Height = 40
                Next
                .Cols(2).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
            End With
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub Berechnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Berechnen.Click
        Try
            ' In the test version (Vollversion False and geba set), interest and benefit are
            ' forced to fixed values on both tabs before computing, and the user is told so.
            If Vollversion = False And geba Then
                Zins.Value = 10
                zinsb.Value = 10
                Betrag3.Value = 100000
                Betrag3b.Value = 100000
                prompt = "In der Testversion werden einige Eingabefelder überschrieben:" & Chr(13) & _
                        "Zins = 10 %" & Chr(13) & "Auszahlungsbetrag im Erlebensfall = 100.000 €"
                reply = MsgBox(prompt, vbOKOnly, "OK")
            End If

            ' The first premium is due at the start of the insurance and is always counted.
            Einbeziehen = True

            ' Index 1 is the Profi tab; the Einfach tab overwrites the Profi fields, hence the
            ' confirmation.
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
                     & Chr(13) & Chr(13) & "3. Wechseln Sie dann in die Einfach-Version.", _
                     vbOKCancel, "Bitte beachten !")
                ' On Cancel all fields stay untouched and nothing is computed.
                If reply = vbCancel Then
                    Cursor = Cursors.Default
                    Exit Sub
                End If
                Berechnen_Einfachversion()
            End If
            ' Shows the premium tableau (MatrixC).
            combo9.SelectedIndex = 1
        Catch ex As Exception
            ' Errors from either path end up as text in TTs rather than in a dialog.
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Equivalence principle: the present value of the premiums at the start of the insurance
    ''' equals the present value of the survival benefit plus the costs per premium payment (B)
    ''' and the closing costs (A). The premium series is proportional to the premium, so the
    ''' premium is that sum divided by the present value of a premium of 1.
    ''' </summary>
    Private Sub Berechnen_Profiversion()
        ' Focus moves to EG before validation; datencheck may then move it on to a faulty field.
        EG.Focus()
        datencheck()
        ' Nothing is computed and no result field changes unless validation passed.
        If datok = False Then Exit Sub

        ' Loads the mortality data for each person into P1 and P2, with the table number being the
        ' list index plus one. Person 2's data is loaded even when no second person is chosen.
        Call sterbetafelDaten(combo5.SelectedIndex + 1, combo1.SelectedIndex, Gebdatum1.Value, P1)
        Call sterbetafelDaten(combo5.SelectedIndex + 1, combo3.SelectedIndex, Gebdatum2.Value, P2)

        ' zahlungsreiheB leaves the present value of the survival benefit in kumbarwert2, which is
        ' kept as hi1.
        Call zahlungsreiheB()
        hi1 = kumbarwert2

        ' With Prämie = 1, the premium series yields in hi3 the present value of one unit of
        ' premium, the factor the premium is solved with.
        Prämie = 1
        Call zahlungsreiheC()
        hi3 = kumBarwert
        ' A zero factor leaves no premium to solve for and would divide by zero below, so the run
        ' stops with a message.
        If hi3 = 0 Then
            prompt = "Es wurde keine Lösung gefunden. Prüfen Sie die Eingabedaten."
            reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")
            Exit Sub
        End If
        ' Costs B are charged per premium payment, so their present value is B times the unit
        ' factor.
        hi2 = B_Kosten.Value * hi3
        B_Barwert.Text = Format(hi2, "###,#0.00")

        ' Worked example: hi1 = 80,000, B = 10, hi3 = 12.5 and A = 500 give hi2 = 125, Zielbarwert
        ' = 80,625 and Prämie = 80,625 / 12.5 = 6,450.
        Zielbarwert = hi1 + hi2 + A_Kosten.Value
        Prämie = Zielbarwert / hi3
        ' The series is recomputed with the solved premium so that MatrixC and kumBarwert show the
        ' real series rather than the unit series. By proportionality, kumBarwert then equals
        ' Zielbarwert up to rounding.
        Call zahlungsreiheC()
        PZ_Wert.Text = Format(Prämie, "###,#0.00")

        ' The collection costs D1 are a percentage of the gross premium.
        Prämie = Prämie / (1 - (D1_Kosten.Value / 100))
        ' A net premium of 6,450 with D1 = 5 gives 6,450 / 0.95 = 6,789.47 gross. PZ_Wert keeps
        ' the net figure and P_Wert the gross one.
        P_Wert.Text = Format(Prämie, "###,#0.00")

        A_Ko.Text = Format(A_Kosten.Value, "###,#0.00")
        Summe_Barwerte.Text = Format(Zielbarwert, "###,#0.00")

        einblenden()
    End Sub

    ''' <summary>
    ''' The premium series in MatrixC: Prämie every Combo7 months from P_Datum1 up to the insurance
    ''' end while the insured lives; kumBarwert receives its present value at Stichtag.
    ''' </summary>
    Private Sub zahlungsreiheC()
        ' Reads the current value of the shared Prämie, so Berechnen_Profiversion calls it first
        ' with 1 and then with the solved premium. Each call refills MatrixC.
        Leib_Rente.L_Zahlungsreihe(MatrixC, kumBarwert, check1.Checked, check2.Checked, True, False, _
                          check5.Checked, check6.Checked, check7.Checked, check8.Checked, Gebdatum1.Value, _
                          Gebdatum2.Value, Anpassung.Value, Anpassung2.Value, Stichtag.Value, Zins.Value, _
                          P_Datum1.Value, Mindestdatum.Value, Höchstdatum.Value, Combo7.SelectedIndex, _
                          combo6.SelectedIndex, combo6b.SelectedIndex, _
                          Prämie, 0, 0, 0, 0, 0, 0, P1, P2)
    End Sub

    ''' <summary>
    ''' Copies the Einfach inputs into the Profi fields, the ages as birth dates before 1 January
    ''' of the start year, and computes there.
    ''' </summary>
    Private Sub Berechnen_Einfachversion()
        EG.Focus()
        datencheck_EinfachVersion()
        ' Stops before any Profi field is overwritten if the Einfach inputs fail.
        If datok = False Then Exit Sub

        Dim VJB As Date
        ' VJB is the start of the insurance. For a generation table it is 1 January of the birth
        ' year plus the age ALa, so birth year B and age 60 give 1 January of B + 60; otherwise it
        ' is 1 January of the current year. The string is converted to a Date by the assignment.
        If combo5b.SelectedIndex = AnzahlFix_Tafeln - 1 Or combo5b.SelectedIndex = AnzahlFix_Tafeln - 2 Then
            VJB = "01.01." & GebJahr.Text
            VJB = DateAdd(DateInterval.Year, ALa.Value, VJB)
        Else
            VJB = "01.01." & Year(Today)
        End If

        combo1.SelectedIndex = combo1b.SelectedIndex
        ' Counting back ALa years from VJB puts the birth date on 1 January. With a generation
        ' table it lands in GebJahr, so datencheck's year check sees the same year.
        Gebdatum1.Value = DateAdd(DateInterval.Year, -ALa.Value, VJB)
        check1.Checked = check1b.Checked
        combo3.SelectedIndex = combo3b.SelectedIndex
        ' Person 2's age ALb is counted back from the same start.
        Gebdatum2.Value = DateAdd(DateInterval.Year, -ALb.Value, VJB)
        Anpassung.Value = Anpassungb.Value
        Anpassung2.Value = Anpassung2b.Value
        combo6.SelectedIndex = combo6neu.SelectedIndex
        combo6b.SelectedIndex = combo6bneu.SelectedIndex
        Combo7.SelectedIndex = Combo7b.SelectedIndex
        ' The valuation date and the first premium date both fall on the start, so premiums are
        ' valued from their first payment.
        Stichtag.Value = VJB
        P_Datum1.Value = VJB
        Zins.Value = zinsb.Value
        Betrag3.Value = Betrag3b.Value
        combo5.SelectedIndex = combo5b.SelectedIndex
        check2.Checked = check2b.Checked
        check3.Checked = check3b.Checked
        ' Minimum term and insurance end become dates MinJahre and MaxJahre years after the start.
        ' MaxJahre 20, for example, puts Höchstdatum, and with it the payout, 20 years after VJB.
        Mindestdatum.Value = DateAdd(DateInterval.Year, MinJahre.Value, VJB)
        Höchstdatum.Value = DateAdd(DateInterval.Year, MaxJahre.Value, VJB)
        ' The survival benefit falls due at the end of the insurance.
        Auszdatum.Value = Höchstdatum.Value
        ' Dynamisation is switched off, so datencheck's checks on Anzahl and DynAnz pass.
        check4.Checked = False
        A_Kosten.Value = A_Kostenb.Value
        B_Kosten.Value = B_Kostenb.Value
        D1_Kosten.Value = D1_Kostenb.Value

        ' The copied fields go through datencheck again, with the full Profi checks, before the
        ' calculation.
        Call Berechnen_Profiversion()
    End Sub
#End Region

End Class
