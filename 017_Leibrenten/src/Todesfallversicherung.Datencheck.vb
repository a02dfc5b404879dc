' Validates the input of a death-benefit insurance form, summarises it in the fgG grid and starts
' the calculation. datencheck checks the full ('Profi') input and datencheck_EinfachVersion the
' simpler input. Both first turn blank numeric fields into 0, then run their checks top to bottom.
' On the first failure they colour the control, write a message to TTs, focus the control and
' leave with datok still False; datok becomes True only after every check passes. grunddaten
' builds label/value rows from the same controls, and Berechnen_Click chooses the calculation path
' from the selected tab.
Imports C1.Win.C1FlexGrid

Partial Public Class Todesfallversicherung
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each check either exits on failure or resets its control's colour, so a highlight left by an
    ''' earlier run disappears once the value is fixed. The order of the checks decides which single
    ''' error is reported when several inputs are wrong.
    ''' </summary>
    Private Sub datencheck()
            ' Berechnung der Todesfallversicherung
            ' --------------------------------------------------------------- 
            ' Prüfung der Daten
            Try
                ' Erst einmal alle leeren Zahlenfelder auf '0' setzen:

                datok = False

                ' Blank numeric fields become 0 so the later numeric tests, such as Anzahl.Value =
                ' 0 or Maxsparrate.Value <= Betrag.Value, compare against zero rather than an
                ' empty entry.
                If Anpassung.Text = "" Then Anpassung.Value = 0
                If Anpassung2.Text = "" Then Anpassung2.Value = 0
                If Betrag.Text = "" Then Betrag.Value = 0
                If Anzahl.Text = "" Then Anzahl.Value = 0
                If Delta.Text = "" Then Delta.Value = 0
                If Delta2.Text = "" Then Delta2.Value = 0
                If DynAnz.Text = "" Then DynAnz.Value = 0
                If Maxsparrate.Text = "" Then Maxsparrate.Value = 0
                If Zins.Text = "" Then Zins.Value = 0

                
                ' The first birth date is mandatory; the generation-table and Stichtag checks
                ' below convert it with CDate and CType, and they rely on this test having passed.
                If Not IsDate(Gebdatum1.Value) Then
                    Gebdatum1.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Bitte das Geburtsdatum der 1. berechtigten Person eingeben"
                    Gebdatum1.Focus()
                    Exit Sub
                Else
                    Gebdatum1.BackColor = Color.Empty
                End If

                ' The second birth date is only required when check1 is ticked; otherwise its
                ' highlight is cleared so a second person that was removed leaves no red field
                ' behind.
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



                ' The table at index AnzahlFix_Tafeln - 2 accepts birth years 1910 to 2004 only.
                ' For example, a birth date in 1905 gives Year = 1905 < 1910 and is rejected with
                ' the message below.
                If combo5.SelectedIndex = AnzahlFix_Tafeln - 2 Then
                    Dim xy1 As Date
                    xy1 = CDate(Gebdatum1.Value)
                    If Year(xy1) < 1910 Or Year(xy1) > 2004 Then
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

                ' The table at index AnzahlFix_Tafeln - 1 has the wider range 1910 to 2009, so a
                ' 2007 birth date passes here but would fail the check above for the other table.
                If combo5.SelectedIndex = AnzahlFix_Tafeln - 1 Then
                    Dim xy1 As Date
                    xy1 = CDate(Gebdatum1.Value)
                    If Year(xy1) < 1910 Or Year(xy1) > 2009 Then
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

                
                Dim DatumA, DatumB As Date
                If Not IsDate(Stichtag.Value) Then
                    Stichtag.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Bitte das Bewertungsdatum eingeben. Der Barwert wird auf dieses Datum bezogen berechnet."
                    Stichtag.Focus()
                    Exit Sub
                Else
                    Stichtag.BackColor = Color.Empty
                End If
                ' Stichtag is the valuation date, and both dates are known to be valid here. A
                ' birth date later than it would give a negative age, so it is rejected.
                DatumA = CType(Stichtag.Value, Date)
                DatumB = CType(Gebdatum1.Value, Date)
                If DatumB > DatumA Then
                    Gebdatum1.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das Geburtsdatum darf nicht nach dem Bewertungsstichtag liegen."
                    Gebdatum1.Focus()
                    Exit Sub
                Else
                    Gebdatum1.BackColor = Color.Empty
                End If

                ' The second person's birth date is compared with the same valuation date, but
                ' only when check1 marks that person as present.
                If check1.Checked = True Then
                    DatumA = CType(Stichtag.Value, Date)
                    DatumB = CType(Gebdatum2.Value, Date)
                    If DatumB > DatumA Then
                        Gebdatum2.BackColor = Color.FromArgb(255, 160, 122)
                        TTs.BackColor = Color.FromArgb(255, 160, 122)
                        TTs.Text = "Das Geburtsdatum darf nicht nach dem Bewertungsstichtag liegen."
                        Gebdatum2.Focus()
                        Exit Sub
                    End If
                Else
                    Gebdatum2.BackColor = Color.Empty
                End If


                ' Datum1 is always required, unlike the minimum and end dates, which are only
                ' checked when their tick boxes are set.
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
                    End If
                Else
                    Höchstdatum.BackColor = Color.Empty
                End If


                ' The order is only compared when both dates are in use. For example, a minimum
                ' date in 2030 and an end date in 2025 fail because DatumA > DatumB.
                If check2.Checked = True And check3.Checked = True Then
                    DatumA = CType(Mindestdatum.Value, Date)
                    DatumB = CType(Höchstdatum.Value, Date)
                    If DatumA > DatumB Then
                        Mindestdatum.BackColor = Color.FromArgb(255, 160, 122)
                        TTs.BackColor = Color.FromArgb(255, 160, 122)
                        TTs.Text = "Das Mindestdatum darf nicht größer sein als das Höchstdatum"
                        Mindestdatum.Focus()
                        Exit Sub
                    End If
                Else
                    ' When either box is unticked, a highlight left from an earlier order error is
                    ' removed.
                    Mindestdatum.BackColor = Color.Empty
                End If


                ' With check4 ticked the adjustment interval must be positive; a 0 left over from
                ' the blank-to-zero step above counts as missing.
                If Anzahl.Value = 0 And check4.Checked = True Then
                    Anzahl.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Sie haben Dynamisierung gewählt. Die Anzahl der Zahlungen,nach denen eine Anpassung der Sparrate erfolgt, muss grösser als '0' sein."
                    Anzahl.Focus()
                    Exit Sub
                Else
                    Anzahl.BackColor = Color.Empty
                End If

                ' DynAnz is tested only when check4 and check7 are both set.
                If check4.Checked = True And check7.Checked = True And DynAnz.Value = 0 Then
                    DynAnz.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Sie haben Dynamisierung gewählt. Die Anzahl der Dynamisierungsstufen muss bei einer Begrenzug größer als '0' sein. "
                    DynAnz.Focus()
                    Exit Sub

                Else
                    DynAnz.BackColor = Color.Empty
                End If

                ' The maximum-rate test runs only while allhilfe is 0. With check4 and check6 set,
                ' Betrag = 500 and Maxsparrate = 500, the <= test fails the input; Maxsparrate =
                ' 600 passes.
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

                ' This point is reached only when no check exited early. An exception goes to the
                ' Catch block instead, so datok stays False there as well.
                datok = True
                TTs.Text = ""
                TTs.BackColor = Color.Empty

        
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Same pattern as datencheck, but for the simpler input, which asks for a birth year (GebJahr)
    ''' instead of full dates. It reuses check2 and Mindestdatum and checks MaxJahre instead of an
    ''' end date.
    ''' </summary>
    Private Sub datencheck_EinfachVersion()
        ' Eingabeprüfung für die Einfachversion
        ' ----------------------------------------------------
        Try

            datok = False

            ' Alle Zahlenfelder die leer sind, mit 0 setzen:
            If Anpassungb.Text = "" Then Anpassungb.Value = 0
            If Anpassung2b.Text = "" Then Anpassung2b.Value = 0
            If Betragb.Text = "" Then Betragb.Value = 0
            If zinsb.Text = "" Then zinsb.Value = 0
            If ALa.Text = "" Then ALa.Value = 0
            If ALb.Text = "" Then ALb.Value = 0
            If GebJahr.Text = "" Then GebJahr.Value = 0

            ' Only the table at index AnzahlFix_Tafeln - 2 needs a birth year here. A two-digit
            ' entry such as 49 has length 2 and is rejected before the range test, so the range
            ' test always sees four digits.
            If combo5b.SelectedIndex = AnzahlFix_Tafeln - 2 Then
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

            ' For the same table, a four-digit year must lie between 1910 and 2004. For example,
            ' 1905 passes the length test but fails here.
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

            ' With check3b ticked, MaxJahre.Value = 0 counts as a missing maximum duration.
            If check3b.Checked Then
                If MaxJahre.Value = 0 Then
                    MaxJahre.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Sie haben ´Höchstlaufzeit´ für die Rente gewählt. Geben Sie einen Wert > 0 ein."
                    MaxJahre.Focus()
                    Exit Sub
                End If
            Else
                MaxJahre.BackColor = Color.Empty
            End If

            datok = True
            TTs.Text = ""
            TTs.BackColor = Color.Empty

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds fgG from scratch on every call: a row counter starts at 0 for the title and
    ''' advances after each row written. The grid is sized for 30 rows and then trimmed to the rows
    ''' actually used. With every option off this gives 11 rows (0 to 10). With a second person,
    ''' both optional dates and all five dynamic rows it gives 22.
    ''' </summary>
    Private Sub grunddaten()
        Try
            With fgG
                .Clear()
                .Rows.Count = 30
                .Cols.Count = 3

                ' Column 0 gets width 0, which hides it; labels go in column 1 and values in
                ' column 2. The grid width of 575 leaves room beyond the 550 of the visible
                ' columns.
                .Cols(0).Width = 0
                .Cols(1).Width = 300
                .Cols(2).Width = 250
                fgG.Width = 575

                i = 0
                .Item(i, 1) = toolname

                i = i + 1
                .Item(i, 1) = "Name"
                .Item(i, 2) = Namen.Value

                i = i + 1
                .Item(i, 1) = "Geschlecht"
                .Item(i, 2) = combo1.Text

                i = i + 1
                .Item(i, 1) = "Geburtsdatum"
                .Item(i, 2) = Gebdatum1.Text

                i = i + 1
                ' A second person adds a heading row and three data rows. The counter is advanced
                ' inside the block so the following rows continue directly below.
                If check1.Checked = True Then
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
                    i = i + 1
                End If


                .Item(i, 1) = "Auszahlungsbetrag im Todesfall"
                ' The format string gives thousands grouping and two decimals. The separators
                ' follow the current culture, for example 100000 becomes 100.000,00 under German
                ' settings.
                .Item(i, 2) = Format(Betrag.Value, "###,#0.00") & "  " & W1.Text

                i = i + 1

                .Item(i, 1) = "Auszahlungsdatum"
                .Item(i, 2) = combo2.Text

                i = i + 1

                .Item(i, 1) = "Karenzzeit"
                .Item(i, 2) = Datum1.Value
                i = i + 1


                If check2.Checked = True Then
                    .Item(i, 1) = "Mindestlaufzeit der Rente"
                    .Item(i, 2) = Mindestdatum.Text
                    i = i + 1
                End If

                If check3.Checked = True Then
                    .Item(i, 1) = "Versicherungsende"
                    .Item(i, 2) = Höchstdatum.Text
                    i = i + 1
                End If

                .Item(i, 1) = "Berechnung erfolgt zum Bewertungsstichtag"
                .Item(i, 2) = Stichtag.Text

                i = i + 1
                .Item(i, 1) = "Zinssatz"
                .Item(i, 2) = Zins.Text & " %"

                i = i + 1
                .Item(i, 1) = "Sterbetafel"
                .Item(i, 2) = combo5.Text
                i = i + 1


                ' The dynamic rows appear only with check4 ticked, and each subrow only when its
                ' value or box is set. Zero percentage or amount changes therefore produce no row.
                If check4.Checked = True Then
                    .Item(i, 1) = "Dynamisierung jeweils nach"
                    .Item(i, 2) = Anzahl.Text & " Zahlungen"
                    i = i + 1

                    If Delta.Value <> 0 Then
                        .Item(i, 1) = "Veränderung des Zahlungsbetrages"
                        .Item(i, 2) = Delta.Text & " %"
                        i = i + 1
                    End If
                    If Delta2.Value <> 0 Then
                        ' The wording depends on whether a percentage row was already written. For
                        ' example, Delta 2 and Delta2 50 give "sowie …", while Delta 0 and Delta2
                        ' 50 give "jeweilige …".
                        If Delta.Value <> 0 Then
                            .Item(i, 1) = "sowie Veränderung des Zahlungsbetrages"
                        Else
                            .Item(i, 1) = "jeweilige Veränderung des Zahlungsbetrages"
                        End If
                        .Item(i, 2) = Delta2.Text & " " & Combo10.Text
                        i = i + 1
                    End If

                    If check7.Checked Then
                        .Item(i, 1) = "Begrenzung der Dynamisierungsstufen auf"
                        .Item(i, 2) = DynAnz.Value
                        i = i + 1
                    End If
                    If check6.Checked = True Then
                        .Item(i, 1) = "Begrenzung der maximalen Sparrate auf"
                        .Item(i, 2) = Maxsparrate.Text & " " & Combo10.Text
                        i = i + 1
                    End If

                End If

                ' The result row is written last from Label25 and L_Barwert. Its text comes from
                ' whatever those labels hold when grunddaten runs.
                .Item(i, 1) = Label25.Text
                .Item(i, 2) = L_Barwert.Text & " " & W1.Text


                i = i + 1
                ' After the increment, i points one past the result row. With i = 16, the grid
                ' keeps 16 rows (0 to 15), the result row last.
                .Rows.Count = i

                ' The loop starts at 1, so the title row keeps its default height and every data
                ' row gets 40.
                For i = 1 To (.Rows.Count - 1)
                    .Rows.Item(i).Height = 40
                Next

            End With


            fgG.Cols(2).TextAlign = TextAlignEnum.RightCenter

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' In the test mode (Vollversion False and geba True), fixed values overwrite interest and
    ''' amount in both input sets before either calculation runs. The message shown depends on
    ''' allhilfe.
    ''' </summary>
    Private Sub Berechnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Berechnen.Click
        ' Berechnung der Todesfallversicherung
        ' --------------------------------------------------------------- 
        Try
            If Vollversion = False And geba = True Then
                Zins.Value = 10
                zinsb.Value = 10
                Betrag.Value = 100000
                Betragb.Value = 100000
                If allhilfe = 0 Then
                    prompt = "In der Testversion werden einige Eingabefelder überschrieben:" & Chr(13) & "Zins = 10 %" & Chr(13) & "Auszahlungsbetrag im Todesfall = 100.000 €"
                Else
                    prompt = "In der Testversion werden einige Eingabefelder überschrieben:" & Chr(13) & "Zins = 10 %" & Chr(13) & "Anfangskapital am Bewertungsstichtag = 100.000 €"

                End If
                ' The dialog has only an OK button, so reply carries no choice and the calculation
                ' always continues after it.
                reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")
            End If

            ' Tab index 1 selects the full calculation directly. Any other tab runs the simple
            ' calculation, but only after the user confirms a warning that the full version's data
            ' will be overwritten.
            If TabC.SelectedIndex = 1 Then

                Berechnen_Profiversion()
            Else

                reply = MsgBox("Sie nutzen die 'Einfach-Version' des Programms." & Chr(13) _
                               & Chr(13) & "Sofern Sie im Register 'Profi-Version' bereits Daten eingetragen haben," & Chr(13) _
                               & "werden diese überschrieben." & Chr(13) _
                               & Chr(13) & "Um dies zu vermeiden, gehen Sie bitte wie folgt vor:" & Chr(13) & "1. Klicken Sie auf 'Abbrechen'." & Chr(13) _
                               & Chr(13) & "2. Speichern Sie die Daten unter einem anderen Dateinamen." _
                               & Chr(13) & Chr(13) & "3. Wechseln Sie dann in die Einfach-Version.", MsgBoxStyle.OkCancel, _
                               "Bitte beachten !")

                ' Cancel stops before Berechnen_Einfachversion runs and resets the cursor to the
                ' default.
                If reply = MsgBoxResult.Cancel Then
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    Exit Sub
                End If
                Berechnen_Einfachversion()
            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub
End Class
