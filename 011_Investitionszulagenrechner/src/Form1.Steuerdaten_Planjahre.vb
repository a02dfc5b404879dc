' Handles the plan-year grid fg2: it limits what can be typed into its cells, mirrors the typed
' text in the form-level string inhalt, and copies a cell's value into the later year columns when
' the cell is left. Planjahrrechnen works out the number of plan years from ADatum, the month
' count ND and the first plan year. It then labels and shows that many year columns in fg2 and fg3
' and hides the rest. Combo1 switches which row groups of fg2 and fg3 are visible. Failing
' handlers put fehlertext into TTs and beep instead of raising.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub RückgängigToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RückgängigToolStripMenuItem.Click
        ' Undoes the last edit of the focused field.
        If TypeOf ActiveControl Is TextBoxBase Then CType(ActiveControl, TextBoxBase).Undo()
    End Sub

    Private Sub fg2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fg2.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                ' Delete resets the cell to 0 only in rows 1 to 7, 9 and 10; row 8 and the header
                ' row 0 are left as they are.
                If fg2.Row = 1 Or fg2.Row = 2 Or fg2.Row = 3 Or fg2.Row = 4 Or fg2.Row = 5 Or fg2.Row = 6 Or fg2.Row = 7 _
                Or fg2.Row = 9 Or fg2.Row = 10 Then
                    fg2(fg2.Row, fg2.Col) = 0
                End If
            End If
        Catch ex As Exception
            TTs.Text = fehlertext
            Beep()
        End Try
    End Sub

    Private Sub fg2_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fg2.LostFocus
        ' KeyPreview is off while the grid has focus, so the form does not get its keystrokes
        ' first; leaving restores it and clears inhalt, so the next edit starts empty.
        KeyPreview = True 'Form1
        inhalt = ""
    End Sub
    Private Sub fg2_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fg2.GotFocus
        KeyPreview = False 'form1
    End Sub

    Public Sub fg2_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fg2.KeyPressEdit
        Try
            Dim i As Integer
            ' Row 1 takes unsigned decimals with a comma; rows 2 and 3 also take a leading minus;
            ' every other row rejects every typed key. Chr(8) is backspace and Chr(127) is delete.
            If e.Row = 1 Then
                If e.KeyChar <> "," And e.KeyChar <> "0" And e.KeyChar <> "1" And e.KeyChar <> "2" And e.KeyChar <> "3" And e.KeyChar <> "4" And e.KeyChar <> "5" And e.KeyChar <> "6" And e.KeyChar <> "7" And e.KeyChar <> "8" And e.KeyChar <> "9" And e.KeyChar <> Chr(127) And e.KeyChar <> Chr(8) Then
                    e.Handled = True
                    Exit Sub
                ElseIf e.KeyChar = "," Then '--> nur ein komma ist zulässig
                    ' inhalt holds the characters accepted so far in this edit, so a comma is
                    ' refused when nothing comes before it or when one is already present.
                    If Len(inhalt) = 0 Then '--> ensteht das komma als erste stelle, soll das ignoriert werden.
                        e.Handled = True
                        e.KeyChar = ""
                        Exit Sub
                    End If
                    For i = 0 To Len(inhalt) - 1
                        If inhalt.Substring(i, 1) = "," Then
                            e.Handled = True
                            e.KeyChar = ""
                            Exit Sub
                        End If
                    Next
                End If
            ElseIf e.Row = 2 Or e.Row = 3 Then
                If e.KeyChar <> "," And e.KeyChar <> "0" And e.KeyChar <> "1" And e.KeyChar <> "2" And e.KeyChar <> "3" And e.KeyChar <> "4" And e.KeyChar <> "5" And e.KeyChar <> "6" And e.KeyChar <> "7" And e.KeyChar <> "8" And e.KeyChar <> "9" And e.KeyChar <> Chr(127) And e.KeyChar <> Chr(8) And e.KeyChar <> "-" Then
                    e.Handled = True
                    Exit Sub
                ElseIf e.KeyChar = "-" Then '--> ein minus soll nur als erstes zeichen vorkomme
                    ' A minus passes only while inhalt is empty, so it can only be the first
                    ' character.
                    If Len(inhalt) <> 0 Then
                        e.Handled = True
                        e.KeyChar = ""
                        Exit Sub
                    End If
                    For i = 0 To Len(inhalt) - 1
                        If inhalt.Substring(i, 1) = "-" Then
                            e.Handled = True
                            e.KeyChar = ""
                            Exit Sub
                        End If
                    Next
                End If
            Else
                e.Handled = True
                e.KeyChar = ""
                Exit Sub
            End If
            ' Only accepted keys get this far: the data is marked as changed, Vorteil shows "--"
            ' until it is recalculated, and the key is added to inhalt.
            datenänderung = True
            Vorteil.Text = "--"
            zahl(inhalt, e.KeyChar)
        Catch ex As Exception
            TTs.Text = fehlertext
            Beep()
        End Try
    End Sub
    Private Sub fg2_cellleave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fg2.LeaveCell
        inhalt = ""
        fg2füllen()
    End Sub
    Private Sub fg2füllen()
        If fg2.Row > 0 Then
            ' Copies the current cell rightward. For example, with value 5 in column 2 and
            ' Anzahljahre 4, columns 3 and 4 become 5.
            For j = fg2.Col + 1 To Anzahljahre
                fg2(fg2.Row, j) = fg2(fg2.Row, j - 1)
            Next
        End If
    End Sub


    ''' <summary>
    ''' Keeps the shadow text in step with the edit. Backspace drops the last character, and nothing
    ''' happens if the text is empty. Any other key is appended.
    ''' </summary>
    Private Sub zahl(ByRef inhalt As String, ByVal e As String)
        Try
            If Asc(e) = 8 Then
                If Len(inhalt) > 0 Then
                    inhalt = inhalt.Substring(0, Len(inhalt) - 1)
                End If
            Else
                inhalt = inhalt & e
            End If
        Catch ex As Exception
            TTs.Text = fehlertext
            Beep()
        End Try
    End Sub

    Private Sub tabc_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabC.Click
        Try
            If TabC.SelectedIndex = 1 Then
                ' Opening the second tab selects the fixed cell (0,0), so no data cell is active.
                fg2.Select(0, 0, 0, 0)
            End If
        Catch ex As Exception
            TTs.Text = fehlertext
            Beep()
        End Try
    End Sub

    Private Sub Planjahrrechnen()
        Try
            If Planjahr.Text = "" Then
                Planjahr.Value = Year(Today)
            End If
            If ADatum.Text = "" Then
                ADatum.Text = Today
            End If
            If ND.Text = "" Then
                ND.Text = 0
            End If

            ' The start is moved to the first of its month. The string is in day.month.year order,
            ' so parsing it needs a culture that reads dates that way.
            Dim d As DateTime = CDate("01." & Month(ADatum.Text) & "." & Year(ADatum.Text))
            ' Example: ADatum 15.03.2020 and ND 36 give 01.03.2020, then 01.03.2023, then
            ' 28.02.2023. With Planjahr 2020 that is 4 years. With ND 0 the end falls on the day
            ' before the start month, so ADatum 10.01.2020 gives 0 years.
            enddatum = DateAdd(DateInterval.Month, ND.Value, d)
            enddatum = DateAdd(DateInterval.Day, -1, enddatum)
            Anzahljahre = Year(enddatum) - Planjahr.Value + 1

            ' The count cannot be larger than the data columns fg2 has; column 0 is not a year.
            If Anzahljahre > fg2.Cols.Count - 1 Then
                Anzahljahre = fg2.Cols.Count - 1
            End If

            For i = 1 To Anzahljahre
                fg2.Cols(i).Caption = Planjahr.Value + i - 1
                fg2.Cols(i).Width = 100
                fg3.Cols(i).Caption = Planjahr.Value + i - 1
                fg3.Cols(i).Width = 100
            Next

            ' A width of 0 hides the year columns beyond the range in both grids.
            For i = Anzahljahre + 1 To fg2.Cols.Count - 1
                fg2.Cols(i).Width = 0
                fg3.Cols(i).Width = 0
            Next
            ' Refills the current fg2 row across the newly shown columns.
            fg2füllen()

        Catch ex As Exception
            TTs.Text = fehlertext
            Beep()
        End Try
    End Sub

    Private Sub Planjahr_lostfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Planjahr.LostFocus, ND.LostFocus, ADatum.LostFocus
        ' This handler is shared by all three inputs. A plan year that is not four characters long
        ' is reset to the current year before the recalculation.
        If Len(Planjahr.Text) <> 4 Then
            Planjahr.Text = Year(Now)
        End If
        ' The duration is capped at 1200 months.
        If ND.Value > 1200 Then ND.Value = 1200
        Planjahrrechnen()
    End Sub

    Private Sub Combo1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo1.SelectedIndexChanged
        Try
            ' All fg2 rows are set back to 20 first, so only the branch below decides what is
            ' hidden.
            For i = 0 To fg2.Rows.Count - 1
                fg2.Rows(i).Height = 20
            Next
            ' Index 0 hides fg2 row 3 and shrinks the grid. It shows fg3 row pairs 5/6, 25/26 and
            ' 44/45 and hides 10/11, 27/28 and 46/47. Any other index does the opposite and keeps
            ' fg2 row 3 visible.
            If Combo1.SelectedIndex = 0 Then
                fg2.Rows(3).Height = 0
                fg2.Height = 85
                fg3.Rows(5).Height = 20
                fg3.Rows(6).Height = 20
                fg3.Rows(10).Height = 0
                fg3.Rows(11).Height = 0
                fg3.Rows(25).Height = 20
                fg3.Rows(26).Height = 20
                fg3.Rows(27).Height = 0
                fg3.Rows(28).Height = 0

                fg3.Rows(44).Height = 20
                fg3.Rows(45).Height = 20

                fg3.Rows(46).Height = 0
                fg3.Rows(47).Height = 0
            Else
                fg3.Rows(5).Height = 0
                fg3.Rows(6).Height = 0
                fg3.Rows(10).Height = 20
                fg3.Rows(11).Height = 20
                fg3.Rows(25).Height = 0
                fg3.Rows(26).Height = 0
                fg3.Rows(27).Height = 20
                fg3.Rows(28).Height = 20
                fg3.Rows(44).Height = 0
                fg3.Rows(45).Height = 0
                fg3.Rows(46).Height = 20
                fg3.Rows(47).Height = 20
                fg2.Height = 105
            End If
        Catch ex As Exception
            TTs.Text = fehlertext
            Beep()
        End Try
    End Sub
End Class
