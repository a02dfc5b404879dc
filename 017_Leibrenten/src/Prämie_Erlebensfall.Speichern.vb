' Collects the form's input values into rows of column 2 of EG and writes that grid to disk as XML
' with the system default encoding. Both save paths call Eingabedaten first, so the file holds the
' current control state. speichern writes straight to the path held in Dateiname and falls back to
' speichernunter when none is set yet. speichernunter asks for a *.L7R path, saves there and
' stores the path in Dateiname for later saves.
Partial Public Class Prämie_Erlebensfall
    Inherits System.Windows.Forms.Form

#Region "Datendeklaration "

#End Region

#Region "speichern unter"


#End Region

    ''' <summary>
    ''' Each control value goes to a fixed row number in column 2 of EG, and the save methods write
    ''' EG only after this runs, so a control left out here is not saved. Rows 14 to 16, 63, 66 and
    ''' 67 are not assigned and keep whatever they held. On an exception, rows set before the
    ''' failing line stay updated and the message is shown in TTs rather than in a dialog.
    ''' </summary>
    Private Sub Eingabedaten()
        Try
            EG(1, 2) = combo1.SelectedIndex
            EG(2, 2) = Gebdatum1.Text
            EG(3, 2) = Namen.Value
            EG(4, 2) = check1.Checked
            EG(5, 2) = combo3.SelectedIndex
            EG(6, 2) = Gebdatum2.Text
            EG(7, 2) = Namen2.Value
            ' Row 8 is always written as 0 rather than taken from a control.
            EG(8, 2) = 0
            EG(9, 2) = Anpassung.Value
            EG(10, 2) = combo6.SelectedIndex
            EG(11, 2) = Stichtag.Text
            EG(12, 2) = Zins.Value
            EG(13, 2) = combo5.SelectedIndex
            EG(17, 2) = check2.Checked
            EG(18, 2) = check3.Checked
            EG(19, 2) = check4.Checked
            EG(20, 2) = Mindestdatum.Text
            EG(21, 2) = Höchstdatum.Text
            EG(22, 2) = Anzahl.Value
            EG(23, 2) = Delta.Value
            EG(24, 2) = Delta2.Value
            EG(25, 2) = DynAnz.Value
            EG(26, 2) = check7.Checked
            EG(27, 2) = check6.Checked
            EG(28, 2) = check5.Checked
            EG(29, 2) = Maxsparrate.Value
            EG(30, 2) = Minsparrate.Value
            EG(31, 2) = Notiz.Text

            EG(32, 2) = Combo10.SelectedIndex
            EG(33, 2) = Anpassung2.Value
            EG(34, 2) = combo6b.SelectedIndex
            EG(35, 2) = check8.Checked
            EG(36, 2) = combo1b.SelectedIndex
            EG(37, 2) = ALa.Value
            EG(38, 2) = check1b.Checked
            EG(39, 2) = combo3b.SelectedIndex
            EG(40, 2) = ALb.Value

            EG(41, 2) = Anpassungb.Value
            EG(42, 2) = Anpassung2b.Value
            EG(43, 2) = combo6neu.SelectedIndex
            EG(44, 2) = combo6bneu.SelectedIndex
            EG(45, 2) = zinsb.Value
            EG(46, 2) = combo5b.SelectedIndex
            EG(47, 2) = Betragb.Value
            EG(48, 2) = combo2b.SelectedIndex
            EG(49, 2) = comboV.SelectedIndex


            EG(50, 2) = check2b.Checked
            EG(51, 2) = check3b.Checked
            EG(52, 2) = MinJahre.Value
            EG(53, 2) = MaxJahre.Value
            EG(54, 2) = Notizb.Text
            EG(55, 2) = Aufschubjahre.Value
            EG(56, 2) = GebJahr.Value
            EG(57, 2) = Betrag3.Value
            EG(58, 2) = Auszdatum.Text

            EG(59, 2) = Betrag3b.Value
            EG(60, 2) = P_Datum1.Text
            EG(61, 2) = A_Kosten.Value
            EG(62, 2) = B_Kosten.Value
            EG(64, 2) = D1_Kosten.Value
            EG(65, 2) = Combo7.SelectedIndex
            EG(68, 2) = Combo7b.SelectedIndex
            EG(69, 2) = A_Kostenb.Value
            EG(70, 2) = B_Kostenb.Value
            EG(71, 2) = D1_Kostenb.Value
        Catch Ex As Exception
            TTs.Text = "Fehler: " + Ex.Message
        End Try
    End Sub
    Private Sub speichernunter()
        Try
            ' Runs before the dialog opens, so the grid is updated even if the user cancels.
            Eingabedaten()
            SaveFileDialog1.Filter = "(*.L7R)|*.L7R"

            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                EG.SaveGrid((SaveFileDialog1.FileName), C1.Win.C1FlexGrid.FileFormatEnum.Xml, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
                ' Remembering the path lets later speichern calls write here without asking, and
                ' both the open dialog and the title bar follow it.
                Dateiname = SaveFileDialog1.FileName
                OpenFileDialog1.FileName = Dateiname
                Me.Text = toolname & Programmname & "     " & Dateiname
            End If
        Catch Ex As Exception
            MsgBox("Fehler: " + Ex.Message)
        End Try
    End Sub
    Private Sub speichern()
        Try
            ' An empty name means nothing has been saved yet, so saving goes through the save-as
            ' dialog.
            If Dateiname <> "" Then
                Eingabedaten()
                SaveFileDialog1.FileName = Dateiname

                EG.SaveGrid((SaveFileDialog1.FileName), C1.Win.C1FlexGrid.FileFormatEnum.Xml, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)

            Else
                ' Clears the suggested name so the dialog opens without one.
                SaveFileDialog1.FileName = ""
                speichernunter()
            End If

        Catch Ex As Exception
            MsgBox("Fehler: " + Ex.Message)
        End Try
    End Sub


End Class
