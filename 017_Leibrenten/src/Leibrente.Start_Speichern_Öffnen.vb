Imports System.IO
Imports C1.Win.C1FlexGrid

' Start, New, save and open of the form, as the sister form BewGLeibrente has them: the inputs go
' to column 2 of the hidden grid EG, which is saved whole (.L2R).
Partial Public Class Leibrente
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' KeyPreview, set in Form1_Load and again in öffnen, lets the form see Enter before the
    ''' focused control does. ProcessTabKey(True) moves focus forward as Tab would, and Handled
    ''' keeps the Enter key from reaching the control.
    ''' </summary>
    Private Sub Form1_Keydown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'Enter wie Tab
        If e.KeyCode = Keys.Enter Then
            Me.ProcessTabKey(True)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Berechnen_Profiversion and Berechnen_Einfachversion branch on 0 versus any other value, and
    ''' grunddaten chooses its title row from it.
    ''' </summary>
    Friend allhilfe As Integer   ' the mode the launcher opened the form with; the form computes in it
    ''' <summary>
    ''' Loading runs in a fixed order: mode and icon, mode list, reset of all inputs via leeren,
    ''' data folder and table files, tooltips, admin data from Verwaltungladen, the tooltip timing
    ''' that depends on it, the table lists, then the status text. An exception anywhere shows a
    ''' message and skips every later step.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        allhilfe = Module1.allhilfe
        Try
            Me.KeyPreview = True
            ' geba chooses which icon file is read from appdatapath and whether PBox shows. The
            ' Icon constructor throws if the file cannot be read, which ends loading in the catch
            ' below.
            If geba = True Then
                Dim IconGeba As New System.Drawing.Icon(appdatapath & "\prideno2.ico")
                Me.Icon = IconGeba
                Me.PBox.Visible = False
            Else
                Dim IconALLEVIO As New System.Drawing.Icon(appdatapath & "\ALLEVIO.ico")
                Me.Icon = IconALLEVIO
                Me.PBox.Visible = True
            End If

            ' combo11_SelectedIndexChanged sets allhilfe (0 present value, 1 annuity from a
            ' capital), the title and the labels.
            Me.combo11.SelectedIndex = allhilfe

            ' With no fixed rows or columns, every cell of fgSpeich, including row 0 and column 0,
            ' is a data cell.
            Me.fgSpeich.Rows.Fixed = 0
            Me.fgSpeich.Cols.Fixed = 0

            ' leeren also clears Dateiname and datenänderung, so a fresh form starts as unsaved
            ' but unchanged.
            leeren()

            ' File.Exists is False for a folder path, so the Else branch runs on each start.
            ' DirectoryInfo.Create does nothing for a folder that already exists, so the net
            ' effect is that the folder exists afterwards.
            If System.IO.File.Exists(appdatapath) = True Then
            Else
                Dim dirinfo As New DirectoryInfo(appdatapath)
                dirinfo.Create()
            End If

            'xls kopieren
            Try
                ' CopyFile without the overwrite flag throws when the target exists. The empty
                ' Catch swallows that and a missing source alike, so an existing copy in
                ' appdatapath is kept.
                Dim source As String = My.Application.Info.DirectoryPath & "\G_Tafel_M.xls"
                Dim zver As String = appdatapath & "\G_Tafel_M.xls"
                My.Computer.FileSystem.CopyFile(source, zver)
            Catch
            End Try
            Try
                Dim source As String = My.Application.Info.DirectoryPath & "\G_Tafel_F.xls"
                Dim zver As String = appdatapath & "\G_Tafel_F.xls"
                My.Computer.FileSystem.CopyFile(source, zver)
            Catch
            End Try

            tooltip_Texte()

            'Verwaltungsdaten lesen
            Verwaltungladen()
            ' Column 12 of fgVW row 1 sets tooltip timing: empty or 0 keep tips up for 32 seconds,
            ' 1 for 5 seconds, and 2 switches them off. The empty case is tested before the
            ' numeric comparisons, and any other value leaves ToolTip1 as designed.
            If CType(fgVW(12, 1), String) = "" Then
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

            ' fixcombo receives combo5's items as they stand before combo5_aufbauen is called, so
            ' it keeps that earlier list.
            fixcombo.Items.Clear()
            For i = 0 To combo5.Items.Count - 1
                fixcombo.Items.Add(Me.combo5.Items(i))
            Next
            combo5_aufbauen()

            ' Testversion is shown only when geba is set and the full version flag is not. In
            ' every other case Reg(1) and Reg(2) are shown.
            If Vollversion = False And geba = True Then
                ToolStripStatusLabel1.Text = "Testversion"
            Else
                ToolStripStatusLabel1.Text = "Registriert für " + Reg(1) + " " + Reg(2)
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Resets both input sets: the detailed controls used by grunddaten and Berechnen_Profiversion,
    ''' and the b controls that Berechnen_Einfachversion copies into them. Results are hidden first,
    ''' and the empty Dateiname makes the next save go through the Save As dialog.
    ''' </summary>
    Private Sub leeren()
        Try
            ' Focus moves to the hidden grid first, so an edit still open in an input box is ended
            ' before the values are overwritten.
            Me.EG.Focus()
            Me.Ausblenden()
            Me.Text = toolname & Programmname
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
            ' Table index 2 is also the fallback öffnen uses when a stored table index cannot be
            ' selected.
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
            ' If this changes the currency, Combo10_SelectedIndexChanged rebuilds combo6 and
            ' combo6b and restores their index by position, so the index 0 set above survives.
            Combo10.SelectedIndex = 0
            check8.Checked = False
            Notiz.Text = "Notiz:"

            ' b-Fall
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

            TTs.BackColor = System.Drawing.Color.Empty
            TTs.Text = ""
            ' Called after every date control is set, as öffnen does after loading.
            Monatsende_Überprüfen()
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' While the result boxes are hidden, the print, PDF and Excel controls are disabled as well.
    ''' einblenden turns them back on after a calculation.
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

    ''' <summary>
    ''' Called at the end of both Berechnen methods. Barwerttabelle_rechnen decides which of the two
    ''' result grids is moved into view.
    ''' </summary>
    Private Sub einblenden()
        Try
            Ergbox1.Visible = True
            Ergbox2.Visible = True
            p.Enabled = True
            DruckenToolStripMenuItem.Enabled = True
            PDF_Export.Enabled = True
            ToolStripExcel.Enabled = True
            ' The table fgT and the payment series Matrix share one spot in Ergbox1; the unused
            ' one is parked outside the visible area.
            If Barwerttabelle_rechnen = False Then
                Matrix.Location = New System.Drawing.Point(6, 19)
                fgT.Location = New System.Drawing.Point(10000, 10000)
            Else
                fgT.Location = New System.Drawing.Point(6, 19)
                Matrix.Location = New System.Drawing.Point(10000, 10000)
                ' In table mode only Ergbox1 stays visible.
                Ergbox2.Visible = False
                fgT.Select(0, 0, 0, 0)
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Focus on EG ends any pending edit, so Eingabedaten reads the final values.
    ''' </summary>
    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click
        Me.EG.Focus()
        speichern()
    End Sub
    ''' <summary>
    ''' This item calls speichern, not speichernunter, so it asks for a name only when no file name
    ''' is set yet.
    ''' </summary>
    Private Sub SpeichernUnterToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        Me.EG.Focus()
        speichern()
    End Sub
    Private Sub SpeichernUnterToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem1.Click
        Me.EG.Focus()
        speichernunter()
    End Sub
    ''' <summary>
    ''' Änderungscheck leaves datenänderung True when the user chose to save and no file name
    ''' resulted, or when an error was caught. Opening is then abandoned. Results are hidden
    ''' afterwards even when the open dialog is cancelled.
    ''' </summary>
    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        Änderungscheck()
        If datenänderung = True Then Exit Sub
        öffnen()
        Ausblenden()
    End Sub
    ''' <summary>
    ''' Shared by the menu item and the toolbar button. The same unsaved-changes check guards the
    ''' reset as it guards öffnen.
    ''' </summary>
    Private Sub NeuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuToolStripMenuItem.Click, ToolStripButtonNeu.Click
        Änderungscheck()
        If datenänderung = True Then Exit Sub
        leeren()
    End Sub

    ''' <summary>
    ''' On return, datenänderung False means the caller may discard the current inputs. No discards
    ''' them without saving, and Yes saves first.
    ''' </summary>
    Private Sub Änderungscheck()
        Try
            ' Moving focus to the toolbar ends an edit still open in an input box before the test
            ' below.
            Me.ToolStrip1.Focus()
            If datenänderung = True Then
                Dim result
                result = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & Chr(13) & "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & Chr(13) & Chr(13) & "Möchten Sie nun speichern ?", MsgBoxStyle.YesNo, "Speichern")
                If result = vbNo Then
                    datenänderung = False
                ElseIf result = vbYes Then
                    speichern()
                    ' A cancelled or failed Save As leaves Dateiname empty.
                    If Dateiname = "" Then
                        Exit Sub
                    End If
                    datenänderung = False
                End If
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes every input of both modes into column 2 of EG, one fixed row per field. öffnen reads
    ''' the same rows back, so a row number changed here must change there too. Dates go in as their
    ''' display text, lists as index, check boxes as Boolean and numbers as Value. Errors go to the
    ''' status field TTs instead of a message box.
    ''' </summary>
    Private Sub Eingabedaten()
        Try
            EG.Item(1, 2) = combo1.SelectedIndex
            EG.Item(2, 2) = Gebdatum1.Text
            EG.Item(3, 2) = Namen.Value
            EG.Item(4, 2) = check1.Checked
            EG.Item(5, 2) = combo3.SelectedIndex
            EG.Item(6, 2) = Gebdatum2.Text
            EG.Item(7, 2) = Namen2.Value
            ' Row 8 is always written as 0, and öffnen does not read it.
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
            ' Row 57, the mode, is the one öffnen reads first.
            EG.Item(57, 2) = combo11.SelectedIndex
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Inputs are copied into EG before the dialog opens. Only on OK is the grid saved and
    ''' Dateiname set. On cancel Dateiname keeps its earlier value, which is empty when speichern
    ''' called this method.
    ''' </summary>
    Private Sub speichernunter()
        Try
            Eingabedaten()
            SaveFileDialog1.Filter = "(*.L2R)|*.L2R"
            If (SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK) Then
                ' The file is written in the grid's Excel format under the .L2R name, using the
                ' system's default ANSI code page. öffnen loads it with the same format and
                ' AsDisplayed flag.
                EG.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.Excel, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                Dateiname = SaveFileDialog1.FileName
                ' Presetting the open dialog with the saved path makes the next open start at that
                ' file.
                OpenFileDialog1.FileName = Dateiname
                Me.Text = toolname & Programmname & "     " & Dateiname
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' With a known file name the file is overwritten without asking. Otherwise the dialog's name
    ''' is cleared and the Save As path takes over.
    ''' </summary>
    Private Sub speichern()
        Try
            If Dateiname <> "" Then
                Eingabedaten()
                SaveFileDialog1.FileName = Dateiname
                EG.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.Excel, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            Else
                SaveFileDialog1.FileName = ""
                speichernunter()
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Reads an .L2R file into EG, then reads every input back from column 2 in the row layout
    ''' Eingabedaten writes. A CByte on a stored -1, which a list without a selection leaves,
    ''' throws. The outer catch then shows the error in TTs and keeps the fields read so far, with
    ''' Dateiname empty.
    ''' </summary>
    Private Sub öffnen()
        EG.Focus()
        Try
            Me.KeyPreview = True
            OpenFileDialog1.Filter = "(*.L2R)|*.L2R"
            Dim Dateityp As Object, vergleichname As String
            vergleichname = ".L2R"
            If (OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK) Then
                Dateityp = OpenFileDialog1.FileName
                ' The last four characters are compared in upper case. For "a.l2r" (length 5) Mid
                ' starts at 2 and yields ".l2r", which becomes ".L2R" and passes.
                Dateityp = Mid(Dateityp, Len(Dateityp) - 3, 4)
                If UCase(CStr(Dateityp)) <> vergleichname Then
                    TTs.Text = "Kein zulässiger Dateityp. Nur Dateien mit der Endung " & vergleichname & "sind zulässig."
                    ' The tinted status field marks the rejection, and the next accepted file
                    ' resets the colour. This Exit Sub also skips the KeyPreview line at the end.
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    Exit Sub
                End If
                TTs.BackColor = Color.Empty
                EG.LoadGrid(OpenFileDialog1.FileName, FileFormatEnum.Excel, FileFlags.AsDisplayed)
                ' The mode comes first: combo11_SelectedIndexChanged sets the title and labels.
                combo11.SelectedIndex = CByte(EG.Item(57, 2))
                ' Until every field is read, a save may overwrite neither the old nor the new file.
                Dateiname = ""
                combo1.SelectedIndex = CByte(EG.Item(1, 2))
                Gebdatum1.Value = EG.Item(2, 2)
                Namen.Value = EG.Item(3, 2)
                check1.Checked = EG.Item(4, 2)
                combo3.SelectedIndex = CByte(EG.Item(5, 2))
                Gebdatum2.Value = EG.Item(6, 2)
                Namen2.Value = EG.Item(7, 2)
                Anpassung.Value = EG.Item(9, 2)
                combo6.SelectedIndex = CByte(EG.Item(10, 2))
                Stichtag.Value = EG.Item(11, 2)
                Zins.Value = EG.Item(12, 2)
                ' Setting an index beyond the list's item count throws, so a table index that no
                ' longer exists falls back to 2, the default of leeren.
                Try
                    combo5.SelectedIndex = CByte(EG.Item(13, 2))
                Catch ex As Exception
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
                Catch ex As Exception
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
                Monatsende_Überprüfen()
                ' Reset after all fields are set, so the loaded state counts as unchanged.
                datenänderung = False

                Dateiname = OpenFileDialog1.FileName
                Me.Text = toolname & Programmname & "     " & Dateiname
                TTs.Text = Dateiname
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
        ' Runs after a normal end and after a caught error, but not after the wrong-extension
        ' exit.
        Me.KeyPreview = True
    End Sub

End Class
