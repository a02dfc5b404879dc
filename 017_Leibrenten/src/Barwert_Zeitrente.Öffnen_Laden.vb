' Keeps the form's inputs in column 2 of fixed rows of EG, so that a saved file can be read back
' into the same controls. Eingabedaten copies the controls into those rows, öffnen loads a .BZR
' file into EG and copies the same rows back in the same order, and leeren resets the controls to
' defaults. The shared state is Dateiname and the change flag datenänderung, which the menu
' handlers test right after Änderungscheck. The Load handler sets up icons, cell styles, tooltips
' and the data directory, then reads the tooltip timing mode from fgVW(12, 1).
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Imports System.IO

Partial Public Class Barwert_Zeitrente
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each control goes to a fixed row of column 2 (rows 2–17, 20 and 30), and öffnen reads
    ''' exactly these rows back, so a new field needs a matching row in both methods. On an
    ''' exception the rows already written keep their new values, and the rows after the failing one
    ''' keep their old ones.
    ''' </summary>
    Private Sub Eingabedaten()
        Try
            EG(2, 2) = Anfdatum.Text
            EG(3, 2) = ratdatum1.Text
            EG(4, 2) = check1.Checked
            EG(5, 2) = Betrag.Value
            ' The combo index is stored as a number that öffnen converts with CByte, so only
            ' indexes 0–255 survive a reload.
            EG(6, 2) = combo1.SelectedIndex
            EG(7, 2) = check2.Checked
            EG(8, 2) = Anzahl.Value
            EG(9, 2) = Delta.Value
            EG(10, 2) = Delta2.Value
            EG(11, 2) = DynAnz.Value
            EG(12, 2) = Maxsparrate.Value
            EG(13, 2) = Minsparrate.Value
            EG(14, 2) = check3.Checked
            EG(15, 2) = check4.Checked
            EG(16, 2) = check5.Checked
            EG(17, 2) = Zins.Value
            EG(20, 2) = Ende_Datum.Text
            EG(30, 2) = Notiz.Value
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
            Exit Sub
        End Try
    End Sub

    Private Sub öffnen()

        Try
            Me.KeyPreview = True
            OpenFileDialog1.Filter = "(*.BZR)|*.BZR"
            ' On Cancel nothing is loaded and the form keeps its current values and file name.
            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then

                Dim Prüfstring As Object = OpenFileDialog1.FileName
                ' The last four characters of the path must be ".BZR" in any letter case; the dialog filter
                ' alone does not stop a typed name with another extension.
                Prüfstring = Mid(CStr(Prüfstring), Len(Prüfstring) - 3, 4)
                ' Example: "C:\Daten\rente.bzr" gives ".bzr", and UCase turns it into ".BZR", so
                ' the file is accepted.
                If UCase(CStr(Prüfstring)) <> ".BZR" Then
                    TTs.Text = "Kein zulässiger Dateityp. Nur Dateien mit der Endung .BZR sind zulässig."
                    ' The status bar is coloured as a warning here; the Else branch clears the
                    ' colour again after an earlier rejection.
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    Exit Sub
                Else
                    TTs.BackColor = Color.Empty
                End If

                ' The grid contents are replaced from the file, but the controls still show the
                ' old values until the assignments below run.
                EG.LoadGrid(OpenFileDialog1.FileName, FileFormatEnum.TextCustom, FileFlags.AsDisplayed)
                ' Until every field is read, a save may overwrite neither the old nor the new file.
                Dateiname = ""
                TabA.SelectedIndex = 0

                Anfdatum.Text = EG(2, 2)
                ratdatum1.Text = EG(3, 2)
                ' Each cell is converted implicitly to the control's type; a cell that cannot be
                ' converted raises an exception, and the form is then left partly loaded with
                ' Dateiname still empty.
                check1.Checked = EG(4, 2)
                Betrag.Value = EG(5, 2)
                combo1.SelectedIndex = CByte(EG(6, 2))
                check2.Checked = EG(7, 2)
                ' checker2 runs right after check2 is restored and before the remaining fields, in
                ' the same position as in leeren.
                checker2()
                Anzahl.Value = EG(8, 2)
                Delta.Value = EG(9, 2)
                Delta2.Value = EG(10, 2)
                DynAnz.Value = EG(11, 2)
                Maxsparrate.Value = EG(12, 2)
                Minsparrate.Value = EG(13, 2)
                check3.Checked = EG(14, 2)
                check4.Checked = EG(15, 2)
                check5.Checked = EG(16, 2)
                Zins.Value = EG(17, 2)
                Ende_Datum.Text = EG(20, 2)
                Notiz.Value = EG(30, 2)
                ' The file name is taken over only after every field has been read without an
                ' exception.
                Dateiname = OpenFileDialog1.FileName
                Me.Text = toolname & Programmname & "     " & Dateiname
                TTs.Text = Dateiname

                ' Clears the change flag, so that loading by itself does not count as an unsaved
                ' change.
                datenänderung = False
                'Datenquelle festlegen
                Dim ziele1 As String
                Dim ziele2 As String
                Dim dir As String = IO.Path.GetDirectoryName(OpenFileDialog1.FileName)
                Dim filen = IO.Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName())

                ziele2 = dir & "\Ratenkredit_ZinsRE_" & filen
                ziele1 = dir & "\Ratenkredit_fgVRE_" & filen

                ' Shows an icon on the second tab when a note exists, by the same rule as
                ' Notiz_lostfocus.
                If Notiz.Text <> "" Then
                    TabA.TabPages(1).ImageIndex = 0
                Else
                    TabA.TabPages(1).ImageIndex = -1
                End If

                ' Re-evaluates whether check1 is shown, using the loaded first payment date.
                monthend()



            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
            Exit Sub
        End Try
        ' Reached only when no exception occurred, whether or not a file was chosen.
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' Resets every input to its default, with 12 payments per dynamisation step and an interest
    ''' rate of 5.5, and clears the file name and the change flag. check1 is hidden directly at the
    ''' end instead of through monthend, even when today is a month end.
    ''' </summary>
    Private Sub leeren()

        Try
            EG.Focus()
            TabA.SelectedIndex = 0
            Ausblenden()

            Me.Text = toolname & Programmname
            datenänderung = False
            Dateiname = ""

            Anfdatum.Value = Now.Date
            ratdatum1.Value = Now.Date
            check1.Checked = False
            Betrag.Value = 0
            combo1.SelectedIndex = 0
            check2.Checked = False
            checker2()
            Anzahl.Value = 12
            Delta.Value = 0
            Delta2.Value = 0
            DynAnz.Value = 0
            Maxsparrate.Value = 0
            Minsparrate.Value = 0
            check3.Checked = False
            check4.Checked = False
            check5.Checked = False
            Zins.Value = 5.5
            Ende_Datum.Value = Now.Date
            Notiz.Value = ""

            TabA.TabPages(1).ImageIndex = -1

            check1.Visible = False

        Catch ex As Exception
            ' Errors here are shown in a message box, while öffnen reports them in the status bar
            ' TTs.
            MsgBox("Fehler: " & ex.Message)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' The toolbar save button moves focus to EG before saving; the menu entry that also calls
    ''' speichern does not.
    ''' </summary>
    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click
        EG.Focus()
        speichern()
    End Sub


    Private Sub SpeichernUnterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        speichern()
    End Sub

    Private Sub SpeichernUnterToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem1.Click
        speichernunter()
    End Sub


    ''' <summary>
    ''' Opening goes ahead only if datenänderung is False after Änderungscheck; Ausblenden also runs
    ''' when the file dialog was cancelled.
    ''' </summary>
    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        Änderungscheck()
        If datenänderung = True Then Exit Sub
        öffnen()
        Ausblenden()
    End Sub

    Private Sub ToolStripButtonNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonNeu.Click
        Änderungscheck()
        If datenänderung = True Then Exit Sub
        leeren()
    End Sub

    ''' <summary>
    ''' The order is icon, help file, cell styles "red" and "white" on fg, reset through leeren,
    ''' tooltips, data directory, Verwaltungladen, and then the tooltip timing. An exception at any
    ''' step, such as a missing icon file, ends the handler in the MsgBox and skips every later
    ''' step.
    ''' </summary>
    Private Sub Ratensparen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            If geba = True Then
                Me.Icon = New Icon(appdatapath & "\prideno2.ico")
                PBox.Visible = False
            Else
                Me.Icon = New Icon(appdatapath & "\ALLEVIO.ico")
                PBox.Visible = True
            End If

            Me.Cursor = Cursors.Default

            HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\Leibrenten.chm"

            Ausblenden()

            Dim stfg As CellStyle = fg.Styles.Add("red")
            stfg.BackColor = System.Drawing.Color.OrangeRed
            Dim stfg3 As CellStyle = fg.Styles.Add("white")
            stfg3.BackColor = System.Drawing.Color.White

            Me.KeyPreview = True

            leeren()

            ToolTip1.SetToolTip(ratdatum1, "Das Datum, an dem die erste Rentenzahlung erfolgt. " &
                                "Das Datum darf nicht vor dem Datum für das Anfangsvermögen liegen.")

            ToolTip1.SetToolTip(Zins, "Nominalzins, mit dem das Restguthaben verzinst wird.")

            ToolTip1.SetToolTip(Ende_Datum, "Bis zu diesem Datum wird der Rentenverlauf berechnet." &
                                vbCr & "Am Enddatum erfolgt immer eine Zinsgutschrift auf das Restkapital.")

            ToolTip1.SetToolTip(check1, "Sollen die nachfolgenden Zahlungen auf den Monatsletzten fallen ?" & vbCr _
                            & vbCr _
                            & "Beispiel:" & vbCr _
                            & "Fällt die 1. Zahlung auf einen 30.04. gilt:" & vbCr _
                            & "Falls ultimo       : Folgezahlungen = 31.05. / 30.06. / 31.07. ..." & vbCr _
                            & "Falls kein ultimo: Folgezahlungen = 30.05. / 30.06. / 30.07. ...")

            ToolTip1.SetToolTip(combo1, "Geben Sie den zeitlichen Abstand ein, der zwischen den Zahlungen liegt.")

            ToolTip1.SetToolTip(DynAnz, "Stufen: Gibt an, wie oft eine Dynamisierung erfolgt. " &
                                "Nach der letzten Dynamisierung bleibt der Rentenbetrag jeweils unverändert")


            ToolTip1.SetToolTip(Delta, "Dynamisierung in %:" & vbCr &
                                "Gibt an, um wieviel % der Rentenbetrag sich bei jeder Dynamisierung erhöht." & vbCr &
                                "Zusätzlich kann auch eine Dynamisierung in € angegeben werden." & vbCr &
                                "Der Betrag kann auch negativ sein.")

            ToolTip1.SetToolTip(Delta2, "Dynamisierung in €:" & vbCr &
                                "Gibt an, um wieviel € der Rentenbetrag sich bei jeder Dynamisierung erhöht." & vbCr &
                                "Zusätzlich kann auch eine Dynamisierung in % angegeben werden." & vbCr &
                                "Die Angabe kann auch negativ sein.")

            ToolTip1.SetToolTip(Anzahl, "Gibt an, nach wieviel Rentenzahlungen jeweils eine Dynamisierung stattfindet." & vbCr _
                                & "Beispiel: Bei vierteljährlicher Zahlungsweise und jährlicher Dynamisierung müssten Sie hier eine 4 eingeben.")

            ToolTip1.SetToolTip(Maxsparrate, "Gibt an , bei welchem Rentenbetrag die Dynamisierung gekappt wird.")
            ToolTip1.SetToolTip(Minsparrate, "Gibt an , bei welchem Rentenbetrag die negative Dynamisierung gekappt wird.")

            ' When appdatapath is not an existing file, DirectoryInfo.Create makes the directory;
            ' Create does nothing if the directory already exists.
            If IO.File.Exists(appdatapath) Then
            Else
                Dim di As New DirectoryInfo(appdatapath)
                di.Create()
            End If

            Verwaltungladen()

            ' Empty or 0 gives long tooltips (32000 ms, 500 ms delay), 1 gives short ones (5000
            ' ms, 50 ms delay), and 2 turns them off; any other value keeps the designer settings.
            ' The empty check comes first because comparing an empty string with 0 would throw a
            ' conversion error.
            If CStr(fgVW(12, 1)) = "" Then
                ToolTip1.Active = True
                ' AutomaticDelay is set first because setting it recalculates the other three
                ' delays, which are then overwritten.
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 32000
                ToolTip1.InitialDelay = 500
                ToolTip1.ReshowDelay = 100
            ElseIf fgVW(12, 1) = 0 Then
                ToolTip1.Active = True
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 32000
                ToolTip1.InitialDelay = 500
                ToolTip1.ReshowDelay = 100
            ElseIf fgVW(12, 1) = 1 Then
                ToolTip1.Active = True
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 5000
                ToolTip1.InitialDelay = 50
                ToolTip1.ReshowDelay = 100
            ElseIf fgVW(12, 1) = 2 Then
                ToolTip1.Active = False
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 0
                ToolTip1.InitialDelay = 0
                ToolTip1.ReshowDelay = 0
            End If
            Exit Sub

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
            Exit Sub
        End Try
    End Sub


    Private Sub Notiz_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Notiz.LostFocus

        Try
            If Notiz.Text <> "" Then
                TabA.TabPages(1).ImageIndex = 0
            Else
                TabA.TabPages(1).ImageIndex = -1
            End If

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Applies one typed character to a text buffer: character code 8 (Backspace) removes the last
    ''' character and does nothing when the buffer is empty, and any other character is appended.
    ''' Example: "12" with Backspace gives "1", and "12" with "5" gives "125".
    ''' </summary>
    Private Sub zahl(ByRef inhalt As String, ByVal e As String)
        If Asc(e) = 8 Then
            If Len(inhalt) > 0 Then inhalt = Microsoft.VisualBasic.Left(inhalt, Len(inhalt) - 1)
        Else
            inhalt = inhalt & e
        End If
    End Sub

    Private Sub ratdatum1_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ratdatum1.LostFocus
        monthend()
    End Sub

    ''' <summary>
    ''' check1 (month-end payments) is shown only when ratdatum1 is the last day of its month and
    ''' that day is not the 31st. Examples: 30.04 is shown because the next day falls in May, 28.02
    ''' in a non-leap year is shown, 31.05 is hidden because the day is 31, and 15.05 is hidden
    ''' because it is not a month end.
    ''' </summary>
    Private Sub monthend()

        Try
            Dim day As Object
            day = CDate(ratdatum1.Value).Day
            Dim x1, x2 As Object

            Dim d1 As Date = ratdatum1.Value
            x1 = DatePart("m", d1)
            Dim d2 As Date = DateAdd("d", 1, d1)
            x2 = DatePart("m", d2)
            ' Compares the month of the date with the month of the following day; they differ only
            ' on the last day of a month.
            If x1 <> x2 And day <> 31 Then
                check1.Visible = True
            Else
                check1.Visible = False
            End If

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
            Exit Sub
        End Try
    End Sub

    Private Sub Form1_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'das Return soll als Tab funktionieren
        If e.KeyCode = Keys.Enter Then
            ' KeyPreview lets the form see Enter before the focused control. ProcessTabKey(True)
            ' moves the focus forward, and Handled keeps the control from also processing the key.
            ProcessTabKey(True)
            e.Handled = True
        End If
    End Sub

    Private Sub NeuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuToolStripMenuItem.Click
        Änderungscheck()
        If datenänderung = True Then Exit Sub
        leeren()
    End Sub

    ''' <summary>
    ''' Unlike Neu and Öffnen, this handler does not test datenänderung after Änderungscheck, and it
    ''' always calls Close.
    ''' </summary>
    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Änderungscheck()
        Me.Close()
    End Sub

End Class
