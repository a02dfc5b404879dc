' Tracks edits, saves and loads the inputs, and resets the leasing-rate form. GotFocus handlers
' store a control's old value in wertalt, comboindexalt or checkindexalt. The matching LostFocus
' or Leave handlers compare the current value against it and, on a difference, set the shared
' datenänderung flag and call ausblenden. Eingabedaten copies the inputs into column 2 of grid EG,
' which is saved as a binary .LRR file with three comma-text tax grids named after it, and öffnen
' reads the same rows back. speichern, speichernunter, the closing prompt and Änderungscheck
' coordinate through datok, abbruch and Dateiname.
Imports System.IO.Path
Imports System.IO
Imports System.Drawing
Imports System.Text
Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid

Partial Public Class Leasing_Rate
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs after TextBox_gotfocus has stored the old text in wertalt. Both values go through CDbl,
    ''' so text that cannot be converted raises an exception, and the catch shows its message in TTs
    ''' instead of marking a change.
    ''' </summary>
    Private Sub TextBox_lostfocus_Zahl(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AK.LostFocus, Sz.LostFocus, EffzivorSteu.LostFocus, restwert.LostFocus, Ratenzahl.LostFocus
        Try 'Sub ist eingebunden
            tb = DirectCast(sender, TextBox)
            ' An emptied field becomes 0, so the CDbl comparison below still has a number to work
            ' with.
            If tb.Text = "" Then tb.Text = 0
            If Notiz.Text = "0" Then Notiz.Text = ""
            ' Comparing numerically means a change in formatting alone, such as "5" to "5,0", does
            ' not count as a change.
            If CDbl(wertalt) <> CDbl(tb.Text) Then
                datenänderung = True
                ' A real change hides the result boxes and disables print, PDF and Excel.
                ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub TextBox_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ratenzahl.GotFocus, AK.GotFocus, Sz.GotFocus, EffzivorSteu.GotFocus, restwert.GotFocus
        Try
            tb = DirectCast(sender, TextBox)
            ' Every text LostFocus and Leave handler compares against this snapshot, so it must be
            ' taken before the user edits.
            wertalt = tb.Text
        Catch
        End Try
    End Sub

    Private Sub TextBox_Leave_Datum(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AK_Datum.Leave, Sz_Datum.Leave, Leasing_Datum.Leave, RW_Datum.Leave
        Try 'c1 datum
            tb = DirectCast(sender, TextBox)
            ' The date fields are compared as plain strings, unlike the numeric fields.
            If wertalt <> tb.Text Then
                datenänderung = True
                ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Computes the date of the last rate from the first rate date. For example, 36 rates with
    ''' combo2 index 0 add 35 months, and with index 2 they add 35 × 3 = 105 months. When check3 is
    ''' set, the residual-value date follows that result.
    ''' </summary>
    Private Sub Enddat()
        ' An empty count is treated as 0, which skips the calculation.
        If Ratenzahl.Text = "" Then Ratenzahl.Value = 0
        If IsDate(Leasing_Datum.Value) = True And Ratenzahl.Value > 0 Then
            Datum_letzteRate.Value = DateAdd(DateInterval.Month, (Ratenzahl.Value - 1) * (combo2.SelectedIndex + 1), Leasing_Datum.Value)
            If check3.Checked = True Then
                RW_Datum.Value = Datum_letzteRate.Value
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hooked to both LostFocus and Leave of the same controls, so Enddat can run twice per focus
    ''' change. Because it only recomputes from current values, the result is the same.
    ''' </summary>
    Private Sub Enddatum_Ändern(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ratenzahl.LostFocus, Combo2.LostFocus, Leasing_Datum.LostFocus, Leasing_Datum.Leave, Ratenzahl.Leave, Combo2.Leave
        Enddat()
    End Sub

    Private Sub TextBox_lostfocus_Datum(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AK_Datum.LostFocus, Sz_Datum.LostFocus, Leasing_Datum.LostFocus, RW_Datum.LostFocus
        Try
            tb = DirectCast(sender, TextBox)
            ' Unlike the number handler, the text is compared as a string, so "0" differs from an
            ' empty old value and counts as a change.
            If tb.Text = "" Then tb.Text = 0
            If wertalt <> tb.Text Then
                datenänderung = True
                ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub combo_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo2.GotFocus, Combo1.GotFocus
        tk = DirectCast(sender, ComboBox)
        ' Snapshot for combo_leave, which reports only a different index as a change.
        comboindexalt = tk.SelectedIndex
    End Sub

    Private Sub combo_leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo2.Leave, Combo1.Leave
        Try
            tk = DirectCast(sender, ComboBox)
            If tk.SelectedIndex <> comboindexalt Then
                datenänderung = True
                ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub checkbox_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check1.GotFocus
        Try
            tc = DirectCast(sender, CheckBox)
            ' Snapshot used by checkbox_leave. Only check1 is wired to this pair.
            checkindexalt = tc.Checked
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub checkbox_leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check1.Leave
        Try
            tc = DirectCast(sender, CheckBox)
            If tc.Checked <> checkindexalt Then
                datenänderung = True
                ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub tabA_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabA.Click
        Try
            ' KeyPreview is switched off only on tab 2, so the form's key handling does not
            ' intercept typing there. Every other tab turns it back on.
            KeyPreview = True
            If TabA.SelectedIndex = 2 Then
                KeyPreview = False
                Exit Sub
            End If
            If TabA.SelectedIndex = 1 Then
                ' Selecting cell 0,0 on each tax grid clears any earlier selection when tab 1 is
                ' opened.
                fgGewSt.Select(0, 0, 0, 0)
                fgEst.Select(0, 0, 0, 0)
                fgKöst.Select(0, 0, 0, 0)
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub tabA_change(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabA.Deselected
        ' Clears the status text and any warning colour, such as the one öffnen sets for a wrong
        ' file type.
        TTs.Text = ""
        TTs.BackColor = Color.Empty
    End Sub

    Private Sub Form1_formclosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Moving focus first lets the focused input's Leave and LostFocus handlers run, so a
            ' pending edit sets datenänderung before it is tested.
            ToolStrip1.Focus()
            If datenänderung = True Then
                Dim antwort = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & vbCr & "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & vbCr & vbCr & "Möchten Sie nun speichern ?", MsgBoxStyle.YesNoCancel, "Speichern")
                If antwort = MsgBoxResult.Cancel Then
                    ' Cancel keeps the form open without saving.
                    e.Cancel = True
                ElseIf antwort = MsgBoxResult.No Then
                    ' The flag is cleared before Me.Close, so the FormClosing event raised again
                    ' does not show the prompt a second time.
                    datenänderung = False
                    Me.Close()
                ElseIf antwort = MsgBoxResult.Yes Then
                    ' speichern reports its outcome in datok. A failed write or a cancelled save
                    ' dialog keeps the form open.
                    speichern()
                    If datok = False Then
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
            ToolStrip1.Focus()
            If datenänderung = True Then
                ' Same prompt as on closing, but with no Cancel: the caller continues either way.
                Dim antwort = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & vbCr & "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & vbCr & vbCr & "Möchten Sie nun speichern ?", MsgBoxStyle.YesNo, "Speichern")
                If antwort = MsgBoxResult.No Then
                    datenänderung = False
                ElseIf antwort = MsgBoxResult.Yes Then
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
            ' Focus moves off the input controls so their Leave handlers finish before the values
            ' are copied.
            TabA.Focus()
            Eingabedaten()
            SaveFileDialog1.Filter = "(*.LRR)|*.LRR"
            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' EG holds only the values from Eingabedaten and is written as binary to the
                ' chosen .LRR path.
                EG.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.Binary, FileFlags.AsDisplayed)
                Dateiname = SaveFileDialog1.FileName
                Dim dateiname_GewStB, dateiname_EstB, dateiname_KöstB As String
                Dim Path As String = System.IO.Path.GetDirectoryName(SaveFileDialog1.FileName)
                Dim Dateikurzname As String = System.IO.Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName)
                ' The three tax grids are stored beside the main file, without an extension. For
                ' example, C:\Daten\Kunde.LRR gives C:\Daten\Leasing_GewStB_Kunde,
                ' Leasing_EstB_Kunde and Leasing_KöstB_Kunde, which öffnen builds the same way.
                dateiname_GewStB = Path & "\Leasing_GewStB_" & Dateikurzname
                dateiname_EstB = Path & "\Leasing_EstB_" & Dateikurzname
                dateiname_KöstB = Path & "\Leasing_KöstB_" & Dateikurzname
                fgGewSt.SaveGrid(dateiname_GewStB, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                fgEst.SaveGrid(dateiname_EstB, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                fgKöst.SaveGrid(dateiname_KöstB, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                Me.Text = "Leasing - Rate " & Programmname & "     " & Dateiname
                TTs.Text = Dateiname
                datenänderung = False
                ' abbruch tells speichern whether the dialog was cancelled. This method never sets
                ' datok to True; speichern does that before calling it.
                abbruch = False
            Else
                abbruch = True
            End If
        Catch ex As Exception
            datok = False
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub speichern()
        Try
            ' Set optimistically first. Either the exception paths or a cancelled dialog turn it
            ' back to False.
            datok = True
            ' An empty Dateiname means the form has never been saved or opened, so the save-as
            ' path with its dialog is taken.
            If Dateiname <> "" Then
                Eingabedaten()
                SaveFileDialog1.FileName = Dateiname
                EG.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.Binary, FileFlags.AsDisplayed)
                Dim dateiname_GewStB, dateiname_EstB, dateiname_KöstB As String
                Dim Path As String = System.IO.Path.GetDirectoryName(SaveFileDialog1.FileName)
                Dim Dateikurzname As String = System.IO.Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName)
                dateiname_GewStB = Path & "\Leasing_GewStB_" & Dateikurzname
                dateiname_EstB = Path & "\Leasing_EstB_" & Dateikurzname
                dateiname_KöstB = Path & "\Leasing_KöstB_" & Dateikurzname
                fgGewSt.SaveGrid(dateiname_GewStB, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                fgEst.SaveGrid(dateiname_EstB, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                fgKöst.SaveGrid(dateiname_KöstB, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                datenänderung = False
            Else
                ' Clearing the name makes the dialog start with an empty file name.
                SaveFileDialog1.FileName = ""
                speichernunter()
                If abbruch = True Then datok = False
            End If
        Catch ex As Exception
            datok = False
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub Eingabedaten()
        Try
            ' Row layout of EG column 2, shared with öffnen: rows 1 to 18 and 20 to 24 hold the
            ' inputs, and row 19 is not written. Adding a field means using a free row here and
            ' reading it back at the same row in öffnen.
            EG(1, 2) = AK.Value
            EG(2, 2) = AK_Datum.Text
            EG(3, 2) = Sz.Value
            EG(4, 2) = Sz_Datum.Text
            EG(5, 2) = EffzivorSteu.Value
            EG(6, 2) = Leasing_Datum.Text
            ' Combo boxes are stored as their index, not their text.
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

    Private Sub ausblenden()
        Try
            ' Called on every detected change and on reset. It only hides and disables; nothing in
            ' this file turns these back on.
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
            OpenFileDialog1.Filter = "(*.LRR)|*.LRR"
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim dat = OpenFileDialog1.FileName
                ' Takes the last four characters of the path. Only the ending ".LRR", in any
                ' letter case, is accepted.
                dat = Mid(dat, Len(dat) - 3, 4)
                If UCase(dat) <> ".LRR" Then
                    TTs.Text = "Kein zulässiger Dateityp. Nur Dateien mit der Endung .LRR sind zulässig."
                    TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                    Exit Sub
                End If
                TTs.BackColor = Color.Empty
                ' Loading replaces EG entirely. The rows below must match what Eingabedaten wrote.
                EG.LoadGrid(OpenFileDialog1.FileName, FileFormatEnum.Binary, FileFlags.AsDisplayed)
                Dateiname = OpenFileDialog1.FileName
                Me.Text = "Leasing - Rate " & Programmname & "     " & Dateiname
                TTs.Text = Dateiname
                TabA.SelectedIndex = 0
                AK.Value = EG(1, 2)
                AK_Datum.Text = EG(2, 2)
                Sz.Value = EG(3, 2)
                Sz_Datum.Text = EG(4, 2)
                EffzivorSteu.Value = EG(5, 2)
                Leasing_Datum.Text = EG(6, 2)
                ' CByte limits the stored index to 0 to 255. Any other value throws, the catch
                ' reports it in TTs, and the later fields stay unloaded.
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
                ' When check3 is set, RW_Datum is not read, because Enddat further down sets it to
                ' the last-rate date.
                If check3.Checked = False Then RW_Datum.Text = EG(10, 2)
                Monatsletzter()
                ' Assigning the control values above can fire change handlers, so the flag is
                ' cleared after all of them.
                datenänderung = False
                Dim dateiname_GewStB, dateiname_EstB, dateiname_KöstB As String
                Dim Path As String = System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName)
                Dim Dateikurzname As String = System.IO.Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)
                dateiname_GewStB = Path & "\Leasing_GewStB_" & Dateikurzname
                dateiname_EstB = Path & "\Leasing_EstB_" & Dateikurzname
                dateiname_KöstB = Path & "\Leasing_KöstB_" & Dateikurzname
                ' The tax grid files are found by the same naming rule as in speichern. If one is
                ' missing, the exception skips the remaining loads, Enddat and the note icon.
                fgGewSt.LoadGrid(dateiname_GewStB, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                fgEst.LoadGrid(dateiname_EstB, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                fgKöst.LoadGrid(dateiname_KöstB, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                Enddat()
                ' Tab 2 shows icon 0 when a note is present and no icon when it is empty.
                If Notiz.Text <> "" Then
                    TabA.TabPages(2).ImageIndex = 0
                Else
                    TabA.TabPages(2).ImageIndex = -1
                End If
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
        KeyPreview = True
    End Sub

    Private Sub leeren()
        Try
            ' Focus moves to EG first, so the focused input's Leave handlers run before the reset.
            ' Any datenänderung they set is cleared below.
            EG.Focus()
            TabA.SelectedIndex = 0
            ausblenden()
            Me.Text = "Leasing - Rate " & Programmname
            datenänderung = False
            ' An empty Dateiname makes the next speichern go through the save-as dialog.
            Dateiname = ""
            AK.Value = 0
            AK_Datum.Value = Today
            Sz.Value = 0
            Sz_Datum.Value = Today
            EffzivorSteu.Value = 0
            Leasing_Datum.Value = Today
            combo2.SelectedIndex = 0
            Ratenzahl.Value = 0
            restwert.Value = 0
            RW_Datum.Value = Today
            ' The default for Combo1 is read from cell 1,1 of fgVW.
            Combo1.SelectedIndex = fgVW(1, 1)
            check1.Checked = False
            Notiz.Value = ""
            Datum_letzteRate.Value = Today
            check3.Checked = True
            rb1.Checked = True
            rb5.Checked = True
            rb7.Checked = True
            Check2.Checked = False
            Try
                ' Each tax grid reloads its default file in its own Try, so one missing file
                ' leaves only that grid unchanged and does not stop the rest.
                fgGewSt.LoadGrid(dateiVerwaltung_SteuernGewsT, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            Catch
            End Try
            Try
                fgEst.LoadGrid(dateiVerwaltung_SteuernEst, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            Catch
            End Try
            Try
                fgKöst.LoadGrid(dateiVerwaltung_SteuernKöst, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            Catch
            End Try
            ' Selecting cell 0,0 clears any selection left in the reloaded grids.
            fgGewSt.Select(0, 0, 0, 0)
            fgEst.Select(0, 0, 0, 0)
            fgKöst.Select(0, 0, 0, 0)
            TabA.TabPages(1).ImageIndex = -1
            TabA.TabPages(2).ImageIndex = -1
            check1.Visible = False
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

End Class
