' Checks each fgV row for complete input and styles it white or red; datok becomes True only when
' every row passes, and the first failing row ends the check.
Imports C1.Win.C1FlexGrid

Partial Public Class Rente_Anfangskapital
    Inherits System.Windows.Forms.Form

#Region "Subs"
#Region "DataChk"

    Private Sub fgV_Zeilenscheck()

        Try
            Dim Rng As C1.Win.C1FlexGrid.CellRange
            ' Stays False on any failing row or caught exception.
            datok = False

            For i = 1 To fgV.Rows.Count - 1
                hi3 = 0
                For j = 1 To fgV.Cols.Count - 1
                    ' Column 1 counts only when it holds exactly four characters, other columns
                    ' when non-empty; a row passes with 0 or 5 counted cells.
                    If j > 1 Then
                        If Len(fgV.Item(i, j)) > 0 Then hi3 += 1
                    Else
                        If Len(fgV.Item(i, j)) = 4 Then hi3 += 1
                    End If
                Next
                If hi3 = 0 Or hi3 = 5 Then
                    Rng = fgV.GetCellRange(i, 1, i, fgV.Cols.Count - 1)
                    Rng.Style = fgzins.Styles("White")
                    TTs.Text = ""
                    TTs.BackColor = Drawing.Color.Empty
                Else
                    TabA.SelectedIndex = 2
                    TTs.BackColor = Drawing.Color.FromArgb(255, 160, 122)
                    TTs.Text = "Mindestens eine Zeile enthält unvollständige Eingaben"
                    Rng = fgV.GetCellRange(i, 1, i, fgV.Cols.Count - 1)
                    Rng.Style = fgzins.Styles("red")
                    TabA.SelectedIndex = 2
                    fgV.Focus()
                    datok = False
                    ' Rows below the failing one stay unchecked and keep their current style.
                    Exit Sub
                End If

            Next
            datok = True
        Catch ex As Exception
            ' datok remains False on this path.
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

#End Region

#End Region
End Class
