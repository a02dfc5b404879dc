' Copies the form's input controls into column 2 of the EG grid and writes that grid to disk as an
' Excel-format file with the .L6R extension. Eingabedaten fills the grid. speichernunter asks for
' a path, saves, and records the path in Dateiname and the window title. speichern reuses
' Dateiname when it is set and falls back to speichernunter when it is empty. Both save paths call
' Eingabedaten first, so the saved grid reflects the current control values.
Imports C1.Win.C1FlexGrid
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports Leibrenten.Module1
Partial Public Class Prämie_LV
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each control has a fixed row (n, 2), so reordering or renumbering rows changes the file
    ''' layout.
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
            ' Row 8 is always written as 0, whatever the form shows.
            EG(8, 2) = 0
            EG(9, 2) = Anpassung.Value
            EG(10, 2) = combo6.SelectedIndex
            EG(11, 2) = Stichtag.Text
            EG(12, 2) = Zins.Value
            EG(13, 2) = combo5.SelectedIndex
            EG(14, 2) = Datum1.Text
            EG(15, 2) = combo2.SelectedIndex
            EG(16, 2) = Betrag.Value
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
            'B 
            EG(32, 2) = Combo10.SelectedIndex
            EG(33, 2) = Anpassung2.Value
            EG(34, 2) = combo6b.SelectedIndex 'alt
            EG(35, 2) = check8.Checked
            'C 
            EG(36, 2) = combo1b.SelectedIndex
            EG(37, 2) = ALa.Value
            EG(38, 2) = check1b.Checked
            EG(39, 2) = combo3b.SelectedIndex
            EG(40, 2) = ALb.Value
            EG(41, 2) = Anpassungb.Value
            EG(42, 2) = Anpassung2b.Value
            EG(43, 2) = combo6neu.SelectedIndex 'neu
            EG(44, 2) = combo6bneu.SelectedIndex 'neu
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
            'G
            EG(55, 2) = Aufschubjahre.Value
            'Pension 
            EG(56, 2) = GebJahr.Value
            EG(57, 2) = Betrag3.Value
            EG(58, 2) = Auszdatum.Text
            'neu !!
            EG(59, 2) = Betrag3b.Value
            EG(60, 2) = P_Datum1.Text
            'Pension Risiko
            EG(61, 2) = A_Kosten.Value
            EG(62, 2) = B_Kosten.Value
            ' Rows 63, 66 and 67 are not assigned here, so they keep whatever the grid already
            ' held.
            EG(64, 2) = D1_Kosten.Value
            EG(65, 2) = Combo7.SelectedIndex
            'B neu transfer neu
            EG(68, 2) = Combo7b.SelectedIndex

            EG(69, 2) = A_Kostenb.Value
            EG(70, 2) = B_Kostenb.Value
            EG(71, 2) = D1_Kostenb.Value


        Catch ex As Exception
            ' The error goes to the TTs label and filling stops at the failing row. Because the
            ' exception is caught here, callers still go on to save the partly updated grid.
            TTs.Text = "Fehler: " + ex.Message
        End Try

    End Sub
    Private Sub speichernunter()

        Try

            Eingabedaten()
            SaveFileDialog1.Filter = "(*.L6R)|*.L6R"

            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' AsDisplayed writes cell contents as shown in the grid, using the system default
                ' text encoding.
                EG.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.Excel, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                Dateiname = SaveFileDialog1.FileName
                ' Keeps the open dialog pointing at the file just saved.
                OpenFileDialog1.FileName = Dateiname
                Me.Text = toolname + Programmname + "     " + Dateiname
            End If

        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try

    End Sub

    Private Sub speichern()

        Try
            ' An empty Dateiname means no file path is known yet. Clearing the dialog's name keeps
            ' it from proposing a stale path.
            If Dateiname = "" Then
                SaveFileDialog1.FileName = ""
                speichernunter()
            Else
                Eingabedaten()
                SaveFileDialog1.FileName = Dateiname
                ' Overwrites the known file without prompting. Dateiname and the title stay
                ' unchanged.
                EG.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.Excel, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            End If

        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try

    End Sub

End Class
