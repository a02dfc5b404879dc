' Switches the result area of the Mindestrabatt form between several grids, and tracks whether the
' user has changed any input. ergebnisdarstellung follows Combo5's selection. It places one grid
' at the display position (6, 40) and parks the others far off-screen. It then sets that grid's
' column widths, formats and headers, or it fills fgG with a text summary of the inputs and
' results. The focus handlers store a field's text or a combo's index on entry in the shared
' fields wertalt and comboindexalt and compare it on exit. A difference sets datenänderung and
' calls ausblenden, and errors end up in a message box or in the TTs text.
Imports System.Deployment.Application

Imports System.Drawing.Printing
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel

Partial Public Class Mindestrabatt
    Inherits System.Windows.Forms.Form
#Region "ergebnisdarstellung_effektivzins"

    ''' <summary>
    ''' Grids are hidden by moving them to (10000, 10000) rather than by changing visibility, so a
    ''' grid's data is left as it is between switches. Combo5 indices 0 and 2 show the payment lists
    ''' fg_H and fg_B, 1 and 3 the effective-interest tables fg_EffH and fg_EFFB, and 4 the summary
    ''' in fgG. Any other index moves nothing, and no case brings fg_D or fg_EffD into view.
    ''' </summary>
    Private Sub ergebnisdarstellung()
        Try
            Select Case Combo5.SelectedIndex
                Case 0

                    ' Every column is zeroed first and only columns 1, 3 and 7 are widened again,
                    ' so exactly date, amount and transaction stay visible; showing another column
                    ' needs a width set here.
                    fg_H.Height = 149
                    For i = 0 To fg_H.Cols.Count - 1
                        fg_H.Cols(i).Width = 0
                    Next

                    fg_H.Location = New Point(6, 40)
                    fg_B.Location = New Point(10000, 10000)
                    fg_D.Location = New Point(10000, 10000)
                    fgG.Location = New Point(10000, 10000)
                    fg_EffH.Location = New Point(10000, 10000)
                    fg_EFFB.Location = New Point(10000, 10000)
                    fg_EffD.Location = New Point(10000, 10000)

                    fg_H.Cols(3).Format = "##,##0.00"

                    fg_H.Cols(1).Width = 70
                    fg_H.Cols(3).Width = 80
                    fg_H.Cols(7).Width = 120
                    fg_H.Width = 295

                    fg_H(0, 1) = "Datum"
                    fg_H(0, 3) = "Betrag"
                    fg_H(0, 7) = "Vorgang"
                    fg_H.Select(0, 0, 0, 0)
                Case 1

                    fg_H.Location = New Point(10000, 10000)
                    fg_B.Location = New Point(10000, 10000)
                    fg_D.Location = New Point(10000, 10000)
                    fgG.Location = New Point(10000, 10000)
                    fg_EffH.Location = New Point(6, 40)
                    fg_EFFB.Location = New Point(10000, 10000)
                    fg_EffD.Location = New Point(10000, 10000)
                    ' Copies the current height of fg_H, so switching between the payment list and
                    ' its effective-interest table keeps the same height.
                    fg_EffH.Height = fg_H.Height
                    fg_EffH.Width = 622
                    fg_EffH.Cols(0).Width = 0
                    fg_EffH.Cols(1).Width = 70

                    fg_EffH.Cols(2).Width = 80
                    fg_EffH.Cols(3).Width = 120
                    fg_EffH.Cols(6).Width = 105
                    fg_EffH.Cols(7).Width = 90
                    fg_EffH.Cols(8).Width = 95


                    ' This width replaces the 622 set above.
                    fg_EffH.Width = 675

                    fg_EffH.Cols(2).Format = "##,##0.00"
                    fg_EffH.Cols(3).Format = "##,##0.00"
                    ' fgVW(1, 1) picks the format of column 5: the value 3 gives three decimals,
                    ' and any other value gives a whole number.
                    If fgVW(1, 1) = 3 Then
                        fg_EffH.Cols(5).Format = "##,##0.000"

                    Else
                        fg_EffH.Cols(5).Format = "##,##0"
                    End If

                    ' Column 4 is shown only when fgVW(1, 1) is 0, yet columns 4 and 5 take 90
                    ' pixels together in both branches (40+50 or 0+90). All column widths
                    ' therefore add up to 650 either way, inside the 675 grid width.
                    If fgVW(1, 1) = 0 Then
                        fg_EffH.Cols(4).Width = 40
                        fg_EffH.Cols(5).Width = 50
                    Else
                        fg_EffH.Cols(4).Width = 0
                        fg_EffH.Cols(5).Width = 90
                    End If

                    fg_EffH.Cols(6).Format = "##,##0.00000"
                    fg_EffH.Cols(7).Format = "##,##0.00"
                    fg_EffH.Cols(8).Format = "##,##0.00"
                    fg_EffH.Rows(0).TextAlign = TextAlignEnum.CenterCenter
                    fg_EffH.Select(0, 0, 0, 0)
                Case 2

                    ' Same layout as case 0, applied to fg_B.
                    For i = 0 To fg_B.Cols.Count - 1
                        fg_B.Cols(i).Width = 0
                    Next
                    fg_B.Height = 149


                    fg_H.Location = New Point(10000, 10000)
                    fg_B.Location = New Point(6, 40)
                    fg_D.Location = New Point(10000, 10000)
                    fgG.Location = New Point(10000, 10000)
                    fg_EffH.Location = New Point(10000, 10000)
                    fg_EFFB.Location = New Point(10000, 10000)
                    fg_EffD.Location = New Point(10000, 10000)

                    fg_B.Cols(3).Format = "##,##0.00"

                    fg_B.Cols(1).Width = 70
                    fg_B.Cols(3).Width = 80
                    fg_B.Cols(7).Width = 120

                    fg_B.Width = 295

                    fg_B(0, 1) = "Datum"
                    fg_B(0, 3) = "Betrag"
                    fg_B(0, 7) = "Vorgang"
                    fg_B.Select(0, 0, 0, 0)

                Case 3

                    fg_H.Location = New Point(10000, 10000)
                    fg_B.Location = New Point(10000, 10000)
                    fg_D.Location = New Point(10000, 10000)
                    fgG.Location = New Point(10000, 10000)
                    fg_EffH.Location = New Point(10000, 10000)
                    fg_EFFB.Location = New Point(6, 40)
                    fg_EffD.Location = New Point(10000, 10000)
                    ' Height comes from fg_B, just as case 1 takes it from fg_H.
                    fg_EFFB.Height = fg_B.Height
                    fg_EFFB.Width = 622
                    fg_EFFB.Cols(0).Width = 0
                    fg_EFFB.Cols(1).Width = 70

                    fg_EFFB.Cols(2).Width = 80
                    fg_EFFB.Cols(3).Width = 120

                    fg_EFFB.Cols(6).Width = 105
                    fg_EFFB.Cols(7).Width = 90
                    fg_EFFB.Cols(8).Width = 95


                    fg_EFFB.Width = 675

                    fg_EFFB.Cols(2).Format = "##,##0.00"
                    fg_EFFB.Cols(3).Format = "##,##0.00"

                    ' Same fgVW(1, 1) rules as case 1 for column 5's format and for splitting 90
                    ' pixels between columns 4 and 5.
                    If fgVW(1, 1) = 3 Then
                        fg_EFFB.Cols(5).Format = "##,##0.000"

                    Else
                        fg_EFFB.Cols(5).Format = "##,##0"
                    End If

                    If fgVW(1, 1) = 0 Then
                        fg_EFFB.Cols(4).Width = 40
                        fg_EFFB.Cols(5).Width = 50
                    Else
                        fg_EFFB.Cols(4).Width = 0
                        fg_EFFB.Cols(5).Width = 90
                    End If

                    fg_EFFB.Cols(6).Format = "##,##0.00000"
                    fg_EFFB.Cols(7).Format = "##,##0.00"
                    fg_EFFB.Cols(8).Format = "##,##0.00"
                    fg_EFFB.Rows(0).TextAlign = TextAlignEnum.CenterCenter
                    fg_EFFB.Select(0, 0, 0, 0)


                Case 4
                    fg_H.Location = New Point(10000, 10000)
                    fg_B.Location = New Point(10000, 10000)
                    fg_D.Location = New Point(10000, 10000)
                    fg_EffH.Location = New Point(10000, 10000)
                    fg_EFFB.Location = New Point(10000, 10000)
                    fg_EffD.Location = New Point(10000, 10000)
                    fgG.Location = New Point(6, 40)
                    fgG.Clear()

                    ' Thirty rows give room to write; the count is cut back to j + 1 at the end.
                    ' In the rate-block branch the last text row is 13 plus the number of filled
                    ' fgH rows, so up to 16 such rows fit.
                    fgG.Rows.Count = 30

                    ' j is the row cursor and is raised before each write, so text starts in row 1
                    ' and row 0 stays empty, later hidden by height 0.
                    j = 0

                    j += 1
                    fgG(j, 1) = "Autohändler:"
                    j += 1
                    fgG(j, 1) = "Kaufpreis Autohändler"
                    fgG(j, 2) = Format(AK.Value, "##,##.00")
                    j += 1
                    fgG(j, 1) = "geleistete Anzahlung"
                    fgG(j, 2) = Anzahlung.Value
                    j += 1
                    fgG(j, 1) = "Kreditbedarf"
                    fgG(j, 2) = Format(Kreditbedarf.Value, "##,##.00")
                    ' Combo1 index 1 lists the parameters of a uniform rate plan; any other index
                    ' lists the rate blocks entered in fgH.
                    If Combo1.SelectedIndex = 1 Then
                        j += 1
                        fgG(j, 1) = "Anzahl der Raten"
                        fgG(j, 2) = Ratenzahl.Value
                        j += 1
                        fgG(j, 1) = "Zahlungsabstand (Monate)"
                        fgG(j, 2) = Combo2.Text
                        j += 1
                        fgG(j, 1) = "Zahlungsweise"
                        fgG(j, 2) = Combo6.Text
                        j += 1
                        fgG(j, 1) = "Kreditzins " + combo3.Text + " %"
                        fgG(j, 2) = zins.Value

                        j += 1
                        fgG(j, 1) = "Bearbeitungsgebühr %"
                        fgG(j, 2) = BebGeb.Value
                        j += 1
                        fgG(j, 1) = "Rundung der Raten"
                        fgG(j, 2) = Combo4.Text
                    Else
                        For i = 1 To fgH.Rows.Count - 1
                            ' Only fgH rows with start rate, end rate and amount all filled become
                            ' a line; for example 1, 12 and 250 give the label "1.Rate bis 12.Rate
                            ' je €" with 250 beside it.
                            If fgH(i, 1) <> "" And fgH(i, 2) <> "" And fgH(i, 3) <> "" Then
                                j += 1
                                fgG(j, 1) = CStr(fgH(i, 1)) + ".Rate bis " + CStr(fgH(i, 2)) + ".Rate je €"
                                fgG(j, 2) = fgH(i, 3)

                            End If
                        Next
                        j += 1
                        fgG(j, 1) = "Zahlungsabstand (Monate)"
                        fgG(j, 2) = Combo7.Text
                        j += 1
                        fgG(j, 1) = "Zahlungsweise"
                        fgG(j, 2) = Combo8.Text
                    End If

                    j += 1
                    fgG(j, 1) = "Gesamtzahlungen"
                    fgG(j, 2) = H_Gesamtkosten.Value
                    j += 1
                    fgG(j, 1) = Label47.Text
                    fgG(j, 2) = H_effzins.Value
                    ' Stepping by 2 leaves one empty row between the dealer block and the bank
                    ' block.
                    j += 2
                    fgG(j, 1) = "Bank:"
                    j += 1
                    fgG(j, 1) = "Effektivzinssatz"
                    fgG(j, 2) = B_Effzins.Value
                    j += 1
                    fgG(j, 1) = "Mindestrabatt"
                    fgG(j, 2) = Erg_Rabatt.Value
                    j += 1
                    fgG(j, 1) = "Empfehlung"
                    fgG(j, 2) = empfehlung
                    ' This increment counts toward the row total below, so the grid ends with one
                    ' empty row after Empfehlung.
                    j += 1


                    ' Reduces the grid to three columns: column 0 is hidden, column 1 holds the
                    ' labels and the right-aligned column 2 holds the values.
                    fgG.Cols.Count = 3
                    fgG.Rows(0).Height = 0
                    fgG.Cols(0).Width = 0
                    fgG.Cols(1).Width = 170
                    fgG.Cols(2).Width = 250


                    fgG.Cols(2).TextAlign = TextAlignEnum.RightCenter

                    fgG.Height = fg_H.Height

                    fgG.Width = 445
                    fgG.Rows.Count = j + 1
            End Select

        Catch ex As Exception
            ' An exception stops the rest of the chosen case, leaving the grid partly laid out,
            ' and is shown in a message box.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Runs when Anzahlung or AK is left. An emptied field becomes 0, and the text is compared
    ''' numerically with wertalt, stored by TextBox_gotfocus, so text that parses to the same number
    ''' does not count as a change.
    ''' </summary>
    Private Sub TextBox_Leave_Zahl(ByVal sender As Object, ByVal e As System.EventArgs) Handles Anzahlung.Leave, AK.Leave
        Try
            tb = sender
            If tb.Text = "" Then
                tb.Text = 0
            End If
            ' Non-numeric text makes CDbl throw; the message then goes to the TTs text instead of
            ' a dialog.
            If CDbl(wertalt) <> CDbl(tb.Text) Then
                datenänderung = True
                ausblenden()
            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Repeats the Leave check on LostFocus and also clears Notiz when it holds "0". Neither
    ''' handler updates wertalt, so a changed value sets datenänderung and calls ausblenden in both.
    ''' </summary>
    Private Sub TextBox_lostfocus_Zahl(ByVal sender As Object, ByVal e As System.EventArgs) Handles Anzahlung.LostFocus, AK.LostFocus
        Try

            tb = sender
            If tb.Text = "" Then
                tb.Text = 0
            End If
            If Notiz.Text = "0" Then Notiz.Text = ""

            If CDbl(wertalt) <> CDbl(tb.Text) Then
                datenänderung = True
                ausblenden()
            End If


        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Stores the field's text on entry as the reference value for both exit handlers; any error
    ''' here is ignored.
    ''' </summary>
    Private Sub TextBox_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Anzahlung.GotFocus, AK.GotFocus
        Try
            tb = sender
            wertalt = tb.Text

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Saves the focused combo's selected index in comboindexalt, the reference value that
    ''' combo_leave compares against.
    ''' </summary>
    Private Sub combo_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs)
        tk = sender
        comboindexalt = tk.SelectedIndex
    End Sub
    ''' <summary>
    ''' Marks a change only when the index differs from the one saved on entry, so picking the same
    ''' entry again leaves datenänderung untouched.
    ''' </summary>
    Private Sub combo_leave(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            tk = sender
            If tk.SelectedIndex <> comboindexalt Then
                datenänderung = True
                ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the result area whenever another view is chosen. ergebnisdarstellung catches its
    ''' own errors, so this handler only sees what escapes from it.
    ''' </summary>
    Private Sub Combo5_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo5.SelectedIndexChanged
        Try
            ergebnisdarstellung()
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try


    End Sub
#End Region
End Class
