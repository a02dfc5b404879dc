' Handles the main form's file menu, toolbar and several control events: saving and loading a
' case, clearing the form, and keeping dependent controls and grids in step. A case is stored as
' one Excel-format file written from the EG grid, whose column 2 holds the combo, checkbox and
' text settings. Alongside it sit eight comma-text companion files, one per grid fg1 to fg7 plus
' fg4b, in the same folder and named with an "fgN_" prefix. Saving first calls Eingabedaten to
' copy the controls into EG. Opening reverses this and restores the controls from EG, which fires
' their change handlers. The shared fields dateiname, datenänderung and abbruch hold the current
' path, the dirty flag, and whether the last save was cancelled or failed; the close handlers read
' abbruch.
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports System.Text
Imports System.IO
Imports System.Resources

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Switches the layout by the numeric value of Combo1.Text. At or above the threshold, fg4 is
    ''' placed at (12,12) and fg4b is parked off-screen at (10000,10000), and the reverse below it,
    ''' so only one of the two grids is visible. A non-numeric text makes CInt throw, and the catch
    ''' reports it in a message box.
    ''' </summary>
    Private Sub Combo1_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles Combo1.SelectedIndexChanged
        Try
            If CInt(Combo1.Text) >= 2008 Then
                fg4.Location = New Point(12, 12)
                fg4b.Location = New Point(10000, 10000)
                fg7.Visible = False
                check1.Visible = False
                GroupBox1.Visible = False

                Dim pnktx, pnkty As Integer
                pnktx = fg4.Location.X
                pnkty = fg4.Location.Y
                ' Butt6 is placed relative to fg4's new position, which is always (12,12) in this
                ' branch, giving (472,48).
                Butt6.Location = New Point(pnktx + 460, pnkty + 36)
                ' Rows 4 to 12 of fg6 column 1 get i+83, so 87 to 95. The other branch uses i+84,
                ' giving 88 to 96, so each row's value differs by one between the two layouts.
                For i = 4 To 12
                    fg6(i, 1) = i + 83
                Next

            Else
                fg4b.Location = New Point(12, 12)
                fg4.Location = New Point(10000, 10000)
                fg7.Visible = True
                check1.Visible = True
                GroupBox1.Visible = True

                For i = 4 To 12
                    fg6(i, 1) = i + 84
                Next

            End If

            ' Runs after both the layout and fg6 have been updated, so the lookup sees the values
            ' for the chosen branch.
            Richtsatz_suchen()

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Copies the current control state into EG column 2, rows 1 to 7, which is what the Excel file
    ''' stores. Rows 1, 3, 4 and 6 hold SelectedIndex values, so an empty combo stores -1. öffnen
    ''' later reads these cells back with CByte.
    ''' </summary>
    Private Sub Eingabedaten()
        Try
            EG(1, 2) = Combo1.SelectedIndex
            EG(2, 2) = Mandant.Text
            EG(3, 2) = Combo2.SelectedIndex
            EG(4, 2) = Combo3.SelectedIndex
            EG(5, 2) = check1.Checked
            EG(6, 2) = Combo4.SelectedIndex
            ' öffnen compares row 7 with this exact string. A file that lacks it triggers the
            ' prompt to pick the class again.
            EG(7, 2) = "2014"


        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Asks for a path, then writes EG and the eight grids. abbruch is False only when the user
    ''' confirmed the dialog and every write succeeded. A cancelled dialog or an exception sets it
    ''' to True, so the close handlers stop.
    ''' </summary>
    Private Sub speichernunter()

        Try

            ' Focus is moved to the tab control before the grids are read, presumably so any
            ' pending cell edit is no longer active while saving.
            TabC.Focus()
            Eingabedaten()
            SaveFileDialog1.Filter = "(*.RST)|*.RST"
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

                ' The main file gets the name exactly as chosen in the dialog. The companion names
                ' below are derived from that same path.
                EG.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.Excel, FileFlags.AsDisplayed)
                dateiname = SaveFileDialog1.FileName

                Dim directory As String = System.IO.Path.GetDirectoryName(SaveFileDialog1.FileName)
                Dim fileName As String = System.IO.Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName)
                Dim dateiname1, dateiname2, dateiname3, dateiname4, dateiname4b, dateiname5, dateiname6, Dateiname7 As String

                ' Example: for C:\Daten\Fall.RST this gives C:\Daten\fg1_Fall. The companions have
                ' no extension, and öffnen builds the same names to find them.
                dateiname1 = directory & "\fg1_" & fileName
                dateiname2 = directory & "\fg2_" & fileName
                dateiname3 = directory & "\fg3_" & fileName
                dateiname4 = directory & "\fg4_" & fileName
                dateiname4b = directory & "\fg4b_" & fileName
                dateiname5 = directory & "\fg5_" & fileName
                dateiname6 = directory & "\fg6_" & fileName
                Dateiname7 = directory & "\fg7_" & fileName

                fg1.SaveGrid(dateiname1, FileFormatEnum.TextComma, FileFlags.AsDisplayed, Encoding.Default)
                fg2.SaveGrid(dateiname2, FileFormatEnum.TextComma, FileFlags.AsDisplayed, Encoding.Default)
                fg3.SaveGrid(dateiname3, FileFormatEnum.TextComma, FileFlags.AsDisplayed, Encoding.Default)
                fg4.SaveGrid(dateiname4, FileFormatEnum.TextComma, FileFlags.AsDisplayed, Encoding.Default)
                fg4b.SaveGrid(dateiname4b, FileFormatEnum.TextComma, FileFlags.AsDisplayed, Encoding.Default)
                fg5.SaveGrid(dateiname5, FileFormatEnum.TextComma, FileFlags.AsDisplayed, Encoding.Default)
                fg6.SaveGrid(dateiname6, FileFormatEnum.TextComma, FileFlags.AsDisplayed, Encoding.Default)
                fg7.SaveGrid(Dateiname7, FileFormatEnum.TextComma, FileFlags.AsDisplayed, Encoding.Default)


                Me.Text = toolname & Programmname & "     " & dateiname
                TTs.Text = dateiname
                ' The title and status bar show the new path, and the dirty flag is cleared only
                ' after all nine files were written.
                datenänderung = False
                abbruch = False
            Else
                abbruch = True
            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
            abbruch = True
        End Try


    End Sub
    ''' <summary>
    ''' Saves silently to the remembered path when dateiname is set. Otherwise it falls back to
    ''' speichernunter. abbruch is set in every path, including the fallback, so callers can test it
    ''' afterwards.
    ''' </summary>
    Private Sub speichern()
        Try

            If dateiname <> "" Then
                Eingabedaten()
                ' The dialog's FileName serves only as a carrier for the path here. No dialog is
                ' shown.
                SaveFileDialog1.FileName = dateiname


                EG.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.Excel, FileFlags.AsDisplayed)

                Dim directory As String = System.IO.Path.GetDirectoryName(SaveFileDialog1.FileName)
                Dim fileName As String = System.IO.Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName)
                Dim dateiname1, dateiname2, dateiname3, dateiname4, dateiname4b, dateiname5, dateiname6, Dateiname7 As String

                dateiname1 = directory & "\fg1_" & fileName
                dateiname2 = directory & "\fg2_" & fileName
                dateiname3 = directory & "\fg3_" & fileName
                dateiname4 = directory & "\fg4_" & fileName
                dateiname4b = directory & "\fg4b_" & fileName
                dateiname5 = directory & "\fg5_" & fileName
                dateiname6 = directory & "\fg6_" & fileName
                Dateiname7 = directory & "\fg7_" & fileName

                fg1.SaveGrid(dateiname1, FileFormatEnum.TextComma, FileFlags.AsDisplayed, Encoding.Default)
                fg2.SaveGrid(dateiname2, FileFormatEnum.TextComma, FileFlags.AsDisplayed, Encoding.Default)
                fg3.SaveGrid(dateiname3, FileFormatEnum.TextComma, FileFlags.AsDisplayed, Encoding.Default)
                fg4.SaveGrid(dateiname4, FileFormatEnum.TextComma, FileFlags.AsDisplayed, Encoding.Default)
                fg4b.SaveGrid(dateiname4b, FileFormatEnum.TextComma, FileFlags.AsDisplayed, Encoding.Default)
                fg5.SaveGrid(dateiname5, FileFormatEnum.TextComma, FileFlags.AsDisplayed, Encoding.Default)
                fg6.SaveGrid(dateiname6, FileFormatEnum.TextComma, FileFlags.AsDisplayed, Encoding.Default)
                fg7.SaveGrid(Dateiname7, FileFormatEnum.TextComma, FileFlags.AsDisplayed, Encoding.Default)

                datenänderung = False
                abbruch = False


            Else

                ' Clears the dialog's preset name so the save-as dialog opens without a leftover
                ' name before delegating.
                SaveFileDialog1.FileName = ""
                speichernunter()

            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
            abbruch = True
        End Try

    End Sub

    ''' <summary>
    ''' Loads a case in a fixed order. First the extension and all companion files are checked, then
    ''' EG is loaded and the controls are restored from it, then the grids are loaded, and last the
    ''' version and class checks run. Any failure after the checks is caught and shown in TTs. Grids
    ''' that were already loaded keep their new contents.
    ''' </summary>
    Private Sub öffnen()
        Try


            Me.KeyPreview = True
            OpenFileDialog1.Filter = "(*.RST)|*.RST"
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

                Dim endung As Object = OpenFileDialog1.FileName

                ' Takes the last four characters. For C:\A.RST, Len is 8, so Mid starts at 5 and
                ' returns ".RST".
                endung = Mid(endung, Len(endung) - 3, 4)

                If endung <> ".RST" Then
                    TTs.Text = "Kein zulässiger Dateityp. Nur Dateien mit der Endung .RST sind zulässig."
                    ' The salmon background flags the error. It is reset to Empty once a valid
                    ' extension is seen.
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    Exit Sub
                Else
                    TTs.BackColor = System.Drawing.Color.Empty
                End If

                ' Each companion path is built as in the save routines. The loop exits at the
                ' first missing file, before anything is loaded, so the form keeps its previous
                ' data.
                For Each präfix As String In New String() {"\fg1_", "\fg2_", "\fg3_", "\fg4_", "\fg4b_", "\fg5_", "\fg6_", "\fg7_"}
                    If Not System.IO.File.Exists(System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName) & präfix & System.IO.Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)) Then
                        TTs.Text = "Zugehörige Datei fehlt: " & System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName) & präfix & System.IO.Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)
                        TTs.BackColor = Color.FromArgb(255, 160, 122)
                        Exit Sub
                    End If
                Next

                EG.LoadGrid(OpenFileDialog1.FileName, FileFormatEnum.Excel, FileFlags.AsDisplayed)
                dateiname = OpenFileDialog1.FileName

                Me.Text = toolname & Programmname & "     " & dateiname
                TTs.Text = dateiname
                TabC.SelectedIndex = 0

                ' Setting these controls fires their change handlers. For example, Combo1 re-runs
                ' the layout switch and Richtsatz_suchen. CByte throws on values outside 0 to 255,
                ' including -1 stored for an empty selection, and this aborts the open through the
                ' outer catch.
                Combo1.SelectedIndex = CByte(EG(1, 2)) ' Combo Stichtag 
                Mandant.Text = EG(2, 2) ' textbox Mandant
                Combo2.SelectedIndex = CByte(EG(3, 2)) 'Combo Gewerbeklasse
                ' If the stored Gewerbeart index is invalid, combo3_nothing is raised while the
                ' text is cleared, so the Combo3 handler skips its mapping to Combo2. The flag is
                ' reset right after so later selections map normally.
                Try
                    combo3_nothing = False
                    Combo3.SelectedIndex = CByte(EG(4, 2)) 'Combo Gewerbeart
                Catch
                    combo3_nothing = True
                    Combo3.Text = "" 'Combo Gewerbeart
                End Try
                combo3_nothing = False

                check1.Checked = EG(5, 2) ' Wechselperiode ja/nein
                Combo4.SelectedIndex = CByte(EG(6, 2)) ' Kreiskirchensteuer ja/nein

                ' The dirty flag is cleared before the grids load. Any change handlers fired by
                ' the loads can still set it again.
                datenänderung = False

                Dim directory As String = System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName)
                Dim fileName As String = System.IO.Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)
                Dim dateiname1, dateiname2, dateiname3, dateiname4, dateiname4b, dateiname5, dateiname6, Dateiname7 As String


                dateiname1 = directory & "\fg1_" & fileName
                dateiname2 = directory & "\fg2_" & fileName
                dateiname3 = directory & "\fg3_" & fileName
                dateiname4 = directory & "\fg4_" & fileName
                dateiname4b = directory & "\fg4b_" & fileName
                dateiname5 = directory & "\fg5_" & fileName
                dateiname6 = directory & "\fg6_" & fileName
                Dateiname7 = directory & "\fg7_" & fileName

                ' All eight companion files are checked for existence before loading. A load error
                ' throws, and the outer catch skips the remaining grids, the version check and the class check.
                fg1.LoadGrid(dateiname1, FileFormatEnum.TextComma, FileFlags.AsDisplayed, Encoding.Default)
                fg2.LoadGrid(dateiname2, FileFormatEnum.TextComma, FileFlags.AsDisplayed, Encoding.Default)
                fg3.LoadGrid(dateiname3, FileFormatEnum.TextComma, FileFlags.AsDisplayed, Encoding.Default)
                fg4.LoadGrid(dateiname4, FileFormatEnum.TextComma, FileFlags.AsDisplayed, Encoding.Default)
                fg4b.LoadGrid(dateiname4b, FileFormatEnum.TextComma, FileFlags.AsDisplayed, Encoding.Default)
                fg5.LoadGrid(dateiname5, FileFormatEnum.TextComma, FileFlags.AsDisplayed, Encoding.Default)
                fg6.LoadGrid(dateiname6, FileFormatEnum.TextComma, FileFlags.AsDisplayed, Encoding.Default)
                fg7.LoadGrid(Dateiname7, FileFormatEnum.TextComma, FileFlags.AsDisplayed, Encoding.Default)

                ' Re-applies the Combo4-dependent value to fg7 and recalculates, because fg7 was
                ' just overwritten from its file.
                combo4_Prüfen()


                ' Files saved without the current marker in EG row 7 get their class reset to
                ' index 0 after a notice.
                If EG(7, 2) <> "2014" Then
                    reply = MsgBox("Die Daten wurden mit einer älteren Programmversion gespeichert." & Chr(13) _
                           & "Die Gewerbeklassen- und Gewerbearten in der aktuellen Richtsatztafel sind neu angeordnet/vergeben worden." & Chr(13) _
                           & "Sie müssen daher die Gewerbeklasse neu auswählen.", MsgBoxStyle.OkOnly, "OK")

                    Combo2.SelectedIndex = 0
                End If

                ' Covers a restored class index that no longer matches an entry. Forcing index 0
                ' leaves Combo2 with a valid selection.
                If Combo2.SelectedIndex = -1 Then
                    reply = MsgBox("Wählen Sie die Gewerbeklasse ggf. neu aus" & Chr(13) _
                           & "Die Gewerbeklassen- und Gewerbearten in der aktuellen Richtsatztafel sind neu angeordnet/vergeben worden." & Chr(13) _
                           & "Sie müssen daher die Gewerbeklasse neu auswählen.", MsgBoxStyle.OkOnly, "OK")
                    Combo2.SelectedIndex = 0

                End If

            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try

        ' Runs whether or not the open succeeded or was cancelled.
        Me.KeyPreview = True


    End Sub

    ''' <summary>
    ''' Resets the form to a new, unnamed case. Clearing dateiname means the next speichern goes
    ''' through the save-as dialog. The callers run Grid_Formatierungen afterwards to rebuild the
    ''' grid layout.
    ''' </summary>
    Private Sub leeren()
        Try

            EG.Focus()
            TabC.SelectedIndex = 0
            Me.Text = toolname & Programmname
            datenänderung = False
            dateiname = ""
            ' Fires the Combo1 handler, so the layout switch and Richtsatz_suchen run for index 0.
            Combo1.SelectedIndex = 0
            ' Setting index 4 fires the Combo3 handler, which also sets Combo2. combo3_nothing
            ' is reset after each open, so Combo2 is updated here too.
            Combo3.SelectedIndex = 4
            Combo4.SelectedIndex = 0
            ' Setting the checkbox also fires check1_CheckedChanged, which enables GroupBox1.
            check1.Checked = True
            Mandant.Text = ""
            fg1.Clear()
            fg2.Clear()
            fg3.Clear()
            fg4.Clear()
            fg4b.Clear()
            fg5.Clear()
            fg6.Clear()
            fg7.Clear()
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' The menu item labelled for save-as calls speichernunter directly. It does not move focus
    ''' first, but speichernunter does that itself.
    ''' </summary>
    Private Sub SpeichernUnterToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem1.Click
        speichernunter()
    End Sub

    Private Sub SpeichernUnterToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        TabC.Focus()
        speichern()
    End Sub
    Private Sub ÖffnenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        öffnen()
    End Sub

    Private Sub ToolStripButtonSpeichern_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonSpeichern.Click
        TabC.Focus()
        speichern()
    End Sub

    Private Sub ToolStripButtonNeu_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonNeu.Click
        leeren()
        Grid_Formatierungen()

    End Sub

    ''' <summary>
    ''' Loads RT.xls from appdatapath into fg_RT as Excel. A missing file makes LoadGrid throw, and
    ''' nothing here catches it.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs)
        Dim file As String = appdatapath & "\RT.xls"
        fg_RT.LoadGrid(file, FileFormatEnum.Excel, FileFlags.AsDisplayed, Encoding.Default)
    End Sub


    Private Sub Butt1_Click(sender As System.Object, e As System.EventArgs) Handles Butt1.Click
        TabC.SelectedIndex = 2
    End Sub

    Private Sub Butt2_Click(sender As System.Object, e As System.EventArgs) Handles Butt2.Click
        TabC.SelectedIndex = 3
    End Sub

    Private Sub Butt3_Click(sender As System.Object, e As System.EventArgs) Handles Butt3.Click
        TabC.SelectedIndex = 1
    End Sub

    Private Sub Butt4_Click(sender As System.Object, e As System.EventArgs) Handles Butt4.Click
        TabC.SelectedIndex = 4

    End Sub

    Private Sub Butt5_Click(sender As System.Object, e As System.EventArgs) Handles Butt5.Click
        TabC.SelectedIndex = 5
    End Sub

    Private Sub Butt6_Click(sender As System.Object, e As System.EventArgs) Handles Butt6.Click
        TabC.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' Maps a Gewerbeart to its Gewerbeklasse. Column 0 of fg_Gewerbe holds a one-based class
    ''' number, so a value of 3 selects Combo2 index 2. If the mapping yields no selection but one
    ''' existed before, the previous index is restored.
    ''' </summary>
    Private Sub Combo3_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Combo3.SelectedIndexChanged
        Dim nr_combo2 As Integer

        nr_combo2 = Combo2.SelectedIndex

        If combo3_nothing = False Then
            Combo2.SelectedIndex = fg_Gewerbe(Combo3.SelectedIndex, 0) - 1
        End If

        ' Example: a column 0 value of 0 gives index -1 and clears Combo2. With a prior index of
        ' 5, this line puts 5 back.
        If Combo2.SelectedIndex < 0 And nr_combo2 >= 0 Then
            Combo2.SelectedIndex = nr_combo2
        End If

    End Sub

    ''' <summary>
    ''' Hides the splash screen on every tick. Repeated ticks call Hide again with no further
    ''' effect.
    ''' </summary>
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        SplashScreen1.Hide()
    End Sub


    Private Sub HilfeToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        ' Simulates an F1 key press so the form's help handling runs. True waits until the
        ' keystroke is processed.
        My.Computer.Keyboard.SendKeys("{F1}", True)

    End Sub
    ''' <summary>
    ''' Cancel keeps the program running, No ends it at once, and Yes saves first and ends only if
    ''' abbruch stays False. End terminates the process immediately, so FormClosing is not raised
    ''' afterwards.
    ''' </summary>
    Private Sub BeendenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BeendenToolStripMenuItem.Click

        Dim reply As Object = MsgBox("Nicht gespeicherte Daten gehen beim Beenden des Programms verloren." & Chr(13) & Chr(13) & "Möchten Sie Ihre Daten speichern ?", MsgBoxStyle.YesNoCancel, "Beenden")
        If reply = vbCancel Then
            Exit Sub
        ElseIf reply = vbNo Then
            End
        ElseIf reply = vbYes Then
            speichern()
            If abbruch = True Then
                Exit Sub
            End If
        End If

        End
    End Sub

    ''' <summary>
    ''' Same prompt and logic as the Beenden menu item, but a cancel or a failed save sets e.Cancel
    ''' so the window stays open.
    ''' </summary>
    Private Sub Form1_formclosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim reply As Object = MsgBox("Nicht gespeicherte Daten gehen beim Beenden des Programms verloren." & Chr(13) & Chr(13) & "Möchten Sie Ihre Daten speichern ?", MsgBoxStyle.YesNoCancel, "Beenden")
        If reply = vbCancel Then
            e.Cancel = True
            Exit Sub
        ElseIf reply = vbNo Then
            End
        ElseIf reply = vbYes Then
            speichern()
            If abbruch = True Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        End
    End Sub

    Private Sub DruckenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DruckenToolStripMenuItem.Click
        drucken()
    End Sub

    Private Sub Combo4_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Combo4.SelectedIndexChanged, Combo4.Click
        combo4_Prüfen()

    End Sub
    ''' <summary>
    ''' Only when check1 is checked does Combo4 decide fg7(10,4): index 0 writes 24500 and any other
    ''' index writes 0. When check1 is unchecked the cell keeps its value, but fg7 is recalculated
    ''' in every case.
    ''' </summary>
    Private Sub combo4_Prüfen()
        Try

            If check1.Checked = True Then
                If Combo4.SelectedIndex = 0 Then
                    fg7(10, 4) = 24500
                Else
                    fg7(10, 4) = 0
                End If
            End If
            rechnen_fg7()

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' When SelectedIndex reads 5 as a tab change begins, the result from fg6 row 10, column 4 is
    ''' copied into fg7 row 4, column 3 and fg7 is recalculated, so fg7 is not left with a stale
    ''' value.
    ''' </summary>
    Private Sub tabc_selecting(sender As Object, e As System.Windows.Forms.TabControlCancelEventArgs) Handles TabC.Selecting
        Try
            If TabC.SelectedIndex = 5 Then

                fg7(4, 3) = fg6(10, 4)
                rechnen_fg7()

            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

    Private Sub RückgängigToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RückgängigToolStripMenuItem.Click

        ' Undoes the last edit of the focused field.
        If TypeOf ActiveControl Is TextBoxBase Then CType(ActiveControl, TextBoxBase).Undo()

    End Sub

    ''' <summary>
    ''' Selects the whole line of the focused control with Home and Shift+End before sending Ctrl+X,
    ''' so the action always covers the entire line rather than just the user's selection. Copy and
    ''' paste below work the same way.
    ''' </summary>
    Private Sub AusschneidenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AusschneidenToolStripMenuItem.Click

        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(X)")
    End Sub

    Private Sub KopierenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles KopierenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(C)")
    End Sub

    Private Sub EinfügenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EinfügenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(V)")
    End Sub


    ''' <summary>
    ''' GroupBox1 is enabled only while check1 is checked. The Combo1 handler can also hide both
    ''' controls.
    ''' </summary>
    Private Sub check1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles check1.CheckedChanged
        If check1.Checked Then
            GroupBox1.Enabled = True
        Else
            GroupBox1.Enabled = False

        End If
    End Sub


    Private Sub NeuToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NeuToolStripMenuItem.Click
        leeren()
        Grid_Formatierungen()
    End Sub

    ''' <summary>
    ''' Hands a fixed web address to the shell, which opens it with the system's default handler.
    ''' Failures are shown in a message box.
    ''' </summary>
    Private Sub UpdateToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles UpdateToolStripMenuItem1.Click

        Try

            Process.Start("http://www.updates.example/start/showdoi/?doi=AAAAD-48813")


        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' When geba is False, opens the help file next to the executable through the shell; otherwise
    ''' it shows the Impressum form modally. Any exception is swallowed without a message.
    ''' </summary>
    Private Sub ImpressumToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ImpressumToolStripMenuItem.Click

        Try
            Dim strProgrammPfad As String

            If geba = False Then
                strProgrammPfad = My.Application.Info.DirectoryPath & "\" & "Impressum.chm"
                Process.Start(strProgrammPfad)
            Else
                Dim sf As Impressum = New Impressum
                sf.ShowDialog()

            End If


        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Opens the help file from the program directory through the shell. A missing file is reported
    ''' by a message box.
    ''' </summary>
    Private Sub NutzungsbestimmungenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NutzungsbestimmungenToolStripMenuItem.Click

        Try
            Dim strProgrammPfad As String
            strProgrammPfad = My.Application.Info.DirectoryPath & "\" & "Nutzungsbedingungen.chm"
            Process.Start(strProgrammPfad)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

    Private Sub HilfeToolStripMenuItem_Click_1(sender As System.Object, e As System.EventArgs) Handles HilfeToolStripMenuItem.Click
        My.Computer.Keyboard.SendKeys("{F1}", True)
    End Sub

End Class
