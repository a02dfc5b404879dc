' Builds a schedule of rate changes, the starting capital, interest dates and pension payments in
' fg, then shows the results in one of several views. iteration fills fg from the form inputs and
' the fgzins table, sorts it, and hands it to zinsstaffelrechnen_St together with fgV.
' ergebnisdarstellung picks the view from Combo5: a column subset of fg, a copy of fgEff in
' fgEffzins, or a summary in fgG. Changing Combo6 recomputes the effective rate into fgEff and
' effzins, and redraws only the views that read it. Grids not in use are moved to (10000, 10000),
' out of the visible area, rather than hidden.
Partial Public Class Rente_Anfangskapital
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds fg from scratch on each call, so earlier rows never carry over. startzeile is
    ''' passed to each row generator and is reset to fg.Rows.Count before each later block.
    ''' </summary>
    Private Sub iteration()
        ' fg mit allen Zahlungen versehen

        ' 1) Zinsänderungen und -Messdaten
        fg.Clear()
        ' The base rate below takes sequence number 1, and each accepted change from fgzins takes
        ' the next number.
        startzeile = 1

        ' The nominal rate from Zins always enters first, dated at Anfdatum, so a rate applies
        ' from the start even when fgzins is empty.
        Zinskonditionenreihe(fg, Anfdatum.Value, "Zinsänderung", 1, 1, 1, Zins.Value, Zins.Value, 0, Zins.Value, Zins.Value, 0, 1, Enddatum.Value, 1, startzeile)

        For i = 1 To fgzins.Rows.Count - 1
            ' The loop stops at the first row whose date is invalid or whose rate is empty, and
            ' later rows are ignored. For example, if rows 1 and 2 are valid and row 3 has no
            ' rate, the loop ends at i = 3.
            If Not (IsDate(fgzins(i, 1)) And fgzins(i, 2) <> "") Then
                Exit For
            End If
            ' Changes dated on or after Enddatum are skipped, but the loop goes on to the next
            ' row, so such a row does not end the scan.
            If CDate(fgzins(i, 1)) < Enddatum.Value Then
                ' With two accepted changes, startzeile goes 1, 2, 3, so every rate period keeps
                ' its own number.
                startzeile = startzeile + 1
                Zinskonditionenreihe(fg, fgzins(i, 1), "Zinsänderung", 1, 1, 1, fgzins(i, 2), fgzins(i, 2), 0, fgzins(i, 2), fgzins(i, 2), 0, 1, Enddatum.Value, 1, startzeile)
            End If
        Next

        ' 2) Anfangskapital
        startzeile = fg.Rows.Count
        '     Anfangskapital Ende    Anfkapital Startkapital

        Zahlungsreihe_Rente(fg, Anfdatum.Value, anfvermögen, "Startkapital", 1, combo1.SelectedIndex + 1, 1, 1, 0, 0, 0, 0, Enddatum.Value, ultimo, False, startzeile, 1, 1, 0)

        ' 3) Zins
        startzeile = fg.Rows.Count

        ' Unlike combo1 above, Combo4's index is passed without adding 1.
        Zinsterminreihe(fg, Anfdatum.Value, "Zinstermin", Combo4.SelectedIndex, Enddatum.Value, startzeile, 2)

        ' 4) Rentenzahlungen
        startzeile = fg.Rows.Count

        ' 4) Rentenzahlungen
        '     einmaliges Datum Höhe Text Zahlungsabstand Monate  Monat im Jahr mehrere Zahlungen im Jahr    Dynamisierung im Jahr  Datum     Dynamisierung   Dynamisierung  max   min  Ende Zahlungen Ultimo Ende    1. Zahlung   letzte Zahlung   starzeile     Zinsänderung  Zinsperiode werden mit jeweils einem Zahlungsbeginn durchnummeriert

        Zahlungsreihe_Rente(fg, ratdatum1.Value, -Betrag.Value, "Rente", ant, combo1.SelectedIndex + 1, 1, Dynanz_R, Delta2_R, Delta_R, maxsparrate_R, minsparrate_R, Enddatum.Value, ultimo, False, startzeile, 1, 1, 0)

        ' nach Datum sortieren

        fg.Cols(1).Sort = C1.Win.C1FlexGrid.SortFlags.Ascending
        ' Only columns 1 and 5 get an ascending flag here. Rows on the same value in column 1 are
        ' then ordered by column 5.
        fg.Cols(5).Sort = C1.Win.C1FlexGrid.SortFlags.Ascending
        ' UseColSort applies each column's own Sort flag across columns 1 to 5.
        fg.Sort(C1.Win.C1FlexGrid.SortFlags.UseColSort, 1, 5)

        ' Runs after the sort, so it works on the rows in the order just set. combo7 and check6
        ' pass the chosen interest method and a checkbox state through.
        zinsstaffelrechnen_St(fg, fgV, combo7.SelectedIndex, check6.Checked)

    End Sub

    ''' <summary>
    ''' Draws the view chosen in Combo5. Cases 0 to 2 differ only in which columns of fg get a
    ''' width.
    ''' </summary>
    Private Sub ergebnisdarstellung()
        ' Any exception shows its message, and the layout stays as far as it got.
        Try
            Select Case Combo5.SelectedIndex
                Case 0
                    ' Every column is set to zero width first, so only the columns widened below
                    ' are visible and none remain from an earlier view.
                    For i = 0 To fg.Cols.Count - 1
                        fg.Cols(i).Width = 0
                    Next
                    ' fg goes to (9, 40), and the other two grids are moved off to (10000, 10000).
                    fg.Location = New Point(9, 40)
                    fgEffzins.Location = New Point(10000, 10000)
                    fgG.Location = New Point(10000, 10000)
                    fg.Cols(3).Format = "##,##0.00"
                    fg.Cols(1).Width = 70
                    fg.Cols(3).Width = 80
                    fg.Cols(7).Width = 120
                    fg.Cols(20).Width = 80
                    fg.Cols(23).Width = 80
                    fg.Cols(24).Width = 100
                    ' The visible columns add up to 70+80+120+80+80+100 = 530, and the grid is 25
                    ' wider at 555.
                    fg.Width = 555
                    ' Moves the selection to the top-left cell.
                    fg.Select(0, 0, 0, 0)
                    Exit Sub
                Case 1
                    For i = 0 To fg.Cols.Count - 1
                        fg.Cols(i).Width = 0
                    Next
                    fg.Location = New Point(9, 40)
                    fgEffzins.Location = New Point(10000, 10000)
                    fgG.Location = New Point(10000, 10000)
                    fg.Cols(3).Format = "##,##0.00"
                    fg.Cols(1).Width = 70
                    fg.Cols(3).Width = 80
                    fg.Cols(7).Width = 80
                    fg.Cols(18).Width = 80
                    fg.Cols(19).Width = 80
                    fg.Cols(20).Width = 80
                    fg.Cols(22).Width = 80
                    fg.Cols(23).Width = 80
                    fg.Cols(24).Width = 100
                    ' Nine visible columns come to 730, and the grid is again 25 wider.
                    fg.Width = 755
                    fg.Select(0, 0, 0, 0)
                    Exit Sub
                Case 2
                    For i = 0 To fg.Cols.Count - 1
                        fg.Cols(i).Width = 0
                    Next
                    fg.Location = New Point(9, 40)
                    fgEffzins.Location = New Point(10000, 10000)
                    fgG.Location = New Point(10000, 10000)
                    fg.Cols(3).Format = "##,##0.00"
                    fg.Cols(1).Width = 70
                    fg.Cols(3).Width = 80
                    fg.Cols(7).Width = 80
                    fg.Cols(17).Width = 30
                    fg.Cols(18).Width = 70
                    fg.Cols(19).Width = 80
                    fg.Cols(20).Width = 80
                    fg.Cols(22).Width = 60
                    fg.Cols(23).Width = 80
                    fg.Cols(24).Width = 100
                    ' Here 70+80+80+30+70+80+80+60+80+100 also totals 730, so the width is the
                    ' same 755 as in case 1.
                    fg.Width = 755
                    fg.Select(0, 0, 0, 0)
                    Exit Sub
                Case 3
                    fg.Location = New Point(10000, 10000)
                    fgEffzins.Location = New Point(9, 40)
                    fgG.Location = New Point(10000, 10000)
                    ' Takes the height of fg so the views line up.
                    fgEffzins.Height = fg.Height
                    fgEffzins.Width = 622
                    ' fgEffzins is resized to the shape of fgEff before the copy, so stale rows or
                    ' columns from an earlier copy are removed.
                    fgEffzins.Rows.Count = fgEff.Rows.Count
                    fgEffzins.Cols.Count = fgEff.Cols.Count

                    ' Copies values cell by cell, including row 0.
                    For i = 0 To fgEff.Rows.Count - 1
                        For j = 0 To fgEff.Cols.Count - 1
                            fgEffzins(i, j) = fgEff(i, j)
                        Next
                    Next
                    fgEffzins.Cols(0).Width = 0
                    fgEffzins.Cols(1).Width = 70
                    fgEffzins.Cols(2).Width = 80
                    fgEffzins.Cols(3).Width = 120
                    fgEffzins.Cols(4).Width = 40
                    fgEffzins.Cols(5).Width = 50
                    fgEffzins.Cols(6).Width = 105
                    fgEffzins.Cols(7).Width = 90
                    fgEffzins.Cols(8).Width = 95
                    ' The column widths total 650, and the grid is 25 wider.
                    fgEffzins.Width = 675
                    fgEffzins.Cols(2).Format = "##,##0.00"
                    fgEffzins.Cols(3).Format = "##,##0.00"
                    ' With method index 3 the column shows three decimals; every other method
                    ' shows whole numbers.
                    If Combo6.SelectedIndex = 3 Then
                        fgEffzins.Cols(5).Format = "##,##0.000"
                    Else
                        fgEffzins.Cols(5).Format = "##,##0"
                    End If
                    fgEffzins.Cols(6).Format = "##,##0.00000"
                    fgEffzins.Cols(7).Format = "##,##0.00"
                    fgEffzins.Cols(8).Format = "##,##0.00"
                    ' Row 0 holds the copied headings and is centred.
                    fgEffzins.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    fgEffzins.Select(0, 0, 0, 0)
                    Exit Sub
                Case 4
                    ' Sets 30 rows up front so the filling below cannot run past the end; the
                    ' count is cut back to j + 1 at the end.
                    fgG.Rows.Count = 30
                    fg.Location = New Point(10000, 10000)
                    fgEffzins.Location = New Point(10000, 10000)
                    fgG.Location = New Point(9, 40)
                    fgG(1, 1) = "Anfangskapital"
                    fgG(1, 2) = Format(anfvermögen, "##,#0.00")
                    fgG(2, 1) = "Datum (Anfangskapital)"
                    fgG(2, 2) = Anfdatum.Value
                    fgG(3, 1) = "Datum nächste Rentenzahlung"
                    fgG(3, 2) = ratdatum1.Value
                    fgG(4, 1) = "Höhe der Rente"
                    fgG(4, 2) = Betrag.Value
                    fgG(5, 1) = "Abstand der Zahlungen"
                    fgG(5, 2) = combo1.Text & " Monate"
                    fgG(6, 1) = "Nominalzins"
                    fgG(6, 2) = Zins.Text & " %"
                    fgG(7, 1) = "Zinsgutschrift"
                    fgG(7, 2) = Combo4.Text
                    fgG(8, 1) = "Verzinsungsmethode"
                    fgG(8, 2) = combo7.Text
                    fgG(9, 1) = "Ende Rentenzahlungen"
                    fgG(9, 2) = Enddatum.Value
                    ' j is the last filled row. The optional dynamic-payment lines shift every
                    ' later entry down.
                    j = 9
                    ' At most six optional lines are added, so j peaks at 9 + 6 + 6 = 21, well
                    ' inside the 30 rows.
                    If check2.Checked Then
                        j = j + 1
                        fgG(j, 1) = "Dynamisierung jeweils nach "
                        fgG(j, 2) = Anzahl.Text & " Zahlungen"
                        j = j + 1
                        fgG(j, 1) = "Dynamisierung "
                        fgG(j, 2) = Delta.Text & " %"
                        j = j + 1
                        fgG(j, 1) = "Dynamisierung "
                        fgG(j, 2) = Delta2.Text & " €"
                        If check3.Checked Then
                            j = j + 1
                            fgG(j, 1) = "Anzahl Dynamisierungsstufen "
                            fgG(j, 2) = DynAnz.Value
                        End If
                        If check4.Checked Then
                            j = j + 1
                            fgG(j, 1) = "Maximale Rente "
                            fgG(j, 2) = Maxsparrate.Value
                        End If
                        If check5.Checked Then
                            j = j + 1
                            fgG(j, 1) = "Minimale Rente "
                            fgG(j, 2) = Minsparrate.Value
                        End If

                    End If
                    ' Without check2, j ends at 15 after these six lines, and the grid keeps 16
                    ' rows.
                    j = j + 1
                    fgG(j, 1) = "Effektivzins"
                    fgG(j, 2) = effzins.Text
                    j = j + 1
                    fgG(j, 1) = "Berechnungsmethode"
                    fgG(j, 2) = Combo6.Text
                    j = j + 1
                    fgG(j, 1) = "Startkapital"
                    fgG(j, 2) = Format(ANKap.Value, "##,#0.00")
                    j = j + 1
                    fgG(j, 1) = "Rentenzahlungen"
                    fgG(j, 2) = Format(Gesamtzahlungssumme.Value, "##,#0.00")
                    j = j + 1
                    fgG(j, 1) = "Zinsen"
                    fgG(j, 2) = Format(Gesamtzinsen.Value, "##,#0.00")
                    j = j + 1
                    fgG(j, 1) = "Steuern"
                    fgG(j, 2) = Format(Tax.Value, "##,#0.00")
                    j = j + 1
                    fgG(j, 1) = "Restvermögen"
                    fgG(j, 2) = Format(EV.Value, "##,#0.00")
                    ' Cuts the grid to three columns once filling is done.
                    fgG.Cols.Count = 3
                    ' Row 0 and column 0 are hidden, leaving label and value columns only.
                    fgG.Rows(0).Height = 0
                    fgG.Cols(0).Width = 0
                    fgG.Cols(1).Width = 200
                    fgG.Cols(2).Width = 120
                    fgG.Cols(2).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
                    fgG.Height = fg.Height
                    fgG.Width = 345
                    ' Drops the unused rows left from the 30 set above. For example, with check2
                    ' and all three sub-options, j = 21 gives 22 rows.
                    fgG.Rows.Count = j + 1
            End Select
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Redraws whenever the chosen view changes; the results are not recomputed.
    ''' </summary>
    Private Sub Combo5_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo5.SelectedIndexChanged
        ergebnisdarstellung()
    End Sub

    Private Sub Combo6_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo6.SelectedIndexChanged
        Try
            ' The rate is recomputed only while ErgBox is shown.
            If ErgBox.Visible = True Then
                ' Effektivzins ermitteln
                fgEff.Clear()

                ' Builds fgEff and effektivzins from the schedule in fg, using the method chosen
                ' in Combo6.
                effzinsglobal(fg, Combo6.SelectedIndex, fgEff, effektivzins, existiert)
                ' Shows the rate with five decimals followed by " %".
                effzins.Value = Format(effektivzins, "##,##0.00000") & " %"
                ' The effective-rate and summary views read the results only when drawn, so they
                ' are redrawn only if one of them is active.
                If Combo5.SelectedIndex = 3 Or Combo5.SelectedIndex = 4 Then
                    ergebnisdarstellung()
                End If
            End If
        Catch ex As Exception
            ' Errors from the calculation or the redraw are reported and then dropped.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

End Class
