' Validates the inputs of the life-annuity valuation form before a calculation, in a full variant
' based on birth dates and payment dates and a simple variant based on years. Each routine first
' clears the shared flag datok and fills empty numeric inputs with 0. It then runs its checks in a
' fixed order and stops at the first failure: the offending control and the status label TTs are
' tinted salmon (255, 160, 122), TTs gets a German message, and the control gets focus. Only when
' every check passes is datok set to True and TTs cleared, so callers should read datok right
' after calling either routine.
Imports System.Data.OleDb
Imports C1.C1Excel
Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1FlexGrid.Util
Imports C1.C1Pdf
Imports C1.Win.C1Input


Partial Public Class BewGLeibrente
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the checks for the full input mode, where ages and the valuation come from exact dates.
    ''' </summary>
    Private Sub datencheck()
        Try
            ' datok is cleared first so that any early Exit Sub, or an exception caught below,
            ' leaves the form marked as invalid.
            datok = False

            ' Empty numeric fields are set to 0 so that later comparisons such as Anzahl.Value = 0
            ' or Maxsparrate.Value <= Betrag.Value work on a number rather than an empty entry.
            If Anpassung.Text = "" Then Anpassung.Value = 0
            If Anpassung2.Text = "" Then Anpassung2.Value = 0
            If Betrag.Text = "" Then Betrag.Value = 0
            If Anzahl.Text = "" Then Anzahl.Value = 0
            If Delta.Text = "" Then Delta.Value = 0
            If Delta2.Text = "" Then Delta2.Value = 0
            If DynAnz.Text = "" Then DynAnz.Value = 0
            If Maxsparrate.Text = "" Then Maxsparrate.Value = 0
            If Zins.Text = "" Then Zins.Value = 0

            ' The first person's birth date is mandatory; the year-range and Stichtag checks
            ' further down call CDate on it and depend on this test having passed.
            If Not IsDate(Gebdatum1.Value) Then
                Gebdatum1.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte das Geburtsdatum der 1. berechtigten Person eingeben"
                Gebdatum1.Focus()
                Exit Sub
            Else
                Gebdatum1.BackColor = Color.Empty
            End If
            ' check1 marks a second entitled person; only then is Gebdatum2 required, otherwise
            ' its highlight is cleared.
            If check1.Checked = True Then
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


            Dim dat As Date
            'Generationensterbetafel geht nur ab 1910 und bis 2009 - also zur Sicherheit Werte abprüfen
            If combo5.SelectedIndex = AnzahlFix_Tafeln - 2 Then
                ' Reached only for the table at index AnzahlFix_Tafeln - 2 of combo5, the
                ' second-to-last entry; birth years 1910 to 2004 inclusive pass, so 1909 or 2005
                ' is rejected.
                dat = CDate(Gebdatum1.Value)
                If Year(dat) < 1910 Or Year(dat) > 2004 Then
                    Gebdatum1.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Die ausgewählte Generationensterbetafel gilt nur für Geburtsjahre von 1910 bis 2004"
                    Gebdatum1.Focus()
                    Exit Sub
                Else
                    Gebdatum1.BackColor = Color.Empty
                End If
            Else
                ' For any other table, a highlight left from an earlier run is removed.
                Gebdatum1.BackColor = Color.Empty
            End If

            ' *******************************neu  19.3.2019 Generationensterbetafel geht nur ab 1910 und bis 2009 - also zur Sicherheit Werte abprüfen

            If check1.Checked = True Then
                ' The same 1910 to 2004 range applies to the second person, but only when check1
                ' is ticked.
                If combo5.SelectedIndex = AnzahlFix_Tafeln - 2 Then ' Generationensterbetafeln "frauen" und "männer" 2. Fall
                    dat = CDate(Gebdatum2.Value)
                    If Year(dat) < 1910 Or Year(dat) > 2004 Then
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

            ' The last entry of combo5, index AnzahlFix_Tafeln - 1, allows a wider range of birth
            ' years, 1910 to 2009 inclusive.
            If combo5.SelectedIndex = AnzahlFix_Tafeln - 1 Then ' Generationensterbetafel "kollektiv"
                dat = CDate(Gebdatum1.Value)
                If Year(dat) < 1910 Or Year(dat) > 2009 Then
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
            If check1.Checked = True Then
                ' The second person is checked against the same 1910 to 2009 range when this last
                ' table is selected.
                If combo5.SelectedIndex = AnzahlFix_Tafeln - 1 Then ' Generationensterbetafel "kollektiv"
                    dat = CDate(Gebdatum2.Value)
                    If Year(dat) < 1910 Or Year(dat) > 2009 Then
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

            ' Bewertungsstichtag darf nicht kleiner sein als Geburtsdatum1
            Dim Datum As Date
            ' The valuation date Stichtag is required because both the birth-date comparison and
            ' the first-payment comparison below read it.
            If Not IsDate(Stichtag.Value) Then
                Stichtag.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte das Bewertungsdatum eingeben. Der Barwert der Rentenzahlungen wird auf dieses Datum bezogen berechnet."
                Stichtag.Focus()
                Exit Sub
            Else
                Stichtag.BackColor = Color.Empty
            End If
            Datum = CDate(Stichtag.Value)

            ' Only a birth date strictly after the Stichtag is rejected; a birth on the valuation
            ' day itself passes.
            If CDate(Gebdatum1.Value) > Datum Then
                Gebdatum1.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Das Geburtsdatum darf nicht nach dem Bewertungsstichtag liegen."
                Gebdatum1.Focus()
                Exit Sub
            Else
                Gebdatum1.BackColor = Color.Empty
            End If
            If check1.Checked = True Then
                Datum = CDate(Stichtag.Value)
                ' The second person's birth date gets the same comparison, but only when check1 is
                ' ticked.
                If CDate(Gebdatum2.Value) > Datum Then
                    Gebdatum2.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das Geburtsdatum darf nicht nach dem Bewertungsstichtag liegen."
                    Gebdatum2.Focus()
                    Exit Sub
                End If
            Else
                Gebdatum2.BackColor = Color.Empty
            End If

            ' The first payment date is required here and is compared with the Stichtag as the
            ' last check.
            If Not IsDate(Datum1.Value) Then
                Datum1.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte das 1. Leibrentenzahlungsdatum eingeben."
                Datum1.Focus()
                Exit Sub
            Else
                Datum1.BackColor = Color.Empty
            End If

            ' check2 enables a minimum end date for payments; Mindestdatum must then hold a date.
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

            ' check3 enables a maximum end date for payments; Höchstdatum must then hold a date.
            If check3.Checked = True Then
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

            Dim datuma As Date
            Dim datumb As Date
            ' Both values are known to be dates here, because the two checks above return early
            ' otherwise; equal minimum and maximum dates pass.
            If check2.Checked = True And check3.Checked = True Then
                datuma = CDate(Mindestdatum.Value)
                datumb = CDate(Höchstdatum.Value)
                If datuma > datumb Then
                    Mindestdatum.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das Mindestdatum darf nicht größer sein als das Höchstdatum"
                    Mindestdatum.Focus()
                    Exit Sub
                End If
            Else
                Mindestdatum.BackColor = Color.Empty
            End If


            ' check4 turns on dynamisation, and Anzahl is the number of payments between
            ' adjustments; because empty fields were set to 0 at the top, an empty Anzahl is
            ' caught here too.
            If Anzahl.Value = 0 And check4.Checked = True Then
                Anzahl.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Sie haben Dynamisierung gewählt. Die Anzahl der Zahlungen,nach denen eine Anpassung der Sparrate erfolgt, muss grösser als '0' sein."
                Anzahl.Focus()
                Exit Sub
            Else
                Anzahl.BackColor = Color.Empty
            End If
            ' A limit on the number of dynamisation steps needs at least one step. This is only
            ' checked when check4 and check7 are both ticked.
            If check4.Checked = True And check7.Checked = True And DynAnz.Value = 0 Then
                DynAnz.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Sie haben Dynamisierung gewählt. Die Anzahl der Dynamisierungsstufen muss bei einer Begrenzug größer als '0' sein. "
                DynAnz.Focus()
                Exit Sub
            Else
                DynAnz.BackColor = Color.Empty
            End If

            ' Maxsparrate is only compared when allhilfe is 0 or 2; for any other value its
            ' highlight is simply cleared.
            If allhilfe = 0 Or allhilfe = 2 Then
                ' With dynamisation and the cap (check6) both ticked, the cap must be strictly
                ' above the starting amount: Betrag 100 with Maxsparrate 100 fails, and
                ' Maxsparrate 100.01 passes.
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

            ' The first payment date may fall on the Stichtag but not before it, so a Datum1 one
            ' day earlier than the Stichtag is rejected.
            datuma = CDate(Stichtag.Value)
            datumb = CDate(Datum1.Value)
            If datumb < datuma Then
                Datum1.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Gefragt ist das erste Zahlungsdatum nach/ab dem Bewertungsstichtag. Vorangegangene Zahlungstermine spielen keine Rolle."
                Datum1.Focus()
                Exit Sub
            Else
                Datum1.BackColor = Color.Empty
            End If

            ' Reached only when no check above has exited, so this is the single place where the
            ' full mode marks its inputs as valid.
            datok = True

            TTs.Text = ""
            TTs.BackColor = Color.Empty
        Catch ex As Exception
            ' An exception, for example from a CDate conversion, is shown in TTs; datok stays
            ' False and the TTs background colour is left as it was.
            TTs.Text = "Fehler: " & ex.Message

        End Try
    End Sub

    ''' <summary>
    ''' Runs the checks for the simple input mode, which works with a birth year and a valuation
    ''' year instead of full dates, and sets datok, TTs and the highlights in the same way as
    ''' datencheck.
    ''' </summary>
    Private Sub datencheck_EinfachVersion()
        Try
            datok = False


            ' Empty fields become 0, so an empty Bew_JAHR fails the four-digit test below and an
            ' empty GebJahr fails the range test.
            If Anpassungb.Text = "" Then Anpassungb.Value = 0
            If Anpassung2b.Text = "" Then Anpassung2b.Value = 0
            If Betragb.Text = "" Then Betragb.Value = 0
            If zinsb.Text = "" Then zinsb.Value = 0
            If ALa.Text = "" Then ALa.Value = 0
            If ALb.Text = "" Then ALb.Value = 0
            If GebJahr.Text = "" Then GebJahr.Value = 0
            If Bew_JAHR.Text = "" Then Bew_JAHR.Value = 0


            ' Four digits means 1000 to 9999 inclusive; 999 and 10000 are both rejected.
            If Bew_JAHR.Value < 1000 Or Bew_JAHR.Value > 9999 Then
                Bew_JAHR.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Geben Sie das Bewertungsjahr vierstellig ein."
                Bew_JAHR.Focus()
                Exit Sub
            Else
                Bew_JAHR.BackColor = Color.Empty
            End If

            If combo5b.SelectedIndex = AnzahlFix_Tafeln - 2 Then ' Generationensterbetafeln "frauen" und "männer"
                ' The text must be exactly four characters long, so a two-digit entry such as 49
                ' is rejected with a hint to type 1949 instead.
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

            If combo5b.SelectedIndex = AnzahlFix_Tafeln - 2 Then ' Generationensterbetafeln "frauen" und "männer"
                ' The range 1910 to 2004 matches datencheck; in this mode only the table at index
                ' AnzahlFix_Tafeln - 2 of combo5b gets a birth-year check.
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


            ' Uses the same check2 and Mindestdatum controls as the full mode.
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


            ' check3b limits the annuity to a maximum term in years, and a MaxJahre of 0 is
            ' rejected when it is ticked.
            If check3b.Checked = True Then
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

            ' Set only after every check in this mode has passed.
            datok = True
            TTs.Text = ""
            TTs.BackColor = Color.Empty
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message

        End Try
    End Sub ' Einfache Version
End Class
