' Saves the form's annuity inputs to a file with the extension Z1R. Both save paths first call
' Eingabedaten, which copies the current control values into column 2 of the grid EG at fixed
' rows. They then write the whole grid in Excel format. Dateiname is the shared state: once
' speichernunter stores a chosen path there, speichern writes to that path without asking again.
Imports C1.Win.C1FlexGrid

Partial Public Class BewGZeitrente
    Inherits System.Windows.Forms.Form

#Region "EingabeDaten"

    Private Sub Eingabedaten()
        Try
            ' Row 8 is set to 0 on every collection, whatever the form shows.
            EG(8, 2) = 0 ' Kommutationszahlen
            EG(11, 2) = Stichtag.Text 'Bewertungsstichtag
            EG(12, 2) = Zins.Value 'Zinsfuß
            EG(14, 2) = Datum1.Text '1. Rate fällig
            ' Stores the index, not the text, so 0 and 1 follow the combo's item order.
            EG(15, 2) = combo2.SelectedIndex 'Rentenfälligkeit 0=vorschüssig, 1=nachschüssig
            EG(16, 2) = Betrag.Value 'Rentenhöhe
            EG(19, 2) = check4.Checked ' dynamisch?
            EG(21, 2) = Höchstdatum.Text ' Höchstdatum
            EG(22, 2) = Anzahl.Value ' Anzahl der Steigerungen
            EG(23, 2) = Delta.Value
            EG(24, 2) = Delta2.Value
            EG(25, 2) = DynAnz.Value
            EG(26, 2) = check7.Checked ' konstante Geldrente gesichert
            EG(27, 2) = check6.Checked 'vorschüssige Rentenzahlung gesichert
            EG(28, 2) = check5.Checked 'Jahl in arithmetischer Folge steigende Rente gesichert
            EG(29, 2) = Maxsparrate.Value
            EG(30, 2) = Minsparrate.Value 'Minsparrate (%)
            EG(31, 2) = Notiz.Text
            EG(32, 2) = Combo10.SelectedIndex
            EG(35, 2) = check8.Checked 'erhöhte gezillmerte Abschlusskosten verwenden
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

#End Region

#Region "SpeichernUnter"

    Private Sub speichernunter()
        Try
            Eingabedaten()
            SaveFileDialog1.Filter = "(*.Z1R)|*.Z1R"
            ' On cancel nothing is written, and Dateiname and the title stay as they were.
            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' AsDisplayed writes the cell values as the grid shows them.
                EG.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.Excel, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                Dateiname = SaveFileDialog1.FileName
                OpenFileDialog1.FileName = Dateiname
                Me.Text = toolname & Programmname & "     " & Dateiname
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

#End Region

#Region "Speichern"

    Private Sub speichern()
        Try
            ' An empty Dateiname means no file has been chosen yet, so the save falls back to the
            ' dialog.
            If Dateiname <> "" Then
                Eingabedaten()
                SaveFileDialog1.FileName = Dateiname
                EG.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.Excel, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            Else
                SaveFileDialog1.FileName = ""
                Call speichernunter()
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

#End Region

End Class
