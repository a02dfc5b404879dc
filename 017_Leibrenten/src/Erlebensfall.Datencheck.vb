' Checks the entries of a life-annuity form before a calculation, and writes a summary of the
' inputs and results into a grid. Each check routine first clears the shared datok flag and sets
' empty numeric boxes to 0. It then tests the fields in a fixed order. The first test that fails
' colours that field and the TTs status label, shows a message there, moves focus to the field and
' leaves, so datok stays False. Only when every test passes is datok set True and TTs cleared.
' grunddaten lists the detailed page's values row by row in fgG.
Option Explicit On
Imports System.Math
Imports C1.C1Excel

Partial Public Class Erlebensfall
    Inherits System.Windows.Forms.Form

    Private Sub datencheck()
        Try
            ' Reset first so that any early Exit Sub or caught exception leaves the flag False; it
            ' becomes True only at the very end.
            datok = False
            ' Blank numeric boxes are set to 0 so that the comparisons below, such as Anzahl.Value
            ' = 0 or Maxsparrate.Value <= Betrag.Value, always work on numbers.
            If Anpassung.Text = "" Then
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


            ' Every failing check follows the same pattern: highlight the control and TTs in the
            ' same colour, show the message, focus the control and exit, so that later checks do
            ' not run. Passing checks reset the control's background with Color.Empty.
            If Not IsDate(Gebdatum1.Value) Then
                Gebdatum1.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte das Geburtsdatum der 1. berechtigten Person eingeben"
                Gebdatum1.Focus()
                Exit Sub
            Else
                Gebdatum1.BackColor = Color.Empty
            End If

            ' The second birth date is required only when check1 is ticked; otherwise its
            ' highlight is just cleared.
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

            ' The entries at index AnzahlFix_Tafeln - 2 and AnzahlFix_Tafeln - 1 are the
            ' generation tables with limited birth years. Example: with AnzahlFix_Tafeln = 10,
            ' index 8 allows 1910 to 2004 and index 9 allows 1910 to 2009, so a birth date in 2005
            ' passes under index 9 but fails under index 8.
            If combo5.SelectedIndex = AnzahlFix_Tafeln - 2 Then 'Generationentafel 1910 bis 2004
                Dim vergleich As Date
                vergleich = Gebdatum1.Value
                ' Only the year is compared, so every date within 1910 and within 2004 is
                ' accepted, from 1 January 1910 through 31 December 2004.
                If DateAndTime.Year(vergleich) < 1910 Or DateAndTime.Year(vergleich) > 2004 Then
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
            If combo5.SelectedIndex = AnzahlFix_Tafeln - 1 Then 'Generationentafel 1910 bis 2009
                Dim vergleich As Date
                vergleich = Gebdatum1.Value
                If DateAndTime.Year(vergleich) < 1910 Or DateAndTime.Year(vergleich) > 2009 Then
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

            ' The valuation date must be a valid date before the ordering check below converts it
            ' into d1.
            If Not IsDate(Stichtag.Value) Then
                Stichtag.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte das Bewertungsdatum eingeben. Der Barwert wird auf dieses Datum bezogen berechnet."
                Stichtag.Focus()
                Exit Sub
            Else
                Stichtag.BackColor = Color.Empty
            End If
            Dim d1 As Date
            d1 = Stichtag.Value
            Dim vergleich1 As Date
            vergleich1 = Gebdatum1.Value
            ' Strict greater-than: a birth date equal to the valuation date passes.
            If vergleich1 > d1 Then
                Gebdatum1.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Das Geburtsdatum darf nicht nach dem Bewertungsstichtag liegen."
                Gebdatum1.Focus()
                Exit Sub
            Else
                Gebdatum1.BackColor = Color.Empty
            End If

            ' Same ordering check for the second person, applied only when check1 is ticked.
            If check1.Checked = True Then
                Dim d0 As Date
                d0 = Stichtag.Value
                Dim vergleich0 As Date
                vergleich0 = Gebdatum2.Value
                If vergleich0 > d0 Then
                    Gebdatum2.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das Geburtsdatum darf nicht nach dem Bewertungsstichtag liegen."
                    Gebdatum2.Focus()
                    Exit Sub
                End If
            Else
                Gebdatum2.BackColor = Color.Empty
            End If
            ' Datum1 is required in every case, unlike the optional dates that follow.
            If Not IsDate(Datum1.Value) Then
                Datum1.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte das Karenzdatum eingeben."

                Datum1.Focus()
                Exit Sub
            Else
                Datum1.BackColor = Color.Empty
            End If

            ' Mindestdatum and Höchstdatum are each validated only when their own checkbox, check2
            ' or check3, is ticked.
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

            ' The order of the two optional dates is checked only when both are active. Equal
            ' dates pass, because only d6 > vergleich6 fails.
            If check2.Checked = True And check3.Checked = True Then
                Dim d6 As Date
                d6 = Mindestdatum.Value
                Dim vergleich6 As Date
                vergleich6 = Höchstdatum.Value
                If d6 > vergleich6 Then
                    Mindestdatum.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das Mindestdatum darf nicht größer sein als das Höchstdatum"
                    Mindestdatum.Focus()
                    Exit Sub
                End If
            Else
                Mindestdatum.BackColor = Color.Empty
            End If


            ' With check4 ticked, Anzahl must be non-zero. Since empty text was turned into 0
            ' above, a blank box fails here too.
            If Anzahl.Value = 0 And check4.Checked = True Then
                Anzahl.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Sie haben Dynamisierung gewählt. Die Anzahl der Zahlungen,nach denen eine Anpassung der Sparrate erfolgt, muss grösser als '0' sein."
                Anzahl.Focus()
                Exit Sub
            Else
                Anzahl.BackColor = Color.Empty
            End If
            ' DynAnz is required only when both check4 and check7 are set.
            If check4.Checked And check7.Checked And DynAnz.Value = 0 Then
                DynAnz.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Sie haben Dynamisierung gewählt. Die Anzahl der Dynamisierungsstufen muss bei einer Begrenzug größer als '0' sein. "
                DynAnz.Focus()
                Exit Sub
            Else
                DynAnz.BackColor = Color.Empty
            End If
            ' This check runs only while allhilfe is 0, and only with check4 and check6 both
            ' ticked. Maxsparrate must be strictly above Betrag: for example, Betrag 100 with
            ' Maxsparrate 100 fails, while 100.01 passes.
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

            ' Reached only after every check above has passed.
            datok = True
            TTs.Text = ""
            TTs.BackColor = Color.Empty
        Catch ex As Exception
            ' datok keeps the False set at the start of the method.
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Same flow as datencheck, but for the simplified page: it uses the b-suffixed controls, a
    ''' birth year in GebJahr instead of birth dates, and a year count in MaxJahre for the maximum
    ''' term.
    ''' </summary>
    Private Sub datencheck_EinfachVersion()
        Try
            datok = False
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

            ' Either generation table requires exactly four characters in GebJahr. This length
            ' test comes before the numeric range, so an entry such as 949 gets the
            ' enter-the-birth-year message rather than the range message.
            If combo5b.SelectedIndex = AnzahlFix_Tafeln - 1 Or combo5b.SelectedIndex = AnzahlFix_Tafeln - 2 Then 'Generationentafel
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

            ' Range check on the numeric value. For example, 2007 passes under index
            ' AnzahlFix_Tafeln - 1 but fails under AnzahlFix_Tafeln - 2.
            If combo5b.SelectedIndex = AnzahlFix_Tafeln - 2 Then 'Generationentafel 1910 bis 2004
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
            If combo5b.SelectedIndex = AnzahlFix_Tafeln - 1 Then 'Generationentafel 1910 bis 2009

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

            ' The same Mindestdatum control and check2 box as in datencheck are used here, not
            ' b-suffixed ones.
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

            ' With check3b ticked, MaxJahre must be non-zero. Unlike the other numeric boxes, it
            ' is not preset from empty text above.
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

            ' As in datencheck, the flag is set only after all checks have passed.
            datok = True
            TTs.Text = ""
            TTs.BackColor = Color.Empty
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Builds a two-column label/value summary in fgG. The grid is cleared and given 30 rows, a
    ''' running row index advances after each written row, and the row count is cut back to the rows
    ''' used at the end.
    ''' </summary>
    Private Sub grunddaten()
        Try

            With fgG
                .Clear()
                .Rows.Count = 30
                .Cols.Count = 3
                ' Column 0 gets width 0, so only the label column 1 and the value column 2 show.
                ' Their widths of 300 + 250 leave 25 of the grid width of 575.
                .Cols(0).Width = 0
                .Cols(1).Width = 300
                .Cols(2).Width = 250
                fgG.Width = 575
                i = 0

                ' Row 0 holds only toolname, in the label column, as a title row.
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
                ' Rows for the second person appear only when check1 is ticked. They add four
                ' rows: a heading, then name, sex and birth date.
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
                fgG(i, 1) = Label30.Text
                ' The format "###,#0.00" gives two decimals with thousands grouping for the
                ' current culture; for example, 12345.6 shows as 12,345.60 under an English
                ' culture. W1's text follows after two spaces.
                fgG(i, 2) = Format(Betrag3.Value(), "###,#0.00") & "  " & W1.Text
                i += 1
                fgG(i, 1) = "Auszahlungsdatum"
                fgG(i, 2) = Auszdatum.Value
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
                fgG(i, 1) = "Berechnung erfolgt zum Bewertungsstichtag"
                fgG(i, 2) = Stichtag.Text
                i += 1
                fgG(i, 1) = "Zinssatz"
                fgG(i, 2) = Zins.Text & " %"
                i += 1
                fgG(i, 1) = "Sterbetafel"
                fgG(i, 2) = combo5.Text
                i += 1
                ' Dynamization rows are written only with check4 ticked. Within them, the Delta
                ' and Delta2 rows appear only when non-zero, and the Delta2 label wording depends
                ' on whether a Delta row precedes it.
                If check4.Checked = True Then
                    fgG(i, 1) = "Dynamisierung jeweils nach"
                    fgG(i, 2) = Anzahl.Text & " Zahlungen"
                    i += 1
                    If Delta.Value <> 0 Then
                        fgG(i, 1) = "Veränderung des Zahlungsbetrages"
                        fgG(i, 2) = Delta.Text & " %"
                        i += 1
                    End If
                    If Delta2.Value <> 0 Then
                        If Delta.Value <> 0 Then
                            fgG(i, 1) = "sowie Veränderung des Zahlungsbetrages"
                        Else
                            fgG(i, 1) = "jeweilige Veränderung des Zahlungsbetrages"
                        End If

                        fgG(i, 2) = Delta2.Text & " " & Combo10.Text
                        i += 1
                    End If
                    If check7.Checked = True Then
                        fgG(i, 1) = "Begrenzung der Dynamisierungsstufen auf"
                        fgG(i, 2) = DynAnz.Value
                        i += 1
                    End If
                    If check6.Checked = True Then
                        fgG(i, 1) = "Begrenzung der maximalen Sparrate auf"
                        fgG(i, 2) = Maxsparrate.Text & " " & Combo10.Text
                        i += 1
                    End If
                End If
                ' The last two rows copy already formatted result labels rather than recomputing
                ' values, so they show whatever those labels hold when this runs.
                fgG(i, 1) = Label40.Text
                fgG(i, 2) = L_Barwert2.Text & " " & W1.Text
                i += 1
                fgG(i, 1) = Label8.Text
                fgG(i, 2) = A_Betrag.Text & " " & W1.Text
                i += 1
                ' Trims the preset 30 rows to the rows written. The most that can be used is 1 + 3
                ' + 4 + 2 + 2 + 3 + 5 + 2 = 22 rows, so 30 is never exceeded.
                .Rows.Count = i

                ' Row 0 keeps its default height; only rows 1 onward are set to 40. The loop
                ' reuses the same row index field as its counter.
                For i = 1 To .Rows.Count - 1
                    .Rows(i).Height = 40
                Next
                .Cols(2).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter

            End With
        Catch ex As Exception
            ' Unlike the check routines, this routine reports errors in a message box rather than
            ' in TTs.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

End Class
