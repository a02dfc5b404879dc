' Handles the File menu and the shareholder-count selection: it creates, opens and saves the grid
' EG as a comma-separated .ZAR file. Before either save path writes EG, it calls
' Daten_AltesJahr_übergeben. Opening loads EG, turns empty cells into Nothing, then calls
' Daten_NeuesJahr_holen and rechnen_MU. The methods share Dateiname, datenänderung, abbruch and
' öffnenstart. öffnenstart stays True while a file is being opened or a new one is set up.
Imports System.Text

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Menu Datei"

    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click
        speichern()
    End Sub

    Private Sub SpeichernUnterToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem1.Click
        speichernunter()
    End Sub

    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        öffnen()
    End Sub

    Private Sub ToolStripButtonNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonNeu.Click
        neu()
    End Sub

    Private Sub NeuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuToolStripMenuItem.Click
        neu()
    End Sub

    Private Sub speichern()
        Try
            ' An empty Dateiname means the data has never been saved, so the save-as dialog is
            ' used instead.
            If Dateiname <> "" Then ' there is a file 
                Daten_AltesJahr_übergeben()
                SaveFileDialog1.FileName = Dateiname
                ' Encoding.Default matches the encoding that öffnen passes to LoadGrid when
                ' reading the file back.
                EG.SaveGrid(SaveFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, Encoding.Default)
                datenänderung = False

            Else
                SaveFileDialog1.FileName = ""
                speichernunter()
            End If
        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub

    Private Sub speichernunter()
        Try
            ' The current year's data is handed over before the dialog opens, so this also happens
            ' when the user cancels.
            Daten_AltesJahr_übergeben()
            SaveFileDialog1.Filter = "(*.ZAR)|*.ZAR"
            If (SaveFileDialog1.ShowDialog() = DialogResult.OK) Then
                EG.SaveGrid(SaveFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed)
                Dateiname = SaveFileDialog1.FileName
                Me.Text = "Schuldzinsenabzug - § 4 Abs. 4a EStG " & Programmname & "     " & Dateiname
                TTs.Text = Dateiname
                datenänderung = False
                ' abbruch is False after a completed save and True after a cancelled dialog.
                abbruch = False
            Else : abbruch = True
            End If
        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try

    End Sub

    Private Sub öffnen()
        Try
            öffnenstart = True
            OpenFileDialog1.Filter = "(*.ZAR)|*.ZAR"
            If (OpenFileDialog1.ShowDialog() = DialogResult.OK) Then
                Combo2.SelectedIndex = 0
                EG.LoadGrid(OpenFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, Encoding.Default)
                ' Cells that load as empty strings are replaced with Nothing, so they are treated
                ' the same as cells in a new grid.
                EG_Nothing_setzen()
                Dateiname = OpenFileDialog1.FileName
                Me.Text = "Schuldzinsenabzug - § 4 Abs. 4a EStG " & Programmname & "     " & Dateiname
                TTs.Text = Dateiname

                TabC.SelectedIndex = 0
                Daten_NeuesJahr_holen()
                datenänderung = False
                öffnenstart = False
                Try
                    ' Cell (1, 5) holds the saved Combo2 index. If it is empty or out of range,
                    ' the error is ignored and Combo2 stays at index 0.
                    Combo2.SelectedIndex = EG(1, 5)
                Catch
                End Try

                rechnen_MU()
            End If

        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        Finally
            öffnenstart = False
        End Try

    End Sub

    Private Sub neu()
        Me.Text = "Schuldzinsenabzug - § 4 Abs. (4a) EStG" + Programmname
        öffnenstart = True
        datenänderung = False
        Dateiname = ""
        QE.Text = ""
        OpenFileDialog1.FileName = ""
        Try
            TabC.SelectedIndex = 0

            EG.Clear()
            ' These sizes set the fixed layout used by a new grid, with row 0 and column 0 not
            ' used for data.
            EG.Rows.Count = 1100
            EG.Cols.Count = 31
            EG_Nothing_setzen()
            fg1.Clear()
            Combo2.SelectedIndex = 0
            Try
                ' Reads the stored default combo1 index from a random-access file in the app data
                ' folder. If the file is missing or unreadable, the handle is closed and index 9
                ' is used.
                FileOpen(1, appdatapath & "\Gesellschafter_Anzahl", OpenMode.Random)
                FileGetObject(1, combo1.SelectedIndex, 1)
                FileClose(1)
            Catch
                FileClose(1)
                combo1.SelectedIndex = 9
            End Try
            formatierungen()
            öffnenstart = False
        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try

    End Sub

    Private Sub EG_Nothing_setzen()
        Try
            ' Both loops start at 1, which skips row 0 and column 0.
            For i = 1 To EG.Rows.Count - 1

                For j = 1 To EG.Cols.Count - 1
                    If EG(i, j) = "" Then
                        EG(i, j) = Nothing
                    End If
                Next
            Next
        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try

    End Sub

#End Region

    Private Sub combo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo1.SelectedIndexChanged
        formatierungen()
        If combo1.SelectedIndex = 0 Then
            verdeckte_Daten()
        End If
        ' combo1_Alt keeps the last accepted index so that verdeckte_Daten can restore it when the
        ' user cancels.
        combo1_Alt = combo1.SelectedIndex
        rechnen_MU()
    End Sub

    Private Sub verdeckte_Daten()
        ' Checks every second column starting at 11 (11, 13, 15, …) in the rows used for
        ' special-balance data.
        For k = 11 To fg1.Cols.Count - 1 Step 2
            If fg1(11, k) <> Nothing Or fg1(12, k) <> Nothing Or fg1(16, k) <> Nothing Or fg1(17, k) <> Nothing Or fg1(21, k) <> Nothing Or fg1(25, k) <> Nothing Or fg1(29, k) <> Nothing Or fg1(47, k) <> Nothing Or fg1(50, k) <> Nothing Then
                reply = MsgBox("Sie haben als Anzahl Gesellschafter = 1 gewählt, aber teilweise für Sonderbilanzen Daten eingegeben." + vbCr + "Um eine Berechnung durchführen zu können, werden diese Daten für das Jahr " + Combo2.Text & " gelöscht.", vbOKCancel, "Sonderbilanzwerte löschen")
                If reply = vbCancel Then
                    ' Setting SelectedIndex here raises combo1_SelectedIndexChanged again with the
                    ' old index. That reformats the grid and recalculates.
                    combo1.SelectedIndex = combo1_Alt
                    Exit For
                ElseIf reply = vbOK Then
                    ' OK clears these rows in all matching columns at once. The outer loop then
                    ' finds only empty cells, so the question is asked only once.
                    For j = 11 To fg1.Cols.Count - 1 Step 2
                        fg1(11, j) = Nothing : fg1(12, j) = Nothing : fg1(16, j) = Nothing
                        fg1(17, j) = Nothing : fg1(21, j) = Nothing : fg1(25, j) = Nothing
                        fg1(29, j) = Nothing : fg1(47, j) = Nothing : fg1(50, j) = Nothing
                    Next
                End If
            End If
        Next
    End Sub

End Class
