' Checks keystrokes in the calculation grids so that only chosen input cells accept typing,
' recalculates a grid whenever the user leaves a cell, and carries the results of the detail grids
' over to the Richtsatztafel grid fg6. Each grid has the same set of handlers. KeyPressEdit
' filters keys, GotFocus and LostFocus switch the form's KeyPreview, and LeaveCell calls the
' grid's rechnen_ routine. The Übernehmen buttons first recalculate the source grid, then copy its
' result cell into column 4 of fg6, switch to the first tab and recalculate fg6. The three
' formatting routines build the shared Kopfzeile and Fußzeile strings for printing, PDF and Excel
' output.
Option Explicit On

Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports C1.C1Pdf

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "valdok"

    ''' <summary>
    ''' Lets a key through only for the open cells listed below, by leaving the sub early. Any other
    ''' cell gets the warning, and the key is dropped. For example, typing in column 4, row 6
    ''' passes, while column 3, row 9 is refused.
    ''' </summary>
    Public Sub fg2_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fg2.KeyPressEdit
        Try
            Dim testeingabe
            testeingabe = (Asc(e.KeyChar))
            If e.Col = 2 And (e.Row = 8 Or e.Row = 12 Or e.Row = 23) Then Exit Sub
            If e.Col = 3 And (e.Row = 10 Or e.Row = 11 Or e.Row = 12 Or e.Row = 19 Or e.Row = 20 Or e.Row = 21 Or e.Row = 22 Or e.Row = 23) Then Exit Sub
            If e.Col = 4 And ((e.Row >= 4 And e.Row <= 8) Or e.Row = 14 Or e.Row = 16) Then Exit Sub
            ' Together with the first column-2 test, column 2 accepts rows 8, 12, 22 and 23.
            If e.Col = 2 And (e.Row = 8 Or e.Row = 22) Then Exit Sub


            MsgBox("Eine Eingabe ist nur in den gelben Feldern möglich !")
            ' Both are set so the grid editor neither processes nor inserts the refused key.
            e.Handled = True
            e.KeyChar = Chr(0)

        Catch err As Exception
            MsgBox("Fehler: " & err.Message)
        End Try

    End Sub
    ''' <summary>
    ''' While a grid has focus, the form's KeyPreview is off, so form-level key handling does not
    ''' see keystrokes meant for cell editing. LostFocus turns it back on. Every grid in this file
    ''' repeats this pair.
    ''' </summary>
    Private Sub fg2_gotfocus(ByVal sender As Object, ByVal e As EventArgs) Handles fg2.GotFocus
        KeyPreview = False
    End Sub
    Private Sub fg2_lostfocus(ByVal sender As Object, ByVal e As EventArgs) Handles fg2.LostFocus
        KeyPreview = True
    End Sub
    ''' <summary>
    ''' Recalculates after each cell is left, so derived cells are current before the next edit or a
    ''' transfer.
    ''' </summary>
    Private Sub fg2_cellleave(ByVal sender As Object, ByVal e As EventArgs) Handles fg2.LeaveCell
        rechnen_fg2()
    End Sub

    Private Sub Übernehmen2_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Übernehmen2.Click
        Try
            ' Recalculating first makes fg2(24, 4) reflect the latest input even if no LeaveCell
            ' has fired since the last edit.
            rechnen_fg2()
            ' The result in fg2 row 24, column 4 goes to fg6 row 5, column 4, which is also one of
            ' the cells fg6 opens for typing.
            fg6(5, 4) = fg2(24, 4)
            TabC.SelectedIndex = 0 'Tab Richtsatztafel
            rechnen_fg6()
        Catch err As Exception
            MsgBox("Fehler: " & err.Message)
        End Try
    End Sub

    Public Sub fg3_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fg3.KeyPressEdit
        Try
            Dim testeingabe
            testeingabe = (Asc(e.KeyChar))
            ' In VB, And binds tighter than Or, so this reads as rows 3 to 15, or row 17, or row
            ' 18, all in column 3.
            If e.Col = 3 And (e.Row >= 3 And e.Row <= 15 Or e.Row = 17 Or e.Row = 18) Then Exit Sub

            MsgBox("Eine Eingabe ist nur in den gelben Feldern möglich !")
            e.Handled = True
            e.KeyChar = Chr(0)

        Catch err As Exception
            MsgBox("Fehler: " & err.Message)
        End Try
    End Sub
    Private Sub fg3_gotfocus(ByVal sender As Object, ByVal e As EventArgs) Handles fg3.GotFocus
        KeyPreview = False
    End Sub
    Private Sub fg3_lostfocus(ByVal sender As Object, ByVal e As EventArgs) Handles fg3.LostFocus
        KeyPreview = True
    End Sub
    Private Sub fg3_cellleave(ByVal sender As Object, ByVal e As EventArgs) Handles fg3.LeaveCell
        rechnen_fg3()
    End Sub
    Private Sub Übernehmen3_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Übernehmen3.Click
        Try
            rechnen_fg3()
            ' The fg3 result in row 19, column 3 goes to fg6 row 9.
            fg6(9, 4) = fg3(19, 3)
            TabC.SelectedIndex = 0 'Tab Richtsatztafel
            rechnen_fg6()
        Catch err As Exception
            MsgBox("Fehler: " & err.Message)
        End Try
    End Sub

    Public Sub fg4_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fg4.KeyPressEdit
        Try
            Dim testeingabe
            testeingabe = (Asc(e.KeyChar))
            If e.Col = 3 And (e.Row >= 4 And e.Row <= 6) Then Exit Sub

            MsgBox("Eine Eingabe ist nur in den gelben Feldern möglich !")
            e.Handled = True
            e.KeyChar = Chr(0)

        Catch err As Exception
            MsgBox("Fehler: " & err.Message)
        End Try
    End Sub
    Private Sub fg4_gotfocus(ByVal sender As Object, ByVal e As EventArgs) Handles fg4.GotFocus
        KeyPreview = False
    End Sub
    Private Sub fg4_lostfocus(ByVal sender As Object, ByVal e As EventArgs) Handles fg4.LostFocus
        KeyPreview = True
    End Sub
    Private Sub fg4_cellleave(ByVal sender As Object, ByVal e As EventArgs) Handles fg4.LeaveCell
        rechnen_fg4()
    End Sub
    Private Sub Übernehmen4_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles übernehmen4.Click
        Try
            ' A year of 2008 or later in Combo1 uses the fg4 layout and its row 8 result; earlier
            ' years use fg4b and its row 9. For example, "2007" takes the fg4b branch. A
            ' non-numeric Combo1 text makes CInt throw, which lands in the Catch, so nothing is
            ' transferred.
            If CInt(Combo1.Text) >= 2008 Then
                rechnen_fg4()
                fg6(11, 4) = fg4(8, 3)
                TabC.SelectedIndex = 0 'Tab Richtsatztafel
                rechnen_fg6()
            Else
                rechnen_fg4b()
                ' Both branches write to the same fg6 cell, row 11, so only the chosen layout's
                ' result ends up there.
                fg6(11, 4) = fg4b(9, 3)
                TabC.SelectedIndex = 0 'Tab Richtsatztafel
                rechnen_fg6()
            End If

        Catch err As Exception
            MsgBox("Fehler: " & err.Message)
        End Try
    End Sub

    Public Sub fg4b_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fg4b.KeyPressEdit
        Try
            Dim testeingabe
            testeingabe = (Asc(e.KeyChar))
            ' fg4b opens the same rows 4 to 6 as fg4, plus row 8.
            If e.Col = 3 And ((e.Row >= 4 And e.Row <= 6) Or e.Row = 8) Then Exit Sub

            MsgBox("Eine Eingabe ist nur in den gelben Feldern möglich !")
            e.Handled = True
            e.KeyChar = Chr(0)

        Catch err As Exception
            MsgBox("Fehler: " & err.Message)
        End Try
    End Sub
    Private Sub fg4b_gotfocus(ByVal sender As Object, ByVal e As EventArgs) Handles fg4b.GotFocus
        KeyPreview = False
    End Sub
    Private Sub fg4b_lostfocus(ByVal sender As Object, ByVal e As EventArgs) Handles fg4b.LostFocus
        KeyPreview = True
    End Sub
    Private Sub fg4b_cellleave(ByVal sender As Object, ByVal e As EventArgs) Handles fg4b.LeaveCell
        rechnen_fg4b()
    End Sub


    Public Sub fg6_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fg6.KeyPressEdit
        Try
            Dim testeingabe
            testeingabe = (Asc(e.KeyChar))
            ' fg6 accepts input only in column 4, rows 4, 5, 7, 9 and 11. Rows 5, 7, 9 and 11 are
            ' the targets of the Übernehmen buttons, so a carried-over value can still be
            ' overwritten by hand.
            If e.Col = 4 And (e.Row = 4 Or e.Row = 5 Or e.Row = 7 Or e.Row = 9 Or e.Row = 11) Then Exit Sub

            MsgBox("Eine Eingabe ist nur in den gelben Feldern möglich !")
            e.Handled = True
            e.KeyChar = Chr(0)

        Catch err As Exception
            MsgBox("Fehler: " & err.Message)
        End Try
    End Sub
    Private Sub fg6_gotfocus(ByVal sender As Object, ByVal e As EventArgs) Handles fg6.GotFocus
        KeyPreview = False
    End Sub
    Private Sub fg6_lostfocus(ByVal sender As Object, ByVal e As EventArgs) Handles fg6.LostFocus
        KeyPreview = True
    End Sub
    Private Sub fg6_cellleave(ByVal sender As Object, ByVal e As EventArgs) Handles fg6.LeaveCell
        rechnen_fg6()
    End Sub

    Public Sub fg7_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fg7.KeyPressEdit
        Try
            Dim testeingabe
            testeingabe = (Asc(e.KeyChar))
            If e.Col = 3 And ((e.Row >= 4 And e.Row <= 7) Or e.Row = 13) Then Exit Sub
            If e.Col = 4 And e.Row = 10 Then Exit Sub
            If e.Col = 5 And e.Row = 12 Then Exit Sub

            ' Unlike the other grids, fg7 drops a refused key silently, without a message box.
            e.Handled = True
            e.KeyChar = Chr(0)

        Catch err As Exception
            MsgBox("Fehler: " & err.Message)
        End Try
    End Sub
    Private Sub fg7_gotfocus(ByVal sender As Object, ByVal e As EventArgs) Handles fg7.GotFocus
        KeyPreview = False
    End Sub
    Private Sub fg7_lostfocus(ByVal sender As Object, ByVal e As EventArgs) Handles fg7.LostFocus
        KeyPreview = True
    End Sub
    Private Sub fg7_cellleave(ByVal sender As Object, ByVal e As EventArgs) Handles fg7.LeaveCell
        rechnen_fg7()
    End Sub

    ''' <summary>
    ''' Columns 5 and 7, rows 6 to 11 and row 13, take only numeric keys. Columns 6 and 8, rows 9 to
    ''' 12, 14 and 15, take any key. Every other cell gets the warning. A numeric cell that receives
    ''' a wrong key drops it without a message.
    ''' </summary>
    Public Sub fg5_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fg5.KeyPressEdit
        Try
            Dim testeingabe
            testeingabe = (Asc(e.KeyChar))
            If e.Col = 5 And ((e.Row >= 6 And e.Row <= 11) Or e.Row = 13) Then
                ' Allowed keys are the digits, the period, Delete (127) and Backspace (8). An
                ' allowed key reaches no Exit Sub here, so it falls through unhandled and the
                ' editor accepts it.
                If Not (e.KeyChar = "." Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8)) Then
                    e.Handled = True
                    e.KeyChar = Chr(0)
                    Exit Sub
                End If
            Else
                ' Reached only for cells outside the column-5 numeric rows, including other rows
                ' of column 5, which then end in the warning branch.
                If e.Col = 6 And (e.Row = 9 Or e.Row = 10 Or e.Row = 11 Or e.Row = 12 Or e.Row = 14 Or e.Row = 15) Then Exit Sub
                If e.Col = 7 And ((e.Row >= 6 And e.Row <= 11) Or e.Row = 13) Then
                    If Not (e.KeyChar = "." Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8)) Then
                        e.Handled = True
                        e.KeyChar = Chr(0)
                        Exit Sub
                    End If
                Else
                    If e.Col = 8 And (e.Row = 9 Or e.Row = 10 Or e.Row = 11 Or e.Row = 12 Or e.Row = 14 Or e.Row = 15) Then Exit Sub
                    MsgBox("Eine Eingabe ist nur in den gelben Feldern möglich !")
                    e.Handled = True
                    e.KeyChar = Chr(0)
                End If

            End If

        Catch err As Exception
            MsgBox("Fehler: " & err.Message)
        End Try
    End Sub
    Private Sub fg5_gotfocus(ByVal sender As Object, ByVal e As EventArgs) Handles fg5.GotFocus
        KeyPreview = False
    End Sub
    Private Sub fg5_lostfocus(ByVal sender As Object, ByVal e As EventArgs) Handles fg5.LostFocus
        KeyPreview = True
    End Sub
    Private Sub fg5_cellleave(ByVal sender As Object, ByVal e As EventArgs) Handles fg5.LeaveCell
        rechnen_fg5()

    End Sub
    ''' <summary>
    ''' fg5 feeds two places. Row 16, column 6 goes to fg6 row 7. Row 16, column 8 goes to input
    ''' cell (4, 3) of both fg4 and fg4b, and both are recalculated so either year layout used later
    ''' by Übernehmen4 sees the new value. This handler does not itself copy anything into fg6 row
    ''' 11.
    ''' </summary>
    Private Sub Übernehmen5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Übernehmen5.Click
        Try
            rechnen_fg5()
            fg6(7, 4) = fg5(16, 6)
            TabC.SelectedIndex = 0 'Tab Richtsatztafel
            rechnen_fg6()
            fg4(4, 3) = fg5(16, 8)
            fg4b(4, 3) = fg5(16, 8)
            rechnen_fg4()
            rechnen_fg4b()
        Catch err As Exception
            MsgBox("Fehler: " & err.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shows ÜbSchrift modally, then builds the print header and footer in the shared fields.
    ''' Extra_Headline is only overwritten when the dialog field is non-empty, so a previous
    ''' headline carries over to later calls. Example: headline "Prüfung" on tab "Richtsatztafel"
    ''' gives Kopfzeile "Prüfung", "Richtsatztafel", Mandant, then Combo2, joined by line feeds.
    ''' </summary>
    Private Sub druckformatierung()
        Try
            ÜbSchrift.ShowDialog()
            If Not ÜbSchrift.Plus_Headline.Text = "" Then
                Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If
            ' Trim keeps a headline made only of spaces from replacing Kopfzeile. In that case,
            ' Kopfzeile's current content stays as the first part.
            If Not Trim(Extra_Headline) = "" Then
                Kopfzeile = Extra_Headline
            End If
            Kopfzeile = Kopfzeile & vbLf & TabC.TabPages.Item(TabC.SelectedIndex).Text & vbLf & Mandant.Text & vbLf & Combo2.Text
            ' The footer is Fußtext, a line feed, then today's short date ("d" format), a tab and
            ' the file name.
            Fußzeile = Fußtext & vbLf & Format(Date.Now, "d") & vbTab & dateiname
        Catch err As Exception
            MsgBox("Fehler: " & err.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the same header as druckformatierung. Only the footer separator differs.
    ''' </summary>
    Private Sub pdf_formatierung()
        Try
            ÜbSchrift.ShowDialog()
            If Not ÜbSchrift.Plus_Headline.Text = "" Then
                Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If
            If Not Trim(Extra_Headline) = "" Then
                Kopfzeile = Extra_Headline
            End If
            Kopfzeile = Kopfzeile & vbLf & TabC.TabPages.Item(TabC.SelectedIndex).Text & vbLf & Mandant.Text & vbLf & Combo2.Text
            ' A carriage return instead of a line feed separates Fußtext from the date line in the
            ' PDF footer.
            Fußzeile = Fußtext & vbCr & Format(Date.Now, "d") & vbTab & dateiname
        Catch err As Exception
            MsgBox("Fehler: " & err.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the same header for Excel output. The footer is made of Excel header/footer codes
    ''' instead of a fixed date and file name.
    ''' </summary>
    Private Sub Excel_Formatierung()
        Try

            ÜbSchrift.ShowDialog()
            If Not ÜbSchrift.Plus_Headline.Text = "" Then
                Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If
            If Not Trim(Extra_Headline) = "" Then
                Kopfzeile = Extra_Headline
            End If
            Kopfzeile = Kopfzeile & vbLf & TabC.TabPages.Item(TabC.SelectedIndex).Text & vbLf & Mandant.Text & vbLf & Combo2.Text
            ' In Excel header/footer codes, &D inserts the print date, &R starts the right-hand
            ' section, and &P/&N give the page and page count, for example "Seite: 2/5".
            Fußzeile = Fußtext & vbCr & "&D" & "&R" & "Seite: &P/&N"
        Catch err As Exception
            MsgBox("Fehler: " & err.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The print button passes straight to drucken, with no formatting step here.
    ''' </summary>
    Private Sub p_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles p.Click
        drucken()
    End Sub

#End Region

End Class
