' Switches the result area of the leasing form between six views chosen by Combo5. Each view
' places one grid at (6, 40) and parks every other result grid far off-screen at (10000, 10000).
' The payment lists come from fg and fgnSt, and the effective-interest tables are copied from
' fgEff or fgEffnSt into the shared display grid fgEffzins. A summary is built into fgG from the
' form's input and result controls, and a tax table is shown in fgSteu. Changing Combo1 recomputes
' fgEff and the displayed effective rate, then redraws the view when needed.
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports C1.Win.C1Input

Partial Public Class Leasing_Restwert
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Sets only the layout, captions, formats and copies for the selected view and computes no
    ''' figures itself, so fg, fgEff, fgEffnSt, fgSteu and fgnSt must already be filled. Any
    ''' exception is reported in a message box and leaves the grids in whatever partial state they
    ''' had reached.
    ''' </summary>
    Private Sub ergebnisdarstellung()

        Try

            Select Case Combo5.SelectedIndex
                Case 0
                    ' Every column is first collapsed to width zero, so only columns 1, 3 and 7
                    ' (Datum, Betrag, Vorgang), which get widths below, stay visible.
                    For i = 0 To fg.Cols.Count - 1
                        fg.Cols(i).Width = 0
                    Next
                    fg.Location = New Point(6, 40)
                    fgEffzins.Location = New Point(10000, 10000)
                    fgG.Location = New Point(10000, 10000)
                    fgSteu.Location = New Point(10000, 10000)
                    fgnSt.Location = New Point(10000, 10000)
                    fg.Cols(3).Format = "##,##0.00"
                    fg.Cols(1).Width = 70
                    fg.Cols(3).Width = 80
                    fg.Cols(7).Width = 120
                    fg.Width = 295
                    ' Captions are written into row 0 on each call, overwriting whatever that row
                    ' held.
                    fg(0, 1) = "Datum"
                    fg(0, 3) = "Betrag"
                    fg(0, 7) = "Vorgang"
                    fg.Select(0, 0, 0, 0)
                Case 1
                    fg.Location = New Point(10000, 10000)
                    fgEffzins.Location = New Point(6, 40)
                    fgG.Location = New Point(10000, 10000)
                    fgSteu.Location = New Point(10000, 10000)
                    fgnSt.Location = New Point(10000, 10000)
                    fgEffzins.Height = fg.Height
                    fgEffzins.Width = 622
                    ' fgEffzins is resized to match fgEff and filled cell by cell, so it holds a
                    ' snapshot; later changes to fgEff show only after this view is drawn again,
                    ' as the Combo1 handler does.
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
                    ' Column 5's decimals and column 4's visibility follow Combo1. Index 3 gives
                    ' three decimals in column 5, and any other index gives none. Only index 0
                    ' shows column 4 (width 40) with column 5 narrowed to 50. Otherwise column 4
                    ' is hidden and column 5 is 90 wide.
                    If Combo1.SelectedIndex = 3 Then
                        fgEffzins.Cols(5).Format = "##,##0.000"
                    Else : fgEffzins.Cols(5).Format = "##,##0"
                    End If
                    If Combo1.SelectedIndex = 0 Then
                        fgEffzins.Cols(4).Width = 40
                        fgEffzins.Cols(5).Width = 50
                    Else : fgEffzins.Cols(4).Width = 0
                        fgEffzins.Cols(5).Width = 90
                    End If
                    fgEffzins.Cols(6).Format = "##,##0.00000"
                    fgEffzins.Cols(7).Format = "##,##0.00"
                    fgEffzins.Cols(8).Format = "##,##0.00"
                    fgEffzins.Rows(0).TextAlign = TextAlignEnum.CenterCenter
                    fgEffzins.Select(0, 0, 0, 0)
                Case 2
                    ' Clearing and presizing to 30 rows leaves room for the highest row written
                    ' below (at most 19) before the count is trimmed at the end.
                    fgG.Clear()
                    fgG.Rows.Count = 30
                    fg.Location = New Point(10000, 10000)
                    fgEffzins.Location = New Point(10000, 10000)
                    fgG.Location = New Point(6, 40)
                    fgSteu.Location = New Point(10000, 10000)
                    fgnSt.Location = New Point(10000, 10000)
                    ' Rows 1 to 10 echo the inputs, row 11 stays empty as a spacer, and rows 12 to
                    ' 14 start the sum of payments.
                    fgG(1, 1) = "Anschaffungswert"
                    ' The pattern has no zero before the decimal point, so 0.5 shows as ".50"
                    ' while 12345.6 shows as "12,345.60", with separators following the current
                    ' culture.
                    fgG(1, 2) = Format(AK.Value, "##,##.00")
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
                    fgG(9, 1) = "Restwert"
                    fgG(9, 2) = Format(Leas_Restwert.Value, "##,##.00")
                    fgG(10, 1) = "Datum der Restwertzahlung"
                    fgG(10, 2) = RW_Datum.Value
                    fgG(12, 1) = "Leasingraten"
                    fgG(12, 2) = Format(Leasingraten.Value, "##,##.00")
                    fgG(13, 1) = "+ Sonderzahlung"
                    fgG(13, 2) = Format(Sonderzahlung.Value, "##,##.00")
                    fgG(14, 1) = "+ Restwert"
                    fgG(14, 2) = Format(RW.Value, "##,##.00")
                    ' j is the last filled row, and each optional tax line advances it, pushing
                    ' later rows down. With Check2 unchecked, the total lands in row 15, the
                    ' pre-tax rate in row 17, and the grid ends with 18 rows. With Check2 checked,
                    ' the tax saving takes row 15, the total row 16, the pre-tax rate row 18 and
                    ' the after-tax rate row 19, giving 20 rows.
                    j = 14
                    If Check2.Checked = True Then
                        j += 1
                        fgG(j, 1) = "./. Steuerersparnis"
                        fgG(j, 2) = Steuerersparnis.Value
                    End If
                    j += 1
                    fgG(j, 1) = "= Gesamtzahlungen"
                    fgG(j, 2) = Format(GesZnSt.Value, "##,##.00")
                    ' Skipping a row leaves a blank line between the total and the interest rates.
                    j += 2
                    fgG(j, 1) = "Effektivzins vor Steuern /" + Combo1.Text
                    fgG(j, 2) = effzins.Value
                    If Check2.Checked = True Then
                        j += 1
                        fgG(j, 1) = "Effektivzins nach Steuern /" + Combo1.Text
                        fgG(j, 2) = EZinSt.Value
                    End If
                    ' Cutting to three columns and hiding column 0 and the header row (height 0)
                    ' leaves a plain two-column label/value list.
                    fgG.Cols.Count = 3
                    fgG.Rows(0).Height = 0
                    fgG.Cols(0).Width = 0
                    fgG.Cols(1).Width = 200
                    fgG.Cols(2).Width = 120
                    fgG.Cols(2).TextAlign = TextAlignEnum.RightCenter
                    fgG.Height = fg.Height
                    fgG.Width = 345
                    ' Trims the 30 presized rows to exactly those filled above.
                    fgG.Rows.Count = j + 1

                Case 3


                    fgSteu.Location = New Point(6, 40)
                    fg.Location = New Point(10000, 10000)
                    fgEffzins.Location = New Point(10000, 10000)
                    fgG.Location = New Point(10000, 10000)
                    fgnSt.Location = New Point(10000, 10000)
                    fgSteu.Height = fg.Height
                    ' Columns from index 2 on get two-decimal format, while columns 0 and 1 keep
                    ' their own.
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
                    fgSteu.Cols(12).Width = 100
                    fgSteu.Width = 875
                    ' The base width of 875 fits every column. rb1 hides columns 10 and 11, which
                    ' is 2 × 70 less and gives 735. rb3 or rb4 hides columns 5 to 8, which is 4 ×
                    ' 70 less and gives 595. Any other option state keeps all columns.
                    If rb1.Checked = True Then
                        fgSteu.Cols(10).Width = 0
                        fgSteu.Cols(11).Width = 0
                        fgSteu.Width = 735
                    ElseIf rb3.Checked = True Or rb4.Checked = True Then
                        fgSteu.Cols(5).Width = 0
                        fgSteu.Cols(6).Width = 0
                        fgSteu.Cols(7).Width = 0
                        fgSteu.Cols(8).Width = 0
                        fgSteu.Width = 595
                    End If
                    fgSteu.Select(0, 0, 0, 0)

                Case 4
                    ' Same layout as view 0, applied to fgnSt instead of fg.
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
                Case 5
                    ' Same as view 1, but the source is fgEffnSt; both views share fgEffzins, so
                    ' it shows whichever source was copied last.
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
                    Else : fgEffzins.Cols(5).Format = "##,##0"
                    End If
                    If Combo1.SelectedIndex = 0 Then
                        fgEffzins.Cols(4).Width = 40
                        fgEffzins.Cols(5).Width = 50
                    Else : fgEffzins.Cols(4).Width = 0
                        fgEffzins.Cols(5).Width = 90
                    End If
                    fgEffzins.Cols(6).Format = "##,##0.00000"
                    fgEffzins.Cols(7).Format = "##,##0.00"
                    fgEffzins.Cols(8).Format = "##,##0.00"
                    fgEffzins.Rows(0).TextAlign = TextAlignEnum.CenterCenter
                    fgEffzins.Select(0, 0, 0, 0)
            End Select
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Every change of view rebuilds the layout, so switching back to a view refreshes its copy and
    ''' formatting.
    ''' </summary>
    Private Sub Combo5_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo5.SelectedIndexChanged
        ergebnisdarstellung()
    End Sub
    Private Sub combo1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo1.SelectedIndexChanged
        Try
            ' Work happens only while ErgBox is visible; otherwise the new Combo1 choice is kept
            ' and used on the next calculation.
            If ErgBox.Visible = True Then
                ' fgEff is emptied before effzinsglobal receives fg, the Combo1 index and fgEff,
                ' so no rows from the previous choice remain. effektivzins is read right after
                ' that call.
                fgEff.Clear()
                effzinsglobal(fg, Combo1.SelectedIndex, fgEff, effektivzins, existiert)

                ' Shows the rate with five decimals and a percent sign; for example, 4.5 becomes
                ' "4.50000 %" in the current culture's separators.
                effzins.Value = Format(effektivzins, "##,##0.00000") & " %"
                ' The display is rebuilt here only while Combo5 is on index 1 or 3. Other views keep
                ' their grid contents until Combo5 changes.
                If Combo5.SelectedIndex = 3 Or Combo5.SelectedIndex = 1 Then
                    ergebnisdarstellung()
                End If

            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub


End Class
