' Handles editing, saving and opening of the leasing residual-value inputs. The focus handlers
' record a control's value on entry and compare it on exit; a difference sets the shared dirty
' flag datenänderung and calls ausblenden to hide results. speichern and speichernunter first copy
' the inputs into column 2 of EG through Eingabedaten, then write EG as the .LRW file along with
' three comma-text companion files built from the same directory and base name. öffnen reads these
' back using the same row layout and then clears datenänderung, while the closing handler prompts
' before unsaved changes are lost. Enddat derives the date of the last instalment from the start
' date, the number of instalments and the chosen period.
Partial Public Class Leasing_Restwert
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stores the text present on entry in wertalt so the Leave and LostFocus handlers can detect
    ''' an edit; any exception is swallowed, and wertalt then keeps its previous value.
    ''' </summary>
    Private Sub TextBox_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ratenzahl.GotFocus, EffzivorSteu.GotFocus, Sz.GotFocus, AK.GotFocus
        Try
            tb = sender
            wertalt = tb.Text
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' wertalt is set only by TextBox_gotfocus, whose Handles list covers the four numeric fields,
    ''' so here it holds the text recorded at the last entry into one of those.
    ''' </summary>
    Private Sub TextBox_Leave_Datum(ByVal sender As Object, ByVal e As System.EventArgs) Handles RW_Datum.Leave, Leasing_Datum.Leave, Sz_Datum.Leave, AK_Datum.Leave
        Try
            tb = sender
            If wertalt <> tb.Text Then
                datenänderung = True
                ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = ("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The first instalment falls on Leasing_Datum itself, hence Ratenzahl - 1. The step per
    ''' instalment is SelectedIndex + 1 months: 12 instalments at index 0 end 11 months after the
    ''' start, and at index 2 they end 33 months after it.
    ''' </summary>
    Private Sub Enddat()
        ' An empty text is forced to 0, so the > 0 test below skips the calculation rather than
        ' using a blank count.
        If Ratenzahl.Text = "" Then
            Ratenzahl.Value = 0
        End If
        If IsDate(Leasing_Datum.Value) And Ratenzahl.Value > 0 Then
            Datum_letzteRate.Value = DateAdd(DateInterval.Month, (Ratenzahl.Value - 1) * (combo2.SelectedIndex + 1), Leasing_Datum.Value)
            ' When check3 is ticked, the residual-value date follows the last instalment date
            ' instead of being entered separately.
            If check3.Checked Then
                RW_Datum.Value = Datum_letzteRate.Value
            End If
        End If
    End Sub
    ''' <summary>
    ''' Each control is wired to both LostFocus and Leave, so Enddat can run twice per focus change;
    ''' with unchanged inputs it produces the same dates both times.
    ''' </summary>
    Private Sub Enddatum_Ändern(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo2.LostFocus, combo2.Leave, Leasing_Datum.LostFocus, Leasing_Datum.Leave, Ratenzahl.LostFocus, Ratenzahl.Leave
        Enddat()
    End Sub

    Private Sub TextBox_lostfocus_Datum(ByVal sender As Object, ByVal e As System.EventArgs) Handles RW_Datum.LostFocus, Leasing_Datum.LostFocus, Sz_Datum.LostFocus, AK_Datum.LostFocus
        Try
            tb = sender
            ' An empty date text is replaced by 0 before the comparison, so clearing a field
            ' counts as a change whenever wertalt was not empty.
            If tb.Text = "" Then
                tb.Text = 0
            End If
            If wertalt <> tb.Text Then
                datenänderung = True
                ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = ("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Records the index on entry in comboindexalt for combo_leave; leaving combo2 also triggers
    ''' Enddat through Enddatum_Ändern.
    ''' </summary>
    Private Sub combo_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo2.GotFocus, Combo1.GotFocus
        tk = sender
        comboindexalt = tk.SelectedIndex
    End Sub
    Private Sub combo_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo2.Leave, Combo1.Leave
        Try
            tk = sender
            If tk.SelectedIndex <> comboindexalt Then
                datenänderung = True
                ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = ("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Only check1 takes part in this change tracking; other check boxes and radio buttons do not
    ''' set datenänderung through these handlers.
    ''' </summary>
    Private Sub checkbox_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles check1.GotFocus
        Try
            tc = sender
            checkindexalt = tc.Checked
        Catch ex As Exception
            TTs.Text = ("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub checkbox_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles check1.Leave
        Try
            tc = sender
            If tc.Checked <> checkindexalt Then
                datenänderung = True
                ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = ("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub tabA_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabA.Click
        Try
            KeyPreview = True
            ' On the third tab, whose icon öffnen ties to whether Notiz has text, KeyPreview is
            ' off, so keystrokes go to the focused control without the form seeing them first.
            If TabA.SelectedIndex = 2 Then
                KeyPreview = False
            End If
            ' On the second tab, the selection of each tax grid collapses to cell 0,0.
            If TabA.SelectedIndex = 1 Then
                Me.fgGewSt.Select(0, 0, 0, 0)
                Me.fgEst.Select(0, 0, 0, 0)
                Me.fgKöst.Select(0, 0, 0, 0)
            End If
        Catch ex As Exception
            TTs.Text = ("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub tabA_change(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabA.Deselected
        TTs.Text = ""
        ' Assigning Nothing gives Color.Empty, which returns the status label to its default
        ' background after the red error colour set by öffnen.
        TTs.BackColor = Nothing
    End Sub
    Private Sub Form1_formclosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Moving focus off the current input first lets its Leave handler record a pending
            ' edit before datenänderung is read.
            ToolStrip1.Focus()
            Dim meldung As Object
            If datenänderung = True Then
                meldung = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & Chr(13) & _
                                     "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & Chr(13) & Chr(13) & "Möchten Sie nun speichern ?", MsgBoxStyle.YesNoCancel, "Speichern")
                If meldung = MsgBoxResult.Cancel Then
                    e.Cancel = True
                ElseIf meldung = MsgBoxResult.No Then
                    ' With the flag cleared, any further closing pass skips the prompt.
                    datenänderung = False : Me.Close()
                ElseIf meldung = MsgBoxResult.Yes Then
                    ' With no file name, speichern goes through the save dialog; cancelling it
                    ' leaves datenänderung True, and the check below then keeps the form open.
                    speichern()
                    ' A failed or cancelled save cancels the close and keeps the form open.
                    If datok = False OrElse datenänderung = True Then e.Cancel = True : Exit Sub
                    datenänderung = False : Me.Close()
                End If
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Asks only Yes/No. A successful save clears the flag, and No just drops the changes.
    ''' </summary>
    Private Sub Änderungscheck()
        Try
            ' As in the closing handler, focus is moved first so a pending edit is recorded before
            ' the check.
            ToolStrip1.Focus()
            If datenänderung = True Then
                Dim meldung As Object
                meldung = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & Chr(13) & _
                                 "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & Chr(13) & Chr(13) & "Möchten Sie nun speichern ?", MsgBoxStyle.YesNo, "Speichern")
                If meldung = MsgBoxResult.No Then datenänderung = False : Exit Sub
                If meldung = MsgBoxResult.Yes Then
                    speichern()
                    ' Unlike the closing handler, there is no cancel path: a failed save returns
                    ' with datenänderung still set, and nothing is reported to the caller.
                    If datok = False Or datenänderung = True Then Exit Sub
                    datenänderung = False
                End If
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub speichernunter()
        Try
            ' Focus moves off the current input so its Leave handlers run before Eingabedaten
            ' reads the controls.
            TabA.Focus()
            Eingabedaten()

            SaveFileDialog1.Filter = "(*.LRW)|*.LRW"
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

                ' EG is written in the grid's Excel format under the .LRW name; öffnen reads it
                ' back with the same format and flags.
                Me.EG.SaveGrid(SaveFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.Excel, C1.Win.C1FlexGrid.FileFlags.VisibleOnly)
                Dateiname = SaveFileDialog1.FileName

                Dim str_name1, str_name2 As String
                Dim VZ_GewSt As String
                Dim PFAD As String = System.IO.Path.GetDirectoryName(SaveFileDialog1.FileName)
                Dim DateinameOhneErweiterung As String = System.IO.Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName)
                ' The companion names carry no extension. For example, C:\Daten\Vertrag.LRW gives
                ' C:\Daten\Leasing_GewStD_Vertrag, Leasing_EstD_Vertrag and Leasing_KöstD_Vertrag,
                ' and öffnen rebuilds the same three names.
                VZ_GewSt = PFAD & "\" & "Leasing_GewStD_" & DateinameOhneErweiterung
                str_name1 = PFAD & "\" & "Leasing_EstD_" & DateinameOhneErweiterung
                str_name2 = PFAD & "\" & "Leasing_KöstD_" & DateinameOhneErweiterung
                Me.fgGewSt.SaveGrid(VZ_GewSt, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.VisibleOnly, System.Text.Encoding.Default)
                Me.fgEst.SaveGrid(str_name1, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.VisibleOnly, System.Text.Encoding.Default)
                Me.fgKöst.SaveGrid(str_name2, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.VisibleOnly, System.Text.Encoding.Default)

                Me.Text = "Leasing - Restwert " & Programmname & "     " & Dateiname
                TTs.Text = Dateiname
                datenänderung = False
                abbruch = False
            Else
                ' When the dialog is cancelled, nothing is written and datenänderung keeps its
                ' value; abbruch records the cancellation.
                abbruch = True
            End If

        Catch ex As Exception
            TTs.Text = ("Fehler: " & ex.Message)
        End Try

    End Sub
    Private Sub speichern()
        Try
            ' Reuses the last opened or saved path; with none set, the call falls through to
            ' speichernunter and its dialog.
            If Dateiname <> "" Then
                Eingabedaten()
                SaveFileDialog1.FileName = Dateiname
                Me.EG.SaveGrid(SaveFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.Excel, C1.Win.C1FlexGrid.FileFlags.VisibleOnly)
                Dim str_name1, str_name2 As String
                Dim VZ_GewSt As String
                Dim PFAD As String = System.IO.Path.GetDirectoryName(SaveFileDialog1.FileName)
                Dim DateinameOhneErweiterung As String = System.IO.Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName)
                VZ_GewSt = PFAD & "\" & "Leasing_GewStD_" & DateinameOhneErweiterung
                str_name1 = PFAD & "\" & "Leasing_EstD_" & DateinameOhneErweiterung
                str_name2 = PFAD & "\" & "Leasing_KöstD_" & DateinameOhneErweiterung
                Me.fgGewSt.SaveGrid(VZ_GewSt, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.VisibleOnly, System.Text.Encoding.Default)
                Me.fgEst.SaveGrid(str_name1, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.VisibleOnly, System.Text.Encoding.Default)
                Me.fgKöst.SaveGrid(str_name2, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.VisibleOnly, System.Text.Encoding.Default)
                ' The window title and status text are not changed here, since they already show
                ' Dateiname from the earlier save or open.
                datenänderung = False
            Else
                ' Clearing the name opens the dialog without a suggested file.
                SaveFileDialog1.FileName = ""
                speichernunter()
            End If
        Catch ex As Exception
            TTs.Text = ("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each row number here must match its counterpart in öffnen. Row 19 is not written, and
    ''' booleans and combo indexes are stored as plain values that öffnen converts back on load.
    ''' </summary>
    Private Sub Eingabedaten()
        Try
            EG(1, 2) = AK.Value 'Anschaffungskosten
            EG(2, 2) = AK_Datum.Text 'AK_Datum
            EG(3, 2) = Sz.Value  'Sonderzahlung
            EG(4, 2) = Sz_Datum.Text 'Sz_Datum
            EG(5, 2) = EffzivorSteu.Value 'Effektiver Zinssatz
            EG(6, 2) = Leasing_Datum.Text 'Leasing_Datum
            EG(7, 2) = combo2.SelectedIndex  'Zeitraum
            EG(8, 2) = Ratenzahl.Value   'Anzahl der Raten
            EG(9, 2) = Leasingrate.Value 'Leasingrate nach hoch
            EG(10, 2) = RW_Datum.Text    'Datum / Zeitpunkt der Berechung RW-Zeit
            EG(11, 2) = Combo1.SelectedIndex 'Betrachtungszeitraum
            EG(12, 2) = check1.Checked   'Berechnung bis wann?

            EG(13, 2) = rb1.Checked  'Berechnung bis wann?
            EG(14, 2) = rb2.Checked  'Berechnung bis wann?
            EG(15, 2) = rb3.Checked  'Berechnung bis wann?
            EG(16, 2) = rb4.Checked  'Berechnung bis wann?
            EG(17, 2) = rb5.Checked  'Berechnung bis wann?
            EG(18, 2) = rb6.Checked  'Berechnung bis wann?
            EG(20, 2) = Notiz.Value
            EG(21, 2) = rb7.Checked
            EG(22, 2) = rb8.Checked
            EG(23, 2) = Check2.Checked
            ' Rows 21 to 24 are written after Notiz, in the same order öffnen reads them.
            EG(24, 2) = check3.Checked
        Catch ex As Exception
            TTs.Text = ("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Hides both result boxes and disables printing and the PDF and Excel exports, so results from
    ''' the previous inputs cannot be output after a change.
    ''' </summary>
    Private Sub ausblenden()
        Try
            ErgBox.Visible = False
            ErgBox2.Visible = False
            p.Enabled = False
            DruckenToolStripMenuItem.Enabled = False
            PDF_Export.Enabled = False
            ToolStripExcel.Enabled = False

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub öffnen()
        Try
            KeyPreview = True
            OpenFileDialog1.Filter = "(*.LRW)|*.LRW"
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim dateityp
                dateityp = OpenFileDialog1.FileName
                ' Takes the last four characters of the path; for example, C:\Daten\Vertrag.lrw
                ' yields .lrw, which passes once upper-cased, while a shorter extension fails the
                ' test.
                dateityp = Mid(dateityp, Len(dateityp) - 3, 4)
                If UCase(dateityp) <> ".LRW" Then
                    TTs.Text = "Kein zulässiger Dateityp. Nur Dateien mit der Endung .LRW sind zulässig."
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    Exit Sub
                End If
                TTs.BackColor = Nothing

                EG.LoadGrid(OpenFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.Excel, C1.Win.C1FlexGrid.FileFlags.VisibleOnly)
                Dateiname = OpenFileDialog1.FileName
                Me.Text = "Leasing - Restwert " & Programmname & "     " & Dateiname
                TTs.Text = Dateiname
                ' The first tab is selected before the inputs are filled from EG.
                TabA.SelectedIndex = 0

                AK.Value = EG(1, 2)
                AK_Datum.Text = EG(2, 2)
                Sz.Value = EG(3, 2)
                Sz_Datum.Text = EG(4, 2)
                EffzivorSteu.Value = EG(5, 2)
                Leasing_Datum.Text = EG(6, 2)
                ' CByte restores the stored index and fails for values outside 0 to 255, which the
                ' outer Catch reports in the status line.
                combo2.SelectedIndex = CByte(EG(7, 2))
                Ratenzahl.Value = EG(8, 2)
                Leasingrate.Value = EG(9, 2)
                Combo1.SelectedIndex = CByte(EG(11, 2))
                check1.Checked = EG(12, 2)
                rb1.Checked = EG(13, 2)
                rb2.Checked = EG(14, 2)
                rb3.Checked = EG(15, 2)
                rb4.Checked = EG(16, 2)
                rb5.Checked = EG(17, 2)
                rb6.Checked = EG(18, 2)
                Notiz.Value = EG(20, 2)
                rb7.Checked = EG(21, 2)
                rb8.Checked = EG(22, 2)
                Check2.Checked = EG(23, 2)
                check3.Checked = EG(24, 2)
                ' When check3 is ticked, RW_Datum is not read from the file, because Enddat
                ' further down sets it to the last instalment date.
                If check3.Checked = False Then
                    RW_Datum.Text = EG(10, 2)
                End If
                Call Monatsletzter()

                ' The flag is cleared because the assignments above change values without going
                ' through the focus handlers that compare old and new values.
                datenänderung = False
                Dim str_name1, str_name2 As String
                Dim VZ_GewSt As String
                Dim PFAD As String = System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName)
                Dim DateinameOhneErweiterung As String = System.IO.Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)
                VZ_GewSt = PFAD & "\" & "Leasing_GewStD_" & DateinameOhneErweiterung
                str_name1 = PFAD & "\" & "Leasing_EstD_" & DateinameOhneErweiterung
                str_name2 = PFAD & "\" & "Leasing_KöstD_" & DateinameOhneErweiterung

                ' A missing companion file is reported, and the steps below still run.
                Try
                    Me.fgGewSt.LoadGrid(VZ_GewSt, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.VisibleOnly, System.Text.Encoding.Default)
                    Me.fgEst.LoadGrid(str_name1, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.VisibleOnly, System.Text.Encoding.Default)
                    Me.fgKöst.LoadGrid(str_name2, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.VisibleOnly, System.Text.Encoding.Default)
                Catch ex As Exception
                    TTs.Text = ("Fehler: " & ex.Message)
                End Try

                ' Enddat runs after all inputs are restored, so it uses the loaded start date,
                ' period and instalment count.
                Call Enddat()
                ' The third tab shows icon 0 only when the loaded note has text.
                If Notiz.Text <> "" Then
                    TabA.TabPages(2).ImageIndex = 0
                Else
                    TabA.TabPages(2).ImageIndex = -1
                End If
            End If
        Catch ex As Exception
            TTs.Text = ("Fehler: " & ex.Message)
        End Try
        ' KeyPreview is reset here as well, so it is on even after an error or a cancelled dialog.
        KeyPreview = True
    End Sub
    Private Sub leeren()
        Try
            EG.Focus()
            TabA.SelectedIndex = 0
            Call ausblenden()

            Me.Text = "Leasing - Restwert " & Programmname
            datenänderung = False
            Dateiname = ""


            ' Resets every input to its starting value: zero amounts, today's dates, first period,
            ' empty note, and check3 ticked so the residual date follows the last instalment.
            AK.Value = 0
            AK_Datum.Value = Today
            Sz.Value = 0
            Sz_Datum.Value = Today
            EffzivorSteu.Value = 0
            Leasing_Datum.Value = Today
            combo2.SelectedIndex = 0
            Ratenzahl.Value = 0
            Leasingrate.Value = 0
            RW_Datum.Value = Today
            ' The default viewing period comes from cell 1,1 of fgVW rather than a fixed index.
            Combo1.SelectedIndex = fgVW(1, 1)
            check1.Checked = False
            Notiz.Value = ""
            Datum_letzteRate.Value = Today
            check3.Checked = True
            rb1.Checked = True
            rb5.Checked = True
            rb7.Checked = True
            Check2.Checked = False

            ' Each tax grid loads in its own Try, so one unreadable default file leaves the other
            ' two grids to load; failures are silently ignored.
            Try
                fgGewSt.LoadGrid(dateiVerwaltung_SteuernGewsT, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.VisibleOnly, System.Text.Encoding.Default)
            Catch
            End Try
            Try
                fgEst.LoadGrid(dateiVerwaltung_SteuernEst, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.VisibleOnly, System.Text.Encoding.Default)
            Catch
            End Try
            Try
                fgKöst.LoadGrid(dateiVerwaltung_SteuernKöst, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.VisibleOnly, System.Text.Encoding.Default)
            Catch
            End Try
            Me.fgGewSt.Select(0, 0, 0, 0)
            Me.fgEst.Select(0, 0, 0, 0)
            Me.fgKöst.Select(0, 0, 0, 0)

            ' Both tab icons are cleared to match the empty note and the reset inputs.
            TabA.TabPages(1).ImageIndex = -1
            TabA.TabPages(2).ImageIndex = -1
            check1.Visible = False
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub


    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Saves to the current file and opens the dialog only when no file name is set yet.
    ''' </summary>
    Private Sub SpeichernUnterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        Me.TabA.Focus()
        speichern()
    End Sub

    ''' <summary>
    ''' Always opens the dialog, even when a file name is already set.
    ''' </summary>
    Private Sub SpeichernUnterToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem1.Click
        speichernunter()
    End Sub

    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        öffnen()
        ' Runs even when the open dialog was cancelled, so results are hidden in every case.
        ausblenden()
    End Sub

End Class
