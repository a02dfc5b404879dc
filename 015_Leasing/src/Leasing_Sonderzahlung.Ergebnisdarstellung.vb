' Switches the leasing form's result area between five grids according to the view chosen in
' Combo5. The chosen grid moves to (6,40) and the others are parked at (10000,10000), off-screen,
' instead of being hidden. Each view sets its own column widths, number formats and header texts.
' The two effective-interest views copy a source grid (fgEff or fgEffnSt) cell by cell into the
' shared display grid fgEffzins. Changing Combo1 recomputes the effective rate through
' effzinsglobal into fgEff and effzins, then redraws the layout. Errors in either path end in a
' message box instead of propagating.
Imports System.Math
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports C1.Win.C1Input
Partial Public Class Leasing_Sonderzahlung
    Inherits System.Windows.Forms.Form

#Region "globale Variable"

#End Region

#Region "Unterprogramme"
    ''' <summary>
    ''' Builds the layout for Combo5.SelectedIndex 0 to 5; any other index, such as -1 with nothing
    ''' selected, matches no case and leaves every grid where it is.
    ''' </summary>
    Private Sub ergebnisdarstellung()

        Try


            Select Case Combo5.SelectedIndex
                'Tilgungsplan
                Case (0)

                    ' Zeroing every width first hides all columns, so only columns 1, 3 and 7
                    ' become visible below; any further column stays at width 0.
                    For i = 0 To fg.Cols.Count - 1
                        fg.Cols(i).Width = 0
                    Next
                    ' A grid placed at (10000,10000) lies outside the form, so moving it is how a
                    ' view is hidden; each case repositions all five grids.
                    fg.Location = New Point(6, 40)
                    fgEffzins.Location = New Point(10000, 10000)
                    fgG.Location = New Point(10000, 10000)
                    fgSteu.Location = New Point(10000, 10000)
                    fgnSt.Location = New Point(10000, 10000)

                    ' "##,##0.00" gives grouping and two decimals, e.g. 12345.6 shows as 12,345.60
                    ' (separators follow the current culture).
                    fg.Cols(3).Format = "##,##0.00"
                    fg.Cols(1).Width = 70
                    fg.Cols(3).Width = 80
                    fg.Cols(7).Width = 120
                    fg.Width = 295

                    fg(0, 1) = "Datum"
                    fg(0, 3) = "Betrag"
                    fg(0, 7) = "Vorgang"

                    ' Resets the selection to the top-left cell so no earlier selection stays
                    ' highlighted.
                    fg.Select(0, 0, 0, 0)
                    'Effektivzinsberechnung
                Case (1)

                    fg.Location = New Point(10000, 10000)
                    fgEffzins.Location = New Point(6, 40)
                    fgG.Location = New Point(10000, 10000)
                    fgSteu.Location = New Point(10000, 10000)
                    fgnSt.Location = New Point(10000, 10000)

                    ' Heights are taken from fg so every view occupies the same vertical space.
                    fgEffzins.Height = fg.Height
                    fgEffzins.Width = 622

                    ' fgEffzins is shared with case 5, so it is resized to the source each time
                    ' before the copy; otherwise leftover rows or columns from the other view
                    ' would remain.
                    fgEffzins.Rows.Count = fgEff.Rows.Count
                    fgEffzins.Cols.Count = fgEff.Cols.Count
                    ' Every cell, header row included, is overwritten from fgEff, so fgEffzins
                    ' shows only what fgEff holds at this moment.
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
                    ' Combo1 index 3 shows column 5 with three decimals; every other index shows
                    ' it as a whole number.
                    If Combo1.SelectedIndex = 3 Then
                        fgEffzins.Cols(5).Format = "##,##0.000"
                    Else
                        fgEffzins.Cols(5).Format = "##,##0"
                    End If
                    ' Only Combo1 index 0 shows column 4 (40 wide) beside a narrow column 5 (50);
                    ' other indexes hide column 4 and widen column 5 to 90.
                    If Combo1.SelectedIndex = 0 Then
                        fgEffzins.Cols(4).Width = 40
                        fgEffzins.Cols(5).Width = 50
                    Else
                        fgEffzins.Cols(4).Width = 0
                        fgEffzins.Cols(5).Width = 90
                    End If
                    ' Five decimals matches the text written to effzins in the Combo1 handler.
                    fgEffzins.Cols(6).Format = "##,##0.00000"
                    fgEffzins.Cols(7).Format = "##,##0.00"
                    fgEffzins.Cols(8).Format = "##,##0.00"
                    fgEffzins.Rows(0).TextAlign = TextAlignEnum.CenterCenter

                    fgEffzins.Select(0, 0, 0, 0)
                    'Gesamtzahlung
                Case (2)

                    ' Clear empties the grid and 30 rows give room for filling; the count is cut
                    ' back to the last used row at the end.
                    fgG.Clear()
                    fgG.Rows.Count = 30

                    fg.Location = New Point(10000, 10000)
                    fgEffzins.Location = New Point(10000, 10000)
                    fgG.Location = New Point(6, 40)
                    fgSteu.Location = New Point(10000, 10000)
                    fgnSt.Location = New Point(10000, 10000)

                    fgG(1, 1) = "Anschaffungswert"
                    ' "##,##.00" has no digit before the decimal point, so 0.5 shows as .50 and
                    ' zero as .00.
                    fgG(1, 2) = Format(AK.Value, "##,##.00")
                    fgG(2, 1) = "Anschaffungsdatum"
                    fgG(2, 2) = AK_Datum.Value
                    fgG(3, 1) = "Sonderzahlung"
                    fgG(3, 2) = Format(Restwert.Value, "##,##.00")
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
                    fgG(10, 1) = "Datum der Restwertzahlung"
                    fgG(10, 2) = RW_Datum.Value
                    fgG(12, 1) = "Leasingraten"
                    fgG(12, 2) = Format(Leasingraten.Value, "##,##.00")
                    fgG(13, 1) = "+ Sonderzahlung"
                    fgG(13, 2) = Format(Sonderzahlung.Value, "##,##.00")
                    fgG(14, 1) = "+ Restwert"
                    fgG(14, 2) = Format(RW.Value, "##,##.00")
                    ' j follows the last filled row; rows 9, 11 and 16 stay empty as spacers.
                    ' Without Check2, Gesamtzahlungen lands on 15 and the rate on 17, giving 18
                    ' rows; with Check2 the rows become 15 to 19, giving 20.
                    j = 14
                    If Check2.Checked Then
                        j = j + 1
                        fgG(j, 1) = "./. Steuerersparnis"
                        fgG(j, 2) = Steuerersparnis.Value
                    End If
                    j = j + 1
                    fgG(j, 1) = "= Gesamtzahlungen"
                    fgG(j, 2) = Format(GesZnSt.Value, "##,##.00")
                    j = j + 2
                    fgG(j, 1) = "Effektivzins vor Steuern /" & Combo1.Text
                    fgG(j, 2) = effzins.Value
                    If Check2.Checked Then
                        j = j + 1
                        fgG(j, 1) = "Effektivzins nach Steuern /" & Combo1.Text
                        fgG(j, 2) = EZinSt.Value
                    End If

                    ' Only columns 1 and 2 are filled, so the grid is cut to three columns with
                    ' column 0 and header row 0 collapsed to nothing.
                    fgG.Cols.Count = 3
                    fgG.Rows(0).Height = 0
                    fgG.Cols(0).Width = 0
                    fgG.Cols(1).Width = 200
                    fgG.Cols(2).Width = 120
                    fgG.Cols(2).TextAlign = TextAlignEnum.RightCenter
                    fgG.Height = fg.Height
                    fgG.Width = 345
                    ' Drops the unused rows left from the 30 set above.
                    fgG.Rows.Count = j + 1


                Case (3)

                    fgSteu.Location = New Point(6, 40)
                    fg.Location = New Point(10000, 10000)
                    fgEffzins.Location = New Point(10000, 10000)
                    fgG.Location = New Point(10000, 10000)
                    fgnSt.Location = New Point(10000, 10000)

                    fgSteu.Height = fg.Height

                    ' Columns from 2 onward carry amounts; columns 0 and 1 keep their formats.
                    For i = 2 To fgSteu.Cols.Count - 1
                        fgSteu.Cols(i).Format = "##,##0.00"
                    Next
                    ' Full widths sum to 50 + 10×70 + 100 = 850, fitting inside the 875 grid
                    ' width.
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
                    fgSteu.Cols(12).Width = 100
                    fgSteu.Width = 875
                    ' rb1 hides columns 10 and 11, shrinking the grid by 140 to 735; rb3 or rb4
                    ' hide columns 5 to 8, shrinking it by 280 to 595; any other choice shows all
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

                Case (4)

                    ' Same layout as case 0, applied to fgnSt instead of fg.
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

                    ' Effektivverzinsung
                Case (5)

                    ' Same as case 1 but filled from fgEffnSt; since fgEffzins is shared,
                    ' switching between cases 1 and 5 replaces its whole content.
                    fg.Location = New Point(10000, 10000)
                    fgEffzins.Location = New Point(6, 40)
                    fgG.Location = New Point(10000, 10000)
                    fgSteu.Location = New Point(10000, 10000)
                    fgnSt.Location = New Point(10000, 10000)

                    fgEffzins.Height = fg.Height
                    fgEffzins.Width = 622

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
        Catch ex As Exception
            ' Any error in the layout ends here, leaving the grids in whatever state the failing
            ' step reached.
            MsgBox("Fehler: " & ex.Message)
        End Try


    End Sub

