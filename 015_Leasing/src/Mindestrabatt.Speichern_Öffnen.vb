' Saves and restores the form's inputs as a project file with the .AMB extension. Eingabedaten
' copies each input value into column 2 of grid EG at a fixed row, and EG is written in Excel
' format. A second file beside it holds grid fgH as comma-separated text. öffnen reads both files
' back into the controls using the same row numbers. speichern reuses the current file name and
' passes to speichernunter when there is none.
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel

Partial Public Class Mindestrabatt
    Inherits System.Windows.Forms.Form

#Region "Eingabedaten auf Tabs 2 und 3 "
    ''' <summary>
    ''' The row numbers are a file layout that öffnen reads back one for one, so changing a row here
    ''' needs the same change there. Combo boxes store their SelectedIndex, not their text.
    ''' </summary>
    Private Sub Eingabedaten()
        Try ' Eingabedaten mit Varaiblen deklarieren
            EG(1, 2) = AK.Value
            EG(2, 2) = Anzahlung.Value
            EG(3, 2) = Kreditbedarf.Value
            EG(4, 2) = Combo1.SelectedIndex
            EG(5, 2) = Ratenzahl.Value
            EG(6, 2) = Combo2.SelectedIndex
            EG(7, 2) = combo3.SelectedIndex
            EG(8, 2) = zins.Value
            EG(9, 2) = BebGeb.Value
            EG(10, 2) = Combo4.SelectedIndex
            EG(11, 2) = Combo6.SelectedIndex
            EG(12, 2) = Combo7.SelectedIndex
            EG(13, 2) = Combo8.SelectedIndex
            EG(24, 2) = EziB.Value
            EG(30, 2) = Notiz.Value

        Catch ex As Exception
            ' Errors only reach the status text, so callers carry on with whatever rows were
            ' already copied.
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

#End Region

#Region "Save As"
    Private Sub speichernunter()
        Try
            TabA.Focus()
            Eingabedaten()
            SaveFileDialog1.Filter = "(*.AMB)|*.AMB"
            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' If this or the second save throws, the catch runs before datenänderung and
                ' abbruch are set, so both keep their previous values.
                EG.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.Excel, FileFlags.AsDisplayed)
                Dateiname = SaveFileDialog1.FileName
                Dim path As String = System.IO.Path.GetDirectoryName(SaveFileDialog1.FileName)
                Dim filename As String = System.IO.Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName)
                ' For "C:\Daten\Plan.AMB" this gives "C:\Daten\Kredit_HMRBPlan", with no
                ' extension. öffnen builds the same name to find the rates.
                Dim Dateiname2 As String = path & "\" & "Kredit_HMRB" & filename
                fgH.SaveGrid(Dateiname2, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                Me.Text = "Mindestrabatt " & Programmname & "     " & Dateiname ' Aktualisieren der Titelleiste des Hauptfensters mit Projektname
                TTs.Text = Dateiname
                datenänderung = False
                ' abbruch is False after a completed save and True when the dialog was cancelled.
                abbruch = False
            Else
                abbruch = True
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
#End Region

#Region "Save"
    Private Sub speichern()
        Try
            ' An empty name means the project has never been saved or opened. Clearing the
            ' dialog's name stops the Save As dialog from suggesting an old one.
            If Dateiname <> "" Then
                TabA.Focus()
                Eingabedaten()
                SaveFileDialog1.FileName = Dateiname
                EG.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.Excel, FileFlags.AsDisplayed)

                Dim path As String = System.IO.Path.GetDirectoryName(SaveFileDialog1.FileName)
                Dim filename As String = System.IO.Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName)
                Dim Dateiname2 As String = path & "\" & "Kredit_HMRB" & filename
                fgH.SaveGrid(Dateiname2, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                datenänderung = False
            Else
                SaveFileDialog1.FileName = ""
                speichernunter()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
#End Region

#Region "Öffnen"
    Private Sub öffnen()
        Try
            KeyPreview = True
            OpenFileDialog1.Filter = "(*.AMB)|*.AMB"
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim a As Object : a = OpenFileDialog1.FileName
                ' Takes the last four characters of the full path, for example ".amb" from
                ' "C:\x\Plan.amb". UCase makes the check case-insensitive.
                a = Mid(CStr(a), Len(a) - 3, 4)
                If UCase(CStr(a)) <> ".AMB" Then
                    TTs.Text = "Kein zulässiger Dateityp. Nur Dateien mit der Endung .AMB sind zulässig."
                    TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                    Exit Sub
                Else
                    TTs.BackColor = Nothing
                End If
                EG.LoadGrid(OpenFileDialog1.FileName, FileFormatEnum.Excel, FileFlags.AsDisplayed)
                Dateiname = OpenFileDialog1.FileName
                Me.Text = "Mindestrabatt " & Programmname & "     " & Dateiname
                TTs.Text = Dateiname
                TabA.SelectedIndex = 0
                ' Reads the same rows that Eingabedaten writes. Rows not listed here are loaded
                ' into EG but not copied back to any control.
                AK.Value = EG(1, 2)
                Anzahlung.Value = EG(2, 2)
                Kreditbedarf.Value = EG(3, 2)
                ' A stored -1 means no selection and is restored as such.
                Combo1.SelectedIndex = CInt(EG(4, 2))
                Ratenzahl.Value = EG(5, 2)
                Combo2.SelectedIndex = CInt(EG(6, 2))
                combo3.SelectedIndex = CInt(EG(7, 2))
                zins.Value = EG(8, 2)
                BebGeb.Value = EG(9, 2)
                Combo4.SelectedIndex = CInt(EG(10, 2))
                Combo6.SelectedIndex = CInt(EG(11, 2))
                Combo7.SelectedIndex = CInt(EG(12, 2))
                Combo8.SelectedIndex = CInt(EG(13, 2))
                EziB.Value = EG(24, 2)
                Notiz.Value = EG(30, 2)
                datenänderung = False
                ' raten
                Dim path As String = System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName)
                Dim filename As String = System.IO.Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)
                Dim Dateiname2 As String = path & "\" & "Kredit_HMRB" & filename
                ' Raten löschen ## beginn
                For i = 1 To fgH.Rows.Count - 1
                    For j = 1 To fgH.Cols.Count - 1
                        fgH(i, j) = ""
                    Next
                Next
                ' Raten löschen ## ende
                fgH.LoadGrid(Dateiname2, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                ' The second tab page shows image 0 while the note has text, and no image
                ' otherwise.
                If Notiz.Text <> "" Then TabA.TabPages(1).ImageIndex = 0 Else TabA.TabPages(1).ImageIndex = -1
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
        KeyPreview = True
    End Sub

#End Region

End Class
