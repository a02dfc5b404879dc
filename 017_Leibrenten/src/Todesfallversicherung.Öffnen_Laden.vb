' Manages the form's case files: opening a saved .L5R case, resetting to defaults, asking about
' unsaved changes, and starting up the form. An opened case is loaded into the EG grid, and column
' 2 of rows 1 to 56 is copied into the input controls in a fixed order, so a saved file must use
' these row numbers. The New and Open handlers first run Änderungscheck and stop while
' datenänderung is still set. öffnen and leeren then reset datenänderung and Dateiname. Form load
' calls leeren, sets the calculation mode from allhilfe, prepares the data folder and tooltips,
' and finally brings the enabled states in line through checker and checkerb.
Imports C1.Win.C1FlexGrid


Partial Public Class Todesfallversicherung
    Inherits Form


    ''' <summary>
    ''' Lets the user pick a case file, checks its extension, and loads it through the EG grid into
    ''' every input control; an error from any step is shown in TTs instead of being raised.
    ''' </summary>
    Private Sub öffnen()
        'Auswahlfeld wird erzeugt, in dem bestimmt werden kann nach welchen Dateien gesucht werden soll

        EG.Focus()
        Try
            ' KeyPreview stays on so that Form1_Keydown sees Enter before the focused control
            ' does.
            KeyPreview = True

            ' The dialog only offers .L5R files, but the user can still type a name with another
            ' ending, which is why the extension is checked below.
            OpenFileDialog1.Filter = "(*.L5R)|*.L5R"
            'Filteroption wird durch Auswahlliste erst erweitert, End erfolgt durch OK button
            Dim endung As Object
            Dim endung2 As String = ".L5R"

            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                endung = OpenFileDialog1.FileName
                ' Keeps the last four characters: "C:\Fälle\A.l5r" has length 14, so Mid(…, 11, 4)
                ' gives ".l5r", which UCase turns into ".L5R", and the file passes.
                endung = Mid(endung, Len(endung) - 3, 4)

                If UCase(endung) <> endung2 Then
                    TTs.Text = "Kein zulässiger Dateityp. Nur Dateien mit der Endung " & endung2 & "sind zulässig."
                    ' The salmon background marks the status text as an error; the Else branch
                    ' clears it again.
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    Exit Sub
                Else
                    TTs.BackColor = Color.Empty

                    ' Reads the file into EG as an Excel workbook; each value below is then taken
                    ' from column 2 of a fixed row.
                    EG.LoadGrid(OpenFileDialog1.FileName, FileFormatEnum.Excel, FileFlags.AsDisplayed)
                    'letztes Argument sehe Hilfe 16.13.18
                    ' Until every field is read, a save may overwrite neither the old nor the new file.
                    Dateiname = ""

                    ' CByte turns the stored cell into a list index. A non-numeric value, a value
                    ' outside 0 to 255, or an index beyond the list throws, and that ends the
                    ' whole read in the outer Catch.
                    combo1.SelectedIndex = CByte(EG(1, 2))
                    Gebdatum1.Value = EG(2, 2)

                    Namen.Value = EG(3, 2)
                    ' Setting a check box raises CheckedChanged, so for the boxes handled by
                    ' check_CheckedChanged, checker updates the dependent controls while the
                    ' values load.
                    check1.Checked = EG(4, 2)
                    combo3.SelectedIndex = CByte(EG(5, 2))
                    Gebdatum2.Value = EG(6, 2)
                    Namen2.Value = EG(7, 2)
                    ' Row 8 is not read; the rows jump from 7 to 9.
                    Anpassung.Value = EG(9, 2)
                    combo6.SelectedIndex = CByte(EG(10, 2))
                    Stichtag.Value = EG(11, 2)
                    Zins.Value = EG(12, 2)
                    Try
                        ' Only this list and combo5b have a fallback: an unreadable or
                        ' out-of-range entry selects index 2, the same default leeren uses.
                        combo5.SelectedIndex = CByte(EG(13, 2))
                    Catch
                        combo5.SelectedIndex = 2
                    End Try

                    Datum1.Value = EG(14, 2)
                    combo2.SelectedIndex = CByte(EG(15, 2))
                    Betrag.Value = EG(16, 2)
                    check2.Checked = EG(17, 2)
                    check3.Checked = EG(18, 2)
                    check4.Checked = EG(19, 2)
                    Mindestdatum.Value = EG(20, 2)
                    Höchstdatum.Value = EG(21, 2)
                    Anzahl.Value = EG(22, 2)
                    Delta.Value = EG(23, 2)
                    Delta2.Value = EG(24, 2)
                    DynAnz.Value = EG(25, 2)
                    check7.Checked = EG(26, 2)
                    check6.Checked = EG(27, 2)
                    check5.Checked = EG(28, 2)
                    Maxsparrate.Value = EG(29, 2)
                    Minsparrate.Value = EG(30, 2)
                    Notiz.Text = EG(31, 2)
                    Combo10.SelectedIndex = CByte(EG(32, 2))
                    Anpassung2.Value = EG(33, 2)
                    combo6b.SelectedIndex = CByte(EG(34, 2))
                    check8.Checked = EG(35, 2)
                    combo1b.SelectedIndex = CByte(EG(36, 2))
                    ALa.Value = EG(37, 2)
                    check1b.Checked = EG(38, 2)
                    combo3b.SelectedIndex = CByte(EG(39, 2))
                    ALb.Value = EG(40, 2)
                    Anpassungb.Value = EG(41, 2)
                    Anpassung2b.Value = EG(42, 2)

                    combo6neu.SelectedIndex = CByte(EG(43, 2))
                    combo6bneu.SelectedIndex = CByte(EG(44, 2))
                    zinsb.Value = EG(45, 2)
                    Try
                        combo5b.SelectedIndex = CByte(EG(46, 2))
                    Catch
                        combo5b.SelectedIndex = 2
                    End Try

                    Betragb.Value = EG(47, 2)

                    combo2b.SelectedIndex = CByte(EG(48, 2))

                    comboV.SelectedIndex = CByte(EG(49, 2))

                    check2b.Checked = EG(50, 2)
                    check3b.Checked = EG(51, 2)
                    MinJahre.Value = EG(52, 2)
                    MaxJahre.Value = EG(53, 2)
                    Notizb.Text = EG(54, 2)
                    Aufschubjahre.Value = EG(55, 2)
                    GebJahr.Value = EG(56, 2)
                    Monatsende_Überprüfen()
                    ' Cleared only after every control is set, so the loaded case starts out as
                    ' unchanged.
                    datenänderung = False

                    ' The file name is stored only after a complete read, and is then shown in the
                    ' title and the status line.
                    Dateiname = OpenFileDialog1.FileName
                    Text = toolname & Programmname & "     " & Dateiname
                    TTs.Text = Dateiname

                End If
            End If
        Catch ex As Exception
            ' If the read fails midway, the fields read so far stay in place and Dateiname stays
            ' empty.
            TTs.Text = "Fehler: " & ex.Message
        End Try
        KeyPreview = True
    End Sub

    ''' <summary>
    ''' Resets the form to a new case: results hidden, change flag and file name cleared, and every
    ''' input set to its default.
    ''' </summary>
    Private Sub leeren()
        'alles auf Anfang setzen
        Try
            EG.Focus()
            Ausblenden()
            Text = toolname & Programmname

            datenänderung = False

            Dateiname = ""

            combo1.SelectedIndex = 0
            Gebdatum1.Value = Today
            Namen.Value = ""
            check1.Checked = False
            combo3.SelectedIndex = 0
            Gebdatum2.Value = Today
            Namen2.Value = ""
            Anpassung.Value = 100
            Anpassung2.Value = 100
            combo6.SelectedIndex = 0
            combo6b.SelectedIndex = 0

            Stichtag.Value = Today
            Zins.Value = 5.5
            ' Index 2 matches the fallback öffnen uses for an unreadable entry.
            combo5.SelectedIndex = 2
            Datum1.Value = Today
            combo2.SelectedIndex = 0
            Betrag.Value = 0
            check2.Checked = False
            check3.Checked = False
            check4.Checked = False
            Mindestdatum.Value = Today
            Höchstdatum.Value = Today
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
            zinsb.Value = 10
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
            TTs.BackColor = Color.Empty
            TTs.Text = ""


            ' Runs after all dates are set, as it does at the end of öffnen.
            Monatsende_Überprüfen()

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Hides both result boxes and disables printing, PDF and Excel export; einblenden turns the
    ''' same six settings back on.
    ''' </summary>
    Private Sub Ausblenden()
        Try
            Ergbox1.Visible = False
            Ergbox2.Visible = False
            p.Enabled = False
            DruckenToolStripMenuItem.Enabled = False
            PDF_Export.Enabled = False
            ToolStripExcel.Enabled = False
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub einblenden()
        Try
            Ergbox1.Visible = True
            Ergbox2.Visible = True
            p.Enabled = True
            DruckenToolStripMenuItem.Enabled = True
            PDF_Export.Enabled = True
            ToolStripExcel.Enabled = True
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Focus moves to the grid before saving, so the field being edited loses focus first.
    ''' </summary>
    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButtonSpeichern.Click
        EG.Focus()
        speichern()
    End Sub

    ''' <summary>
    ''' Despite its name, this menu item runs speichern, the same as the toolbar button;
    ''' speichernunter is reached through SpeichernUnterToolStripMenuItem1.
    ''' </summary>
    Private Sub SpeichernUnterToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        EG.Focus()
        speichern()
    End Sub

    Private Sub SpeichernUnterToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SpeichernUnterToolStripMenuItem1.Click
        EG.Focus()
        speichernunter()
    End Sub

    ''' <summary>
    ''' Stops if Änderungscheck leaves the flag set. Ausblenden runs even when the dialog was
    ''' cancelled, so earlier results are hidden either way.
    ''' </summary>
    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ÖffnenToolStripMenuItem.Click
        Änderungscheck()
        If datenänderung = True Then Exit Sub
        öffnen()
        Ausblenden()
    End Sub

    Private Sub NeuToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NeuToolStripMenuItem.Click
        Änderungscheck()
        If datenänderung = True Then Exit Sub
        leeren()
    End Sub

    ''' <summary>
    ''' Asks whether to save pending changes; callers read datenänderung afterwards and go on only
    ''' if it is False. Answering No discards the changes by clearing the flag.
    ''' </summary>
    Private Sub Änderungscheck()
        Try
            ToolStrip1.Focus()

            If datenänderung Then
                ' Yes saves first. The flag is then cleared only if the case has a file name (a
                ' cancelled or failed Save As leaves it empty), and otherwise nothing else happens here.
                Dim val As Object = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & vbCr & "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & vbCr & vbCr & "Möchten Sie nun speichern ?", MsgBoxStyle.YesNo, "Speichern")
                If val = vbNo Then
                    datenänderung = False
                ElseIf val = vbYes Then
                    speichern()
                    If Dateiname = "" Then Exit Sub
                    datenänderung = False
                End If
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''
    'Menu Bearbeiten
    ''
    Private Sub RückgängigToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RückgängigToolStripMenuItem.Click
        ' Undoes the last edit of the focused field. Ctrl+Z is not sent, as it is this item's own
        ' shortcut and would only call this handler again.
        If TypeOf ActiveControl Is TextBoxBase Then CType(ActiveControl, TextBoxBase).Undo()
    End Sub

    ''' <summary>
    ''' Home and then Shift+End select the current line of the focused field, and Ctrl+X cuts it.
    ''' Copy and paste below work the same way, so a paste replaces that whole line.
    ''' </summary>
    Private Sub AusschneidenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AusschneidenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(X)")

    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem4.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(C)")
    End Sub

    Private Sub EinfügenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles EinfügenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(V)")
    End Sub


    ''
    'Menu Hilfe
    ''
    Private Sub HilfeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HilfeToolStripMenuItem.Click
        ' Sends F1 and waits until it has been processed, so the focused control's help runs as if
        ' the key had been pressed.
        My.Computer.Keyboard.SendKeys("{F1}", True)
    End Sub

    Private Sub Form1_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Enter acts as Tab: focus moves to the next control, and marking the key handled keeps
        ' the control from processing it.
        If e.KeyCode = System.Windows.Forms.Keys.Return Then
            ProcessTabKey(True)
            e.Handled = True
        End If
    End Sub


    Friend allhilfe As Integer   ' the mode the launcher opened the form with; the form computes in it
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Copied once at load; the later checks in this form read this field, not Module1.
        allhilfe = Module1.allhilfe
        'Start!
        Try
            KeyPreview = True
            ' geba chooses the icon file and whether PBox is shown.
            If geba Then
                Dim ico = New Icon(appdatapath & "\prideno2.ico")
                Icon = ico
                PBox.Visible = False
            Else
                Dim ico = New Icon(appdatapath & "\ALLEVIO.ico")
                Icon = ico
                PBox.Visible = True
            End If


            ' leeren runs first and sets the title with the current toolname; the branch below
            ' then sets toolname and the title again. An allhilfe other than 0 or 1 leaves
            ' toolname, the labels and combo11 unchanged.
            leeren()

            ' Mode 0 labels the amount fields as the payout on death and mode 1 as the starting
            ' capital at the valuation date; combo11 is set to match the mode.
            If allhilfe = 0 Then
                toolname = "Barwert einer Todesfall-/Risikoversicherung "
                Text = toolname & Programmname
                Label9.Text = "Auszahlungsbetrag im Todesfall"
                Label10.Text = "Auszahlungsbetrag im Todesfall"
                combo11.SelectedIndex = 0
            ElseIf allhilfe = 1 Then
                toolname = "Auszahlungsbetrag einer Todesfall-/Risikoversicherung "
                Text = toolname & Programmname
                Label9.Text = "Anfangskapital am Bewertungsstichtag"
                Label10.Text = "Anfangskapital am Bewertungsstichtag"

                combo11.SelectedIndex = 1
            End If
            ' With no fixed rows or columns, every cell of fgSpeich holds data.
            fgSpeich.Rows.Fixed = 0
            fgSpeich.Cols.Fixed = 0

            If System.IO.File.Exists(appdatapath) Then 'wichtig für Win 7/8
                'nix eintragen der Pfad existiert ja schon !
            Else
                ' DirectoryInfo.Create has no effect on a folder that already exists.
                Dim di As New IO.DirectoryInfo(appdatapath)
                di.Create()
            End If
            Try
                Dim quelle, ziel As String
                quelle = My.Application.Info.DirectoryPath() & "\G_Tafel_M.xls"
                ziel = appdatapath & "\G_Tafel_M.xls"
                ' CopyFile without overwrite throws if the table is already in the data folder, so
                ' the empty Catch keeps the existing copy; a missing source is ignored the same
                ' way.
                My.Computer.FileSystem.CopyFile(quelle, ziel)
            Catch
                'ungnädig !
            End Try
            Try
                Dim quelle, ziel As String
                quelle = My.Application.Info.DirectoryPath() & "\G_Tafel_F.xls"
                ziel = appdatapath & "\G_Tafel_F.xls"
                My.Computer.FileSystem.CopyFile(quelle, ziel)
            Catch
                'ungnädig !
            End Try
            tooltip_texte()
            ' Verwaltungladen must run before the check below, which reads the tooltip setting
            ' from fgVW(12, 1).
            Verwaltungladen()
            ' fgVW(12, 1) empty or 0 keeps each tooltip up for 32 seconds, 1 for 5 seconds, and 2
            ' switches tooltips off; any other value leaves ToolTip1 unchanged.
            If CStr(fgVW(12, 1)) = "" Then
                ToolTip1.Active = True

                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 32000
                ToolTip1.InitialDelay = 50
                ToolTip1.ReshowDelay = 50

            ElseIf fgVW(12, 1) = 0 Then
                ToolTip1.Active = True

                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 32000
                ToolTip1.InitialDelay = 50
                ToolTip1.ReshowDelay = 50

            ElseIf fgVW(12, 1) = 1 Then

                ToolTip1.Active = True

                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 5000
                ToolTip1.InitialDelay = 50
                ToolTip1.ReshowDelay = 50

            ElseIf fgVW(12, 1) = 2 Then
                ToolTip1.Active = False
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 0
                ToolTip1.InitialDelay = 0
                ToolTip1.ReshowDelay = 0

            End If
            ' Brings the enabled states in line with the check boxes, which leeren has just set to
            ' False.
            checker()
            checkerb()
            fixcombo.Items.Clear()
            ' fixcombo gets the first AnzahlFix_Tafeln entries of combo5 as they stand before
            ' combo5_aufbauen is called.
            For i = 0 To AnzahlFix_Tafeln - 1

                fixcombo.Items.Add(combo5.Items(i))
            Next
            combo5_aufbauen()
            ' Only geba without Vollversion shows the test label; every other combination shows
            ' the registered name from Reg(1) and Reg(2).
            If Vollversion = False And geba = True Then
                ToolStripStatusLabel1.Text = "Testversion"
            Else
                ToolStripStatusLabel1.Text = "Registriert für " + Reg(1) + " " + Reg(2)
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub


    Private Sub check_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles check1.CheckedChanged, check2.CheckedChanged, check4.CheckedChanged, check5.CheckedChanged, check6.CheckedChanged, check7.CheckedChanged
        checker()
    End Sub

    ''' <summary>
    ''' Enables each dependent group or field exactly when its check box is set. It only mirrors the
    ''' current state, so it can run after any change or load.
    ''' </summary>
    Private Sub checker()
        Try
            If check1.Checked = True Then

                GroupBox3.Enabled = True
            Else

                GroupBox3.Enabled = False
            End If
            If check4.Checked = True Then

                GroupBox5.Enabled = True
            Else

                GroupBox5.Enabled = False
            End If
            If check3.Checked = True Then
                Höchstdatum.Enabled = True

            Else
                Höchstdatum.Enabled = False

            End If

            If check5.Checked = True Then
                Minsparrate.Enabled = True
            Else
                Minsparrate.Enabled = False
            End If

            If check6.Checked = True Then
                Maxsparrate.Enabled = True
            Else
                Maxsparrate.Enabled = False
            End If

            If check7.Checked = True Then
                DynAnz.Enabled = True
            Else
                DynAnz.Enabled = False
            End If


            If check2.Checked = True Then
                Mindestdatum.Enabled = True

            Else
                Mindestdatum.Enabled = False

            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub check_CheckedChangedB(ByVal sender As Object, ByVal e As EventArgs) Handles check1b.CheckedChanged, check2b.CheckedChanged
        checkerb()
    End Sub

    ''' <summary>
    ''' Does the same for the second set of check boxes and their dependent controls.
    ''' </summary>
    Private Sub checkerb()
        Try
            If check1b.Checked = True Then

                GroupBox3b.Enabled = True
            Else

                GroupBox3b.Enabled = False
            End If

            If check3b.Checked = True Then
                MaxJahre.Enabled = True

            Else
                MaxJahre.Enabled = False

            End If
            If check2b.Checked = True Then
                MinJahre.Enabled = True

            Else
                MinJahre.Enabled = False

            End If


        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same guard as NeuToolStripMenuItem_Click before resetting the form.
    ''' </summary>
    Private Sub ToolStripButtonNeu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButtonNeu.Click
        Änderungscheck()
        If datenänderung = True Then Exit Sub
        leeren()
    End Sub
End Class
