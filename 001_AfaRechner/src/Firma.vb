''' <summary>
''' Loads the company list from an Excel file into fgFirma and, depending on the global FirmaAufruf
''' mode, lets the user pick, hide, add or edit a company row before writing the grid back to the
''' same file. A click on a row runs klicken, which either opens or hides that company or copies its
''' columns 1 to 14 into the edit fields. Speichern runs datcheck first and then writes the fields
''' into either the first blank row (Speicherart 1, set by neu) or the clicked row (Speicherart 2,
''' set by klicken). Class-level fields carry state between handlers: aktiveZeile comes from the
''' click, Speicherart from neu or klicken, and datenok from datcheck. The list and the edit fields
''' take turns on screen, with the hidden group box moved down to y=3000.
''' </summary>
Public Class Firma

    ''' <summary>
    ''' These fields are shared across handlers, and klicken reuses i as the selected row.
    ''' Speicherart starts at 0, so a save that neu has not prepared takes the edit path.
    ''' </summary>
    Dim i, j, n, k, zeile, Speicherart, aktiveZeile As Integer
    Dim neueZeile, datenok As Boolean
    Dim tb As TextBox

    Private Sub Firma_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' KeyPreview lets Firma_Keydown see Enter before the focused control does.
        Me.KeyPreview = True

        ' GroupBox1 (edit fields) goes off-screen and GroupBox2 (company list) is shown; neu and
        ' klicken swap them back.
        GroupBox1.Location = New Point(12, 3000)
        GroupBox2.Location = New Point(12, 30)
        ToolTip1.SetToolTip(fgFirma, "Bearbeiten:" & Chr(13) & "Klicken Sie in der Tabelle auf die zu bearbeitende Firma.")
        ToolTip1.SetToolTip(SperrJahr, "Jahresabschluss:" & Chr(13) & Chr(13) & _
                                               "Geben Sie das letzte Jahr an, bis zum dem der Jahresabschluss erfolgt ist" & Chr(13) & _
                                               "und für das keine Änderungen mehr durchgeführt werden dürfen." & Chr(13) & Chr(13) & _
                                               "Wirkung:" & Chr(13) & _
                                               "Alle Datenänderungen für abgeschlossene Zeiträume sind gesperrt" & Chr(13) & _
                                               "Sie können die Sperrung jederzeit an dieser Stelle wieder aufheben.")
        ToolTip1.SetToolTip(GroupBox_FA, "Jahresabschluss:" & Chr(13) & Chr(13) & _
                                               "Geben Sie das letzte Jahr an, bis zum dem der Jahresabschluss erfolgt ist" & Chr(13) & _
                                               "und für das keine Änderungen mehr durchgeführt werden dürfen." & Chr(13) & Chr(13) & _
                                               "Wirkung:" & Chr(13) & _
                                               "Alle Datenänderungen für abgeschlossene Zeiträume sind gesperrt" & Chr(13) & _
                                               "Sie können die Sperrung jederzeit an dieser Stelle wieder aufheben.")
        ToolTip1.SetToolTip(GroupBox3, "Wählen Sie den gültigen Kontenrahmen für das Unternehmen." & Chr(13) & _
                                       "Nach dem Speichern sind Änderungen nicht mehr möglich.")
        ToolTip1.SetToolTip(TabPage4, "Wählen Sie den gültigen Kontenrahmen für das Unternehmen." & Chr(13) & _
                                       "Nach dem Speichern sind Änderungen nicht mehr möglich.")

        TabControl1.SelectedIndex = 0

        ' Modes are 1 new, 0 switch, 2 delete and 3 edit. GroupBox3 holds the chart-of-accounts
        ' choice and is enabled only for a new company, so a saved choice stays fixed.
        If FirmaAufruf = 1 Then
            Me.Text = "Firma - Neu anlegen"
            ToolStripButtonVerwerfen.Visible = False
            ToolStripButtonSpeichern.Visible = False
            GroupBox3.Enabled = True
        ElseIf FirmaAufruf = 0 Then
            Me.Text = "Firma - wechseln"
            ToolStripButtonVerwerfen.Visible = False
            ToolStripButtonSpeichern.Visible = False
            GroupBox3.Enabled = False
        ElseIf FirmaAufruf = 2 Then
            Me.Text = "Firma - löschen"
            ToolStripButtonVerwerfen.Visible = False
            ToolStripButtonSpeichern.Visible = False
            GroupBox3.Enabled = False
        ElseIf FirmaAufruf = 3 Then
            Me.Text = "Firma - bearbeiten"
            ToolStripButtonVerwerfen.Visible = True
            ToolStripButtonSpeichern.Visible = True
            GroupBox3.Enabled = False
        End If
        Try
            ' If an existing company file can't be read, the error is shown and the dialog closes, so
            ' the grid's design-time rows never overwrite it. Without a file, the first company is
            ' entered on the design-time grid.
            fgFirma.LoadGrid(Firma_Speicherort, C1.Win.C1FlexGrid.FileFormatEnum.Excel, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
            ' Only column 1 (name) stays visible. Columns 2 to 14 hold address, flags, lock year
            ' and chart of accounts at width zero.
            fgFirma.Cols(0).Width() = 0
            fgFirma.Cols(1).Width() = 380
            For i = 2 To fgFirma.Cols.Count - 1
                fgFirma.Cols(i).Width() = 0
            Next i
            fgFirma(0, 1) = "Firma"

            fgFirma.Width() = 405
        Catch ex As Exception
            fgFirma.Width() = 405
            If System.IO.File.Exists(Firma_Speicherort) Then
                MsgBox("Die Firmendatei konnte nicht gelesen werden." & Chr(13) & ex.Message, , "Firma")
                Me.Close()
                Exit Sub
            End If
        End Try
        ' In new mode the dialog opens straight onto the empty edit fields.
        If FirmaAufruf = 1 Then neu()
    End Sub

    Private Sub Firma_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter moves focus forward like Tab, and Handled stops the control's own Enter handling.
        If e.KeyCode = Keys.Enter Then
            ProcessTabKey(True)
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click
        ' datcheck sets datenok and may already have closed the form if the user cancelled the
        ' chart-of-accounts prompt.
        datcheck()
        If Not datenok Then Exit Sub
        ToolStrip1.Focus()
        ' An empty lock year is stored as "0", the same value Button1 uses to lift the lock.
        If SperrJahr.Text = "" Then SperrJahr.Value = "0"
        Spjahr = SperrJahr.Text
        ' Only neu sets Speicherart to 1; clicked rows and the initial 0 both go to
        ' speichernBearbeiten.
        If Speicherart = 1 Then
            speichernNeu()
        Else
            speichernBearbeiten()
        End If
        Me.Close()
    End Sub

    Private Sub speichernNeu()
        ' The search starts at row 1 and looks for the first row with an empty name, so blank rows
        ' are reused. With rows 0 to 4 and row 3 blank, zeile=3; if none is blank and Count=5,
        ' then zeile=5 and Count becomes 6.
        neueZeile = True
        For i = 1 To fgFirma.Rows.Count - 1
            If fgFirma.Item(i, 1) = "" Then
                zeile = i
                neueZeile = False
                Exit For
            End If
        Next i

        If neueZeile = True Then
            zeile = fgFirma.Rows.Count
            fgFirma.Rows.Count = fgFirma.Rows.Count + 1
        End If
        ' Columns 1 to 14 use the same layout that klicken reads back.
        fgFirma.Item(zeile, 1) = Bezeichnung.Text
        fgFirma.Item(zeile, 2) = Strasse.Text
        fgFirma.Item(zeile, 3) = PLZ.Text
        fgFirma.Item(zeile, 4) = Ort.Text
        fgFirma.Item(zeile, 5) = Telefon.Text
        fgFirma.Item(zeile, 6) = Fax.Text
        fgFirma.Item(zeile, 7) = Memo.Text
        fgFirma.Item(zeile, 8) = check1.Checked
        fgFirma.Item(zeile, 9) = Check2.Checked
        fgFirma.Item(zeile, 10) = Check3.Checked
        fgFirma.Item(zeile, 11) = check4.Checked
        fgFirma.Item(zeile, 12) = check5.Checked
        fgFirma.Item(zeile, 13) = SperrJahr.Text
        ' If neither radio is checked, column 14 is left as it was, but datcheck already stops a
        ' save in that case.
        If rb1.Checked = True Then
            fgFirma.Item(zeile, 14) = "1"
        ElseIf rb2.Checked = True Then
            fgFirma.Item(zeile, 14) = "2"
        End If


        fgFirma.SaveGrid(Firma_Speicherort, C1.Win.C1FlexGrid.FileFormatEnum.Excel, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)

        ' The new company becomes the active one, identified by its grid row number.
        firmenindex = zeile
        FirmenExistieren = True
        leeren()
        Me.Close()
    End Sub

    Private Sub speichernBearbeiten()
        ' The grid is widened to 50 columns before writing, so column 14 exists even if the loaded
        ' file had fewer columns; the saved file then has 50.
        fgFirma.Cols.Count = 50

        ' aktiveZeile is the row from the last klicken call.
        fgFirma.Item(aktiveZeile, 1) = Bezeichnung.Text
        fgFirma.Item(aktiveZeile, 2) = Strasse.Text
        fgFirma.Item(aktiveZeile, 3) = PLZ.Text
        fgFirma.Item(aktiveZeile, 4) = Ort.Text
        fgFirma.Item(aktiveZeile, 5) = Telefon.Text
        fgFirma.Item(aktiveZeile, 6) = Fax.Text
        fgFirma.Item(aktiveZeile, 7) = Memo.Text
        fgFirma.Item(aktiveZeile, 8) = check1.Checked
        fgFirma.Item(aktiveZeile, 9) = Check2.Checked
        fgFirma.Item(aktiveZeile, 10) = Check3.Checked
        fgFirma.Item(aktiveZeile, 11) = check4.Checked
        fgFirma.Item(aktiveZeile, 12) = check5.Checked
        fgFirma.Item(aktiveZeile, 13) = SperrJahr.Text
        If rb1.Checked = True Then
            fgFirma.Item(aktiveZeile, 14) = "1"
        ElseIf rb2.Checked = True Then
            fgFirma.Item(aktiveZeile, 14) = "2"
        End If

        fgFirma.SaveGrid(Firma_Speicherort, C1.Win.C1FlexGrid.FileFormatEnum.Excel, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
        leeren()
    End Sub


    Private Sub fgFirma_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgFirma.DoubleClick
        ' A single click already does all the work, so a double-click simply runs the same logic
        ' again.
        klicken()
    End Sub

    Private Sub fgFirma_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgFirma.Click
        klicken()
    End Sub

    Private Sub klicken()
        i = fgFirma.Row
        aktiveZeile = fgFirma.Row
        ' A row with an empty name ends the dialog in every mode.
        If fgFirma.Item(i, 1) = "" Then
            MsgBox("Die Firma ist nicht vorhanden. Sie können eine Firma über Datei/Firma neu anlegen", , "OK")
            Me.Close()
            Exit Sub
        End If

        'Bestätigung Löschen
        If FirmaAufruf = 2 Then
            ' Row 1 is protected as the demo company, and the row stored in firmenindex is the
            ' active company.
            If aktiveZeile = 1 Then
                MsgBox("Die erste Firma ist die 'Demo-Firma' und kann nicht gelöscht werden.", , "löschen")
                Exit Sub
            End If
            If firmenindex = aktiveZeile Then
                MsgBox("Die aktive Firma kann nicht gelöscht werden.", , "löschen")
                Exit Sub
            End If
            If fgFirma.Item(aktiveZeile, 1) = "" Then
                MsgBox("Keine Firmendaten vorhanden", , "löschen")
                Exit Sub
            End If
            Dim answer As Object = MsgBox("Wollen Sie die ausgewählte Firma wirklich löschen ?", _
                            vbYesNo, "löschen")
            If answer = vbNo Then
                ' Answering No resets the mode to switch before closing.
                FirmaAufruf = 0
                Me.Close()
            Else
                ' Deleting only hides the row at zero height, and its data stays in the file. Rows
                ' never shift, so other companies' row numbers in firmenindex stay valid.
                fgFirma.Rows.Item(aktiveZeile).Height = 0  '("ausgeblendet")
                fgFirma.SaveGrid(Firma_Speicherort, C1.Win.C1FlexGrid.FileFormatEnum.Excel, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
                Me.Close()
            End If
            Exit Sub
        End If

        'Firma öffnen
        If FirmaAufruf = 0 Then
            ' Switching stores the row number as record 1 of the random-access file LetzteFirma.
            firmenindex = aktiveZeile
            FileOpen(1, LetzteFirma, OpenMode.Random, , , )
            FilePutObject(1, firmenindex, 1)
            FileClose(1)
            Me.Close()
            Exit Sub
        End If

        'Firma bearbeiten
        GroupBox1.Location = New Point(12, 30)
        GroupBox2.Location = New Point(12, 3000)

        ToolStripButtonSpeichern.Visible = True
        ToolStripButtonVerwerfen.Visible = True


        Bezeichnung.Value = fgFirma.Item(i, 1)
        Strasse.Value = fgFirma.Item(i, 2)
        PLZ.Value = fgFirma.Item(i, 3)
        Ort.Value = fgFirma.Item(i, 4)
        Telefon.Value = fgFirma.Item(i, 5)
        Fax.Value = fgFirma.Item(i, 6)
        Memo.Value = fgFirma.Item(i, 7)
        ' The cells saved from Checked are converted back to Boolean on assignment.
        check1.Checked = fgFirma.Item(i, 8)
        Check2.Checked = fgFirma.Item(i, 9)
        Check3.Checked = fgFirma.Item(i, 10)
        check4.Checked = fgFirma.Item(i, 11)
        check5.Checked = fgFirma.Item(i, 12)
        SperrJahr.Value = fgFirma.Item(i, 13)

        ' If column 14 holds neither "1" nor "2", the radio buttons keep their previous state.
        If fgFirma.Item(i, 14) = "1" Then
            rb1.Checked = True
        ElseIf fgFirma.Item(i, 14) = "2" Then
            rb2.Checked = True
        End If

        If fgFirma.Item(i, 1) = "" Then Exit Sub
        ' Speicherart 2 sends the next save to speichernBearbeiten, which writes to aktiveZeile.
        Speicherart = 2
    End Sub

    ''' <summary>
    ''' Resets every edit field, including both radio buttons, so no value from a previous row
    ''' carries over.
    ''' </summary>
    Private Sub leeren()
        Bezeichnung.Value = ""
        Strasse.Value = ""
        PLZ.Value = ""
        Ort.Value = ""
        Telefon.Value = ""
        Fax.Value = ""
        Memo.Value = ""
        SperrJahr.Value = ""
        check1.Checked = False
        Check2.Checked = False
        Check3.Checked = False
        check4.Checked = False
        check5.Checked = False
        rb1.Checked = False
        rb2.Checked = False
    End Sub

    Private Sub ToolStripButtonNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        neu()
    End Sub

    Private Sub neu()
        ' Shows the empty edit fields and routes the next save to speichernNeu.
        GroupBox1.Location = New Point(12, 30)
        GroupBox2.Location = New Point(12, 3000)

        ToolStripButtonSpeichern.Visible = True
        ToolStripButtonVerwerfen.Visible = True

        Call leeren()
        Speicherart = 1
    End Sub

    Private Sub ToolStripButtonVerwerfen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonVerwerfen.Click
        Me.Close()
    End Sub


    Private Sub datcheck()
        ' The name is checked first, and a missing name returns at once with the field and hint
        ' marked. The chart-of-accounts check runs only after a name is present.
        datenok = True

        If Bezeichnung.Text = "" Then
            TTs.BackColor = Color.FromArgb(255, 160, 122)
            TTs.Text = "Geben Sie den Firmennamen ein"
            Bezeichnung.BackColor = Color.FromArgb(255, 160, 122)
            Bezeichnung.Focus()
            datenok = False
            Exit Sub
        Else
            Bezeichnung.BackColor = Color.Empty
        End If

        If rb1.Checked = False And rb2.Checked = False Then
            datenok = False
            Dim answer As Object = MsgBox("Sie müssen zunächst einen Konterahmen auswählen", _
                            vbOKCancel, "Kontenrahmen")
            ' Cancel closes the form without saving; OK switches to tab 1, where the
            ' chart-of-accounts choice sits.
            If answer = vbCancel Then
                Me.Close()
            ElseIf answer = vbOK Then
                TabControl1.SelectedIndex = 1
            End If
        End If

        ' The hint is cleared only once the name check has passed.
        TTs.Text = ""
        TTs.BackColor = Color.Empty
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A lock year of 0 lifts the lock on closed periods that the tooltip describes.
        SperrJahr.Text = "0"     'Jahr auf 0 setzen 
    End Sub

End Class
