Partial Public Class Prämie_Erlebensfall
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks the detailed form in a fixed order and stops at the first faulty field, so only one
    ''' message shows at a time. The caller reads datok; it is True only when every check has
    ''' passed.
    ''' </summary>
    Private Sub datencheck()
        Try
            ' Reset first, so any Exit Sub or exception below leaves datok False.
            datok = False

            ' Blank numeric fields are set to 0 so the zero comparisons further down always have a
            ' number to compare.
            If Anpassung.Text = "" Then Anpassung.Value = 0
            If Anpassung2.Text = "" Then Anpassung2.Value = 0
            If Anzahl.Text = "" Then Anzahl.Value = 0
            If Delta.Text = "" Then Delta.Value = 0
            If Delta2.Text = "" Then Delta2.Value = 0
            If DynAnz.Text = "" Then DynAnz.Value = 0
            If Maxsparrate.Text = "" Then Maxsparrate.Value = 0
            If Zins.Text = "" Then Zins.Value = 0

            If Not IsDate(Gebdatum1.Value) Then
                ' This salmon colour marks both the faulty field and the status bar. Color.Empty
                ' restores the default once the field is valid.
                Gebdatum1.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte das Geburtsdatum der 1. berechtigten Person eingeben"
                Gebdatum1.Focus()
                Exit Sub
            Else
                Gebdatum1.BackColor = Color.Empty
            End If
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
            ' The entry at AnzahlFix_Tafeln - 2 is the generation table limited to birth years
            ' 1910 to 2004. Whole years are compared, so 31.12.1909 is rejected and 31.12.2004
            ' passes.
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
                ' This reset also runs after a failed earlier pass, so a field that was marked
                ' before loses its colour once this check no longer applies.
                Gebdatum1.BackColor = Color.Empty

            End If

            ' The entry at AnzahlFix_Tafeln - 1 is the generation table that also accepts birth
            ' years up to 2009.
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


            ' Stichtag is converted here before its own IsDate check further down. If it holds no
            ' date, CDate throws, the Catch shows the message and datok stays False.
            d1 = CDate(Stichtag.Value)
            d2 = CDate(Gebdatum1.Value)
            ' A birth date on the valuation date itself is accepted; only later dates are
            ' rejected.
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

            ' Both dates have already passed IsDate above. Equal minimum and end dates are
            ' accepted.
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


            If Not IsDate(Stichtag.Value) Then
                Stichtag.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte das Bewertungsdatum eingeben. Der Barwert wird auf dieses Datum bezogen berechnet."
                Stichtag.Focus()
                Exit Sub
            Else
                Stichtag.BackColor = Color.Empty
            End If


            ' Only an exact 0 is rejected, and only while check4 is set.
            If Anzahl.Value = 0 And check4.Checked = True Then
                Anzahl.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Sie haben Dynamisierung gewählt. Die Anzahl der Zahlungen,nach denen eine Anpassung der Sparrate erfolgt, muss grösser als '0' sein."
                Anzahl.Focus()
                Exit Sub
            Else
                Anzahl.BackColor = Color.Empty
            End If

            ' The number of steps is required only when check2 and check7 are both set.
            If check2.Checked = True And check7.Checked = True And DynAnz.Value = 0 Then
                DynAnz.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Sie haben Dynamisierung gewählt. Die Anzahl der Dynamisierungsstufen muss bei einer Begrenzug größer als '0' sein. "
                DynAnz.Focus()
                Exit Sub
            Else
                DynAnz.BackColor = Color.Empty
            End If

            ' This is the only place that sets datok to True and clears the status bar.
            datok = True
            TTs.Text = ""
            TTs.BackColor = Color.Empty

        Catch ex As Exception
            ' The status bar colour is left as it was, and datok stays False from the reset at the
            ' start.
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub


    ''' <summary>
    ''' Shorter form: it takes a birth year instead of birth dates and runs its own checks with the
    ''' same status-bar marking.
    ''' </summary>
    Private Sub datencheck_EinfachVersion()
        Try
            ' As in datencheck, only a run that reaches the end sets datok to True.
            datok = False

            If Anpassungb.Text = "" Then Anpassungb.Value = 0
            If Anpassung2b.Text = "" Then Anpassung2b.Value = 0
            If Betragb.Text = "" Then Betragb.Value = 0
            If zinsb.Text = "" Then zinsb.Value = 0
            If ALa.Text = "" Then ALa.Value = 0
            If ALb.Text = "" Then ALb.Value = 0

            ' A blank birth year becomes 0, so the range checks below compare against a number.
            If GebJahr.Text = "" Then GebJahr.Value = 0
            If A_Kostenb.Text = "" Then A_Kostenb.Value = 0
            If B_Kostenb.Text = "" Then B_Kostenb.Value = 0
            If D1_Kostenb.Text = "" Then D1_Kostenb.Value = 0

            ' Both generation tables need a birth year. Only the length of the text is tested
            ' here, for example "1949"; the year range is checked next.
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
                ' The -2 table accepts birth years 1910 to 2004, the -1 table 1910 to 2009. A
                ' four-character entry such as 1900 passes the length test but fails here.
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


            If check3b.Checked = True Then
                ' A chosen maximum term must be non-zero; only an exact 0 is rejected.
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

            ' This comparison runs whether or not check3b is set. For example, MaxJahre 10 with
            ' Aufschubjahre 12 is rejected, and while MaxJahre is 0 any positive Aufschubjahre
            ' fails.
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
            ' As in datencheck, an exception leaves datok False and the status bar colour
            ' unchanged.
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub

End Class
