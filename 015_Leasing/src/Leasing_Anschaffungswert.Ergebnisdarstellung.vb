' Shows one of six result views chosen in Combo5. The view's grid is moved to (6,40) and every
' other grid is parked off-screen at (10000,10000), then that grid gets its column widths, number
' formats and headers. Both effective-interest views display in the shared fgEffzins, which is
' filled by copying cell by cell from fgEff or fgEffnSt. The cost summary in fgG is built fresh
' from the form's input and result controls. Changing Combo1 clears fgEff, calls effzinsglobal
' again and stores the new rate in effzins before redrawing.
Imports C1.Win.C1FlexGrid
Partial Public Class Leasing_Anschaffungswert
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each case places exactly one grid at (6,40). Any exception stops the layout partway, so the
    ''' grids stay as far as they got, and the error is shown in a message box. A Combo5 index
    ''' outside 0 to 5, such as -1 with nothing selected, matches no case and changes nothing.
    ''' </summary>
    Private Sub ergebnisdarstellung()
        Try
            Select Case Combo5.SelectedIndex
                Case 0 'Zahlungsplan
                    ' Every column width is zeroed first, so only columns 1, 3 and 7 (date,
                    ' amount, description) stay visible while the other columns keep their data.
                    For i = 0 To fg.Cols.Count - 1
                        fg.Cols(i).Width = 0
                    Next
                    ' Grids are hidden by position rather than by Visible, so every case must move
                    ' all five. A grid left in place from the previous view would overlap the new
                    ' one.
                    fg.Location = New Point(6, 40)
                    fgEffzins.Location = New Point(10000, 10000)
                    fgG.Location = New Point(10000, 10000)
                    fgSteu.Location = New Point(10000, 10000)
                    fgnSt.Location = New Point(10000, 10000)
                    ' Amounts get two decimals with thousands grouping.
                    fg.Cols(3).Format = "##,##0.00"
                    fg.Cols(1).Width = 70
                    fg.Cols(3).Width = 80
                    fg.Cols(7).Width = 120
                    fg.Width = 295
                    fg(0, 1) = "Datum"
                    fg(0, 3) = "Betrag"
                    fg(0, 7) = "Vorgang"
                    ' Collapsing the selection to the top-left cell removes any highlight left
                    ' over from earlier use of the grid.
                    fg.Select(0, 0, 0, 0)
                Case 1 'Zahlungsplan Effektivzinsberechnung
                    fg.Location = New Point(10000, 10000)
                    fgEffzins.Location = New Point(6, 40)
                    fgG.Location = New Point(10000, 10000)
                    fgSteu.Location = New Point(10000, 10000)
                    fgnSt.Location = New Point(10000, 10000)
                    ' fg keeps its height while parked off-screen, so every view takes its height
                    ' from it and all views are the same size.
                    fgEffzins.Height = fg.Height
                    fgEffzins.Width = 622
                    ' The target is resized to fgEff's dimensions before copying, so the loop
                    ' indexes stay in bounds and no rows remain from an earlier copy out of
                    ' fgEffnSt in case 5.
                    fgEffzins.Rows.Count = fgEff.Rows.Count
                    fgEffzins.Cols.Count = fgEff.Cols.Count
                    For i = 0 To fgEff.Rows.Count - 1
                        For j = 0 To fgEff.Cols.Count - 1
                            fgEffzins(i, j) = fgEff(i, j)
                        Next
                    Next
                    fgEffzins.Cols(0).Width = 0
                    fgEffzins.Cols(1).Width = 70
                    fgEffzins.Cols(2).Width = 80
                    fgEffzins.Cols(3).Width = 120
                    fgEffzins.Cols(6).Width = 105
                    fgEffzins.Cols(7).Width = 90
                    fgEffzins.Cols(8).Width = 95
                    fgEffzins.Width = 675
                    fgEffzins.Cols(2).Format = "##,##0.00"
                    fgEffzins.Cols(3).Format = "##,##0.00"
                    ' Combo1 index 3 shows column 5 with three decimals, and every other index
                    ' shows it as a whole number.
                    If Combo1.SelectedIndex = 3 Then
                        fgEffzins.Cols(5).Format = "##,##0.000"
                    Else
                        fgEffzins.Cols(5).Format = "##,##0"
                    End If
                    ' Index 0 splits 90 pixels into 40 for column 4 and 50 for column 5. Otherwise
                    ' column 4 is hidden and column 5 takes the full 90, so the total width is the
                    ' same.
                    If Combo1.SelectedIndex = 0 Then
                        fgEffzins.Cols(4).Width = 40
                        fgEffzins.Cols(5).Width = 50
                    Else
                        fgEffzins.Cols(4).Width = 0
                        fgEffzins.Cols(5).Width = 90
                    End If
                    ' Column 6 uses five decimals, the same precision used for the effzins value
                    ' in combo1_SelectedIndexChanged.
                    fgEffzins.Cols(6).Format = "##,##0.00000"
                    fgEffzins.Cols(7).Format = "##,##0.00"
                    fgEffzins.Cols(8).Format = "##,##0.00"
                    fgEffzins.Rows(0).TextAlign = TextAlignEnum.CenterCenter
                    fgEffzins.Select(0, 0, 0, 0)

                Case 2 'Kostenübersicht
                    ' Clear removes the rows written for an earlier state. Thirty rows is more
                    ' than the highest row used: with Check2 checked, j runs 15, 16, 18, 19, so
                    ' the last row is 19.
                    fgG.Clear()
                    fgG.Rows.Count = 30
                    fg.Location = New Point(10000, 10000)
                    fgEffzins.Location = New Point(10000, 10000)
                    fgG.Location = New Point(6, 40)
                    fgSteu.Location = New Point(10000, 10000)
                    fgnSt.Location = New Point(10000, 10000)
                    fgG(1, 1) = "Anschaffungswert"
                    ' "##,##.00" has no 0 before the decimal point, so amounts below 1 appear
                    ' without a leading digit.
                    fgG(1, 2) = Format(AK_Wert.Value, "##,##.00")
                    fgG(2, 1) = "Anschaffungsdatum"
                    fgG(2, 2) = AK_Datum.Value
                    fgG(3, 1) = "Sonderzahlung"
                    fgG(3, 2) = Format(Sz.Value, "##,##.00")
                    fgG(4, 1) = "Datum der Sonderzahlung"
                    fgG(4, 2) = Sz_Datum.Value
                    fgG(5, 1) = "laufende Leasingrate"
                    fgG(5, 2) = Format(Leasingrate.Value, "##,##.00")
                    fgG(6, 1) = "1. Leasingratenzahlung"
                    fgG(6, 2) = Leasing_Datum.Value
                    fgG(7, 1) = "Zahlungsweise (Monate)"
                    fgG(7, 2) = combo2.Text
                    fgG(8, 1) = "Anzahl Leasingraten"
                    fgG(8, 2) = Ratenzahl.Value
                    fgG(9, 1) = "Vereinbarter Restwert"
                    fgG(9, 2) = Format(restwert.Value, "##,##.00")
                    fgG(10, 1) = "Datum der Restwertzahlung"
                    fgG(10, 2) = RW_Datum.Value
                    ' Row 11 is never written and stays empty as a spacer between the inputs and
                    ' the totals.
                    fgG(12, 1) = "Leasingraten"
                    fgG(12, 2) = Format(Leasingraten.Value, "##,##.00")
                    fgG(13, 1) = "+ Sonderzahlung"
                    fgG(13, 2) = Format(Sonderzahlung.Value, "##,##.00")
                    fgG(14, 1) = "+ Restwert"
                    fgG(14, 2) = Format(RW.Value, "##,##.00")
                    ' From here j holds the last row written, because how many rows follow depends
                    ' on Check2.
                    j = 14
                    If Check2.Checked Then
                        j = j + 1
                        fgG(j, 1) = "./. Steuerersparnis"
                        fgG(j, 2) = Steuerersparnis.Value
                    End If
                    j = j + 1
                    fgG(j, 1) = "= Gesamtzahlungen"
                    fgG(j, 2) = Format(GesZnSt.Value, "##,##.00")
                    ' Adding 2 leaves one blank row before the rates. Without Check2 the total
                    ' lands on row 15 and the rate on row 17.
                    j = j + 2
                    fgG(j, 1) = "Effektivzins vor Steuern /" & Combo1.Text
                    fgG(j, 2) = effzins.Value
                    If Check2.Checked Then
                        j = j + 1
                        fgG(j, 1) = "Effektivzins nach Steuern /" & Combo1.Text
                        fgG(j, 2) = EZinSt.Value
                    End If
                    ' Column 0 and row 0 are hidden, so the summary shows as a plain two-column
                    ' table of labels and values.
                    fgG.Cols.Count = 3
                    fgG.Rows(0).Height = 0
                    fgG.Cols(0).Width = 0
                    fgG.Cols(1).Width = 200
                    fgG.Cols(2).Width = 120
                    fgG.Cols(2).TextAlign = TextAlignEnum.RightCenter
                    fgG.Height = fg.Height
                    fgG.Width = 345
                    ' This trims the 30 rows to the last row written, for example 18 rows without
                    ' Check2 or 20 with it.
                    fgG.Rows.Count = j + 1
                Case 3 'nutzungsdauergerechte Steuerberechnung
                    fgSteu.Location = New Point(6, 40)
                    fg.Location = New Point(10000, 10000)
                    fgEffzins.Location = New Point(10000, 10000)
                    fgG.Location = New Point(10000, 10000)
                    fgnSt.Location = New Point(10000, 10000)
                    fgSteu.Height = fg.Height
                    ' Columns 0 and 1 keep their own format, and every column from 2 onward gets
                    ' two-decimal amounts.
                    For i = 2 To fgSteu.Cols.Count - 1
                        fgSteu.Cols(i).Format = "##,##0.00"
                    Next
                    fgSteu.Cols(0).Width = 0
                    fgSteu.Cols(1).Width = 50
                    fgSteu.Cols(2).Width = 70
                    fgSteu.Cols(3).Width = 70
                    fgSteu.Cols(4).Width = 70
                    fgSteu.Cols(5).Width = 70
                    fgSteu.Cols(6).Width = 70
                    fgSteu.Cols(7).Width = 70
                    fgSteu.Cols(8).Width = 70
                    fgSteu.Cols(9).Width = 70
                    fgSteu.Cols(10).Width = 70
                    fgSteu.Cols(11).Width = 70
                    ' With all columns shown, 50 + 10 × 70 + 100 = 850 pixels of columns sit
                    ' inside the 875-pixel grid.
                    fgSteu.Cols(12).Width = 100
                    fgSteu.Width = 875
                    ' rb1 hides columns 10 and 11 and narrows the grid by 140 to 735. rb3 or rb4
                    ' hide columns 5 to 8 and narrow it by 280 to 595. Any other option keeps all
                    ' columns.
                    If rb1.Checked Then
                        fgSteu.Cols(10).Width = 0
                        fgSteu.Cols(11).Width = 0
                        fgSteu.Width = 735
                    ElseIf rb3.Checked Or rb4.Checked Then
                        fgSteu.Cols(5).Width = 0
                        fgSteu.Cols(6).Width = 0
                        fgSteu.Cols(7).Width = 0
                        fgSteu.Cols(8).Width = 0
                        fgSteu.Width = 595
                    End If
                    fgSteu.Select(0, 0, 0, 0)
                Case 4 'Zahlungsplan nach Steuern
                    ' Same layout as case 0, applied to the after-tax schedule in fgnSt.
                    For i = 0 To fgnSt.Cols.Count - 1
                        fgnSt.Cols(i).Width = 0
                    Next
                    fg.Location = New Point(10000, 10000)
                    fgEffzins.Location = New Point(10000, 10000)
                    fgG.Location = New Point(10000, 10000)
                    fgSteu.Location = New Point(10000, 10000)
                    fgnSt.Location = New Point(6, 40)
                    fgnSt.Cols(3).Format = "##,##0.00"
                    fgnSt.Cols(1).Width = 70
                    fgnSt.Cols(3).Width = 80
                    fgnSt.Cols(7).Width = 120
                    fgnSt.Width = 295
                    fgnSt(0, 1) = "Datum"
                    fgnSt(0, 3) = "Betrag"
                    fgnSt(0, 7) = "Vorgang"
                    fgnSt.Select(0, 0, 0, 0)
                Case 5 'Zahlungsplan Effektivzinsberechnung nach Steuern
                    fg.Location = New Point(10000, 10000)
                    fgEffzins.Location = New Point(6, 40)
                    fgG.Location = New Point(10000, 10000)
                    fgSteu.Location = New Point(10000, 10000)
                    fgnSt.Location = New Point(10000, 10000)
                    fgEffzins.Height = fg.Height
                    fgEffzins.Width = 622
                    ' Cases 1 and 5 share fgEffzins, so switching between them always copies again
                    ' from the matching source grid.
                    fgEffzins.Rows.Count = fgEffnSt.Rows.Count
                    fgEffzins.Cols.Count = fgEffnSt.Cols.Count
                    For i = 0 To fgEffnSt.Rows.Count - 1
                        For j = 0 To fgEffnSt.Cols.Count - 1
                            fgEffzins(i, j) = fgEffnSt(i, j)
                        Next
                    Next
                    fgEffzins.Cols(0).Width = 0
                    fgEffzins.Cols(1).Width = 70
                    fgEffzins.Cols(2).Width = 80
                    fgEffzins.Cols(3).Width = 120
                    fgEffzins.Cols(6).Width = 105
                    fgEffzins.Cols(7).Width = 90
                    fgEffzins.Cols(8).Width = 95
                    fgEffzins.Width = 675
                    fgEffzins.Cols(2).Format = "##,##0.00"
                    fgEffzins.Cols(3).Format = "##,##0.00"
                    If Combo1.SelectedIndex = 3 Then
                        fgEffzins.Cols(5).Format = "##,##0.000"
                    Else
                        fgEffzins.Cols(5).Format = "##,##0"
                    End If
                    If Combo1.SelectedIndex = 0 Then
                        fgEffzins.Cols(4).Width = 40
                        fgEffzins.Cols(5).Width = 50
                    Else
                        fgEffzins.Cols(4).Width = 0
                        fgEffzins.Cols(5).Width = 90
                    End If
                    fgEffzins.Cols(6).Format = "##,##0.00000"
                    fgEffzins.Cols(7).Format = "##,##0.00"
                    fgEffzins.Cols(8).Format = "##,##0.00"
                    fgEffzins.Rows(0).TextAlign = TextAlignEnum.CenterCenter
                    fgEffzins.Select(0, 0, 0, 0)

            End Select
        Catch Ex As Exception
            ' Errors are reported with the German prefix used throughout the form, and the method
            ' returns normally.
            MsgBox("Fehler: " & Ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Every change of view rebuilds the layout, which is the only way cases 0, 4 and 5 are
    ''' redrawn.
    ''' </summary>
    Private Sub Combo5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo5.SelectedIndexChanged
        Call ergebnisdarstellung()
    End Sub

    Private Sub combo1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo1.SelectedIndexChanged
        Try
            ' The rate is recomputed only while the results box is shown, so a Combo1 change made
            ' before any results exist does nothing.
            If ErgBox.Visible = True Then
                ' fgEff is emptied before it is passed to effzinsglobal together with fg and the
                ' selected Combo1 index.
                fgEff.Clear()
                Call effzinsglobal(fg, Combo1.SelectedIndex, fgEff, effektivzins, existiert)
                ' The rate is stored as text with five decimals and a percent sign. Case 2 writes
                ' this text into the summary as it stands.
                effzins.Value = Format(effektivzins, "##,##0.00000") & " %"
                ' The view is redrawn here only when Combo5 is on index 1, 2 or 3. Other views keep
                ' their content until Combo5 changes.
                If Combo5.SelectedIndex = 1 Or Combo5.SelectedIndex = 2 Or Combo5.SelectedIndex = 3 Then
                    Call ergebnisdarstellung()
                End If
            End If
        Catch Ex As Exception
            MsgBox("Fehler: " & Ex.Message)
        End Try
    End Sub


End Class
