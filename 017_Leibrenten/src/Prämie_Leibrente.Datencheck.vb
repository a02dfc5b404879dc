' Validates the inputs of the life-annuity premium form before any calculation. One method checks
' the detailed input fields and a second, reduced method checks the simplified ones. Both clear
' the shared flag datok first and set it True only after every check has passed, so a caller can
' read datok afterwards to decide whether to go on. Checks run in a fixed order and stop at the
' first failure: the offending control is tinted salmon (RGB 255,160,122) and focused, and the
' status label TTs gets the same tint plus a German message. On success TTs is emptied and its
' colour reset, while an exception leaves datok False and writes "Fehler: " followed by the
' exception message into TTs.
Partial Public Class Prämie_Leibrente
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the checks for the detailed form in order: blank numeric fields, birth dates,
    ''' table-specific birth-year ranges, valuation date, birth dates against it, first payment
    ''' date, optional minimum and maximum dates, dynamisation settings, maximum saving rate, and
    ''' finally the payment dates against the valuation date.
    ''' </summary>
    Private Sub datencheck()
        Try
            ' Cleared first so that every Exit Sub below, and the Catch, leaves datok False; only
            ' the final step sets it True.
            datok = False
            ' Blank input boxes get Value 0, so later comparisons such as Anzahl.Value = 0 or
            ' Maxsparrate.Value <= Betrag.Value see a number rather than an empty field.
            If Anpassung.Text = "" Then Anpassung.Value = 0
            If Anpassung2.Text = "" Then Anpassung2.Value = 0
            If Betrag.Text = "" Then Betrag.Value = 0
            If Anzahl.Text = "" Then Anzahl.Value = 0
            If Delta.Text = "" Then Delta.Value = 0
            If Delta2.Text = "" Then Delta2.Value = 0
            If DynAnz.Text = "" Then DynAnz.Value = 0
            If Maxsparrate.Text = "" Then Maxsparrate.Value = 0
            If Zins.Text = "" Then Zins.Value = 0
            'Check ob Gebdatum1 ein datum ist
            If Not IsDate(Gebdatum1.Value) Then
                ' Failure pattern used throughout: tint the control and TTs with the same salmon
                ' colour, explain the problem in TTs, move focus to the control and leave with
                ' datok still False.
                Gebdatum1.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte das Geburtsdatum der 1. berechtigten Person eingeben"
                Gebdatum1.Focus()
                Exit Sub
            Else
                ' Resetting the colour once the field is valid removes a highlight left over from
                ' an earlier failed run.
                Gebdatum1.BackColor = Color.Empty
            End If
            'Check ob Gebdatum2 ein datum ist
            If check1.Checked Then
                ' The second birth date is required only when check1 marks a second entitled
                ' person; otherwise its highlight is just cleared.
                If Not IsDate(Gebdatum2.Value) Then
                    Gebdatum2.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Sie haben angekreuzt, das es eine 2. berechtigte Person gibt. Bitte daher das Geburtsdatum der 2. berechtigten Person eingeben"
                    Gebdatum2.Focus()
                    Exit Sub
                End If
            Else
                Gebdatum2.BackColor = Color.Empty
            End If
            'Check ob das Geburtsdatum zur verwendeten Sterbetafel passt
            '-------Generationentafel 2004 R----------------
            Dim dt As DateTime
            ' The second-to-last fixed table index (AnzahlFix_Tafeln - 2) is the 2004 generation
            ' table. For example, with AnzahlFix_Tafeln = 12, SelectedIndex 10 triggers the 1910
            ' to 2004 birth-year range.
            If combo5.SelectedIndex = AnzahlFix_Tafeln - 2 Then
                dt = Gebdatum1.Value
                ' Both bounds are inclusive: birth years 1910 and 2004 pass, while 1909 and 2005
                ' fail.
                If (DateAndTime.Year(dt) < 1910) Or (DateAndTime.Year(dt) > 2004) Then
                    Gebdatum1.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Die ausgewählte Generationensterbetafel gilt nur für Geburtsjahre von 1910 bis 2004"
                    Gebdatum1.Focus()
                    Exit Sub
                Else
                    Gebdatum1.BackColor = Color.Empty
                End If
            Else
                ' Any other table places no year limit on the first birth date in this block.
                Gebdatum1.BackColor = Color.Empty
            End If
            ' Same range test for the second person, applied only when check1 is ticked.
            If check1.Checked Then
                If combo5.SelectedIndex = AnzahlFix_Tafeln - 2 Then
                    dt = Gebdatum2.Value
                    If (DateAndTime.Year(dt) < 1910) Or (DateAndTime.Year(dt) > 2004) Then
                        Gebdatum2.BackColor = Color.FromArgb(255, 160, 122)
                        TTs.BackColor = Color.FromArgb(255, 160, 122)
                        TTs.Text = "Die ausgewählte Generationensterbetafel gilt nur für Geburtsjahre von 1910 bis 2004"
                        Gebdatum2.Focus()
                        Exit Sub
                    Else
                        Gebdatum2.BackColor = Color.Empty
                    End If
                Else
                    Gebdatum2.BackColor = Color.Empty
                End If
            Else
                Gebdatum2.BackColor = Color.Empty
            End If
            '-------Generationentafel 2010 R----------------
            If combo5.SelectedIndex = AnzahlFix_Tafeln - 1 Then
                ' The last fixed index (AnzahlFix_Tafeln - 1) is the 2010 table, which raises the
                ' upper bound to 2009. A person born in 2007 fails under the 2004 table but passes
                ' here.
                dt = Gebdatum1.Value
                If (DateAndTime.Year(dt) < 1910) Or (DateAndTime.Year(dt) > 2009) Then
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
            If check1.Checked Then
                If combo5.SelectedIndex = AnzahlFix_Tafeln - 1 Then
                    dt = Gebdatum2.Value
                    If (DateAndTime.Year(dt) < 1910) Or (DateAndTime.Year(dt) > 2009) Then
                        Gebdatum2.BackColor = Color.FromArgb(255, 160, 122)
                        TTs.BackColor = Color.FromArgb(255, 160, 122)
                        TTs.Text = "Die ausgewählte Generationensterbetafel gilt nur für Geburtsjahre von 1910 bis 2009"
                        Gebdatum2.Focus()
                        Exit Sub
                    Else
                        Gebdatum2.BackColor = Color.Empty
                    End If
                Else
                    Gebdatum2.BackColor = Color.Empty
                End If
            End If

            'Check ob Gebdatum1<=Stichtag
            Dim dt0, dt1 As DateTime
            ' The valuation date is validated before it serves as the reference for the birth-date
            ' and payment-date comparisons below.
            If Not IsDate(Stichtag.Value) Then
                Stichtag.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte das Bewertungsdatum eingeben. Der Barwert der Rentenzahlungen wird auf dieses Datum bezogen berechnet."
                Stichtag.Focus()
                Exit Sub
            Else
                Stichtag.BackColor = Color.Empty
            End If
            dt0 = Stichtag.Value
            dt1 = Gebdatum1.Value
            ' Compares full dates, so a birth on the valuation day itself is accepted; only a
            ' later date fails.
            If dt1 > dt0 Then
                Gebdatum1.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Das Geburtsdatum darf nicht nach dem Bewertungsstichtag liegen."
                Gebdatum1.Focus()
                Exit Sub
            Else
                Gebdatum1.BackColor = Color.Empty
            End If
            ' The second birth date is compared against the valuation date only when check1 is
            ' ticked.
            If check1.Checked Then
                dt0 = Stichtag.Value
                dt1 = Gebdatum2.Value
                If dt1 > dt0 Then
                    Gebdatum2.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das Geburtsdatum darf nicht nach dem Bewertungsstichtag liegen."
                    Gebdatum2.Focus()
                    Exit Sub
                End If
            Else
                Gebdatum2.BackColor = Color.Empty
            End If
            'Check ob das Datum1 der ersten Rentenzahlung ein datum ist
            If Not IsDate(Datum1.Value) Then
                ' Datum1, the first annuity payment date, is required in every case and is later
                ' compared against the valuation date.
                Datum1.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte das 1. Leibrentenzahlungsdatum eingeben."
                Datum1.Focus()
                Exit Sub
            Else
                Datum1.BackColor = Color.Empty
            End If
            'Check ob Mindestdatum ein datum ist
            If check2.Checked Then
                ' The minimum and maximum payment dates are required only when check2 or check3,
                ' respectively, is ticked.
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
            'Check ob Höchstdatum ein datum ist
            If check3.Checked Then
                If Not IsDate(Höchstdatum.Value) Then
                    Höchstdatum.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Bitte das Höchstdatum eingeben, bis zu dem Rentenzahlungen erfolgen."
                    Höchstdatum.Focus()
                    Exit Sub
                End If
            Else
                Höchstdatum.BackColor = Color.Empty
            End If
            'Check ob Mindestdatum>Höchstdatum (falls Checkboxen aktiviert sind)
            If check2.Checked And check3.Checked Then
                ' Their order is tested only when both limits are active. Equal dates pass,
                ' because only a minimum later than the maximum fails.
                dt0 = Mindestdatum.Value
                dt1 = Höchstdatum.Value
                If dt0 > dt1 Then
                    Mindestdatum.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das Mindestdatum darf nicht größer sein als das Höchstdatum"
                    Mindestdatum.Focus()
                    Exit Sub
                End If
            Else
                Mindestdatum.BackColor = Color.Empty
            End If
            'Check ob Stichtag ein datum ist

            'Check ob Anzahl=0, wenn Dynamisierung gewählt (es muss sich nach Anzahl Zahlungen die Sparrate ändern)
            If Anzahl.Value = 0 And check4.Checked Then
                Anzahl.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Sie haben Dynamisierung gewählt. Die Anzahl der Zahlungen,nach denen eine Anpassung der Sparrate erfolgt, muss grösser als '0' sein."
                Anzahl.Focus()
                Exit Sub
            Else
                Anzahl.BackColor = Color.Empty
            End If
            'Check ob Anzahl Dynamisierungsstufen=0, wenn Dynamisierung gewählt und Begrenzung
            If (check4.Checked And check7.Checked) And DynAnz.Value = 0 Then
                DynAnz.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Sie haben Dynamisierung gewählt. Die Anzahl der Dynamisierungsstufen muss bei einer Begrenzug größer als '0' sein. "
                DynAnz.Focus()
                Exit Sub
            Else
                DynAnz.BackColor = Color.Empty
            End If
            'Check ob Maximalsparrate>Sparrate1, wenn Dynamisierung gewählt und Höchstbetrag mindestens 1 ist
            If allhilfe = 0 Then
                ' Maxsparrate must strictly exceed Betrag: with Betrag 100, a maximum of 100 fails
                ' and 101 passes.
                If (check4.Checked And check6.Checked) And Maxsparrate.Value <= Betrag.Value Then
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
            'Check ob Datum der ersten Rentenzahlung (fällige Renten)>Stichtag
            dt0 = Stichtag.Value
            ' Reuses dt0 and dt1. The first annuity payment may fall on the valuation date but not
            ' before it.
            dt1 = Datum1.Value
            If dt1 < dt0 Then
                Datum1.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Das Datum der 1. Rentenzahlung darf nicht vor Versicherungsbeginn liegen."
                Datum1.Focus()
                Exit Sub
            Else
                Datum1.BackColor = Color.Empty
            End If
            'Check ob erste Prämienzahlung>=Stichtag
            dt0 = Stichtag.Value
            ' The first premium date P_Datum1 gets the same not-before-valuation-date rule, as the
            ' last check of the sequence.
            dt1 = P_Datum1.Value
            If dt1 < dt0 Then
                P_Datum1.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Die erste Prämienzahlung darf nicht vor dem Versicherungsbeginn liegen."
                P_Datum1.Focus()
                Exit Sub
            Else
                P_Datum1.BackColor = Color.Empty
            End If
            ' Reached only when no check exited early. Clearing TTs removes the last error message
            ' and its tint.
            datok = True
            TTs.Text = ""
            TTs.BackColor = Color.Empty
        Catch ex As Exception
            ' datok stays False from the start of the method. Only the text is set here, so TTs
            ' keeps whatever colour it had before.
            TTs.Text = "Fehler: " + ex.Message()
        End Try
    End Sub
    ''' <summary>
    ''' Reduced check for the simplified inputs: the birth year is a number instead of a date, and a
    ''' maximum term in years replaces the maximum date. It follows the same datok and highlight
    ''' pattern as datencheck.
    ''' </summary>
    Private Sub datencheck_EinfachVersion() 'vereinfachte Version zur Ausführung von diesem Formular
        Try
            datok = False 'Überprüfung ob die Daten stimmen
            ' Same blank-to-zero defaulting as in datencheck, applied to the simplified fields.
            If Anpassungb.Text = "" Then Anpassungb.Value = 0
            If Anpassung2b.Text = "" Then Anpassung2b.Value = 0
            If Betragb.Text = "" Then Betragb.Value = 0
            If zinsb.Text = "" Then zinsb.Value = 0
            If ALa.Text = "" Then ALa.Value = 0
            If ALb.Text = "" Then ALb.Value = 0
            If GebJahr.Text = "" Then GebJahr.Value = 0
            'JG für Generationentafel angegeben
            If combo5b.SelectedIndex = AnzahlFix_Tafeln - 1 Or combo5b.SelectedIndex = AnzahlFix_Tafeln - 2 Then
                ' For either generation table, the birth-year text must be exactly four characters
                ' long, so 949 fails while 1949 passes.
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
            'Generationentafel 2004R
            If combo5b.SelectedIndex = AnzahlFix_Tafeln - 2 Then
                ' After the length test, the numeric range is enforced per table with inclusive
                ' bounds, here 1910 to 2004.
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
            'Generationentafel 2010R
            If combo5b.SelectedIndex = AnzahlFix_Tafeln - 1 Then
                ' The 2010 table accepts birth years 1910 to 2009, so 2008 passes here although it
                ' would fail under the 2004 table.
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

            'Check ob Mindestdatum ein datum ist
            If check2.Checked Then
                ' The minimum date remains a date field in this version and is checked only when
                ' check2 is ticked.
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
            'Check ob Höchstlaufzeit gewählt wurde, eine Eingabe>0 eingegeben wurde
            If check3b.Checked Then
                ' With the maximum-term option check3b on, MaxJahre must not be 0; this test
                ' rejects exactly 0 and nothing else.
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

            ' Success is signalled exactly as in datencheck, by setting datok and clearing the
            ' message and tint of TTs.
            datok = True
            TTs.Text = ""
            TTs.BackColor = Color.Empty
        Catch ex As Exception
            ' Exceptions are reported in TTs while datok keeps the False it received at the start.
            TTs.Text = "Fehler: " + ex.Message()
        End Try
    End Sub
End Class
