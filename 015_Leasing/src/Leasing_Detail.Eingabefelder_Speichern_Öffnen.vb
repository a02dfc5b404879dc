' Handles input tracking, saving, opening and resetting for the leasing detail form. Whenever a
' field, combo box or check box differs after editing from its value on entry, the form sets the
' shared datenänderung flag and calls ausblenden to hide the results. Saving goes through
' Eingabedaten, which copies the controls into column 2 of the EG grid; EG is then written to the
' chosen .LRD file, and the three tax grids are written to sibling files. Opening reverses this
' and then recomputes the last rate date with Enddat. The close handler and Änderungscheck check
' the flag before data is lost.
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Globalization.NumberStyles
Imports System.Globalization.CultureInfo
Imports System.Globalization.NumberFormatInfo
Imports System.IO
Imports C1.C1Excel
Imports C1.C1Pdf
Imports C1.C1Pdf.Text
Imports System.Drawing.Printing
Imports System.Drawing.Graphics
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Imports C1.Framework

Partial Public Class Leasing_Detail
    Inherits System.Windows.Forms.Form


#Region "Textboxen"


    ''' <summary>
    ''' Computes the date of the last rate as the leasing start plus (Ratenzahl − 1) ×
    ''' (combo2.SelectedIndex + 1) months. For example, 36 rates with index 0 add 35 months, and
    ''' with index 2 add 105 months. When check3 is ticked, the residual value date follows that
    ''' result.
    ''' </summary>
    Private Sub Enddat()
        ' An empty rate count is forced to 0, so the date block below is skipped rather than
        ' failing on an empty value.
        If Ratenzahl.Text = "" Then Ratenzahl.Value = 0
        If IsDate(Leasing_Datum.Value) And Ratenzahl.Value > 0 Then
            Datum_letzteRate.Value = DateAdd(DateInterval.Month, ((Ratenzahl.Value - 1) * (combo2.SelectedIndex + 1)), CDate(Leasing_Datum.Value)) 'Enddatum
            If (check3.Checked = True) Then
                RW_Datum.Value = Datum_letzteRate.Value
            End If
        End If
    End Sub


    ''' <summary>
    ''' Both LostFocus and Leave are wired, so Enddat can run twice for one focus exit; the result
    ''' is the same each time because it only derives dates from the current inputs.
    ''' </summary>
    Private Sub Enddatum_Ändern(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ratenzahl.LostFocus, Ratenzahl.Leave, _
    Leasing_Datum.LostFocus, Leasing_Datum.Leave, combo2.LostFocus, combo2.Leave
    Enddat()
    End Sub


    ''' <summary>
    ''' Only marks the data as changed; wertalt holds the text the field had on entry, and any
    ''' difference counts as a change.
    ''' </summary>
    Private Sub TextBox_lostfocus_Datum(ByVal sender As Object, ByVal e As System.EventArgs) Handles Sz_Datum.LostFocus, _
    AK_Datum.LostFocus, Leasing_Datum.LostFocus, RW_Datum.LostFocus
        Try
            ' A sender that is not a TextBox makes the cast throw, and the message ends up in the
            ' status label instead of crashing the form.
            tb = CType(sender, System.Windows.Forms.TextBox)
            ' An emptied field is filled with "0" before the comparison, so clearing a field that
            ' held "0" does not count as a change.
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
    ''' Remembers the index on entry so combo_leave can tell a real selection change from mere focus
    ''' movement; the tk and comboindexalt fields are shared by both combo boxes.
    ''' </summary>
    Private Sub combo_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo2.GotFocus, Combo1.GotFocus
        tk = CType(sender, System.Windows.Forms.ComboBox)
        comboindexalt = tk.SelectedIndex
    End Sub

    Private Sub combo_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo1.Leave, combo2.Leave
        Try
            tk = CType(sender, System.Windows.Forms.ComboBox)
            If tk.SelectedIndex <> comboindexalt Then
                datenänderung = True
                ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
#End Region

#Region "CheckDate"

#End Region

#Region "Checkboxes"

    ''' <summary>
    ''' Same entry/leave pattern as the combo boxes, storing the check state in checkindexalt for
    ''' check1 only.
    ''' </summary>
    Private Sub checkbox_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles check1.GotFocus
        Try
            tc = CType(sender, System.Windows.Forms.CheckBox)
            checkindexalt = tc.Checked
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub checkbox_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles check1.Leave
        Try
            tc = CType(sender, System.Windows.Forms.CheckBox)
            If tc.Checked <> checkindexalt Then
                datenänderung = True
                ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

#End Region

#Region "TabControl"

    ''' <summary>
    ''' On the third tab KeyPreview is switched off, so key presses go straight to the control there
    ''' instead of passing through the form's key handling first. The other tabs switch it back on.
    ''' </summary>
    Private Sub tabA_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabA.Click
        Try
            KeyPreview = True
            If TabA.SelectedIndex = 2 Then
                KeyPreview = False
            End If
            If TabA.SelectedIndex = 1 Then
                ' Moves the selection of the three tax grids to cell (0,0) each time the second
                ' tab is shown.
                fgGewSt.Select(0, 0, 0, 0)
                fgEst.Select(0, 0, 0, 0)
                fgKöst.Select(0, 0, 0, 0)
            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try


    End Sub

    ''' <summary>
    ''' Clears any status message and its warning colour when the user leaves a tab, so errors do
    ''' not linger on the next page.
    ''' </summary>
    Private Sub tabA_change(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabA.Deselected
        TTs.Text = ""
        TTs.BackColor = Color.Empty
    End Sub

#End Region

#Region "Subs"
  
    Private Sub Form1_formclosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Moving focus away first fires the pending Leave handlers, so an edit in the active
            ' field updates datenänderung before the flag is checked.
            ToolStrip1.Focus()
            If datenänderung = True Then
                Dim J As Object = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & Chr(13) & "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & Chr(13) + Chr(13) & "Möchten Sie nun speichern ?", MsgBoxStyle.YesNoCancel, "Speichern")
                ' Cancel keeps the form open. No clears the flag before calling Close again, so
                ' the nested closing event passes this check without asking a second time.
                If J = MsgBoxResult.Cancel Then
                    e.Cancel = True
                ElseIf J = MsgBoxResult.No Then
                    datenänderung = False
                    Me.Close()
                ElseIf J = MsgBoxResult.Yes Then
                    speichern()
                    ' speichern leaves the flag set when no file was written, for example when the
                    ' Save dialog was cancelled or a save threw, so closing is cancelled then.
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
            ToolStrip1.Focus()
            If datenänderung = True Then
                ' Offers only Yes or No, so the caller cannot abort here. A No throws away the
                ' changed state by clearing the flag.
                Dim J As Object = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & Chr(13) & "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & Chr(13) + Chr(13) & "Möchten Sie nun speichern ?", MsgBoxStyle.YesNo, "Speichern")
                If J = MsgBoxResult.No Then
                    datenänderung = False
                    Exit Sub
                ElseIf J = MsgBoxResult.Yes Then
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
            TabA.Focus()
            ' The controls must be copied into EG before EG is saved, or the file would hold the
            ' previous values.
            Eingabedaten()
            SaveFileDialog1.Filter = "(*.LRD)|*.LRD"
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                ' EG, holding the inputs, goes into the .LRD file itself. Each tax grid goes into
                ' a file in the same folder named with a prefix and the base name, without an
                ' extension. For example, C:\x\Vertrag.LRD also produces
                ' C:\x\Leasing_GewStA_Vertrag.
                EG.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.TextCustom, FileFlags.AsDisplayed)
                Dateiname = SaveFileDialog1.FileName

                Dim d As String = System.IO.Path.GetDirectoryName(SaveFileDialog1.FileName)
                Dim f$

                Dim m$
                Dim k$
                Dim n$

                n$ = System.IO.Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName)
                m$ = d & "\Leasing_GewStA_" & n$
                f$ = d & "\Leasing_EstA_" & n$
                k$ = d & "\Leasing_KöstA_" & n$

                fgGewSt.SaveGrid(m$, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                fgEst.SaveGrid(f$, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                fgKöst.SaveGrid(k$, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)


                Me.Text = "Leasing - Gesamtkosten und Effektivzins " & Programmname & "     " & Dateiname
                TTs.Text = Dateiname
                datenänderung = False
                abbruch = False
            Else
                ' abbruch records whether the user cancelled the dialog.
                abbruch = True
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Overwrites the current file without a dialog. Only when no file name is known yet does it
    ''' fall back to speichernunter.
    ''' </summary>
    Private Sub speichern()
        Try
            If Dateiname <> "" Then
                Eingabedaten()
                SaveFileDialog1.FileName = Dateiname
                EG.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.TextCustom, FileFlags.AsDisplayed)
                Dim d As String = System.IO.Path.GetDirectoryName(SaveFileDialog1.FileName)
                Dim f$

                Dim m$
                Dim k$
                Dim n$

                n$ = System.IO.Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName)
                m$ = d & "\Leasing_GewStA_" & n$
                f$ = d & "\Leasing_EstA_" & n$
                k$ = d & "\Leasing_KöstA_" & n$

                fgGewSt.SaveGrid(m$, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                fgEst.SaveGrid(f$, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                fgKöst.SaveGrid(k$, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)

                ' Reached only after all four grids were written; an exception in any SaveGrid
                ' skips this line and the form stays marked as changed.
                datenänderung = False
            Else
                Me.SaveFileDialog1.FileName = ""
                speichernunter()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Fixed row layout of the save file, with each value in column 2. Row 19 is not written, and
    ''' the last rate date is not stored because öffnen recomputes it with Enddat. Rows must stay in
    ''' step with öffnen.
    ''' </summary>
    Private Sub Eingabedaten()
        Try
            EG(1, 2) = AK.Value
            EG(2, 2) = AK_Datum.Text
            EG(3, 2) = Sz.Value
            EG(4, 2) = Sz_Datum.Text
            EG(5, 2) = Leasingrate.Value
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
    ''' Called after any input change so that results computed from older inputs are neither shown
    ''' nor printed or exported until they are calculated again.
    ''' </summary>
    Private Sub ausblenden()
        Try

            ErgBox.Visible = False
            ErgBox2.Visible = False
            p.Enabled = False
            Me.DruckenToolStripMenuItem.Enabled = False
            PDF_Export.Enabled = False
            ToolStripExcel.Enabled = False

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub öffnen()
        Try
            KeyPreview = True
            OpenFileDialog1.Filter = "(*.LRD)|*.LRD"
            If OpenFileDialog1.ShowDialog = DialogResult.OK Then

                Dim p = OpenFileDialog1.FileName
                ' Takes the last four characters of the chosen path, which must be the extension
                ' including its dot.
                p = Mid(p, Len(p) - 3, 4)
                ' The last four characters are compared without regard to case, so a file named
                ' with a lowercase .lrd is accepted.
                If UCase(p) <> ".LRD" Then
                    TTs.Text = "Kein zulässiger Dateityp. Nur Dateien mit der Endung .LRD sind zulässig."
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    Exit Sub
                End If
                TTs.BackColor = Color.Empty


                ' Reads the rows back in the same layout that Eingabedaten writes.
                EG.LoadGrid(OpenFileDialog1.FileName, FileFormatEnum.TextCustom, FileFlags.AsDisplayed)
                Dateiname = OpenFileDialog1.FileName
                Me.Text = "Leasing - Gesamtkosten und Effektivzins " & Programmname & "     " & Dateiname
                TTs.Text = Dateiname
                TabA.SelectedIndex = 0
                AK.Value = EG(1, 2)
                AK_Datum.Text = EG(2, 2)
                Sz.Value = EG(3, 2)
                Sz_Datum.Text = EG(4, 2)
                Leasingrate.Value = EG(5, 2)
                Leasing_Datum.Text = EG(6, 2)
                ' Indices are converted with CByte, so a stored value outside 0–255 throws and
                ' stops the load at this point.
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
                ' With check3 ticked the residual value date is not read from the file; Enddat
                ' sets it below from the last rate date.
                If check3.Checked = False Then
                    RW_Datum.Text = EG(10, 2)
                End If
                Monatsletzter()

                ' Cleared after all controls are filled, so loading a file does not count as an
                ' unsaved change.
                datenänderung = False
                Dim d As String = System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName)
                Dim f$
                Dim m$
                Dim k$
                Dim n$
                n$ = System.IO.Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)
                m$ = d & "\Leasing_GewStA_" & n$
                f$ = d & "\Leasing_EstA_" & n$
                k$ = d & "\Leasing_KöstA_" & n$
                ' The tax grids are read from the same prefixed sibling files that speichern
                ' writes; a missing file throws and is reported in the status label.
                fgGewSt.LoadGrid(m$, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                fgEst.LoadGrid(f$, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                fgKöst.LoadGrid(k$, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                Enddat()

                ' The third tab shows an icon only when the note is not empty, as a hint that a
                ' note exists.
                If Notiz.Text <> "" Then
                    TabA.TabPages(2).ImageIndex = 0
                Else
                    TabA.TabPages(2).ImageIndex = -1
                End If
            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
        ' Runs even after a cancelled dialog or an error, so key handling is back on after every
        ' attempt to open.
        KeyPreview = True
    End Sub
    ''' <summary>
    ''' Resets all inputs to defaults, starting a new unnamed calculation. Dates become today,
    ''' amounts become zero, and Combo1 takes its index from cell (1,1) of fgVW.
    ''' </summary>
    Private Sub leeren()
        Try
            EG.Focus()
            TabA.SelectedIndex = 0
            ausblenden()
            Me.Text = "Leasing - Gesamtkosten und Effektivzins " & Programmname
            datenänderung = False
            Dateiname = ""
            AK.Value = 0
            AK_Datum.Value = Today()
            Sz.Value = 0
            Sz_Datum.Value = Today()
            Leasingrate.Value = 0
            Leasing_Datum.Value = Today()
            combo2.SelectedIndex = 0
            Ratenzahl.Value = 0
            restwert.Value = 0
            RW_Datum.Value = Today()
            Combo1.SelectedIndex = fgVW(1, 1)
            check1.Checked = False
            Notiz.Value = ""

            Datum_letzteRate.Value = Today()
            check3.Checked = True
            rb1.Checked = True
            rb5.Checked = True
            rb7.Checked = True
            Check2.Checked = False
            ' Each default tax table is loaded in its own Try, so one missing or unreadable file
            ' does not stop the others from loading or the reset from finishing.
            Try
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

#End Region


#Region "Menu"

    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub SpeichernUnterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        ' Moving focus off the active field first commits its pending Leave handling; speichern
        ' then writes to the current file and asks for a name only when none is set.
        TabA.Focus()
        speichern()
    End Sub

    Private Sub SpeichernUnterToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem1.Click
        speichernunter()
    End Sub
    ''' <summary>
    ''' Results are hidden after opening, so nothing from the previous calculation stays visible or
    ''' can be printed for the newly loaded data.
    ''' </summary>
    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        öffnen()
        ausblenden()
    End Sub


#End Region

End Class
