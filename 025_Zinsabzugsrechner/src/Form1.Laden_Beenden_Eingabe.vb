' Sets up the interest-deduction form at startup and guards input into the grid fg1. Form1_Load
' calls Datenstarten, which creates the data folders, copies icons and applies one of two
' brandings chosen by syvibex, and then calls neu. Grid edits go through fg1_KeyPressEdit, which
' uses Gesperrt to reject locked cells and builds the typed text in the field inhalt through zahl.
' fg1_cellleave clears inhalt and recalculates with rechnen_MU. The datenänderung flag is set by
' accepted edits unless öffnenstart is True, and the closing and exit handlers read it to offer
' saving.
Imports System.IO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            öffnenstart = True
            Call Datenstarten()
            ' The form gets key events first while this is True; fg1_gotfocus turns it off and
            ' fg1_lostfocus turns it back on.
            Me.KeyPreview = True
            Me.Location = New Point(0, 0)

            ' Chr(13) breaks the tooltip texts into lines.
            Me.ToolTip1.SetToolTip(Me, "Autor :" + Chr(13) + "Dipl.-Kfm. u. Steuerberater Erika Muster" + Chr(13) + "www.muster-soft.example")
            Me.ToolTip1.SetToolTip(TabPage2, "Autor :" + Chr(13) + "Dipl.-Kfm. u. Steuerberater Erika Muster" + Chr(13) + "www.muster-soft.example")
            Me.ToolTip1.SetToolTip(combo1, "Für Wirtschaftsjahre, die vor dem 01.05.2008 begonnen haben, kann auf Antrag der Mitunternehmer" + Chr(13) + _
            "der Kürzungsbetrag nach § 4 Abs. 4a S.4 EStG gesellschaftsbezogen ermittelt werden." + Chr(13) + _
            "In diesem Fall wählen Sie bitte als Anzahl Gesellschafter die 1. Alternative:" + Chr(13) + _
            "1  oder gesellschaftsbezogene Ermittlung des Kürzungsbetrags nach § 4 Abs 4a EStG aus.")
            Me.ToolTip1.SetToolTip(Combo3, "Rechnerisch aus Vorjahr:" + Chr(13) + Chr(13) + _
                                     "Die Vorjahreswerte werden rechnerisch ermittelt:" + Chr(13) + _
                                     "Zeile 34: Unterentnahmen des vorherigen Wirtschaftsjahres" + Chr(13) + _
                                     "Zeile 36: Überentnahmen des vorherigen Wirtschaftsjahres" + Chr(13) + _
                                     "Zeile 38: Verlust vorheriges Wirtschaftsjahr" + Chr(13) + Chr(13) + _
                                     "Manuell eingeben:" + Chr(13) + _
                                     "Die Vorjahreswerte der Zeilen 34,36,38 können manuell eingegeben werden.")
            Me.ToolTip1.SetToolTip(fg1, "Die Eingaben können nur in den gelben Feldern vorgenommen werden." + Chr(13) + _
            "Nach jeder Eingabe wird der Rechenvorgang automatisch ausgelöst." + Chr(13) + _
            "Es wird für die Gesellschaft und jeden Gesellschafter berechnet:" + Chr(13) + _
            "Zeile 42 : Die kumulierten Überentnahmen" + Chr(13) + _
            "Zeile 54 : Dem Gewinn hinzuzurechnende Schuldzinsen" + Chr(13) + _
            "Zeile 61 : Der Gewinn des Wirtschaftsjahres incl. hinzuzurechnende Schuldzinsen" + Chr(13) + _
            Chr(13) + "Es wird für die Gesellschaft für gewerbesteuerliche Zwecke berechnet:" + Chr(13) + _
            "Zeile 79 (bis Jahr 2007): Dem Gewinn hinzuzurechnende Dauerschuldzinsen" + Chr(13) + _
            "Zeile 80 (ab 2008) : korrigierte Betrag für die Hinzurechnung nach § 8 Nr. 1 GewStG")
            ' neu runs only after branding and tooltips are set up.
            Call neu()
        Catch ex As Exception
            ' An exception only shows a message, and the form still opens.
            MsgBox("Fehler: " + ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Prepares the data folders and icon files, then sets the icon, title, footer texts and menu
    ''' state for the branding that syvibex selects.
    ''' </summary>
    Private Sub Datenstarten()
        Try
            Dim ziel, quelle As String


            ' Both folders are created before the icon copies below, which write into appdatapath.
            If File.Exists(appdatapath) Then
            Else
                Dim dir As DirectoryInfo
                dir = New DirectoryInfo(appdatapath)
                dir.Create()

            End If


            If File.Exists(CheckDateiPfad) Then
            Else
                Dim dir As DirectoryInfo

                dir = New DirectoryInfo(CheckDateiPfad)
                dir.Create()

            End If


            ' Each copy has its own Try. CopyFile without overwrite throws when the target already
            ' exists, so on later starts the empty Catch keeps the existing file and setup goes
            ' on.
            Try
                ziel = My.Application.Info.DirectoryPath + "\Prideno2.ico"
                quelle = appdatapath + "\Prideno2.ico"
                My.Computer.FileSystem.CopyFile(ziel, quelle)

            Catch


            End Try

            Try
                ziel = My.Application.Info.DirectoryPath + "\ALLEVIO.ico"
                quelle = appdatapath + "\ALLEVIO.ico"
                My.Computer.FileSystem.CopyFile(ziel, quelle)

            Catch


            End Try


            ' syvibex selects which branding, icon and footer texts are used. The other branch
            ' also holds the validity check.
            If syvibex = True Then
                BFG1.FRK()
                Programmname = " - muster-soft.example"
                Fußzeile = "© www.muster-soft.example"
                Fußtext = "© www.muster-soft.example"
                ' The copied icon in appdatapath is loaded once and shared by Form1, ÜbSchrift and
                ' Gesellschafter.
                Dim pic As New System.Drawing.Icon(appdatapath + "\prideno2.ico")
                Me.Icon = pic
                ÜbSchrift.Icon = pic
                Gesellschafter.Icon = pic
                PictureBox4.Visible = False

                ' When Einzelprogramm is True, Vers, prog and the title are replaced by the values
                ' for that case.
                If Einzelprogramm Then
                    Vers = Einzel_Vers
                    prog = 2
                    Me.Text = "Leasen oder Kaufen - Version " & Einzel_Vers
                End If

                ' With KZOT False the status bar shows the test label, otherwise the two Reg
                ' entries joined with a space.
                If KZOT = False Then
                    ToolStripStatusLabel1.Text = "Testversion"
                Else
                    ToolStripStatusLabel1.Text = "Registriert für " + Reg(1) + " " + Reg(2)
                End If
                UpdateToolStripMenuItem.Visible = False

            Else
                ' Once Today is past the fixed cutoff in this condition, No ends the program with
                ' End. Yes opens a web page and leaves Datenstarten, so the icon, splash screen,
                ' title and help file are not set up. If Process.Start fails, the error is shown
                ' and setup goes on.
                If Today > "31.12.2015" Then
                    reply = MsgBox("Die Programmversion ist ungültig. Prüfen Sie, ob ein Update existiert", MsgBoxStyle.YesNo, "Update prüfen ?")
                    If reply = MsgBoxResult.No Then
                        End
                    ElseIf reply = MsgBoxResult.Yes Then
                        Try
                            Process.Start("http://www.verlag-datenbank.example/start/showdoi/?doi=PAAAE-14940&doicheck=DOICHECK_PLACEHOLDER&datum=&starter=autoren")
                            Exit Sub
                        Catch ex As Exception
                            MsgBox("Fehler: " + ex.Message)
                        End Try
                    End If


                End If

                Dim pic As New System.Drawing.Icon(appdatapath + "\ALLEVIO.ico")
                Me.Icon = pic
                ÜbSchrift.Icon = pic
                Gesellschafter.Icon = pic

                Me.PictureBox4.Visible = True

                ' ShowDialog blocks until the splash screen is closed, so the title and footer
                ' texts below are set afterwards.
                SplashScreen1.ShowDialog()

                Programmname = " - ALLEVIO Version 1.0"
                Me.Text = "Schuldzinsenabzug - § 4 Abs. 4a EStG" + " - ALLEVIO" + " - Version 1.0"
                Fußzeile = "© ALLEVIO Verlag GmbH & Co. KG "
                Fußtext = "© ALLEVIO Verlag GmbH & Co. KG "

                UpdateToolStripMenuItem.Visible = True


            End If


            ' HelpProvider1 opens this help file when F1 is pressed.
            HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath + "\Zinsabzug.chm"


        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try


    End Sub
    ''' <summary>
    ''' Sends F1 and waits for it to be processed, so HelpProvider1 shows the same help as a real
    ''' key press.
    ''' </summary>
    Private Sub HilfeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        My.Computer.Keyboard.SendKeys("{F1}", True)
    End Sub
    ''' <summary>
    ''' Asks only when datenänderung is True. If the user chooses Yes and Dateiname is still empty
    ''' after speichern, the close is cancelled.
    ''' </summary>
    Private Sub Form1_formclosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If datenänderung = True Then
            Dim reply As Object = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." + Chr(13) + _
            "Wir empfehlen Ihnen Ihre Eingaben zu speichern." + Chr(13) + Chr(13) + _
            "Möchten Sie nun speichern ?", MsgBoxStyle.YesNo, "Speichern")
            If reply = MsgBoxResult.No Then
                datenänderung = False
                Me.Close()
            ElseIf reply = MsgBoxResult.Yes Then
                Call speichern()
                If Dateiname = "" Then e.Cancel = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Me.Close runs whatever Änderungscheck decides. If datenänderung is still True at that point,
    ''' Form1_formclosing asks again.
    ''' </summary>
    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Call Änderungscheck()
        Me.Close()

    End Sub
    ''' <summary>
    ''' Offers to save unsaved changes. No clears datenänderung. Yes saves, and the form closes only
    ''' if speichern left a Dateiname.
    ''' </summary>
    Private Sub Änderungscheck()
        Try
            ' Moves focus off fg1 before the prompt, so its focus handlers run first.
            ToolStrip1.Focus()
            If datenänderung = True Then
                Dim reply As Object = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." + Chr(13) + _
                "Wir empfehlen Ihnen Ihre Eingaben zu speichern." + Chr(13) + Chr(13) + _
                "Möchten Sie nun speichern ?", MsgBoxStyle.YesNo, "Speichern")
                If reply = MsgBoxResult.No Then
                    datenänderung = False
                    Exit Sub
                ElseIf reply = MsgBoxResult.Yes Then
                    Call speichern()
                    If Dateiname = "" Then Exit Sub
                    datenänderung = False
                    Me.Close()
                End If
            End If
        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub
    Public Sub fg1_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fg1.KeyDown
        Try
            ' Delete empties the current cell only where fg1_KeyPressEdit lets a user type.
            If e.KeyCode = Keys.Delete And fg1.Col > 10 And Not Gesperrt(fg1.Row, fg1.Col) Then

                fg1(fg1.Row, fg1.Col) = Nothing
                ' The dirty flag is not set while öffnenstart is True. Deleting neither clears
                ' inhalt nor recalculates.
                If öffnenstart = False Then
                    datenänderung = True
                End If

            End If
        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Worked case for row 20 and column 11: 11 / 2 = 5.5 is not whole, the column is not below 11,
    ''' row 20 matches no listed row, and the last term needs a row above 50. So the cell is open.
    ''' </summary>
    Private Function Gesperrt(ByVal zeile As Integer, ByVal spalte As Integer) As Boolean
        ' Even column numbers are locked, so input lands only in odd columns from 11 up.
        ' Example: column 12 gives 12 / 2 = 6 = Int(6), so it is locked.
        ' And binds tighter than Or, so the last term locks rows above 50 except 65 and
        ' 66. Rows 34 and 38 are open only when Combo3.SelectedIndex and combo2_Aktuell
        ' are both non-zero. Row 36 needs only Combo3.SelectedIndex non-zero.
        Return spalte / 2 = Int(spalte / 2) Or spalte < 11 Or zeile < 10 Or zeile = 13 Or zeile = 14 _
        Or zeile = 18 Or zeile = 19 Or zeile = 22 Or zeile = 23 Or zeile = 26 _
        Or zeile = 27 Or (zeile >= 30 And zeile <= 33) Or (zeile = 34 And Combo3.SelectedIndex = 0) _
        Or (zeile = 34 And combo2_Aktuell = 0) Or zeile = 35 Or (zeile = 36 And Combo3.SelectedIndex = 0) _
        Or zeile = 37 Or (zeile = 38 And Combo3.SelectedIndex = 0) Or (zeile = 38 And combo2_Aktuell = 0) _
        Or (zeile >= 39 And zeile <= 45) Or zeile = 48 Or zeile > 50 And zeile <> 65 And zeile <> 66
    End Function
    ''' <summary>
    ''' Filters each key typed into a grid cell. Keys in locked cells and characters other than
    ''' digits, comma, minus, backspace (Chr(8)) and Chr(127) are swallowed. Accepted keys are added
    ''' to inhalt, which holds the text typed since the buffer was last cleared, not the cell's
    ''' stored value.
    ''' </summary>
    Public Sub fg1_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fg1.KeyPressEdit
        Try
            Dim zähler As Integer
            Dim Schluss As Integer
            Dim kc As Object = Asc(e.KeyChar)


            If Gesperrt(e.Row, e.Col) Then

                ' Setting Handled and blanking KeyChar keeps the key out of the cell. TTs then
                ' shows a warning on a highlight colour.
                e.Handled = True
                e.KeyChar = Chr(Nothing)

                TTs.Text = "Gesperrte Zelle ! Eingabe nur in den gelben Feldern möglich !"
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                Exit Sub
            End If

            If e.KeyChar <> ","c And e.KeyChar <> "-"c And e.KeyChar <> "0"c And e.KeyChar <> "1"c _
            And e.KeyChar <> "2"c And e.KeyChar <> "3"c And e.KeyChar <> "4"c And e.KeyChar <> "5"c _
            And e.KeyChar <> "6"c And e.KeyChar <> "7"c And e.KeyChar <> "8"c And e.KeyChar <> "9"c _
            And e.KeyChar <> Chr(127) And e.KeyChar <> Chr(8) Then

                e.Handled = True
                e.KeyChar = Chr(Nothing)
                Exit Sub

            ElseIf e.KeyChar = ","c Then
                ' A comma is rejected as the first character and when inhalt already has one. So
                ' "12,5" passes, while ",5" and "1,2,3" stop at the comma.
                If Len(inhalt) = 0 Then
                    e.Handled = True
                    e.KeyChar = Chr(Nothing)
                    Exit Sub
                End If
                Schluss = Len(inhalt)

                For zähler = 0 To Len(inhalt) - 1

                    If inhalt.Substring(zähler, 1) = "," Then
                        e.Handled = True
                        e.KeyChar = Chr(Nothing)
                        Exit Sub
                    End If
                Next zähler
            ElseIf e.KeyChar = "-"c Then
                ' A minus sign is accepted only in rows 20, 21, 28 and 29, and only as the first
                ' character. "-100" passes, but "10-" loses the minus.
                If e.Row <> 20 And e.Row <> 21 And e.Row <> 28 And e.Row <> 29 Then
                    e.Handled = True
                    e.KeyChar = Chr(Nothing)
                    Exit Sub
                ElseIf Len(inhalt) <> 0 Then
                    e.Handled = True
                    e.KeyChar = Chr(Nothing)
                    Exit Sub
                End If
            End If
            ' Only keys that passed every check reach this point and mark the data as changed.
            If öffnenstart = False Then
                datenänderung = True
            End If

            ' The buffer is updated and any earlier lock warning is cleared.
            Call zahl(inhalt, e.KeyChar)
            TTs.Text = ""
            TTs.BackColor = Nothing
        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)

        End Try
    End Sub
    ''' <summary>
    ''' Each finished cell entry resets the typing buffer and starts the recalculation, so results
    ''' follow every edit.
    ''' </summary>
    Private Sub fg1_cellleave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fg1.LeaveCell
        inhalt = ""
        Call rechnen_MU()
    End Sub
    Private Sub fg1_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fg1.LostFocus
        Try
            ' Clearing the selection to cell 0,0 and restoring KeyPreview hands key handling back
            ' to the form. inhalt is also emptied so the next edit starts fresh.
            fg1.Select(0, 0, 0, 0)
            Me.KeyPreview = True
            inhalt = ""



        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub
    Private Sub fg1_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fg1.GotFocus
        ' While the grid has focus, the form no longer sees keys before the grid's own edit
        ' handlers.
        Me.KeyPreview = False
    End Sub
    ''' <summary>
    ''' Keeps the typing buffer in step with the keys: Asc 8 (backspace) drops the last character,
    ''' and any other character is appended. For example, "12," plus backspace gives "12". Backspace
    ''' on an empty buffer leaves it unchanged.
    ''' </summary>
    Private Sub zahl(ByRef inhalt As String, ByVal e As String)
        Try
            If Asc(e) = 8 Then
                If Len(inhalt) > 0 Then
                    inhalt = inhalt.Substring(0, Len(inhalt) - 1)
                Else
                    Exit Sub
                End If
            Else
                inhalt = inhalt + e
            End If
        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub
End Class
