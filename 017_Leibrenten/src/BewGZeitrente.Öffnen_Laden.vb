' Loads and resets the input form for a time-annuity calculation and checks its inputs before a
' calculation. Opening reads a saved .Z1R case through the grid EG, whose column 2 holds each
' field at a fixed row, while resetting fills the same fields with defaults. The flag
' datenänderung marks unsaved edits: the New and Open paths call Änderungscheck first and stop
' while the flag is still set. The form's mode allhilfe, read at load, sets the title and labels
' and decides which result grid is shown, and datencheck sets datok only when every check passes.
Imports C1.C1Excel
Imports System.IO
Imports C1.Win.C1FlexGrid

Partial Public Class BewGZeitrente
    Inherits System.Windows.Forms.Form


#Region "Textdateioperationen"
    ''' <summary>
    ''' Loads a case picked in the file dialog into the form. If the user cancels, nothing changes.
    ''' </summary>
    Private Sub öffnen()
        EG.Focus()
        Try
            Me.KeyPreview = True
            OpenFileDialog1.Filter = "(*.Z1R)|*.Z1R" 'It will filter this type of files.
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim i
                i = OpenFileDialog1.FileName
                ' Takes the last four characters of the path. The comparison ignores the letter
                ' case, so a file ending in ".z1r" is accepted.
                i = Mid(i, Len(i) - 3, 4)
                If UCase(i) <> ".Z1R" Then
                    TTs.Text = "Kein zulässiger Dateityp. Nur Dateien mit der Endung .Z1R sind zulässig."
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    Exit Sub
                Else : TTs.BackColor = Color.Empty
                End If
                ' The whole file goes into EG as an Excel workbook, and the field values are then
                ' read back from fixed cells.
                EG.LoadGrid(OpenFileDialog1.FileName, FileFormatEnum.Excel, FileFlags.AsDisplayed)
                ' Until every field is read, a save may overwrite neither the old nor the new file.
                Dateiname = ""

                ' Each field reads column 2 of its own row. The row numbers must match the layout
                ' the save code writes.
                Stichtag.Value = EG(11, 2)
                Zins.Value = EG(12, 2)
                Datum1.Value = EG(14, 2)
                ' CByte throws if the cell is not a number from 0 to 255, and SelectedIndex throws
                ' if the number is not a valid index. Either error ends up in the Catch, which
                ' leaves the fields read so far loaded, the file name empty and the title
                ' unchanged.
                combo2.SelectedIndex = CByte(EG(15, 2))
                Betrag.Value = EG(16, 2)
                check4.Checked = EG(19, 2)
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
                check8.Checked = EG(35, 2) ' für Kopieren aus anderem Programm
                Monatsende_Überprüfen()
                ' The flag is cleared only after every field and the month-end check have been
                ' set, so the loaded case counts as unchanged.
                datenänderung = False

                ' The file name is set only after a successful read. A later save then goes to the
                ' file that was opened.
                Dateiname = OpenFileDialog1.FileName
                Me.Text = toolname & Programmname & "     " & Dateiname
                TTs.Text = Dateiname
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
        ' Key preview is turned on again even after an error, so the Enter-to-Tab handling in
        ' Form1_Keydown keeps working.
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' Resets every input to its default and hides the old results. The title uses toolname, so
    ''' Form1_Load sets toolname before it calls this method.
    ''' </summary>
    Private Sub leeren()
        Try
            EG.Focus()
            Ausblenden()
            Me.Text = toolname & Programmname
            datenänderung = False
            Dateiname = ""
            Stichtag.Value = Today
            ' The default interest rate is 5.5, and a new case starts with an adjustment every 12
            ' payments.
            Zins.Value = 5.5
            Datum1.Value = Today
            combo2.SelectedIndex = 0
            Betrag.Value = 0
            check4.Checked = False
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
            TTs.BackColor = Color.Empty
            TTs.Text = ""
            Monatsende_Überprüfen()
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Hides both result boxes and disables the print, PDF and Excel outputs, so results from an
    ''' earlier calculation cannot be printed or exported with different inputs.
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
    ''' Shows the results and turns the outputs back on. Barwerttabelle_rechnen decides which of the
    ''' grids fgB and fgT is shown.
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
                ' The grid placed at 10000,10000 stays off-screen, so only one grid appears at
                ' 6,19.
                fgB.Location = New Point(6, 19)
                fgT.Location = New Point(10000, 10000)
                Ergbox1.Visible = True
                Ergbox2.Visible = True
            Else
                fgT.Location = New Point(6, 19)
                fgB.Location = New Point(10000, 10000)
                Ergbox1.Visible = True
                ' When the table is shown, only the first result box appears, and the table's
                ' selection moves back to its top-left cell.
                Ergbox2.Visible = False
                fgT.Select(0, 0, 0, 0)
            End If
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click
        EG.Focus()
        speichern()
    End Sub

    ''' <summary>
    ''' This item saves like the toolbar button, through speichern. The item with the suffix 1 calls
    ''' speichernunter.
    ''' </summary>
    Private Sub SpeichernUnterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        EG.Focus()
        speichern()
    End Sub

    Private Sub SpeichernUnterToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SpeichernUnterToolStripMenuItem1.Click
        EG.Focus()
        speichernunter()
    End Sub

    Private Sub ÖffnenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÖffnenToolStripMenuItem.Click
        Änderungscheck()
        ' The flag is still set only when the user chose to save and no file name resulted, so the
        ' open is abandoned.
        If datenänderung Then Exit Sub
        öffnen()
        ' The results are hidden even when the dialog was cancelled.
        Ausblenden()
    End Sub

    Private Sub NeuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NeuToolStripMenuItem.Click
        Änderungscheck()
        If datenänderung Then Exit Sub
        ' The reset runs only after the unsaved-changes check has cleared the flag.
        leeren()
    End Sub

    ''' <summary>
    ''' Asks before unsaved input is discarded. No drops the changes without saving. Yes saves, and
    ''' the flag is cleared only when the case has a file name, which a cancelled or failed Save As
    ''' leaves empty; the callers go on only when the flag is cleared.
    ''' </summary>
    Private Sub Änderungscheck()
        Try
            ToolStrip1.Focus()
            If datenänderung = True Then

                Dim mb
                ' The user is offered only Yes or No, so this dialog cannot cancel the action. Any
                ' other result leaves the flag unchanged.
                mb = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & Chr(13) & "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & Chr(13) & Chr(13) & "Möchten Sie nun speichern ?", MsgBoxStyle.YesNo, "Speichern")
                Select Case mb
                    Case MsgBoxResult.No
                        datenänderung = False
                        Exit Sub
                    Case MsgBoxResult.Yes
                        speichern()
                        If Dateiname <> "" Then
                            datenänderung = False
                        Else
                            Exit Sub
                        End If
                End Select


            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

#End Region


#Region "Bearbeiten-Kopieren"

    Private Sub RückgängigToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RückgängigToolStripMenuItem.Click
        ' Undoes the last edit of the focused field. Ctrl+Z is not sent, as it is this item's own
        ' shortcut and would only call this handler again.
        If TypeOf ActiveControl Is TextBoxBase Then CType(ActiveControl, TextBoxBase).Undo()
    End Sub

    Private Sub AusschneidenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AusschneidenToolStripMenuItem.Click
        ' Home followed by Shift+End selects the whole line of the focused field. The cut, copy
        ' and paste shortcuts that follow therefore act on the full content, so pasting replaces
        ' the field's whole text.
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(X)")
    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(C)")
    End Sub

    Private Sub EinfügenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EinfügenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(V)")
    End Sub

#End Region


#Region "Formeleinstellungen"

    Private Sub HilfeToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles HilfeToolStripMenuItem.Click
        ' Sends F1 and waits until it has been processed, so the help opens just as if the key had
        ' been pressed.
        My.Computer.Keyboard.SendKeys("{F1}", True)

    End Sub

#End Region


#Region "Eigenschaften"

    ''' <summary>
    ''' With key preview on, the form sees Enter before the focused control. The key moves focus to
    ''' the next control like Tab does, and marking it handled stops the control from acting on it.
    ''' </summary>
    Private Sub Form1_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ProcessTabKey(True)
            e.Handled = True
        End If
    End Sub

    Friend allhilfe As Integer   ' the mode the launcher opened the form with; the form computes in it
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The mode is copied from Module1 before anything else, because the branches below and
        ' datencheck all depend on it.
        allhilfe = Module1.allhilfe
        Try
            Me.KeyPreview = True

            ' geba chooses both the window icon and whether PBox is visible.
            If geba = True Then
                Dim bmp As New System.Drawing.Icon(appdatapath & "\prideno2.ico")
                Me.Icon = bmp
                PBox.Visible = False
            Else
                Dim bmp As New System.Drawing.Icon(appdatapath & "\ALLEVIO.ico")
                Me.Icon = bmp
                PBox.Visible = True
            End If

            ' Modes 0 and 1 use the Matrix grid, and modes 2 and 3 use fgB. Modes 0 and 2 start
            ' from a pension amount and compute its present value, while 1 and 3 start from
            ' capital. A value outside 0 to 3 leaves toolname and the labels as they were.
            If allhilfe = 0 Then
                toolname = "Barwert einer Zeitrente (Versicherungsmathematisch) "
                Label25.Text = "Rentenbarwert"
                Label10.Text = "Rentenbetrag"
                combo11.SelectedIndex = 0
                Matrix.Location = New Point(6, 47)
                fgB.Location = New Point(10000, 10000)

            ElseIf allhilfe = 1 Then
                toolname = "Zeitrente aus vorhandenem Kapital (Versicherungsmathematisch) "
                Label25.Text = "anfängliche Leibrente"
                Label10.Text = "zu verrentendes Kapital"
                combo11.SelectedIndex = 1
                Matrix.Location = New Point(6, 47)
                fgB.Location = New Point(10000, 10000)

            ElseIf allhilfe = 2 Then
                toolname = "Barwert einer Zeitrente (gem. Bewertungsgesetz) "
                Label25.Text = "Rentenbarwert"
                Label10.Text = "Rentenbetrag"
                combo11.SelectedIndex = 0
                Matrix.Location = New Point(10000, 10000)
                fgB.Location = New Point(6, 25)
                BarwerttabelleToolStripMenuItem.Enabled = True
            ElseIf allhilfe = 3 Then
                toolname = "Zeitrente aus vorhandenem Kapital (gem. Bewertungsgesetz) "
                Label25.Text = "anfängliche Leibrente"
                Label10.Text = "zu verrentendes Kapital"
                combo11.SelectedIndex = 1
                Matrix.Location = New Point(10000, 10000)
                fgB.Location = New Point(6, 25)
                BarwerttabelleToolStripMenuItem.Enabled = False
            End If


            Me.Text = toolname & Programmname

            ' With no fixed rows or columns, every cell of fgSpeich holds data.
            fgSpeich.Rows.Fixed = 0
            fgSpeich.Cols.Fixed = 0

            ' Runs after toolname is set, because leeren puts it into the window title.
            Call leeren()

            If System.IO.File.Exists(appdatapath) Then
            Else : Dim pfad As New System.IO.DirectoryInfo(appdatapath) : pfad.Create()
            End If


            Dim Original As String
            Dim Kopie As String
            Try
                Original = My.Application.Info.DirectoryPath & "\G_Tafel_M.xls"
                Kopie = appdatapath & "\G_Tafel_M.xls"
                ' CopyFile without the overwrite option throws when the target file already
                ' exists, so a table already present in appdatapath is kept. The empty Catch also
                ' hides a missing source file.
                My.Computer.FileSystem.CopyFile(Original, Kopie)
            Catch
            End Try
            Try
                Original = My.Application.Info.DirectoryPath & "\G_Tafel_F.xls"
                Kopie = appdatapath & "\G_Tafel_F.xls"
                My.Computer.FileSystem.CopyFile(Original, Kopie)
            Catch
            End Try

            tooltip_Texte()

            Verwaltungladen()
            ' Verwaltungladen fills fgVW, and its cell 12,1 holds the tooltip setting. Empty or 0
            ' keeps tips open for 32 seconds, 1 keeps them for 5 seconds and 2 turns them off. Any
            ' other value leaves ToolTip1 as it was.
            If CStr(fgVW(12, 1)) = "" Then
                Me.ToolTip1.Active = True
                Me.ToolTip1.AutomaticDelay = 0
                Me.ToolTip1.AutoPopDelay = 32000
                Me.ToolTip1.InitialDelay = 50
                Me.ToolTip1.ReshowDelay = 50
            ElseIf fgVW(12, 1) = 0 Then
                Me.ToolTip1.Active = True
                Me.ToolTip1.AutomaticDelay = 0
                Me.ToolTip1.AutoPopDelay = 32000
                Me.ToolTip1.InitialDelay = 50
                Me.ToolTip1.ReshowDelay = 50
            ElseIf fgVW(12, 1) = 1 Then
                Me.ToolTip1.Active = True
                Me.ToolTip1.AutomaticDelay = 0
                Me.ToolTip1.AutoPopDelay = 5000
                Me.ToolTip1.InitialDelay = 50
                Me.ToolTip1.ReshowDelay = 50
            ElseIf fgVW(12, 1) = 2 Then
                Me.ToolTip1.Active = False
                Me.ToolTip1.AutomaticDelay = 0
                Me.ToolTip1.AutoPopDelay = 0
                Me.ToolTip1.InitialDelay = 0
                Me.ToolTip1.ReshowDelay = 0
            End If

            ' Called once at load so the enabled state of the dependent inputs matches the
            ' checkboxes that leeren has just reset.
            checker()
            fixcombo.Items.Clear()
            ' The status bar shows "Testversion" only when both conditions hold. In every other
            ' case it shows the registration names Reg(1) and Reg(2).
            If Vollversion = False And geba = True Then

                ToolStripStatusLabel1.Text = "Testversion"
            Else

                ToolStripStatusLabel1.Text = "Registriert für " + Reg(1) + " " + Reg(2)
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub check_CheckedChanged(sender As Object, e As EventArgs) Handles check5.CheckedChanged, check6.CheckedChanged, check7.CheckedChanged, check4.CheckedChanged
        checker()
    End Sub

    ''' <summary>
    ''' Enables each input only while its checkbox is ticked: check4 controls GroupBox5, check5
    ''' controls Minsparrate, check6 controls Maxsparrate and check7 controls DynAnz.
    ''' </summary>
    Private Sub checker()
        Try


            If check4.Checked = True Then
                GroupBox5.Enabled = True
            Else
                GroupBox5.Enabled = False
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
            Else : DynAnz.Enabled = False
            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub

    Private Sub ToolStripButtonNeu_Click(sender As Object, e As EventArgs) Handles ToolStripButtonNeu.Click
        Call Änderungscheck()
        If datenänderung Then Exit Sub
        Call leeren()
    End Sub



    ''' <summary>
    ''' Checks the inputs in a fixed order and stops at the first failure. It marks that field and
    ''' the status bar in salmon, shows a hint and moves focus to the field.
    ''' </summary>
    Private Sub datencheck()
        Try
            ' datok is cleared first, so an early exit or an exception leaves it False and a
            ' calculation is not allowed.
            datok = False
            ' Empty numeric fields become 0 before they are compared. An empty Anzahl with
            ' dynamisation ticked therefore fails the check below.
            If Betrag.Text = "" Then Betrag.Value = 0
            If Anzahl.Text = "" Then Anzahl.Value = 0
            If Delta.Text = "" Then Delta.Value = 0
            If Delta2.Text = "" Then Delta2.Value = 0
            If DynAnz.Text = "" Then DynAnz.Value = 0
            If Maxsparrate.Text = "" Then Maxsparrate.Value = 0
            If Zins.Text = "" Then Zins.Value = 0

            If IsDate(Datum1.Value) = False Then
                Datum1.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte das 1. Leibrentenzahlungsdatum eingeben."
                Datum1.Focus()
                Exit Sub
            End If

            Datum1.BackColor = Color.Empty

            If IsDate(Stichtag.Value) = False Then
                Stichtag.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte das Bewertungsdatum eingeben. Der Barwert der Rentenzahlungen wird auf dieses Datum bezogen berechnet."
                Stichtag.Focus()
                Exit Sub
            End If
            Stichtag.BackColor = Color.Empty


            If (Anzahl.Value = 0 And check4.Checked) Then
                Anzahl.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Sie haben Dynamisierung gewählt. Die Anzahl der Zahlungen,nach denen eine Anpassung der Sparrate erfolgt, muss grösser als '0' sein."
                Anzahl.Focus()
                Exit Sub
            Else : Anzahl.BackColor = Color.Empty
            End If

            ' The upper limit is checked only in modes 0 and 2, where Betrag is the pension
            ' amount. With dynamisation and the upper limit ticked, Betrag 500 and limit 500 fail,
            ' and limit 501 passes.
            If allhilfe = 0 Or allhilfe = 2 Then
                If ((check4.Checked And check6.Checked) And Maxsparrate.Value <= Betrag.Value) Then
                    Maxsparrate.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Der maximale Sparbetrag muss größer sein als der Anfangssparbetrag"
                    Maxsparrate.Focus()
                    Exit Sub
                End If
                Maxsparrate.BackColor = Color.Empty
            Else
                Maxsparrate.BackColor = Color.Empty
            End If


            Dim stichdatum As Date
            Dim zahldatum As Date
            stichdatum = Stichtag.Value
            zahldatum = Datum1.Value

            ' The comparison is strict, so a first payment on the valuation day passes, and one a
            ' day earlier fails.
            If zahldatum < stichdatum Then
                Datum1.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Gefragt ist das erste Zahlungsdatum ab/nach dem Bewertungsstichtag. Vorangegangene Zahlungstermine spielen keine Rolle."
                Datum1.Focus()
                Exit Sub
            Else : Datum1.BackColor = Color.Empty
            End If

            ' datok is set only after every check has passed, and the status bar is then cleared
            ' of any earlier hint.
            datok = True
            TTs.Text = ""
            TTs.BackColor = Color.Empty


        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub


#End Region

End Class
