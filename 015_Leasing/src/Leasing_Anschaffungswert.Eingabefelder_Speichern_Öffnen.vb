' Tracks whether the user changed any input on the leasing form and handles saving and opening
' that input as .LRA files. Each watched control records its value on focus in a shared field
' (wertalt, comboindexalt or checkindexalt). On losing focus it compares against that value, and a
' difference sets datenänderung and calls ausblenden to hide the results. Saving first copies
' every input into column 2 of EG via Eingabedaten, writes EG as the .LRA file and writes three
' grids as comma-separated text files next to it. Opening reads the same rows back into the
' controls and then recomputes the last-rate date. Closing the form or calling Änderungscheck asks
' the user to save while datenänderung is set.
Partial Public Class Leasing_Anschaffungswert
    Inherits System.Windows.Forms.Form



    'Prüfen

    ' Ereignis 'leave' und 'gotfocus' von Textboxen
    Private Sub TextBox_lostfocus_Zahl(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles Leasingrate.LostFocus, Sz.LostFocus, EffzivorSteu.LostFocus, Ratenzahl.LostFocus, restwert.LostFocus
        ' Empty numeric fields become 0 so CDbl below does not throw. The comparison is numeric,
        ' so retyping "5" as "05" gives 5 both times and is not counted as a change.
        Try
            tb = sender
            If tb.Text = "" Then
                tb.Text = 0
            End If
            ' A note reading exactly "0" is emptied whenever one of these numeric fields loses
            ' focus.
            If Notiz.Text = "0" Then
                Notiz.Text = ""
            End If

            ' wertalt is the text captured by TextBox_gotfocus, so this relies on GotFocus having
            ' fired for the same control before LostFocus.
            If CDbl(wertalt) <> CDbl(tb.Text) Then
                datenänderung = True
                ausblenden()
            End If
        Catch ex As Exception
            ' Errors are shown in the TTs text rather than in a dialog, so a bad entry does not
            ' interrupt typing.
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    Private Sub TextBox_gotfocus(ByVal sender As Object, _
   ByVal e As System.EventArgs) Handles Leasingrate.GotFocus, Sz.GotFocus, EffzivorSteu.GotFocus, Ratenzahl.GotFocus, restwert.GotFocus
        Try
            tb = sender
            ' wertalt is shared by all watched fields and holds only the value of the field that
            ' last received focus.
            wertalt = tb.Text
        Catch
        End Try
    End Sub

    ' Datumskontrolle
    ' Ereignis 'leave' und 'gotfocus' von DateTextBoxen
    Private Sub TextBox_Leave_Datum(ByVal sender As Object, _
   ByVal e As System.EventArgs) Handles RW_Datum.Leave, Leasing_Datum.Leave, Sz_Datum.Leave, AK_Datum.Leave
        Try
            tb = sender

            ' Date fields are compared as plain strings, so any textual difference counts as a
            ' change.
            If wertalt <> tb.Text Then
                datenänderung = True
                ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Computes the date of the last rate as Leasing_Datum plus (Ratenzahl - 1) times (combo2 index
    ''' + 1) months. Example: 36 rates with combo2 index 2 add 35 * 3 = 105 months. With 0 rates
    ''' nothing is changed.
    ''' </summary>
    Private Sub Enddat()
        ' An empty rate field is reset to 0 so the comparison below works on a defined value.
        If Ratenzahl.Text = "" Then Ratenzahl.Value = 0
        If IsDate(Leasing_Datum.Value) And Ratenzahl.Value > 0 Then
            Datum_letzteRate.Value = DateAdd(DateInterval.Month, (Ratenzahl.Value - 1) * (combo2.SelectedIndex + 1), Leasing_Datum.Value)

            ' When check3 is set, the residual-value date follows the last-rate date instead of
            ' being entered by hand.
            If check3.Checked = True Then
                RW_Datum.Value = Datum_letzteRate.Value
            End If

        End If
    End Sub
    ''' <summary>
    ''' Bound to both LostFocus and Leave of the rate count, start date and combo2, so Enddat can
    ''' run twice per focus change; it gives the same result each time.
    ''' </summary>
    Private Sub Enddatum_Ändern(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles Ratenzahl.LostFocus, Leasing_Datum.LostFocus, combo2.LostFocus, combo2.Leave, Ratenzahl.Leave, Leasing_Datum.Leave
        Enddat()
    End Sub
    Private Sub TextBox_lostfocus_Datum(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles RW_Datum.LostFocus, Leasing_Datum.LostFocus, Sz_Datum.LostFocus, AK_Datum.LostFocus
        Try
            tb = sender
            If tb.Text = "" Then
                tb.Text = 0
            End If

            If wertalt <> tb.Text Then
                datenänderung = True
                ausblenden()
            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ' Ereignis 'leave' und 'gotfocus' von Combo-Feldern und Checkboxen
    Private Sub combo_gotfocus(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles Combo1.GotFocus, combo2.GotFocus
        ' Stores the index at focus time for combo_leave to compare against.
        tk = sender
        comboindexalt = tk.SelectedIndex
    End Sub
    Private Sub combo_leave(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles Combo1.Leave, combo2.Leave
        Try
            tk = sender
            ' Only a different SelectedIndex counts, so reselecting the same entry leaves
            ' datenänderung untouched.
            If tk.SelectedIndex <> comboindexalt Then
                datenänderung = True
                ausblenden()
            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub checkbox_gotfocus(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles check1.GotFocus
        Try
            tc = sender
            ' Same pattern as the combos, but only check1 is watched.
            checkindexalt = tc.Checked
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    Private Sub checkbox_leave(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles check1.Leave
        Try
            tc = sender
            If tc.Checked <> checkindexalt Then
                datenänderung = True
                ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub


    'Ein- / Ausblenden der Ergebnisse
    Private Sub tabA_click(ByVal sender As Object, _
   ByVal e As System.EventArgs) Handles TabA.Click
        Try
            ' KeyPreview is on by default. On the tab at index 2, whose icon öffnen sets from
            ' Notiz, it is switched off so keystrokes reach the control directly.
            KeyPreview = True
            If TabA.SelectedIndex = 2 Then
                KeyPreview = False
                Exit Sub
            End If
            If TabA.SelectedIndex = 1 Then
                ' On the second tab, each of the three grids has its selection reduced to cell (0,
                ' 0).
                fgGewSt.Select(0, 0, 0, 0)
                fgEst.Select(0, 0, 0, 0)
                fgKöst.Select(0, 0, 0, 0)
            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub tabA_change(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabA.Deselected
        ' Leaving any tab clears the status text and its colour, including the error colour set by
        ' öffnen.
        TTs.Text = ""
        TTs.BackColor = Drawing.Color.Empty
    End Sub

    Private Sub Form1_formclosing(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Moving focus to the toolbar first fires LostFocus/Leave on the control being edited,
            ' so its last change is reflected in datenänderung before the test.
            ToolStrip1.Focus()
            If datenänderung = True Then
                Dim dr3 As Object
                dr3 = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & vbCr & _
                                         "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & vbCr & vbCr & _
                                         "Möchten Sie nun speichern ?", MsgBoxStyle.YesNoCancel, "Speichern")
                ' Cancel keeps the form open with the changes still pending.
                If dr3 = MsgBoxResult.Cancel Then
                    e.Cancel = True
                ElseIf dr3 = MsgBoxResult.No Then
                    ' The flag is cleared first so the prompt is not shown again while the form
                    ' closes.
                    datenänderung = False
                    Me.Close()
                ElseIf dr3 = MsgBoxResult.Yes Then
                    speichern()
                    ' If saving did not succeed, datenänderung is still set and closing is
                    ' cancelled.
                    If datenänderung = True Then
                        e.Cancel = True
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

    Private Sub Änderungscheck()
        Try
            ' Same focus move as in Form1_formclosing, so a pending edit is registered before the
            ' prompt. Only Yes/No is offered here; there is no cancel.
            ToolStrip1.Focus()
            If datenänderung = True Then
                Dim dr3 As Object
                dr3 = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & vbCr & _
                          "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & vbCr & vbCr & _
                          "Möchten Sie nun speichern ?", MsgBoxStyle.YesNo, "Speichern")
                ' No discards the changes without closing. Yes saves.
                If dr3 = MsgBoxResult.No Then
                    datenänderung = False
                ElseIf dr3 = MsgBoxResult.Yes Then
                    ' speichern clears datenänderung only when the file was written; the caller
                    ' goes on to clear the form only then.
                    speichern()
                End If
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub


    Private Sub speichernunter()

        Try
            ' Taking focus away from the inputs runs their leave handlers before the values are
            ' collected.
            Me.TabA.Focus()
            ' EG must receive the current inputs before it is written.
            Eingabedaten()

            SaveFileDialog1.Filter = "(*.LRA)|*.LRA"

            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' EG is written in Excel format under the chosen .LRA name, and that name becomes
                ' Dateiname for later plain saves.
                EG.SaveGrid(SaveFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.Excel, C1.Win.C1FlexGrid.FileFlags.VisibleOnly)
                Dateiname = SaveFileDialog1.FileName

                Dim GewStC, EstC, KöstC, pfad, dateiname2 As String

                pfad = System.IO.Path.GetDirectoryName(SaveFileDialog1.FileName)
                dateiname2 = System.IO.Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName)
                ' The grid files sit beside the .LRA file without an extension. Example:
                ' "C:\daten\Vertrag.LRA" yields "C:\daten\Leasing_GewStC_Vertrag", and likewise
                ' for EstC and KöstC.
                GewStC = pfad & "\Leasing_GewStC_" & dateiname2
                EstC = pfad & "\Leasing_EstC_" & dateiname2
                KöstC = pfad & "\Leasing_KöstC_" & dateiname2

                fgGewSt.SaveGrid(GewStC, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.VisibleOnly, System.Text.Encoding.Default)
                fgEst.SaveGrid(EstC, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.VisibleOnly, System.Text.Encoding.Default)
                fgKöst.SaveGrid(KöstC, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.VisibleOnly, System.Text.Encoding.Default)

                Me.Text = "Leasing - Anschaffungswert " & Programmname & "     " & Dateiname
                TTs.Text = Dateiname

                ' Reached only if all four writes succeeded; an exception skips it and leaves the
                ' changes marked as pending.
                datenänderung = False
                abbruch = False
            Else
                ' abbruch records whether the dialog was cancelled, so that callers can tell a
                ' cancelled save from a completed one.
                abbruch = True
            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub speichern()
        ' Sicherungsdaten werden einbezogen 

        Try
            ' With a known file the same four files are overwritten without a dialog; otherwise
            ' the save-as path is taken.
            If Dateiname <> "" Then
                Eingabedaten()

                SaveFileDialog1.FileName = Dateiname
                EG.SaveGrid(SaveFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.Excel, C1.Win.C1FlexGrid.FileFlags.VisibleOnly)

                Dim GewStC, EstC, KöstC, pfad, dateiname2 As String

                pfad = System.IO.Path.GetDirectoryName(SaveFileDialog1.FileName)
                dateiname2 = System.IO.Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName)
                GewStC = pfad & "\Leasing_GewStC_" & dateiname2
                EstC = pfad & "\Leasing_EstC_" & dateiname2
                KöstC = pfad & "\Leasing_KöstC_" & dateiname2

                fgGewSt.SaveGrid(GewStC, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.VisibleOnly, System.Text.Encoding.Default)
                fgEst.SaveGrid(EstC, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.VisibleOnly, System.Text.Encoding.Default)
                fgKöst.SaveGrid(KöstC, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.VisibleOnly, System.Text.Encoding.Default)

                datenänderung = False
            Else
                ' Clearing the dialog's name keeps an earlier name from being offered as the
                ' default.
                SaveFileDialog1.FileName = ""
                speichernunter()
            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Writes each input into a fixed row of column 2 of EG. Row 19 is not written. öffnen reads
    ''' the same rows, so the two lists must be kept in step when a field is added or moved. Check
    ''' states are stored as booleans and combo boxes as their SelectedIndex.
    ''' </summary>
    Private Sub Eingabedaten()
        Try
            EG(1, 2) = Leasingrate.Value
            EG(2, 2) = AK_Datum.Text
            EG(3, 2) = Sz.Value
            EG(4, 2) = Sz_Datum.Text
            EG(5, 2) = EffzivorSteu.Value
            EG(6, 2) = Leasing_Datum.Text
            EG(7, 2) = combo2.SelectedIndex
            EG(8, 2) = Ratenzahl.Value
            EG(9, 2) = restwert.Value
            EG(10, 2) = RW_Datum.Text
            EG(11, 2) = Combo1.SelectedIndex
            EG(12, 2) = check1.Checked
            EG(13, 2) = rb1.Checked
            EG(14, 2) = rb2.Checked
            EG(15, 2) = rb3.Checked
            EG(16, 2) = rb4.Checked
            EG(17, 2) = rb5.Checked
            EG(18, 2) = rb6.Checked
            EG(20, 2) = Notiz.Value
            EG(21, 2) = rb7.Checked
            EG(22, 2) = rb8.Checked
            EG(23, 2) = Check2.Checked
            EG(24, 2) = check3.Checked
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Any detected input change hides both result boxes and disables printing, PDF, Excel export
    ''' and p, which then stay off until code elsewhere re-enables them.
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
            Me.KeyPreview = True
            OpenFileDialog1.Filter = "(*.LRA)|*.LRA"
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim datei
                datei = OpenFileDialog1.FileName
                ' Compares the last four characters with ".LRA", regardless of case. Example:
                ' "x.LRA" has length 5, so Mid starts at 2 and returns ".LRA". A name ending in
                ' ".lra" is accepted too.
                datei = Mid(datei, Len(datei) - 3, 4)

                ' A wrong extension only sets an orange status message; nothing is loaded.
                If UCase(datei) <> ".LRA" Then
                    TTs.Text = "Kein zulässiger Dateityp. Nur Dateien mit der Endung .LRA sind zulässig."
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                Else
                    TTs.BackColor = System.Drawing.Color.Empty
                    ' EG is loaded first; each control below then takes its value from the same
                    ' row Eingabedaten wrote.
                    EG.LoadGrid(OpenFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.Excel, C1.Win.C1FlexGrid.FileFlags.VisibleOnly)
                    Dateiname = OpenFileDialog1.FileName
                    Me.Text = "Leasing - Anschaffungswert " & Programmname & "     " & Dateiname
                    TTs.Text = Dateiname

                    TabA.SelectedIndex = 0
                    Leasingrate.Value = EG(1, 2)
                    AK_Datum.Text = EG(2, 2)
                    Sz.Value = EG(3, 2)
                    Sz_Datum.Text = EG(4, 2)
                    EffzivorSteu.Value = EG(5, 2)
                    Leasing_Datum.Text = EG(6, 2)
                    ' The stored index is converted with CByte, so a stored value outside 0 to
                    ' 255, such as -1 for no selection, throws. The catch then leaves all later
                    ' fields and grids unloaded.
                    combo2.SelectedIndex = CByte(EG(7, 2))
                    Ratenzahl.Value = EG(8, 2)
                    restwert.Value = EG(9, 2)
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

                    ' With check3 set, the saved residual date is skipped because Enddat below
                    ' derives it from the last-rate date.
                    If check3.Checked = False Then
                        RW_Datum.Text = EG(10, 2)
                    End If

                    Monatsletzter()

                    ' The values were set in code without any focus events, so loading does not
                    ' count as a user change.
                    datenänderung = False

                    Dim pfad, dateiname2, GewStC, EstC, KöstC As String

                    pfad = System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName)
                    dateiname2 = System.IO.Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)
                    GewStC = pfad & "\Leasing_GewStC_" & dateiname2
                    EstC = pfad & "\Leasing_EstC_" & dateiname2
                    KöstC = pfad & "\Leasing_KöstC_" & dateiname2

                    ' A missing grid file throws here. The catch then skips Enddat and the note
                    ' icon, although the inputs are already loaded.
                    fgGewSt.LoadGrid(GewStC, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.VisibleOnly, System.Text.Encoding.Default)
                    fgEst.LoadGrid(EstC, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.VisibleOnly, System.Text.Encoding.Default)
                    fgKöst.LoadGrid(KöstC, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.VisibleOnly, System.Text.Encoding.Default)

                    Enddat()

                    ' The note tab shows image 0 when a note exists and no image otherwise.
                    If Notiz.Text <> "" Then
                        TabA.TabPages(2).ImageIndex = 0
                    Else
                        TabA.TabPages(2).ImageIndex = -1
                    End If
                End If

            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
        ' Runs after the Try as well, so KeyPreview is on again even when loading failed.
        Me.KeyPreview = True
    End Sub
End Class
