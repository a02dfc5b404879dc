Imports System.IO
Imports C1.Win.C1FlexGrid

' Start, New, save and open and the input check of the form, as the sister forms Leibrente and
' BewGLeibrente have them: the inputs go to column 2 of the hidden grid EG, which is saved whole (.L3R).
Partial Public Class Witwenrente
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With KeyPreview switched on in Form1_Load, the form sees each key before the focused control
    ''' does, so Enter can be turned into a forward tab step here.
    ''' </summary>
    Private Sub Form1_Keydown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'Enter wie Tab
        If e.KeyCode = Keys.Enter Then
            ' ProcessTabKey(True) moves focus to the next control in tab order, and setting
            ' Handled keeps the Enter key from also reaching that control.
            Me.ProcessTabKey(True)
            e.Handled = True
        End If
    End Sub

    Friend allhilfe As Integer   ' the mode the launcher opened the form with; the form computes in it
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The mode is copied once at load. tooltip_Texte and datencheck read this field, so a
        ' later change of Module1.allhilfe does not reach an open form.
        allhilfe = Module1.allhilfe
        ' Any exception in the steps below ends the whole setup at that point with one message
        ' box, and later steps such as the tooltip texts or the table list are then skipped.
        Try
            Me.KeyPreview = True
            ' Both branches load an icon file from appdatapath. If that file is missing, the Icon
            ' constructor throws and the outer Catch stops the load here.
            If geba = True Then
                Dim IconGeba As New System.Drawing.Icon(appdatapath & "\prideno2.ico")
                Me.Icon = IconGeba
                Me.PBox.Visible = False
            Else
                Dim IconALLEVIO As New System.Drawing.Icon(appdatapath & "\ALLEVIO.ico")
                Me.Icon = IconALLEVIO
                Me.PBox.Visible = True
            End If

            ' combo11_SelectedIndexChanged keeps widow's (2, 4) or widower's pension (3, 5) and sets
            ' the kind of result, the sexes, the title and the labels.
            If allhilfe = 4 Or allhilfe = 5 Then
                Me.combo11.SelectedIndex = 1
            Else
                Me.combo11.SelectedIndex = 0
            End If

            ' With no fixed rows or columns, row 0 of fgSpeich is an ordinary data row, which
            ' combo5_aufbauen reads as the list of table names after LoadGrid.
            Me.fgSpeich.Rows.Fixed = 0
            Me.fgSpeich.Cols.Fixed = 0

            ' leeren runs before the tables and tooltips are set up. It leaves the form empty and
            ' without a file name, so the first Save goes to the Save As dialog.
            leeren()

            If System.IO.File.Exists(appdatapath) = True Then
            Else
                ' DirectoryInfo.Create leaves an existing directory as it is and also creates
                ' missing parent folders, so this step runs without error when appdatapath already
                ' exists.
                Dim dirinfo As New DirectoryInfo(appdatapath)
                dirinfo.Create()
            End If

            'xls kopieren
            Try
                ' Without the overwrite argument, CopyFile throws when the target already exists,
                ' so the empty Catch keeps a copy that is already in appdatapath. A missing source
                ' file is skipped the same way.
                Dim source As String = My.Application.Info.DirectoryPath & "\G_Tafel_M.xls"
                Dim zver As String = appdatapath & "\G_Tafel_M.xls"
                My.Computer.FileSystem.CopyFile(source, zver)
            Catch
            End Try
            ' Each copy has its own Try, so a failure of the first file does not stop the second.
            Try
                Dim source As String = My.Application.Info.DirectoryPath & "\G_Tafel_F.xls"
                Dim zver As String = appdatapath & "\G_Tafel_F.xls"
                My.Computer.FileSystem.CopyFile(source, zver)
            Catch
            End Try

            ' tooltip_Texte picks the Betrag and Betragb texts from allhilfe, so it must run after
            ' that field is set at the start of this method.
            tooltip_Texte()

            'Verwaltungsdaten lesen
            Verwaltungladen()
            ' fgVW is read only after Verwaltungladen. Cell (12, 1) selects the tooltip mode:
            ' empty or 0 gives a 32-second display, 1 gives 5 seconds, 2 switches tooltips off,
            ' and any other value leaves the ToolTip settings as they are.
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

            ' fixcombo keeps a copy of the table names that combo5 holds at this point, because
            ' combo5_aufbauen clears combo5 and refills its first AnzahlFix_Tafeln entries from
            ' fixcombo. The copy must therefore be taken before that call.
            fixcombo.Items.Clear()
            For i = 0 To combo5.Items.Count - 1
                fixcombo.Items.Add(Me.combo5.Items(i))
            Next
            combo5_aufbauen()

            ' The trial label appears only when the full-version flag is off and geba is set; in
            ' every other case the status bar shows Reg(1) and Reg(2).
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
    ''' Brings every input back to its start value and clears both the file name and the change
    ''' flag, so callers such as New must run Änderungscheck first or unsaved input is lost.
    ''' </summary>
    Private Sub leeren()
        Try
            Me.EG.Focus()
            ' Results from an earlier computation are hidden because they would no longer match
            ' the reset inputs.
            Me.Ausblenden()
            Me.Text = toolname & Programmname
            datenänderung = False
            ' With Dateiname empty, the next speichern call goes through speichernunter and asks
            ' for a file name.
            Dateiname = ""

            Gebdatum1.Value = Today
            Namen.Value = ""
            check1.Checked = True
            Gebdatum2.Value = Today
            Namen2.Value = ""
            Anpassung.Value = 100
            Anpassung2.Value = 100
            combo6.SelectedIndex = 0
            combo6b.SelectedIndex = 0
            Stichtag.Value = Today
            Zins.Value = 5.5
            ' Index 2 is the default table, as combo5_aufbauen also sets for combo5b. The list
            ' needs at least three entries; with fewer, the Catch shows a message and the fields
            ' below keep their old values.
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

            ' b-Fall
            ALa.Value = 0
            check1b.Checked = True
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

            ' TTs serves as the message line. datencheck and öffnen write errors there and colour
            ' its background, so it is cleared here together with the inputs.
            TTs.BackColor = System.Drawing.Color.Empty
            TTs.Text = ""
            Monatsende_Überprüfen()
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Ausblenden and einblenden are counterparts: they hide or show the two result boxes and
    ''' disable or enable the print, PDF and Excel entries in one step.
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
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Both of these save handlers call speichern, which writes to the current file when one is
    ''' known and otherwise falls through to the dialog. SpeichernUnterToolStripMenuItem1 goes
    ''' straight to speichernunter and so shows the dialog each time.
    ''' </summary>
    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click
        ' Focus moves to EG first, so no input control still holds focus while Eingabedaten reads
        ' the values.
        Me.EG.Focus()
        speichern()
    End Sub
    Private Sub SpeichernUnterToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        Me.EG.Focus()
        speichern()
    End Sub
    Private Sub SpeichernUnterToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem1.Click
        Me.EG.Focus()
        speichernunter()
    End Sub
    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        Änderungscheck()
        ' When Änderungscheck leaves datenänderung True, the user chose to save but no file name
        ' resulted, so opening is cancelled and the unsaved input stays on screen.
        If datenänderung = True Then Exit Sub
        öffnen()
        ' Ausblenden runs even when the Open dialog was cancelled, so the result boxes are hidden
        ' either way.
        Ausblenden()
    End Sub
    Private Sub NeuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuToolStripMenuItem.Click, ToolStripButtonNeu.Click
        Änderungscheck()
        If datenänderung = True Then Exit Sub
        ' New follows the same rule: leeren runs only after the change check has released the
        ' input.
        leeren()
    End Sub

    ''' <summary>
    ''' Reports its outcome only through datenänderung. False means the caller may discard the
    ''' input. True means the user answered Yes but Dateiname is still empty, for example after
    ''' cancelling the Save As dialog, so the caller must stop.
    ''' </summary>
    Private Sub Änderungscheck()
        Try
            Me.ToolStrip1.Focus()
            If datenänderung = True Then
                Dim result
                result = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & Chr(13) & "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & Chr(13) & Chr(13) & "Möchten Sie nun speichern ?", MsgBoxStyle.YesNo, "Speichern")
                ' Answering No drops the changes; the caller then goes on and overwrites the
                ' input.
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
    ''' Writes each input into row n, column 2 of EG in a fixed order, and öffnen reads the same
    ''' rows back. A new field therefore needs a new row in both methods, and existing rows must
    ''' keep their numbers so that files saved earlier still load.
    ''' </summary>
    Private Sub Eingabedaten()
        Try
            EG.Item(1, 2) = combo1.SelectedIndex
            ' Dates are stored as their display text, and öffnen assigns that text back to the
            ' Value property.
            EG.Item(2, 2) = Gebdatum1.Text
            EG.Item(3, 2) = Namen.Value
            EG.Item(4, 2) = check1.Checked
            EG.Item(5, 2) = combo3.SelectedIndex
            EG.Item(6, 2) = Gebdatum2.Text
            EG.Item(7, 2) = Namen2.Value
            ' Row 8 is written as 0, and öffnen skips it.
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
            ' The mode in row 57 is the last row written here but the first one that öffnen reads.
            EG.Item(57, 2) = combo11.SelectedIndex
        Catch ex As Exception
            ' An exception stops the copy at that row and is shown in TTs instead of a message
            ' box; the rows below keep whatever they held before.
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    Private Sub speichernunter()
        Try
            ' Eingabedaten runs before the dialog, so the grid holds the current inputs even when
            ' the user cancels.
            Eingabedaten()
            SaveFileDialog1.Filter = "(*.L3R)|*.L3R"
            ' On Cancel, nothing is written and Dateiname keeps its value. When called from
            ' speichern, Dateiname stays empty, which Änderungscheck reads as a save that did not
            ' happen.
            If (SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK) Then
                ' The file is written in the grid's Excel format under the .L3R extension, so
                ' öffnen must load it with the same FileFormatEnum.Excel and flags.
                EG.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.Excel, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                Dateiname = SaveFileDialog1.FileName
                ' Setting OpenFileDialog1.FileName lets the next Open dialog start with the file
                ' that was just saved.
                OpenFileDialog1.FileName = Dateiname
                Me.Text = toolname & Programmname & "     " & Dateiname
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Neither save method resets datenänderung; after a save, Änderungscheck clears it.
    ''' </summary>
    Private Sub speichern()
        Try
            If Dateiname <> "" Then
                Eingabedaten()
                SaveFileDialog1.FileName = Dateiname
                EG.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.Excel, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            Else
                ' The dialog name is cleared so that Save As does not offer a name left over from
                ' an earlier dialog.
                SaveFileDialog1.FileName = ""
                speichernunter()
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub öffnen()
        EG.Focus()
        Try
            Me.KeyPreview = True
            OpenFileDialog1.Filter = "(*.L3R)|*.L3R"
            Dim Dateityp As Object, vergleichname As String
            vergleichname = ".L3R"
            If (OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK) Then
                Dateityp = OpenFileDialog1.FileName
                ' Mid takes the last four characters. For "D:\x.l3r" (length 8) it starts at
                ' position 5 and returns ".l3r", which UCase turns into ".L3R", so the check
                ' ignores letter case.
                Dateityp = Mid(Dateityp, Len(Dateityp) - 3, 4)
                If UCase(CStr(Dateityp)) <> vergleichname Then
                    TTs.Text = "Kein zulässiger Dateityp. Nur Dateien mit der Endung " & vergleichname & "sind zulässig."
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    Exit Sub
                End If
                TTs.BackColor = Color.Empty
                EG.LoadGrid(OpenFileDialog1.FileName, FileFormatEnum.Excel, FileFlags.AsDisplayed)
                ' The mode comes first: combo11_SelectedIndexChanged sets the title and labels.
                combo11.SelectedIndex = CByte(EG.Item(57, 2))
                ' Until every field is read, a save may overwrite neither the old nor the new file.
                Dateiname = ""
                ' CByte throws for a stored -1 or a value above 255, and SelectedIndex throws for
                ' an index beyond the list. Such an error ends the load in the outer Catch with
                ' Dateiname still empty and the change flag unchanged.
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
                Try
                    ' combo5 and combo5b fall back to index 2 when the stored table index is no
                    ' longer valid. For example, a saved index of 12 fails when the list now holds
                    ' only 11 tables.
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
                ' The change flag is cleared only after every control is filled, so the file just
                ' opened starts out as unchanged.
                datenänderung = False

                ' Dateiname is set last, so only a file that was read completely becomes the
                ' target of a later speichern.
                Dateiname = OpenFileDialog1.FileName
                Me.Text = toolname & Programmname & "     " & Dateiname
                TTs.Text = Dateiname
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' Runs the checks in a fixed order and stops at the first failure. The failing control and TTs
    ''' get the highlight colour, TTs gets the message, focus moves to the control, and datok stays
    ''' False. Only a full pass sets datok True and clears TTs.
    ''' </summary>
    Private Sub datencheck()
        Try
            ' datok is set to False first, so an exception caught below also leaves it False.
            datok = False

            'Test auf Gültigkeit der Daten
            If Anpassung.Text = "" Then Anpassung.Value = 0
            ' Like Anpassung above, empty numeric fields are set to 0 before the checks, so later
            ' steps read 0 instead of an empty value.
            If Anpassung2.Text = "" Then Anpassung2.Value = 0
            If Betrag.Text = "" Then Betrag.Value = 0
            If Anzahl.Text = "" Then Anzahl.Value = 0
            If Delta.Text = "" Then Delta.Value = 0
            If Delta2.Text = "" Then Delta2.Value = 0
            If DynAnz.Text = "" Then DynAnz.Value = 0
            If Maxsparrate.Text = "" Then Maxsparrate.Value = 0
            If Zins.Text = "" Then Zins.Value = 0

            'Test auf Gültigkeit der 1. Gebdatum 
            If Not IsDate(Gebdatum1.Value) Then
                Gebdatum1.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte das Geburtsdatum der 1. berechtigten Person eingeben"
                Gebdatum1.Focus()
                Exit Sub
            Else
                Gebdatum1.BackColor = Color.Empty
            End If
            ' Person 2 is checked only when check1 marks a second person; otherwise its highlight
            ' is cleared.
            If check1.Checked Then
                'Test auf Gültigkeit der 2. Gebdatum 
                If Not IsDate(Gebdatum2.Value) Then
                    Gebdatum2.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Sie haben angekreuzt, das es eine 2. berechtigte Person gibt. Bitte daher das Geburtsdatum der 2. berechtigten Person eingeben"
                    Gebdatum2.Focus()
                    Exit Sub
                End If
            Else
                Gebdatum2.BackColor = Color.Empty
            End If

            ' The last two fixed tables have a limited birth-year range. With AnzahlFix_Tafeln =
            ' 10, index 8 accepts 1910 to 2004 and index 9 accepts 1910 to 2009, so a birth year
            ' of 2006 passes only with index 9.
            If combo5.SelectedIndex = (Module1.AnzahlFix_Tafeln - 2) Then           'GSDeig.Riester
                Dim Gebdat As Date = Gebdatum1.Value
                If (Year(Gebdat) < 1910 Or Year(Gebdat) > 2004) Then
                    Gebdatum1.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Die ausgewählte Generationensterbetafel gilt nur für Geburtsjahre von 1910 bis 2004"
                    Gebdatum1.Focus()
                    Exit Sub
                Else
                    Gebdatum1.BackColor = Color.Empty
                End If
            Else
                Gebdatum1.BackColor = Color.Empty
            End If

            If check1.Checked Then
                If combo5.SelectedIndex = (Module1.AnzahlFix_Tafeln - 2) Then           'GSDeig.Riester
                    Dim Gebdat As Date = Gebdatum2.Value
                    If (Year(Gebdat) < 1910 Or Year(Gebdat) > 2004) Then
                        Gebdatum2.BackColor = Color.FromArgb(255, 160, 122)
                        TTs.BackColor = Color.FromArgb(255, 160, 122)
                        TTs.Text = "Die ausgewählte Generationensterbetafel gilt nur für Geburtsjahre von 1910 bis 2004"
                        Gebdatum2.Focus()
                        Exit Sub
                    Else
                        Gebdatum2.BackColor = Color.Empty
                    End If
                Else
                    Gebdatum2.BackColor = Color.Empty
                End If
            End If

            If combo5.SelectedIndex = (Module1.AnzahlFix_Tafeln - 1) Then           'GSDeig
                Dim Gebdat As Date = Gebdatum1.Value
                If (Year(Gebdat) < 1910 Or Year(Gebdat) > 2009) Then
                    Gebdatum1.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Die ausgewählte Generationensterbetafel gilt nur für Geburtsjahre von 1910 bis 2009"
                    Gebdatum1.Focus()
                    Exit Sub
                Else
                    Gebdatum1.BackColor = Color.Empty
                End If
            Else
                Gebdatum1.BackColor = Color.Empty
            End If

            If check1.Checked Then
                If combo5.SelectedIndex = (Module1.AnzahlFix_Tafeln - 1) Then           'GSDeig
                    Dim Gebdat As Date = Gebdatum2.Value
                    If (Year(Gebdat) < 1910 Or Year(Gebdat) > 2009) Then
                        Gebdatum2.BackColor = Color.FromArgb(255, 160, 122)
                        TTs.BackColor = Color.FromArgb(255, 160, 122)
                        TTs.Text = "Die ausgewählte Generationensterbetafel gilt nur für Geburtsjahre von 1910 bis 2009"
                        Gebdatum2.Focus()
                        Exit Sub
                    Else
                        Gebdatum2.BackColor = Color.Empty
                    End If
                Else
                    Gebdatum2.BackColor = Color.Empty
                End If
            End If
            ' 2018.04.19
            'Test auf Gültigkeit des Bewertungsdatums 
            If Not IsDate(Stichtag.Value) Then
                Stichtag.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte das Bewertungsdatum eingeben. Der Barwert der Rentenzahlungen wird auf dieses Datum bezogen berechnet."
                Stichtag.Focus()
                Exit Sub
            Else
                Stichtag.BackColor = Color.Empty
            End If
            ' A birth date equal to the Stichtag passes; one day later fails.
            Dim Startdat As Date = Stichtag.Value
            Dim Geburtsdat As Date = Gebdatum1.Value
            If (Geburtsdat > Startdat) Then
                Gebdatum1.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Das Geburtsdatum darf nicht nach dem Bewertungsstichtag liegen."
                Gebdatum1.Focus()
                Exit Sub
            Else
                Gebdatum1.BackColor = Color.Empty
            End If

            If check1.Checked Then
                'Test auf Gültigkeit des Bewertungsdatums
                Startdat = Stichtag.Value
                Geburtsdat = Gebdatum2.Value
                If (Geburtsdat > Startdat) Then
                    Gebdatum2.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das Geburtsdatum darf nicht nach dem Bewertungsstichtag liegen."
                    Gebdatum2.Focus()
                    Exit Sub
                End If
            Else
                Gebdatum2.BackColor = Color.Empty
            End If

            'Test auf Gültigkeit des 1. Leib- / Zeitrentenzahlungsdatums
            If Not IsDate(Datum1.Value) Then
                Datum1.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte das 1. Leibrentenzahlungsdatum eingeben."
                Datum1.Focus()
                Exit Sub
            Else
                Datum1.BackColor = Color.Empty
            End If

            ' The minimum date is checked only when check2 is on, and the maximum date only when
            ' check3 is on.
            If check2.Checked Then
                If Not IsDate(Mindestdatum.Value) Then
                    Mindestdatum.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Bitte das Mindestdatum eingeben, bis zu dem Rentenzahlungen erfolgen."
                    Mindestdatum.Focus()
                    Exit Sub
                End If
            Else
                Mindestdatum.BackColor = Color.Empty
            End If


            If check3.Checked Then
                If Not IsDate(Höchstdatum.Value) Then
                    Höchstdatum.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Bitte das Höchstdatum eingeben, bis zu dem Rentenzahlungen erfolgen."
                    Höchstdatum.Focus()
                    Exit Sub
                End If
            Else
                Höchstdatum.BackColor = Color.Empty
            End If

            ' Only when both limits are on must Mindestdatum not lie after Höchstdatum; equal
            ' dates pass.
            If check2.Checked And check3.Checked Then
                Dim von As Date = Mindestdatum.Value
                Dim bis As Date = Höchstdatum.Value

                If von > bis Then
                    Mindestdatum.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das Mindestdatum darf nicht größer sein als das Höchstdatum"
                    Mindestdatum.Focus()
                    Exit Sub
                End If
            Else
                Mindestdatum.BackColor = Color.Empty
            End If


            ' A dynamization (check4) needs at least one payment between adjustments; without
            ' check4, Anzahl may be 0.
            If Anzahl.Value = 0 And check4.Checked Then
                Anzahl.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Sie haben Dynamisierung gewählt. Die Anzahl der Zahlungen,nach denen eine Anpassung der Sparrate erfolgt, muss grösser als '0' sein."
                Anzahl.Focus()
                Exit Sub
            Else
                Anzahl.BackColor = Color.Empty
            End If

            ' A limit on the number of adjustment steps (check7) is checked only when dynamization
            ' is also on.
            If check4.Checked And check7.Checked And DynAnz.Value = 0 Then
                DynAnz.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Sie haben Dynamisierung gewählt. Die Anzahl der Dynamisierungsstufen muss bei einer Begrenzug größer als '0' sein. "
                DynAnz.Focus()
                Exit Sub
            Else
                DynAnz.BackColor = Color.Empty
            End If

            ' The maximum is checked only in modes 2 and 3 and must be strictly above Betrag. With
            ' Betrag 1000, a maximum of 1000 fails and 1000.01 passes.
            If allhilfe = 2 Or allhilfe = 3 Then
                If check4.Checked And check6.Checked And Maxsparrate.Value <= Betrag.Value Then
                    Maxsparrate.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Der maximale Sparbetrag muss größer sein als der Anfangssparbetrag"
                    Maxsparrate.Focus()
                    Exit Sub
                Else
                    Maxsparrate.BackColor = Color.Empty
                End If
            Else
                Maxsparrate.BackColor = Color.Empty
            End If

            'Test auf Gültigkeit des Zahlungsdatums nach dem Stichtag 
            Startdat = Stichtag.Value
            ' The first payment may fall on the Stichtag itself; a date one day before it fails.
            Dim Zahlziel As Date = Datum1.Value
            If Zahlziel < Startdat Then
                Datum1.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Gefragt ist das erste Zahlungsdatum nach/ab dem Bewertungsstichtag. Vorangegangene Zahlungstermine spielen keine Rolle."
                Datum1.Focus()
                Exit Sub
            Else
                Datum1.BackColor = Color.Empty
            End If

            datok = True
            TTs.Text = ""
            TTs.BackColor = Color.Empty

        Catch ex As Exception
            ' Any exception ends the check with datok still False and its message in TTs.
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub

End Class
