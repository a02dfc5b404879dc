Imports C1.Win.C1FlexGrid

' Save of the inputs, as the sister forms have it (Prämie_Todesfallversicherung .L5R): the inputs go to
' column 2 of the hidden grid EG, in the rows öffnen reads back, and the grid is saved whole as
' an Excel sheet, the format öffnen loads.
Partial Public Class Todesfallversicherung
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each input has a fixed row in column 2 of EG, so a new input needs its own new row here and
    ''' the matching row in öffnen; moving a row would shift the meaning of every file written
    ''' before.
    ''' </summary>
    Private Sub Eingabedaten()
        ' An exception stops filling at the failing row and only shows the message in TTs.
        Try
            ' Combo boxes are stored by SelectedIndex, so a box with nothing selected writes -1;
            ' check boxes write their Boolean state and date fields their displayed text.
            EG.Item(1, 2) = combo1.SelectedIndex
            EG.Item(2, 2) = Gebdatum1.Text
            EG.Item(3, 2) = Namen.Value
            EG.Item(4, 2) = check1.Checked
            EG.Item(5, 2) = combo3.SelectedIndex
            EG.Item(6, 2) = Gebdatum2.Text
            EG.Item(7, 2) = Namen2.Value
            ' Row 8 always gets the constant 0 and is not taken from any control.
            EG.Item(8, 2) = 0
            EG.Item(9, 2) = Anpassung.Value
            ' combo6 is stored by index, not by text; its entry texts carry Combo10's text and are
            ' rebuilt by Combo10_SelectedIndexChanged, yet index 2 still selects the reduction
            ' entry after that.
            EG.Item(10, 2) = combo6.SelectedIndex
            EG.Item(11, 2) = Stichtag.Text
            EG.Item(12, 2) = Zins.Value
            EG.Item(13, 2) = combo5.SelectedIndex
            EG.Item(14, 2) = Datum1.Text
            EG.Item(15, 2) = combo2.SelectedIndex
            EG.Item(16, 2) = Betrag.Value
            EG.Item(17, 2) = check2.Checked
            EG.Item(18, 2) = check3.Checked
            EG.Item(19, 2) = check4.Checked
            EG.Item(20, 2) = Mindestdatum.Text
            EG.Item(21, 2) = Höchstdatum.Text
            EG.Item(22, 2) = Anzahl.Value
            EG.Item(23, 2) = Delta.Value
            EG.Item(24, 2) = Delta2.Value
            EG.Item(25, 2) = DynAnz.Value
            EG.Item(26, 2) = check7.Checked
            EG.Item(27, 2) = check6.Checked
            EG.Item(28, 2) = check5.Checked
            EG.Item(29, 2) = Maxsparrate.Value
            EG.Item(30, 2) = Minsparrate.Value
            EG.Item(31, 2) = Notiz.Text
            EG.Item(32, 2) = Combo10.SelectedIndex
            EG.Item(33, 2) = Anpassung2.Value
            EG.Item(34, 2) = combo6b.SelectedIndex
            EG.Item(35, 2) = check8.Checked
            EG.Item(36, 2) = combo1b.SelectedIndex
            EG.Item(37, 2) = ALa.Value
            EG.Item(38, 2) = check1b.Checked
            EG.Item(39, 2) = combo3b.SelectedIndex
            EG.Item(40, 2) = ALb.Value
            EG.Item(41, 2) = Anpassungb.Value
            EG.Item(42, 2) = Anpassung2b.Value
            EG.Item(43, 2) = combo6neu.SelectedIndex
            EG.Item(44, 2) = combo6bneu.SelectedIndex
            EG.Item(45, 2) = zinsb.Value
            EG.Item(46, 2) = combo5b.SelectedIndex
            EG.Item(47, 2) = Betragb.Value
            EG.Item(48, 2) = combo2b.SelectedIndex
            EG.Item(49, 2) = comboV.SelectedIndex
            EG.Item(50, 2) = check2b.Checked
            EG.Item(51, 2) = check3b.Checked
            EG.Item(52, 2) = MinJahre.Value
            EG.Item(53, 2) = MaxJahre.Value
            EG.Item(54, 2) = Notizb.Text
            EG.Item(55, 2) = Aufschubjahre.Value
            EG.Item(56, 2) = GebJahr.Value
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub speichernunter()
        Try
            Eingabedaten()
            ' The filter limits the dialog to .L5R files, while SaveGrid below writes Excel format
            ' into them.
            SaveFileDialog1.Filter = "(*.L5R)|*.L5R"
            ' If the dialog is cancelled, nothing is written and Dateiname keeps its old value.
            If (SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK) Then
                EG.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.Excel, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                ' Dateiname is set only after SaveGrid succeeded; speichern later writes straight
                ' to it, and OpenFileDialog1 is primed with the same path.
                Dateiname = SaveFileDialog1.FileName
                OpenFileDialog1.FileName = Dateiname
                ' The title is built like docname in the exports, so it names the file just saved.
                Me.Text = toolname & Programmname & "     " & Dateiname
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub speichern()
        Try
            ' Without a file name (after leeren) saving goes through the save-as dialog.
            If Dateiname <> "" Then
                Eingabedaten()
                ' With a known name, the file is overwritten in place without asking.
                SaveFileDialog1.FileName = Dateiname
                EG.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.Excel, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            Else
                ' Clearing the name makes the dialog open without a suggested file.
                SaveFileDialog1.FileName = ""
                speichernunter()
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
End Class
