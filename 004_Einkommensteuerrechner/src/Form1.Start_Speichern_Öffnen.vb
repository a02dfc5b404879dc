' Sets up the form at startup and handles New, Open, Save, Save As and closing. Form1_Load uses
' the syvibex flag to choose icon, captions and splash screen, sets the tooltips, then calls neu
' to reset the inputs. The EG grid is the file format: öffnen reads column 2 of rows 1 to 14 into
' the controls, and speichern and speichernunter write EG to a binary .ESR file. Three fields are
' shared across the file: Dateiname is the current file, and an empty value means not yet saved;
' datenänderung marks unsaved changes; abbruch reports that the last save was cancelled or failed,
' and the close prompts read it.
Imports System.IO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any exception in the body is caught at the end and shown as a message, which skips every
    ''' step after the failing one, including the reset by neu.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles MyBase.Load

        Try


            ' When appdatapath is not found as a file, a directory of that name is created;
            ' DirectoryInfo.Create leaves an existing directory unchanged.
            If File.Exists(appdatapath) = True Then
            Else
                Dim newdir As DirectoryInfo = New DirectoryInfo(appdatapath)
                newdir.Create()
            End If
            ' syvibex chooses one of two variants, which differ in icon file, caption, footer
            ' texts, logo visibility and whether the splash screen appears.
            If syvibex = True Then
                Try
                    Dim DateiNameneu As String = My.Application.Info.DirectoryPath + "\" + "Prideno2.ico"
                    Dim Dateinamekopie As String = appdatapath + "\" + "Prideno2.ico"
                    ' CopyFile without overwrite throws when the copy already exists, e.g. on
                    ' every start after the first; the empty Catch ignores that, and the icon is
                    ' then read from whatever file is in appdatapath.
                    My.Computer.FileSystem.CopyFile(DateiNameneu, Dateinamekopie)
                Catch
                End Try
                PictureBox1.Visible = False
                Programmname = "Einkommensteuerrechner - Version 2016.1 - syvibex-soft.de"
                Fußzeile = "© www.syvibex-soft.de"
                Fußtext = "© www.syvibex-soft.de"

                ' If no icon file exists in appdatapath, New Icon throws and the outer Catch ends
                ' Form1_Load with a message.
                Me.Icon = New Icon(appdatapath + "\" + "prideno2.ico")
            Else
                Try
                    Dim DateiNameneu As String = My.Application.Info.DirectoryPath + "\" + "allevio.ico"
                    Dim Dateinamekopie As String = appdatapath + "\" + "allevio.ico"
                    My.Computer.FileSystem.CopyFile(DateiNameneu, Dateinamekopie)
                Catch
                End Try
                PictureBox1.Visible = True
                Programmname = "Einkommensteuerrechner - ALLEVIO - Version 2016.1"
                Fußzeile = "© ALLEVIO Verlag"
                Fußtext = "© ALLEVIO Verlag"
                Me.Icon = New Icon(appdatapath + "\" + "allevio.ico")
                ' ShowDialog is modal, so Form1_Load waits here until the splash form is closed or
                ' hidden, e.g. by Timer1_Tick.
                SplashScreen1.ShowDialog()
            End If

            Me.Text = Programmname
            ' KeyPreview lets Form1_Keydown see key presses before the focused control does, which
            ' the Enter handling relies on.
            Me.KeyPreview = True
            Me.Location = New Point(0, 0)

            ' Points HelpProvider1 at the help file in the application folder.
            HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath + "\" + "Einkommensteuerrechner.chm"

            'Hilfeprovider aufrufen, wenn F1 gedrückt wird

            Me.Location = New Point(0, 0)
            fg.AllowEditing = False
            GroupBox1.ForeColor = Color.FromArgb(29, 96, 123)


            ' Chr(13) splits each tooltip text into separate lines.
            ToolTip1.SetToolTip(zve, "zu versteuerndes Einkommen vor Abzug des Kinderfreibetrages und Betreuungsfreibetrages," + Chr(13) + "da i.d.R. das ausgezahlte Kindergeld günstiger ist." + Chr(13) + "Einen Günstiger-Vergleich können Sie anstellen, indem Sie eine zweite Berechnung durchführen," + Chr(13) + "bei der Sie selbst den Wert im Feld Zu versteuerndes Einkommen um die Freibeträge reduzieren :" + Chr(13) + "(bei den Eingabefeldern für die Freibeträge dann jeweils 0 auswählen)." + Chr(13) + "Die so berechnete Steuerbelastung zuzüglich gezahltes Kindergeld können Sie nun der ersten Steuerberechnung gegenüberstellen.")
            ToolTip1.SetToolTip(Progeinkommen, "z.B. Arbeitslosengeld")
            ToolTip1.SetToolTip(Gewmeßbetrag, "Die Summe aller Ihnen anteilig zuzurechnenden Gewerbesteuermessbeträge" + Chr(13) + "aus allen Einzelunternehmen und Mitunternehmerschaften")
            ToolTip1.SetToolTip(Gewerbesteuer, "Die festzusetzende und Ihnen anteilige zuzurechnende Gewerbesteuer" + Chr(13) + "aus allen Einzelunternehmen und Mitunternehmerschaften")
            ToolTip1.SetToolTip(combo3, "Der Freibetrag wird nicht automatisch vom zu versteuernden Einkommen abgezogen," + Chr(13) + "da i.d.R. das gezahlte Kindergeld günstiger ist." + Chr(13) + "Dient zur Berechnung des Solidaritätszuschlages und der Kirchensteuer." + Chr(13) + "I.d.R. tragen Ledige mit 1 Kind ein : 0,5" + Chr(13) + "Verheiratete mit einem gemeinsamen Kind: 1,0")
            ToolTip1.SetToolTip(combo4, "Der Freibetrag wird nicht automatisch vom zu versteuernden Einkommen abgezogen," + Chr(13) + "da i.d.R. das gezahlte Kindergeld günstiger ist." + Chr(13) + "Dient zur Berechnung des Solidaritätszuschlages und der Kirchensteuer." + Chr(13) + "I.d.R. tragen Ledige mit 1 Kind ein : 0,5" + Chr(13) + "Verheiratete mit einem gemeinsamen Kind: 1,0")
            ToolTip1.SetToolTip(combo5, "8%: Bayern u. Baden-Württemberg - übrige Bundesländer : 9%")
            ToolTip1.SetToolTip(combo6, "Die Kirchensteuer wird begrenzt auf einen maximalen Prozentsatz bezogen auf das zu versteuernde Einkommen.")
            ' Index 18 is also the default neu restores, so startup and New agree; neu then resets
            ' the other inputs and clears Dateiname and datenänderung.
            combo1.SelectedIndex = 18
            neu()

        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles Timer1.Tick

        Try
            ' Hiding the splash form also ends its ShowDialog call in Form1_Load; errors here are
            ' ignored.
            SplashScreen1.Hide()
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Prompts only when datenänderung is True. Cancel keeps the form open, No clears the flag, and
    ''' Yes saves, then keeps the form open if abbruch shows the save did not complete.
    ''' </summary>
    Private Sub Form1_formclosing(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If datenänderung = True Then
                Dim a = MsgBox("Nicht gespeicherte Daten gehen beim Beenden des Programms verloren." + Chr(13) + Chr(13) + _
                               "Möchten Sie Ihre Daten speichern ?", MsgBoxStyle.YesNoCancel, "Beenden")

                If a = MsgBoxResult.Cancel Then
                    e.Cancel = True
                ElseIf a = MsgBoxResult.No Then
                    datenänderung = False
                    Me.Close()
                ElseIf a = MsgBoxResult.Yes Then
                    speichern()
                    ' abbruch is set when the Save As dialog is cancelled or writing the file fails.
                    ' Closing is then stopped and the flag kept, so unsaved input is not lost.
                    If abbruch = True Then
                        e.Cancel = True
                    Else
                        datenänderung = False
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Works like the closing prompt but offers only Yes and No; No discards the changed flag, and
    ''' Yes saves and closes the form only when abbruch is False afterwards.
    ''' </summary>
    Private Sub Änderungscheck()
        Try
            ToolStrip1.Focus()
            If datenänderung = True Then
                Dim a = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." + Chr(13) + _
                               "Wir empfehlen Ihnen Ihre Eingaben zu speichern." + Chr(13) + Chr(13) + _
                               "Möchten Sie nun speichern ?", MsgBoxStyle.YesNo, "Speichern")
                If a = MsgBoxResult.No Then
                    datenänderung = False
                ElseIf a = MsgBoxResult.Yes Then
                    speichern()
                    If abbruch = False Then
                        datenänderung = False
                        Me.Close()
                    End If
                End If

            End If

        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub
    Private Sub Form1_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
            Handles Me.KeyDown
        ' Enter behaves like Tab: ProcessTabKey(True) moves forward in tab order, and Handled
        ' stops the control from also processing Enter.
        If e.KeyCode = Keys.Enter Then
            'Return Key action goes here
            ProcessTabKey(True) 'Move focus to the next control
            e.Handled = True
        End If
    End Sub

    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        öffnen()

    End Sub

    Private Sub SpeichernUnterToolStripMenuItem_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem.Click

        speichern()
    End Sub

    Private Sub SpeichernUnterToolStripMenuItem1_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem1.Click

        speichernunter()
    End Sub

    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click

        ' Focus moves to EG before saving, away from the input controls.
        EG.Focus()
        speichern()
    End Sub

    Private Sub NeuToolStripMenuItem_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles NeuToolStripMenuItem.Click

        neu()
    End Sub
    Private Sub öffnen()

        Try
            OpenFileDialog1.Filter = "(*.ESR)|*.ESR"
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Binary format and VisibleOnly match the flags used by SaveGrid, so a file
                ' written here loads back with the same row layout.
                EG.LoadGrid(OpenFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.Binary, C1.Win.C1FlexGrid.FileFlags.VisibleOnly)
                ' Dateiname is set after the fields are read. If a conversion below fails, the
                ' Catch shows fehlertext and drops the file name, and the fields filled so far
                ' stay changed, so the next save asks for a name.
                'Eingabedaten

                combo1.SelectedIndex = CType(EG(1, 2), Byte)
                ' Combo cells are converted to Byte and used as SelectedIndex; an empty or
                ' non-numeric cell throws and lands in the Catch.
                Combo2.SelectedIndex = CType(EG(2, 2), Byte)
                ' Numeric cells are applied only when not empty, so an empty cell keeps the value
                ' the control already had.
                If EG(3, 2) <> "" Then zve.Value = EG(3, 2)
                If EG(4, 2) <> "" Then Gewko.Value = EG(4, 2)
                If EG(5, 2) <> "" Then selbstArbeitLuF.Value = EG(5, 2)
                If EG(6, 2) <> "" Then SonstigeEinkünfte.Value = EG(6, 2)
                If EG(7, 2) <> "" Then Progeinkommen.Value = EG(7, 2)
                If EG(8, 2) <> "" Then Gewmeßbetrag.Value = EG(8, 2)
                If EG(9, 2) <> "" Then Gewerbesteuer.Value = EG(9, 2)

                combo3.SelectedIndex = CType(EG(10, 2), Byte)
                combo4.SelectedIndex = CType(EG(11, 2), Byte)
                combo5.SelectedIndex = CType(EG(12, 2), Byte)
                combo6.SelectedIndex = CType(EG(13, 2), Byte)
                ComboW.SelectedIndex = CType(EG(14, 2), Byte)
                fg.Visible = False

                Dateiname = OpenFileDialog1.FileName
                datenänderung = False
            End If
        Catch
            ' Clearing Dateiname makes the next speichern go through the Save As dialog instead of
            ' overwriting a file that failed to load.
            Dateiname = ""
            TTs.Text = fehlertext

        End Try

    End Sub

    ''' <summary>
    ''' Always asks for a file name. abbruch tells callers the outcome: True when the dialog is
    ''' cancelled or writing throws, False after a successful write.
    ''' </summary>
    Private Sub speichernunter()

        Try

            ' Eingabedaten runs before the dialog opens, so it is called even when the user then
            ' cancels.
            Eingabedaten()

            SaveFileDialog1.Filter = "(*.ESR)|*.ESR"

            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Dateiname and datenänderung are updated only after SaveGrid returns, so a failed
                ' write keeps the previous name and the changed flag.
                EG.SaveGrid(SaveFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.Binary, C1.Win.C1FlexGrid.FileFlags.VisibleOnly)
                Dateiname = SaveFileDialog1.FileName
                datenänderung = False
                abbruch = False
            Else
                abbruch = True
                Exit Sub
            End If
        Catch
            abbruch = True
            TTs.Text = fehlertext

        End Try

    End Sub
    ''' <summary>
    ''' With a known Dateiname the file is overwritten without a dialog; with an empty Dateiname the
    ''' work goes to speichernunter, which sets abbruch itself.
    ''' </summary>
    Private Sub speichern()

        Try

            If Dateiname <> "" Then
                Eingabedaten()
                SaveFileDialog1.FileName = Dateiname
                ' Unlike speichernunter, this path does not clear datenänderung; the closing
                ' prompts clear it when abbruch is False.
                EG.SaveGrid(SaveFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.Binary, C1.Win.C1FlexGrid.FileFlags.VisibleOnly)
                abbruch = False
            Else
                ' Clearing the dialog's FileName makes Save As start with an empty name instead of
                ' the last one used.
                SaveFileDialog1.FileName = ""
                speichernunter()
            End If
        Catch
            abbruch = True
            TTs.Text = fehlertext

        End Try

    End Sub

    ''' <summary>
    ''' Resets all inputs to their defaults, forgets the current file and clears datenänderung
    ''' without asking.
    ''' </summary>
    Private Sub neu()
        Try
            GroupBox1.Focus()
            ' The inner Try swallows any reset error so that fg.Visible = False below still runs;
            ' only errors outside it, such as from GroupBox1.Focus, show fehlertext.
            Try
                datenänderung = False
                Dateiname = ""

                ' Same default index as in Form1_Load.
                combo1.SelectedIndex = 18
                Combo2.SelectedIndex = 0
                combo3.SelectedIndex = 0
                combo4.SelectedIndex = 0
                combo5.SelectedIndex = 0
                combo6.SelectedIndex = 0

                zve.Value = 0
                Gewko.Value = 0
                selbstArbeitLuF.Value = 0
                SonstigeEinkünfte.Value = 0
                Progeinkommen.Value = 0
                Gewmeßbetrag.Value = 0
                Gewerbesteuer.Value = 0

                TTs.Text = ""
                fg.Visible = False
            Catch
            End Try
            fg.Visible = False
        Catch
            TTs.Text = fehlertext

        End Try

    End Sub


End Class
