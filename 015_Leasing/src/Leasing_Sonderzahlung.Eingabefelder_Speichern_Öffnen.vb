' Tracks edits to the leasing special-payment inputs and saves, opens and resets them. Focus
' handlers record a field's value on entry in the shared fields wertalt, comboindexalt or
' checkindexalt, and compare it on exit. Any difference sets datenänderung and calls ausblenden,
' which hides the result boxes and disables printing, PDF and Excel export. Saving copies every
' input into column 2 of grid EG, writes EG as an Excel-format .LRS file, and writes the three tax
' grids as comma-separated companion files named after it. Opening reads the same rows back, and
' closing or switching asks to save while datenänderung is set.
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports C1.C1Pdf
Imports System.IO

Partial Public Class Leasing_Sonderzahlung
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared by the four numeric fields and paired with TextBox_gotfocus, which must have stored
    ''' wertalt first. Empty text is turned into 0 so that CDbl can compare it, and any non-numeric
    ''' text makes CDbl throw, which ends up in the status text TTs.
    ''' </summary>
    Private Sub TextBox_lostfocus_Zahl(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ratenzahl.LostFocus, EffzivorSteu.LostFocus, Restwert.LostFocus, AK.LostFocus
        Try
            tb = CType(sender, TextBox)
            If tb.Text = "" Then tb.Text = 0
            ' A note reading exactly "0" is treated as empty.
            If Notiz.Text = "0" Then Notiz.Text = ""
            ' The comparison is numeric, so retyping text that parses to the same number does not
            ' count as a change.
            If CDbl(wertalt) <> CDbl(tb.Text) Then
                datenänderung = True
                ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' If the cast fails, the error is swallowed and wertalt keeps the value from the previously
    ''' focused field.
    ''' </summary>
    Private Sub TextBox_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ratenzahl.GotFocus, EffzivorSteu.GotFocus, Restwert.GotFocus, AK.GotFocus
        Try
            tb = CType(sender, TextBox)
            wertalt = tb.Text
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Date fields are compared as text. These same fields also raise LostFocus, handled further
    ''' down, so both comparisons run on one focus change.
    ''' </summary>
    Private Sub TextBox_Leave_Datum(ByVal sender As Object, ByVal e As System.EventArgs) Handles RW_Datum.Leave, Leasing_Datum.Leave, Sz_Datum.Leave, AK_Datum.Leave
        Try
            tb = CType(sender, TextBox)
            If wertalt <> tb.Text Then
                datenänderung = True
                ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' The last rate date is the start date plus (Ratenzahl - 1) × (combo2 index + 1) months. For
    ''' example, 12 rates with index 0 add 11 months, and with index 2 they add 33 months. When
    ''' check3 is ticked, the residual-value date follows that result. Zero rates leave both dates
    ''' untouched.
    ''' </summary>
    Private Sub Enddat()
        If Ratenzahl.Text = "" Then Ratenzahl.Value = 0
        If IsDate(Leasing_Datum.Value) And Ratenzahl.Value > 0 Then
            Datum_letzteRate.Value = DateAdd(DateInterval.Month, (Ratenzahl.Value - 1) * (combo2.SelectedIndex + 1), CDate(Leasing_Datum.Value))
            If check3.Checked = True Then
                RW_Datum.Value = Datum_letzteRate.Value
            End If
        End If
    End Sub

    ''' <summary>
    ''' Wired to both LostFocus and Leave of each control, so Enddat can run twice per focus change.
    ''' Each run recomputes from the same inputs.
    ''' </summary>
    Private Sub Enddatum_Ändern(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo2.LostFocus, combo2.Leave, Leasing_Datum.LostFocus, Leasing_Datum.Leave, Ratenzahl.LostFocus, Ratenzahl.Leave
        Enddat()
    End Sub
    Private Sub TextBox_lostfocus_Datum(ByVal sender As Object, ByVal e As System.EventArgs) Handles RW_Datum.LostFocus, Leasing_Datum.LostFocus, Sz_Datum.LostFocus, AK_Datum.LostFocus
        Try
            tb = CType(sender, TextBox)
            ' An empty date field gets the text "0" before the comparison against wertalt.
            If tb.Text = "" Then tb.Text = 0
            If wertalt <> tb.Text Then
                datenänderung = True
                ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Stores the selection on entry so that combo_leave can tell whether the user picked a
    ''' different entry.
    ''' </summary>
    Private Sub combo_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo2.GotFocus, Combo1.GotFocus
        tk = CType(sender, ComboBox)
        comboindexalt = tk.SelectedIndex
    End Sub
    Private Sub combo_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo2.Leave, Combo1.Leave
        Try
            tk = CType(sender, ComboBox)
            If tk.SelectedIndex <> comboindexalt Then
                datenänderung = True
                ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Only check1 takes part in change tracking. The other check boxes and radio buttons are not
    ''' compared here.
    ''' </summary>
    Private Sub checkbox_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles check1.GotFocus
        Try
            tc = CType(sender, CheckBox)
            checkindexalt = tc.Checked
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    Private Sub checkbox_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles check1.Leave
        Try
            tc = CType(sender, CheckBox)
            If tc.Checked <> checkindexalt Then
                datenänderung = True
                ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Turning KeyPreview back on for every tab except index 2 lets the form see keys first on
    ''' those tabs. Tab 1 resets the three tax grids to a single-cell selection at (0,0).
    ''' </summary>
    Private Sub tabA_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabA.Click
        Try
            KeyPreview = True
            If TabA.SelectedIndex = 2 Then KeyPreview = False : Exit Sub
            If TabA.SelectedIndex = 1 Then
                fgGewSt.Select(0, 0, 0, 0)
                fgEst.Select(0, 0, 0, 0)
                fgKöst.Select(0, 0, 0, 0)
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Clears the status text and its highlight colour whenever a tab is left.
    ''' </summary>
    Private Sub tabA_change(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabA.Deselected
        TTs.Text = ""
        TTs.BackColor = Nothing
    End Sub
    ''' <summary>
    ''' Focusing the toolbar first makes the active field raise its Leave/LostFocus handlers, so an
    ''' unfinished edit still sets datenänderung before it is checked. Me.Close re-enters this
    ''' handler, which then finds the flag cleared and lets the form close.
    ''' </summary>
    Private Sub Form1_formclosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ToolStrip1.Focus()
            If datenänderung = True Then
                Dim mldg
                mldg = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & vbCr _
                            & "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & vbCr & vbCr _
                            & "Möchten Sie nun speichern ?", MsgBoxStyle.YesNoCancel, "Speichern")
                If mldg = vbCancel Then
                    e.Cancel = True
                Else
                    If mldg = vbNo Then
                        datenänderung = False
                        Me.Close()
                    Else
                        If mldg = vbYes Then
                            speichern()
                            ' If the save dialog was cancelled, speichernunter leaves
                            ' datenänderung True, so closing is cancelled here. For example: the
                            ' user answers Yes, then cancels the file dialog, and the form stays
                            ' open.
                            If datok = False Or datenänderung = True Then
                                e.Cancel = True
                                Exit Sub
                            End If
                            datenänderung = False
                            Me.Close()
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same prompt as on closing, without a Cancel option. The caller only learns the outcome
    ''' through datenänderung: if it is still True afterwards, nothing was saved.
    ''' </summary>
    Private Sub Änderungscheck()
        Try
            ToolStrip1.Focus()
            If datenänderung = True Then
                Dim mldg
                mldg = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & vbCr _
                            & "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & vbCr & vbCr _
                            & "Möchten Sie nun speichern ?", MsgBoxStyle.YesNo, "Speichern")
                If mldg = vbNo Then
                    datenänderung = False
                    Exit Sub
                Else
                    If mldg = vbYes Then
                        speichern()
                        If datok = False Or datenänderung = True Then
                            Exit Sub
                        End If
                        datenänderung = False
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' TabA is focused first so the active field's leave handlers run. Eingabedaten then refreshes
    ''' EG before anything is written. On a cancelled dialog, abbruch is set True and nothing is
    ''' written.
    ''' </summary>
    Private Sub speichernunter()
        Try
            TabA.Focus()
            Eingabedaten()

            SaveFileDialog1.Filter = "(*.LRS)|*.LRS"
            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                EG.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.Excel, FileFlags.VisibleOnly)

                Dateiname = SaveFileDialog1.FileName

                Dim Dat_Leasing_GewStF As String
                Dim Dat_Leasing_EstF As String
                Dim Dat_Leasing_KöstF As String
                Dim Verzeichnis As String = Path.GetDirectoryName(SaveFileDialog1.FileName)
                Dim LRS_ohne_endung = Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName)

                ' Companion names carry no extension. For example, Vertrag.LRS in directory D
                ' gives D\Leasing_GewStF_Vertrag, D\Leasing_EstF_Vertrag and
                ' D\Leasing_KöstF_Vertrag, and öffnen rebuilds the same names.
                Dat_Leasing_GewStF = (Verzeichnis & "\Leasing_GewStF_" & LRS_ohne_endung)
                Dat_Leasing_EstF = (Verzeichnis & "\Leasing_EstF_" & LRS_ohne_endung)
                Dat_Leasing_KöstF = (Verzeichnis & "\Leasing_KöstF_" & LRS_ohne_endung)

                fgGewSt.SaveGrid(Dat_Leasing_GewStF, FileFormatEnum.TextComma, FileFlags.VisibleOnly, System.Text.Encoding.Default)
                fgEst.SaveGrid(Dat_Leasing_EstF, FileFormatEnum.TextComma, FileFlags.VisibleOnly, System.Text.Encoding.Default)
                fgKöst.SaveGrid(Dat_Leasing_KöstF, FileFormatEnum.TextComma, FileFlags.VisibleOnly, System.Text.Encoding.Default)

                ' The window title and status text show the new path, which speichern then reuses
                ' without asking.
                Me.Text = "Leasing - Sonderzahlung " & Programmname & "     " & Dateiname
                TTs.Text = Dateiname
                datenänderung = False
                abbruch = False
            Else
                abbruch = True
                Exit Sub
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' With a known file name, the file is overwritten without a dialog. Without one, this falls
    ''' through to speichernunter. The window title is not touched on this path.
    ''' </summary>
    Private Sub speichern()
        Try
            If Dateiname <> "" Then
                Eingabedaten()
                SaveFileDialog1.FileName = Dateiname
                EG.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.Excel, FileFlags.VisibleOnly)

                Dim Dat_Leasing_GewStF As String
                Dim Dat_Leasing_EstF As String
                Dim Dat_Leasing_KöstF As String
                Dim Verzeichnis As String = Path.GetDirectoryName(SaveFileDialog1.FileName)
                Dim LRS_ohne_endung = Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName)

                Dat_Leasing_GewStF = (Verzeichnis & "\Leasing_GewStF_" & LRS_ohne_endung)
                Dat_Leasing_EstF = (Verzeichnis & "\Leasing_EstF_" & LRS_ohne_endung)
                Dat_Leasing_KöstF = (Verzeichnis & "\Leasing_KöstF_" & LRS_ohne_endung)

                fgGewSt.SaveGrid(Dat_Leasing_GewStF, FileFormatEnum.TextComma, FileFlags.VisibleOnly, System.Text.Encoding.Default)
                fgEst.SaveGrid(Dat_Leasing_EstF, FileFormatEnum.TextComma, FileFlags.VisibleOnly, System.Text.Encoding.Default)
                fgKöst.SaveGrid(Dat_Leasing_KöstF, FileFormatEnum.TextComma, FileFlags.VisibleOnly, System.Text.Encoding.Default)

                datenänderung = False
            Else
                SaveFileDialog1.FileName = ""
                speichernunter()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Rows 1 to 24 of column 2 in EG form the file layout: row 19 is left unused, combos are
    ''' stored as indexes and check states as Booleans. öffnen reads the same rows, so both lists
    ''' must change together.
    ''' </summary>
    Private Sub Eingabedaten()

        Try
            EG.Item(1, 2) = AK.Value
            EG.Item(2, 2) = AK_Datum.Text
            EG.Item(3, 2) = Restwert.Value
            EG.Item(4, 2) = Sz_Datum.Text
            EG.Item(5, 2) = EffzivorSteu.Value
            EG.Item(6, 2) = Leasing_Datum.Text
            EG.Item(7, 2) = combo2.SelectedIndex
            EG.Item(8, 2) = Ratenzahl.Value
            EG.Item(9, 2) = Leasingrate.Value
            EG.Item(10, 2) = RW_Datum.Text
            EG.Item(11, 2) = Combo1.SelectedIndex
            EG.Item(12, 2) = check1.Checked
            EG.Item(13, 2) = rb1.Checked
            EG.Item(14, 2) = rb2.Checked
            EG.Item(15, 2) = rb3.Checked
            EG.Item(16, 2) = rb4.Checked
            EG.Item(17, 2) = rb5.Checked
            EG.Item(18, 2) = rb6.Checked
            EG.Item(20, 2) = Notiz.Value
            EG.Item(21, 2) = rb7.Checked
            EG.Item(22, 2) = rb8.Checked
            EG.Item(23, 2) = Check2.Checked
            EG.Item(24, 2) = check3.Checked
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Called on every detected edit, so results and output actions stay unavailable until
    ''' something outside these methods enables them again.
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
    ''' <summary>
    ''' The dialog filter does not stop a typed name with another extension, so the extension is
    ''' checked again before EG is loaded.
    ''' </summary>
    Private Sub öffnen()
        Try
            KeyPreview = True
            OpenFileDialog1.Filter = "(*.LRS)|*.LRS"
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim f1 As Object = OpenFileDialog1.FileName
                ' These are the last four characters of the path, compared in any letter case.
                f1 = Mid(f1, Len(f1) - 3, 4)
                If UCase(f1) <> ".LRS" Then
                    TTs.Text = "Kein zulässiger Dateityp. Nur Dateien mit der Endung .LRS sind zulässig."
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                Else
                    TTs.BackColor = Nothing
                    EG.LoadGrid(OpenFileDialog1.FileName, FileFormatEnum.Excel, FileFlags.VisibleOnly)
                    Dateiname = OpenFileDialog1.FileName

                    Me.Text = "Leasing - Sonderzahlung " & Programmname & "     " & Dateiname
                    TTs.Text = Dateiname
                    TabA.SelectedIndex = 0

                    ' Assigning values in code raises no focus events, so these lines do not set
                    ' datenänderung themselves.
                    AK.Value = EG.Item(1, 2)
                    AK_Datum.Text = (EG.Item(2, 2))
                    Restwert.Value = EG.Item(3, 2)
                    Sz_Datum.Text = (EG.Item(4, 2))
                    EffzivorSteu.Value = EG.Item(5, 2)
                    Leasing_Datum.Text = (EG.Item(6, 2))
                    ' CByte requires the stored index to lie between 0 and 255. Otherwise it
                    ' throws and the outer handler stops the rest of the load.
                    combo2.SelectedIndex = CByte(EG.Item(7, 2))
                    Ratenzahl.Value = EG.Item(8, 2)
                    Leasingrate.Value = EG.Item(9, 2)
                    Combo1.SelectedIndex = CByte(EG.Item(11, 2))
                    check1.Checked = EG.Item(12, 2)
                    rb1.Checked = EG.Item(13, 2)
                    rb2.Checked = EG.Item(14, 2)
                    rb3.Checked = EG.Item(15, 2)
                    rb4.Checked = EG.Item(16, 2)
                    rb5.Checked = EG.Item(17, 2)
                    rb6.Checked = EG.Item(18, 2)
                    Notiz.Value = (EG.Item(20, 2))
                    rb7.Checked = EG.Item(21, 2)
                    rb8.Checked = EG.Item(22, 2)
                    Check2.Checked = EG.Item(23, 2)
                    check3.Checked = EG.Item(24, 2)
                    ' The residual-value date is taken from the file only when check3 is off. When
                    ' check3 is on, Enddat below derives it from the last rate date.
                    If check3.Checked = False Then RW_Datum.Text = (EG.Item(10, 2))

                    Monatsletzter()

                    datenänderung = False

                    Dim Dat_Leasing_EstF As String
                    Dim Dat_Leasing_GewStF As String
                    Dim Dat_Leasing_KöstF As String
                    Dim Verzeichnis As String = Path.GetDirectoryName(OpenFileDialog1.FileName)
                    Dim LRS_ohne_endung = Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)

                    ' Built the same way as in speichernunter, so a renamed .LRS file without
                    ' renamed companions fails to load its tax tables.
                    Dat_Leasing_GewStF = (Verzeichnis & "\Leasing_GewStF_" & LRS_ohne_endung)
                    Dat_Leasing_EstF = (Verzeichnis & "\Leasing_EstF_" & LRS_ohne_endung)
                    Dat_Leasing_KöstF = (Verzeichnis & "\Leasing_KöstF_" & LRS_ohne_endung)

                    ' A missing companion file throws here. The exception is caught right here, and the
                    ' tables loaded so far stay as they are.
                    Try
                        fgGewSt.LoadGrid(Dat_Leasing_GewStF, FileFormatEnum.TextComma, FileFlags.VisibleOnly, System.Text.Encoding.Default)
                        fgEst.LoadGrid(Dat_Leasing_EstF, FileFormatEnum.TextComma, FileFlags.VisibleOnly, System.Text.Encoding.Default)
                        fgKöst.LoadGrid(Dat_Leasing_KöstF, FileFormatEnum.TextComma, FileFlags.VisibleOnly, System.Text.Encoding.Default)
                    Catch ex As Exception
                        TTs.Text = "Fehler: " & ex.Message
                    End Try

                    Enddat()

                    ' The note tab shows icon 0 as a marker when a note exists.
                    If Notiz.Text <> "" Then TabA.TabPages(2).ImageIndex = 0 Else TabA.TabPages(2).ImageIndex = -1
                End If
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
        ' Runs after both success and error, so KeyPreview is on after every open attempt.
        KeyPreview = True
    End Sub
    ''' <summary>
    ''' Resets the form to a new, unnamed calculation. Clearing Dateiname makes the next speichern
    ''' ask for a file.
    ''' </summary>
    Private Sub leeren()
        Try
            EG.Focus()
            TabA.SelectedIndex = 0
            ausblenden()
            Me.Text = "Leasing - Sonderzahlung " & Programmname
            datenänderung = False
            Dateiname = ""
            AK.Value = 0
            AK_Datum.Value = Today
            Restwert.Value = 0
            Sz_Datum.Value = Today
            EffzivorSteu.Value = 0
            Leasing_Datum.Value = Today
            combo2.SelectedIndex = 0
            Ratenzahl.Value = 0
            Leasingrate.Value = 0
            RW_Datum.Value = Today
            ' The default selection comes from cell (1,1) of grid fgVW.
            Combo1.SelectedIndex = fgVW.Item(1, 1)
            check1.Checked = False
            Notiz.Value = ""
            Datum_letzteRate.Value = Today
            rb1.Checked = True
            rb5.Checked = True
            rb7.Checked = True
            Check2.Checked = False
            ' Each default tax table is loaded in its own Try, so one missing file leaves the
            ' other two loads unaffected and raises no message.
            Try
                fgGewSt.LoadGrid(dateiVerwaltung_SteuernGewsT, FileFormatEnum.TextComma, FileFlags.VisibleOnly, System.Text.Encoding.Default)
            Catch
            End Try
            Try
                fgEst.LoadGrid(dateiVerwaltung_SteuernEst, FileFormatEnum.TextComma, FileFlags.VisibleOnly, System.Text.Encoding.Default)
            Catch
            End Try
            Try
                fgKöst.LoadGrid(dateiVerwaltung_SteuernKöst, FileFormatEnum.TextComma, FileFlags.VisibleOnly, System.Text.Encoding.Default)
            Catch
            End Try
            fgGewSt.Select(0, 0, 0, 0)
            fgEst.Select(0, 0, 0, 0)
            fgKöst.Select(0, 0, 0, 0)

            TabA.TabPages(1).ImageIndex = -1
            TabA.TabPages(2).ImageIndex = -1
            ' check1 is hidden after a reset. Nothing in these methods shows it again.
            check1.Visible = False

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

End Class
