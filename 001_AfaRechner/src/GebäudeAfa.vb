''' <summary>
''' Keeps a list of building depreciation types in a comma-separated file and shows it in the grid
''' fgGebAfa. One type at a time is edited in a second panel. Clicking a row copies its 43 columns
''' into the editors, and New clears them. Save validates with datcheck, writes the editors into a
''' reused, appended or the clicked row, and rewrites the whole file. The list and edit panels share
''' one position and are swapped by moving the hidden one far below the window, and the toolbar
''' buttons are shown or hidden to match. The form-level fields Speicherart, aktiveZeile and ND
''' carry the mode, the edited row and the useful life in months from one handler to the next.
''' </summary>
Public Class GebäudeAfa

    ''' <summary>
    ''' Loop counters shared by all methods. Because leeren and datcheck also use i and j, a method
    ''' must not rely on them after calling either one.
    ''' </summary>
    Dim i, j, n, k, zeile As Integer
    Dim Speicherart As Integer
    Dim aktiveZeile As Integer
    Dim neueZeile As Boolean
    Dim datenok As Boolean
    Dim tb As TextBox
    ''' <summary>
    ''' Useful life in months. It is computed by datcheck or ND_Berechnen and written to column 40
    ''' on save.
    ''' </summary>
    Dim ND As Double

    Private Sub GebäudeAfa_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' KeyPreview lets the form's KeyDown see Enter first, so Enter can act like Tab.
        KeyPreview = True
        ' Starts in list mode: the edit panel sits at y 3000, out of view, and the list panel
        ' takes its place.
        GroupBox1.Location = New Point(12, 3000)
        GroupBox2.Location = New Point(12, 30)
        ToolStripButtonNeu.Visible = True
        ToolStripButtonVerwerfen.Visible = False
        ToolStripButtonSpeichern.Visible = False
        ToolTip1.SetToolTip(fgGebAfa, "Bearbeiten:" & Chr(13) & "Klicken Sie in der Tabelle auf die zu bearbeitende Afa-Art.")

        ' Numbers column 0 of the stage grid 1, 2, 3 and so on.
        For i = 1 To fgAfaStufen.Rows.Count - 1
            fgAfaStufen.Item(i, 0) = i
        Next
        fgAfaStufen.Select(0, 0, 0, 0)

        Try
            ' Loads the file as displayed text. Forcing 43 columns afterwards makes indexes up to
            ' 42 usable even when the file has fewer. All columns are then hidden except the name
            ' and the method letter.
            fgGebAfa.LoadGrid(GebAfa_Speicherort, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
            fgGebAfa.Cols.Count = 43
            For i = 0 To fgGebAfa.Cols.Count - 1
                fgGebAfa.Cols.Item(i).Width = 0
            Next
            fgGebAfa.Cols.Item(1).Width = 250
            fgGebAfa.Cols.Item(7).Width = 100
            fgGebAfa.Item(0, 1) = "Gebäude-Afa"
            fgGebAfa.Item(0, 7) = "lin./degr."
            fgGebAfa.Width = 375
        Catch
            'Lädt der Grid mit den Gesamtkosten nicht,
            'dann wird die Griidbreite verkljleinert?
            fgGebAfa.Width = 375
        End Try

    End Sub

    Private Sub GebäudeAFa_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Enter moves focus to the next control, the same as Tab.
        If e.KeyCode = Keys.Return Then
            Me.ProcessTabKey(True)
            e.Handled = True
        End If

    End Sub

    Private Sub fgAFASTufen_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgAfaStufen.GotFocus
        ' KeyPreview is off while the stage grid has focus, so Enter reaches the grid's own
        ' editing instead of jumping to the next control.
        KeyPreview = False
    End Sub

    Private Sub fgAfaStufen_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgAfaStufen.LostFocus
        KeyPreview = True
    End Sub

    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click

        ' Validation also computes ND, which the save methods store. A failed check leaves the
        ' form in edit mode.
        datcheck()
        If datenok = False Then
            Exit Sub
        End If

        ToolStrip1.Focus()

        ' Speicherart is 1 after New and 2 after a row click.
        If Speicherart = 1 Then
            speichernNeu()
        Else
            speichernBearbeiten()
        End If

        GroupBox1.Location = New Point(12, 3000)
        GroupBox2.Location = New Point(12, 30)
        ToolStripButtonNeu.Visible = True
        ToolStripButtonLöschen.Visible = True
        ToolStripButtonVerwerfen.Visible = False
        ToolStripButtonSpeichern.Visible = False

    End Sub

    Private Sub speichernNeu()

        ' Reuses the first row whose name column is empty and appends a row only if none exists.
        ' The new row's index equals the old row count because row 0 is the header. Example: with
        ' rows 1–3 filled, Rows.Count is 4, so the entry goes to row 4 and the count becomes 5.
        neueZeile = True
        For i = 1 To fgGebAfa.Rows.Count - 1
            If fgGebAfa.Item(i, 1) = "" Then
                zeile = i
                neueZeile = False
                Exit For
            End If
        Next

        If neueZeile = True Then
            zeile = fgGebAfa.Rows.Count
            fgGebAfa.Rows.Count = fgGebAfa.Rows.Count + 1
        End If

        ' Row layout: 1 name, 2 valid-from, 3 valid-to, 4 rate, 5 remark, 6 method index, 7
        ' visible method letter, 8–39 stage cells, 40 ND, 41 lock flag, 42 second memo.
        fgGebAfa.Item(zeile, 42) = Memo2.Text
        fgGebAfa.Item(zeile, 1) = Bezeichnung.Text 'Bezeichnung 
        fgGebAfa.Item(zeile, 2) = t1_Datum.Text 'erster Datum
        fgGebAfa.Item(zeile, 3) = t2_Datum.Text 't2 Datum
        fgGebAfa.Item(zeile, 4) = AfaSatz.Text 'Prozentsatz
        fgGebAfa.Item(zeile, 5) = Memo.Text 'Bemerkung
        fgGebAfa.Item(zeile, 6) = combo1.SelectedIndex 'Linear/Degressiv
        If combo1.SelectedIndex = 0 Then
            fgGebAfa.Item(zeile, 7) = "L "
        Else
            fgGebAfa.Item(zeile, 7) = "D "
        End If

        ' Copies the stage grid column by column, each column top to bottom, into consecutive
        ' columns starting at 8. Example: with stage columns 1–2 and rows 1–16, column 1 fills
        ' 8–23 and column 2 fills 24–39. More than 32 stage cells would overrun columns 40 and 41.
        n = 7
        For k = 1 To fgAfaStufen.Cols.Count - 1
            For j = 1 To fgAfaStufen.Rows.Count - 1
                n = n + 1
                fgGebAfa.Item(zeile, n) = fgAfaStufen.Item(j, k)
            Next j
        Next k

        fgGebAfa.Item(zeile, 40) = ND
        ' "1" marks the type as locked; klicken and the delete handler test this column.
        If Check1.Checked = True Then
            fgGebAfa.Item(zeile, 41) = "1"
        Else
            fgGebAfa.Item(zeile, 41) = ""
        End If

        ' The whole grid is rewritten to the file, then the editors are cleared.
        fgGebAfa.SaveGrid(GebAfa_Speicherort, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)

        leeren()

    End Sub

    Private Sub speichernBearbeiten()

        ' Uses the same layout as speichernNeu, but writes into aktiveZeile, the row captured by
        ' klicken. Both methods and klicken must keep identical column assignments.
        fgGebAfa.Item(aktiveZeile, 42) = Memo2.Text
        fgGebAfa.Item(aktiveZeile, 1) = Bezeichnung.Text 'Bezeichnung 
        fgGebAfa.Item(aktiveZeile, 2) = t1_Datum.Text 'erster Datum
        fgGebAfa.Item(aktiveZeile, 3) = t2_Datum.Text 't2 Datum
        fgGebAfa.Item(aktiveZeile, 4) = AfaSatz.Text  'Prozentsatz
        fgGebAfa.Item(aktiveZeile, 5) = Memo.Text 'Bemerkung
        fgGebAfa.Item(aktiveZeile, 6) = combo1.SelectedIndex  'Linear/Degressiv
        If combo1.SelectedIndex = 0 Then
            fgGebAfa.Item(aktiveZeile, 7) = "L "
        Else
            fgGebAfa.Item(aktiveZeile, 7) = "D "
        End If

        n = 7
        For k = 1 To fgAfaStufen.Cols.Count - 1
            For j = 1 To fgAfaStufen.Rows.Count - 1
                n = n + 1
                fgGebAfa.Item(aktiveZeile, n) = _
                      fgAfaStufen.Item(j, k)
            Next j
        Next k

        fgGebAfa.Item(aktiveZeile, 40) = ND
        If Check1.Checked = True Then
            fgGebAfa.Item(aktiveZeile, 41) = "1"
        Else
            fgGebAfa.Item(aktiveZeile, 41) = ""
        End If

        fgGebAfa.SaveGrid(GebAfa_Speicherort, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)

        leeren()

    End Sub

    ''' <summary>
    ''' A single click and a double click both open the row.
    ''' </summary>
    Private Sub fgGEbAfa_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgGebAfa.DoubleClick
        klicken()
    End Sub

    Private Sub fgGEbAfa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgGebAfa.Click
        klicken()
    End Sub

    Private Sub klicken()

        'wenn leere Zeile
        If fgGebAfa.Item(fgGebAfa.Row, 1) = "" Then
            ' Clicking a row with an empty name, such as a blank left by a deletion, stays in list
            ' mode.
            Exit Sub
        End If

        GroupBox1.Location = New Point(12, 30)
        GroupBox2.Location = New Point(12, 3000)

        ToolStripButtonNeu.Visible = False
        ToolStripButtonLöschen.Visible = False
        ToolStripButtonSpeichern.Visible = True
        ToolStripButtonVerwerfen.Visible = True

        i = fgGebAfa.Row
        ' The row is kept so that saving writes back to this row.
        aktiveZeile = fgGebAfa.Row
        Memo2.Value = fgGebAfa.Item(i, 42)
        Bezeichnung.Text = fgGebAfa.Item(i, 1) 'Bezeichnung
        t1_Datum.Text = fgGebAfa.Item(i, 2) 'Erste Datum
        t2_Datum.Text = fgGebAfa.Item(i, 3) 'Zweites Datum
        AfaSatz.Text = fgGebAfa.Item(i, 4) 'Prozentsatz
        Memo.Value = fgGebAfa.Item(i, 5) 'Bemerkung
        ' Column 6 holds the saved combo1 index. Setting it raises combo1_SelectedIndexChanged,
        ' which shows or hides the stage grid.
        combo1.SelectedIndex = CByte(fgGebAfa.Item(i, 6)) 'Linear/degressiv


        ' Reads the stage cells back in the same column-major order in which they were written.
        n = 7
        For k = 1 To fgAfaStufen.Cols.Count - 1
            For j = 1 To fgAfaStufen.Rows.Count - 1
                n = n + 1
                fgAfaStufen.Item(j, k) = fgGebAfa.Item(i, n)
            Next j
        Next k

        ND = fgGebAfa.Item(i, 40)
        NDInfo.Value = ND

        ' A locked row hides the lock checkbox and disables Save. An unlocked row enables Save
        ' again, as New also does.
        If fgGebAfa.Item(i, 41) = "" Then
            Check1.Checked = False
            Check1.Visible = True
            ToolStripButtonSpeichern.Enabled = True
        Else
            Check1.Checked = True
            Check1.Visible = False
            ToolStripButtonSpeichern.Enabled = False
        End If

        Speicherart = 2    'Bearbeiten

    End Sub

    ''' <summary>
    ''' Moving between stage cells recomputes ND, so NDInfo follows the entered years.
    ''' </summary>
    Private Sub fgAfaStufen_rowcolchanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgAfaStufen.RowColChange
        ND_Berechnen()
    End Sub

    Private Sub leeren()
        Bezeichnung.Text = ""
        ' New entries are valid from today until the far-future date, which passes datcheck's rule
        ' that the end must be later than the start.
        t1_Datum.Text = Today
        t2_Datum.Text = "31.12.2999"
        AfaSatz.Text = ""
        combo1.SelectedIndex = 0
        Memo.Value = ""
        Memo2.Value = ""
        Check1.Checked = False

        ' Clears only the stage cells, not the numbers in column 0.
        For i = 1 To fgAfaStufen.Rows.Count - 1
            For j = 1 To fgAfaStufen.Cols.Count - 1
                fgAfaStufen.Item(i, j) = Nothing
            Next
        Next
    End Sub

    Private Sub ToolStripButtonLöschen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonLöschen.Click

        ' Deletes the selected row. A locked row (column 41 = "1") is refused before the user is
        ' asked to confirm.
        zeile = fgGebAfa.Row

        Dim a As MsgBoxResult

        If fgGebAfa.Item(zeile, 41) = "1" Then
            a = MsgBox("Die Afa-Art ist gesperrt und kann daher nicht gelöscht werden.", MsgBoxStyle.OkOnly, "löschen")
            Exit Sub
        End If

        a = MsgBox("Wollen Sie die Abschreibungsart wirklich löschen ?", MsgBoxStyle.YesNo, "löschen")
        If a = MsgBoxResult.No Then
            Exit Sub
        End If

        Try
            zeile = fgGebAfa.Row

            ' Shifts every later row up one place over the deleted row. After the loop, i equals
            ' Rows.Count-1, the last row, which is then blanked and removed. Deleting the last row
            ' itself skips the loop, and i is already that row.
            For i = zeile To fgGebAfa.Rows.Count - 2
                For spalte As Integer = 1 To fgGebAfa.Cols.Count - 1
                    fgGebAfa.Item(i, spalte) = fgGebAfa.Item(i + 1, spalte)
                Next
            Next

            zeile = fgGebAfa.Rows.Count - 1
            For j As Integer = 1 To fgGebAfa.Cols.Count - 1
                fgGebAfa.Item(i, j) = ""
            Next

            fgGebAfa.Rows.Count = fgGebAfa.Rows.Count - 1

            ' Any failure while shifting or saving is reported as a save failure.
            fgGebAfa.SaveGrid(GebAfa_Speicherort, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)

            leeren()

        Catch
            MsgBox("Die Datei konnte nicht gespeichert werden.", MsgBoxStyle.Exclamation, "löschen")
        End Try


    End Sub

    Private Sub ToolStripButtonNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonNeu.Click
        ' Enters edit mode for a new entry. Save is re-enabled because opening a locked row
        ' disables it.
        GroupBox1.Location = New Point(12, 30)
        GroupBox2.Location = New Point(12, 3000)
        ToolStripButtonNeu.Visible = False
        ToolStripButtonLöschen.Visible = False
        ToolStripButtonSpeichern.Visible = True
        ToolStripButtonVerwerfen.Visible = True
        Check1.Visible = True
        ToolStripButtonSpeichern.Enabled = True

        leeren()

        Speicherart = 1     '1 = Neu
    End Sub

    ''' <summary>
    ''' Discards the edits and removes the red error marks set by datcheck.
    ''' </summary>
    Private Sub ToolStripButtonVerwerfen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonVerwerfen.Click
        leeren()
        TTs.Text = ""
        Bezeichnung.BackColor = Nothing
        t1_Datum.BackColor = Nothing
        t2_Datum.BackColor = Nothing
        AfaSatz.BackColor = Nothing
        Memo.BackColor = Nothing
        Memo2.BackColor = Nothing
        combo1.BackColor = Nothing
        GroupBox1.Location = New Point(12, 3000)
        GroupBox2.Location = New Point(12, 30)
        ToolStripButtonNeu.Visible = True
        ToolStripButtonLöschen.Visible = True
        ToolStripButtonVerwerfen.Visible = False
        ToolStripButtonSpeichern.Visible = False
    End Sub

    Private Sub datcheck()
        ' Checks stop at the first failure, which marks that field red, focuses it and shows the
        ' message in TTs; datenok tells the caller. The order is rate, name, valid-from, valid-to,
        ' end after start, then ND.
        datenok = True

        ' For degressive (index 1) only an empty rate fails. Linear also rejects zero or a
        ' negative rate.
        If AfaSatz.Text = "" OrElse (combo1.SelectedIndex = 0 AndAlso AfaSatz.Value <= 0) Then
            TTs.BackColor = Color.FromArgb(255, 160, 122)
            TTs.Text = "Der Wert muss > 0 sein !"
            AfaSatz.BackColor = Color.FromArgb(255, 160, 122)
            AfaSatz.Focus()
            datenok = False
            Exit Sub
        Else
            AfaSatz.BackColor = Nothing
        End If

        If Bezeichnung.Text = "" Then
            TTs.BackColor = Color.FromArgb(255, 160, 122)
            TTs.Text = "Eingabe fehlt !"
            Bezeichnung.BackColor = Color.FromArgb(255, 160, 122)
            Bezeichnung.Focus()
            datenok = False
            Exit Sub
        Else
            Bezeichnung.BackColor = Nothing
        End If

        If IsDate(t1_Datum.Text) = False Then
            TTs.BackColor = Color.FromArgb(255, 160, 122)
            TTs.Text = "Gegeben sie ein Datum ein !"
            t1_Datum.BackColor = Color.FromArgb(255, 160, 122)
            t1_Datum.Focus()
            datenok = False
            Exit Sub
        Else
            t1_Datum.BackColor = Nothing
        End If

        If IsDate(t2_Datum.Text) = False Then
            TTs.BackColor = Color.FromArgb(255, 160, 122)
            TTs.Text = "Gegeben sie ein Datum ein !"
            t2_Datum.BackColor = Color.FromArgb(255, 160, 122)
            t2_Datum.Focus()
            datenok = False
            Exit Sub
        Else
            t2_Datum.BackColor = Nothing
        End If

        ' Equal dates also fail.
        If CDate(t2_Datum.Text) <= CDate(t1_Datum.Text) Then
            TTs.BackColor = Color.FromArgb(255, 160, 122)
            TTs.Text = "Das Datum muss größer sein als das Datum für 'Gültig ab' !"
            t2_Datum.BackColor = Color.FromArgb(255, 160, 122)
            t2_Datum.Focus()
            datenok = False
            Exit Sub
        Else
            t2_Datum.BackColor = Nothing
        End If

        ' Degressive: each filled stage row holds a rate in column 1 and years in column 2, and
        ' rate times years must total exactly 100. Example: 5 x 10 plus 2.5 x 20 gives 100, so ND
        ' is 30 years x 12 = 360 months. Rows missing either value are skipped.
        If combo1.SelectedIndex = 1 Then
            Dim Proz As Double = 0
            ND = 0
            For i = 1 To fgAfaStufen.Rows.Count - 1
                If fgAfaStufen.Item(i, 1) <> Nothing And fgAfaStufen.Item(i, 2) <> Nothing Then
                    Proz = Proz + (fgAfaStufen.Item(i, 1) * fgAfaStufen.Item(i, 2))
                    ND = ND + fgAfaStufen.Item(i, 2)
                End If

            Next
            ND = ND * 12
            If Proz <> 100 Then
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Die Afa-Prozente müssen genau 100% ergeben. Es sind aber nur " & Proz & " %"
                datenok = False
                Exit Sub
            End If
        Else
            ' Linear: years = 100 / rate and months = years x 12. A rate of 2 gives 50 years, or
            ' 600 months.
            ND = 100 / AfaSatz.Value * 12
        End If

        NDInfo.Value = ND

        TTs.Text = ""
        TTs.BackColor = Nothing

    End Sub

    ''' <summary>
    ''' Turns an empty rate into 0 when the field loses focus. If the sender cannot be cast, the
    ''' error is ignored.
    ''' </summary>
    Private Sub TextBox_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles AfaSatz.LostFocus
        'Verhindert, dass Leerfelder NULL sind,
        'da sonst eine Berechnung nicht möglich ist.
        Try
            tb = CType(sender, TextBox)
            If tb.Text = "" Then
                tb.Text = 0
            End If
        Catch
        End Try
    End Sub

    Private Sub combo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo1.SelectedIndexChanged
        ' Index 0 (linear) uses one constant rate and hides the stages; index 1 shows the stage
        ' grid.
        Select Case combo1.SelectedIndex

            Case Is = 0
                Label13.Text = "Konstanter Afa-Satz"
                fgAfaStufen.Visible = False

            Case Is = 1
                Label13.Text = "Restwert Afa-Satz"
                fgAfaStufen.Visible = True

        End Select
    End Sub

    ''' <summary>
    ''' Stages must be entered top down. Typing a rate is blocked while the previous row's rate is
    ''' empty, and typing years is blocked while the same row has no rate. Clearing KeyChar together
    ''' with Handled drops the key.
    ''' </summary>
    Public Sub fgAfaStufen_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgAfaStufen.KeyPressEdit

        Dim keyascii = Asc(e.KeyChar)

        If fgAfaStufen.Row > 1 And e.Col = 1 Then
            If fgAfaStufen.Item(fgAfaStufen.Row - 1, 1) = Nothing Then
                e.Handled = True
                e.KeyChar = ""
            End If
        ElseIf e.Col = 2 And fgAfaStufen.Item(fgAfaStufen.Row, 1) = Nothing Then
            e.Handled = True
            e.KeyChar = ""
        End If

    End Sub

    Private Sub AfaSatz_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AfaSatz.ValueChanged
        ND_Berechnen()
    End Sub

    ''' <summary>
    ''' Uses the same formulas as datcheck but without validation. The linear branch leaves NDInfo
    ''' unchanged until datcheck sets it, and an empty rate keeps the previous ND.
    ''' </summary>
    Private Sub ND_Berechnen()

        If combo1.SelectedIndex = 0 Then
            If AfaSatz.Text <> "" Then
                ND = 100 / AfaSatz.Value * 12
            End If
        ElseIf combo1.SelectedIndex = 1 Then
            ND = 0
            For zeilenNr As Integer = 1 To fgAfaStufen.Rows.Count - 1
                If fgAfaStufen.Item(zeilenNr, 1) <> Nothing And fgAfaStufen.Item(zeilenNr, 2) <> Nothing Then
                    ND = ND + fgAfaStufen.Item(zeilenNr, 2)
                End If
            Next
            ND = ND * 12
            NDInfo.Value = ND
        End If

    End Sub

End Class
