Imports C1.Win.C1FlexGrid

' The rest of Prämie_Leibrente, after its sister forms: Load, file menu, focus handlers and outputs
' as Prämie_Todesfallversicherung has them, the Einfach-Version as Leibrente has it, the premium by
' the equivalence principle as Prämie_LV computes it.
Partial Public Class Prämie_Leibrente
    Inherits System.Windows.Forms.Form

#Region "Laden"

    ''' <summary>
    ''' Copied from Module1.allhilfe when the form loads, so the form keeps the mode it was opened
    ''' with even if the module value changes later.
    ''' </summary>
    Friend allhilfe As Integer   ' the mode the launcher opened the form with; the form computes in it
    ''' <summary>
    ''' The order of the steps matters. leeren sets the defaults before anything else. The data
    ''' folder must exist before the table copies go into it. Verwaltungladen runs before fgVW is
    ''' read for the tooltip setting. fixcombo takes the designed entries of combo5 before
    ''' combo5_aufbauen clears and rebuilds that list. An exception in any step skips all later
    ''' steps, and the form opens anyway.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        allhilfe = Module1.allhilfe
        Try
            KeyPreview = True
            ' geba decides both the window icon and whether the picture box PBox is shown.
            If geba = True Then
                Me.Icon = New Drawing.Icon(appdatapath + "\prideno2.ico")
                PBox.Visible = False
            Else
                Me.Icon = New Drawing.Icon(appdatapath + "\ALLEVIO.ico")
                PBox.Visible = True
            End If
            toolname = "Prämie einer Leibrentenversicherung "
            leeren()
            ' CreateDirectory does nothing when the folder already exists, so this is safe to call
            ' on every load.
            IO.Directory.CreateDirectory(appdatapath)
            ' Copies of the generation tables in the data folder; an existing copy is kept.
            For Each datei As String In {"\G_Tafel_M.xls", "\G_Tafel_F.xls"}
                ' CopyFile without the overwrite flag throws when the target exists. The empty
                ' Catch turns that into "keep the copy", and it also skips a source file that is
                ' absent.
                Try : My.Computer.FileSystem.CopyFile(My.Application.Info.DirectoryPath + datei, appdatapath + datei) : Catch : End Try
            Next
            tooltip_Texte()
            Verwaltungladen()
            ' fgVW(12, 1): 1 = short tooltips, 2 = none, otherwise long ones.
            Select Case Convert.ToString(fgVW(12, 1))
                Case "1" : ToolTip1.AutoPopDelay = 5000
                Case "2" : ToolTip1.Active = False
                Case Else : ToolTip1.AutoPopDelay = 32000
            End Select
            ToolTip1.InitialDelay = 50
            ToolTip1.ReshowDelay = 50
            ' Called after leeren so that the enabled state of every dependent field matches the
            ' unticked defaults.
            checker()
            checkerb()
            'Festkomboauswahl
            fixcombo.Items.Clear()
            ' The first AnzahlFix_Tafeln entries of combo5, as the designer fills them, are saved
            ' here. After this point fixcombo is the only place they are kept, because
            ' combo5_aufbauen rebuilds combo5 from it.
            For i = 0 To AnzahlFix_Tafeln - 1
                fixcombo.Items.Add(combo5.Items(i))
            Next
            combo5_aufbauen()
            ' "Testversion" appears only when both conditions hold. A full version, or geba being
            ' False, shows the registration from Reg(1) and Reg(2).
            If Vollversion = False And geba = True Then
                ToolStripStatusLabel1.Text = "Testversion"
            Else
                ToolStripStatusLabel1.Text = "Registriert für " + Reg(1) + " " + Reg(2)
            End If
        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub

    ''' <summary>Enter moves on like Tab (KeyPreview is on).</summary>
    Private Sub Form1_Keydown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' ProcessTabKey(True) moves forward in tab order. Setting Handled keeps the focused
        ' control from processing the Enter itself.
        If e.KeyCode = Keys.Enter Then
            ProcessTabKey(True)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all seven boxes and recomputes every enabled state, not only the
    ''' sender's.
    ''' </summary>
    Private Sub check_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check1.CheckedChanged, check2.CheckedChanged, check3.CheckedChanged, check4.CheckedChanged, check5.CheckedChanged, check6.CheckedChanged, check7.CheckedChanged
        checker()
    End Sub

    ''' <summary>Each input is editable only while its checkbox is ticked; it keeps its value.</summary>
    Private Sub checker()
        ' The pairing does not follow the numbers: check2 enables Mindestdatum, check3
        ' Höchstdatum, check5 Minsparrate and check6 Maxsparrate.
        GroupBox3.Enabled = check1.Checked
        GroupBox5.Enabled = check4.Checked
        Höchstdatum.Enabled = check3.Checked
        Minsparrate.Enabled = check5.Checked
        Maxsparrate.Enabled = check6.Checked
        DynAnz.Enabled = check7.Checked
        Mindestdatum.Enabled = check2.Checked
    End Sub

    ''' <summary>
    ''' The simple version's counterpart: check2b and check3b pair with MinJahre and MaxJahre, as
    ''' Berechnen_Einfachversion copies them into check2 and check3.
    ''' </summary>
    Private Sub check_CheckedChangedB(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check1b.CheckedChanged, check2b.CheckedChanged, check3b.CheckedChanged
        checkerb()
    End Sub

    ''' <summary>
    ''' Like checker, a field that is disabled keeps its value, and that value is still saved and
    ''' copied.
    ''' </summary>
    Private Sub checkerb()
        GroupBox3b.Enabled = check1b.Checked
        MaxJahre.Enabled = check3b.Checked
        MinJahre.Enabled = check2b.Checked
    End Sub

    ''' <summary>combo5: the fixed tables, then the user tables (header row of StTafel_path); combo5b a copy.</summary>
    Private Sub combo5_aufbauen()
        ' The outer Catch swallows every error, so a failed rebuild leaves the lists as far as
        ' they got.
        Try
            combo5.Items.Clear()
            For i = 0 To AnzahlFix_Tafeln - 1
                combo5.Items.Add(fixcombo.Items(i))
            Next
            Try
                ' In StTafel_path, row 0 holds one table name per column from column 1 on. The
                ' loop stops at the first empty header. A missing or unreadable file lands in the
                ' inner Catch, and the list then holds only the fixed tables.
                fgSpeich.LoadGrid(StTafel_path, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                For i = 1 To fgSpeich.Cols.Count - 1
                    If Len(fgSpeich(0, i)) <= 0 Then Exit For
                    combo5.Items.Add(fgSpeich(0, i))
                Next
            Catch : End Try
            ' merk restores the selection after the table editor. A value of -1 clears it. A value
            ' beyond the rebuilt list is skipped, so after Clear combo5 has no selection. For
            ' example, merk 5 with only 4 entries leaves it empty.
            If merk >= -1 AndAlso merk < combo5.Items.Count Then
                combo5.SelectedIndex = merk
            End If
            combo5b.Items.Clear()
            For i = 0 To combo5.Items.Count - 1
                combo5b.Items.Add(combo5.Items(i))
            Next
            ' combo5b always returns to index 2, the default also used by leeren. With fewer than
            ' three entries this throws, and the outer Catch takes it.
            combo5b.SelectedIndex = 2
        Catch
        End Try
    End Sub

    ''' <summary>The birth year is asked for only with the two generation tables.</summary>
    Private Sub combo5b_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo5b.SelectedIndexChanged
        ' The last two fixed entries are the generation tables. For example, with AnzahlFix_Tafeln
        ' = 5, only indices 3 and 4 show the birth year. Berechnen_Einfachversion uses the same
        ' test.
        GebJahr.Visible = combo5b.SelectedIndex = AnzahlFix_Tafeln - 1 Or combo5b.SelectedIndex = AnzahlFix_Tafeln - 2
        Label39.Visible = GebJahr.Visible
    End Sub

    ''' <summary>Relabels the currency units and the adjustment modes with the chosen currency.</summary>
    Private Sub Combo10_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo10.SelectedIndexChanged, Combo10.LostFocus, Combo10.Click
        ' This also runs on LostFocus and Click, so the unit labels follow the currency text even
        ' when the index did not change.
        Try
            For Each w In {W1, W2, W3, W4, W5, W6, W7, W8, W9, W10, W11, W12}
                w.Text = Combo10.Text
            Next
            For Each cb In {combo6, combo6b}
                ' Items.Clear resets the selection, so the index is kept and restored. The entry
                ' order must stay fixed, because saved files hold these indices in rows 10, 34, 43
                ' and 44. A saved -1 stays unselected.
                Dim Index1 = cb.SelectedIndex
                cb.Items.Clear()
                cb.Items.AddRange({"% der vollen Rente", W1.Text + " Fixrente (unveränderlich)", W1.Text + " Reduzierung der Rente", W1.Text + " Erhöhung der Rente"})
                cb.SelectedIndex = Index1
            Next
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Bound to LostFocus only: the month-end check runs once the date field is left, not on each
    ''' keystroke.
    ''' </summary>
    Private Sub Datum1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Datum1.LostFocus
        Monatsende_Überprüfen()
    End Sub

    ''' <summary>The Ultimo option is offered only when the first payment falls on a month end.</summary>
    Private Sub Monatsende_Überprüfen()
        ' The flag monatsende, read right after this call, is what monatsletzter yields for
        ' Datum1.Value.
        monatsletzter(Datum1.Value, monatsende)
        check8.Visible = monatsende
        ' A hidden Ultimo box is unticked, so it is neither saved in row 35 nor used while
        ' invisible.
        If Not monatsende Then check8.Checked = False
    End Sub

    ' Entering the result box needs nothing, as GroupBox1_Enter in Prämie_Todesfallversicherung.
    Private Sub Ergbox2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ergbox2.Enter
    End Sub

#End Region

#Region "Öffnen, Leeren, Speichern"

    ''' <summary>Every input at its default; results hidden, no file.</summary>
    Private Sub leeren()
        Try
            ' Focus leaves the current input first, so its Leave handlers run now. Any change flag
            ' they set is cleared a few steps below.
            EG.Focus()
            Ausblenden()
            ' The title has no file name, matching the empty Dateiname.
            Me.Text = toolname & Programmname
            datenänderung = False
            Dateiname = ""
            combo1.SelectedIndex = 0
            Gebdatum1.Value = Today()
            Namen.Value = ""
            check1.Checked = False
            combo3.SelectedIndex = 0
            Gebdatum2.Value = Today()
            Namen2.Value = ""
            Anpassung.Value = 100
            Anpassung2.Value = 100
            combo6.SelectedIndex = 0
            combo6b.SelectedIndex = 0
            Stichtag.Value = Today()
            ' The defaults: 5.5 % interest, table index 2, both persons born today, and zero
            ' amounts and costs. Anzahl starts at 12.
            Zins.Value = 5.5
            combo5.SelectedIndex = 2
            Datum1.Value = Today()
            combo2.SelectedIndex = 0
            Betrag.Value = 0
            check2.Checked = False
            check3.Checked = False
            check4.Checked = False
            Mindestdatum.Value = Today()
            Höchstdatum.Value = Today()
            Anzahl.Value = 12
            Delta.Value = 0
            Delta2.Value = 0
            DynAnz.Value = 0
            check7.Checked = False
            check6.Checked = False
            check5.Checked = False
            Maxsparrate.Value = 0
            Minsparrate.Value = 0
            Combo10.SelectedIndex = 0
            check8.Checked = False
            Notiz.Text = "Notiz:"
            combo1b.SelectedIndex = 0
            ALa.Value = 0
            check1b.Checked = False
            combo3b.SelectedIndex = 0
            ALb.Value = 0
            Anpassungb.Value = 100
            Anpassung2b.Value = 100
            combo6neu.SelectedIndex = 0
            combo6bneu.SelectedIndex = 0
            zinsb.Value = 5.5
            combo5b.SelectedIndex = 2
            Betragb.Value = 0
            combo2b.SelectedIndex = 0
            comboV.SelectedIndex = 0
            check2b.Checked = False
            check3b.Checked = False
            MinJahre.Value = 0
            MaxJahre.Value = 0
            Notizb.Text = "Notiz:"
            Aufschubjahre.Value = 0
            GebJahr.Value = 0
            P_Datum1.Value = Today()
            A_Kosten.Value = 0
            B_Kosten.Value = 0
            C1_Kosten.Value = 0
            D1_Kosten.Value = 0
            Combo7.SelectedIndex = 0
            Combo7b.SelectedIndex = 0
            A_Kostenb.Value = 0
            B_Kostenb.Value = 0
            C1_Kostenb.Value = 0
            D1_Kostenb.Value = 0
            TTs.BackColor = System.Drawing.Color.Empty
            TTs.Text = ""
            ' Datum1 is today, so Ultimo is offered only when today is a month end.
            Monatsende_Überprüfen()
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The inputs go to column 2 of the hidden grid EG, one row each; rows 1 to 56 as in the sister
    ''' forms, the premium inputs from row 57. The row numbers are the file layout (.L4R).
    ''' </summary>
    Private Sub Eingabedaten()
        ' Dates are stored as their display text, numbers as values, list choices as indices and
        ' checkboxes as Booleans. öffnen reads each row back into the same control, so adding a
        ' field means a new row in both methods.
        Try
            EG.Item(1, 2) = combo1.SelectedIndex
            EG.Item(2, 2) = Gebdatum1.Text
            EG.Item(3, 2) = Namen.Value
            EG.Item(4, 2) = check1.Checked
            EG.Item(5, 2) = combo3.SelectedIndex
            EG.Item(6, 2) = Gebdatum2.Text
            EG.Item(7, 2) = Namen2.Value
            ' Row 8 is always written as 0 and skipped by öffnen. It only keeps the later rows in
            ' their places.
            EG.Item(8, 2) = 0
            EG.Item(9, 2) = Anpassung.Value
            EG.Item(10, 2) = combo6.SelectedIndex
            EG.Item(11, 2) = Stichtag.Text
            EG.Item(12, 2) = Zins.Value
            EG.Item(13, 2) = combo5.SelectedIndex
            EG.Item(14, 2) = Datum1.Text
            EG.Item(15, 2) = combo2.SelectedIndex
            EG.Item(16, 2) = Betrag.Value
            EG.Item(17, 2) = check2.Checked
            EG.Item(18, 2) = check3.Checked
            EG.Item(19, 2) = check4.Checked
            EG.Item(20, 2) = Mindestdatum.Text
            EG.Item(21, 2) = Höchstdatum.Text
            EG.Item(22, 2) = Anzahl.Value
            EG.Item(23, 2) = Delta.Value
            EG.Item(24, 2) = Delta2.Value
            EG.Item(25, 2) = DynAnz.Value
            EG.Item(26, 2) = check7.Checked
            EG.Item(27, 2) = check6.Checked
            EG.Item(28, 2) = check5.Checked
            EG.Item(29, 2) = Maxsparrate.Value
            EG.Item(30, 2) = Minsparrate.Value
            EG.Item(31, 2) = Notiz.Text
            EG.Item(32, 2) = Combo10.SelectedIndex
            EG.Item(33, 2) = Anpassung2.Value
            EG.Item(34, 2) = combo6b.SelectedIndex
            EG.Item(35, 2) = check8.Checked
            EG.Item(36, 2) = combo1b.SelectedIndex
            EG.Item(37, 2) = ALa.Value
            EG.Item(38, 2) = check1b.Checked
            EG.Item(39, 2) = combo3b.SelectedIndex
            EG.Item(40, 2) = ALb.Value
            EG.Item(41, 2) = Anpassungb.Value
            EG.Item(42, 2) = Anpassung2b.Value
            EG.Item(43, 2) = combo6neu.SelectedIndex
            EG.Item(44, 2) = combo6bneu.SelectedIndex
            EG.Item(45, 2) = zinsb.Value
            EG.Item(46, 2) = combo5b.SelectedIndex
            EG.Item(47, 2) = Betragb.Value
            EG.Item(48, 2) = combo2b.SelectedIndex
            EG.Item(49, 2) = comboV.SelectedIndex
            EG.Item(50, 2) = check2b.Checked
            EG.Item(51, 2) = check3b.Checked
            EG.Item(52, 2) = MinJahre.Value
            EG.Item(53, 2) = MaxJahre.Value
            EG.Item(54, 2) = Notizb.Text
            EG.Item(55, 2) = Aufschubjahre.Value
            EG.Item(56, 2) = GebJahr.Value
            ' Rows 57 to 67 hold the premium date, the four costs and the two premium intervals.
            ' Profi inputs come first, then the simple-version ones.
            EG.Item(57, 2) = P_Datum1.Text
            EG.Item(58, 2) = A_Kosten.Value
            EG.Item(59, 2) = B_Kosten.Value
            EG.Item(60, 2) = C1_Kosten.Value
            EG.Item(61, 2) = D1_Kosten.Value
            EG.Item(62, 2) = Combo7.SelectedIndex
            EG.Item(63, 2) = Combo7b.SelectedIndex
            EG.Item(64, 2) = A_Kostenb.Value
            EG.Item(65, 2) = B_Kostenb.Value
            EG.Item(66, 2) = C1_Kostenb.Value
            EG.Item(67, 2) = D1_Kostenb.Value
        Catch ex As Exception
            ' An error goes to the status text only. The calling save still writes EG as far as it
            ' was filled.
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' EG is filled before the dialog opens, so a cancelled dialog leaves the grid current but
    ''' writes no file.
    ''' </summary>
    Private Sub speichernunter()
        Try
            Eingabedaten()
            SaveFileDialog1.Filter = "(*.L4R)|*.L4R"
            If SaveFileDialog1.ShowDialog = DialogResult.OK Then
                ' Written in Excel format despite the ending, as the sister forms do; öffnen reads the same.
                EG.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.Excel, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                ' Dateiname changes only on OK, so a cancel keeps the previous file, or none. The
                ' open dialog then starts at the saved file.
                Dateiname = SaveFileDialog1.FileName
                OpenFileDialog1.FileName = Dateiname
                Me.Text = toolname & Programmname & "     " & Dateiname
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' With a file name set, the grid is rewritten to that file without a dialog or a question.
    ''' </summary>
    Private Sub speichern()
        Try
            ' Without a file yet, saving asks for a name.
            If Dateiname <> "" Then
                Eingabedaten()
                SaveFileDialog1.FileName = Dateiname
                EG.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.Excel, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            Else
                ' The name is cleared so that the dialog does not suggest an old entry.
                SaveFileDialog1.FileName = ""
                speichernunter()
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub öffnen()
        ' Moving the focus first lets the Leave handler of the field being edited run before its
        ' value is replaced.
        EG.Focus()
        Try
            Me.KeyPreview = True
            OpenFileDialog1.Filter = "(*.L4R)|*.L4R"
            Dim test As String = ".L4R"
            If OpenFileDialog1.ShowDialog = DialogResult.OK Then
                ' The last four characters of the path must be the form's own ending.
                If UCase(Mid(OpenFileDialog1.FileName, Len(OpenFileDialog1.FileName) - 3, 4)) <> test Then
                    TTs.Text = "Kein zulässiger Dateityp. Nur Dateien mit der Endung " & test & "sind zulässig."
                    ' The rejection shows in the status box with a coloured background instead of
                    ' a message box. EG and the inputs stay untouched.
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    Exit Sub
                End If
                TTs.BackColor = System.Drawing.Color.Empty
                EG.LoadGrid(OpenFileDialog1.FileName, FileFormatEnum.Excel, FileFlags.AsDisplayed)
                ' Until every field is read, a save may overwrite neither the old nor the new file.
                Dateiname = ""
                ' CByte accepts only 0 to 255. A stored -1 (no selection) makes it throw, the
                ' outer Catch stops reading there, and Dateiname stays empty.
                combo1.SelectedIndex = CByte(EG.Item(1, 2))
                Gebdatum1.Value = EG.Item(2, 2)
                Namen.Value = EG.Item(3, 2)
                check1.Checked = EG.Item(4, 2)
                combo3.SelectedIndex = CByte(EG.Item(5, 2))
                Gebdatum2.Value = EG.Item(6, 2)
                Namen2.Value = EG.Item(7, 2)
                ' Row 8 is skipped; it holds only the placeholder 0.
                Anpassung.Value = EG.Item(9, 2)
                combo6.SelectedIndex = CByte(EG.Item(10, 2))
                Stichtag.Value = EG.Item(11, 2)
                Zins.Value = EG.Item(12, 2)
                ' A table index the list no longer holds falls back to the default of leeren.
                Try
                    ' User tables can be removed after saving. An index past the end of the list
                    ' throws, so this step alone falls back to 2 instead of stopping the load.
                    combo5.SelectedIndex = CByte(EG.Item(13, 2))
                Catch
                    combo5.SelectedIndex = 2
                End Try
                Datum1.Value = EG.Item(14, 2)
                combo2.SelectedIndex = CByte(EG.Item(15, 2))
                Betrag.Value = EG.Item(16, 2)
                check2.Checked = EG.Item(17, 2)
                check3.Checked = EG.Item(18, 2)
                check4.Checked = EG.Item(19, 2)
                Mindestdatum.Value = EG.Item(20, 2)
                Höchstdatum.Value = EG.Item(21, 2)
                Anzahl.Value = EG.Item(22, 2)
                Delta.Value = EG.Item(23, 2)
                Delta2.Value = EG.Item(24, 2)
                DynAnz.Value = EG.Item(25, 2)
                check7.Checked = EG.Item(26, 2)
                check6.Checked = EG.Item(27, 2)
                check5.Checked = EG.Item(28, 2)
                Maxsparrate.Value = EG.Item(29, 2)
                Minsparrate.Value = EG.Item(30, 2)
                Notiz.Text = EG.Item(31, 2)
                Combo10.SelectedIndex = CByte(EG.Item(32, 2))
                Anpassung2.Value = EG.Item(33, 2)
                combo6b.SelectedIndex = CByte(EG.Item(34, 2))
                check8.Checked = EG.Item(35, 2)
                combo1b.SelectedIndex = CByte(EG.Item(36, 2))
                ALa.Value = EG.Item(37, 2)
                check1b.Checked = EG.Item(38, 2)
                combo3b.SelectedIndex = CByte(EG.Item(39, 2))
                ALb.Value = EG.Item(40, 2)
                Anpassungb.Value = EG.Item(41, 2)
                Anpassung2b.Value = EG.Item(42, 2)
                combo6neu.SelectedIndex = CByte(EG.Item(43, 2))
                combo6bneu.SelectedIndex = CByte(EG.Item(44, 2))
                zinsb.Value = EG.Item(45, 2)
                Try
                    combo5b.SelectedIndex = CByte(EG.Item(46, 2))
                Catch
                    combo5b.SelectedIndex = 2
                End Try
                Betragb.Value = EG.Item(47, 2)
                combo2b.SelectedIndex = CByte(EG.Item(48, 2))
                comboV.SelectedIndex = CByte(EG.Item(49, 2))
                check2b.Checked = EG.Item(50, 2)
                check3b.Checked = EG.Item(51, 2)
                MinJahre.Value = EG.Item(52, 2)
                MaxJahre.Value = EG.Item(53, 2)
                Notizb.Text = EG.Item(54, 2)
                Aufschubjahre.Value = EG.Item(55, 2)
                GebJahr.Value = EG.Item(56, 2)
                P_Datum1.Value = EG.Item(57, 2)
                A_Kosten.Value = EG.Item(58, 2)
                B_Kosten.Value = EG.Item(59, 2)
                C1_Kosten.Value = EG.Item(60, 2)
                D1_Kosten.Value = EG.Item(61, 2)
                Combo7.SelectedIndex = CByte(EG.Item(62, 2))
                Combo7b.SelectedIndex = CByte(EG.Item(63, 2))
                A_Kostenb.Value = EG.Item(64, 2)
                B_Kostenb.Value = EG.Item(65, 2)
                C1_Kostenb.Value = EG.Item(66, 2)
                D1_Kostenb.Value = EG.Item(67, 2)
                ' This runs after Datum1 is loaded: a loaded Ultimo tick is cleared again if the
                ' loaded date is not a month end.
                Monatsende_Überprüfen()
                ' Loaded values count as saved, even if setting the controls triggered change
                ' handlers.
                datenänderung = False

                Dateiname = OpenFileDialog1.FileName
                Me.Text = toolname & Programmname & "     " & Dateiname
                TTs.Text = Dateiname
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
        ' KeyPreview is set again after the Try, so Enter-as-Tab works whether the load succeeded
        ' or not.
        Me.KeyPreview = True
    End Sub

    ''' <summary>Offers to save unsaved inputs.</summary>
    Private Sub Änderungscheck()
        Try
            ' Taking the focus makes the Leave handler of the edited field run first, so a pending
            ' edit sets datenänderung before it is tested.
            ToolStrip1.Focus()
            If datenänderung = True Then
                ' Only Yes and No are offered here. A caller that still finds datenänderung True
                ' afterwards knows the save did not happen.
                Dim benutzer As Object = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & vbCr & "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & vbCr + vbCr +
                            "Möchten Sie nun speichern ?", MsgBoxStyle.YesNo, "Speichern")
                ' No discards the inputs by clearing the flag, so the caller goes on.
                If benutzer = MsgBoxResult.No Then
                    datenänderung = False
                ElseIf benutzer = MsgBoxResult.Yes Then
                    speichern()
                    ' A cancelled or failed Save As leaves Dateiname empty and the flag set.
                    If Dateiname <> "" Then
                        datenänderung = False
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>Results hidden and outputs off until the next calculation (einblenden).</summary>
    Private Sub Ausblenden()
        ' The results and every output are switched off, because they belong to the inputs as they
        ' were at the last calculation.
        Ergbox1.Visible = False
        Ergbox2.Visible = False
        p.Enabled = False
        DruckenToolStripMenuItem.Enabled = False
        PDF_Export.Enabled = False
        ToolStripExcel.Enabled = False
    End Sub

    ''' <summary>
    ''' Berechnen_Profiversion calls this as its last step, after all result fields are filled.
    ''' </summary>
    Private Sub einblenden()
        Ergbox1.Visible = True
        Ergbox2.Visible = True
        p.Enabled = True
        DruckenToolStripMenuItem.Enabled = True
        PDF_Export.Enabled = True
        ToolStripExcel.Enabled = True
    End Sub

    ''' <summary>
    ''' Both the button and SpeichernUnterToolStripMenuItem do a plain save. Only
    ''' SpeichernUnterToolStripMenuItem1 always asks for a name.
    ''' </summary>
    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click, SpeichernUnterToolStripMenuItem.Click
        EG.Focus()
        speichern()
    End Sub

    Private Sub SpeichernUnterToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem1.Click
        EG.Focus()
        speichernunter()
    End Sub

    ''' <summary>
    ''' datenänderung still True means the user chose Yes but no file was written; opening would
    ''' then lose the inputs.
    ''' </summary>
    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        Änderungscheck()
        If datenänderung = True Then Exit Sub
        öffnen()
        ' Results are hidden after opening, even if the dialog was cancelled.
        Ausblenden()
    End Sub

    ''' <summary>The save prompt comes before leeren overwrites the inputs.</summary>
    Private Sub NeuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuToolStripMenuItem.Click, ToolStripButtonNeu.Click
        Änderungscheck()
        ' The same guard as opening: leeren runs only once the inputs are saved or given up.
        If datenänderung = True Then Exit Sub
        leeren()
    End Sub

    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Try
            If datenänderung Then
                Dim fehlermeldung = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & Chr(13) &
                                    "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & Chr(13) & Chr(13) &
                                    "Möchten Sie nun speichern ?", MsgBoxStyle.YesNoCancel, "Speichern")
                ' Cancel keeps the form open, No closes it, Yes saves and keeps it open.
                If fehlermeldung = MsgBoxResult.No Then
                    Me.Close()
                ElseIf fehlermeldung = MsgBoxResult.Yes Then
                    ' speichern does not reset datenänderung, so the form stays open and the next
                    ' Beenden asks again.
                    speichern()
                End If
            Else
                Me.Close()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ' Cut, copy and paste work on the whole line of the focused field through keystrokes.
    Private Sub RückgängigToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RückgängigToolStripMenuItem.Click
        ' Undoes the last edit of the focused field. Ctrl+Z is not sent, as it is this item's own
        ' shortcut and would only call this handler again.
        If TypeOf ActiveControl Is TextBoxBase Then CType(ActiveControl, TextBoxBase).Undo()
    End Sub

    ''' <summary>
    ''' Home and Shift+End select the whole line of the focused field, then Ctrl+X cuts it. The keys
    ''' go to whichever control has the focus once the menu closes.
    ''' </summary>
    Private Sub AusschneidenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AusschneidenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(X)")
    End Sub

    ''' <summary>
    ''' The same line selection, then Ctrl+C; the field's text stays unchanged.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(C)")
    End Sub

    ''' <summary>
    ''' Because the line is selected first, pasting replaces it. For example, a field holding 123
    ''' with 45 on the clipboard ends up holding 45.
    ''' </summary>
    Private Sub EinfügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EinfügenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(V)")
    End Sub

    Private Sub HilfeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HilfeToolStripMenuItem.Click
        ' The True argument waits until the F1 key has been processed, so the focused control's
        ' help runs as if F1 were pressed.
        My.Computer.Keyboard.SendKeys("{F1}", True)
    End Sub

    ''' <summary>
    ''' merk keeps the current table so combo5_aufbauen can select it again. The editor receives the
    ''' fixed tables, the chosen index and the first birth date. StTafel_path is reread after the
    ''' dialog, so the list reflects it.
    ''' </summary>
    Private Sub AnzeigenUndErstellenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnzeigenUndErstellenToolStripMenuItem.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim st As New Sterbetafel_Anlegen
            merk = combo5.SelectedIndex
            st.laden(fixcombo, combo5.SelectedIndex, Gebdatum1.Value)
            st.ShowDialog()
            st.Dispose()
            combo5_aufbauen()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' The cursor is reset on both paths, so an error does not leave the wait cursor
            ' showing.
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

#End Region

#Region "Eingabefelder"

    ' A field that changes between getting and leaving the focus marks the data as changed and hides
    ' the results, which no longer fit.
    Private Sub TextBox_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Anpassung.GotFocus, Anpassung2.GotFocus, Anzahl.GotFocus, Betrag.GotFocus, Delta.GotFocus, Delta2.GotFocus, DynAnz.GotFocus, Maxsparrate.GotFocus, Minsparrate.GotFocus, Namen.GotFocus, Namen2.GotFocus, Zins.GotFocus
        ' tb and wertalt are shared by all fields; only one field has the focus at a time.
        tb = sender
        wertalt = tb.Text
    End Sub

    ''' <summary>
    ''' The handler is bound to both Leave and LostFocus, so it runs twice when a field is left. The
    ''' second run only sets the same flag and hides the results again.
    ''' </summary>
    Private Sub TextBox_Leave_Zahl(ByVal sender As Object, ByVal e As System.EventArgs) Handles Anpassung.Leave, Anpassung2.Leave, Anzahl.Leave, Betrag.Leave, Delta.Leave, Delta2.Leave, DynAnz.Leave, Maxsparrate.Leave, Minsparrate.Leave, Zins.Leave,
        Anpassung.LostFocus, Anpassung2.LostFocus, Anzahl.LostFocus, Betrag.LostFocus, Delta.LostFocus, Delta2.LostFocus, DynAnz.LostFocus, Maxsparrate.LostFocus, Minsparrate.LostFocus, Zins.LostFocus
        Try
            tb = sender
            ' An empty field becomes 0 so CDbl can read it. An empty old value counts as 0 as
            ' well.
            If tb.Text = "" Then tb.Text = 0
            ' The comparison is numeric, so writing the same number differently, like 5.5 and
            ' 5.50, is not a change. Text that is not a number throws, and the error goes to TTs.
            If CDbl(IIf(wertalt = "", 0, wertalt)) <> CDbl(tb.Text) Then
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub TextBox_Leave_Text(ByVal sender As Object, ByVal e As System.EventArgs) Handles Namen.Leave, Namen2.Leave, Namen.LostFocus, Namen2.LostFocus,
        Datum1.Leave, Gebdatum1.Leave, Gebdatum2.Leave, Höchstdatum.Leave, Mindestdatum.Leave, Datum1.LostFocus, Gebdatum1.LostFocus, Gebdatum2.LostFocus, Höchstdatum.LostFocus, Mindestdatum.LostFocus
        Try
            tb = sender
            ' Names and dates are compared as text, so any visible difference counts as a change.
            If wertalt <> tb.Text Then
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub combo_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo1.GotFocus, combo2.GotFocus, combo3.GotFocus, combo5.GotFocus, combo6.GotFocus, combo6b.GotFocus, Combo10.GotFocus
        tk = sender
        comboindexalt = tk.SelectedIndex
    End Sub

    ''' <summary>
    ''' The combos use Leave only. A change of index between gaining and losing the focus marks the
    ''' data as changed.
    ''' </summary>
    Private Sub combo_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo1.Leave, combo2.Leave, combo3.Leave, combo5.Leave, combo6.Leave, combo6b.Leave, Combo10.Leave
        tk = sender
        If tk.SelectedIndex <> comboindexalt Then
            datenänderung = True
            Ausblenden()
        End If
    End Sub

    Private Sub checkbox_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles check1.GotFocus, check2.GotFocus, check3.GotFocus, check4.GotFocus, check5.GotFocus, check6.GotFocus, check7.GotFocus, check8.GotFocus
        tc = sender
        checkindexalt = tc.Checked
    End Sub

    ''' <summary>
    ''' check8 is tracked here too, although no handler for CheckedChanged covers it.
    ''' </summary>
    Private Sub checkbox_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles check1.Leave, check2.Leave, check3.Leave, check4.Leave, check5.Leave, check6.Leave, check7.Leave, check8.Leave
        tc = sender
        If tc.Checked <> checkindexalt Then
            datenänderung = True
            Ausblenden()
        End If
    End Sub

#End Region

#Region "Berechnung"

    ''' <summary>
    ''' The premium by the equivalence principle: at the start of the insurance (Stichtag) the
    ''' present value of the premiums before collection costs equals the present value of the
    ''' annuity payments plus the costs: A (once), C1 (% of each annuity payment) and B (per premium
    ''' payment). The gross premium adds the collection costs D1 (% of the premium).
    ''' </summary>
    Private Sub Berechnen_Profiversion()
        ' Leaving the current field first lets its Leave handler run before the inputs are read.
        EG.Focus()
        ' The payment interval is stored as list index + 1, so index 2 gives 3.
        ' Berechnen_Einfachversion uses index + 1 as the month count for a payment in arrears.
        Abstand = combo2.SelectedIndex + 1
        ' datencheck decides datok. When it is False, nothing is computed and the result boxes are
        ' not shown.
        datencheck()
        If datok = False Then Exit Sub
        ' The table number is the list index + 1. Each person's table data goes into P1 or P2 by
        ' sex and birth date, and both are passed on to L_Zahlungsreihe.
        sterbetafelDaten(combo5.SelectedIndex + 1, combo1.SelectedIndex, Gebdatum1.Value, P1)
        sterbetafelDaten(combo5.SelectedIndex + 1, combo3.SelectedIndex, Gebdatum2.Value, P2)
        Leibrentenbetrag = Betrag.Value
        ' hi1 takes the value kumBarwert has after zahlungsreihe, that is, the present value of
        ' the annuity.
        zahlungsreihe()
        hi1 = kumBarwert
        ' hi2: present value of a premium of 1 per payment
        hi2 = Prämienbarwert(1)
        ' C1 is a percentage of the annuity's present value. For example, hi1 = 100000 and C1 = 2
        ' give hi3 = 2000.
        hi3 = hi1 * C1_Kosten.Value / 100
        ' Continuing the example with A = 500, B = 10 and hi2 = 8: Zielbarwert = 100000 + 500 +
        ' 2000 + 80 = 102580.
        Zielbarwert = hi1 + A_Kosten.Value + hi3 + B_Kosten.Value * hi2
        ' Solving Prämie · hi2 = Zielbarwert gives 102580 / 8 = 12822.50. If hi2 is 0, the Double
        ' division yields Infinity instead of an exception.
        Prämie = Zielbarwert / hi2
        ' The tableau shows the premiums found; their present value is Zielbarwert.
        Prämienbarwert(Prämie)
        A_Ko.Text = Format(A_Kosten.Value, "###,#0.00")
        C1_Barwert.Text = Format(hi3, "###,#0.00")
        B_Barwert.Text = Format(B_Kosten.Value * hi2, "###,#0.00")
        Summe_Barwerte.Text = Format(Zielbarwert, "###,#0.00")
        PZ_Wert.Text = Format(Prämie, "###,#0.00")
        ' D1 is a share of the gross premium, so the net premium is divided by 1 − D1/100. For
        ' example, D1 = 3 gives 12822.50 / 0.97 = 13219.07.
        P_Wert.Text = Format(Prämie / (1 - D1_Kosten.Value / 100), "###,#0.00")
        einblenden()
    End Sub

    ''' <summary>
    ''' Writes the premium payments into Matrixb and returns their present value at Stichtag: from
    ''' P_Datum1 every Combo7 months up to the day before the first annuity payment, while the
    ''' insured person (with check1 one of the two) is alive. Without a deferral (no premium date
    ''' before the first annuity payment) one premium on that payment's date buys the annuity.
    ''' </summary>
    Private Function Prämienbarwert(ByVal Rate As Double) As Double
        ' kum is filled through the call; Rate is the amount of each premium payment.
        Dim kum As Double
        L_Zahlungsreihe(Matrixb, kum, check1.Checked, False, True, False, False, False, False, False, Gebdatum1.Value, Gebdatum2.Value, 0, 0,
                        Stichtag.Value, Zins.Value, P_Datum1.Value, Mindestdatum.Value, DateAdd(DateInterval.Day, If(CDate(P_Datum1.Value) < CDate(Datum1.Value), -1, 0), CDate(Datum1.Value)),
                        Combo7.SelectedIndex, 0, 0, Rate, 0, 0, 0, 0, 0, 0, P1, P2)
        ' The end date is the day before the first annuity payment when the premiums start
        ' earlier. When they start on that payment's date or later, the end date is the payment's
        ' date itself.
        Return kum
    End Function

    ''' <summary>
    ''' The simple inputs (ages, years) are turned into the Profi inputs, then computed there. The
    ''' insurance starts on 1 January of this year (generation tables: birth year + age); premiums
    ''' run from then, the annuity starts after the deferral years.
    ''' </summary>
    Private Sub Berechnen_Einfachversion()
        EG.Focus()
        ' stichtagb becomes the start of the insurance, the first premium date and, with the
        ' deferral, the base of every annuity date.
        Dim stichtagb As Date
        Abstand = combo2b.SelectedIndex + 1
        datencheck_EinfachVersion()
        If datok = False Then Exit Sub
        ' For the generation tables, the start is GebJahr plus ALa years, at the turn of the year.
        ' For example, GebJahr 1960 and ALa 65 give the start of 2025. Otherwise the start is the
        ' beginning of the current year.
        If combo5b.SelectedIndex = AnzahlFix_Tafeln - 1 Or combo5b.SelectedIndex = AnzahlFix_Tafeln - 2 Then
            stichtagb = DateAdd(DateInterval.Year, ALa.Value, CDate("01.01." & GebJahr.Text))
        Else
            stichtagb = CDate("01.01." & Year(Today))
        End If
        combo1.SelectedIndex = combo1b.SelectedIndex
        combo2.SelectedIndex = combo2b.SelectedIndex
        ' Subtracting the age from the start means person 1 is exactly ALa years old at Stichtag.
        ' With a generation table, the birth date falls on the start of GebJahr.
        Gebdatum1.Value = DateAdd(DateInterval.Year, -ALa.Value, stichtagb)
        check1.Checked = check1b.Checked
        combo3.SelectedIndex = combo3b.SelectedIndex
        ' Person 2 is ALb years old at the same start. These values are used only when check1 is
        ' ticked.
        Gebdatum2.Value = DateAdd(DateInterval.Year, -ALb.Value, stichtagb)
        Anpassung.Value = Anpassungb.Value
        Anpassung2.Value = Anpassung2b.Value
        combo6.SelectedIndex = combo6neu.SelectedIndex
        combo6b.SelectedIndex = combo6bneu.SelectedIndex
        Stichtag.Value = stichtagb
        ' Premiums start with the insurance. With no deferral years and payment in advance, Datum1
        ' equals P_Datum1, so Prämienbarwert charges a single premium.
        P_Datum1.Value = stichtagb
        Combo7.SelectedIndex = Combo7b.SelectedIndex
        Zins.Value = zinsb.Value
        Betrag.Value = Betragb.Value
        combo5.SelectedIndex = combo5b.SelectedIndex
        ' Vorschüssig: the annuity starts on the day the deferral ends, nachschüssig one interval later.
        If comboV.SelectedIndex = 0 Then
            Datum1.Value = stichtagb
        Else
            ' In arrears, the first payment is one interval later. For example, index 2 gives 3
            ' months.
            Datum1.Value = DateAdd(DateInterval.Month, combo2b.SelectedIndex + 1, stichtagb)
        End If
        ' The deferral is added after the arrears month. For example, 10 years in arrears
        ' quarterly puts Datum1 at stichtagb + 3 months + 10 years.
        Datum1.Value = DateAdd(DateInterval.Year, Aufschubjahre.Value, Datum1.Value)
        check2.Checked = check2b.Checked
        check3.Checked = check3b.Checked
        ' The minimum and maximum terms count from the first annuity payment. For example,
        ' MinJahre 10 ends ten years after Datum1.
        Mindestdatum.Value = DateAdd(DateInterval.Year, MinJahre.Value, Datum1.Value)
        Höchstdatum.Value = DateAdd(DateInterval.Year, MaxJahre.Value, Datum1.Value)
        ' The simple version has no adjustment of the amount, so this is always switched off.
        check4.Checked = False
        A_Kosten.Value = A_Kostenb.Value
        B_Kosten.Value = B_Kostenb.Value
        C1_Kosten.Value = C1_Kostenb.Value
        D1_Kosten.Value = D1_Kostenb.Value
        Berechnen_Profiversion()
    End Sub

    ''' <summary>The short result (fgG): inputs, present values and premiums, one row each.</summary>
    Private Sub grunddaten()
        Try
            ' i is the form's shared row counter. It starts at 0, so the title goes into row 0.
            fgG.Clear()
            ' 50 rows is a ceiling. All the Zeile calls below together write at most 35 rows.
            fgG.Rows.Count = 50
            fgG.Cols.Count = 3
            ' Column 0 has zero width, so only the captions and values are visible.
            fgG.Cols(0).Width = 0
            fgG.Cols(1).Width = 300
            fgG.Cols(2).Width = 250
            fgG.Width = 575
            i = 0
            Zeile(toolname, "")
            Zeile("1. Person", "")
            Zeile("Name", Namen.Value)
            Zeile("Geschlecht", combo1.Text)
            Zeile("Geburtsdatum", Gebdatum1.Text)
            If check1.Checked Then
                Zeile("2. Person", "")
                Zeile("Name", Namen2.Value)
                Zeile("Geschlecht", combo3.Text)
                Zeile("Geburtsdatum", Gebdatum2.Text)
                Zeile("Anpassung bei Tod von Person Nr. 2", Anpassung.Text & " " & combo6.Text)
                Zeile("Anpassung bei Tod von Person Nr. 1", Anpassung2.Text & " " & combo6b.Text)
            End If
            Zeile("Datum 1. Leibrentenzahlung", Datum1.Text)
            Zeile("Zahlungsabstand der Rentenzahlungen", combo2.Text & " Monate")
            ' Captions are taken from the labels, so printed text matches the screen. Amounts
            ' carry the currency unit from W1.
            Zeile(Label10.Text, Format(Betrag.Value, "###,#0.00") & " " & W1.Text)
            If check2.Checked Then Zeile("Mindestlaufzeit der Rente", Mindestdatum.Text)
            If check3.Checked Then Zeile("Höchstlaufzeit der Rente", Höchstdatum.Text)
            If check4.Checked Then
                Zeile("Dynamisierung jeweils nach", Anzahl.Text & " Zahlungen")
                Zeile("Veränderung des Zahlungsbetrages", Delta.Text & " % und " & Delta2.Text & " " & Combo10.Text)
            End If
            Zeile("Zinssatz", Zins.Text & " %")
            Zeile("Sterbetafel", combo5.Text)
            Zeile(Label18.Text, Stichtag.Text)
            Zeile(Label45.Text, P_Datum1.Text)
            Zeile(Label41.Text, Combo7.Text & " Monate")
            Zeile(Label47.Text, Format(A_Kosten.Value, "###,#0.00") & " " & W1.Text)
            Zeile(Label50.Text, Format(B_Kosten.Value, "###,#0.00") & " " & W1.Text)
            Zeile(Label51.Text, Format(C1_Kosten.Value, "###,#0.00") & " %")
            Zeile(Label61.Text, Format(D1_Kosten.Value, "###,#0.00") & " %")
            Zeile(Label54.Text, "")
            ' The present values are copied as the texts shown after the last calculation, so they
            ' stay in the short result exactly as displayed.
            Zeile(Label25.Text, L_Barwert.Text & " " & W1.Text)
            Zeile(Label49.Text, A_Ko.Text & " " & W1.Text)
            Zeile(Label53.Text, C1_Barwert.Text & " " & W1.Text)
            Zeile(Label56.Text, B_Barwert.Text & " " & W1.Text)
            Zeile(Label58.Text, Summe_Barwerte.Text & " " & W1.Text)
            Zeile(Label67.Text, PZ_Wert.Text & " " & W1.Text)
            Zeile(Label46.Text, P_Wert.Text & " " & W1.Text)
            ' The grid is cut to the rows written; i now points one past the last row.
            fgG.Rows.Count = i
            ' Only rows from 1 on get the taller height; row 0 keeps the default.
            For i = 1 To fgG.Rows.Count - 1
                fgG.Rows(i).Height = 40
            Next
            fgG.Cols(2).TextAlign = TextAlignEnum.RightCenter
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Zeile writes at the shared i and then advances it, so it must only be called after
    ''' grunddaten has set i to 0.
    ''' </summary>
    Private Sub Zeile(ByVal Text As String, ByVal Wert As Object)
        fgG(i, 1) = Text
        fgG(i, 2) = Wert
        i += 1
    End Sub

#End Region

#Region "Drucken, Excel, PDF"

    ' The short result is fgG, the tableaux are Matrix (annuity) and Matrixb (premium).
    Private Sub p_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles p.ButtonClick, KurzergebnisToolStripMenuItem1.Click, KurzergebnisToolStripMenuItem3.Click
        ' fgG is rebuilt from the current fields for every output, never reused.
        grunddaten()
        drucken(fgG, False)
    End Sub

    Private Sub BerechnungstableauToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BerechnungstableauToolStripMenuItem1.Click, BerechnungstableauToolStripMenuItem3.Click
        ' The tableaux print in landscape; the short result prints in portrait.
        drucken(Matrix, True)
    End Sub

    Private Sub BerechnungstableauPrämieToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BerechnungstableauPrämieToolStripMenuItem.Click, BerechnungstableauPrämieToolStripMenuItem1.Click
        drucken(Matrixb, True)
    End Sub

    Private Sub ToolStripExcel_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripExcel.ButtonClick, KurzergebnisToolStripMenuItem.Click
        grunddaten()
        Excel(fgG, False)
    End Sub

    Private Sub BerechnungstableauToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauToolStripMenuItem.Click
        Excel(Matrix, True)
    End Sub

    Private Sub BerechnungstableuaPrämieToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableuaPrämieToolStripMenuItem.Click
        Excel(Matrixb, True)
    End Sub

    Private Sub PDF_Export_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PDF_Export.ButtonClick, KurzergebnisToolStripMenuItem2.Click
        grunddaten()
        pdf(fgG, False)
    End Sub

    Private Sub BerechnungstableauToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauToolStripMenuItem2.Click
        pdf(Matrix, True)
    End Sub

    Private Sub BerechnungstableauRentenbarwertToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauRentenbarwertToolStripMenuItem.Click
        pdf(Matrixb, True)
    End Sub

    ''' <summary>
    ''' Header and footer lines from the company data fgVW (flags in column 1), joined with
    ''' Trenner; the extra headline dialog comes first when fgVW(22, 1) is "1".
    ''' </summary>
    Private Sub Kopf_Fuß(ByVal Trenner As String)
        ' Each footer part is added with Trenner in front of it. The order is: document name,
        ' fgVW(2, 1), fgVW(11, 1), fgVW(16, 1), and always Fußtext.
        Fußzeile = ""
        If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = Trenner & docname
        If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile & Trenner & fgVW(2, 1)
        If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile & Trenner & fgVW(11, 1)
        If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile & Trenner & fgVW(16, 1)
        Fußzeile = Fußzeile & Trenner & Fußtext
        Extra_Headline = ""
        If fgVW(22, 1) = "1" Then
            ÜbSchrift.ShowDialog()
            Extra_Headline = ÜbSchrift.Plus_Headline.Text
        End If
        ' The header begins with the trimmed extra headline. It is "" unless the dialog ran.
        Kopfzeile = Trim(Extra_Headline)
        If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = Kopfzeile & Trenner & fgVW(2, 1)
        If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile = Kopfzeile & Trenner & docname
        If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile & Trenner & fgVW(18, 1)
        If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile & Trenner & fgVW(19, 1)
    End Sub

    Private Sub drucken(ByVal fg As C1FlexGrid, ByVal Quer As Boolean)
        Try
            docname = toolname & Programmname & "     " & Dateiname
            ' vbLf puts each header and footer part on its own printed line.
            Kopf_Fuß(vbLf)
            ' {0} and {1} are the page number and the page count.
            Fußzeile = Fußzeile & vbLf & Format(Now, "d") & vbTab & vbTab & "Seite {0} / {1}"
            Kopfzeile = Kopfzeile & vbLf
            Dim dialog As Form = fg.PrintParameters.PrintPreviewDialog
            dialog.Text = docname
            dialog.StartPosition = FormStartPosition.Manual
            dialog.WindowState = FormWindowState.Maximized
            ' Collapsing the selection to cell (0, 0) keeps a highlighted range out of the
            ' printout.
            fg.Select(0, 0, 0, 0)
            fg.PrintParameters.HeaderFont = New Font("Tahoma", 10)
            With fg.PrintParameters.PrintDocument.DefaultPageSettings
                ' The margins are in hundredths of an inch: half an inch on the left, and 1.8
                ' inches at the bottom to fit the multi-line footer.
                .Margins.Left = 50
                .Margins.Bottom = 180
                .Landscape = Quer
            End With
            fg.PrintGrid(docname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub Excel(ByVal fg As C1FlexGrid, ByVal Quer As Boolean)
        Try
            docname = toolname & Programmname & "     " & Dateiname
            ' vbCr separates the parts inside Excel's header and footer sections.
            Kopf_Fuß(vbCr)
            ' &L, &R, &D, &P and &N are Excel's codes for left, right, date, page and page count.
            Fußzeile = "&L" & Fußzeile & vbCr & "&D" & "&R" & "Seite: " & "&P" & "/" & "&N"
            Kopfzeile = "&L" & Kopfzeile
            ' Column 1 of the tableaux is typed DateTime before export. fgG's column 1 holds the
            ' captions written by Zeile and is left as it is.
            If fg IsNot fgG Then fg.Cols(1).DataType = GetType(DateTime)
            ExcelExport1.Excel_Export(fg, Excel_Speicherort, Quer)
            fg.Select(0, 0, 0, 0)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub pdf(ByVal fg As C1FlexGrid, ByVal Quer As Boolean)
        Try
            ' Unlike print and Excel, the PDF document name leaves out Programmname.
            docname = toolname & "     " & Dateiname
            TTs.BackColor = Color.Empty
            fg.Select(0, 0, 0, 0)
            Me.Cursor = Cursors.WaitCursor
            ' Chr(13) is the same separator as vbCr.
            Kopf_Fuß(Chr(13))
            ' Every 40th row ends a page.
            For j = fg.Rows.Fixed To fg.Rows.Count - 1
                ' Rows whose number is a multiple of 40 get "*" and all other rows get Nothing, so
                ' marks left from an earlier export on a different grid length do not remain.
                fg.Rows(j).UserData = IIf(j Mod 40 = 0, "*", Nothing)
            Next
            Dim creator As New FlexPdfCreator(fg, Kopfzeile, Fußzeile, Quer)
            ' The argument passes the orientation on as 1 for landscape and 0 for portrait.
            creator.Save(IIf(Quer, 1, 0))
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

#End Region

End Class
