' Validates the purchase and rate inputs on the form and controls typing in the two rate grids fgH
' and fgB. datcheck runs a fixed sequence of checks and stops at the first one that fails: it
' writes a message to TTs, tints it and the offending control or grid row, and switches TabA to
' its first tab. The shared flag datok ends up True only when every check passed. Each grid row
' gives a span of rate numbers (columns 1 and 2) and the amount per rate (column 3). The key
' handlers limit what can be typed into fgH, keep typed text in the field inhalt, and clear a
' whole row on Delete before handing the grid to Module6.sortiergrid_Zahl.
Imports System.Math
Imports C1.C1Excel


Partial Public Class Kfz_Finanzierung
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Callers should read datok afterwards rather than expect an exception. Any exception raised
    ''' during the checks, such as CInt on a non-numeric cell, lands in the Catch, and datok stays
    ''' False.
    ''' </summary>
    Private Sub datcheck()
        Dim Betrag As Double
        Try
            Dim r As C1.Win.C1FlexGrid.CellRange = fgH.GetCellRange(fgH.Row, 1, fgH.Row, fgH.Cols.Count - 1)
            ' datok is reset before any check, so every early Exit Sub and the Catch path both
            ' leave it False.
            datok = False
            TTs.Text = ""
            ' Empty inputs are forced to 0 so the numeric comparisons below work. An empty
            ' Ratenzahl therefore fails the minimum-of-two check instead of being skipped.
            If AK.Text = "" Then AK.Value = 0
            If Anzahlung.Text = "" Then Anzahlung.Value = 0
            If Ratenzahl.Text = "" Then Ratenzahl.Value = 0
            If AK_B.Text = "" Then AK_B.Value = 0
            If Anzahlung_B.Text = "" Then Anzahlung_B.Value = 0
            If Ratenzahl_B.Text = "" Then Ratenzahl_B.Value = 0

            If Rabatt.Text = "" Then Rabatt.Value = 0
            
            ' Each failing check uses the same pattern: switch to the first tab, paint TTs and the
            ' field salmon (255,160,122), show the message, focus the field and leave. The Else
            ' branch clears the colours left by an earlier failed run.
            If AK.Value = 0 Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Geben Sie bitte die Anschaffungskosten ein."
                AK.BackColor = Color.FromArgb(255, 160, 122)
                AK.Focus()
                Exit Sub
            Else
                AK.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
            End If

            ' When Combo1 is at index 1, at least two rates are required. For example, Ratenzahl =
            ' 1 is rejected here.
            If Combo1.SelectedIndex = 1 And Ratenzahl.Value < 2 Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Anzahl Mindestraten = 2"""
                Ratenzahl.BackColor = Color.FromArgb(255, 160, 122)
                Ratenzahl.Focus()
                Exit Sub
            Else
                Ratenzahl.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
            End If
           

            If Combo1B.SelectedIndex = 1 And Ratenzahl_B.Value < 2 Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Anzahl Mindestraten = 2"
                Ratenzahl_B.BackColor = Color.FromArgb(255, 160, 122)
                Ratenzahl_B.Focus()
                Exit Sub
            Else
                Ratenzahl_B.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
            End If
            
            ' Index 0 means the rates come from the grid fgH, so four grid checks run. Any other
            ' index only requires a rate count.
            If Combo1.SelectedIndex = 0 Then
                REM Überprüfen, ob die Zeile vollständig ausgefüllt ist
                For i = 1 To fgH.Rows.Count - 1
                    ' Counts the filled cells of a row, where column 1 counts only if it is
                    ' non-empty and not 0. Only 3 (complete) or 0 (empty) passes. Example: column
                    ' 1 = 0 with columns 2 and 3 filled gives 2, so the row is marked red.
                    Dim cnt As Int16 = 0
                    If fgH(i, 1) <> "" AndAlso fgH(i, 1) <> 0 Then cnt += 1
                    If fgH(i, 2) <> "" Then cnt += 1
                    If fgH(i, 3) <> "" Then cnt += 1
                    If cnt = 3 Or cnt = 0 Then
                        r = fgH.GetCellRange(i, 1, i, fgH.Cols.Count - 1)
                        r.Style = fgH.Styles("White")
                        Continue For
                    Else
                        r = fgH.GetCellRange(i, 1, i, fgH.Cols.Count - 1)
                        r.Style = fgH.Styles("red")
                        TabA.SelectedIndex = 0
                        TTs.BackColor = Color.FromArgb(255, 160, 122)
                        TTs.Text = "Die Zeile enthält unvollständige Eingaben"
                        Exit Sub
                    End If
                Next

                REM Überprüfen, ob die von - bis Werte richtig sind (Von- Wert darf nicht größer als BIS-Wert sein
                For i = 1 To fgH.Rows.Count - 1
                    ' Rows with an empty column 1 are treated as unused and skipped here and in
                    ' the next two loops. Example: a row from 13 to 12 fails this check.
                    If fgH(i, 1) <> "" Then
                        If CInt(fgH(i, 2)) < CInt(fgH(i, 1)) Then
                            TabA.SelectedIndex = 0
                            TTs.BackColor = Color.FromArgb(255, 160, 122)
                            TTs.Text = "Der Wert in der 2. Spalte darf nicht kleiner sein als der Wert in der 1. Spalte !"
                            r = fgH.GetCellRange(i, 2, i, 2)
                            r.Style = fgH.Styles("red")
                            fgH.Select(0, 0, 0, 0)
                            Exit Sub
                        Else
                            r = fgH.GetCellRange(1, 1, 1, fgH.Cols.Count - 1)
                            r.Style = fgH.Styles("white")
                            TTs.BackColor = Color.Empty
                        End If
                    End If
                Next

                REM Überprüfen, ob alle Anschlußzeilen exakt anschliessen
                For i = 2 To fgH.Rows.Count - 1
                    If fgH(i, 1) <> "" Then
                        ' A row must begin exactly one after the previous row's end. Example: if
                        ' row 1 ends at 12, row 2 must start at 13. A start of 14 produces the
                        ' message "Er müsste 13 betragen."
                        If CInt(fgH(i, 1)) = CInt(1 + fgH(i - 1, 2)) Then
                        Else
                            TabA.SelectedIndex = 0
                            TTs.BackColor = Color.FromArgb(255, 160, 122)
                            TTs.Text = "Der Wert ist unplausibel. Er müsste " & 1 + fgH(i - 1, 2) & " betragen."
                            r = fgH.GetCellRange(i, 1, i, 1)
                            r.Style = fgH.Styles("red")
                            fgH.Select(0, 0, 0, 0)
                            Exit Sub
                        End If
                        r = fgH.GetCellRange(1, 1, 1, fgH.Cols.Count - 1)
                        r.Style = fgH.Styles("white")
                        TTs.BackColor = Color.Empty
                    End If
                Next

                REM Überprüfen, ob die Gesamtsumme der Raten größer oder gleich Kreditbedarf ist

                Betrag = 0
                For i = 1 To fgH.Rows.Count - 1
                    If fgH(i, 1) <> "" Then
                        ' Adds up (end − start + 1) × amount for each used row. Example: rows 1–12
                        ' at 300 and 13–24 at 250 give 12×300 + 12×250 = 6600. That total is then
                        ' compared with Kreditbedarf.
                        Betrag += (1 + CInt(fgH(i, 2)) - CInt(fgH(i, 1))) * CDbl(fgH(i, 3))
                    End If
                Next
                ' The grid total must reach at least the credit requirement; a shortfall marks the
                ' first row red.
                If Betrag < Kreditbedarf.Value Then
                    TabA.SelectedIndex = 0
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Der Betrag der Gesamtraten beträgt: " & Betrag & " €. Das ist geringer als der Kreditbedarf."
                    r = fgH.GetCellRange(1, 1, 1, fgH.Cols.Count - 1)
                    r.Style = fgH.Styles("red")
                    fgH.Select(0, 0, 0, 0)
                    Exit Sub
                Else
                    r = fgH.GetCellRange(1, 1, 1, fgH.Cols.Count - 1)
                    r.Style = fgH.Styles("white")
                    TTs.BackColor = Color.Empty
                End If

            Else
                ' Index 1 is already covered by the minimum-of-two check above. This rule still
                ' matters for any other non-zero index of Combo1.
                If Ratenzahl.Value = 0 Then
                    TabA.SelectedIndex = 0
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Geben Sie bitte die Anzahl der Leasingraten an."
                    Ratenzahl.BackColor = Color.FromArgb(255, 160, 122)
                    Ratenzahl.Focus()
                    Exit Sub
                Else
                    Ratenzahl.BackColor = Color.Empty
                    TTs.BackColor = Color.Empty
                End If
            End If

            ' Repeats the same sequence of grid or rate-count checks for the second variant. It
            ' uses Combo1B, fgB, Ratenzahl_B and Kreditbedarf_B.
            If Combo1B.SelectedIndex = 0 Then
                REM Überprüfen, ob die Zeile vollständig ausgefüllt ist
                For i = 1 To fgB.Rows.Count - 1
                    Dim cnt As Int16 = 0
                    ' Same completeness rule as for fgH: column 1 counts only when non-empty and
                    ' non-zero, and only 0 or 3 filled cells pass.
                    If fgB(i, 1) <> "" AndAlso fgB(i, 1) <> 0 Then cnt += 1
                    If fgB(i, 2) <> "" Then cnt += 1
                    If fgB(i, 3) <> "" Then cnt += 1
                    If cnt = 3 Or cnt = 0 Then
                        r = fgB.GetCellRange(i, 1, i, fgB.Cols.Count - 1)
                        r.Style = fgH.Styles("White")
                        Continue For
                    Else
                        r = fgB.GetCellRange(i, 1, i, fgB.Cols.Count - 1)
                        r.Style = fgH.Styles("red")
                        TabA.SelectedIndex = 0
                        TTs.BackColor = Color.FromArgb(255, 160, 122)
                        TTs.Text = "Die Zeile enthält unvollständige Eingaben"
                        Exit Sub
                    End If
                Next

                REM Überprüfen, ob die von - bis Werte richtig sind (Von- Wert darf nicht größer als BIS-Wert sein
                For i = 1 To fgB.Rows.Count - 1
                    If fgB(i, 1) <> "" Then
                        If CInt(fgB(i, 2)) < CInt(fgB(i, 1)) Then
                            TabA.SelectedIndex = 0
                            TTs.BackColor = Color.FromArgb(255, 160, 122)
                            TTs.Text = "Der Wert in der 2. Spalte darf nicht kleiner sein als der Wert in der 1. Spalte !"
                            r = fgB.GetCellRange(i, 2, i, 2)
                            r.Style = fgH.Styles("red")
                            fgB.Select(0, 0, 0, 0)
                            Exit Sub
                        Else
                            r = fgB.GetCellRange(1, 1, 1, fgB.Cols.Count - 1)
                            r.Style = fgH.Styles("white")
                            TTs.BackColor = Color.Empty
                        End If
                    End If
                Next

                REM Überprüfen, ob alle Anschlußzeilen exakt anschliessen
                For i = 2 To fgB.Rows.Count - 1
                    If fgB(i, 1) <> "" Then
                        ' Same contiguity rule as for fgH: each used row must start one after the
                        ' end of the row above.
                        If CInt(fgB(i, 1)) = CInt(1 + fgB(i - 1, 2)) Then
                        Else
                            TabA.SelectedIndex = 0
                            TTs.BackColor = Color.FromArgb(255, 160, 122)
                            TTs.Text = "Der Wert ist unplausibel. Er müsste " & 1 + fgB(i - 1, 2) & " betragen."
                            r = fgB.GetCellRange(i, 1, i, 1)
                            r.Style = fgH.Styles("red")
                            fgB.Select(0, 0, 0, 0)
                            Exit Sub
                        End If
                        r = fgB.GetCellRange(1, 1, 1, fgB.Cols.Count - 1)
                        r.Style = fgH.Styles("white")
                        TTs.BackColor = Color.Empty
                    End If
                Next

                REM Überprüfen, ob die Gesamtsumme der Raten größer oder gleich Kreditbedarf ist
                Betrag = 0
                For i = 1 To fgB.Rows.Count - 1
                    If fgB(i, 1) <> "" Then
                        ' Same total as for fgH: (end − start + 1) × amount summed over the used
                        ' rows.
                        Betrag += (1 + CInt(fgB(i, 2)) - CInt(fgB(i, 1))) * CDbl(fgB(i, 3))
                    End If
                Next

                ' Here the comparison uses Kreditbedarf_B instead of Kreditbedarf.
                If Betrag < Kreditbedarf_B.Value Then
                    TabA.SelectedIndex = 0
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Der Betrag der Gesamtraten beträgt: " & Betrag & " €. Das ist geringer als der Kreditbedarf."
                    r = fgB.GetCellRange(1, 1, 1, fgB.Cols.Count - 1)
                    r.Style = fgH.Styles("red")
                    fgB.Select(0, 0, 0, 0)
                    Exit Sub
                Else
                    r = fgB.GetCellRange(1, 1, 1, fgB.Cols.Count - 1)
                    r.Style = fgH.Styles("white")
                    TTs.BackColor = Color.Empty
                End If
            Else
                If Ratenzahl_B.Value = 0 Then
                    TabA.SelectedIndex = 0
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Geben Sie bitte die Anzahl der Leasingraten an."
                    Ratenzahl_B.BackColor = Color.FromArgb(255, 160, 122)
                    Ratenzahl_B.Focus()
                    Exit Sub
                Else
                    Ratenzahl_B.BackColor = Color.Empty
                    TTs.BackColor = Color.Empty
                End If
            End If



            ' Reached only when no check exited early, which makes this the single place that
            ' marks the inputs as valid.
            datok = True

        Catch ex As Exception
            ' The error is only shown in a message box, and datok stays False.
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

    Sub fgH_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgH.KeyDown
        Try
            ' Delete clears every data column of the current row and resets its style. The grid is
            ' then passed to Module6.sortiergrid_Zahl with column 1.
            If e.KeyCode = Keys.Delete Then
                For i = 1 To fgH.Cols.Count - 1
                    fgH(fgH.Row, i) = ""
                Next
                Dim r As C1.Win.C1FlexGrid.CellRange = fgH.GetCellRange(fgH.Row, 1, fgH.Row, fgH.Cols.Count - 1)
                r.Style = fgH.Styles("white")
                Call Module6.sortiergrid_Zahl(fgH, 1)
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub


    Sub fgH_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgH.KeyPressEdit
        Try
            Dim Wert As Object = Asc(e.KeyChar)
            ' Columns 1 and 2 accept only digits, DEL (127) and backspace (8). Column 3
            ' additionally accepts a comma as the decimal separator.
            If e.Col = 1 Or e.Col = 2 Then
                If e.KeyChar <> "0"c And e.KeyChar <> "1"c And e.KeyChar <> "2"c And e.KeyChar <> "3"c And e.KeyChar <> "4"c And e.KeyChar <> "5"c And e.KeyChar <> "6"c And e.KeyChar <> "7"c And e.KeyChar <> "8"c And e.KeyChar <> "9"c And e.KeyChar <> Chr(127) And e.KeyChar <> Chr(8) Then
                    ' Setting Handled and blanking the key keeps the rejected character out of the
                    ' cell editor.
                    e.Handled = True
                    e.KeyChar = ""
                End If
            ElseIf e.Col = 3 Then
                If e.KeyChar <> ","c And e.KeyChar <> "0"c And e.KeyChar <> "1"c And e.KeyChar <> "2"c And e.KeyChar <> "3"c And e.KeyChar <> "4"c And e.KeyChar <> "5"c And e.KeyChar <> "6"c And e.KeyChar <> "7"c And e.KeyChar <> "8"c And e.KeyChar <> "9"c And e.KeyChar <> Chr(127) And e.KeyChar <> Chr(8) Then
                    e.Handled = True
                    e.KeyChar = ""
                    Exit Sub
                ElseIf e.KeyChar = ","c Then
                    ' A comma is refused as the first character, and refused again if inhalt
                    ' already contains one, so column 3 holds at most one comma.
                    If Len(inhalt) = 0 Then
                        e.Handled = True
                        e.KeyChar = ""
                        Exit Sub
                    End If
                    Dim cp As Integer = Len(inhalt)
                    Dim a As Integer
                    For a = 0 To Len(inhalt) - 1
                        If inhalt.Substring(a, 1) = "," Then
                            e.Handled = True
                            e.KeyChar = ""
                            Exit Sub
                        End If
                    Next
                End If
            End If
            ' Only accepted keys get this far: they flag the data as changed and are passed to
            ' zahl together with inhalt.
            datenänderung = True
            zahl(inhalt, e.KeyChar)
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub fgH_cellleave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgH.LeaveCell
        ' Clearing inhalt on each cell change means the comma check only sees text typed into the
        ' current cell.
        inhalt = ""
    End Sub

    Private Sub fgH_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgH.LostFocus

        Try
            ' While the grid has focus, KeyPreview is off so the form does not get keys before the
            ' grid. Here it is turned back on, inhalt is cleared, and the grid is passed to the
            ' sort routine.
            Me.KeyPreview = True
            inhalt = ""
            Call Module6.sortiergrid_Zahl(fgH, 1)
            ' Moves the selection to the top-left fixed cell so no data cell stays selected.
            fgH.Select(0, 0, 0, 0)
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub fgH_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgH.GotFocus
        ' Turning KeyPreview off stops form-level key handling from intercepting keys typed into
        ' fgH. fgH_lostfocus restores it.
        Me.KeyPreview = False
    End Sub

    Sub fgB_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgB.KeyDown
        Try
            ' Mirrors fgH_Keydown for fgB: Delete blanks the current row, resets its style and
            ' passes fgB to the same sort routine with column 1.
            If e.KeyCode = Keys.Delete Then
                For i = 1 To fgB.Cols.Count - 1
                    fgB(fgB.Row, i) = ""
                Next
                Dim r As C1.Win.C1FlexGrid.CellRange = fgB.GetCellRange(fgB.Row, 1, fgB.Row, fgB.Cols.Count - 1)
                r.Style = fgB.Styles("white")
                Call Module6.sortiergrid_Zahl(fgB, 1)
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

End Class
