' Keeps a leasing input form in step with .LRK files and tracks whether its inputs have unsaved
' changes. The focus handlers record a field's value on entry and compare it on exit; any
' difference sets datenänderung and calls ausblenden to hide results and disable output. Saving
' copies the inputs into column 2 of EG (rows 1–7 and 10) and writes it in Excel format. Opening
' reads the same cells back into the controls. The close and exit paths check datenänderung first
' and offer to save.
Option Strict Off
Option Explicit On


Partial Public Class Leasing_Kurzform
    Inherits System.Windows.Forms.Form

    ' Feldinhalt vor der Änderung

    Private Sub TextBox_Leave_Zahl(ByVal sender As Object, ByVal e As System.EventArgs) Handles AK.Leave, restwert.Leave, Ratenzahl.Leave, Leasingrate.Leave, Sz.Leave
        Try
            ' The text recorded in wertalt by TextBox_gotfocus is the baseline; Leave and
            ' LostFocus both run this same comparison, and either one can set the flag.
            tb = CType(sender, TextBox)

            ' An empty field is reset to 0 so CDbl gets a number; for example, clearing a field
            ' that held "0" counts as no change.
            If tb.Text = "" Then tb.Text = 0
            If CDbl(wertalt) <> CDbl(tb.Text) Then
                ' Hat sich der Wert nach dem Verlassen des Feldes geändert ?
                datenänderung = True : ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub TextBox_lostfocus_Zahl(ByVal sender As Object, ByVal e As System.EventArgs) Handles AK.LostFocus, restwert.LostFocus, Ratenzahl.LostFocus, Leasingrate.LostFocus, Sz.LostFocus
        Try
            tb = CType(sender, TextBox)

            If tb.Text = "" Then tb.Text = 0
            ' Besides the comparison shared with the Leave handler, this also blanks Notiz if it
            ' holds only "0".
            If Notiz.Text = "0" Then Notiz.Text = ""
            If CDbl(wertalt) <> CDbl(tb.Text) Then
                ' Hat sich der Wert nach dem Verlassen des Feldes geändert ?
                datenänderung = True : ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub TextBox_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles AK.GotFocus, restwert.GotFocus, Ratenzahl.GotFocus, Leasingrate.GotFocus, Sz.GotFocus
        Try
            tb = CType(sender, TextBox)
            ' Stored once on entry and read on exit by both TextBox_Leave_Zahl and
            ' TextBox_lostfocus_Zahl.
            wertalt = tb.Text ' Wert vor der Änderung
        Catch
        End Try
    End Sub

    Private Sub combo_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo2.GotFocus, Combo1.GotFocus
        tk = CType(sender, ComboBox)
        ' Only the index is compared on leave, so picking another entry and then picking the
        ' original again counts as no change.
        comboindexalt = tk.SelectedIndex
    End Sub

    Private Sub combo_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo2.Leave, Combo1.Leave
        Try
            tk = CType(sender, ComboBox)
            If tk.SelectedIndex <> comboindexalt Then
                datenänderung = True : ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message

        End Try
    End Sub

    Private Sub tabA_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabA.Click

        Try
            ' Form1_Keydown only sees keys while KeyPreview is on; turning it off on page 1, the
            ' page that carries the note's icon, lets Enter reach the control there instead of
            ' moving focus.
            KeyPreview = True
            If TabA.SelectedIndex = 1 Then KeyPreview = False

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub


    Private Sub tabA_change(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabA.Deselected
        ' Clears any status text and error colour whenever the user leaves a tab.
        TTs.Text = "" : TTs.BackColor = Color.Empty
    End Sub

    Private Sub Form1_formclosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Moving focus first makes the active field's Leave/LostFocus handlers run, so an edit
            ' that is still pending sets datenänderung before it is checked.
            ToolStrip1.Focus() ' damit alle groupfeld-texte gesichert werden

            If datenänderung = True Then
                Dim Msg As Object
                Msg = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & Chr(13) & "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & Chr(13) & Chr(13) & "Möchten Sie nun speichern ?", MsgBoxStyle.YesNoCancel, "Speichern")
                If Msg = MsgBoxResult.Cancel Then
                    e.Cancel = True
                ElseIf Msg = MsgBoxResult.No Then
                    ' The flag is cleared before Close so that the nested closing event skips this
                    ' prompt.
                    datenänderung = False : Me.Close()
                ElseIf Msg = MsgBoxResult.Yes Then
                    ' When the save failed or was cancelled, datenänderung is still set; this
                    ' close is then cancelled and the form stays open.
                    speichern() : If datenänderung = True Then e.Cancel = True : Exit Sub
                    datenänderung = False : Me.Close()
                End If

            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub Änderungscheck()
        Try
            ToolStrip1.Focus() ' damit alle groupfeld-texte gesichert werden

            If datenänderung = True Then
                Dim Msg As Object
                ' Unlike the closing prompt, this one offers no Cancel. speichern clears
                ' datenänderung only when the file was written; the caller goes on to clear the
                ' form only then.
                Msg = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & Chr(13) & "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & Chr(13) & Chr(13) & "Möchten Sie nun speichern ?", MsgBoxStyle.YesNo, "Speichern")
                If Msg = MsgBoxResult.No Then
                    datenänderung = False : Exit Sub
                ElseIf Msg = MsgBoxResult.Yes Then
                    speichern()
                End If

            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub speichernunter()
        Try
            TabA.Focus()

            ' The filter limits the dialog to .LRK files; the inputs are copied into EG before the
            ' dialog opens, so a cancelled dialog still leaves EG updated.
            Eingabedaten() : SaveFileDialog1.Filter = "(*.LRK)|*.LRK" : If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                EG.SaveGrid(SaveFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.Excel, C1.Win.C1FlexGrid.FileFlags.AsDisplayed)

                ' Later calls to speichern reuse this name without asking; abbruch records whether
                ' the dialog was confirmed (False) or cancelled (True).
                Dateiname = SaveFileDialog1.FileName
                Me.Text = "Leasing - Kurzform " & Programmname & "     " & Dateiname
                TTs.Text = Dateiname : datenänderung = False : abbruch = False
            Else
                abbruch = True
            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub speichern()
        Try
            ' With a known file name, the file is overwritten silently; with none, this falls
            ' through to the dialog in speichernunter, and datenänderung stays set if that dialog
            ' is cancelled.
            If Dateiname <> "" Then
                Eingabedaten() : SaveFileDialog1.FileName = Dateiname
                EG.SaveGrid(SaveFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.Excel, C1.Win.C1FlexGrid.FileFlags.AsDisplayed)
                ' Cleared only after SaveGrid returns; if it throws, the Catch leaves the flag
                ' set, which FormClosing uses to keep the form open.
                datenänderung = False
            Else
                SaveFileDialog1.FileName = "" : speichernunter()

            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub Eingabedaten()
        Try
            ' Each input has a fixed cell in column 2: rows 1–7 hold AK, Sz, Leasingrate, Combo2
            ' index, Ratenzahl, restwert and Combo1 index, and row 10 holds the note. öffnen reads
            ' exactly these cells back, so both must change together.
            EG.Item(1, 2) = AK.Value
            EG.Item(2, 2) = Sz.Value
            EG.Item(3, 2) = Leasingrate.Value
            EG.Item(4, 2) = Combo2.SelectedIndex
            EG.Item(5, 2) = Ratenzahl.Value
            EG.Item(6, 2) = restwert.Value
            EG.Item(7, 2) = Combo1.SelectedIndex
            EG.Item(10, 2) = Notiz.Value
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub ausblenden()
        Try
            ' Called after any input change, on open and on clear, so results and print/PDF/Excel
            ' output from earlier inputs cannot be used until they are produced again.
            ErgBox.Visible = False : ErgBox2.Visible = False
            p.Enabled = False : DruckenToolStripMenuItem.Enabled = False
            PDF_Export.Enabled = False : ToolStripExcel.Enabled = False
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub öffnen()

        Try
            ' KeyPreview is forced on because the dialog may be opened while page 1 has turned it
            ' off; it is set again after the Try so that an exception does not leave it off.
            KeyPreview = True

            OpenFileDialog1.Filter = "(*.LRK)|*.LRK"

            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Prüfen, ob Datei zulässigen Typ hat 
                Dim s
                s = OpenFileDialog1.FileName
                ' Takes the last four characters; for "C:\a\x.lrk" (length 10), Mid(s, 7, 4) gives
                ' ".lrk", which UCase turns into ".LRK" and accepts.
                s = Mid(s, Len(s) - 3, 4)
                ' A rejected file stops here with a salmon-coloured status line, and the current
                ' inputs and file name stay as they were.
                If UCase(s) <> ".LRK" Then TTs.Text = "Kein zulässiger Dateityp. Nur Dateien mit der Endung .LRK sind zulässig." : TTs.BackColor = Color.FromArgb(255, 160, 122) : Exit Sub
                TTs.BackColor = Color.Empty
                EG.LoadGrid(OpenFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.Excel, C1.Win.C1FlexGrid.FileFlags.AsDisplayed)
                ' The file name and title are set before the cells are read; if a later conversion
                ' throws, the remaining controls keep their old values and the error appears in
                ' TTs.
                Dateiname = OpenFileDialog1.FileName
                Me.Text = "Leasing - Kurzform " & Programmname & "     " & Dateiname
                TTs.Text = Dateiname
                TabA.SelectedIndex = 0
                AK.Value = EG.Item(1, 2)
                Sz.Value = EG.Item(2, 2)
                Leasingrate.Value = EG.Item(3, 2)
                ' CByte accepts only 0–255; a non-numeric or larger cell value raises an
                ' exception, which is caught below.
                Combo2.SelectedIndex = CByte(EG.Item(4, 2))
                Ratenzahl.Value = EG.Item(5, 2)
                restwert.Value = EG.Item(6, 2)
                Combo1.SelectedIndex = CByte(EG.Item(7, 2))
                Notiz.Value = EG.Item(10, 2)
                ' Reset after loading because the control assignments above must not count as user
                ' edits.
                datenänderung = False
                ' Page 1 shows image 0 when a note exists and no image (-1) otherwise, the same
                ' rule Notiz_lostfocus applies.
                If Notiz.Text <> "" Then TabA.TabPages(1).ImageIndex = 0 Else TabA.TabPages(1).ImageIndex = -1

            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
        KeyPreview = True

    End Sub

    Private Sub leeren()
        Try
            ' Focus is moved off the input fields first so that their leave handlers run before
            ' the values are reset.
            EG.Focus()
            TabA.SelectedIndex = 0
            ausblenden()

            Me.Text = "Leasing - Kurzform " & Programmname
            datenänderung = False
            Dateiname = ""
            AK.Value = 0
            Sz.Value = 0
            Leasingrate.Value = 0
            Combo2.SelectedIndex = 0
            Ratenzahl.Value = 0
            restwert.Value = 0
            ' The default for Combo1 comes from cell (1,1) of fgVW, not from a fixed 0.
            Combo1.SelectedIndex = fgVW.Item(1, 1)
            Notiz.Value = ""
            TabA.TabPages(1).ImageIndex = -1
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub SpeichernUnterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        TabA.Focus()
        ' Saves to the current file and opens the dialog only when there is no file name yet;
        ' TabA.Focus commits the field being edited first.
        speichern()
    End Sub
    Private Sub SpeichernUnterToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem1.Click
        speichernunter()
    End Sub
    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        öffnen() : ausblenden()
    End Sub

    Private Sub Ratensparen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Cursor = Cursors.Default
            Me.HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\Leasingrechner.chm"
            ausblenden() : Me.KeyPreview = True
            ' leeren below overwrites this index with the value from fgVW.
            Combo1.SelectedIndex = 0
            leeren()
            ToolTip1.SetToolTip(AK, "Der Anschaffungswert des Leasinggegenstandes = Der Betrag, den Sie bei Kauf (statt Leasing) zahlen müssten.")
            ToolTip1.SetToolTip(Sz, "Sonderzahlung. Ein Betrag, der zum Zeitpunkt der Anschaffung zusätzlich zu den Leasingraten einmalig gezahlt werden muss.")
            ToolTip1.SetToolTip(Leasingrate, "Der laufende, monatlich zu entrichtende Leasingbetrag.")
            ToolTip1.SetToolTip(Ratenzahl, "Anzahl der insgesamt zu entrichtenden, laufenden Leasingraten.")
            ToolTip1.SetToolTip(Combo2, "Nachschüssig: Erste Leasingrate wird einen Monat nach Leasingbeginn gezahlt." & Chr(13) & "Vorschüssig: Die erste Leasingrate wird sofort zum Zeitpunkt des Leasingbeginns gezahlt.")
            ToolTip1.SetToolTip(restwert, "Restwert: Der Preis, der bei Ablauf des Leasingvertrages für die Übernahme des Leasinggegenstandes zu zahlen ist." & Chr(13) & "Sieht der Leasungvertrag keine Übernahme vor, so ist der Betrag einzutragen, der für einen Gegenstand bei gleichem Alter und Zustand auf dem Markt zu bezahlen wäre.")

            ' Cell (12,1) of fgVW selects the tooltip mode: empty or 0 means slow, long tooltips
            ' (32 s); 1 means quick, short ones (5 s); 2 turns them off. Any other value leaves
            ' ToolTip1 as configured.
            If CStr(fgVW.Item(12, 1)) = "" Then
                ToolTip1.Active = True
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 32000 ' Zeit, nach der die Info wieder verschwindet: 32 Sekunden
                ToolTip1.InitialDelay = 500 ' 0,5 Sekunden
                ToolTip1.ReshowDelay = 100 ' 0,1 Sekunden 
            ElseIf fgVW.Item(12, 1) = 0 Then
                ToolTip1.Active = True
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 32000 ' Zeit, nach der die Info wieder verschwindet: 32 Sekunden
                ToolTip1.InitialDelay = 500 ' 0,5 Sekunden
                ToolTip1.ReshowDelay = 100 ' 0,1 Sekunden 
            ElseIf fgVW.Item(12, 1) = 1 Then
                ToolTip1.Active = True
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 5000 ' Zeit, nach der die Info wieder verschwindet: 5 Sekunden
                ToolTip1.InitialDelay = 50 ' rasch anzeigen 
                ToolTip1.ReshowDelay = 100 ' 0,1 Sekunden 
            ElseIf fgVW.Item(12, 1) = 2 Then
                ToolTip1.Active = False
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 0
                ToolTip1.InitialDelay = 0
                ToolTip1.ReshowDelay = 0
            End If

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub Notiz_lostfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Notiz.LostFocus
        Try
            ' Also called after editing the note, so the page icon matches whether text is
            ' present.
            If Notiz.Text <> "" Then TabA.TabPages(1).ImageIndex = 0 Else TabA.TabPages(1).ImageIndex = -1
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub zahl(ByRef inhalt As String, ByVal e As String)
        ' Character code 8 removes the last character and any other character is appended; for
        ' inhalt "12", Chr(8) gives "1" and "5" gives "125".
        If Asc(e) = 8 Then
            If Len(inhalt) > 0 Then inhalt = inhalt.Substring(0, Len(inhalt) - 1) ' Letztes Zeichen löschen
        Else
            inhalt = inhalt & e
        End If

    End Sub
    Private Sub Form1_Keydown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Us Taste wie VK_TAB behandeln
        If e.KeyCode = Keys.Enter Then
            ' With KeyPreview on, Enter moves focus like Tab, and marking it handled stops the
            ' control from processing it as well.
            ProcessTabKey(True)
            e.Handled = True
        End If
    End Sub

    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Änderungscheck() : Me.Close()
    End Sub

    Private Sub Berechnen_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub iteration()

    End Sub
End Class
