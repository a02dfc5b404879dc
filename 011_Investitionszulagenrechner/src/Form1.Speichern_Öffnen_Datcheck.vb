' Implements the calculator's file handling, input validation and menu commands. Eingabedaten
' copies the form inputs into EG: the thirteen scalar settings go to rows 1 to 13 of column 2, and
' each cell of fg2 goes to EG row 13 plus its row. EG.SaveGrid writes that to an .IZR file, and
' öffnen reverses the mapping after EG.LoadGrid. The datenänderung flag is set by edits, cleared
' by saving, opening or neu, and read by the exit command, which also reads abbruch after
' speichern. Berechnen_Click requires Datcheck to leave mistake False before rechnen and the
' result dialog run.
Imports C1.C1Excel
Imports C1.C1Pdf
Imports C1.Win.C1FlexGrid

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' If the date field holds no parseable date, it falls back to today's date. Any exception
    ''' shows fehlertext in the status label and beeps instead of propagating.
    ''' </summary>
    Private Sub ADAtum_lostfocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If Not IsDate(ADatum.Text) Then ADatum.Text = Today()

        Catch
            TTs.Text = fehlertext
            Beep()
        End Try

    End Sub

    Private Sub TextBox_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RLSumme.GotFocus, zins.GotFocus, AKPlan.GotFocus, ADatum.GotFocus, InvProz.GotFocus, SAfaProz.GotFocus, Planjahr.GotFocus, DiZins.GotFocus, ND.GotFocus, Bescheidmonate.GotFocus, AKIst.GotFocus
        ' Records the text a numeric or date field held when it gained focus. ADatum also has
        ' ADatum_gotfocus attached, so both handlers run for it.
        wertalt = CType(sender, Control).Text
    End Sub
    Private Sub combo_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo2.GotFocus, combo3.GotFocus, Combo1.GotFocus
        tk = sender
        ' The index at focus time is the baseline that combo_leave compares against.
        comboindexalt = tk.SelectedIndex
    End Sub
    Private Sub combo_leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo2.Leave, combo3.Leave, Combo1.Leave
        tk = sender
        ' Only a real change of selection marks the data as modified and blanks the shown
        ' advantage with "--". Tabbing through a combo without changing it leaves datenänderung
        ' alone.
        If tk.SelectedIndex <> comboindexalt Then
            datenänderung = True
            Vorteil.Text = "--"
        End If
    End Sub
    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        öffnen()
    End Sub

    Private Sub ADatum_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ADatum.GotFocus
        ADatum.SelectAll()
    End Sub

    Private Sub ADatum_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles ADatum.MaskInputRejected
        Try
            ' Any rejected keystroke invalidates the last result shown in Vorteil.
            Vorteil.Text = "--"
            If Not IsDate(ADatum.Text) Then
                TTs.Text = "Ungültiges Datum"
                ' An unparseable date is cleared, and focus is forced back so the user must
                ' re-enter it.
                ADatum.Text = ""
                ADatum.Focus()
            Else
                ' Clears the message only if it is this handler's own message, so other status
                ' text survives.
                If TTs.Text = "Ungültiges Datum" Then TTs.Text = ""
            End If

        Catch
            TTs.Text = fehlertext
            Beep()
        End Try

    End Sub


    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click
        ' Moving focus to EG makes the control that had focus raise its leave events before
        ' speichern reads the values.
        EG.Focus()
        speichern()
    End Sub

    Private Sub ToolStripButtonNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonNeu.Click
        neu()
    End Sub

    Private Sub SpeichernUnterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        speichern()
    End Sub

    Private Sub SpeichernUnterToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem1.Click
        speichernunter()
    End Sub

    Private Sub speichernunter()
        Try
            ' Eingabedaten must fill EG before SaveGrid, because the file is written from EG and
            ' not from the input controls.
            Eingabedaten()
            SaveFileDialog1.Filter = "(*.IZR)|*.IZR"

            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                EG.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.Binary, FileFlags.AsDisplayed)
                dateiname = SaveFileDialog1.FileName
                ' The title and status label show the path of the file just written.
                Me.Text = "Investitionsabzugsbetragsrechner - 7g EStG " & Programmname & "     " & dateiname
                TTs.Text = dateiname
                datenänderung = False
                ' abbruch tells the exit handler whether the save dialog was cancelled or the save failed.
                abbruch = False
            Else
                ' A cancelled dialog counts as an abort, so the exit command keeps the program
                ' open.
                abbruch = True
            End If
        Catch
            abbruch = True
            TTs.Text = fehlertext
            Beep()
        End Try
    End Sub

    Private Sub NeuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuToolStripMenuItem.Click
        neu()
    End Sub

    Private Sub speichern()
        Try
            ' A non-empty dateiname means the data was saved or opened before, so it is
            ' overwritten without a dialog. For a new document, the work goes to speichernunter,
            ' which asks for a path.
            If dateiname <> "" Then
                Eingabedaten()
                SaveFileDialog1.FileName = dateiname
                EG.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.Binary, FileFlags.AsDisplayed)
                datenänderung = False
                abbruch = False
            Else
                SaveFileDialog1.FileName = ""
                speichernunter()
            End If

        Catch
            abbruch = True
            TTs.Text = fehlertext
            Beep()
        End Try

    End Sub
    ''' <summary>
    ''' Loads an .IZR file into EG and then copies its cells back into the form using the row layout
    ''' written by Eingabedaten.
    ''' </summary>
    Private Sub öffnen()

        Try

            OpenFileDialog1.Filter = "(*.IZR)|*.IZR"

            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then

                EG.LoadGrid(OpenFileDialog1.FileName, FileFormatEnum.Binary, FileFlags.AsDisplayed)
                dateiname = OpenFileDialog1.FileName
                Me.Text = "Investitionsabzugsbetragsrechner - 7g EStG " & Programmname & "     " & dateiname
                TTs.Text = dateiname
                TabC.SelectedIndex = 0
                ' Combo indexes are read with CByte and without an empty check, so an empty cell
                ' throws. The rest of the loading is then skipped and the status shows fehlertext.
                Combo1.SelectedIndex = CByte(EG.Item(1, 2))
                ' Empty cells are skipped, so the control keeps whatever value it had before
                ' loading.
                If EG.Item(2, 2) <> "" Then Planjahr.Value = EG.Item(2, 2)
                If EG.Item(3, 2) <> "" Then AKPlan.Value = EG.Item(3, 2)
                If EG.Item(4, 2) <> "" Then InvProz.Value = EG.Item(4, 2)
                If EG.Item(5, 2) <> "" Then ADatum.Text = EG.Item(5, 2)
                If EG.Item(6, 2) <> "" Then ND.Value = EG.Item(6, 2)
                If EG.Item(7, 2) <> "" Then SAfaProz.Value = EG.Item(7, 2)
                If EG.Item(8, 2) <> "" Then DiZins.Value = EG.Item(8, 2)
                If EG.Item(9, 2) <> "" Then RLSumme.Value = EG.Item(9, 2)
                combo2.SelectedIndex = CByte(EG.Item(10, 2))
                If EG.Item(11, 2) <> "" Then AKIst.Value = EG.Item(11, 2)
                If EG.Item(12, 2) <> "" Then Bescheidmonate.Value = EG.Item(12, 2)
                combo3.SelectedIndex = CByte(EG.Item(13, 2))
                ' This offset matches Eingabedaten: fg2 cell (1,1) is read from EG cell (14,1),
                ' and fg2 cell (2,3) from EG cell (15,3).
                j = 13
                For i = 1 To fg2.Rows.Count - 1
                    For z = 1 To fg2.Cols.Count - 1
                        If EG.Item(j + i, z) <> "" Then fg2.Item(i, z) = EG.Item(j + i, z)
                    Next
                Next
                Vorteil.Text = "--"
                ' Freshly loaded data counts as unmodified, and Planjahrrechnen then recomputes
                ' from the loaded plan year.
                datenänderung = False
                Planjahrrechnen()
            End If
        Catch
            TTs.Text = fehlertext
            Beep()
        End Try

        ' These two lines follow the Try block, so they run even when the dialog is cancelled or
        ' loading fails.
        KeyPreview = True
        fg2.Select(0, 0, 0, 0)
    End Sub
    ''' <summary>
    ''' Resets the form to a new, unnamed calculation with default inputs and an all-zero fg2.
    ''' </summary>
    Private Sub neu()
        Try
            GroupBox1.Focus()
            Me.Text = "Investitionsabzugsbetragsrechner - 7g EStG " & Programmname

            datenänderung = False
            ' An empty dateiname makes the next speichern go through the Save As dialog.
            dateiname = ""
            Vorteil.Text = "--"

            ' The inner Try lets a failed default assignment still reach Planjahrrechnen and the
            ' selection reset below.
            Try
                Combo1.SelectedIndex = 0
                Planjahr.Value() = Year(Today)
                AKPlan.Value = 0
                ' The defaults of 40 for InvProz and 20 for SAfaProz equal the upper limits that
                ' Datcheck accepts.
                InvProz.Value() = 40
                ADatum.Text = Today()
                ND.Value() = 0
                SAfaProz.Value() = 20
                DiZins.Value() = 10
                RLSumme.Value() = 0
                AKIst.Value = 0
                combo2.SelectedIndex = 0
                Bescheidmonate.Value() = 12
                combo3.SelectedIndex = 0

                For i = 1 To fg2.Rows.Count - 1
                    For z = 1 To fg2.Cols.Count - 1
                        fg2.Item(i, z) = 0
                    Next
                Next
                TTs.Text = ""
                TabC.SelectedIndex = 0

            Catch
                TTs.Text = fehlertext
                Beep()
            End Try
            Planjahrrechnen()
            fg2.Select(0, 0, 0, 0)
        Catch
            TTs.Text = fehlertext
            Beep()
        End Try

    End Sub


    ''' <summary>
    ''' Writes every input into EG so SaveGrid can persist it. The cell layout must stay in step
    ''' with the reads in öffnen.
    ''' </summary>
    Private Sub Eingabedaten()
        Try
            EG.Item(1, 2) = Combo1.SelectedIndex
            EG.Item(2, 2) = Planjahr.Value
            EG.Item(3, 2) = AKPlan.Value
            EG.Item(4, 2) = InvProz.Value
            EG.Item(5, 2) = ADatum.Text
            EG.Item(6, 2) = ND.Value
            EG.Item(7, 2) = SAfaProz.Value
            EG.Item(8, 2) = DiZins.Value
            EG.Item(9, 2) = RLSumme.Value
            EG.Item(10, 2) = combo2.SelectedIndex
            EG.Item(11, 2) = AKIst.Value
            EG.Item(12, 2) = Bescheidmonate.Value
            EG.Item(13, 2) = combo3.SelectedIndex
            fg2.Select(0, 0, 0, 0)


            j = 13

            For i = 1 To fg2.Rows.Count - 1

                For z = 1 To fg2.Cols.Count - 1

                    ' Only rows and columns from 1 upward are copied, so fg2's row 0 and column 0
                    ' are not stored.
                    EG.Item(j + i, z) = fg2.Item(i, z)

                Next
            Next

        Catch
            TTs.Text = fehlertext
            Beep()
        End Try
    End Sub
    Private Sub leeren()
        Try
            ' Replaces an empty plan-year field with 0, so the numeric comparisons that follow do
            ' not act on an empty control.
            If Planjahr.Text = "" Then Planjahr.Value = 0

        Catch
            TTs.Text = fehlertext
            Beep()
        End Try
    End Sub
    ''' <summary>
    ''' Validates the inputs in a fixed order and stops at the first failure. That failure sets
    ''' mistake, colours the control and TTs salmon, shows a message, switches tabs and focuses the
    ''' control. Each check that passes resets its control's colour, so a corrected field loses its
    ''' highlight on the next run.
    ''' </summary>
    Private Sub Datcheck()

        Try

            leeren()

            ' Berechnen_Click reads mistake right after this call to decide whether to calculate.
            mistake = False

            TTs.Text = ""

            If Planjahr.Text = "" Then Planjahr.Value = 0

            ' Plan years before 2008 are rejected. The empty-to-zero step above makes a blank
            ' field fail here as well.
            If Planjahr.Value < 2008 Then
                Planjahr.BackColor = Color.FromArgb(255, 160, 122)
                mistake = True
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Es sind Berechnungen ab 2008 möglich."
                TabC.SelectedIndex = 0
                Planjahr.Focus()
                Beep()
                Exit Sub
            Else
                Planjahr.BackColor = Nothing
            End If

            If InvProz.Text = "" Then InvProz.Value = 0

            If InvProz.Value > 40 Then
                InvProz.BackColor = Color.FromArgb(255, 160, 122)
                mistake = True
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Die Höchstgrenze beträgt 40%"
                TabC.SelectedIndex = 0
                InvProz.Focus()
                Beep()
                Exit Sub
            Else
                InvProz.BackColor = Nothing
            End If

            If RLSumme.Text = "" Then RLSumme.Value = 0

            If RLSumme.Value > 200000 Then
                RLSumme.BackColor = Color.FromArgb(255, 160, 122)
                mistake = True
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Der Maxialbetrag beträgt 200.000 €"
                TabC.SelectedIndex = 0
                RLSumme.Focus()
                Beep()
                Exit Sub
            Else
                RLSumme.BackColor = Nothing
            End If


            If Not IsDate(ADatum.Text) Then ADatum.Text = Today()

            ' The acquisition year must be strictly after the plan year. With Planjahr 2010, a
            ' date in 2010 fails and a date in 2011 passes.
            If Year(CDate(ADatum.Text)) <= Planjahr.Value Then
                ADatum.BackColor = Color.FromArgb(255, 160, 122)
                mistake = True
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Das Anschaffungsjahr muss größer sein als das Planungsjahr"
                TabC.SelectedIndex = 0
                ADatum.Focus()
                Beep()
                Exit Sub
            Else
                ADatum.BackColor = Nothing
            End If

            If SAfaProz.Text = "" Then SAfaProz.Value = 0

            If SAfaProz.Value > 20 Then
                SAfaProz.BackColor = Color.FromArgb(255, 160, 122)
                mistake = True
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Die Höchstgrenze beträgt 20%"
                TabC.SelectedIndex = 0
                SAfaProz.Focus()
                Beep()
                Exit Sub
            Else
                SAfaProz.BackColor = Nothing
            End If

            ' Only fg2 row 1, columns 1 to Anzahljahre, is range-checked. A value of 1000 or more
            ' fails, and the offending cell is selected with an OrangeRed focus style.
            For i = 1 To 1
                For j = 1 To Anzahljahre
                    If fg2.Item(i, j) >= 1000 Then
                        mistake = True
                        TabC.SelectedIndex = 1
                        fg2.Focus()
                        fg2.Select(i, j, i, j)
                        fg2.Styles.Focus.BackColor = Color.OrangeRed
                        TTs.BackColor = Color.FromArgb(255, 160, 122)
                        TTs.Text = "Hebesätze bewegen sich i.d.R. zwischen 200 und 500"
                        Beep()
                        Exit Sub
                    End If
                Next
            Next

            If AKPlan.Text = "" Then AKPlan.Value = 0

            If AKIst.Text = "" Then AKIst.Value = 0

            ' At least one of the planned or actual acquisition costs must be non-zero. Both
            ' fields are highlighted because either one can satisfy the check.
            If AKIst.Value = 0 And AKPlan.Value = 0 Then
                AKPlan.BackColor = Color.FromArgb(255, 160, 122)
                AKIst.BackColor = Color.FromArgb(255, 160, 122)
                mistake = True
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Entweder die Plan- oder die Ist-Anschaffungskosten müssen mindestens positiv sein."
                TabC.SelectedIndex = 0
                AKIst.Focus()
                Beep()
                Exit Sub
            Else
                AKPlan.BackColor = Nothing
                AKIst.BackColor = Nothing
            End If

            Exist_Steuerdaten = False

            ' Scans fg2 rows 1 to 3 for any non-zero cell. Both loops stop at the first hit.
            For i = 1 To 3

                For j = 1 To Anzahljahre
                    If fg2.Item(i, j) <> 0 Then
                        Exist_Steuerdaten = True
                        Exit For
                    End If
                Next
                If Exist_Steuerdaten Then Exit For
            Next

            ' Unlike the other failures, this one switches to the second tab without beeping or
            ' moving focus.
            If Not Exist_Steuerdaten Then
                mistake = True
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Sie müssen noch Steuerdaten eingeben !"
                TabC.SelectedIndex = 1 '2. Reiter

                Exit Sub
            Else
                TTs.BackColor = Nothing
            End If
            ' The grid's focus colour returns to white only when every check has passed.
            fg2.Styles.Focus.BackColor = Color.White

        Catch
            TTs.Text = fehlertext
            Beep()
        End Try

    End Sub

    Private Sub Berechnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Berechnen.Click
        Try
            ' Selecting Combo1 first moves focus off the field being edited, so its leave and
            ' lost-focus handlers run before Datcheck reads the values.
            Combo1.Select()

            Datcheck()

            If mistake Then Exit Sub
            TTs.Text = ""
            rechnen()

            Ergebnisbildschirm()
        Catch
            TTs.Text = fehlertext
            Beep()
        End Try
    End Sub
    Private Sub Ergebnisbildschirm()
        Try

            Dim Ergebnisform As New Ergebnisse
            Me.Cursor = Cursors.WaitCursor

            ' Hands fg3, the year count and the Combo1 selection to the result form before it is
            ' shown.
            Ergebnisform.Erganzeigen(fg3, Anzahljahre, Combo1.SelectedIndex)

            ' ShowDialog blocks until the user closes the results. The form is then disposed and
            ' the cursor restored.
            Ergebnisform.ShowDialog()
            Ergebnisform.Dispose()
            Me.Cursor = Cursors.Default

        Catch
            TTs.Text = fehlertext
            Beep()
        End Try
    End Sub
    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Try
            If datenänderung Then
                ' Asks the user to save, discard or cancel only when there are unsaved changes.
                Dim speicher As Object = MsgBox("Nicht gespeicherte Daten gehen beim Beenden des Programms verloren." & vbCr & vbCr & "Möchten Sie Ihre Daten speichern ?", vbYesNoCancel, "Beenden")

                Select Case speicher
                    Case MsgBoxResult.Cancel

                        ' Cancel leaves the program running with the data untouched.
                        Exit Sub

                    Case MsgBoxResult.No

                        End

                    Case MsgBoxResult.Yes

                        ' After speichern, abbruch is True if the Save As dialog was cancelled or
                        ' the save threw. In that case the program stays open instead of ending.
                        speichern()

                        If abbruch Then
                            Exit Sub
                        End If

                        End

                End Select
            Else
                End
            End If

        Catch
            TTs.Text = fehlertext
            Beep()
        End Try
    End Sub

    Private Sub HilfeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HilfeToolStripMenuItem.Click
        ' Sends F1 to the focused control and waits for it to be processed, so whatever help the
        ' control's F1 handling provides comes up.
        My.Computer.Keyboard.SendKeys("{F1}", True)
    End Sub

    Private Sub KopierenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KopierenToolStripMenuItem.Click
        ' Home followed by Shift+End selects from the start to the end of the focused text field's
        ' line, and the copy then takes that whole line.
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(C)")
    End Sub

    Private Sub EinfügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EinfügenToolStripMenuItem.Click
        ' The same Home and Shift+End selection comes first, so pasting replaces the whole line
        ' rather than inserting at the caret.
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(V)")
    End Sub

    Private Sub AusschneidenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AusschneidenToolStripMenuItem.Click
        ' The line is selected before cutting, so the whole line is removed and placed on the
        ' clipboard.
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(X)")
    End Sub
End Class