#End Region

#Region "Eventhandles"

    ''' <summary>
    ''' Every view change rebuilds the layout from scratch for the newly selected index.
    ''' </summary>
    Private Sub Combo5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo5.SelectedIndexChanged
        ergebnisdarstellung()
    End Sub

    Private Sub combo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo1.SelectedIndexChanged
        Try
            ' Recalculates only while the results box is shown, so Combo1 changes made before a
            ' result exists do nothing here.
            If ErgBox.Visible = True Then

                ' fgEff is emptied before effzinsglobal is called with fg, the Combo1 index and
                ' fgEff; effektivzins is read right after that call.
                fgEff.Clear()
                effzinsglobal(fg, Combo1.SelectedIndex, fgEff, effektivzins, existiert)
                ' Rounds to five decimals and appends " %", e.g. 4.123456 becomes 4.12346 % (the
                ' decimal separator follows the culture).
                effzins.Value = Format(effektivzins, "##,##0.00000") & " %"

                ' Only Combo5 index 1 and 3 are redrawn here. Other views keep their current content
                ' until Combo5 changes.
                If Combo5.SelectedIndex = 1 Or Combo5.SelectedIndex = 3 Then
                    ergebnisdarstellung()
                End If

            End If

        Catch ex As Exception
            ' A failure in the recalculation is reported and the previous grid contents remain on
            ' screen.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

#End Region

End Class
