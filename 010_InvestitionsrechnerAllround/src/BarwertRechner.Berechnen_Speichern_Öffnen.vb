Imports C1.Win.C1FlexGrid
Imports System.Drawing.Printing


Partial Public Class BarwertRechner
    Inherits System.Windows.Forms.Form

    Private Sub tabA_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabA.Click

        Try
            If TabA.SelectedIndex = 0 Then
                fgB.Select(0, 0, 0, 0)
            ElseIf TabA.SelectedIndex = 1 Then
                fgGewSt.Select(0, 0, 0, 0)
                fgEst.Select(0, 0, 0, 0)
                fgKöst.Select(0, 0, 0, 0)
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub Datencheck()

        fehler = False
        TTs.BackColor = Color.White

        ' The check runs only for the first mode of Barwert_Abfrage. For the other modes fehler
        ' stays False.
        If Barwert_Abfrage.rb1.Checked = True Then
            j = 0

            ' Stops at the first row that has column 7 set and a nonzero amount in column 3, so j
            ' stays 0 only when no row qualifies. After leeren every row has column 7 True and
            ' amount 0, so a cleared sheet fails this check.
            For i = 1 To fgB.Rows.Count - 1
                If fgB.Item(i, 7) = True And fgB.Item(i, 3) <> 0 Then
                    j = j + 1
                    TTs.Text = ""
                    Exit Sub
                End If
            Next

            If j = 0 Then
                fehler = True
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = ("Es gibt keine Zahlungsvorgänge. Es kann daher kein Barwert berechnet werden !")
                Me.Cursor = Cursors.Default
                ausblenden()

            End If
        End If
    End Sub

    Private Sub Berechnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Berechnen.Click

        Try
            fehler = False

            TabA.Focus()
            TabA.SelectedIndex = 0
            fgGewSt.Select(0, 0, 0, 0)
            fgEst.Select(0, 0, 0, 0)
            fgKöst.Select(0, 0, 0, 0)

            Barwert_Abfrage.ShowDialog()
            If abbrech = True Then
                Exit Sub
            End If

            ' If the first row's column 1 holds no date, the calculation ends without a message.
            If IsDate(fgB.Item(1, 1)) = False Then
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor

            ' The mode chosen in Barwert_Abfrage decides which result grid is shown. fgEff and
            ' fgGuV share position 8,19, and the unused one is moved to 10000,10000, outside the
            ' visible area.
            If Barwert_Abfrage.rb1.Checked = True Then
                Datencheck()

                If fehler = True Then
                    Exit Sub
                End If
                Me.GroupBox3.Visible = False
                fgEff.Location = New Point(8, 19)
                fgGuV.Location = New Point(10000, 10000)

                Barwert_vor_Steuern()
                If fehler = True Then
                    Exit Sub
                End If

                Anzeig_Barwert_Tableau()

                fgEff.Select(0, 0, 0, 0)
                fgB.Select(0, 0, 0, 0)

            ElseIf Barwert_Abfrage.rb2.Checked = True Then
                Me.GroupBox3.Visible = False
                datencheck_Steuern()

                If datenok = False Then
                    Exit Sub
                End If

                GuV_berechnen()
                If fehler = True Then
                    Exit Sub
                End If

                fgEff.Location = New Point(10000, 10000)
                fgGuV.Location = New Point(8, 19)

                fgGuV.Select(0, 0, 0, 0)
                fgB.Select(0, 0, 0, 0)
            ElseIf Barwert_Abfrage.rb3.Checked = True Then

                datencheck_Steuern()

                If datenok = False Then
                    Exit Sub
                End If

                fgEff.Location = New Point(8, 19)
                fgGuV.Location = New Point(10000, 10000)

                GuV_berechnen()
                If fehler = True Then
                    Exit Sub
                End If

                ' Mode three shows fgEff together with GroupBox3. The other modes hide the group.
                Me.GroupBox3.Visible = True
                fgEff.Select(0, 0, 0, 0)
                fgB.Select(0, 0, 0, 0)
            End If


            Me.Cursor = Cursors.Default

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message

        End Try


    End Sub
    Private Sub speichern()
        Dim Feldname_dateinpfad_Notiz As String
        Dim Feldname_dateinpfad_GuV As String
        Dim Feldname_dateinpfad_GewSt As String
        Dim Feldname_dateinpfad_EST As String
        Dim Feldname_dateinpfad_KöSt As String

        Dim Datei_Dir As String
        Dim Dateiname_1 As String

        Try

            ' Without a file name, the save goes through the dialog in speichernunter.
            If Dateiname <> "" Then
                ' Copies the option buttons and Combo2 into EG before EG is saved, so öffnen can
                ' restore them from EG rows 1 to 5.
                Eingabedaten()

                SaveFileDialog1.FileName = Dateiname

                fgB.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)

                datenänderung = False

                Datei_Dir = IO.Path.GetDirectoryName(SaveFileDialog1.FileName)
                Dateiname_1 = IO.Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName)

                ' The tax grids and EG are saved as separate files next to the main file, each
                ' named by a prefix plus the main file's base name. öffnen rebuilds the same
                ' names, so any change to a prefix must be made in speichern, speichernunter and
                ' öffnen together.
                Feldname_dateinpfad_GewSt = Datei_Dir & "\InVR_GewStF_" & Dateiname_1
                Feldname_dateinpfad_EST = Datei_Dir & "\InvR_EstF_" & Dateiname_1
                Feldname_dateinpfad_KöSt = Datei_Dir & "\InvR_KöstF_" & Dateiname_1
                Feldname_dateinpfad_GuV = Datei_Dir & "\InvR_EG_" & Dateiname_1

                fgGewSt.SaveGrid(Feldname_dateinpfad_GewSt, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                fgEst.SaveGrid(Feldname_dateinpfad_EST, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                fgKöst.SaveGrid(Feldname_dateinpfad_KöSt, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                EG.SaveGrid(Feldname_dateinpfad_GuV, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)

                Feldname_dateinpfad_Notiz = Datei_Dir & "\Investitionsrechner_Notiz_" & Dateiname_1
                ' The note is stored as a single record in a random-access file and is read back
                ' with FileGetObject in öffnen. File number 1 must not already be open, or
                ' FileOpen throws.
                FileOpen(1, Feldname_dateinpfad_Notiz, OpenMode.Random)
                Try
                    FilePutObject(1, Notiz.Text, 1)
                Finally
                    FileClose(1)
                End Try
            Else
                SaveFileDialog1.FileName = ""
                speichernunter()

            End If


        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message

        End Try
    End Sub

    Private Sub speichernunter()
        Dim Feldname_dateinpfad_Notiz As String
        Dim Feldname_dateinpfad_GuV As String
        Dim Feldname_dateinpfad_GewSt As String
        Dim Feldname_dateinpfad_EST As String
        Dim Feldname_dateinpfad_KöSt As String

        Dim Datei_Dir As String
        Dim Dateiname_1 As String

        Try

            Eingabedaten()

            SaveFileDialog1.Filter = "(*.BWR)|*.BWR"

            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

                fgB.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)

                Dateiname = SaveFileDialog1.FileName

                Me.Text = "Investitionsrechner " & Programmname & "     " & Dateiname

                TTs.Text = Dateiname

                datenänderung = False
                abbruch = False

                Datei_Dir = IO.Path.GetDirectoryName(SaveFileDialog1.FileName)
                Dateiname_1 = IO.Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName)

                Feldname_dateinpfad_GewSt = Datei_Dir & "\InVR_GewStF_" & Dateiname_1
                Feldname_dateinpfad_EST = Datei_Dir & "\InvR_EstF_" & Dateiname_1
                Feldname_dateinpfad_KöSt = Datei_Dir & "\InvR_KöstF_" & Dateiname_1
                Feldname_dateinpfad_GuV = Datei_Dir & "\InvR_EG_" & Dateiname_1

                fgGewSt.SaveGrid(Feldname_dateinpfad_GewSt, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                fgEst.SaveGrid(Feldname_dateinpfad_EST, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                fgKöst.SaveGrid(Feldname_dateinpfad_KöSt, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                EG.SaveGrid(Feldname_dateinpfad_GuV, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)

                Feldname_dateinpfad_Notiz = Datei_Dir & "\Investitionsrechner_Notiz_" & Dateiname_1
                FileOpen(1, Feldname_dateinpfad_Notiz, OpenMode.Random)
                Try
                    FilePutObject(1, Notiz.Text, 1)
                Finally
                    FileClose(1)
                End Try

            Else
                ' Cancelling the dialog leaves Dateiname and the files unchanged and sets abbruch.
                abbruch = True
            End If


        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message

        End Try

    End Sub

    Private Sub öffnen()
        Dim Feldname_dateinpfad_GewSt As String
        Dim Feldname_dateinpfad_EST As String
        Dim Feldname_dateinpfad_KöSt As String
        Dim Feldname_dateinpfad_GuV As String
        Dim Feldname_dateinpfad_Notiz As String

        Dim Datei_Dir As String
        Dim Dateiname_1 As String
        Dim A

        Try
            KeyPreview = True

            OpenFileDialog1.Filter = "(*.BWR)|*.BWR"

            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

                A = OpenFileDialog1.FileName
                ' Takes the last four characters of the path. The comparison with ".BWR" ignores
                ' the extension's letter case.
                A = UCase(Mid(A, Len(A) - 3, 4))

                If A <> ".BWR" Then
                    TTs.Text = "Kein zulässiger Dateityp. Nur Dateien mit der Endung .BWR sind zulässig."
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    Exit Sub
                Else
                    TTs.BackColor = Color.Empty


                End If

                fgB.LoadGrid(OpenFileDialog1.FileName, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)

                Dateiname = OpenFileDialog1.FileName
                Me.Text = "Investitionsrechner " & Programmname & "     " & Dateiname
                TTs.Text = Dateiname
                ' A freshly opened file counts as unchanged.
                datenänderung = False

                datenänderung = False

                Datei_Dir = IO.Path.GetDirectoryName(OpenFileDialog1.FileName)
                Dateiname_1 = IO.Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)

                Feldname_dateinpfad_GewSt = Datei_Dir & "\InVR_GewStF_" & Dateiname_1
                Feldname_dateinpfad_EST = Datei_Dir & "\InvR_EstF_" & Dateiname_1
                Feldname_dateinpfad_KöSt = Datei_Dir & "\InvR_KöstF_" & Dateiname_1
                Feldname_dateinpfad_GuV = Datei_Dir & "\InvR_EG_" & Dateiname_1

                ' If any of these loads throws, the outer handler ends öffnen. At that point fgB,
                ' Dateiname and the title already refer to the new file, while the remaining
                ' grids, the options and the note keep their previous state.
                fgGewSt.LoadGrid(Feldname_dateinpfad_GewSt, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                fgEst.LoadGrid(Feldname_dateinpfad_EST, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                fgKöst.LoadGrid(Feldname_dateinpfad_KöSt, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                EG.LoadGrid(Feldname_dateinpfad_GuV, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)

                ' A missing or unreadable note file is skipped, and Notiz keeps the text it had
                ' before opening.
                Try
                    Feldname_dateinpfad_Notiz = Datei_Dir & "\Investitionsrechner_Notiz_" & Dateiname_1
                    FileOpen(1, Feldname_dateinpfad_Notiz, OpenMode.Random)
                    FileGetObject(1, Notiz.Value, 1)
                    FileClose(1)
                Catch
                    FileClose(1)
                End Try

                ' These rows were filled by Eingabedaten before saving, so they can only be read
                ' after EG.LoadGrid.
                rb1.Checked = CBool(EG(1, 2))
                rb2.Checked = CBool(EG(2, 2))
                rb3.Checked = CBool(EG(3, 2))
                rb4.Checked = CBool(EG(4, 2))

                Combo2.SelectedIndex = IIf(CBool(EG(5, 2)), 1, 0)

                ' Tab 1 shows image 0 only while the note holds text. leeren and Notiz_lostfocus
                ' follow the same rule.
                If Notiz.Text <> "" Then
                    TabA.TabPages(1).ImageIndex = 0
                Else
                    TabA.TabPages(1).ImageIndex = -1
                End If

                TabA.SelectedIndex = 0
                ausblenden()
            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message

        End Try

        KeyPreview = True

    End Sub

    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButtonSpeichern.Click

        TabA.Focus()
        TabA.SelectedIndex = 0
        fgB.Focus()

        speichern()

    End Sub

    Private Sub SpeichernUnterToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SpeichernUnterToolStripMenuItem.Click

        TabA.Focus()
        TabA.SelectedIndex = 0
        fgB.Focus()

        speichern()

    End Sub

    Private Sub SpeichernUnterToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SpeichernUnterToolStripMenuItem1.Click

        speichernunter()
    End Sub

    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ÖffnenToolStripMenuItem.Click

        öffnen()
        ausblenden()
    End Sub
    Private Sub NeuToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NeuToolStripMenuItem.Click

        Änderungscheck()
        leeren()
        ausblenden()
    End Sub

    Private Sub leeren()
        Dim row As Integer
        Try
            TabA.SelectedIndex = 0
            Me.Text = "Investitionsrechner " & Programmname
            datenänderung = False
            ' An empty Dateiname makes the next speichern ask for a file name.
            Dateiname = ""

            fgB.Focus()

            For row = 1 To fgB.Rows.Count - 1
                fgB.Item(row, 1) = ""
                fgB.Item(row, 2) = ""
                ' Defaults for each row: amount 0, column 5 = 1, column 7 True, column 8 = 100.
                fgB.Item(row, 3) = 0
                fgB.Item(row, 4) = ""
                fgB.Item(row, 5) = 1
                fgB.Item(row, 6) = 0
                fgB.Item(row, 7) = True
                fgB.Item(row, 8) = 100
            Next

            Notiz.Value = ""
            rb2.Checked = True

            fgGewSt.Item(1, 1) = 2008
            fgGewSt.Item(1, 2) = 400
            fgGewSt.Item(1, 3) = 24500

            fgKöst.Item(1, 1) = 2008
            fgKöst.Item(1, 2) = 15
            fgKöst.Item(1, 3) = 5.5

            fgEst.Item(1, 1) = 2008
            fgEst.Item(1, 2) = 100000
            fgEst.Item(1, 3) = 0
            fgEst.Item(1, 4) = "Splittingtarif"
            TabA.TabPages(1).ImageIndex = -1

            GroupBox3.Visible = False

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message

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
        End Try


    End Sub

    Private Sub Eingabedaten()
        Try

            EG(1, 2) = rb1.Checked
            EG(2, 2) = rb2.Checked
            EG(3, 2) = rb3.Checked
            EG(4, 2) = rb4.Checked
            ' A SelectedIndex of -1 (nothing chosen) makes CByte throw. The error goes to the
            ' status bar, and EG row 5 keeps its earlier value.
            EG(5, 2) = CByte(Combo2.SelectedIndex)
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub ToolStripButtonNeu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButtonNeu.Click

        Änderungscheck()
        leeren()
        ausblenden()
    End Sub

End Class
