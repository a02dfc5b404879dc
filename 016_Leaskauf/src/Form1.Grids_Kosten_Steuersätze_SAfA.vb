' Handles input for the four C1FlexGrid tables fgLKost, fgKKost, fgSteuSatz and fgSAfa.
' KeyPressEdit handlers filter keystrokes per column. CellChanged handlers check the finished
' value and colour both the cell and the TTs box. Delete empties the data cells of a row, and the
' focus handlers switch the form's KeyPreview and call sortiergrid or sortiergrid_Zahl on column 1
' when a grid is left. The keystroke filters share the form-level string inhalt, which LeaveCell
' and LostFocus reset so that the comma and minus rules start fresh in each cell. The date columns
' rely on the form-level format zulässig and the shared field loctoParseExact.
Imports System
Imports System.Globalization
Imports System.Drawing


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Variablendeklaration"
#End Region

    ''' <summary>
    ''' Acts only while EditorAn is True, so values that reach fgLKost while the flag is False pass
    ''' unchecked. Column 1 is parsed as a date, and column 3 keeps column 4 in step with the
    ''' "Einmalig" choice.
    ''' </summary>
    Private Sub fgLKost_cellchanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgLKost.CellChanged
        If EditorAn = True Then
            If e.Col = 1 Then
                'DATTUM PRÜFEN UND IN RICHTIGES FORMAT BRINGEN
                Try
                    ' An empty cell is left alone and keeps its current style; only non-empty text
                    ' is parsed.
                    If Len(fgLKost(e.Row, e.Col)) > 0 Then
                        ' ParseExact throws when the text does not match zulässig in the current
                        ' culture, which sends control to the Catch below. loctoParseExact is a
                        ' shared field and is overwritten on every call.
                        loctoParseExact = Date.ParseExact(fgLKost(e.Row, e.Col), zulässig, System.Globalization.CultureInfo.CurrentCulture, Globalization.DateTimeStyles.None)
                        ' Writing back through CStr makes the cell show the current culture's date
                        ' form instead of the text as typed.
                        fgLKost(e.Row, e.Col) = CStr(loctoParseExact)
                        TTs.Text = ""
                        TTs.BackColor = System.Drawing.Color.Empty
                        With fgLKost.GetCellRange(e.Row, e.Col, e.Row, e.Col)
                            .Style = fgLKost.Styles("white")
                        End With
                    End If
                Catch
                    ' Both paths work on the changed cell e.Row, e.Col.
                    fgLKost(e.Row, e.Col) = ""
                    ' The typed text has just been discarded. TTs gets the warning colour and
                    ' message, and the cell keeps the "red" style until a later valid date sets it
                    ' back to "white".
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das eingegebene Datum war fehlerhaft"
                    With fgLKost.GetCellRange(e.Row, e.Col, e.Row, e.Col)
                        .Style = fgLKost.Styles("red")
                    End With

                End Try
            ElseIf e.Col = 3 Then
                ' Example: choosing "Einmalig" forces column 4 to "1". Switching column 3 to
                ' anything else clears column 4 only while it still holds exactly "1", so a value
                ' such as "12" stays.
                If fgLKost(e.Row, 3) = "Einmalig" Then
                    fgLKost(e.Row, 4) = "1"
                ElseIf fgLKost(e.Row, 4) = "1" Then
                    fgLKost(e.Row, 4) = ""
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Leaving the grid removes the selection, hands keystrokes back to the form through
    ''' KeyPreview, resets inhalt and calls sortiergrid for column 1.
    ''' </summary>
    Private Sub fgLKost_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgLKost.LostFocus
        fgLKost.Select(0, 0, 0, 0)
        KeyPreview = True
        inhalt = ""
        sortiergrid(fgLKost, 1)

    End Sub

    ''' <summary>
    ''' Turning KeyPreview off while the grid has focus stops the form from handling keystrokes
    ''' before the grid does.
    ''' </summary>
    Private Sub fgLKost_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgLKost.GotFocus
        KeyPreview = False

    End Sub

    'ABFANGEN DER DELETETAST
    Public Sub fgKKOst_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgKKost.KeyDown

        ' Delete empties cells rather than removing the row, so the row count of fgKKost stays the
        ' same.
        If e.KeyCode = Keys.Delete Then
            Dim spalte As Integer
            Dim zeile As Integer
            ' Row and Col are saved before Select moves the cursor, because they are restored
            ' after the sort.
            zeile = fgKKost.Row
            spalte = fgKKost.Col
            'ZELLE MARKIEREN
            fgKKost.Select(1, 0, 0, 0)
            ' Example: with the cursor in row 3, cells (3,1) to (3,5) become empty, whichever
            ' column was active.
            For i = 1 To 5
                fgKKost(zeile, i) = ""
            Next
            'Setzen in Standartfarbe
            With fgKKost.GetCellRange(zeile, 1, zeile, fgKKost.Cols.Count - 1)
                ' Restyles the row from column 1 to the last column as "white", which removes any
                ' red mark left by the date check.
                .Style = fgKKost.Styles("white")
            End With
            sortiergrid(fgKKost, 1)
            'Zeile wieder zurückstetzen
            fgKKost.Row = zeile
            ' The saved index values go back into Row and Col, so the cursor returns to the same
            ' row index and column after sortiergrid.
            fgKKost.Col = spalte
        End If

    End Sub

    '' Auswerten der gedrückten Taste
    Public Sub fgKKOst_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgKKost.KeyPressEdit
        ' Filters each key while a fgKKost cell is being edited. A refused key gets Handled set,
        ' and most refusals also turn KeyChar into Chr(0) so that nothing is inserted. Any
        ' exception is shown in a message box instead of leaving the handler.
        Try
            Dim akey As Object
            akey = Asc(e.KeyChar)
            Dim x As Integer
            Dim y As Integer

            '' Auswerten der gedrückten Taste
            If e.Col = 1 Then
                ' Column 1 takes date characters: digits and the period, plus ChrW(127) and
                ' backspace for editing.
                If Not (e.KeyChar = "." Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or
                e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or
                e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or e.KeyChar = ChrW(127) Or
                e.KeyChar = vbBack) Then
                    e.Handled = True
                    e.KeyChar = Chr(0)
                End If

            ElseIf e.Col = 2 Then
                ' Column 2 holds an amount: digits, one comma and a leading minus. Rejected keys
                ' here set only Handled and keep KeyChar; zahl below skips every handled key.
                If Not (e.KeyChar = "-" Or e.KeyChar = "," Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or
                e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or
                e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or e.KeyChar = ChrW(127) Or
                e.KeyChar = vbBack) Then
                    e.Handled = True
                ElseIf e.KeyChar = "," Then
                    ' A comma is refused as the first character, while inhalt is still empty. Exit
                    ' Sub then skips the change flag and zahl.
                    If Len(inhalt) = 0 Then
                        e.Handled = True
                        e.KeyChar = Chr(0)
                        Exit Sub
                    Else
                        y = Len(inhalt)
                        ' Scans inhalt for an existing comma so that a second one is refused.
                        ' Example: with inhalt "12" a comma is accepted; with inhalt "12,5" it is
                        ' not.
                        For x = 0 To Len(inhalt) - 1
                            If inhalt.Substring(x, 1) = "," Then
                                e.Handled = True
                                e.KeyChar = Chr(0)
                                Exit Sub
                            End If
                        Next
                    End If
                ElseIf e.KeyChar = "-" Then
                    ' A minus is accepted only while inhalt is empty, so it can only lead.
                    ' Example: "-" then "5" works, but "5" then "-" is refused.
                    If Len(inhalt) = 0 Then
                    Else
                        e.Handled = True
                        e.KeyChar = Chr(0)
                        Exit Sub
                    End If
                End If

            ElseIf e.Col = 4 Then
                ' When column 3 is "Einmalig", every key is refused in column 4, backspace
                ' included, so the "1" set by cellchanged stays.
                If fgKKost(e.Row, 3) = "Einmalig" Then
                    e.Handled = True
                    e.KeyChar = Chr(0)
                ElseIf Not (e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or
                e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or
                e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or e.KeyChar = ChrW(127) Or
                e.KeyChar = vbBack) Then
                    e.Handled = True
                    e.KeyChar = Chr(0)
                End If

            End If

            ' Unless öffnenstart is set, each key that gets this far calls ausblenden and sets
            ' datenänderung. That includes keys refused by the plain character checks; only the
            ' comma and minus refusals leave earlier through Exit Sub.
            If öffnenstart = False Then
                ausblenden()
                datenänderung = True
            End If

            'zahl prüfen ob es unnötige nullstellen am anfang und negativ ist
            If Not e.Handled Then zahl(inhalt, e.KeyChar)

        Catch ex As Exception
            ' Errors from the checks or from zahl end here as a message box.
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Clearing inhalt on every cell change lets the comma and minus checks of the next cell start
    ''' from empty.
    ''' </summary>
    Private Sub fgKKOst_cellleave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgKKost.LeaveCell
        inhalt = ""

    End Sub

    ''' <summary>
    ''' Same date and "Einmalig" handling as fgLKost_cellchanged, applied to fgKKost and likewise
    ''' gated by EditorAn.
    ''' </summary>
    Private Sub fgKKOst_cellchanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgKKost.CellChanged
        If EditorAn = True Then
            If e.Col = 1 Then
                'DATTUM PRÜFEN UND IN RICHTIGES FORMAT BRINGEN
                Try
                    If Len(fgKKost(e.Row, e.Col)) > 0 Then
                        ' A mismatch with zulässig throws and reaches the Catch, which empties the
                        ' cell.
                        loctoParseExact = Date.ParseExact(fgKKost(e.Row, e.Col), zulässig, System.Globalization.CultureInfo.CurrentCulture, Globalization.DateTimeStyles.None)
                        fgKKost(e.Row, e.Col) = CStr(loctoParseExact)
                        TTs.Text = ""
                        TTs.BackColor = System.Drawing.Color.Empty
                        With fgKKost.GetCellRange(e.Row, e.Col, e.Row, e.Col)
                            .Style = fgKKost.Styles("white")
                        End With
                    End If
                Catch
                    ' After a failed parse the text is dropped, the cell is marked red and TTs
                    ' shows the warning.
                    fgKKost(e.Row, e.Col) = ""
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das eingegebene Datum war fehlerhaft"
                    With fgKKost.GetCellRange(e.Row, e.Col, e.Row, e.Col)
                        .Style = fgKKost.Styles("red")
                    End With

                End Try
            ElseIf e.Col = 3 Then
                If fgKKost(e.Row, 3) = "Einmalig" Then
                    fgKKost(e.Row, 4) = "1"
                ElseIf fgKKost(e.Row, 4) = "1" Then
                    fgKKost(e.Row, 4) = ""
                End If

            End If
        End If

    End Sub

    '' Beim Verlassen des Grid das Sortieren auslösen!
    Private Sub fgKKOst_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgKKost.LostFocus
        'aufheben der Markierung
        fgKKost.Select(0, 0, 0, 0)
        KeyPreview = True
        inhalt = ""
        ' Because the call runs on focus loss, whatever sortiergrid does to the rows happens once
        ' editing of the grid ends, not after each entry.
        sortiergrid(fgKKost, 1)

    End Sub

    Private Sub fgKKOst_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgKKost.GotFocus
        KeyPreview = False

    End Sub


    'ABFANGEN DER DELETETAST
    Public Sub fgSteuSatz_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgSteuSatz.KeyDown

        ' Delete empties column 1 (a year, checked for four digits in cellchanged) and column 2 of
        ' the current row.
        If e.KeyCode = Keys.Delete Then
            Dim spalte As Integer
            Dim zeile As Integer
            zeile = fgSteuSatz.Row
            spalte = fgSteuSatz.Col
            'ZELLE MARKIEREN
            fgSteuSatz.Select(1, 0, 0, 0)
            For i = 1 To 2
                fgSteuSatz(zeile, i) = ""
            Next
            'Setzen in Standartfarbe
            With fgSteuSatz.GetCellRange(zeile, 1, zeile, fgSteuSatz.Cols.Count - 1)
                .Style = fgSteuSatz.Styles("white")
            End With
            ' This grid uses sortiergrid_Zahl instead of sortiergrid, both here and when focus is
            ' lost.
            sortiergrid_Zahl(fgSteuSatz, 1)
            'Zaile wieder zurückstetzen
            fgSteuSatz.Row = zeile
            fgSteuSatz.Col = spalte


        End If

    End Sub
    '' Auswerten der gedrückten Taste
    Public Sub fgSteuSatz_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgSteuSatz.KeyPressEdit
        Try
            Dim akey As Object
            akey = Asc(e.KeyChar)
            Dim x As Integer
            Dim y As Integer

            ' Column 1 takes digits only, because it holds a year.
            If e.Col = 1 Then
                If Not (e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or
                e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or
                e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or e.KeyChar = ChrW(127) Or
                e.KeyChar = vbBack) Then
                    e.Handled = True
                    e.KeyChar = Chr(0)
                End If

            ElseIf e.Col = 2 Then
                ' Column 2 takes digits and at most one comma that is not first. No minus is
                ' allowed.
                If Not (e.KeyChar = "," Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or
                e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or
                e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or e.KeyChar = ChrW(127) Or
                e.KeyChar = vbBack) Then
                    ' Refused characters keep their KeyChar and set only Handled. They still reach
                    ' the change flag below but skip zahl.
                    e.Handled = True
                ElseIf e.KeyChar = "," Then
                    If Len(inhalt) = 0 Then
                        e.Handled = True
                        e.KeyChar = Chr(0)
                        Exit Sub
                    Else
                        y = Len(inhalt)
                        ' Example: with inhalt "7" a comma is accepted; with inhalt "7,5" a second
                        ' comma is refused.
                        For x = 0 To Len(inhalt) - 1
                            If inhalt.Substring(x, 1) = "," Then
                                e.Handled = True
                                e.KeyChar = Chr(0)
                                Exit Sub
                            End If
                        Next
                    End If

                End If

            End If

            ' Same change marking as in the fgKKost filter, skipped while öffnenstart is True.
            If öffnenstart = False Then
                ausblenden()
                datenänderung = True
            End If
            'zahl prüfen ob es unnötige nullstellen am anfang und negativ ist
            If Not e.Handled Then zahl(inhalt, e.KeyChar)

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub
    'BEIM VERLASSEN DER ZELLE DEN INHALT LÖSCHEN
    Private Sub fgSteuSatz_cellleave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgSteuSatz.LeaveCell
        ' Resets the shared inhalt so the comma check of the next cell starts from empty.
        inhalt = ""

    End Sub

    ' Beim Verlassen des Grid das Sortieren auslösen!
    Private Sub fgSteuSatz_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgSteuSatz.LostFocus
        'aufheben der Markierung
        fgSteuSatz.Select(0, 0, 0, 0)
        KeyPreview = True
        inhalt = ""
        ' Sorting here goes through sortiergrid_Zahl, matching the Delete handler of this grid.
        sortiergrid_Zahl(fgSteuSatz, 1)

    End Sub

    'nach der Eingabe der Jahreszahl prüfen ob sie vierstellig ist
    Private Sub fgSteuSatz_cellchanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgSteuSatz.CellChanged

        Try
            ' Only column 1 from row 2 downward is checked, whatever the value of EditorAn.
            If e.Col = 1 And e.Row > 1 Then
                ' Only the length is tested. Example: "205" has length 3 and gives a red cell and
                ' the hint; "2005" or an empty cell clears the warning and sets "white".
                If Len(fgSteuSatz(e.Row, e.Col)) <> 4 And Len(fgSteuSatz(e.Row, e.Col)) <> 0 Then
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Geben Sie das Jahr vierstellig ein (z.B. 2005)"

                    'Eintrag markieren
                    With fgSteuSatz.GetCellRange(e.Row, e.Col, e.Row, e.Col)
                        .Style = fgSteuSatz.Styles("red")
                    End With

                Else
                    TTs.Text = ""
                    TTs.BackColor = System.Drawing.Color.Empty
                    'Setzen in Standartfarbe
                    With fgSteuSatz.GetCellRange(e.Row, e.Col, e.Row, e.Col)
                        .Style = fgSteuSatz.Styles("white")
                    End With

                End If
            End If

        Catch
            ' If anything above throws, the cell is emptied and marked the same way as a year of
            ' the wrong length.
            fgSteuSatz(e.Row, e.Col) = ""
            TTs.BackColor = Color.FromArgb(255, 160, 122)
            TTs.Text = "Geben Sie das Jahr vierstellig ein (z.B. 2005)"

            'Eintrag markieren
            With fgSteuSatz.GetCellRange(e.Row, e.Col, e.Row, e.Col)
                .Style = fgSteuSatz.Styles("red")
            End With

        End Try

    End Sub
    Private Sub fgSteuSatz_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgSteuSatz.GotFocus
        ' Same KeyPreview switch as for the other grids while fgSteuSatz has focus.
        KeyPreview = False

    End Sub


    'ABFANGEN DER DELETETAST
    Public Sub fgSAfA_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgSAfa.KeyDown

        ' The loop runs once, so Delete empties only column 2 of the current row and column 1
        ' keeps its date. The whole row still gets the "white" style.
        If e.KeyCode = Keys.Delete Then
            Dim spalte As Integer
            Dim zeile As Integer
            zeile = fgSAfa.Row
            spalte = fgSAfa.Col
            'ZELLE MARKIEREN
            fgSAfa.Select(1, 0, 0, 0)
            For i = 2 To 2
                fgSAfa(zeile, i) = ""
            Next
            'Setzen in Standartfarbe
            With fgSAfa.GetCellRange(zeile, 1, zeile, fgSAfa.Cols.Count - 1)
                .Style = fgSAfa.Styles("white")
            End With
            ' Calls sortiergrid on column 1 while the emptied row is still in place.
            sortiergrid(fgSAfa, 1)
            'Zaile wieder zurückstetzen
            fgSAfa.Row = zeile
            fgSAfa.Col = spalte


        End If

    End Sub
    '' Auswerten der gedrückten Taste
    Public Sub fgSAfA_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgSAfa.KeyPressEdit
        Try
            Dim akey As Object
            akey = Asc(e.KeyChar)
            Dim x As Integer
            Dim y As Integer

            ' Column 1 accepts date characters (digits and the period).
            If e.Col = 1 Then
                If Not (e.KeyChar = "." Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or
                e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or
                e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or e.KeyChar = ChrW(127) Or
                e.KeyChar = vbBack) Then
                    e.Handled = True
                    e.KeyChar = Chr(0)
                End If

            ElseIf e.Col = 2 Then
                ' Column 2 takes digits and a single comma that is not first, with no minus.
                If Not (e.KeyChar = "," Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or
                e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or
                e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or e.KeyChar = ChrW(127) Or
                e.KeyChar = vbBack) Then
                    e.Handled = True
                ElseIf e.KeyChar = "," Then
                    If Len(inhalt) = 0 Then
                        e.Handled = True
                        e.KeyChar = Chr(0)
                        Exit Sub
                    Else
                        y = Len(inhalt)
                        ' Example: with inhalt "3" a comma is accepted; with inhalt "3,0" another
                        ' comma is refused.
                        For x = 0 To Len(inhalt) - 1
                            If inhalt.Substring(x, 1) = "," Then
                                e.Handled = True
                                e.KeyChar = Chr(0)
                                Exit Sub
                            End If
                        Next
                    End If
                End If

            End If

            ' Marks the data as changed unless öffnenstart is set, as in the other filters.
            If öffnenstart = False Then
                ausblenden()
                datenänderung = True
            End If
            'zahl prüfen ob es unnötige nullstellen am anfang und negativ ist
            If Not e.Handled Then zahl(inhalt, e.KeyChar)

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub
    'BEIM VERLASSEN DER ZELLE DEN INHALT LÖSCHEN
    Private Sub fgSAfA_cellleave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgSAfa.LeaveCell
        ' Clears inhalt so the comma check starts from empty in the next cell.
        inhalt = ""

    End Sub

    ' Beim Verlassen des Grid von Afa das Sortieren auslösen!
    Private Sub fgSAfA_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgSAfa.LostFocus
        'aufheben der Markierung
        fgSAfa.Select(0, 0, 0, 0)
        KeyPreview = True
        inhalt = ""
        ' Calls sortiergrid on column 1 once the grid is left.
        sortiergrid(fgSAfa, 1)

    End Sub


    ''' <summary>
    ''' Not gated by EditorAn. The parse reads and writes the cell at the grid's current Row and
    ''' Col, not e.Row and e.Col, while the Catch clears column e.Col of the current row.
    ''' </summary>
    Private Sub fgSAfA_cellchanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgSAfa.CellChanged
        If e.Col = 1 Then
            'DATTUM PRÜFEN UND IN RICHTIGES FORMAT BRINGEN
            Try
                ' An empty cell is skipped and keeps its style.
                If Len(fgSAfa(fgSAfa.Row, fgSAfa.Col)) > 0 Then
                    ' A mismatch with zulässig throws and sends control to the Catch.
                    loctoParseExact = Date.ParseExact(fgSAfa(fgSAfa.Row, fgSAfa.Col), zulässig, System.Globalization.CultureInfo.CurrentCulture, Globalization.DateTimeStyles.None)
                    fgSAfa(fgSAfa.Row, fgSAfa.Col) = CStr(loctoParseExact)
                    TTs.Text = ""
                    TTs.BackColor = System.Drawing.Color.Empty
                    With fgSAfa.GetCellRange(fgSAfa.Row, fgSAfa.Col, fgSAfa.Row, fgSAfa.Col)
                        .Style = fgSAfa.Styles("white")
                    End With
                End If
            Catch
                ' A failed date is dropped, the cell turns red and TTs shows the warning.
                fgSAfa(fgSAfa.Row, e.Col) = ""
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Das eingegebene Datum war fehlerhaft"
                'Eintrag markieren
                With fgSAfa.GetCellRange(fgSAfa.Row, e.Col, fgSAfa.Row, e.Col)
                    .Style = fgSAfa.Styles("red")
                End With
            End Try


        End If

    End Sub

    Private Sub fgSAfA_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgSAfa.GotFocus
        ' Turns off KeyPreview while fgSAfa has focus, as for the other grids.
        KeyPreview = False

    End Sub


End Class
