''' <summary>
''' Edits a table of declining depreciation stages in which each row of fgAfaStufen holds a
''' percentage in column 1 and a number of years in column 2. On load the values are copied in from
''' fgGebAfa, and defaults are filled in when the first row is empty or zero. While typing, the key
''' handlers filter characters and use inhalt to track the text typed into the current cell. When
''' the button is clicked or the form closes, datencheck validates the rows, the total percentage
''' and the total years. Only when daOK is set are the values copied back to fgGebAfa; otherwise
''' closing is cancelled.
''' </summary>
Public Class DegrAfaForm

#Region "Variablen"

    ''' <summary>
    ''' Sum of percent times years over all filled rows, computed by ND_Berechnen; datencheck
    ''' requires exactly 100.
    ''' </summary>
    Private nd As Double
    ''' <summary>
    ''' Characters typed since entering the current cell, maintained by zahl and cleared on
    ''' LeaveCell; it does not include text the cell already held.
    ''' </summary>
    Private inhalt As String
    ''' <summary>
    ''' Result of the last datencheck run, read by Button1_Click and the FormClosing handler.
    ''' </summary>
    Private daOK As Boolean = True
    ''' <summary>
    ''' Total of column 2 over all rows, rebuilt by each datencheck call.
    ''' </summary>
    Private Summ_Jahre As Integer

#End Region

    Public Sub fgAfaStufen_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgAfaStufen.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                Dim i, spalte, z As Integer

                ' The current row and column are saved so the cursor can be put back after the
                ' selection is moved.
                z = fgAfaStufen.Row
                spalte = fgAfaStufen.Col
                fgAfaStufen.Select(1, 0, 0, 0)
                ' Clears both the percentage and the years of the current row.
                For i = 1 To 2
                    fgAfaStufen.Item(z, i) = ""
                Next
                fgAfaStufen.Row = z
                fgAfaStufen.Col = spalte
            End If
        Catch
        End Try
    End Sub

    Public Sub fgAfaStufen_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgAfaStufen.KeyPressEdit
        Try
            Dim i As Integer

            Dim nummer As Object = Asc(e.KeyChar)
            If e.Col = 2 Then
                ' Column 2 accepts only digits, period, DEL (127) and backspace (8); any other key
                ' is swallowed by setting Handled and replacing it with Chr(0).
                If Not (e.KeyChar = "." Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8)) Then
                    e.Handled = True
                    e.KeyChar = Chr(0)
                End If
            ElseIf e.Col = 1 Then
                If Not (e.KeyChar = "," Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8)) Then
                    e.Handled = True
                    e.KeyChar = Chr(0)
                    Exit Sub
                ElseIf e.KeyChar = "," Then   'ein Komma erlauben
                    ' A comma may not be the first character typed in the cell.
                    If Len(inhalt) = 0 Then
                        e.Handled = True
                        e.KeyChar = Chr(0)
                        Exit Sub
                    End If
                    Dim xx As Integer = Len(inhalt)
                    ' A second comma is rejected if inhalt already contains one.
                    For i = 0 To Len(inhalt) - 1
                        If inhalt.Substring(i, 1) = "," Then
                            e.Handled = True
                            e.KeyChar = Chr(0)
                            Exit Sub
                        End If
                    Next
                End If
            End If
            ' Keys that get this far are recorded in inhalt for the comma check.
            zahl(inhalt, e.KeyChar)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub fgAfaStufen_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) _
                     Handles fgAfaStufen.GotFocus
        KeyPreview = False
    End Sub

    Private Sub fgAfaStufen_cellleave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgAfaStufen.LeaveCell
        inhalt = ""
    End Sub

    Private Sub zahl(ByRef inhalt As String, ByVal e As String)
        Try
            ' Backspace removes the last tracked character, so "12," becomes "12"; on an empty
            ' string nothing happens.
            If Asc(e) = 8 Then  'Backspace
                If Len(inhalt) > 0 Then
                    inhalt = inhalt.Substring(0, Len(inhalt) - 1)
                End If
            Else
                inhalt &= e
            End If
        Catch
        End Try
    End Sub

    Private Sub ND_Berechnen()
        Try
            Dim i As Integer

            nd = 0
            For i = 1 To fgAfaStufen.Rows.Count - 1
                ' Rows with either cell empty are skipped; the defaults give 5*8 + 2.5*6 + 1.25*36
                ' = 100.
                If fgAfaStufen(i, 1) <> Nothing And fgAfaStufen(i, 2) <> Nothing Then
                    nd += fgAfaStufen(i, 1) * fgAfaStufen(i, 2)
                End If
            Next

            TTs.Text = "Summe AfA % : " & nd
        Catch
        End Try
    End Sub

    Private Sub fgAfaStufen_cellchanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgAfaStufen.CellChanged
        Try
            ' Recalculates only when the changed current cell is not empty.
            If Len(fgAfaStufen.Item(fgAfaStufen.Row, fgAfaStufen.Col)) > 0 Then
                ND_Berechnen()
            End If
        Catch
        End Try
    End Sub

    Private Sub DegrAfa_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim i, j As Integer
            Try
                ' The icon depends on the geba flag; a missing icon file is ignored and loading
                ' continues.
                If geba Then
                    Dim ic As New Icon(appdatapath & "\prideno2.ico")
                    Icon = ic
                Else
                    Dim ic As New Icon(appdatapath & "\ALLEVIO.ico")
                    Icon = ic
                End If
            Catch
            End Try

            'Zeilenbeschriftung AfA-Stufen
            For i = 1 To fgAfaStufen.Rows.Count - 1
                fgAfaStufen.Item(i, 0) = i
            Next

            ' Copies cell by cell at the same indexes, so fgAfaStufen needs at least as many rows
            ' and columns as fgGebAfa, or the outer Catch skips the rest of the setup.
            For i = 1 To fgGebAfa.Rows.Count - 1
                For j = 1 To fgGebAfa.Cols.Count - 1
                    fgAfaStufen.Item(i, j) = fgGebAfa.Item(i, j)
                Next
            Next

            ' Falls back to defaults if the first row has a missing or zero value.
            If fgAfaStufen.Item(1, 1) = Nothing Or fgAfaStufen.Item(1, 2) = Nothing _
                                       Or fgAfaStufen.Item(1, 1) = "0" Or fgAfaStufen.Item(1, 2) = "0" Then
                Standardwerte()
            End If

            fgAfaStufen.Cols(1).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
            fgAfaStufen.Cols(2).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
            fgAfaStufen.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

            Dim stil As C1.Win.C1FlexGrid.CellStyle
            ' These styles are used by datencheck to mark a faulty row and to reset the grid.
            stil = fgAfaStufen.Styles.Add("red")
            stil.BackColor = Color.OrangeRed
            Dim stil2 As C1.Win.C1FlexGrid.CellStyle
            stil2 = fgAfaStufen.Styles.Add("white")
            stil2.BackColor = Color.White
        Catch
        End Try
    End Sub

    Private Sub Datenübergeben()
        Try
            Dim i, j As Integer

            ' Writes back in the reverse direction of the copy done in DegrAfa_Load.
            For i = 1 To fgGebAfa.Rows.Count - 1
                For j = 1 To fgGebAfa.Cols.Count - 1
                    fgGebAfa.Item(i, j) = fgAfaStufen.Item(i, j)
                Next
            Next
        Catch
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' Close raises FormClosing, which runs datencheck and Datenübergeben again before the
            ' form goes away.
            datencheck()
            If daOK = False Then
                Exit Sub
            Else
                Datenübergeben()
                Close()
            End If
        Catch
        End Try
    End Sub

    Private Sub DegrAfaForm_formclosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            datencheck()
            If daOK = False Then
                ' Cancelling keeps the form open so the user can correct the marked row.
                e.Cancel = True
                Exit Sub
            Else
                Datenübergeben()
            End If
        Catch ex As Exception
            e.Cancel = True
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub Standardwerte()
        Try
            ' The defaults are 5% for 8 years, 2.5% for 6 and 1.25% for 36, totalling 100% over 50
            ' years.
            fgAfaStufen.Item(1, 1) = 5
            fgAfaStufen.Item(1, 2) = 8
            fgAfaStufen.Item(2, 1) = 2.5
            fgAfaStufen.Item(2, 2) = 6
            fgAfaStufen.Item(3, 1) = 1.25
            fgAfaStufen.Item(3, 2) = 36
        Catch
        End Try
    End Sub

    Private Sub datencheck()
        Dim t As Object
        Dim i As Integer
        Dim t1 As C1.Win.C1FlexGrid.CellRange
        Dim t2 As C1.Win.C1FlexGrid.CellRange

        daOK = True
        Summ_Jahre = 0

        For i = 1 To fgAfaStufen.Rows.Count - 1
            t = 0
            ' Empty cells become 0 so the numeric comparisons below work.
            If fgAfaStufen.Item(i, 1) = "" Then fgAfaStufen.Item(i, 1) = 0
            If fgAfaStufen.Item(i, 2) = "" Then fgAfaStufen.Item(i, 2) = 0
            ' t counts zero cells in the row: 0 means a full row and 2 an unused row, both fine,
            ' while 1 means a half-filled row.
            If fgAfaStufen.Item(i, 1) = 0 Then t = t + 1
            If fgAfaStufen.Item(i, 2) = 0 Then t = t + 1

            ' Years are added for every row, so a row with only years filled in still counts
            ' before it is rejected.
            Summ_Jahre += fgAfaStufen.Item(i, 2)

            If t <> 1 Then
                ' A valid row resets the whole grid and the status label, so only the first bad
                ' row found stays highlighted.
                t1 = fgAfaStufen.GetCellRange(1, 1, fgAfaStufen.Rows.Count - 1, fgAfaStufen.Cols.Count - 1)
                t1.Style = fgAfaStufen.Styles.Item("White")
                TTs.BackColor = Color.Empty
                TTs.Text = ""
            Else
                ' Marks the faulty row red and stops checking, leaving daOK False.
                t2 = fgAfaStufen.GetCellRange(i, 1, i, 2)
                t2.Style = fgAfaStufen.Styles.Item("red")
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Die Zeile enthält unkorrekte Daten."
                daOK = False
                Return
            End If
        Next

        Call ND_Berechnen()
        ' With the defaults nd is 100 and passes; changing 8 years to 9 gives 105 and fails.
        If nd <> 100 Then
            TTs.BackColor = Color.FromArgb(255, 160, 122)
            TTs.Text = "Gesamt-AfA <> 100% / (Ist = " & nd & "%)"
            daOK = False
            Exit Sub
        Else
            TTs.BackColor = Color.Empty
        End If
        ' The total duration may not exceed 100 years; the defaults sum to 50.
        If Summ_Jahre > 100 Then
            TTs.BackColor = Color.FromArgb(255, 160, 122)
            TTs.Text = "AfA-Dauer > 100 Jahre/ (Ist = " & Summ_Jahre & " Jahre)"
            daOK = False
            Exit Sub
        Else
            TTs.BackColor = Color.Empty
        End If

    End Sub

End Class
