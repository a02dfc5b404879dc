' Validates the entries of a pension-premium form before a calculation and reports the first
' problem found. The form has two variants: `datencheck` checks the full inputs (birth dates,
' valuation date, waiting date, optional minimum and maximum dates, and indexation settings), and
' `datencheck_EinfachVersion` checks the simpler inputs (birth year and year counts). Both start
' by setting `datok` to False and replacing blank numeric fields with 0. They then run their
' checks in a fixed order and stop at the first failure, which colours the offending control and
' `TTs`, writes a message to `TTs` and moves focus there. Only when every check passes is `datok`
' set to True and `TTs` cleared, so callers can read `datok` right after the call.
Partial Public Class Prämie_LV
    Inherits System.Windows.Forms.Form

    Private Sub datencheck()

        Try

            ' Reset first so that an early Exit Sub or an exception leaves the form marked
            ' invalid.
            datok = False
            ' Blank numeric fields are forced to 0 so the comparisons below and the later
            ' calculation read a number. For example, a cleared Anzahl becomes 0 and then fails
            ' the check further down if check4 is ticked.
            If Anpassung.Text = "" Then Anpassung.Value = 0
            If Anpassung2.Text = "" Then Anpassung2.Value = 0

            If Betrag.Text = "" Then Betrag.Value = 0

            If Anzahl.Text = "" Then Anzahl.Value = 0
            If Delta.Text = "" Then Delta.Value = 0
            If Delta2.Text = "" Then Delta2.Value = 0
            If DynAnz.Text = "" Then DynAnz.Value = 0
            If Maxsparrate.Text = "" Then Maxsparrate.Value = 0

            If Zins.Text = "" Then Zins.Value = 0

            ' The checks run in this order and the first failure wins, so only one control is
            ' highlighted and only one message is shown at a time.
            If Not IsDate(Gebdatum1.Value) Then
                Gebdatum1.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte das Geburtsdatum der 1. berechtigten Person eingeben"
                Gebdatum1.Focus()
                Exit Sub
            Else
                Gebdatum1.BackColor = Color.Empty
            End If

            ' The second person's birth date matters only when check1 is ticked. Otherwise its
            ' highlight is cleared so a leftover colour from an earlier run disappears.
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

            Dim Stich As Date
            Dim gebd As Date
            ' This range check applies only to the combo5 entry at index AnzahlFix_Tafeln - 2. For
            ' example, a birth year of 1905 or 2005 fails, while 1910 and 2004 both pass.
            If combo5.SelectedIndex = AnzahlFix_Tafeln - 2 Then
                gebd = Gebdatum1.Value
                If Year(gebd) < 1910 Or Year(gebd) > 2004 Then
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

            ' Same test for the entry at index AnzahlFix_Tafeln - 1, with the upper bound raised
            ' to 2009. For this entry a birth year of 2007 passes, but the same year fails for the
            ' entry checked above.
            If combo5.SelectedIndex = AnzahlFix_Tafeln - 1 Then
                gebd = Gebdatum1.Value
                If Year(gebd) < 1910 Or Year(gebd) > 2009 Then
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
            ' The date is read only after the IsDate test above, so the comparison works on a
            ' confirmed date. A birth date equal to the valuation date passes, because only a
            ' strictly later one fails.
            Stich = Stichtag.Value
            gebd = Gebdatum1.Value
            If gebd > Stich Then
                Gebdatum1.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Das Geburtsdatum darf nicht nach dem Bewertungsstichtag liegen."
                Gebdatum1.Focus()
                Exit Sub
            Else
                Gebdatum1.BackColor = Color.Empty
            End If

            ' Person 2 is compared with the valuation date only when check1 declares that person.
            If check1.Checked = True Then
                Stich = Stichtag.Value
                gebd = Gebdatum2.Value
                If gebd > Stich Then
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

            If Not IsDate(Datum1.Value) Then
                Datum1.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte das Karenzdatum eingeben."
                Datum1.Focus()
                Exit Sub
            Else
                Datum1.BackColor = Color.Empty
            End If

            ' The minimum payment date is required only when check2 is ticked, and the
            ' insurance-end date only when check3 is ticked.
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

            ' Ordering is checked only when both optional dates are in use. Equal dates pass, and
            ' a minimum date later than the end date fails.
            If check2.Checked = True And check3.Checked = True Then
                Dim mi, ho As Date
                mi = Mindestdatum.Value
                ho = Höchstdatum.Value
                If mi > ho Then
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


            ' With indexation (check4) on, the number of payments between adjustments must be
            ' nonzero.
            If Anzahl.Value = 0 And check4.Checked = True Then
                Anzahl.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Sie haben Dynamisierung gewählt. Die Anzahl der Zahlungen,nach denen eine Anpassung der Sparrate erfolgt, muss grösser als '0' sein."
                Anzahl.Focus()
                Exit Sub
            Else
                Anzahl.BackColor = Color.Empty
            End If

            ' Needs both check4 and check7 ticked. With either unticked, a zero step count passes.
            If check4.Checked = True And check7.Checked = True And DynAnz.Value = 0 Then
                DynAnz.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Sie haben Dynamisierung gewählt. Die Anzahl der Dynamisierungsstufen muss bei einer Begrenzug größer als '0' sein. "
                DynAnz.Focus()
                Exit Sub
            Else
                DynAnz.BackColor = Color.Empty
            End If

            ' When allhilfe is nonzero the maximum-rate check is skipped and its highlight is
            ' cleared. Otherwise, with check4 and check6 ticked, the maximum must exceed the
            ' starting amount: with Betrag 100, a Maxsparrate of 100 fails and 101 passes.
            If allhilfe = 0 Then
                If check4.Checked = True And check6.Checked = True And Maxsparrate.Value <= Betrag.Value Then
                    Maxsparrate.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Der maximale Sparbetrag muss größer sein als der Anfangssparbetrag"
                    Maxsparrate.Focus()
                    Exit Sub
                Else
                    Maxsparrate.BackColor = Color.Empty
                End If
            Else
                Maxsparrate.BackColor = Color.Empty
            End If

            ' Unlike the checks above, this comparison is not gated by a checkbox. A waiting date
            ' equal to the end date passes, and only a strictly later one fails.
            Dim kar, ver As Date
            kar = Datum1.Value
            ver = Höchstdatum.Value
            If kar > ver Then
                Datum1.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Das Karenzdatum darf nicht nach dem Versicherungsende liegen."
                Datum1.Focus()
                Exit Sub
            Else
                Datum1.BackColor = Color.Empty
            End If

            ' Execution reaches this point only when no check exited early. Clearing `TTs` removes
            ' any message left from an earlier failed run.
            datok = True
            TTs.Text = ""
            TTs.BackColor = Color.Empty

        Catch ex As Exception
            ' An exception leaves `datok` False, as set at the start, and shows the exception
            ' text. The background of `TTs` is not changed here.
            TTs.Text = "Fehler: " & ex.Message

        End Try

    End Sub

    ''' <summary>
    ''' Simpler variant working on the "b" controls, a birth year and year counts instead of full
    ''' dates. It shares check2 and Mindestdatum with the full version and follows the same
    ''' contract: `datok` False first, stop at the first failure, True at the end.
    ''' </summary>
    Private Sub datencheck_EinfachVersion()

        Try

            datok = False

            ' As in the full version, blank fields become 0. For GebJahr this means the length
            ' test below sees the reset value instead of an empty field.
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

            ' Either of the last two combo5b entries requires a birth year of exactly four
            ' characters. This rejects an entry such as 949 before the range tests run.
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

            ' The year limits match the full version: 1910 to 2004 for index AnzahlFix_Tafeln - 2,
            ' and 1910 to 2009 for index AnzahlFix_Tafeln - 1.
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
                Else
                    Mindestdatum.BackColor = Color.Empty
                End If
            Else
                Mindestdatum.BackColor = Color.Empty
            End If

            ' When the maximum-duration option check3b is ticked, MaxJahre must be nonzero.
            If check3b.Checked = True Then
                If MaxJahre.Value = 0 Then
                    MaxJahre.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Sie haben ´Höchstlaufzeit´ für die Rente gewählt. Geben Sie einen Wert > 0 ein."
                    MaxJahre.Focus()
                    Exit Sub
                Else
                    MaxJahre.BackColor = Color.Empty
                End If
            Else
                MaxJahre.BackColor = Color.Empty
            End If

            ' The waiting period may not exceed the maximum years. For example, MaxJahre 10 with
            ' Aufschubjahre 12 fails, while 10 and 10 pass. This comparison runs whether or not
            ' check3b is ticked.
            If MaxJahre.Value < Aufschubjahre.Value Then
                Aufschubjahre.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Die Karenzzeit darf nicht größer als die Versicherungsdauer sein."
                Aufschubjahre.Focus()
                Exit Sub
            Else
                Aufschubjahre.BackColor = Color.Empty
            End If

            ' Every check above has passed, so the inputs are accepted and the message bar is
            ' reset.
            datok = True
            TTs.Text = ""
            TTs.BackColor = Color.Empty

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message

        End Try

    End Sub

End Class
