Partial Public Class Prämie_Todesfallversicherung
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set False after a load, a reset, or a declined or completed save prompt. Änderungscheck asks
    ''' only while it is True.
    ''' </summary>
    Dim datenänderung As Boolean

    Friend WithEvents combo6neu As System.Windows.Forms.ComboBox
    Friend WithEvents Anpassungb As C1.Win.C1Input.C1TextBox
    Friend WithEvents combo3b As System.Windows.Forms.ComboBox

#Region "Öffnen und Leeren"

    Private Sub öffnen()

        ' Benutzt um Datei zu öffnen
        EG.Focus()

        Try

            ' With KeyPreview on, Form1_Keydown sees Enter before the focused control does.
            Me.KeyPreview = True
            OpenFileDialog1.Filter = "(*.L5R)|*.L5R"
            Dim Endung
            Dim test As String = ".L5R"

            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                Endung = OpenFileDialog1.FileName
                ' Keeps the last four characters of the chosen path. For example,
                ' "C:\Daten\Plan.L5R" has 17 characters, so Mid starts at 14 and yields ".L5R".
                ' Any other ending is rejected before the grid is touched.
                Endung = Mid(Endung, Len(Endung) - 3, 4)
                ' The comparison is against ".L5R" in any letter case.
                If UCase(Endung) <> test Then

                    TTs.Text = "Kein zulässiger Dateityp. Nur Dateien mit der Endung " & test & "sind zulässig."
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    Exit Sub
                Else
                    TTs.BackColor = System.Drawing.Color.Empty
                    EG.LoadGrid(OpenFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.Excel, C1.Win.C1FlexGrid.FileFlags.AsDisplayed)
                    ' Until every field is read, a save may overwrite neither the old nor the new file.
                    Dateiname = ""
                    ' Everything below reads column 2 of a fixed row per field, so these row
                    ' numbers are the file layout. Moving a row breaks files saved with the old
                    ' layout. Rows 8, 51, 57 to 59, 63, 66 and 67 are not read here.
                    combo1.SelectedIndex = CByte(EG.Item(1, 2)) 'Geschlecht VP
                    Gebdatum1.Value = EG.Item(2, 2) 'Geburtstag Versicherungsnehmer
                    Namen.Value = EG.Item(3, 2) 'Vorname Versicherungsnehmer
                    check1.Checked = EG.Item(4, 2) 'Raucher
                    combo3.SelectedIndex = CByte(EG.Item(5, 2)) 'Geschlecht II
                    Gebdatum2.Value = EG.Item(6, 2) 'Geburtstag II
                    Namen2.Value = EG.Item(7, 2) 'Name II
                    Anpassung.Value = EG.Item(9, 2) 'Faktor Sterbetafel
                    combo6.SelectedIndex = CByte(EG.Item(10, 2)) 'Alterssystem
                    Stichtag.Value = EG.Item(11, 2) 'Stichtag
                    Zins.Value = EG.Item(12, 2) 'Zins
                    ' A bad or missing period entry does not abort the load. It falls back to
                    ' index 2, the same default that leeren sets.
                    Try
                        combo5.SelectedIndex = CByte(EG.Item(13, 2)) 'Periode
                    Catch
                        combo5.SelectedIndex = 2 'Periode
                    End Try
                    Datum1.Value = EG.Item(14, 2) 'Beginn
                    combo2.SelectedIndex = CByte(EG.Item(15, 2)) 'Fälligkeit
                    Betrag.Value = EG.Item(16, 2) 'Betrag
                    check2.Checked = EG.Item(17, 2) 'Dynamik
                    check3.Checked = EG.Item(18, 2) 'Steigerung
                    check4.Checked = EG.Item(19, 2) 'Start Steigerung
                    Mindestdatum.Value = EG.Item(20, 2) 'Mindestdatum
                    Höchstdatum.Value = EG.Item(21, 2) 'Höchstdatum
                    Anzahl.Value = EG.Item(22, 2) 'Anzahl
                    Delta.Value = EG.Item(23, 2) 'Delta
                    Delta2.Value = EG.Item(24, 2) 'Delta2
                    DynAnz.Value = EG.Item(25, 2) 'DynAnz
                    check7.Checked = EG.Item(26, 2) 'Freie Dynamik
                    check6.Checked = EG.Item(27, 2) 'Sparrate geben
                    check5.Checked = EG.Item(28, 2) 'Sparrate vorgeben
                    Maxsparrate.Value = EG.Item(29, 2) 'Maxsparrate
                    Minsparrate.Value = EG.Item(30, 2) 'Minsparrate
                    Notiz.Text = EG.Item(31, 2) 'Notiz 1
                    Combo10.SelectedIndex = CByte(EG.Item(32, 2)) 'Combo10
                    Anpassung2.Value = EG.Item(33, 2) 'Anpassung2
                    combo6b.SelectedIndex = CByte(EG.Item(34, 2)) 'Combo 6b
                    check8.Checked = EG.Item(35, 2) 'Lebenslänglich max
                    combo1b.SelectedIndex = CByte(EG.Item(36, 2)) 'combo1b
                    ALa.Value = EG.Item(37, 2) 'AL ja/Nein
                    check1b.Checked = EG.Item(38, 2) 'AL Raucher
                    combo3b.SelectedIndex = CByte(EG.Item(39, 2)) 'AL Geschlecht
                    ALb.Value = EG.Item(40, 2) 'AL Jahre
                    Anpassungb.Value = EG.Item(41, 2) 'Anpassung 3
                    Anpassung2b.Value = EG.Item(42, 2) 'Anpassung 2
                    combo6neu.SelectedIndex = CByte(EG.Item(43, 2)) 'Combo 6 neu
                    combo6bneu.SelectedIndex = CByte(EG.Item(44, 2)) 'Combo6b neu
                    zinsb.Value = EG.Item(45, 2) 'Zins neu
                    ' Same fallback as the first period field. Index 2 matches the default for
                    ' combo5b in leeren.
                    Try
                        combo5b.SelectedIndex = CByte(EG.Item(46, 2)) 'Periode neu
                    Catch
                        combo5b.SelectedIndex = 2 'Periode neu
                    End Try
                    Betragb.Value = EG.Item(47, 2) 'Betrag neu
                    combo2b.SelectedIndex = CByte(EG.Item(48, 2)) 'Fälligkeit neu
                    comboV.SelectedIndex = CByte(EG.Item(49, 2)) 'Todesfallversicherung
                    check2b.Checked = EG.Item(50, 2) 'Dynamik neu
                    MinJahre.Value = EG.Item(52, 2) 'Mindestlaufzeit
                    MaxJahre.Value = EG.Item(53, 2) 'Höchstlaufzeit
                    Notizb.Text = EG.Item(54, 2) 'Notiz 2
                    Aufschubjahre.Value = EG.Item(55, 2) 'Aufschubjahre
                    GebJahr.Value = EG.Item(56, 2) 'Geburtsjahr
                    P_Datum1.Value = EG.Item(60, 2) 'Prämienbeginn
                    A_Kosten.Value = EG.Item(61, 2) 'Prämienkosten 1 Anfang
                    B_Kosten.Value = EG.Item(62, 2) 'Prämienkosten 1 Laufend
                    D1_Kosten.Value = EG.Item(64, 2) 'Prämie klassisches Produkt
                    Combo7.SelectedIndex = CByte(EG.Item(65, 2)) 'Prämie klassisches Produkt
                    Combo7b.SelectedIndex = CByte(EG.Item(68, 2)) 'Prämie klassisches Produkt
                    A_Kostenb.Value = EG.Item(69, 2) 'Prämienkosten 1 Anfang neu
                    B_Kostenb.Value = EG.Item(70, 2) 'Prämienkosten 1 Laufend neu
                    D1_Kostenb.Value = EG.Item(71, 2) 'Prämie klassisches Produkt neu
                    ' Runs only after every field is filled, so it sees the complete loaded set,
                    ' in the same order as in leeren.
                    Monatsende_Überprüfen()

                End If
                ' Reached only when the extension check passed and every field loaded without an
                ' exception, so a freshly opened file counts as unchanged.
                datenänderung = False

                Dateiname = OpenFileDialog1.FileName
                ' The title shows the tool and program name, then the open file path after a
                ' gap of spaces.
                Me.Text = toolname & Programmname & "     " & Dateiname
                TTs.Text = Dateiname
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try

        Me.KeyPreview = True

    End Sub

    ''' <summary>
    ''' Resets every input to its default and clears the file name and the title suffix. Results are
    ''' hidden first because they no longer match the inputs.
    ''' </summary>
    Private Sub leeren()
        ' Benutzt um Eingaben auf Default-Werte zurückzusetzen
        Try
            EG.Focus()
            Ausblenden()
            Me.Text = toolname & Programmname
            datenänderung = False
            Dateiname = ""
            combo1.SelectedIndex = 0 'Geschlecht VP
            Gebdatum1.Value = Today() 'Geburtstag Versicherungsnehmer
            Namen.Value = "" 'Vorname Versicherungsnehmer
            check1.Checked = False 'Raucher
            combo3.SelectedIndex = 0 'Geschlecht II
            Gebdatum2.Value = Today() 'Geburtstag II
            Namen2.Value = "" 'Name II
            Anpassung.Value = 100 'Faktor Sterbetafel
            Anpassung2.Value = 100 'Faktor Sterbetafel
            combo6.SelectedIndex = 0
            combo6b.SelectedIndex = 0
            Stichtag.Value = Today() 'Stichtag
            Zins.Value = 5.5 'Zins
            combo5.SelectedIndex = 2 'Periode
            Datum1.Value = Today() 'Beginn
            combo2.SelectedIndex = 0 'Fälligkeit
            Betrag.Value = 0 'Betrag
            check2.Checked = False 'Dynamik
            check3.Checked = False 'Steigerung
            check4.Checked = False 'Start Steigerung
            Mindestdatum.Value = Today() 'Mindestdatum
            Höchstdatum.Value = Today() 'Höchstdatum
            ' Anzahl starts at 12, while every other count and amount starts at 0.
            Anzahl.Value = 12 'Anzahl
            Delta.Value = 0 'Delta
            Delta2.Value = 0 'Delta2
            DynAnz.Value = 0 'DynAnz
            check7.Checked = False 'Freie Dynamik
            check6.Checked = False 'Sparrate geben
            check5.Checked = False 'Sparrate vorgeben
            Maxsparrate.Value = 0 'Maxsparrate
            Minsparrate.Value = 0 'Minsparrate
            Combo10.SelectedIndex = 0 'Combo10
            check8.Checked = False 'Lebenslänglich
            ' Both notes start with the text "Notiz:" rather than empty.
            Notiz.Text = "Notiz:" 'Notiz
            combo1b.SelectedIndex = 0 'combo1b
            ALa.Value = 0 'AL ja/Nein
            check1b.Checked = False 'AL Raucher
            combo3b.SelectedIndex = 0 'AL Geschlecht
            ALb.Value = 0 'AL Jahre
            Anpassungb.Value = 100 'Anpassung 2
            Anpassung2b.Value = 100 'Anpassung 3
            combo6neu.SelectedIndex = 0 'Combo 6 neu
            combo6bneu.SelectedIndex = 0 'Combo6b neu
            zinsb.Value = 10 'Zins_neu
            combo5b.SelectedIndex = 2 'Periode_neu
            Betragb.Value = 0 'Betrag neu
            combo2b.SelectedIndex = 0 'Fälligkeit neu
            comboV.SelectedIndex = 0 'Todesfallversicherung
            check2b.Checked = False 'Dynamik neu
            check3b.Checked = False 'Dyn 
            MinJahre.Value = 0 'Mindestlaufzeit
            MaxJahre.Value = 0 'Höchstlaufzeit
            Notizb.Text = "Notiz:" 'Notiz
            Aufschubjahre.Value = 0 'Aufschubjahre
            GebJahr.Value = 0 'Geburtsjahr
            P_Datum1.Value = Today() 'Prämienbeginn
            A_Kosten.Value = 0 'Prämienkosten 1 Anfang
            B_Kosten.Value = 0 'Prämienkosten 1 Laufend
            D1_Kosten.Value = 0 'Prämie klassisches Produkt
            Combo7.SelectedIndex = 0 'Prämie klassisches Produkt
            Combo7b.SelectedIndex = 0 'Prämie klassisches Produkt
            A_Kostenb.Value = 0 'Prämienkosten 1 Anfang neu
            B_Kostenb.Value = 0 'Prämienkosten 1 Laufend neu
            D1_Kostenb.Value = 0 'Prämie klassisches Produkt neu
            TTs.BackColor = System.Drawing.Color.Empty
            TTs.Text = ""
            Monatsende_Überprüfen()
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Hides both result boxes and disables every output command, so nothing can be printed or
    ''' exported until einblenden runs again.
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
    ''' The exact reverse of Ausblenden. The two lists of controls must be kept in step.
    ''' </summary>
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

    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click
        ' Benutzt um zu speichern
        EG.Focus()
        speichern()
    End Sub

    Private Sub SpeichernUnterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        ' Benutzt um zu speichern
        EG.Focus()
        speichern()
    End Sub

    Private Sub SpeichernUnterToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem1.Click
        ' Benutzt um zu speichern
        EG.Focus()
        speichernunter()
    End Sub

    ''' <summary>
    ''' Results are hidden even when the dialog was cancelled or the load failed, so no output can
    ''' be produced from results that belong to earlier inputs.
    ''' </summary>
    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        ' Benutzt um Datei zu öffnen
        Änderungscheck()
        If datenänderung = True Then Exit Sub
        öffnen()
        Ausblenden()
    End Sub

    ''' <summary>
    ''' The save prompt comes before the reset, so unsaved edits can still be kept before leeren
    ''' overwrites every field.
    ''' </summary>
    Private Sub NeuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuToolStripMenuItem.Click
        ' Benutzt um neue Datei zu erstellen

        Änderungscheck()
        If datenänderung = True Then Exit Sub
        leeren()
    End Sub

    ''' <summary>
    ''' Asks only while datenänderung is True. Answering No discards the flag, so later checks stay
    ''' silent until the next change.
    ''' </summary>
    Private Sub Änderungscheck()
        Try
            ToolStrip1.Focus()
            If datenänderung = True Then
                Dim benutzer As Object = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & vbCr & "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & vbCr + vbCr + _
                            "Möchten Sie nun speichern ?", MsgBoxStyle.YesNo, "Speichern")

                If benutzer = MsgBoxResult.No Then
                    datenänderung = False
                    Exit Sub
                ElseIf benutzer = MsgBoxResult.Yes Then
                    speichern()
                    ' A cancelled or failed Save As leaves Dateiname empty. Then datenänderung stays
                    ' True, so the next check asks again.
                    If Dateiname = "" Then
                        Exit Sub
                    Else
                        datenänderung = False
                    End If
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
    ''' Home followed by Shift+End selects the whole line of the focused field, so Cut always takes
    ''' the full line and not the user's own selection.
    ''' </summary>
    Private Sub AusschneidenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AusschneidenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(X)")
    End Sub

    ''' <summary>
    ''' Copy likewise takes the whole line of the focused field.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(C)")
    End Sub

    ''' <summary>
    ''' The whole line is selected first, so pasting replaces it instead of inserting at the cursor.
    ''' </summary>
    Private Sub EinfügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EinfügenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(V)")
    End Sub

    ''' <summary>
    ''' Help is reached by sending F1 to the focused control, so the help shown depends on which
    ''' control has focus.
    ''' </summary>
    Private Sub HilfeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HilfeToolStripMenuItem.Click
        ' Benutzt um Hilfedatei anzuzeigen
        My.Computer.Keyboard.SendKeys("{F1}", True)
    End Sub

#End Region

#Region "Events"

    ''' <summary>
    ''' Enter behaves like Tab and moves focus to the next control. This depends on KeyPreview being
    ''' True.
    ''' </summary>
    Private Sub Form1_Keydown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ProcessTabKey(True)
            ' Marking the key handled keeps the focused control from also processing Enter.
            e.Handled = True
        End If
    End Sub

#End Region

End Class
