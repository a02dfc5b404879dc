' Resets, shows and hides the inputs and results of the life annuity form, and wires up its file,
' edit and help menus. On load, the form copies the launch mode into allhilfe. That mode sets the
' title, labels, the placement of the result grid and whether interest fields show. Load then
' clears every input through leeren, prepares the app data folder, copies the mortality table
' workbooks, reads the admin grid to set tooltip timing, and syncs which fields are enabled.
' leeren and Ausblenden hide results and disable output until einblenden shows them. New and Open
' first run Änderungscheck and stop while datenänderung is still True.
Imports System.IO
Imports C1.Win.C1FlexGrid

Partial Public Class BewGLeibrente
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns both the main case and the "b-Fall" to their defaults, restores the title and marks
    ''' the form as unsaved and unnamed. Any exception, such as a combo with too few items for its
    ''' SelectedIndex, jumps to the message box and leaves the remaining fields unreset.
    ''' </summary>
    Private Sub leeren()
        Try
            Me.EG.Focus()
            ' Results of the previous calculation are hidden before the inputs change under them.
            Me.Ausblenden()
            Me.Text = toolname & Programmname
            ' With the flag cleared and no file name, a following New or Open does not prompt to
            ' save.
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
            ' Index 2 needs at least three entries. During Form1_Load this runs before
            ' combo5_aufbauen, so it works on combo5's items as they stand at that point.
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

            ' The note field is reset to its caption text, not to an empty string.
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


            'Barwerttabelle

            Bew_JAHR.Value = Year(Today)

            ' Status/ Tooltip

            TTs.BackColor = System.Drawing.Color.Empty
            TTs.Text = ""

            ' Runs last, after every date field has been set to Today.
            Monatsende_Überprüfen()
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Hides both result boxes and disables p and the print, PDF and Excel commands, so no output
    ''' can be made from results that no longer match the inputs.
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
    ''' Shows the results and picks which grid appears in Ergbox1. The unused grid is not hidden but
    ''' moved to 10000,10000, off the visible area.
    ''' </summary>
    Private Sub einblenden()
        Try

            Ergbox1.Visible = True
            Ergbox2.Visible = True
            p.Enabled = True

            DruckenToolStripMenuItem.Enabled = True
            PDF_Export.Enabled = True
            ToolStripExcel.Enabled = True

            If Barwerttabelle_rechnen = False Then
                fgB.Location = New System.Drawing.Point(6, 19)
                fgT.Location = New System.Drawing.Point(10000, 10000)
                Ergbox1.Visible = True
                Ergbox2.Visible = True
            Else
                ' In table mode fgT takes the spot, Ergbox2 stays hidden and the selection is
                ' reset to cell (0,0).
                fgT.Location = New System.Drawing.Point(6, 19)
                fgB.Location = New System.Drawing.Point(10000, 10000)
                Ergbox1.Visible = True
                Ergbox2.Visible = False
                fgT.Select(0, 0, 0, 0)
            End If

            ' Restores the normal cursor.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click
        Me.EG.Focus()
        speichern()
    End Sub
    ''' <summary>
    ''' This "Speichern unter" item calls speichern, like the toolbar button; only
    ''' SpeichernUnterToolStripMenuItem1 calls speichernunter.
    ''' </summary>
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
        ' The flag is still True when the user chose Yes but no file name resulted, so opening is
        ' abandoned and the unsaved input is kept.
        If datenänderung = True Then Exit Sub
        öffnen()

        ' Hides results after loading, since any shown results came from the previous data.
        Ausblenden()

    End Sub


    Private Sub NeuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuToolStripMenuItem.Click
        Änderungscheck()
        If datenänderung = True Then
            Exit Sub
        End If
        leeren()

    End Sub
    ''' <summary>
    ''' Asks to save only when datenänderung is True. No discards the changes by clearing the flag;
    ''' Yes saves. The dialog has no Cancel, so the only way to keep the current data is a save that
    ''' does not complete.
    ''' </summary>
    Private Sub Änderungscheck()
        Try
            Me.ToolStrip1.Focus()
            If datenänderung = True Then
                Dim result
                ' Chr(13) breaks the message into lines.
                result = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & Chr(13) & "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & Chr(13) & Chr(13) & "Möchten Sie nun speichern ?", MsgBoxStyle.YesNo, "Speichern")

                If result = vbNo Then
                    datenänderung = False
                ElseIf result = vbYes Then
                    speichern()
                    ' speichern sets no flag, but Dateiname stays empty when the Save As dialog was
                    ' cancelled or its save failed: then return with datenänderung still True.
                    ' The caller can read the flag to decide whether to go on.
                    If Dateiname = "" Then
                        Exit Sub
                    End If
                    datenänderung = False
                    ' A successful save clears the flag.
                End If
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub RückgängigToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RückgängigToolStripMenuItem.Click
        ' Undoes the last edit of the focused field. Ctrl+Z is not sent, as it is this item's own
        ' shortcut and would only call this handler again.
        If TypeOf ActiveControl Is TextBoxBase Then CType(ActiveControl, TextBoxBase).Undo()
    End Sub
    ''' <summary>
    ''' Home followed by Shift+End selects the whole line of the focused field before Ctrl+X. Cut,
    ''' copy and paste therefore always act on the entire field, and paste replaces its whole
    ''' content.
    ''' </summary>
    Private Sub AusschneidenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AusschneidenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(X)")
    End Sub
    ''' <summary>
    ''' Same Home/Shift+End selection as cut, then Ctrl+C copies the whole field.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(C)")
    End Sub
    ''' <summary>
    ''' Same selection as cut, then Ctrl+V replaces the whole field with the clipboard.
    ''' </summary>
    Private Sub EinfügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EinfügenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(V)")
    End Sub

    Private Sub HilfeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HilfeToolStripMenuItem.Click
        ' Simulates F1 and waits for it to be processed, so the form's own F1 help handling takes
        ' effect.
        My.Computer.Keyboard.SendKeys("{F1}", True)
    End Sub

    ''' <summary>
    ''' Receives keys before the focused control because Load sets KeyPreview. Enter moves focus to
    ''' the next control in tab order, and Handled keeps the control from also acting on it.
    ''' </summary>
    Private Sub Form1_Keydown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'Enter wie Tab

        If e.KeyCode = Keys.Enter Then
            Me.ProcessTabKey(True)
            e.Handled = True
        End If

    End Sub


    Friend allhilfe As Integer   ' the mode the launcher opened the form with; the form computes in it
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Copied before the Try, so the mode is set even if later setup fails.
        allhilfe = Module1.allhilfe

        Try
            Me.KeyPreview = True
            ' geba picks the icon file from appdatapath and hides PBox. A missing icon file throws
            ' and skips the rest of Load.
            If geba = True Then
                Dim IconGeba As New System.Drawing.Icon(appdatapath & "\prideno2.ico")
                Me.Icon = IconGeba
                Me.PBox.Visible = False
            Else
                Dim IconALLEVIO As New System.Drawing.Icon(appdatapath & "\ALLEVIO.ico")
                Me.Icon = IconALLEVIO
                Me.PBox.Visible = True
            End If

            ' Modes 0 and 1 use the actuarial method with the Matrix grid; modes 2 and 3 follow
            ' the Bewertungsgesetz with fgB. Even modes compute a present value from an annuity
            ' amount (combo11 = 0), odd modes an annuity from capital (combo11 = 1). Any other
            ' value matches no branch and keeps the previous toolname.
            If allhilfe = 0 Then
                toolname = "Barwert einer Leibrente (Versicherungsmathematisch) "
                Label25.Text = "Rentenbarwert"
                Label10.Text = "Rentenbetrag"
                Label42.Text = "Rentenbetrag"
                Me.combo11.SelectedIndex = 0
                Matrix.Location = New System.Drawing.Point(6, 47)
                fgB.Location = New System.Drawing.Point(10000, 10000)

            ElseIf allhilfe = 1 Then
                toolname = "Leibrente aus vorhandenem Kapital (Versicherungsmathematisch) "
                Label25.Text = "anfängliche Leibrente"
                Label10.Text = "zu verrentendes Kapital"
                Label42.Text = "zu verrentendes Kapital"
                Me.combo11.SelectedIndex = 1
                Matrix.Location = New System.Drawing.Point(6, 47)
                fgB.Location = New System.Drawing.Point(10000, 10000)

            ElseIf allhilfe = 2 Then
                toolname = "Barwert einer Leibrente (gem. Bewertungsgesetz) "
                Label25.Text = "Rentenbarwert"
                Label10.Text = "Rentenbetrag"
                Label42.Text = "Rentenbetrag"
                Me.combo11.SelectedIndex = 0
                Matrix.Location = New System.Drawing.Point(10000, 10000)
                fgB.Location = New System.Drawing.Point(6, 25)
                ' Only mode 2 enables the table menu item. Mode 3 disables it, and modes 0 and 1
                ' leave it as it is.
                BarwerttabelleToolStripMenuItem.Enabled = True

            ElseIf allhilfe = 3 Then
                toolname = "Leibrente aus vorhandenem Kapital (gem. Bewertungsgesetz) "
                Label25.Text = "anfängliche Leibrente"
                Label10.Text = "zu verrentendes Kapital"
                Label42.Text = "zu verrentendes Kapital"
                Me.combo11.SelectedIndex = 1
                Matrix.Location = New System.Drawing.Point(10000, 10000)
                fgB.Location = New System.Drawing.Point(6, 25)
                BarwerttabelleToolStripMenuItem.Enabled = False

            End If

            Me.Text = toolname & Programmname

            ' Depends on allhilfe, so it must follow the mode setup.
            Ansicht()

            ' Without fixed rows or columns, every cell of fgSpeich is a data cell.
            Me.fgSpeich.Rows.Fixed = 0
            Me.fgSpeich.Cols.Fixed = 0

            ' Runs after toolname is set, because leeren rebuilds the title from it.
            leeren()

            ' DirectoryInfo.Create does nothing for a folder that already exists, so the folder is
            ' ensured either way.
            If System.IO.File.Exists(appdatapath) = True Then
            Else
                Dim dirinfo As New DirectoryInfo(appdatapath)
                dirinfo.Create()
            End If

            'xls kopieren

            Try
                ' CopyFile without overwrite throws when the target exists. The empty Catch then
                ' keeps the existing copy in appdatapath, and a missing source is ignored the same
                ' way.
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
            ' Verwaltungladen must fill fgVW first. Cell (12,1) sets the tooltips: empty or 0
            ' gives 32 s display, 1 gives 5 s, 2 turns them off, and any other value keeps the
            ' designer settings.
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

            ' Brings the enabled states in line with the check boxes leeren just cleared.
            checker()
            checkerb()

            ' fixcombo receives combo5's items as they are before combo5_aufbauen runs.
            fixcombo.Items.Clear()
            For i = 0 To combo5.Items.Count - 1
                fixcombo.Items.Add(Me.combo5.Items(i))
            Next
            combo5_aufbauen()

            ' "Testversion" is shown only when geba is set without a full version; otherwise the
            ' status shows Reg(1) and Reg(2).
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
    ''' Interest rate, its labels and combo5 are shown only in the actuarial modes 0 and 1.
    ''' </summary>
    Private Sub Ansicht()
        If allhilfe = 0 Or allhilfe = 1 Then
            Label22.Visible = True
            Label23.Visible = True
            Label24.Visible = True
            Zins.Visible = True
            combo5.Visible = True
        Else
            Label22.Visible = False
            Label23.Visible = False
            Label24.Visible = False
            Zins.Visible = False
            combo5.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' One handler serves seven check boxes; check8 is not among them and does not trigger it.
    ''' </summary>
    Private Sub check_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles check1.CheckedChanged, check2.CheckedChanged, check3.CheckedChanged, check5.CheckedChanged, check6.CheckedChanged, check7.CheckedChanged, check4.CheckedChanged

        checker()

    End Sub

    ''' <summary>
    ''' Each check box enables its own field or group, and every call re-evaluates all of them
    ''' whichever box changed. Errors go to the status label instead of a message box.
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
            TTs.Text = "Fehler: " + ex.Message
        End Try
    End Sub

    ' b-Fall
    Private Sub check_CheckedChangedB(ByVal sender As Object, ByVal e As System.EventArgs) Handles check1b.CheckedChanged, check2b.CheckedChanged, check3b.CheckedChanged

        ' Same scheme as checker, for the three "b-Fall" check boxes.
        checkerb()

    End Sub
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
            TTs.Text = "Fehler: " + ex.Message
        End Try
    End Sub


    ''' <summary>
    ''' Same flow as the "Neu" menu item: leeren runs only when the change check clears the flag.
    ''' </summary>
    Private Sub ToolStripButtonNeu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButtonNeu.Click

        Änderungscheck()
        If datenänderung = True Then
            Exit Sub
        End If

        leeren()

    End Sub

End Class
