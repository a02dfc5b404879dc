' Checks the form's inputs before any calculation, in two variants: datencheck covers the detailed
' controls and datencheck_EinfachVersion covers the controls with a b suffix plus GebJahr and
' MaxJahre. Each variant first sets the shared flag datok to False and turns blank numeric fields
' into 0. It then runs a fixed sequence of checks. The first failing check colours its control and
' TTs, writes a German message into TTs, focuses the control and leaves, so datok stays False.
' Only when every check passes is datok set to True and TTs cleared, which makes datok the only
' result these Subs hand back.
Partial Public Class Prämie_Todesfallversicherung
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the checks in this order: birth dates, the birth-year range of the selected table, the
    ''' valuation date, birth dates against the valuation date, then Datum1, the optional minimum
    ''' and end dates, the dynamisation settings, and finally Datum1 against the end date.
    ''' </summary>
    Private Sub datencheck()
        Try
            ' Reset first, so that every Exit Sub below and the Catch path leave datok False.
            datok = False
            ' A blank field is given the value 0, so the comparisons below treat an empty entry as
            ' zero; for example, a blank Anzahl with check4 ticked fails at the Anzahl check.
            If Anpassung.Text = "" Then Anpassung.Value = 0
            If Anpassung2.Text = "" Then Anpassung2.Value = 0
            If Betrag.Text = "" Then Betrag.Value = 0
            If Anzahl.Text = "" Then Anzahl.Value = 0
            If Delta.Text = "" Then Delta.Value = 0
            If Delta2.Text = "" Then Delta2.Value = 0
            If DynAnz.Text = "" Then DynAnz.Value = 0
            If Maxsparrate.Text = "" Then Maxsparrate.Value = 0
            If Zins.Text = "" Then Zins.Value = 0

            ' Every check follows the same pattern: on failure it sets the highlight colour on the
            ' control and on TTs, writes the message, sets focus and exits; on success it resets
            ' the control to Color.Empty. Controls checked after a failing one keep whatever
            ' colour they already had.
            If Not IsDate(Gebdatum1.Value) Then
                Gebdatum1.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte das Geburtsdatum der 1. berechtigten Person eingeben"
                Gebdatum1.Focus()

                Exit Sub
            Else
                Gebdatum1.BackColor = Color.Empty
            End If
            ' The second birth date is only required when check1 is ticked. Otherwise its
            ' highlight is cleared so an earlier error colour does not stay on an unused field.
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
            Dim Datum, Datum2 As Date
            ' The combo5 entries at AnzahlFix_Tafeln - 2 and AnzahlFix_Tafeln - 1 accept different
            ' birth-year ranges, 1910–2004 and 1910–2009, both inclusive. A birth year of 2006
            ' fails under the first and passes under the second.
            If combo5.SelectedIndex = AnzahlFix_Tafeln - 2 Then
                Datum2 = Gebdatum1.Value
                If Year(Datum2) < 1910 Or Year(Datum2) > 2004 Then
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
                Datum2 = Gebdatum1.Value
                If Year(Datum2) < 1910 Or Year(Datum2) > 2009 Then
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
            ' The valuation date is checked only after both birth dates, because the next two
            ' tests compare each birth date against it.
            If Not IsDate(Stichtag.Value) Then
                Stichtag.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte das Bewertungsdatum eingeben. Der Barwert wird auf dieses Datum bezogen berechnet."
                Stichtag.Focus()
                Exit Sub
            Else
                Stichtag.BackColor = Color.Empty
            End If
            ' A birth date equal to the valuation date passes; only a later one is rejected. The
            ' same rule applies below to the second person when check1 is ticked.
            Datum = Stichtag.Value
            Datum2 = Gebdatum1.Value
            If Datum2 > Datum Then
                Gebdatum1.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Das Geburtsdatum darf nicht nach dem Bewertungsstichtag liegen."
                Gebdatum1.Focus()
                Exit Sub
            Else
                Gebdatum1.BackColor = Color.Empty
            End If
            If check1.Checked = True Then
                Datum = Stichtag.Value
                Datum2 = Gebdatum2.Value
                If Datum2 > Datum Then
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
            ' Datum1 is always required. Mindestdatum and Höchstdatum are only tested when check2
            ' or check3 is ticked.
            If Not IsDate(Datum1.Value) Then
                Datum1.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte das Karenzdatum eingeben."
                Datum1.Focus()
                Exit Sub
            Else
                Datum1.BackColor = Color.Empty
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

            ' The order of the two limits is only tested when both are active. Equal dates pass.
            If check2.Checked = True And check3.Checked = True Then
                Datum = Mindestdatum.Value
                Datum2 = Höchstdatum.Value
                If Datum > Datum2 Then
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
            ' With check4 ticked, a zero Anzahl is rejected, including a blank field that was
            ' turned into 0 above.
            If Anzahl.Value = 0 And check4.Checked Then
                Anzahl.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Sie haben Dynamisierung gewählt. Die Anzahl der Zahlungen,nach denen eine Anpassung der Sparrate erfolgt, muss grösser als '0' sein."
                Anzahl.Focus()
                Exit Sub
            Else
                Anzahl.BackColor = Color.Empty
            End If

            ' The number of adjustment steps only matters when dynamisation (check4) and check7
            ' are both ticked.
            If check4.Checked And check7.Checked And DynAnz.Value = 0 Then
                DynAnz.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Sie haben Dynamisierung gewählt. Die Anzahl der Dynamisierungsstufen muss bei einer Begrenzug größer als '0' sein. "
                DynAnz.Focus()
                Exit Sub
            Else
                DynAnz.BackColor = Color.Empty
            End If
            ' The cap test is skipped entirely while allhilfe is non-zero. With check4 and check6
            ' ticked, the cap must be strictly greater than the start amount: Betrag 100 with
            ' Maxsparrate 100 fails, while 100.01 passes.
            If allhilfe = 0 Then
                If check4.Checked And check6.Checked And Maxsparrate.Value <= Betrag.Value Then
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
            ' Höchstdatum is read whether or not check3 is ticked, but it is compared only when it
            ' is. A Datum1 equal to the end date passes.
            Datum = Datum1.Value
            Datum2 = Höchstdatum.Value
            If check3.Checked Then
                If Datum > Datum2 Then
                    Datum1.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das Karenzdatum darf nicht nach dem Versicherungsende liegen."
                    Datum1.Focus()
                    Exit Sub
                Else
                    Datum1.BackColor = Color.Empty
                End If
            Else
                Datum1.BackColor = Color.Empty
            End If
            ' Reached only when no check exited early.
            datok = True
            TTs.Text = ""
            TTs.BackColor = Color.Empty
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message

        End Try
    End Sub
    ''' <summary>
    ''' Works like datencheck for the simplified inputs: the birth year is a number in GebJahr
    ''' instead of a date, and the maximum term is a count in MaxJahre instead of an end date.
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

            ' For either of the two tables the entry must first be exactly four characters long.
            ' This rejects the default 0 or an entry like 949 before the range tests below.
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
            ' Uses the same inclusive ranges as datencheck, applied to the year number: 2004
            ' passes under AnzahlFix_Tafeln - 2, while 2005 passes only under AnzahlFix_Tafeln -
            ' 1.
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

            ' check2 and Mindestdatum are the same controls that datencheck tests. On a valid date
            ' this branch leaves the control's colour as it is.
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
            ' MaxJahre is compared with 0 as it stands, since it is not among the fields turned
            ' into 0 above.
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

            ' The deferral may equal the term but not exceed it: MaxJahre 10 with Aufschubjahre 12
            ' fails, and with 10 it passes. The highlight goes on Aufschubjahre, not on MaxJahre.
            If check3b.Checked = True Then
                If MaxJahre.Value < Aufschubjahre.Value Then
                    Aufschubjahre.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Die Karenzzeit darf nicht größer als die Versicherungsdauer sein."
                    Aufschubjahre.Focus()
                    Exit Sub
                Else
                    Aufschubjahre.BackColor = Color.Empty
                End If
            End If

            ' Reached only when no check exited early; this clears the message and background
            ' colour left in TTs by an earlier failure.
            datok = True
            TTs.Text = ""
            TTs.BackColor = Color.Empty
        Catch ex As Exception
            ' As in datencheck, an exception leaves datok False and shows only its message in TTs.
            TTs.Text = "Fehler: " & ex.Message

        End Try
    End Sub

End Class
