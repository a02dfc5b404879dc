' Lets the user view, create, copy, import, delete, print and export mortality tables that give
' survivor counts for men and women at ages 0 to 115. Fixed tables are filled by sterbetafelDaten
' and shown read-only. User tables live in the hidden grid fgSpeich, which is loaded from and
' saved to the comma text file StTafel_path: the name is in row 0, men in rows 1–116 and women in
' rows 201–316, one column per table. Combo1 lists the fixed tables first and the user tables
' after them; its 1-based position, kept in index, minus AnzahlFix_Tafeln gives the storage
' column. Changing the selection runs Tafel_Änderung, which refills the visible grid fgSt. Saving,
' copying and importing all end in datcheck, and text in TTs marks an open problem that makes
' closing ask first.
Option Explicit On
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid

Public Class Sterbetafel_Anlegen

    ''' <summary>
    ''' Loop counters shared by the methods of the form. Some methods call others that also loop
    ''' (datcheck calls combo_füllen, the import calls leer), so a caller must finish its own loop
    ''' before such a call or the callee moves its counter.
    ''' </summary>
    Dim i, j As Integer
    ''' <summary>
    ''' Set to True only at the end of a datcheck that passed validation and saved; every early exit
    ''' leaves it False.
    ''' </summary>
    Dim datok As Boolean
    Dim prompt As String
    Dim reply As Object
    Dim c As ComboBox
    ''' <summary>
    ''' 1-based position of the current entry in Combo1; for user tables, index - AnzahlFix_Tafeln
    ''' is the column in fgSpeich.
    ''' </summary>
    Dim index As Integer
    Dim textK As Object
    ''' <summary>
    ''' Filled by sterbetafelDaten with survivor counts for men (M) and women (F); the element index
    ''' is the age, and Tafel_Änderung copies ages 0 to 114 into the grid.
    ''' </summary>
    Dim M(115) As Long
    Dim F(115) As Long

    Public Sub fgSt_Keydown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles fgSt.KeyDown
        ' Delete blanks the men and women cells of the current row and sets the row back to white,
        ' which removes any red mark left by validation.
        If e.KeyCode = Keys.Delete Then
            For i = 1 To 2
                fgSt.Item(fgSt.Row, i) = ""
            Next
            Dim cr As CellRange = fgSt.GetCellRange(fgSt.Row, 1, fgSt.Row, fgSt.Cols.Count - 1)
            cr.Style = fgSt.Styles("white")
        End If
    End Sub


    Public Sub fgSt_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgSt.KeyPressEdit

        Dim KeyAscii As Object
        Try
            KeyAscii = Asc(e.KeyChar)
            If e.Col = 1 Or e.Col = 2 Then
                ' In the men and women columns only digits, '.', the DEL character and backspace
                ' pass. Any other key, and every key in the other columns, is dropped by setting
                ' Handled and replacing the character with Chr(0).
                Select Case e.KeyChar
                    Case "." : Case "0" To "9" : Case Chr(&H7F) : Case Chr(&H8)
                    Case Else : e.Handled = True : e.KeyChar = Chr(0&)
                End Select
            Else
                e.Handled = True : e.KeyChar = Chr(0&)
            End If
            ' zahl gets the buffer inhalt and the character, which may already be blanked; inhalt
            ' is cleared on cell leave and lost focus, so each cell starts with an empty buffer.
            zahl(inhalt, e.KeyChar)
        Catch Ex As Exception
            MsgBox("Fehler: " & Ex.Message)
        End Try

    End Sub
    Private Sub fgSt_cellleave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fgSt.LeaveCell

        inhalt = ""

    End Sub
    Private Sub fgSt_lostfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fgSt.LostFocus
        ' KeyPreview is off while the grid has focus (see fgSt_gotfocus), so key events reach the
        ' grid without passing through the form first; leaving the grid turns it back on.
        KeyPreview = True

        inhalt = ""
    End Sub
    Private Sub fgSt_cellchanged(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgSt.CellChanged

        Try

            ' Only edits in the men column are checked. A non-empty value clears the status text
            ' and the red mark; if reading the cell throws, the cell is emptied, marked red and a
            ' message is shown.
            If e.Col = 1 Then
                Try
                    If Len(fgSt(fgSt.Row, fgSt.Col)) > 0 Then
                        TTs.Text = ""
                        TTs.BackColor = System.Drawing.Color.Empty
                        Dim cr As CellRange = fgSt.GetCellRange(fgSt.Row, fgSt.Col, fgSt.Row, fgSt.Col)
                        cr.Style = fgSt.Styles("white")
                    End If
                Catch
                    fgSt.Item(fgSt.Row, e.Col) = ""
                    TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das eingegebene Datum war fehlerhaft"
                    Dim cr As CellRange = fgSt.GetCellRange(fgSt.Row, e.Col, fgSt.Row, e.Col)
                    cr.Style = fgSt.Styles("red")

                End Try
            End If

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub fgSt_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fgSt.GotFocus
        KeyPreview = False

    End Sub
    Private Sub fgSt_Formatieren()
        ' The styles "red" and "white" that every handler uses to flag and unflag cells are
        ' created here, so this must run before any of those handlers does.
        Dim fr As C1.Win.C1FlexGrid.CellStyle = fgSt.Styles.Add("red")
        fr.BackColor = System.Drawing.Color.OrangeRed
        Dim ft As C1.Win.C1FlexGrid.CellStyle = fgSt.Styles.Add("white")
        ft.BackColor = System.Drawing.Color.White
        ' 117 rows give header row 0 plus ages 0 to 115 in rows 1 to 116; column 0 is the age, 1
        ' men, 2 women.
        fgSt.Rows.Count = 117
        fgSt.Cols.Count = 3
        fgSt.Cols(0).Width = 30
        fgSt.Cols(1).Width = 70
        fgSt.Cols(2).Width = 70
        fgSt.Width = 195
        fgSt.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fgSt.Item(0, 0) = "Alter"
        fgSt.Item(0, 1) = "Männer"
        fgSt.Item(0, 2) = "Frauen"

    End Sub
    ''' <summary>
    ''' Entry point for the caller. It copies the caller's list c into Combo1 as the fixed entries,
    ''' loads the storage file and appends the stored names. If loading fails, leer sets up a blank
    ''' table instead. Selecting entry 0 at the end lets Combo1_SelectedIndexChanged redraw fgSt for
    ''' the first entry.
    ''' </summary>
    Public Sub laden(ByRef c As ComboBox, ByVal indi As Short, ByVal datum1 As Date)
        Try
            index = indi
            fgSt_Formatieren()
            ' No fixed rows or columns, so row 0 (names) and column 0 load as ordinary cells. Men
            ' sit in rows 1–116 and women 200 rows lower.
            fgSpeich.Rows.Count = 320
            fgSpeich.Cols.Count = 30
            fgSpeich.Cols.Fixed = 0
            fgSpeich.Rows.Fixed = 0
            Combo1.Items.Clear()
            For i = 0 To c.Items.Count - 1
                Combo1.Items.Add(c.Items(i))
            Next

            Try

                fgSpeich.LoadGrid(StTafel_path, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
                For i = 1 To fgSpeich.Cols.Count - 1
                    ' Names are read from left to right and reading stops at the first empty name,
                    ' so a gap in row 0 hides every table after it.
                    If Len(fgSpeich.Item(0, i)) <= 0 Then Exit For
                    Combo1.Items.Add(fgSpeich.Item(0, i))
                Next

            Catch
                leer()
            End Try

            ' Fills fgSt from storage column 1; the selection change below redraws it again
            ' through Tafel_Änderung.
            index = 1
            For i = 1 To fgSt.Rows.Count - 1
                fgSt.Item(i, 0) = i - 1
                fgSt.Item(i, 1) = fgSpeich.Item(i, index)
                fgSt.Item(i, 2) = fgSpeich.Item(i + 200, index)
            Next
            Combo1.SelectedIndex = 0
        Catch
        End Try

    End Sub

    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click
        ' If the grid had focus, moving focus to Combo1 runs fgSt_lostfocus, which clears inhalt
        ' and turns KeyPreview back on before datcheck runs.
        Combo1.Focus()
        fgSt.Select(0, 0, 0, 0)
        datcheck()

    End Sub
    ''' <summary>
    ''' Validates the table in fgSt, writes it to column index - AnzahlFix_Tafeln of fgSpeich, saves
    ''' the file and reloads the list. Any failed check leaves a red mark and a message in TTs, and
    ''' nothing is written.
    ''' </summary>
    Private Sub datcheck()

        Try

            datok = False
            ' The blank " " entry created by leer trims to nothing, so a new table can't be stored
            ' until it has a name.
            If Len(Trim(Combo1.Text)) = 0 Then
                Combo1.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                TTs.Text = "Sie müssen einen Namen für die Sterbetafel eingeben."
                Exit Sub
            Else
                Combo1.BackColor = System.Drawing.Color.Empty

            End If
            ' Each count must be at least the count for the next age; equal values pass. Blank
            ' cells become 0 first, so any count above 0 after a 0 fails. Example: 91200 at age 50
            ' and 91350 at age 51 mark the age-50 cell red and stop here.
            For i = 1 To fgSt.Rows.Count - 2

                For j = 1 To 2
                    If fgSt.Item(i, j) = Nothing Then fgSt.Item(i, j) = 0
                    If fgSt.Item(i, j) < fgSt.Item(i + 1, j) Then
                        Dim cr As CellRange = fgSt.GetCellRange(i, j, i, j)
                        cr.Style = fgSt.Styles("red")
                        TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                        TTs.Text = "Die Zahl der Überlebenden muss größer sein als die nachfolgende Zahl der Überlebenden."
                        Exit Sub
                    End If
                Next

            Next

            Dim cr1 As CellRange = fgSt.GetCellRange(1, 1, fgSt.Rows.Count - 1, fgSt.Cols.Count - 1)
            cr1.Style = fgSt.Styles("white")
            ' Example: if AnzahlFix_Tafeln is 4 and the 6th entry is selected, index is 6, so the
            ' name from Combo1 goes to row 0 of storage column 2.
            fgSpeich.Item(0, index - AnzahlFix_Tafeln) = Combo1.Text
            For i = 1 To fgSt.Rows.Count - 1
                fgSpeich.Item(i, index - AnzahlFix_Tafeln) = fgSt.Item(i, 1)
                fgSpeich.Item(i + 200, index - AnzahlFix_Tafeln) = fgSt.Item(i, 2)
            Next

            fgSpeich.SaveGrid(StTafel_path, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)

            ' The list is rebuilt from fixcombo and the saved file so that a new or renamed table
            ' shows up. Reselecting index - 1 then reloads fgSt from the data just stored, through
            ' Tafel_Änderung.
            combo_füllen()
            Combo1.SelectedIndex = index - 1
            datok = True
            Dim cr2 As CellRange = fgSt.GetCellRange(1, 1, fgSt.Rows.Count - 1, 2)
            cr2.Style = fgSt.Styles("white")
            TTs.Text = ""
            TTs.BackColor = System.Drawing.Color.Empty

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the list the same way as laden, but takes the fixed entries from fixcombo instead of
    ''' a passed-in list; if loading fails it also falls back to leer.
    ''' </summary>
    Private Sub combo_füllen()
        Try
            Combo1.Items.Clear()
            For i = 0 To fixcombo.Items.Count - 1
                Combo1.Items.Add(fixcombo.Items(i))
            Next
            Try

                fgSpeich.LoadGrid(StTafel_path, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
                For i = 1 To fgSpeich.Cols.Count - 1
                    If Len(fgSpeich.Item(0, i)) <= 0 Then Exit For
                    Combo1.Items.Add(fgSpeich.Item(0, i))
                Next

            Catch
                leer()
            End Try

        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Resets fgSt to an empty table: every count is 0 except 100000 at age 0 for both sexes. It
    ''' makes Combo1 end with a blank entry, adding one only if the last entry isn't already blank,
    ''' so repeated clicks on Neu don't pile up blanks. index becomes the item count. With k user
    ''' tables in columns 1..k, the count is AnzahlFix_Tafeln + k + 1, so a later save writes to
    ''' column k + 1.
    ''' </summary>
    Public Sub leer()
        Try

            For i = 1 To fgSt.Rows.Count - 1
                fgSt.Item(i, 0) = i - 1
                fgSt.Item(i, 1) = 0
                fgSt.Item(i, 2) = 0
            Next
            fgSt.Item(1, 1) = 100000
            fgSt.Item(1, 2) = 100000
            Try
                ' Items(Count - 1) throws on an empty list; the catch then adds the blank entry
                ' itself.
                textK = Combo1.Items(Combo1.Items.Count - 1)

            Catch

                Combo1.Items.Add(" ")
                textK = Combo1.Items(Combo1.Items.Count - 1)
            End Try
            If Trim(textK) <> "" Then Combo1.Items.Add(" ")
            index = Combo1.Items.Count
            Combo1.SelectedIndex = index - 1

        Catch
        End Try

    End Sub
    Private Sub ToolStripButtonNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonNeu.Click

        leer()

    End Sub
    Private Sub Combo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo1.SelectedIndexChanged

        Tafel_Änderung()

    End Sub

    ''' <summary>
    ''' Redraws fgSt for the entry selected in Combo1 and decides which controls can be used.
    ''' </summary>
    Private Sub Tafel_Änderung()
        Dim obj As Object
        Try
            index = Combo1.SelectedIndex + 1

            ' The birth-year field is shown only for the last two fixed entries. Every other entry
            ' resets it to 2000, so the date used below is 01.01.2000.
            If index <> AnzahlFix_Tafeln And index <> AnzahlFix_Tafeln - 1 Then
                Geburtsjahr.Value = 2000
                Label10.Visible = False
                Geburtsjahr.Visible = False : Geburtsjahr.Enabled = False
            Else
                Label10.Visible = True
                Geburtsjahr.Visible = True : Geburtsjahr.Enabled = True
            End If
            Dim d1 As String

            If Len(Geburtsjahr.Text) = 4 Then
                d1 = Trim("01.01." & Geburtsjahr.Text)
            Else
                d1 = "01.01.2000"
            End If
            ' User tables can be edited, saved, deleted and renamed by typing in the combo box.
            ' Fixed tables are read-only, and DropDownList stops their name from being typed over.
            If index > AnzahlFix_Tafeln Then
                ToolStripButtonSpeichern.Enabled = True
                ToolStripButton_Löschen.Enabled = True
                SpeichernUnterToolStripMenuItem.Enabled = True
                fgSt.AllowEditing = True
                Combo1.DropDownStyle = ComboBoxStyle.DropDown

            Else
                ToolStripButtonSpeichern.Enabled = False
                ToolStripButton_Löschen.Enabled = False
                SpeichernUnterToolStripMenuItem.Enabled = False
                fgSt.AllowEditing = False
                Combo1.DropDownStyle = ComboBoxStyle.DropDownList
            End If

            obj = Combo1.Items(Combo1.SelectedIndex)

            ' A blank entry gives the same empty table that leer builds.
            If Trim(obj) <> "" Then
                If index <= AnzahlFix_Tafeln Then
                    ' sterbetafelDaten gets the 1-based table number, 0 for the men array or 1 for
                    ' the women array, the 1 January date of the birth year, and the array to
                    ' fill.
                    sterbetafelDaten(Combo1.SelectedIndex + 1, 0, d1, M)
                    sterbetafelDaten(Combo1.SelectedIndex + 1, 1, d1, F)

                    ' Rows 1 to 115 get ages 0 to 114 from the arrays.
                    For i = 0 To 114

                        fgSt.Item(i + 1, 0) = i
                        fgSt.Item(i + 1, 1) = M(i)
                        fgSt.Item(i + 1, 2) = F(i)
                    Next
                Else
                    For i = 1 To fgSt.Rows.Count - 1
                        fgSt.Item(i, 0) = i - 1
                        fgSt.Item(i, 1) = fgSpeich.Item(i, index - AnzahlFix_Tafeln)
                        fgSt.Item(i, 2) = fgSpeich.Item(i + 200, index - AnzahlFix_Tafeln)
                    Next
                End If
            Else
                For i = 1 To fgSt.Rows.Count - 1
                    fgSt.Item(i, 0) = i - 1
                    fgSt.Item(i, 1) = 0
                    fgSt.Item(i, 2) = 0
                Next
                fgSt.Item(1, 1) = 100000
                fgSt.Item(1, 2) = 100000
            End If

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub
    Private Sub ToolStripButton_Löschen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Löschen.Click

        Try

            prompt = "Wollen Sie die Sterbetafel " & Combo1.Text & " unwiderufflich löschen ?"  'Define prompt.

            reply = MsgBox(prompt, MsgBoxStyle.YesNo, "Löschen ?")

            If reply = MsgBoxResult.No Then
                Exit Sub
            ElseIf reply = MsgBoxResult.Yes Then      'If user chooses Yes,
                Dim a As String
                a = "Achtung:" + vbCr + vbCr & "Sofern Sie mit eigenen Sterbetafeln Berechnungen abgespeichert haben," + vbCr + "müssen Sie beim nächten Laden der Daten die Sterbetafel neu auswählen." & vbCr & vbCr & "Sterbetafel trotzdem löschen ?"
                Dim reply1 As Object = MsgBox(a, MsgBoxStyle.YesNo, "Löschen ?")
                If reply1 = MsgBoxResult.No Then
                    Exit Sub

                End If
            End If
            ' Every storage column to the right of the deleted one moves one step left, including
            ' its name in row 0, so the storage order still matches the list after combo_füllen.
            ' Example: deleting column 2 copies column 3 into 2, 4 into 3, and so on up to the
            ' last column.
            For i = 0 To fgSpeich.Rows.Count - 1
                For j = index - AnzahlFix_Tafeln To fgSpeich.Cols.Count - 2
                    fgSpeich.Item(i, j) = fgSpeich.Item(i, j + 1)
                Next
            Next
            fgSpeich.SaveGrid(StTafel_path, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
            combo_füllen()
            ' index now points to the entry that followed the deleted one. If there was none,
            ' SelectedIndex throws and the previous entry is chosen; when index drops to 1 or
            ' below, leer sets up a blank table.
            Try
                Combo1.SelectedIndex = index - 1

            Catch ex1 As Exception
                index = index - 1
                If index > 1 Then

                    Combo1.SelectedIndex = index - 1
                Else

                    leer()
                End If
            End Try

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub
    Private Sub ToolStripButton1_Kopieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1_Kopieren.Click
        Tafel_Kopieren()
    End Sub
    Private Sub Tafel_Kopieren()

        Try
            ' For the birth-year tables only the table for the year shown is copied, and the user
            ' must confirm.
            If Geburtsjahr.Enabled = True Then

                reply = MsgBox("Es handelt sich um eine Generationensterbetafel." & vbCr & "Kopiert wird nur die Sterbetafel des gewählten Geburtsjahres " & Geburtsjahr.Text & vbCr & "Diese Tafel kann dann als Periodensterbetafel für alle Geburtsjahre ausgewählt werden.", MsgBoxStyle.OkCancel, "OK")

                If reply = MsgBoxResult.Cancel Then
                    Exit Sub

                End If
            End If
            Me.Cursor = Cursors.WaitCursor
            Dim index1 As Integer = Combo1.SelectedIndex
            Try
                textK = Combo1.Items(Combo1.Items.Count - 1)
            Catch
                Combo1.Items.Add(" ")
                textK = Combo1.Items(Combo1.Items.Count - 1)
            End Try
            ' If the list already ends in a blank entry, no new entry is added: the copy fills
            ' that slot and datcheck stores whatever Combo1 shows as its name. Otherwise "Kopie
            ' von <name>" is added, with "/Geburtsjahr <year>" for birth-year tables, and shown.
            If Trim(textK) <> "" Then
                textK = "Kopie von " & Combo1.Text
                If Geburtsjahr.Enabled = True Then textK = textK + "/Geburtsjahr " + Geburtsjahr.Text
                Combo1.Items.Add(textK)
                Combo1.Text = textK
            End If
            ' The target is the last entry, so index equals the item count. The grid is copied
            ' into column Count - AnzahlFix_Tafeln before datcheck validates, saves and reloads
            ' it.
            index = Combo1.Items.Count
            fgSpeich.Item(0, index - AnzahlFix_Tafeln) = textK

            For i = 1 To fgSt.Rows.Count - 1

                fgSpeich.Item(i, index - AnzahlFix_Tafeln) = fgSt.Item(i, 1)
                fgSpeich.Item(i + 200, index - AnzahlFix_Tafeln) = fgSt.Item(i, 2)
            Next
            Me.Cursor = Cursors.Default
            datcheck()

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub
    Private Sub Geburtsjahr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Geburtsjahr.TextChanged

        ' A four-character year redraws the table. Longer text is cut to four characters, which
        ' raises TextChanged again and then redraws; typing a fifth digit after "1965" leaves
        ' "1965" and redraws for 1965.
        If Len(Geburtsjahr.Text) = 4 Then
            Tafel_Änderung()
        ElseIf Len(Geburtsjahr.Text) > 4 Then
            Geburtsjahr.Text = Mid(Geburtsjahr.Text, 1, 4)
        End If
    End Sub
    Private Sub NeuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuToolStripMenuItem.Click
        leer()
    End Sub

    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        ' With a status message showing, schließen asks first. Otherwise the form closes, and
        ' FormClosing then finds TTs empty, so schließen does nothing.
        If Len(TTs.Text) > 0 Then schließen() Else Me.Close()

    End Sub

    Private Sub KopierenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KopierenToolStripMenuItem.Click
        Tafel_Kopieren()

    End Sub
    ''' <summary>
    ''' Opens a maximized print preview of fgSt with the table name as its title, in portrait with
    ''' margins of 50 on the left and 180 at the bottom, in the hundredths of an inch that
    ''' PageSettings uses.
    ''' </summary>
    Private Sub drucken()
        Try
            Kopfzeile = "Sterbetafel : " & Combo1.Text
            Fußzeile = ""

            Dim doc As Printing.PrintDocument = fgSt.PrintParameters.PrintDocument
            Dim form As Form = fgSt.PrintParameters.PrintPreviewDialog
            form.Text = Kopfzeile
            form.StartPosition = FormStartPosition.Manual
            form.WindowState = FormWindowState.Maximized
            fgSt.Select(0, 0, 0, 0)
            fgSt.PrintParameters.HeaderFont = New System.Drawing.Font("Tahoma", 10.0!)
            With doc.DefaultPageSettings
                .Margins.Left = 50
                .Margins.Bottom = 180
                .Landscape = False

            End With
            fgSt.PrintGrid(Kopfzeile, C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub ToolStripExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExcel.Click

        Try
            Kopfzeile = "Sterbetafel : " & Combo1.Text
            Fußzeile = ""
            ' The age column is made non-fixed so the export writes it as data, and it is fixed
            ' again afterwards, also when the written file can't be opened.
            fgSt.Cols.Fixed = 0
            ExcelExport1.Excel_Export(fgSt, Excel_Speicherort, False)

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
        fgSt.Cols.Fixed = 1
        fgSt.Select(0, 0, 0, 0)

    End Sub

    Private Sub DruckenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DruckenToolStripMenuItem.Click
        drucken()
    End Sub

    Private Sub p_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles p.Click
        drucken()
    End Sub

    Private Sub PDF_Export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PDF_Export.Click

        Try
            Kopfzeile = "Sterbetafel : " & Combo1.Text
            Fußzeile = ""
            fgSt.Select(0, 0, 0, 0)
            Dim jg As Integer = 40
            Dim r, c, jc As Integer
            jc = fgSt.Cols.Count
            ' Rows whose index is a multiple of 40 get "*" as UserData, which among rows up to 116
            ' means rows 40 and 80. Columns get it when their index is a multiple of the column
            ' count, so with 3 columns neither data column 1 nor 2 does.
            For r = fgSt.Rows.Fixed To fgSt.Rows.Count - 1
                fgSt.Rows(r).UserData = IIf(r Mod jg = 0, "*", Nothing)
            Next
            For c = fgSt.Cols.Fixed To fgSt.Cols.Count - 1
                fgSt.Cols(c).UserData = IIf(c Mod jc = 0, "*", Nothing)
            Next
            Dim pdf As New FlexPdfCreator(fgSt, Kopfzeile, Fußzeile, False)
            pdf.Save(0)

        Catch
        End Try


    End Sub

    Private Sub Sterbetafel_Anlegen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The flag geba decides which icon file from appdatapath the form uses and whether PBox is
        ' shown.
        If geba = True Then
            Dim ico As New Icon(appdatapath & "\prideno2.ico")
            Me.Icon = ico
            PBox.Visible = False
        Else
            Dim ico As New Icon(appdatapath & "\ALLEVIO.ico")
            Me.Icon = ico
            PBox.Visible = True
        End If
    End Sub

    Private Sub SpeichernUnterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        Combo1.Focus()
        fgSt.Select(0, 0, 0, 0)
        datcheck()

    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Try

            Dim Wb As New C1XLBook()
            prompt = "Es muss eine Excel 97-2003- Arbeitsmappe importiert werden." & vbCr & "Speichern Sie ggf. zuvor die Excel-Datei in diesem Format." & vbCr & vbCr
            prompt = prompt & "Die Excel-Datei muss genauso aufgebaut sein wie der weiße Inhalt der anderen Sterbetafeln:" & vbCr
            prompt = prompt & "2 Spalten ohne Überschriften:" & vbCr
            prompt = prompt & "Spalte A: Überlebensdaten der Männer" & vbCr
            prompt = prompt & "Spalte B: Überlebensdaten der Frauen" & vbCr & vbCr
            prompt = prompt & "Die Altersspalte und die Überschriften dürfen nicht in der Tabelle enthalten sein."
            reply = MsgBox(prompt, MsgBoxStyle.OkCancel, "OK ?") 'Zeige die Meldungsbox und warte auf eine Eingabe.

            If reply = MsgBoxResult.Cancel Then
                Exit Sub
            End If
            ' leer runs first, so a blank list entry is selected and the imported data is later
            ' stored as a new user table; cancelling the file dialog leaves that blank table in
            ' place.
            leer()
            OpenFileDialog1.Filter = "(*.XLS*)|*.XLS*"
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

                Wb.Load(OpenFileDialog1.FileName)
                Dim Quelltabellenblatt As String = Wb.Sheets(0).Name
                ' LoadExcel replaces the grid contents with the first sheet. fgSt_Formatieren then
                ' restores 117 rows, 3 columns and the headers, and the age column is numbered
                ' again.
                fgSt.LoadExcel(OpenFileDialog1.FileName, Quelltabellenblatt, C1.Win.C1FlexGrid.FileFlags.None)
                ToolStripButtonSpeichern.Enabled = True
                fgSt_Formatieren()

                For i = 1 To fgSt.Rows.Count - 1
                    fgSt.Item(i, 0) = i - 1
                Next
                ' The selected entry is still the blank one from leer, so datcheck stops at the
                ' name check until the user types a name and saves again.
                datcheck()

            End If

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try


    End Sub
    ''' <summary>
    ''' Asks only while TTs shows a message. Cancel keeps the form open. No clears the message and
    ''' closes. Yes runs datcheck and then closes.
    ''' </summary>
    Private Sub schließen()
        Try

            ToolStrip1.Focus()
            If Len(TTs.Text) > 0 Then

                Dim responce As Object = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & vbCr & _
                                      "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & vbCr & vbCr & _
                                      "Möchten Sie nun speichern ?", MsgBoxStyle.YesNoCancel, "Speichern")
                If responce = MsgBoxResult.Cancel Then
                    Exit Sub
                ElseIf responce = MsgBoxResult.No Then
                    TTs.Text = ""
                    Me.Close()

                ElseIf responce = MsgBoxResult.Yes Then
                    Combo1.Focus()
                    fgSt.Select(0, 0, 0, 0)
                    datcheck()
                    Me.Close()

                End If
            End If

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub Form1_formclosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Runs the save prompt for every way of closing the form, including the window's close
        ' button.
        schließen()
        ' Cancel, or a save that failed, leaves the status text set: the dialog stays open.
        If Len(TTs.Text) > 0 Then e.Cancel = True

    End Sub

End Class
