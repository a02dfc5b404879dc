' Filters and records keystrokes for the fgB grid on the Kfz_Finanzierung form, using the shared
' buffer inhalt to track the text typed into the current cell. Focus handlers switch the form's
' KeyPreview off while the grid has focus and back on when it loses it. Losing focus also sorts
' the grid and resets its selection. Errors are shown in TTs instead of being raised.
Partial Public Class Kfz_Finanzierung
    Inherits System.Windows.Forms.Form

    Private Sub fgB_cellleave(sender As System.Object, e As System.EventArgs) Handles fgB.LeaveCell
        ' Clearing the buffer per cell lets the comma check in KeyPressEdit start fresh in the
        ' next cell.
        inhalt = ""
    End Sub

    Private Sub fgB_lostfocus(sender As System.Object, e As System.EventArgs) Handles fgB.LostFocus
        Try
            ' Restores the form-level key preview that fgB_gotfocus switched off.
            Me.KeyPreview = True
            inhalt = ""
            sortiergrid_Zahl(fgB, 1)
            fgB.Select(0, 0, 0, 0)

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub fgB_gotfocus(sender As System.Object, e As System.EventArgs) Handles fgB.GotFocus
        ' Keeps the form from intercepting keystrokes while the grid is being edited.
        Me.KeyPreview = False
    End Sub

    Public Sub fgB_KeyPressEdit(sender As Object, e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgB.KeyPressEdit
        Dim i As Integer, y As Integer
        Try

            Dim c As Object = Asc(e.KeyChar)
            ' Columns 1 and 2 accept only digits, Delete (127) and Backspace (8); a rejected key
            ' is marked handled and blanked.
            If e.Col = 1 Or e.Col = 2 Then
                If Not (e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" _
                        Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8)) Then
                    e.Handled = True
                    e.KeyChar = ""
                End If
            ElseIf e.Col = 3 Then
                If Not (e.KeyChar = "," Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" _
                  Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8)) Then
                    e.Handled = True
                    e.KeyChar = ""
                    Exit Sub

                ElseIf e.KeyChar = "," Then

                    ' A comma is refused as the first character and, through the loop, when inhalt
                    ' already holds one, so "12,5" gets through but ",5" or "1,2," does not.
                    If Len(inhalt) = 0 Then
                        e.Handled = True
                        e.KeyChar = ""
                        Exit Sub
                    Else
                        y = Len(inhalt)
                        For i = 0 To Len(inhalt) - 1
                            If inhalt.Substring(i, 1) = "," Then
                                e.Handled = True
                                e.KeyChar = ""
                                Exit Sub
                            End If
                        Next
                    End If
                End If
            End If
            ' Reached for accepted keys and for every key in columns other than 1 to 3, which are
            ' not filtered.
            datenänderung = True
            zahl(inhalt, e.KeyChar)
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub

End Class
