' Gathers the form's current input values into column 2 of the grid EG and writes that grid to
' disk as an Excel-format file with the .L5R extension. speichern overwrites the file named in
' Dateiname and falls back to speichernunter when no name is known yet. speichernunter asks for a
' path and then records it in Dateiname, the open dialog and the window title. Both call
' Eingabedaten before SaveGrid, so the file holds the values on screen at the moment of saving.
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports C1.C1Pdf
Partial Public Class Prämie_Todesfallversicherung
    Inherits System.Windows.Forms.Form

#Region "Menü"
    ''' <summary>
    ''' Each input has a fixed row in column 2, and that row is its position in the saved file, so
    ''' moving a value to another row changes the file layout. Combo boxes are stored as
    ''' SelectedIndex, which is -1 when nothing is selected.
    ''' </summary>
    Private Sub Eingabedaten()
        Try
            EG.Item(1, 2) = combo1.SelectedIndex
            EG.Item(2, 2) = Gebdatum1.Text
            EG.Item(3, 2) = Namen.Value
            EG.Item(4, 2) = check1.Checked
            EG.Item(5, 2) = combo3.SelectedIndex
            EG.Item(6, 2) = Gebdatum2.Text
            EG.Item(7, 2) = Namen2.Value
            ' Row 8 is written as the constant 0 and is not read from any control.
            EG.Item(8, 2) = 0
            EG.Item(9, 2) = Anpassung.Value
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

            ' Rows 57–59, 63, 66 and 67 are not assigned here and keep whatever the grid already
            ' held.
            EG.Item(60, 2) = P_Datum1.Text
            EG.Item(61, 2) = A_Kosten.Value
            EG.Item(62, 2) = B_Kosten.Value
            EG.Item(64, 2) = D1_Kosten.Value
            EG.Item(65, 2) = Combo7.SelectedIndex

            EG.Item(68, 2) = Combo7b.SelectedIndex
            EG.Item(69, 2) = A_Kostenb.Value
            EG.Item(70, 2) = B_Kostenb.Value
            EG.Item(71, 2) = D1_Kostenb.Value

        Catch ex As Exception
            ' The error is shown in TTs instead of being raised, so a calling save still writes
            ' the grid with the rows filled before the failure.
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub speichernunter()
        Try
            Eingabedaten()
            SaveFileDialog1.Filter = "(*.L5R)|*.L5R"
            If SaveFileDialog1.ShowDialog = DialogResult.OK Then
                ' AsDisplayed writes the cells as they are displayed, in Excel format, even though
                ' the extension is .L5R.
                EG.SaveGrid(SaveFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.Excel, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                ' Remembering the path lets later calls to speichern overwrite this file without
                ' asking again.
                Dateiname = SaveFileDialog1.FileName
                OpenFileDialog1.FileName = Dateiname
                Me.Text = toolname & Programmname & "     " & Dateiname
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub speichern()
        Try
            ' An empty Dateiname means the form has no file yet, so the save is routed to the
            ' dialog.
            If Dateiname <> "" Then
                Eingabedaten()
                SaveFileDialog1.FileName = Dateiname
                EG.SaveGrid(SaveFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.Excel, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            Else
                ' Clearing the name makes the dialog open without a preset file name.
                SaveFileDialog1.FileName = ""
                speichernunter()
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub


#End Region

End Class
