' Checks and edits the tax tables fgEst, fgKöst and fgGewSt, each of which holds a year in column
' 1 and numbers with a decimal comma in columns 2 and 3. Key handlers filter what can be typed.
' Cell handlers check the year when a cell changes or is left. Focus handlers switch the form's
' KeyPreview off while a grid is focused, then re-sort the grid on column 1 and set the icon of
' tab 1 when it loses focus. The shared fields löschen, inhalt, datenänderung, datok and datenok
' connect these handlers with the year check datencheck_Steuern, which follows the radio buttons
' rb1 to rb4, and with the save prompts run before the form closes.
Option Strict Off
Option Explicit On

Imports System.Drawing.Drawing2D
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports C1.C1Pdf
Imports System.Drawing.Printing

Partial Public Class BarwertRechner
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets datenok only when each tax table required by the selected radio button has a year in
    ''' row 1 that is not later than the year of fgB(1,1). On any failure it switches to tab 1,
    ''' colours TTs salmon, restores the default cursor and exits with datenok still False. rb1
    ''' requires fgKöst and fgGewSt, rb2 only fgGewSt, and rb3 or rb4 only fgEst. Example: with a
    ''' 2004 date in fgB(1,1), fgKöst(1,1) = "2005" fails because 2005 &gt; 2004, while "2003"
    ''' passes.
    ''' </summary>
    Private Sub datencheck_Steuern()
        ' Cleared first so that every early Exit Sub below leaves the check failed; callers read
        ' datenok afterwards.
        datenok = False

        If rb1.Checked = True Then 'kosha
            ' Only row 1 is read; the grids are re-sorted on column 1 after edits
            ' (sortiergrid_Zahl), so row 1 holds whichever year that sort places first. An empty
            ' row 1 fails the same way as a year that is too late.
            If Len(fgKöst.Item(1, 1)) > 0 Then
                If CInt(fgKöst.Item(1, 1)) > Year(fgB.Item(1, 1)) Then
                    'Grund
                    TabA.SelectedIndex = 1
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Es liegen keine gültigen Steuerdaten für das Investitionsjahr vor."
                    Cursor = Cursors.Default
                    Exit Sub
                Else
                    ' Only the colour is reset here; the message text is cleared at the end, once
                    ' every required table has passed.
                    TTs.BackColor = System.Drawing.Color.Empty
                End If
            Else
                'Grund
                TabA.SelectedIndex = 1
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Es liegen keine gültigen Steuerdaten für das Investitionsjahr vor."
                Cursor = Cursors.Default
                Exit Sub
            End If
        End If

        ' rb1 also reaches this block, so with rb1 both fgKöst and fgGewSt must pass.
        If rb1.Checked = True Or rb2.Checked = True Then 'Kege & Kose
            If Len(fgGewSt.Item(1, 1)) > 0 Then
                If CInt(fgGewSt.Item(1, 1)) > Year(fgB.Item(1, 1)) Then
                    'Grund
                    TabA.SelectedIndex = 1
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Es liegen keine gültigen Steuerdaten für das Investitionsjahr vor."
                    Cursor = Cursors.Default
                    Exit Sub
                Else
                    TTs.BackColor = System.Drawing.Color.Empty
                End If
            Else
                'Grund
                TabA.SelectedIndex = 1
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Es liegen keine gültigen Steuerdaten für das Investitionsjahr vor."
                Cursor = Cursors.Default
                Exit Sub
            End If
        End If

        ' Independent of the blocks above; rb3 or rb4 applies the same test to fgEst.
        If rb3.Checked = True Or rb4.Checked = True Then 'Est & Est²
            If Len(fgEst.Item(1, 1)) > 0 Then
                If CInt(fgEst.Item(1, 1)) > Year(fgB.Item(1, 1)) Then
                    'Grund
                    TabA.SelectedIndex = 1
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Es liegen keine gültigen Steuerdaten für das Investitionsjahr vor."
                    Cursor = Cursors.Default
                    Exit Sub
                Else
                    TTs.BackColor = System.Drawing.Color.Empty
                End If
            Else
                ' Grund
                TabA.SelectedIndex = 1
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Es liegen keine gültigen Steuerdaten für das Investitionsjahr vor."
                Cursor = Cursors.Default
                Exit Sub
            End If
        End If

        ' Reached only when no block exited: clears any earlier message and marks the tax data
        ' usable.
        TTs.Text = ""
        datenok = True
    End Sub

    ''' <summary>
    ''' Returns the form to its no-result state. It hides ErgBox, disables PDF export, Excel export,
    ''' p and printing, and shows "--" in all six result fields. On an exception it only reports the
    ''' message in TTs and sets datok False, the flag that the save paths also test.
    ''' </summary>
    Private Sub ausblenden() 'forms ausblenden einstellungen 
        Try

            'Labels
            ErgBox.Visible = False
            'Menüs
            PDF_Export.Enabled = False
            ToolStripExcel.Enabled = False
            p.Enabled = False

            'Ergebnis
            Erg_.Value = "--"
            ErgnSt_.Value = "--"
            ErgEff_.Value = "--"
            ErgEffnSt_.Value = "--"
            Amort_Dat.Value = "--"
            Amort_DatnSt.Value = "--"
            'Menüs
            DruckenToolStripMenuItem.Enabled = False
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
            datok = False
        End Try
    End Sub

    ''' <summary>
    ''' Answering No in Änderungscheck clears datenänderung, so the FormClosing handler raised by
    ''' this Close does not ask again. If a save fails, the flag stays set and that handler asks
    ''' once more, this time with a Cancel option.
    ''' </summary>
    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Änderungscheck()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on every close, including the Me.Close calls made in Änderungscheck and in this
    ''' handler. It prompts only while datenänderung is set. Cancel keeps the form open, No discards
    ''' the changes, and Yes calls speichern and lets the close continue only if datok is still True
    ''' and the flag has been cleared.
    ''' </summary>
    Private Sub Form1_formclosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim AA As Object

        Try
            If datenänderung = True Then
                AA = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & Chr(13) & "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & Chr(13) & Chr(13) & _
                            "Möchten Sie nun speichern ?", MsgBoxStyle.YesNoCancel, "Speichern")
                If AA = MsgBoxResult.Cancel Then
                    e.Cancel = True
                ElseIf AA = MsgBoxResult.No Then
                    ' The flag is cleared before Me.Close, so a re-entry into this handler finds
                    ' no pending change and skips the prompt.
                    datenänderung = False
                    Me.Close()
                ElseIf AA = MsgBoxResult.Yes Then
                    speichern()
                    If datok = False Or datenänderung = True Then
                        ' A failed or cancelled save leaves datenänderung set and cancels this close.
                        e.Cancel = True
                        Exit Sub
                    End If
                    datenänderung = False
                    Me.Close()
                End If


            End If
        Catch ex As Exception
            ' An exception only shows a message box; e.Cancel keeps whatever value was set before
            ' it.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Asks Yes or No about saving. It returns without closing when the user answers No or when the
    ''' save fails, and closes the form itself only after a successful save.
    ''' </summary>
    Private Sub Änderungscheck()
        Dim AA As Object

        Try
            ' Moving focus to the toolbar takes it away from a grid being edited, so a grid's
            ' LostFocus handler below resets inhalt and re-sorts before the flag is read.
            ToolStrip1.Focus()

            If datenänderung = True Then
                AA = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & Chr(13) & "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & Chr(13) & Chr(13) & _
                            "Möchten Sie nun speichern ?", MsgBoxStyle.YesNo, "Speichern")
                If AA = MsgBoxResult.No Then
                    ' With the flag cleared, a later Close passes FormClosing without a second
                    ' prompt.
                    datenänderung = False
                    Exit Sub
                End If
                If AA = MsgBoxResult.Yes Then
                    speichern()
                    ' A failed or cancelled save leaves datenänderung set and stops here.
                    If datok = False Or datenänderung = True Then
                        Exit Sub
                    End If
                    datenänderung = False
                    Me.Close()
                End If


            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' On Delete, empties every column from 1 onward in the current row, resets those cells to the
    ''' "white" style and re-sorts on column 1. löschen stays True meanwhile so that
    ''' fgEst_cellchanged skips its year check. The Catch resets it, so a failure does not leave
    ''' that check switched off.
    ''' </summary>
    Public Sub fgEst_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgEst.KeyDown
        Dim rng As CellRange

        Try
            If e.KeyCode = Keys.Delete Then
                löschen = True

                For i = 1 To fgEst.Cols.Count - 1
                    fgEst.Item(fgEst.Row, i) = ""
                Next

                rng = fgEst.GetCellRange(fgEst.Row, 1, fgEst.Row, fgEst.Cols.Count - 1)
                ' The style is taken from fgGewSt's Styles collection; all three grids use
                ' fgGewSt's "white" and "red" styles.
                rng.Style = fgGewSt.Styles.Item("white")
                sortiergrid_Zahl(fgEst, 1)
                löschen = False
            End If


        Catch ex As Exception
            löschen = False

            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Filters keys while a cell is being edited. Column 1 accepts only digits, DEL (127) and
    ''' backspace (8). Columns 2 and 3 also accept a comma and a minus sign, and other columns are
    ''' not filtered. A refused key is marked handled; in column 1, and for a refused comma, it is
    ''' also replaced by Chr(0).
    ''' </summary>
    Public Sub fgEst_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgEst.KeyPressEdit


        Try

            If e.Col = 1 Then
                If e.KeyChar <> "0" And _
                        e.KeyChar <> "1" And _
                        e.KeyChar <> "2" And _
                        e.KeyChar <> "3" And _
                        e.KeyChar <> "4" And _
                        e.KeyChar <> "5" And _
                        e.KeyChar <> "6" And _
                        e.KeyChar <> "7" And _
                        e.KeyChar <> "8" And _
                        e.KeyChar <> "9" And _
                        e.KeyChar <> Chr(127) And _
                        e.KeyChar <> Chr(8) Then
                    e.Handled = True
                    e.KeyChar = Chr(0)

                End If
            ElseIf e.Col = 2 Or e.Col = 3 Then
                If e.KeyChar <> "," And _
                        e.KeyChar <> "-" And _
                        e.KeyChar <> "0" And _
                        e.KeyChar <> "1" And _
                        e.KeyChar <> "2" And _
                        e.KeyChar <> "3" And _
                        e.KeyChar <> "4" And _
                        e.KeyChar <> "5" And _
                        e.KeyChar <> "6" And _
                        e.KeyChar <> "7" And _
                        e.KeyChar <> "8" And _
                        e.KeyChar <> "9" And _
                        e.KeyChar <> Chr(127) And _
                        e.KeyChar <> Chr(8) Then
                    ' Unlike column 1, the key is not replaced here; only Handled is set.
                    e.Handled = True


                ElseIf e.KeyChar = "," Then

                    ' A comma is refused while nothing has been typed into the buffer, so a number
                    ' cannot start with one.
                    If Len(inhalt) = 0 Then
                        e.Handled = True
                        e.KeyChar = Chr(0)
                        Exit Sub
                    End If

                    Dim Ladung As Integer

                    ' Scans inhalt so that a number gets at most one decimal comma. Example: with
                    ' inhalt "12,5" the scan finds "," at index 2 and refuses the key; with "125"
                    ' the loop completes and the comma is accepted.
                    For Ladung = 0 To Len(inhalt) - 1
                        If inhalt.Substring(Ladung, 1) = "," Then
                            e.Handled = True
                            e.KeyChar = Chr(0)
                            Exit Sub
                        End If
                    Next
                End If

            End If

            ' A refused key ends here; every other key marks the data as changed.
            If e.Handled Then Exit Sub
            datenänderung = True

            ' Passes the buffer inhalt and the accepted key to zahl. The comma checks above read
            ' inhalt, which the LeaveCell and LostFocus handlers reset to "".
            zahl(inhalt, e.KeyChar)


        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Checks a non-empty entry in column 1 of fgEst when the cursor leaves a cell; other columns
    ''' only reset the buffer.
    ''' </summary>
    Private Sub fgEst_cellleave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgEst.LeaveCell

        Try
            If fgEst.Col = 1 Then
                If fgEst.Item(fgEst.Row, fgEst.Col) <> "" Then
                    ' Years before 2002 and entries that are no number are cleared and reported,
                    ' because tax data is only supported from 2002 onward.
                    If Not IsNumeric(fgEst.Item(fgEst.Row, fgEst.Col)) OrElse CInt(fgEst.Item(fgEst.Row, fgEst.Col)) < 2002 Then
                        TabA.SelectedIndex = 1
                        fgEst.Item(fgEst.Row, fgEst.Col) = ""

                        TTs.BackColor = Color.FromArgb(255, 160, 122)

                        TTs.Text = "Steuern: Das Programm kann Steuern ab 2002 berechnen !"
                    Else
                        TTs.Text = ""
                        TTs.BackColor = System.Drawing.Color.Empty
                    End If
                End If
            End If

            ' Reset for every cell that is left, in any column, so the comma check in the next
            ' cell starts with an empty buffer.
            inhalt = ""

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Checks the length of a changed year in column 1. An empty cell or 4 characters is accepted
    ''' and styled white; any other length is erased, styled red and reported as "Format Jahr :
    ''' YYYY". Example: "203" has length 3 and is erased, while "2003" passes here and meets the
    ''' 2002 bound in fgEst_cellleave. Returns at once while löschen is set by the Delete handler.
    ''' </summary>
    Private Sub fgEst_cellchanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgEst.CellChanged
        Dim rngx As CellRange
        Dim a As Short

        Try
            If löschen = True Then
                Exit Sub
            End If

            If e.Col = 1 Then
                a = Len(fgEst.Item(fgEst.Row, fgEst.Col))

                If a = 0 Or a = 4 Then
                    TTs.Text = ""
                    TTs.BackColor = System.Drawing.Color.Empty
                    rngx = fgEst.GetCellRange(fgEst.Row, fgEst.Col, fgEst.Row, fgEst.Col)
                    rngx.Style = fgGewSt.Styles.Item("white")
                Else
                    fgEst.Item(fgEst.Row, e.Col) = ""

                    TTs.BackColor = Color.FromArgb(255, 160, 122)

                    TTs.Text = "Format Jahr : YYYY"
                    rngx = fgEst.GetCellRange(fgEst.Row, e.Col, fgEst.Row, e.Col)
                    rngx.Style = fgGewSt.Styles.Item("red")
                End If

            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message

        End Try
    End Sub

    ''' <summary>
    ''' Turns KeyPreview back on, after fgEst_gotfocus turned it off so that form-level key handling
    ''' does not see keystrokes while the grid is focused. Then resets inhalt, re-sorts on column 1
    ''' and sets the icon of tab 1: index 0 when row 1 of fgEst has a year, -1 otherwise.
    ''' </summary>
    Private Sub fgEst_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgEst.LostFocus


        Try
            Me.KeyPreview = True

            inhalt = ""

            sortiergrid_Zahl(fgEst, 1)

            ' Only fgEst is consulted here, while fgKöst_lostfocus also checks fgEst. The icon
            ' therefore reflects whichever of the two grids lost focus last.
            If Len(fgEst.Item(1, 1)) > 0 Then
                TabA.TabPages(1).ImageIndex = 0
            Else
                TabA.TabPages(1).ImageIndex = -1
            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message

        End Try
    End Sub

    ''' <summary>
    ''' Paired with fgEst_lostfocus, which turns KeyPreview back on.
    ''' </summary>
    Private Sub fgEst_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgEst.GotFocus
        Me.KeyPreview = False
    End Sub

    ''' <summary>
    ''' Same row clearing as fgEst_Keydown, applied to fgKöst, with löschen guarding
    ''' fgKöst_cellchanged.
    ''' </summary>
    Public Sub fgKöst_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgKöst.KeyDown

        Try
            If e.KeyCode = Keys.Delete Then
                löschen = True
                Dim rng As CellRange

                For i = 1 To fgKöst.Cols.Count - 1
                    fgKöst.Item(fgKöst.Row, i) = ""
                Next

                rng = fgKöst.GetCellRange(fgKöst.Row, 1, fgKöst.Row, fgKöst.Cols.Count - 1)
                rng.Style = fgGewSt.Styles.Item("white")
                sortiergrid_Zahl(fgKöst, 1)
                löschen = False
            End If


        Catch ex As Exception
            löschen = False

            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Same key filter as fgEst_KeyPressEdit, except that columns 2 and 3 do not accept a minus
    ''' sign, so no negative number can be typed into this grid.
    ''' </summary>
    Public Sub fgKöst_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgKöst.KeyPressEdit


        Try

            If e.Col = 1 Then
                If e.KeyChar <> "0" And _
                        e.KeyChar <> "1" And _
                        e.KeyChar <> "2" And _
                        e.KeyChar <> "3" And _
                        e.KeyChar <> "4" And _
                        e.KeyChar <> "5" And _
                        e.KeyChar <> "6" And _
                        e.KeyChar <> "7" And _
                        e.KeyChar <> "8" And _
                        e.KeyChar <> "9" And _
                        e.KeyChar <> Chr(127) And _
                        e.KeyChar <> Chr(8) Then
                    e.Handled = True
                    e.KeyChar = Chr(0)

                End If
            ElseIf e.Col = 2 Or e.Col = 3 Then
                If e.KeyChar <> "," And _
                        e.KeyChar <> "0" And _
                        e.KeyChar <> "1" And _
                        e.KeyChar <> "2" And _
                        e.KeyChar <> "3" And _
                        e.KeyChar <> "4" And _
                        e.KeyChar <> "5" And _
                        e.KeyChar <> "6" And _
                        e.KeyChar <> "7" And _
                        e.KeyChar <> "8" And _
                        e.KeyChar <> "9" And _
                        e.KeyChar <> Chr(127) And _
                        e.KeyChar <> Chr(8) Then
                    e.Handled = True


                ElseIf e.KeyChar = "," Then

                    If Len(inhalt) = 0 Then
                        e.Handled = True
                        e.KeyChar = Chr(0)
                        Exit Sub
                    End If

                    Dim Ladung As Integer

                    For Ladung = 0 To Len(inhalt) - 1
                        If inhalt.Substring(Ladung, 1) = "," Then
                            e.Handled = True
                            e.KeyChar = Chr(0)
                            Exit Sub
                        End If
                    Next
                End If

            End If

            If e.Handled Then Exit Sub
            datenänderung = True

            zahl(inhalt, e.KeyChar)


        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Same year check as fgEst_cellleave, applied to column 1 of fgKöst, and the buffer is reset
    ''' for every cell left.
    ''' </summary>
    Private Sub fgKöst_cellleave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgKöst.LeaveCell

        Try
            If fgKöst.Col = 1 Then
                If fgKöst.Item(fgKöst.Row, fgKöst.Col) <> "" Then
                    ' The same 2002 lower bound, and the same check for a number, applies to the corporate tax years.
                    If Not IsNumeric(fgKöst.Item(fgKöst.Row, fgKöst.Col)) OrElse CInt(fgKöst.Item(fgKöst.Row, fgKöst.Col)) < 2002 Then
                        TabA.SelectedIndex = 1
                        fgKöst.Item(fgKöst.Row, fgKöst.Col) = ""

                        TTs.BackColor = Color.FromArgb(255, 160, 122)

                        TTs.Text = "Steuern: Das Programm kann Steuern ab 2002 berechnen !"
                    Else
                        TTs.Text = ""
                        TTs.BackColor = System.Drawing.Color.Empty
                    End If
                End If
            End If

            inhalt = ""

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same length rule as fgEst_cellchanged for the year column of fgKöst: 0 or 4 characters pass,
    ''' and anything else is erased and marked red. It is skipped while fgKöst_Keydown holds löschen
    ''' True.
    ''' </summary>
    Private Sub fgKöst_cellchanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgKöst.CellChanged
        Dim rngx As CellRange
        Dim a As Short

        Try
            If löschen = True Then
                Exit Sub
            End If

            If e.Col = 1 Then
                a = Len(fgKöst.Item(fgKöst.Row, fgKöst.Col))

                If a = 0 Or a = 4 Then
                    TTs.Text = ""
                    TTs.BackColor = System.Drawing.Color.Empty
                    rngx = fgKöst.GetCellRange(fgKöst.Row, fgKöst.Col, fgKöst.Row, fgKöst.Col)
                    rngx.Style = fgGewSt.Styles.Item("white")
                Else
                    fgKöst.Item(fgKöst.Row, e.Col) = ""

                    TTs.BackColor = Color.FromArgb(255, 160, 122)

                    TTs.Text = "Format Jahr : YYYY"
                    rngx = fgKöst.GetCellRange(fgKöst.Row, e.Col, fgKöst.Row, e.Col)
                    rngx.Style = fgGewSt.Styles.Item("red")
                End If

            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message

        End Try
    End Sub

    ''' <summary>
    ''' Works like fgEst_lostfocus, but shows the tab 1 icon when row 1 of either fgKöst or fgEst
    ''' holds a year.
    ''' </summary>
    Private Sub fgKöst_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgKöst.LostFocus


        Try
            Me.KeyPreview = True

            inhalt = ""

            sortiergrid_Zahl(fgKöst, 1)

            ' This grid also sets the icon of tab 1, based on its own first row and that of fgEst.
            If Len(fgKöst.Item(1, 1)) > 0 OrElse Len(fgEst.Item(1, 1)) > 0 Then
                TabA.TabPages(1).ImageIndex = 0
            Else
                TabA.TabPages(1).ImageIndex = -1
            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message

        End Try
    End Sub

    ''' <summary>
    ''' Paired with fgKöst_lostfocus, which turns KeyPreview back on.
    ''' </summary>
    Private Sub fgKöst_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgKöst.GotFocus
        Me.KeyPreview = False
    End Sub

    ''' <summary>
    ''' Same Delete handling for fgGewSt; here the "white" style comes from the grid's own
    ''' collection.
    ''' </summary>
    Public Sub fgGewSt_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgGewSt.KeyDown

        Try
            If e.KeyCode = Keys.Delete Then
                löschen = True
                Dim rng As CellRange

                For i = 1 To fgGewSt.Cols.Count - 1
                    fgGewSt.Item(fgGewSt.Row, i) = ""
                Next

                rng = fgGewSt.GetCellRange(fgGewSt.Row, 1, fgGewSt.Row, fgGewSt.Cols.Count - 1)
                rng.Style = fgGewSt.Styles.Item("white")
                sortiergrid_Zahl(fgGewSt, 1)
                löschen = False
            End If


        Catch ex As Exception
            löschen = False

            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Same filter as fgKöst_KeyPressEdit: no minus sign in columns 2 and 3, one comma at most and
    ''' never a leading one. Only an accepted key sets datenänderung and reaches zahl.
    ''' </summary>
    Public Sub fgGewSt_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgGewSt.KeyPressEdit


        Try

            If e.Col = 1 Then
                If e.KeyChar <> "0" And _
                        e.KeyChar <> "1" And _
                        e.KeyChar <> "2" And _
                        e.KeyChar <> "3" And _
                        e.KeyChar <> "4" And _
                        e.KeyChar <> "5" And _
                        e.KeyChar <> "6" And _
                        e.KeyChar <> "7" And _
                        e.KeyChar <> "8" And _
                        e.KeyChar <> "9" And _
                        e.KeyChar <> Chr(127) And _
                        e.KeyChar <> Chr(8) Then
                    e.Handled = True
                    e.KeyChar = Chr(0)

                End If
            ElseIf e.Col = 2 Or e.Col = 3 Then
                If e.KeyChar <> "," And _
                        e.KeyChar <> "0" And _
                        e.KeyChar <> "1" And _
                        e.KeyChar <> "2" And _
                        e.KeyChar <> "3" And _
                        e.KeyChar <> "4" And _
                        e.KeyChar <> "5" And _
                        e.KeyChar <> "6" And _
                        e.KeyChar <> "7" And _
                        e.KeyChar <> "8" And _
                        e.KeyChar <> "9" And _
                        e.KeyChar <> Chr(127) And _
                        e.KeyChar <> Chr(8) Then
                    e.Handled = True


                ElseIf e.KeyChar = "," Then

                    If Len(inhalt) = 0 Then
                        e.Handled = True
                        e.KeyChar = Chr(0)
                        Exit Sub
                    End If

                    Dim Ladung As Integer

                    For Ladung = 0 To Len(inhalt) - 1
                        If inhalt.Substring(Ladung, 1) = "," Then
                            e.Handled = True
                            e.KeyChar = Chr(0)
                            Exit Sub
                        End If
                    Next
                End If

            End If

            If e.Handled Then Exit Sub
            datenänderung = True

            zahl(inhalt, e.KeyChar)
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
End Class
