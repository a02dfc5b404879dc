''' <summary>
''' Keeps a list of named tables (name and description) in one comma-separated file and each table's
''' rows in a separate file named after it. A list panel and an edit panel swap places by moving one
''' of them to y = 3000, off the visible area. The toolbar buttons are switched to match the panel
''' that is showing. New and double-click open the editor and set Speicherart, which tells the save
''' path whether to add a row or overwrite the row that was clicked. Typing in the detail grid
''' passes through flags and handlers that block writes the program makes itself and keep the grid
''' within its limits.
''' </summary>
Public Class Standort1
    ''' <summary>
    ''' i and j are shared loop counters for all methods, so no method can rely on them keeping a
    ''' value across calls. aktiveZeile is the list row opened by klicken and is used later by
    ''' speichernBearbeiten.
    ''' </summary>
    Dim i, j, zeile, Speicherart, aktiveZeile As Integer
    Dim neueZeile, datenok As Boolean
    Dim editieren As Boolean = True
    Dim inhalt As String
    Dim loctoParseExact As Date
    Dim zulässig() As String = {"ddMMyyyy", "ddMMyy", "dd.MM.yy", "dd.MM.yyyy", "d.M.yyyy", "d.M.yy", "dd.M.yyyy", "dd.M.yy", "d.MM.yyyy", "d.MM.yy"}
    ''' <summary>
    ''' Set by leeren to the number of detail rows that had a Vorgang before they were cleared.
    ''' </summary>
    Dim Tabellenanzahl As Integer


    ''' <summary>
    ''' KeyPreview lets the form's KeyDown turn Enter into Tab. The list panel is shown and the
    ''' editor is parked off-screen.
    ''' </summary>
    Private Sub Standort1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.KeyPreview = True
        GroupBox1.Location = New Point(12, 3000)
        GroupBox2.Location = New Point(12, 30)
        ToolStripButtonNeu.Visible = True
        ToolStripButtonVerwerfen.Visible = False
        ToolStripButtonSpeichern.Visible = False
        ToolTip1.SetToolTip(GroupBox2, "Bearbeiten:" & vbCr & "Doppel-Klicken Sie auf die zu bearbeitende Tabelle in der Liste.")
        ToolTip1.SetToolTip(fgStO, "Bearbeiten:" & vbCr & "Doppel-Klicken Sie auf die zu bearbeitende Tabelle in der Liste.")
        ToolTip1.SetToolTip(fgC, "Vorgang                : Sie können per Mausklick eine Auswahl treffen oder manuell eintragen" & vbCr & _
       "Zeitabstand           : Der zeitliche Abstand zwischen 2 Vorgängen in Monaten" & vbCr & _
        "Zahlungsvorgang  : Sofern mit dem Vorgang eine Zahlung verbunden ist." & vbCr & _
        "GuV-Wirksam %    : Die Auswirkung auf das Einkommen." & vbCr & vbCr & _
        "Beispiel:" & vbCr & _
        "Abschreibungen   : Guv-wirksam 100% - Zahlungswirksam: nein" & vbCr & _
        "Tilgung                 : Guv-wirksam 0 % - Zahlungswirksam : Ja")
        Try
            ' The list is saved later with the same format, flags and encoding, so it reads back
            ' in the same layout.
            fgStO.LoadGrid(STO_Speicherort, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
            ' Columns 0 and 2 get width 0, so only the name in column 1 shows; the description
            ' still lives in column 2.
            fgStO.Cols(0).Width = 0
            fgStO.Cols(1).Width = 200
            fgStO.Cols(2).Width = 0
            fgStO(0, 1) = "Tabelle"
            fgStO.Width = 225
        Catch

            ' Any load failure, such as a missing list file, goes straight to creating a first
            ' table.
            Tabellenanzahl = 0
            fgStO.Width = 225
            Call neu()

        End Try
        fgC.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        fgC.Cols(0).Width = 0
        fgC.Width = 460
        fgC.Select(0, 0, 0, 0)
    End Sub
    ' Tastatureingabe bearbeiten
    Private Sub zahl(ByRef inhalt As String, ByVal e As String)
        Try
            If Asc(e) = vbKeyBack Then

                If Len(inhalt) > 0 Then inhalt = inhalt.Substring(0, Len(inhalt) - 1)

            Else
                inhalt = inhalt & e
            End If
        Catch ex As Exception
            TTs.Text = ("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only runs while KeyPreview is True; the detail grid switches it off on focus so Enter keeps
    ''' its normal behaviour there.
    ''' </summary>
    Private Sub Standort1_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Enter Then

            Me.ProcessTabKey(True)
            e.Handled = True

        End If

    End Sub

    ''' <summary>
    ''' Saving happens only after datcheck passes. Otherwise the editor stays open with the field
    ''' highlighted.
    ''' </summary>
    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click
        Call datcheck()
        If datenok = True Then

            ' Moving focus to the toolbar makes fgC lose focus, and its LostFocus handler clears
            ' the buffer and turns KeyPreview back on.
            ToolStrip1.Focus()
            If Speicherart = 1 Then
                Call speichernNeu()
            Else
                Call speichernBearbeiten()
            End If
            GroupBox1.Location = New Point(12, 3000)
            GroupBox2.Location = New Point(12, 30)

            ToolStripButtonNeu.Visible = True
            ToolStripButtonLöschen.Visible = True
            ToolStripButtonVerwerfen.Visible = False
            ToolStripButtonSpeichern.Visible = False


        End If


    End Sub

    ''' <summary>
    ''' Reuses the first list row from row 1 down that has an empty name. If there is none, it
    ''' appends a row: with 4 rows (header plus 3 tables), zeile becomes 4 and the count becomes 5.
    ''' The list file is then rewritten, and the detail grid is saved under the table name joined to
    ''' fgC_Speicherort.
    ''' </summary>
    Private Sub speichernNeu()

        neueZeile = True
        For i = 1 To fgStO.Rows.Count - 1
            If fgStO(i, 1) = "" Then
                zeile = i
                neueZeile = False
                Exit For
            End If

        Next
        If neueZeile = True Then
            zeile = fgStO.Rows.Count
            fgStO.Rows.Count += 1
        End If

        fgStO(zeile, 1) = Standort.Text
        fgStO(zeile, 2) = STO_Beschreibung.Text
        fgStO.SaveGrid(STO_Speicherort, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
        fgC.SaveGrid(fgC_Speicherort & fgStO(zeile, 1), C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
        Call leeren()

    End Sub

    ''' <summary>
    ''' Overwrites the row remembered by klicken and saves the detail grid under the name now in the
    ''' text box.
    ''' </summary>
    Private Sub speichernBearbeiten()

        fgStO(aktiveZeile, 1) = Standort.Text
        fgStO(aktiveZeile, 2) = STO_Beschreibung.Text
        fgStO.SaveGrid(STO_Speicherort, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
        fgC.SaveGrid(fgC_Speicherort & fgStO(aktiveZeile, 1), C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
        Call leeren()

    End Sub

    Private Sub fgStO_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgStO.DoubleClick

        Call klicken()

    End Sub

    Private Sub fgStO_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgStO.Click

    End Sub

    ''' <summary>
    ''' Resets the editor to the defaults for a new table: no Vorgang, "12 Monate", payment ticked
    ''' and 100 percent. The row count of fgC is left unchanged. Giving fgC focus also turns
    ''' KeyPreview off through its GotFocus handler.
    ''' </summary>
    Private Sub leeren()

        Standort.Text = ""
        STO_Beschreibung.Text = "Im Hauptmenü stehen Ihnen bei Auswahl dieser Tabelle in der Spalte Vorgang jeweils die nachfolgenden Voreinstellungen zur Auswahl zur Verfügung."
        fgC.Focus()
        Tabellenanzahl = 0
        For i = 1 To fgC.Rows.Count - 1
            If fgC(i, 1) <> "" Then Tabellenanzahl = Tabellenanzahl + 1
            fgC(i, 1) = ""
            fgC(i, 2) = "12 Monate"
            fgC(i, 3) = True
            fgC(i, 4) = "100"
        Next
    End Sub

    ''' <summary>
    ''' Rows with no name are ignored. If loading the table's file fails, the error is swallowed and
    ''' fgC keeps its current content.
    ''' </summary>
    Private Sub klicken()

        If fgStO(fgStO.Row, 1) = "" Then Exit Sub

        GroupBox1.Location = New Point(12, 30)
        GroupBox2.Location = New Point(12, 3000)
        ToolStripButtonNeu.Visible = False
        ToolStripButtonLöschen.Visible = False
        ToolStripButtonSpeichern.Visible = True
        ToolStripButtonVerwerfen.Visible = True

        i = fgStO.Row
        aktiveZeile = fgStO.Row
        Standort.Text = fgStO(i, 1)
        STO_Beschreibung.Text = fgStO(i, 2)
        Try
            fgC.LoadGrid(fgC_Speicherort & (fgStO(aktiveZeile, 1)), C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
        Catch
        End Try
        fgC.Select(0, 0, 0, 0)

        Speicherart = 2

    End Sub

    ''' <summary>
    ''' Deletes the selected table by shifting every later row up one place. With rows 0 to 4 and
    ''' row 2 selected, rows 3 and 4 move to 2 and 3. After the loop i is 4, so that last row is
    ''' blanked and removed. If the last row is selected, the loop does not run and i stays at that
    ''' row. Any error cancels the rest without a message.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonLöschen.Click
        Try
            zeile = fgStO.Row

            For i = zeile To fgStO.Rows.Count - 2

                fgStO(i, 1) = fgStO(i + 1, 1)
                fgStO(i, 2) = fgStO(i + 1, 2)

            Next i
            zeile = fgStO.Rows.Count - 1
            fgStO(i, 1) = ""
            fgStO(i, 2) = ""

            fgStO.Rows.Count -= 1

            fgStO.SaveGrid(STO_Speicherort, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)

            Call leeren()
        Catch
        End Try
    End Sub
    Private Sub ToolStripButtonNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonNeu.Click

        Call neu()

    End Sub

    ''' <summary>
    ''' Opens the editor for a new table. Speicherart = 1 makes datcheck reject duplicate names and
    ''' makes saving call speichernNeu.
    ''' </summary>
    Private Sub neu()
        Try
            GroupBox1.Location = New Point(12, 30)
            GroupBox2.Location = New Point(12, 3000)
            ToolStripButtonNeu.Visible = False
            ToolStripButtonLöschen.Visible = False
            ToolStripButtonSpeichern.Visible = True
            ToolStripButtonVerwerfen.Visible = True
            Call leeren()


            Speicherart = 1
        Catch

        End Try
    End Sub
    ''' <summary>
    ''' Leaves the editor without saving, and clears the status text and the red highlight that
    ''' datcheck left behind.
    ''' </summary>
    Private Sub ToolStripButtonVerwerfen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButtonVerwerfen.Click

        Call leeren()
        TTs.Text = ""
        Me.Standort.BackColor = Color.Empty


        GroupBox1.Location = New Point(12, 3000)
        GroupBox2.Location = New Point(12, 30)
        ToolStripButtonNeu.Visible = True
        ToolStripButtonLöschen.Visible = True
        ToolStripButtonVerwerfen.Visible = False
        ToolStripButtonSpeichern.Visible = False


    End Sub

    ''' <summary>
    ''' An empty table name, a name that cannot be part of a file name, and for a new table a
    ''' name already in the list are rejected.
    ''' </summary>
    Private Sub datcheck()
        DatenOK = True

        ' An empty name is rejected with a message, and focus is put back in the name box.
        If Standort.Text = "" Then
            If Standort.Text = "" Then

                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte geben Sie den Namen der Tabelle ein."

                Me.Standort.BackColor = Color.FromArgb(255, 160, 122)
                Standort.Focus()
                DatenOK = False
            Else
                Me.Standort.BackColor = Color.Empty

            End If
        Else
            TTs.Text = ""
            Me.Standort.BackColor = Color.Empty
            ' Duplicate names are compared without regard to case and only for a new table. The
            ' name is also used as a file name, so characters a file name cannot hold are refused.
            For j = 1 To fgStO.Rows.Count - 1
                If Speicherart = 1 And String.Compare(CStr(fgStO(j, 1)), Standort.Text, True) = 0 Then DatenOK = False
            Next
            If Standort.Text.IndexOfAny(System.IO.Path.GetInvalidFileNameChars()) >= 0 Then DatenOK = False
            If DatenOK = False Then
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte geben Sie einen anderen Namen für die Tabelle ein."
                Me.Standort.BackColor = Color.FromArgb(255, 160, 122)
                Standort.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Delete resets the current row to its defaults. editieren is False while this runs so
    ''' CellChanged ignores these writes. The grid and column 1 are then passed to sortiergrid.
    ''' </summary>
    Public Sub fgC_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgC.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                editieren = False
                fgC(fgC.Row, 1) = ""
                fgC(fgC.Row, 2) = "12 Monate"
                fgC(fgC.Row, 3) = True
                fgC(fgC.Row, 4) = 100
                Dim rg As C1.Win.C1FlexGrid.CellRange
                ' Farben in Zeile aufbauen
                rg = fgC.GetCellRange(fgC.Row, 1, fgC.Row, fgC.Cols.Count - 1)
                rg.Style = fgC.Styles("white")
                Call sortiergrid(fgC, 1)
                editieren = True
            End If
        Catch ex As Exception
            TTs.Text = ("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' A minus sign typed in column 4 is replaced with Chr(0) and marked handled, so a negative
    ''' percentage cannot be typed. The key is then recorded by zahl.
    ''' </summary>
    Public Sub fgC_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgC.KeyPressEdit
        Try
            If editieren = True Then
                Try

                    If e.Col = 4 Then
                        If e.KeyChar = "-" Then
                            e.Handled = True
                            e.KeyChar = Chr(0)
                        End If
                    End If

                    Call zahl(inhalt, e.KeyChar)

                Catch ex As Exception
                    TTs.Text = ("Fehler: " & ex.Message)
                End Try
            End If
        Catch ex As Exception
            TTs.Text = ("Fehler: " & ex.Message)
        End Try

    End Sub

    Private Sub fgC_cellleave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgC.LeaveCell
        inhalt = ""
    End Sub

    ''' <summary>
    ''' When the cursor enters column 1, the grid is passed to sortiergrid and a spare empty row is
    ''' kept near the end. With Rows.Count 10, an empty name at row 7 (7 &lt; 8) needs nothing. If
    ''' the empty row is 8 or 9, one row is added. If there is no empty row, no row is added.
    ''' </summary>
    Private Sub fgC_rowcellchange(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgC.RowColChange
        Try
            inhalt = ""
            editieren = False
            If fgC.Col = 1 Then
                Call sortiergrid(fgC, 1)

                For i = 1 To fgC.Rows.Count - 1
                    If fgC(i, 1) = "" Then
                        If i < (fgC.Rows.Count - 2) Then
                            Exit For
                        Else
                            fgC.Rows.Count += 1
                            Exit For
                        End If
                    End If

                Next i
            End If
            editieren = True
        Catch ex As Exception
            TTs.Text = ("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' GuV percentages above 100 are reset to 0: 150 becomes 0, while 80 stays and clears the
    ''' status text. A value that cannot be compared with a number raises an error, which is shown
    ''' in the status text.
    ''' </summary>
    Private Sub fgC_cellchanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgC.CellChanged
        Try

            If editieren = True Then
                If e.Col = 4 Then
                    If fgC(e.Row, 4) > 100 Then
                        fgC(e.Row, 4) = 0

                    Else

                        TTs.Text = ""
                    End If
                End If
            End If
        Catch ex As Exception

            TTs.Text = ("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Restores Enter-as-Tab for the rest of the form and empties the typed-text buffer.
    ''' </summary>
    Private Sub fgC_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgC.LostFocus
        Try

            Me.KeyPreview = True
            inhalt = ""
        Catch ex As Exception
            TTs.Text = ("Fehler: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Turns off KeyPreview so the form's KeyDown does not turn Enter into Tab while the grid has
    ''' focus.
    ''' </summary>
    Private Sub fgC_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgC.GotFocus
        Me.KeyPreview = False
    End Sub

    Private Sub StO_Beschreibung_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.KeyPreview = False
    End Sub

    Private Sub StO_Beschreibung_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.KeyPreview = False
    End Sub
End Class
