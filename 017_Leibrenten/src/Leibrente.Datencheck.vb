' Validates the form's inputs before a calculation, in two variants: a full check working from
' birth dates, a valuation date and payment dates, and a simplified check working from a birth
' year. Both run their tests in a fixed order and stop at the first failure. On a failure they
' give the offending control and the status field TTs the same highlight, put a message in TTs,
' move focus to that control and exit. The shared flag datok carries the result: it is reset to
' False on entry and set to True only after the last test, so any early exit or caught exception
' leaves it False.
Imports System
Imports System.Windows.Forms
Imports System.Drawing
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Imports C1.C1Excel

Imports C1.C1Pdf

Partial Public Class Leibrente
    Inherits System.Windows.Forms.Form

    ' Version 1.0.0.0 vom 11.06.2009

    Private Sub datencheck()
        ' Date conversions from control values below can throw; the Catch shows the message and
        ' leaves datok False.
        Try
            ' Cleared first so a result from an earlier run can never survive a failed check. The
            ' blank-to-zero lines that follow give the numeric comparisons further down a value to
            ' work with, so an empty field behaves exactly like 0.
            datok = False

            'Test auf Gültigkeit der Daten
            If Anpassung.Text = "" Then Anpassung.Value = 0
            If Anpassung2.Text = "" Then Anpassung2.Value = 0
            If Betrag.Text = "" Then Betrag.Value = 0
            If Anzahl.Text = "" Then Anzahl.Value = 0
            If Delta.Text = "" Then Delta.Value = 0
            If Delta2.Text = "" Then Delta2.Value = 0
            If DynAnz.Text = "" Then DynAnz.Value = 0
            If Maxsparrate.Text = "" Then Maxsparrate.Value = 0
            If Zins.Text = "" Then Zins.Value = 0

            'Test auf Gültigkeit der 1. Gebdatum 
            If Not IsDate(Gebdatum1.Value) Then
                ' Every failure uses the same pattern: highlight the field and TTs, explain the
                ' problem, focus the field and exit, so the user sees only the first problem in
                ' check order.
                Gebdatum1.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte das Geburtsdatum der 1. berechtigten Person eingeben"
                Gebdatum1.Focus()
                Exit Sub
            Else
                ' A passing field has its highlight cleared, so a value corrected after an earlier
                ' failed run no longer shows as wrong.
                Gebdatum1.BackColor = Color.Empty
            End If
            ' The second birth date is required only when check1 is ticked; otherwise its
            ' highlight is cleared and the value is ignored.
            If check1.Checked Then
                'Test auf Gültigkeit der 2. Gebdatum 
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

            ' The second-to-last entry of combo5 (index AnzahlFix_Tafeln - 2) selects a generation
            ' table that only accepts birth years from 1910 to 2004, both inclusive.
            If combo5.SelectedIndex = (Module1.AnzahlFix_Tafeln - 2) Then           'GSDeig.Riester
                Dim Gebdat As Date = Gebdatum1.Value
                ' Example: 1909 and 2005 are rejected, while 1910 and 2004 pass. The date was
                ' already confirmed by IsDate above, so the conversion only extracts the year.
                If (Year(Gebdat) < 1910 Or Year(Gebdat) > 2004) Then
                    Gebdatum1.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Die ausgewählte Generationensterbetafel gilt nur für Geburtsjahre von 1910 bis 2004"
                    Gebdatum1.Focus()
                    Exit Sub
                Else
                    Gebdatum1.BackColor = Color.Empty
                End If
            Else
                ' With any other table the year range does not apply, and an earlier range
                ' highlight is cleared.
                Gebdatum1.BackColor = Color.Empty
            End If

            If check1.Checked Then
                ' Same year rule for the second person, applied only when check1 is ticked.
                If combo5.SelectedIndex = (Module1.AnzahlFix_Tafeln - 2) Then           'GSDeig.Riester
                    Dim Gebdat As Date = Gebdatum2.Value
                    If (Year(Gebdat) < 1910 Or Year(Gebdat) > 2004) Then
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
            End If

            ' The last entry of combo5 (index AnzahlFix_Tafeln - 1) accepts a wider range, up to
            ' 2009. Example: a birth year of 2007 passes here but fails with the second-to-last
            ' table.
            If combo5.SelectedIndex = (Module1.AnzahlFix_Tafeln - 1) Then           'GSDeig
                Dim Gebdat As Date = Gebdatum1.Value
                If (Year(Gebdat) < 1910 Or Year(Gebdat) > 2009) Then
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
                If combo5.SelectedIndex = (Module1.AnzahlFix_Tafeln - 1) Then           'GSDeig
                    Dim Gebdat As Date = Gebdatum2.Value
                    If (Year(Gebdat) < 1910 Or Year(Gebdat) > 2009) Then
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
            ' 2018.04.19
            'Test auf Gültigkeit des Bewertungsdatums 
            If Not IsDate(Stichtag.Value) Then
                Stichtag.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte das Bewertungsdatum eingeben. Der Barwert der Rentenzahlungen wird auf dieses Datum bezogen berechnet."
                Stichtag.Focus()
                Exit Sub
            Else
                Stichtag.BackColor = Color.Empty
            End If
            ' Only a birth date strictly after the valuation date is rejected. A person born on
            ' the valuation day itself passes.
            Dim Startdat As Date = Stichtag.Value
            Dim Geburtsdat As Date = Gebdatum1.Value
            If (Geburtsdat > Startdat) Then
                Gebdatum1.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Das Geburtsdatum darf nicht nach dem Bewertungsstichtag liegen."
                Gebdatum1.Focus()
                Exit Sub
            Else
                Gebdatum1.BackColor = Color.Empty
            End If

            ' The second person is compared with the same valuation date, but only when check1 is
            ' ticked.
            If check1.Checked Then
                'Test auf Gültigkeit des Bewertungsdatums
                Startdat = Stichtag.Value
                Geburtsdat = Gebdatum2.Value
                If (Geburtsdat > Startdat) Then
                    Gebdatum2.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das Geburtsdatum darf nicht nach dem Bewertungsstichtag liegen."
                    Gebdatum2.Focus()
                    Exit Sub
                End If
            Else
                Gebdatum2.BackColor = Color.Empty
            End If

            'Test auf Gültigkeit des 1. Leib- / Zeitrentenzahlungsdatums
            If Not IsDate(Datum1.Value) Then
                Datum1.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte das 1. Leibrentenzahlungsdatum eingeben."
                Datum1.Focus()
                Exit Sub
            Else
                Datum1.BackColor = Color.Empty
            End If

            ' A Mindestdatum is demanded only when check2 is ticked; otherwise any highlight on it
            ' is cleared.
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


            ' Likewise, the Höchstdatum is demanded only when check3 is ticked.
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

            ' The two dates are compared only when both limits are active. A Mindestdatum one day
            ' after the Höchstdatum is rejected, while identical dates pass.
            If check2.Checked And check3.Checked Then
                Dim von As Date = Mindestdatum.Value
                Dim bis As Date = Höchstdatum.Value

                If von > bis Then
                    Mindestdatum.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das Mindestdatum darf nicht größer sein als das Höchstdatum"
                    Mindestdatum.Focus()
                    Exit Sub
                End If
            Else
                ' Reached whenever at most one of the two limits is ticked, so the Mindestdatum
                ' highlight is cleared in that case too.
                Mindestdatum.BackColor = Color.Empty
            End If


            ' With dynamisation (check4) only the value 0 is rejected here. A blank Anzahl was
            ' turned into 0 above, so it fails as well.
            If Anzahl.Value = 0 And check4.Checked Then
                Anzahl.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Sie haben Dynamisierung gewählt. Die Anzahl der Zahlungen,nach denen eine Anpassung der Sparrate erfolgt, muss grösser als '0' sein."
                Anzahl.Focus()
                Exit Sub
            Else
                Anzahl.BackColor = Color.Empty
            End If

            ' A limit on the number of dynamisation steps applies only when check4 and check7 are
            ' both ticked.
            If check4.Checked And check7.Checked And DynAnz.Value = 0 Then
                DynAnz.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Sie haben Dynamisierung gewählt. Die Anzahl der Dynamisierungsstufen muss bei einer Begrenzug größer als '0' sein. "
                DynAnz.Focus()
                Exit Sub
            Else
                DynAnz.BackColor = Color.Empty
            End If

            ' The maximum-savings test runs only while allhilfe is 0; for any other value the
            ' field is simply unflagged.
            If allhilfe = 0 Then
                ' Requires Maxsparrate to be strictly greater than Betrag when check4 and check6
                ' are both ticked. Example: Betrag 100 with Maxsparrate 100 is rejected, and
                ' 100.01 passes.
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

            'Test auf Gültigkeit des Zahlungsdatums nach dem Stichtag 
            Startdat = Stichtag.Value
            ' The first payment may fall on the valuation date or later. A payment one day before
            ' it is rejected. This test comes last, so it only runs once every other field is
            ' valid.
            Dim Zahlziel As Date = Datum1.Value
            If Zahlziel < Startdat Then
                Datum1.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Gefragt ist das erste Zahlungsdatum nach/ab dem Bewertungsstichtag. Vorangegangene Zahlungstermine spielen keine Rolle."
                Datum1.Focus()
                Exit Sub
            Else
                Datum1.BackColor = Color.Empty
            End If

            ' Reached only when no test exited early. TTs loses both its message and its
            ' highlight.
            datok = True
            TTs.Text = ""
            TTs.BackColor = Color.Empty

        Catch ex As Exception
            ' Only the text is set here; TTs keeps whatever background it had, and datok stays
            ' False from the reset at the top.
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub
    ''' <summary>
    ''' Simplified variant working from the b-suffixed controls and a birth year instead of birth
    ''' and payment dates. It shares check2 and Mindestdatum with the full check, and it does not
    ''' compare any date with a valuation date.
    ''' </summary>
    Private Sub datencheck_EinfachVersion()
        Try
            ' Same reset as in the full check. The blank fields below are set to 0, so a missing
            ' GebJahr reaches the tests that follow as 0.
            datok = False
            'LSG Braunschweig vom 22.10.2019 – L 7 SO 73/16 – juris

            'Test auf Gültigkeit der Daten

            If Anpassungb.Text = "" Then Anpassungb.Value = 0
            If Anpassung2b.Text = "" Then Anpassung2b.Value = 0
            If Betragb.Text = "" Then Betragb.Value = 0
            If zinsb.Text = "" Then zinsb.Value = 0
            If ALa.Text = "" Then ALa.Value = 0
            If ALb.Text = "" Then ALb.Value = 0
            If GebJahr.Text = "" Then GebJahr.Value = 0

            ' Either of the last two combo5b entries (the generation tables) needs a birth year.
            ' The length is taken from the displayed text, so a year entered with three digits,
            ' such as 949, fails here before any range test.
            If combo5b.SelectedIndex = (Module1.AnzahlFix_Tafeln - 1) Or combo5b.SelectedIndex = (Module1.AnzahlFix_Tafeln - 2) Then    'GSDeig.Riester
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
            ' Same 1910 to 2004 range as the full check, but tested on the numeric value rather
            ' than on a date.
            If combo5b.SelectedIndex = (Module1.AnzahlFix_Tafeln - 2) Then   'GSDeig_Riester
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
            ' The last table again allows birth years up to 2009.
            If combo5b.SelectedIndex = (Module1.AnzahlFix_Tafeln - 1) Then   'GSDeig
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


            ' The same Mindestdatum rule as in the full check, driven by the same check2 box.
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

            If check3b.Checked Then
                ' When check3b asks for a maximum duration, only 0 is rejected here. A blank
                ' MaxJahre is not set to 0 above, so it reaches this test as it stands.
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

            ' As in the full check, success clears the message and the highlight on TTs.
            datok = True
            TTs.Text = ""
            TTs.BackColor = Color.Empty

        Catch ex As Exception
            ' As in the full check, only the message is set and datok stays False.
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub
End Class
