' Handles the asset form's movement grid, its delete button, the menu commands, the
' depreciation-table buttons and the field checks on leaving a field. fgBew_Klicken copies the
' selected grid row into one of three edit panels, choosing the panel by the movement type in
' column 5, and locks editing when the movement falls in a year up to Spjahr. Backup and restore
' share two text files in appdatapath: SPfad.txt holds the last chosen parent folder and
' SDatei.txt the last backup folder, which restore offers as its start folder. The lost-focus
' checks share the TTs label and one highlight colour for their messages.
Imports System.Math
Imports C1.C1Pdf
Imports C1.C1Excel
Imports System.IO


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "klick fgBew event"

    ''' <summary>
    ''' Fills the edit controls from the current row of fgBew, where column 1 holds the display
    ''' text, 2 the date, 3 the amount, 4 the description and 5 the movement type. Listboxsperren is
    ''' True while the controls are filled and is reset to False at the end. Exactly one of
    ''' GroupBox2, GroupBox8 and Groupbox10 is placed at (5,5), and the other two are moved to
    ''' (5000,5000), off the visible area.
    ''' </summary>
    Private Sub fgBew_Klicken()
        Listboxsperren = True
        Dim Btyp = fgBew(fgBew.Row, 5)

        Bew_Bearbeiten = True
        ' An empty column 1 means the row holds no movement, so the else branch sets up a blank
        ' new entry of type 0.
        If fgBew(fgBew.Row, 1) <> "" Then
            Select Case Btyp
                Case "0", "1", "2", "4", "6", "7", "9", "10", "11"
                    'Zugang auch teilwerteinlage, Investitionszulage, Zuschüsse, Vorsteuer (Drittes Zugangs-Modell)
                    ListBox1.SelectedIndex = fgBew(fgBew.Row, 5) 'Bewegungstyp
                    '1 = 1. Zugang auch teilwerteinlage,
                    '2 = 2. Zugang auch teilwerteinlage,
                    '4 = Zugang per summenbuchung auch teilwerteinlagen,
                    '6 = Investitionszulage,
                    '9 = Zuschüsse,
                    '10 = Vorsteuer (Zugang),
                    '11 = Vorsteuer (Abgang),
                    BewDate.Value = fgBew(fgBew.Row, 2)
                    BewBetrag.Value = fgBew(fgBew.Row, 3)
                    BewBeschreibung.Value = fgBew(fgBew.Row, 4)
                    If IsDate(BewDate.Value) = False Then
                        BewDate.Value = Today
                    End If

                    ' Year-based lock: with Spjahr = 2020, a date of 31.12.2020 gives 2020 <=
                    ' 2020, so delete, Button2 and the panel are disabled; 01.01.2021 enables them
                    ' again.
                    If Year(BewDate.Value) <= Spjahr Then ' dann ist die Bewegung in einem bereits abgeschlossenem Wirtschaftsjahr, eine Änderung ist nicht mehr möglich.
                        Button2.Enabled = False
                        Button5.Enabled = False
                        GroupBox2.Enabled = False
                    Else
                        Button2.Enabled = True
                        Button5.Enabled = True
                        GroupBox2.Enabled = True
                    End If

                    GroupBox2.Location = New Point(5, 5)
                    GroupBox8.Location = New Point(5000, 5000)
                    Groupbox10.Location = New Point(5000, 5000)

                Case "3" 'Zuschreibung
                    ListBox1.SelectedIndex = fgBew(fgBew.Row, 5) 'Bewegungstyp
                    ' Takes the year from the date text, so "31.12.2019" gives "2019"; this relies
                    ' on the dd.MM.yyyy layout.
                    BewJahr.Value = Mid(fgBew(fgBew.Row, 2), 7, 4)
                    BewBetrag_D.Value = fgBew(fgBew.Row, 3)
                    BewBeschreibung_C.Value = fgBew(fgBew.Row, 4)
                    ' An empty year becomes 0, which is always <= Spjahr, so such a row is opened
                    ' read-only.
                    If BewJahr.Text = "" Then
                        BewJahr.Value = 0
                    End If


                    If BewJahr.Value <= Spjahr Then ' dann ist die Bewegung in eine Wirtschaftsjahr, das bereits abgschlossen ist, eine Änderung ist nicht möglich.
                        Button2.Enabled = False
                        Button5.Enabled = False
                        Groupbox10.Enabled = False
                    Else
                        Button2.Enabled = True
                        Button5.Enabled = True
                        Groupbox10.Enabled = True
                    End If

                    GroupBox2.Location = New Point(5000, 5000)
                    GroupBox8.Location = New Point(5000, 5000)
                    Groupbox10.Location = New Point(5, 5)

                Case "5" 'Abgang (mit Teilabgang)
                    ListBox1.SelectedIndex = fgBew(fgBew.Row, 5)
                    ' 5 = Abgang (mit Teilabgang)
                    BewDate_B.Value = fgBew(fgBew.Row, 2)
                    If IsDate(BewDate_B.Value) = False Then
                        BewDate_B.Value = Today
                    End If
                    BewBeschreibung_B.Value = fgBew(fgBew.Row, 4)
                    ' The label in column 1 decides which radio button is set and which of the
                    ' three amount fields receives column 3; any other label sets neither.
                    If fgBew(fgBew.Row, 1) = "Teilabgang (zu AHK)" Then
                        Rab1.Checked = True
                        BewBetrag_A.Value = fgBew(fgBew.Row, 3)
                    ElseIf fgBew(fgBew.Row, 1) = "Teilabgang (zu Buchwert)" Then
                        Rab2.Checked = True
                        BewBetrag_B.Value = fgBew(fgBew.Row, 3)
                    ElseIf fgBew(fgBew.Row, 1) = "Teilabgang (in % AHK)" Then
                        Rab3.Checked = True
                        BewBetrag_C.Value = fgBew(fgBew.Row, 3)
                    End If
                    If Year(BewDate_B.Value) <= Spjahr Then ' dann ist die Bewegung in einem bereits abgeschlossenem Wirtschaftsjahr, eine Änderung ist nicht mehr möglich.
                        Button2.Enabled = False
                        Button5.Enabled = False
                        GroupBox8.Enabled = False
                    Else
                        Button2.Enabled = True
                        Button5.Enabled = True
                        GroupBox8.Enabled = True
                    End If
                    GroupBox2.Location = New Point(5000, 5000)
                    GroupBox8.Location = New Point(5, 5)
                    Groupbox10.Location = New Point(5000, 5000)

                ' Same layout as type 3, but without the reset of an empty year to 0.
                Case 8 'Investitionszulage 
                    ListBox1.SelectedIndex = fgBew(fgBew.Row, 5)
                    BewJahr.Value = Mid(fgBew(fgBew.Row, 2), 7, 4)
                    BewBetrag_D.Value = fgBew(fgBew.Row, 3)
                    BewBeschreibung_C.Value = fgBew(fgBew.Row, 4)
                    If BewJahr.Value <= Spjahr Then ' dann ist die Bewegung in eine Wirtschaftsjahr, das bereits abgschlossen ist, eine Änderung ist nicht möglich.
                        Button2.Enabled = False
                        Button5.Enabled = False
                        Groupbox10.Enabled = False
                    Else
                        Button2.Enabled = True
                        Button5.Enabled = True
                        Groupbox10.Enabled = True

                    End If

                    GroupBox2.Location = New Point(5000, 5000)
                    GroupBox8.Location = New Point(5000, 5000)
                    Groupbox10.Location = New Point(5, 5)

            End Select
        Else
            ListBox1.SelectedIndex = 0
            BewDate.Value = Today
            BewBetrag.Value = ""
            BewBeschreibung.Value = ""
            GroupBox2.Location = New Point(5, 5)
            GroupBox8.Location = New Point(5000, 5000)
            Groupbox10.Location = New Point(5000, 5000)
        End If
        Listboxsperren = False

    End Sub

#End Region

#Region "Buttons"

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        ' Deletes the selected movement after an OK/Cancel prompt; when Row is 0 or below, Leer is
        ' called instead.
        If fgBew.Row > 0 Then
            Dim i As Integer
            Dim MB = MsgBox("Wollen Sie die Bewegung wirklich löschen ?", MsgBoxStyle.OkCancel, "Löschen ?")
            If MB = MsgBoxResult.Cancel Then
                Exit Sub
            End If

            ' Limits the selection to the date cell of the current row before that row's cells are
            ' cleared.
            fgBew.Select(fgBew.Row, 2, fgBew.Row, 2)
            ' Sets every cell from column 1 to the last column to Nothing, leaving a blank row,
            ' then re-sorts the grid by the date column through sortiergrid.
            For i = 1 To fgBew.Cols.Count - 1
                fgBew(fgBew.Row, i) = Nothing
            Next
            sortiergrid(fgBew, 2)
        Else
            Leer()
        End If


    End Sub

#End Region


#Region "Menüstrip"

#Region "Datei"

    ''' <summary>
    ''' Copies the whole data folder appdatapath into a new time-stamped folder under a parent
    ''' folder chosen by the user, and records both paths for later runs and for restore.
    ''' </summary>
    Private Sub DatensicherungToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DatensicherungToolStripMenuItem.Click

        Dim SPfad As String = appdatapath & "\" & "SPfad.txt"
        Dim SDatei As String = appdatapath & "\" & "SDatei.txt"
        Dim MsgSF As Object
        Dim pfad As String
        Dim cpfad As String

        Dim sr As StreamWriter
        Dim spr As StreamReader
        Dim pru As Boolean = False

        ' The last parent folder comes from SPfad.txt; if reading it fails, file number 1 is
        ' closed and MyDocuments\Sicherungspfad is used and created.
        Try
            spr = New StreamReader(SPfad)
            pfad = spr.ReadLine
            spr.Close()
        Catch
            Dim i As Integer() = {1}
            FileClose(i)
            pfad = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), _
            "Sicherungspfad")
            If File.Exists(pfad) Then
            Else
                Dim di As New IO.DirectoryInfo(pfad)
                di.Create()
            End If
        End Try


        FB.SelectedPath = pfad

SFTest:
        If FB.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.Cursor = Cursors.WaitCursor
            cpfad = FB.SelectedPath
            Dim pfadende As String
            ' Detects whether the user picked a backup folder itself: for
            ' "...\S_14.07.2008_18.59.12" the last 21 characters start with "S_". Such a choice is
            ' refused, and OK on the message jumps back to SFTest to show the dialog again.
            pfadende = Microsoft.VisualBasic.Right(cpfad, 21)
            Dim pruf As String
            pruf = Microsoft.VisualBasic.Left(pfadende, 2)
            If pruf = "S_" Then
                pru = True
                MsgSF = MsgBox("Bitte wählen Sie einen übergeordneten Pfad der Sicherungsdateien." & Chr(13) & _
                "Sicherungsdateien selber haben das Format S_14.07.2008 18.59.12." & Chr(13) & _
                "Also: Datum und Uhrzeit.", MsgBoxStyle.OkCancel, "Datensicherung")
                If MsgSF = MsgBoxResult.Cancel Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            Else
                pru = False
            End If
        Else
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        If pru = True Then GoTo SFTest

        ' Only the parent folder is remembered here, so the next backup starts in the same place.
        sr = New StreamWriter(SPfad)
        sr.WriteLine(cpfad)
        sr.Close()
        ' The backup folder is named from the date and time. At 18:59:12 on 14.07.2008, with a
        ' German date format, this gives "S_14.07.2008_18.59.12"; the time is two-digit, so the
        ' name always has the 21 characters the restore checks for.
        cpfad = cpfad & "\" & "S_" & Today & "_" & Format(Now, "HH.mm.ss")

        ' SDatei.txt holds the full path of this backup, which the restore menu reads as its
        ' starting folder.
        Dim sw As StreamWriter = New StreamWriter(SDatei)

        sw.WriteLine(cpfad)
        sw.Close()

        If File.Exists(cpfad) Then
        Else
            Dim di As New IO.DirectoryInfo(cpfad)
            di.Create()
        End If

        ' The copy overwrites existing files and also includes SPfad.txt and SDatei.txt, because
        ' both live in appdatapath.
        My.Computer.FileSystem.CopyDirectory(appdatapath, cpfad, True)
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Copies a chosen backup folder back into appdatapath and reloads the form. Without
    ''' SDatei.txt, which is written by a backup, it reports that no backup exists and stops.
    ''' </summary>
    Private Sub DatenrücksicherungToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DatenrücksicherungToolStripMenuItem.Click
        Dim SPfad As String = appdatapath & "\" & "SDatei.txt"
        Dim cpfad
        Dim sicherungspfad As String
        Dim MsgSF
        Dim pru As Boolean = False
        Try
            Dim sr As StreamReader = New StreamReader(SPfad)
            sicherungspfad = sr.ReadLine
            sr.Close()
        Catch
            Me.Cursor = Cursors.Default
            MsgBox("Eine Datenrücksicherung ist nicht möglich," & Chr(13) & _
            "da noch keine Datensicherung durchgeführt worden ist.", MsgBoxStyle.OkOnly, "Datenrücksicherung")
            Exit Sub
        End Try
DSFTEST:

        FB.SelectedPath = sicherungspfad

        If FB.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.Cursor = Cursors.WaitCursor
            cpfad = FB.SelectedPath
            Dim pfadende As String
            ' The inverse of the backup check: the chosen folder should end in a 21-character
            ' "S_..." name. If it does not, Cancel ends the command, while OK continues to the
            ' copy and, because pru is True, afterwards jumps to DSFTEST to open the dialog again.
            pfadende = Microsoft.VisualBasic.Right(cpfad, 21)
            Dim pruf As String
            pruf = Microsoft.VisualBasic.Left(pfadende, 2)
            If pruf <> "S_" Then
                pru = True
                MsgSF = MsgBox("Sicherungsdateien haben das Format S_14.07.2008 18.59.12." & Chr(13) & _
                "Also: Datum und Uhrzeit." & Chr(13) & _
                "Wählen Sie bitte das rückzusichernde Verzeichnis aus.", MsgBoxStyle.OkCancel, "Datenrücksicherung")
                If MsgSF = MsgBoxResult.Cancel Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            Else
                pru = False
            End If
            ' Files of the same name in the data folder are overwritten with those from the chosen
            ' folder, then loaded as at the start.
            My.Computer.FileSystem.CopyDirectory(cpfad, appdatapath, True)
            Form1_Load(Me, EventArgs.Empty)
            Me.Cursor = Cursors.Default
        Else
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        If pru = True Then GoTo DSFTEST

    End Sub


#End Region

#Region "bearbeiten"

    Private Sub RückgängigToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RückgängigToolStripMenuItem.Click
        ' Undoes the last edit of the focused field.
        If TypeOf ActiveControl Is TextBoxBase Then CType(ActiveControl, TextBoxBase).Undo()
    End Sub

    Private Sub AusschneidenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AusschneidenToolStripMenuItem.Click
        ' Acts on the whole current line of the focused control rather than on the existing
        ' selection: Home moves to the line start, Shift+End selects to the line end, and Ctrl+X
        ' cuts; copy and paste below follow the same pattern.
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(X)")
    End Sub

    Private Sub KopierenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KopierenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(C)")
    End Sub

    Private Sub EinfügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EinfügenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(V)")
    End Sub

#End Region

#Region "Extras"

    ''' <summary>
    ''' Starts a new asset only when FirmenExistieren is True: it clears the form with leeren, shows
    ''' the first tab, sets Speicherart to 0 and then calls Aktiv.
    ''' </summary>
    Private Sub AnlagegutNeuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnlagegutNeuToolStripMenuItem.Click
        If FirmenExistieren = False Then
            MsgBox("Es existiert noch keine Firma. Sie müssen zunächst über Datei/Firma neu eine Firma anlegen.")
            Exit Sub
        End If
        leeren()
        TabA.SelectedIndex = 0
        Speicherart = 0
        Aktiv()
    End Sub

#End Region

#Region "Hilfe"
    Private Sub HilfeToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HilfeToolStripMenuItem1.Click
        ' Sends F1 to the focused control and waits for the key to be processed, so help is raised
        ' as if the user pressed it.
        My.Computer.Keyboard.SendKeys("{F1}", True)
    End Sub

#End Region

#End Region

    ''' <summary>
    ''' Shows Verwaltung1 modally.
    ''' </summary>
    Private Sub VerwaltungToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Verwaltung1.ShowDialog()

    End Sub

    ''' <summary>
    ''' Switches the second input between a transfer date and a four-digit takeover year; the hidden
    ''' one is moved to y = 5000. When the date is shown and the year field is empty, the year is
    ''' filled with the current year.
    ''' </summary>
    Private Sub check2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check2.CheckedChanged
        If check2.Checked = True Then
            Label16.Text = "Umbuchungsdatum"
            Label29.Location = New Point(127, 5000)
            ÜJahr.Location = New Point(170, 5000)
            Umb_Datum.Location = New Point(170, 77)
            If ÜJahr.TextLength = 0 Then
                ÜJahr.Value = Year(Today)
            End If
        Else
            Label16.Text = "Übernahmejahr"
            Label29.Location = New Point(127, 80)
            ÜJahr.Location = New Point(170, 77)
            Umb_Datum.Location = New Point(170, 5000)
        End If

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Passes True only when groupbox is both enabled and visible, then opens the depreciation
        ' tables modally; Button7 and the toolbar button do the same.
        AfaT.Übernahme = groupbox.Enabled And groupbox.Visible
        AfaT.ShowDialog()

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        AfaT.Übernahme = groupbox.Enabled And groupbox.Visible
        AfaT.ShowDialog()
    End Sub

    Private Sub ToolStripButton_AfaTabellen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_AfaTabellen.Click
        Me.Cursor = Cursors.WaitCursor
        AfaT.Übernahme = groupbox.Enabled And groupbox.Visible
        AfaT.ShowDialog()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub AD_Datum_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AD_Datum.TextChanged
        ' Mirrors the date into Info_AD on every text change.
        Info_AD.Value = AD_Datum.Value
    End Sub

    ''' <summary>
    ''' Checks that a name was entered: "0" or an empty text highlights the field, shows the message
    ''' in TTs, returns to the first tab and puts focus back on the field. A valid entry clears the
    ''' highlight and the message.
    ''' </summary>
    Private Sub WG_Name_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles WG_Name.LostFocus

        Try
            If WG_Name.Text = "0" Or WG_Name.Text = "" Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte geben Sie die Bezeichnung des Wirtschaftsgutes ein."
                WG_Name.BackColor = Color.FromArgb(255, 160, 122)
                WG_Name.Focus()
                Exit Sub
            End If
            WG_Name.BackColor = Color.Empty
            TTs.Text = ""
            TTs.BackColor = Color.Empty
        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub

    Private Sub AK_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles AK.LostFocus
        Try
            ' An empty field is set to 0 first, so the following comparison meets the same zero
            ' case and shows the prompt.
            If AK.TextLength = 0 Then
                AK.Value = 0
            End If
            If AK.Text = 0 Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte geben Sie die Anschaffungskosten ein."
                AK.BackColor = Color.FromArgb(255, 160, 122)
                AK.Focus()
                Exit Sub
            End If
            AK.BackColor = Color.Empty
            TTs.Text = ""
            TTs.BackColor = Color.Empty


            ' Without Vollversion the amount is always replaced by 2500 and a notice is shown,
            ' each time the field loses focus with a non-zero value.
            If Vollversion = False Then
                AK.Value = 2500
                Dim Mitt = "In der Testversion werden einige Eingabefelder überschrieben:" & Chr(13) & "Anschaffungskosten = 2.500 €"
                Dim MitMB = MsgBox(Mitt, MsgBoxStyle.OkOnly, "OK")
            End If
        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub


    Private Sub ÜJahr_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ÜJahr.LostFocus
        Try
            ' Only the length is checked: "208" is refused, while any text of four or more
            ' characters passes.
            If Len(ÜJahr.Text) < 4 Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte geben Sie das Übernahmejahr ein 4-stellig ein (JJJJ)."
                ÜJahr.BackColor = Color.FromArgb(255, 160, 122)
                ÜJahr.Focus()
                Exit Sub
            End If
            ÜJahr.BackColor = Color.Empty
            TTs.Text = ""
            TTs.BackColor = Color.Empty
        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub

End Class
