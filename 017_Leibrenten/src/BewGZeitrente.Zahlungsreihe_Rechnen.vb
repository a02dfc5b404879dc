' Values a fixed-term annuity on a form and shows the results in three grids. rechnen is the entry
' point: in the test version it first overwrites some inputs, then, depending on allhilfe, either
' copies the amount into Leibrentenbetrag and calls rechnenBewG or calls iterationen.
' zahlungsreihe_BewG builds the payment schedule in a hidden grid, then steps year by year from
' the valuation date. For each year it turns the remaining term into a discount factor and writes
' the present value, the principal reduction, the payment and the interest share to fgT.
' grunddaten lists the entered data in fgG, adding rows only for the options that are switched on.
' The methods share form-level fields such as i, Tage, Barwert_Ergebnis and Leibrentenbetrag.
Partial Public Class BewGZeitrente
    Inherits System.Windows.Forms.Form

    Private Sub grunddaten()
        Try
            ' Ausdruck der Formulardaten
            With fgG
                fgG.Clear()
                ' Thirty rows is an upper bound; the grid is cut down to the rows actually used
                ' once all lines are written.
                fgG.Rows.Count = 30
                fgG.Cols.Count = 3
                ' Column 0 is hidden with width 0, so labels go in column 1 and values in column
                ' 2.
                fgG.Cols(0).Width = 0
                fgG.Cols(1).Width = 300
                fgG.Cols(2).Width = 250
                fgG.Width = 575
                ' i is a form-level counter that points to the next free row; the title goes in
                ' row 0.
                i = 0
                ' Modes 0 and 2 value a given payment; any other mode derives the payment from the
                ' available capital.
                If allhilfe = 0 Or allhilfe = 2 Then
                    fgG(i, 1) = "Barwert einer Zeitrente (gem. BewG)"
                Else
                    fgG(i, 1) = "Zeitrente aus vorhandenem Kapital (gem. BewG)"
                End If
                i += 1
                fgG(i, 1) = "Datum 1. Rentenzahlung"
                fgG(i, 2) = Datum1.Text
                i += 1
                fgG(i, 1) = "Zahlungsabstand der Rentenzahlungen"
                ' combo2 holds the months between payments; any value without a name, such as 2,
                ' is shown as "2 Monate".
                If combo2.Text = "1" Then
                    fgG(i, 2) = "Monatsweise"
                ElseIf combo2.Text = "3" Then
                    fgG(i, 2) = "Quartalsweise"
                ElseIf combo2.Text = "6" Then
                    fgG(i, 2) = "Halbjährlich"
                ElseIf combo2.Text = "12" Then
                    fgG(i, 2) = "Jährlich"
                Else
                    fgG(i, 2) = combo2.Text & " Monate"
                End If
                i += 1
                fgG(i, 1) = Label10.Text
                fgG(i, 2) = Format(Betrag.Value, "###,#0.00") & " " & W1.Text
                i += 1
                fgG(i, 1) = "Berechnung erfolgt zum Bewertungsstichtag"
                fgG(i, 2) = Stichtag.Text
                i += 1
                fgG(i, 1) = "Zinssatz gem. BewG"
                fgG(i, 2) = Zins.Text & " %"
                i += 1
                ' The dynamization block appears only when check4 is ticked, and each sub-option
                ' adds its row only when it is set.
                If check4.Checked Then
                    fgG(i, 1) = "Dynamisierung jeweils nach"
                    fgG(i, 2) = Anzahl.Text & " Zahlungen"
                    i += 1
                    If Delta.Value <> 0 Then
                        fgG(i, 1) = "Veränderung des Zahlungsbetrages"
                        fgG(i, 2) = Delta.Text & " %"
                        i += 1
                    End If
                    ' The wording changes when a percentage change has already been listed above,
                    ' so the two changes read as one sentence.
                    If Delta2.Value <> 0 Then
                        If Delta.Value <> 0 Then
                            fgG(i, 1) = "sowie Veränderung des Zahlungsbetrages"
                        Else
                            fgG(i, 1) = "jeweilige Veränderung des Zahlungsbetrages"
                        End If
                        fgG(i, 2) = Delta2.Text & " " & Combo10.Text
                        i += 1
                    End If
                    If check7.Checked Then
                        fgG(i, 1) = "Begrenzung der Dynamisierungsstufen auf"
                        fgG(i, 2) = DynAnz.Value
                        i += 1
                    End If
                    If check6.Checked Then
                        fgG(i, 1) = "Begrenzung der maximalen Rente auf"
                        fgG(i, 2) = Maxsparrate.Text & " " & Combo10.Text
                        i += 1
                    End If
                    If check5.Checked Then
                        fgG(i, 1) = "Begrenzung der minimalen Rente auf"
                        fgG(i, 2) = Minsparrate.Text & " " & Combo10.Text
                        i += 1
                    End If
                End If
                fgG(i, 1) = Label25.Text
                fgG(i, 2) = L_Barwert.Text & " " & W1.Text
                i += 1

                ' With no dynamization, rows 0 to 6 are filled, so i is 7 and the grid keeps
                ' exactly those seven rows.
                fgG.Rows.Count = i
                ' Starting at 1 leaves the title row at its default height; i is reused here as
                ' the loop variable.
                For i = 1 To fgG.Rows.Count - 1
                    fgG.Rows(i).Height = 40
                Next i
            End With
            fgG.Cols(2).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
        Catch ex As Exception : MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub zahlungsreihe_BewG()
        ' fg3 is never shown on screen; it only holds the payment schedule that
        ' Module1.Zahlungsreihe fills and that the later lookups read.
        Dim fg3 As New C1.Win.C1FlexGrid.C1FlexGrid
        fg3.Rows.Count = 1391
        fg3.Cols.Count = 20

        Dim Tilgung, Datum_Tilgung As String, Datum As Date
        Dim Jahr, Monat, Tag As Integer
        Dim Faktor As Double
        Dim anfangsdatum As Date
        Dim zeile As Integer = 0, Rente As Double

        Try
            fgT.Clear()
            fgT.Rows.Count = 200
            fgT.Cols.Count = 6
            fgT(0, 1) = "Stichtag"
            fgT(0, 2) = "Barwert"
            fgT(0, 3) = "Tilgung"
            fgT(0, 4) = "Rentenzahlungen"
            fgT(0, 5) = "Zinsanteil"
            fgT.Cols(0).Width = 0
            For i = 1 To fgT.Cols.Count - 1
                ' Column 1 holds dates, so only columns 2 to 5 get the number format.
                If i > 1 Then fgT.Cols(i).Format = "###,##.00"
                fgT.Cols(i).Width = 100
            Next i
            fgT.Width = 525
            fgT.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

            anfangsdatum = Datum1.Value
            Datum = Stichtag.Value

            Dim letztesDatum As Date
            ' With the table option, the loop runs until one year past Höchstdatum; otherwise
            ' Datum starts at Stichtag, exceeds it after the first step and the loop runs once.
            If Barwerttabelle_rechnen = True Then
                letztesDatum = DateAdd(DateInterval.Year, 1, Höchstdatum.Value)
            Else
                letztesDatum = Stichtag.Value
            End If

            ' A valuation date after the last allowed date marks both fields, sets datok to False
            ' and leaves before anything is computed, although fgT has already been cleared.
            If Höchstdatum.Value < Stichtag.Value Then
                Stichtag.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Der für die Berechnung zulässige Bewertungsstichtag kann maximal der " & enddatum & " sein."
                Stichtag.Focus()
                datok = False
                Exit Sub
            End If
            Stichtag.BackColor = Color.Empty

            ' Zahlungsreihe erzeugen
            Dim zz As Integer = 1
            Dim dyn_endejahr As Integer
            If check7.Checked = True Then dyn_endejahr = DynAnz.Value Else dyn_endejahr = 0

            ' 14.6.2017 Nullzahlung durchführen oder nicht ...
            '===============================================================================================================================
            Dim Nullzahlung As Byte
            If check8.Checked = True Then Nullzahlung = 1 Else Nullzahlung = 0
            '===============================================================================================================================

            Dim Anzahl As Integer
            Dim Delta, Delta2, maxi, mini As Double
            If check4.Checked = True Then
                Anzahl = Me.Anzahl.Value
                Delta = Me.Delta.Value
                Delta2 = Me.Delta2.Value
                If check7.Checked = True Then dyn_endejahr = DynAnz.Value Else dyn_endejahr = 0
                ' Without the checkboxes, bounds of ±99999999999 leave the payment effectively
                ' uncapped.
                If check6.Checked = True Then maxi = Maxsparrate.Value Else maxi = 99999999999
                If check5.Checked = True Then mini = Minsparrate.Value Else mini = -99999999999
            Else
                Anzahl = 0
                Delta = 0
                Delta2 = 0
                dyn_endejahr = 0
                maxi = 99999999999
                mini = -99999999999
            End If
            zz = 1
            ' This fills fg3 with the schedule, using dates in column 1; the dynamization values
            ' are zero when check4 is off, so the payments stay level.
            Module1.Zahlungsreihe(fg3, anfangsdatum, Leibrentenbetrag, "Rente", Anzahl, combo2.SelectedIndex + 1, 1, dyn_endejahr, Delta2, Delta, maxi, mini, Höchstdatum.Value, Nullzahlung, False, zz, 1, 1, 0)

            ' Relevanten Zeitraum für Berechnungen durchgehen:
            '==========================================================================================================================================
            Do
                ' This yields Datum_Tilgung, and ZinstagePANGV then sets Tage to the days between
                ' Datum and that date.
                AufschubundLaufbeginn(1, Datum, anfangsdatum, Abstand, Höchstdatum.Value, Tilgung, Datum_Tilgung)
                ZinstagePANGV(Datum, Datum_Tilgung, Tage)
                ' The days are split on a 360/30 basis; for example, 800 days give Jahr 2, with 80
                ' left, then Monat 2 and Tag 20, because Fix truncates.
                Jahr = Fix(Tage / 360)
                Tage = Tage - Jahr * 360
                Monat = Fix(Tage / 30)
                Tag = Tage - Monat * 30
                ' The split term selects Faktor from Anlage9a, and the present-value routine uses
                ' that factor.
                Tafeln.Anlage9a(Jahr, Monat, Tag, Faktor)

                ' This is reset so that a failed or partial call does not carry over last year's
                ' value.
                Barwert_Ergebnis = 0
                ' Barwert auf Stichtag abzinsen und ausgeben:
                Barwert_Tabelle_BewG.Barwerttabelle_Zeitrente(Datum, combo2.SelectedIndex + 1, Höchstdatum.Value, Faktor, fg3, Einbeziehen, fgB, Barwert_Ergebnis, Rente)
                L_Barwert.Text = Barwert_Ergebnis
                zeile = zeile + 1
                fgT(zeile, 1) = Datum
                fgT(zeile, 2) = Barwert_Ergebnis
                ' The payment goes one row down, so each row pairs its present value with the
                ' payment made in that year. The extra row written on the last pass is removed
                ' when the grid is trimmed.
                fgT(zeile + 1, 4) = Rente

                ' The first row has no previous value. Later rows compute Tilgung as the previous
                ' present value minus the current one, and the interest share as the payment minus
                ' Tilgung. For example, 10000 then 9200 with a payment of 1000 gives a Tilgung of
                ' 800 and interest of 200.
                If zeile > 1 Then
                    fgT(zeile, 3) = -(fgT(zeile, 2)) + fgT(zeile - 1, 2)
                    fgT(zeile, 5) = fgT(zeile, 4) - fgT(zeile, 3)
                End If

                ' Sprung zum nächsten Bewertungsjahr
                Datum = DateAdd(DateInterval.Year, 1, Datum)
                ' The next start date is the first scheduled date on or after the new Datum; if no
                ' such date exists, anfangsdatum keeps its old value.
                For i = 1 To fg3.Rows.Count - 1
                    If CDate(fg3(i, 1)) >= Datum Then
                        anfangsdatum = fg3(i, 1)
                        Exit For
                    End If
                Next
            Loop While Datum <= letztesDatum
            '==========================================================================================================================================
            ' The result is the value at the valuation date, the table's first row, not the last
            ' year's.
            Barwert_Ergebnis = fgT(1, 2)

            ' This keeps the header row plus one row per valued year.
            fgT.Rows.Count = zeile + 1

            Dim syel As C1.Win.C1FlexGrid.CellStyle = fgB.Styles.Add("yellow")
            syel.BackColor = Color.Yellow
            ' Column 9 of the last fgB row is coloured yellow and that row is selected, so it
            ' stays in view.
            Dim cel As C1.Win.C1FlexGrid.CellRange = fgB.GetCellRange(fgB.Rows.Count - 1, 9, fgB.Rows.Count - 1, 9)
            cel.Style = fgB.Styles("yellow")
            fgB.Row = fgB.Rows.Count - 1

        Catch ex As Exception : TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' This is the entry point for a calculation; errors appear in TTs instead of stopping the
    ''' form.
    ''' </summary>
    Private Sub rechnen()
        Try
            Ausblenden()
            Cursor = Cursors.WaitCursor

            ' In the test version, the interval is forced to quarterly and the amount to a fixed
            ' value that depends on the mode, and the user is told which inputs were overwritten.
            If Vollversion = False And geba = True Then
                combo2.SelectedIndex = 2 ' Quartalsweise
                If allhilfe = 0 Or allhilfe = 2 Then
                    Betrag.Value = 1000 ' €
                    prompt = "In der Testversion werden einige Eingabefelder überschrieben:" & Chr(13) & "Rentenbetrag = 1.000 €" & Chr(13) & "Rentenzahlungen: Quartalsweise"
                ElseIf allhilfe = 1 Or allhilfe = 3 Then
                    Betrag.Value = 100000 ' €
                    prompt = "In der Testversion werden einige Eingabefelder überschrieben:" & Chr(13) & "zu verrentendes Kapital = 100.000 €" & Chr(13) & "Rentenzahlungen: Quartalsweise"
                End If
                reply = MsgBox(prompt, , "OK")
            End If

            ' Only mode 2 copies the entered amount into Leibrentenbetrag before calling
            ' rechnenBewG; the other modes call iterationen.
            If allhilfe = 2 Then
                Leibrentenbetrag = Betrag.Value
                rechnenBewG()
            Else
                iterationen()
            End If

            tooltip_Texte()
            fgB.Select(0, 0, 0, 0)

        Catch ex As Exception : TTs.Text = "Fehler: " & ex.Message : Cursor = Cursors.Default
        End Try
    End Sub
End Class
