' Switches the form's result area between five views picked in Combo5. Views 0 to 2 are column
' layouts of the grid fg, view 3 is a copy of fgEff in fgEffzins, and view 4 is a label and value
' summary built in fgG. Only the grid of the chosen view sits at (9,40), and the other two are
' moved off screen. Changing Combo5 redraws the view. Changing Combo6 first recomputes the
' effective rate into fgEff and effzins, then redraws the two views that show it.
Imports isp = C1.C1Excel

Partial Public Class Rente_Entnahmedauer
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Indices outside 0 to 4, including -1 when nothing is selected, match no case and leave the
    ''' display as it was. Views 0 to 2 only change which columns of fg are visible and how wide
    ''' they are; they never change fg's content.
    ''' </summary>
    Private Sub ergebnisdarstellung()
        Try
            Select Case Combo5.SelectedIndex
                Case Is = 0     ' rentenrechner
                    ' Setting every column to width 0 first hides whatever the previous view
                    ' showed, so each case only has to list the columns it wants visible.
                    For i = 0 To fg.Cols.Count - 1
                        fg.Cols(i).Width = 0
                    Next
                    fg.Location = New Point(9, 40)
                    ' Placing a grid at 10000,10000 moves it outside the visible form instead of
                    ' hiding it; in every case exactly one of the three grids lands at (9,40).
                    fgEffzins.Location = New Point(10000, 10000)
                    fgG.Location = New Point(10000, 10000)
                    fg.Cols(3).Format = "##,##0.00"

                    fg.Cols(1).Width = 70
                    fg.Cols(3).Width = 80
                    fg.Cols(7).Width = 120
                    fg.Cols(20).Width = 80
                    fg.Cols(23).Width = 80
                    fg.Cols(24).Width = 100
                    ' This view shows six columns, so the grid is 555 wide; views 1 and 2 show
                    ' more columns and use 755.
                    fg.Width = 555
                    ' Resets the selection to the top-left cell so no highlight carries over from
                    ' the previous layout.
                    fg.Select(0, 0, 0, 0)
                Case Is = 1     ' 2.anzeige 
                    For i = 0 To fg.Cols.Count - 1
                        fg.Cols(i).Width = 0
                    Next
                    fg.Location = New Point(9, 40)
                    fgEffzins.Location = New Point(10000, 10000)
                    fgG.Location = New Point(10000, 10000)
                    fg.Cols(3).Format = "##,##0.00"
                    fg.Cols(1).Width = 70
                    fg.Cols(3).Width = 80
                    ' Compared with view 0, this view narrows column 7 from 120 to 80 and also
                    ' shows columns 18, 19 and 22.
                    fg.Cols(7).Width = 80
                    fg.Cols(18).Width = 80
                    fg.Cols(19).Width = 80
                    fg.Cols(20).Width = 80
                    fg.Cols(22).Width = 80
                    fg.Cols(23).Width = 80
                    fg.Cols(24).Width = 100
                    fg.Width = 755
                    fg.Select(0, 0, 0, 0)
                Case Is = 2     ' 1. anzeige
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
                    ' Differs from view 1 by also showing the narrow column 17 and by using
                    ' smaller widths for columns 18 and 22.
                    fg.Cols(17).Width = 30
                    fg.Cols(18).Width = 70
                    fg.Cols(19).Width = 80
                    fg.Cols(20).Width = 80
                    fg.Cols(22).Width = 60
                    fg.Cols(23).Width = 80
                    fg.Cols(24).Width = 100

                    fg.Width = 755
                    fg.Select(0, 0, 0, 0)
                Case Is = 3 ' Effektivzinsenanzeige 
                    fg.Location = New Point(10000, 10000)
                    fgEffzins.Location = New Point(9, 40)
                    fgG.Location = New Point(10000, 10000)
                    ' Matching fg's height makes the swapped views fill the same area.
                    fgEffzins.Height = fg.Height
                    fgEffzins.Width = 622
                    ' The target is resized to fgEff's dimensions before the cell-by-cell copy, so
                    ' every index the loop writes exists.
                    fgEffzins.Rows.Count = fgEff.Rows.Count
                    fgEffzins.Cols.Count = fgEff.Cols.Count
                    For i = 0 To fgEff.Rows.Count - 1
                        For j = 0 To fgEff.Cols.Count - 1
                            fgEffzins(i, j) = fgEff(i, j)
                        Next j
                    Next i
                    fgEffzins.Cols(0).Width = 0
                    fgEffzins.Cols(1).Width = 70
                    fgEffzins.Cols(2).Width = 80
                    fgEffzins.Cols(3).Width = 120
                    fgEffzins.Cols(4).Width = 40
                    fgEffzins.Cols(5).Width = 50
                    fgEffzins.Cols(6).Width = 105
                    fgEffzins.Cols(7).Width = 90
                    fgEffzins.Cols(8).Width = 95
                    fgEffzins.Width = 675


                    fgEffzins.Cols(2).Format = "##,##0.00"
                    fgEffzins.Cols(3).Format = "##,##0.00"
                    ' Column 5 shows three decimals only when Combo6 is at index 3; for every
                    ' other method it is shown as a whole number.
                    If Combo6.SelectedIndex = 3 Then fgEffzins.Cols(5).Format = "##,##0.000" Else fgEffzins.Cols(5).Format = "##,##0"
                    fgEffzins.Cols(6).Format = "##,##0.00000"
                    fgEffzins.Cols(7).Format = "##,##0.00"
                    fgEffzins.Cols(8).Format = "##,##0.00"

                    fgEffzins.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    fgEffzins.Select(0, 0, 0, 0)

                Case Is = 4
                    ' Thirty rows are reserved up front because j can reach 22: ten fixed rows,
                    ' three dynamization rows, three optional limit rows and six closing rows. The
                    ' count is trimmed at the end.
                    fgG.Rows.Count = 30
                    fg.Location = New Point(10000, 10000)
                    fgEffzins.Location = New Point(10000, 10000)
                    fgG.Location = New Point(9, 40)
                    ' Labels go in column 1 and values in column 2; row 0 and column 0 are hidden
                    ' further down, so the data starts at row 1.
                    fgG(1, 1) = "Anfangskapital"
                    fgG(1, 2) = Format(Anfvermögen.Value, "##,#0.00")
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
                    fgG(9, 1) = "Restvermögen am " & DatumU.Text
                    fgG(9, 2) = KoStandU.Text
                    fgG(10, 1) = "Restvermögen am " & DatumO.Text
                    fgG(10, 2) = KoStandO.Text
                    ' j holds the last filled row, and each later entry increments it before
                    ' writing, so the optional rows shift the closing rows down with no gaps.
                    j = 10
                    If check2.Checked = True Then
                        j = j + 1
                        fgG(j, 1) = "Dynamisierung jeweils nach "
                        fgG(j, 2) = Anzahl.Text & " Zahlungen"
                        j = j + 1
                        fgG(j, 1) = "Dynamisierung "
                        fgG(j, 2) = Delta.Text & " %"
                        j = j + 1
                        fgG(j, 1) = "Dynamisierung "
                        fgG(j, 2) = Delta2.Text & " €"
                        ' The three sub-options are only read when dynamization (check2) is on; if
                        ' it is off, their rows never appear even when they are checked.
                        If check3.Checked = True Then
                            j = j + 1
                            fgG(j, 1) = "Anzahl Dynamisierungsstufen "
                            fgG(j, 2) = DynAnz.Value
                        End If
                        If check4.Checked = True Then
                            j = j + 1
                            fgG(j, 1) = "Maximale Rente "
                            fgG(j, 2) = Maxsparrate.Value
                        End If
                        If check5.Checked = True Then
                            j = j + 1
                            fgG(j, 1) = "Minimale Rente "
                            fgG(j, 2) = Minsparrate.Value
                        End If
                    End If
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

                    ' Only columns 1 and 2 were filled above, so three columns are enough.
                    fgG.Cols.Count = 3
                    fgG.Rows(0).Height = 0
                    fgG.Cols(0).Width = 0
                    fgG.Cols(1).Width = 200
                    fgG.Cols(2).Width = 120
                    fgG.Cols(2).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
                    fgG.Height = fg.Height
                    fgG.Width = 345
                    ' Cuts the grid down to the rows actually used. Without dynamization j ends at
                    ' 16, giving 17 rows. With every option checked it ends at 22, giving 23 rows.
                    fgG.Rows.Count = j + 1
            End Select
        Catch ex As Exception
            ' Any failure is reported in a message box, and the view may be left partly laid out.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Every change of the view selection rebuilds the display from the current controls.
    ''' </summary>
    Private Sub Combo5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo5.SelectedIndexChanged
        ergebnisdarstellung()
    End Sub

    ''' <summary>
    ''' The effective rate is only recomputed while ErgBox is visible; otherwise a method change
    ''' does nothing here.
    ''' </summary>
    Private Sub Combo6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo6.SelectedIndexChanged
        Try
            If ErgBox.Visible = True Then
                ' fgEff is emptied so no rows from the previous method remain in the table that
                ' effzinsglobal fills next.
                fgEff.Clear()
                ' The method index is passed as a Byte, and effektivzins is read right after the
                ' call to fill effzins.
                effzinsglobal(fg, CByte(Combo6.SelectedIndex), fgEff, effektivzins, existiert)
                ' Five decimals plus a percent sign; for example, 3.5 becomes "3.50000 %" under a
                ' culture that uses a point as the decimal separator.
                effzins.Value = Format(effektivzins, "##,##0.00000") & " %"
                ' The effective-interest view copies fgEff and the summary view shows the rate and
                ' method, so only these two views need a refresh here.
                If Combo5.SelectedIndex = 3 OrElse Combo5.SelectedIndex = 4 Then ergebnisdarstellung()
            End If
        Catch ex As Exception
            ' Errors from the recomputation are shown without stopping the form.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

End Class
