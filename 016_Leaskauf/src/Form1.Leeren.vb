' Resets the calculation form to a blank starting state and routes the save, save-as and open menu
' commands to their handlers. leeren sets the title, change flag and file name, puts every input
' back to a default value, and clears the data cells of the result grids. It then reloads the
' three tax tables from their files. Each tax file load has its own Try, so one failed load does
' not stop the rest. Any other error ends the reset early and is shown in a message box.
Imports C1.Win.C1FlexGrid

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ausblenden runs right after the tab switch, before any values are reset, so it acts on the
    ''' form as it was before the reset.
    ''' </summary>
    Private Sub leeren()
        Try

            EG.Focus()
            Me.TabA.SelectedIndex = 1

            ausblenden()
            Me.Text = "Finanzierung vs. Leasing " & Programmname
            ' Clearing the change flag and file name makes the reset form count as a new, unnamed
            ' calculation.
            datenänderung = False
            Dateiname = ""


            ' When KZOT is False, AK, Sz and zins start at 100000, 10000 and 3. Otherwise all
            ' three start at 0.
            If KZOT = False Then
                Me.AK.Value = 100000
            Else
                Me.AK.Value = 0
            End If
            Me.Eigenkapital.Value = 0
            Me.AK_Datum.Value = Today
            Me.ND.Value = 0
            If KZOT = False Then
                Me.Sz.Value = 10000
            Else
                Me.Sz.Value = 0
            End If
            Me.Sz_Datum.Value = Today
            Me.combo2.SelectedIndex = 0
            Me.restwert.Value = 0
            Me.Combo1.SelectedIndex = 0
            Me.rb2.Checked = True
            Me.rb5.Checked = True
            Me.rb7.Checked = True
            Me.rb9.Checked = True
            Me.rb9.Checked = True
            Me.Afa_Satz.Value = 0
            Me.Check3.Checked = False
            Me.Check2.Checked = True
            Me.Marktwert.Value = 0
            Me.Kalk_Zins.Value = 10
            Me.InvZuschuss.Value = 0
            Me.InvZulage.Value = 0
            Me.combo6.SelectedIndex = 0
            Me.Co1.SelectedIndex = 0
            Me.Darlehensbetrag.Value = 0
            Me.Disagio.Value = 0

            If KZOT = False Then
                Me.zins.Value = 3
            Else
                Me.zins.Value = 0
            End If
            Me.Zinsbindung.Value = 0
            Me.RadioButton1.Checked = False
            Me.RadioButton2.Checked = False
            Me.RadioButton6.Checked = True
            Me.Tzins.Value = 0

            Me.Rate.Value = 0
            Me.Co2.SelectedIndex = 0
            Me.Co3.SelectedIndex = 0
            Me.Co4.SelectedIndex = 0

            Me.Kreditdatum.Value = Today
            Me.Zahlungsdatum.Value = Today
            Me.Tilgungsdatum.Value = Today
            Me.Zinsdatum.Value = Today

            Me.RSchuld.Value = 0
            ' Both loops start at 1, so row 0 and column 0 keep their contents and only the cells
            ' after them are blanked. The same pattern clears the grids below.
            For i = 1 To Me.fgRKredit.Rows.Count - 1
                For j = 1 To Me.fgRKredit.Cols.Count - 1
                    Me.fgRKredit(i, j) = ""
                Next
            Next

            Me.Privat_Proz.Value = 0

            Me.Einmalkaution.Value = 0
            Me.Kautionsdate.Value = Today
            Me.Sparkaution.Value = 0
            Me.Combo7.SelectedIndex = 0
            Me.Miete.Value = 0

            For i = 1 To Me.fgLRate.Rows.Count - 1
                For j = 1 To Me.fgLRate.Cols.Count - 1
                    Me.fgLRate(i, j) = ""
                Next
            Next

            For i = 1 To Me.fgLKost.Rows.Count - 1
                For j = 1 To Me.fgLKost.Cols.Count - 1
                    Me.fgLKost(i, j) = ""
                Next
            Next
            For i = 1 To Me.fgKKost.Rows.Count - 1
                For j = 1 To Me.fgKKost.Cols.Count - 1
                    Me.fgKKost(i, j) = ""
                Next
            Next

            ' Once fgLRate is blank, its first data cell gets today's date as its starting entry.
            fgLRate(1, 1) = Today
            ' Only rows 1 to 5 of column 2 in fgSAfa are cleared. Every other cell of that grid
            ' keeps its content.
            For i = 1 To 5
                fgSAfa(i, 2) = ""
            Next

            check4.Checked = True
            Me.Vergleichs_ND.Value = 0

            ' InvZulDat starts one year after the current date.
            Me.InvZulDat.Value = DateAdd(DateInterval.Year, 1, Today)
            Me.Laufzeit_LKredit.Value = 0
            Me.Kredit_L_Zi.Value = 0
            Me.Combo9.SelectedIndex = 0
            Me.Miete.Value = 0
            Me.Combo8.SelectedIndex = 0
            Me.Combo7.SelectedIndex = 1
            Me.LLaufzeit.Value = 0
            Me.Combo10.SelectedIndex = 0

            For i = 1 To fgSteuSatz.Rows.Count - 1
                For j = 1 To fgSteuSatz.Cols.Count - 1
                    fgSteuSatz(i, j) = ""
                Next
            Next

            Notiz.Value = ""

            combo11.SelectedIndex = 0
            Combo12.SelectedIndex = 0
            Combo13.SelectedIndex = 0
            Combo14.SelectedIndex = 0
            Combo15.SelectedIndex = 0
            Tilg_Restkredit.Value = 0
            USt_Satz.Value = 19
            check5.Checked = True
            combo16.SelectedIndex = 0
            Combo17.SelectedIndex = 0
            combo18.SelectedIndex = 0
            combo19.SelectedIndex = 0
            Combo20.SelectedIndex = 0
            GrErSt.Value = 0
            keineBGL.Value = 0
            Combo22.SelectedIndex = 0
            Combo23.SelectedIndex = 0
            Combo24.SelectedIndex = 0
            GrErSt_L.Value = 0
            Disagio_L.Value = 0

            ' Unlike the other grids, fgGebAfa gets 0 in each data cell instead of an empty
            ' string.
            For i = 1 To fgGebAfa.Rows.Count - 1
                For j = 1 To fgGebAfa.Cols.Count - 1
                    fgGebAfa(i, j) = 0
                Next
            Next
            ' If the file is missing or cannot be read, the empty Catch leaves fgGewSt as it was,
            ' and the other tables still load.
            Try
                fgGewSt.LoadGrid(dateiVerwaltung_SteuernGewsT, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                ' Each row with a non-empty first column gets 100000 in columns 4 and 5. Rows
                ' whose first column is empty are left as loaded.
                For i = 1 To fgGewSt.Rows.Count - 1
                    If fgGewSt(i, 1) <> "" Then
                        fgGewSt(i, 4) = 100000
                        fgGewSt(i, 5) = 100000
                    End If
                Next
            Catch

            End Try
            Try
                fgEst.LoadGrid(dateiVerwaltung_SteuernEst, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            Catch

            End Try
            Try
                fgKöst.LoadGrid(dateiVerwaltung_SteuernKöst, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            Catch

            End Try
            ' Select(0, 0, 0, 0) moves each tax grid's selection to its top-left cell.
            fgGewSt.Select(0, 0, 0, 0)
            fgEst.Select(0, 0, 0, 0)
            fgKöst.Select(0, 0, 0, 0)

            ' Setting ImageIndex to -1 removes the icons from tab pages 1 and 2.
            TabA.TabPages(1).ImageIndex = -1
            TabA.TabPages(2).ImageIndex = -1

        Catch ex As Exception
            ' The message reports the first failure. Controls after the failing step keep their
            ' old values.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub SpeichernUnterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        ' Focusing TabA first makes the control being edited lose focus before speichern runs.
        TabA.Focus()
        speichern()
    End Sub

    Private Sub SpeichernUnterToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem1.Click
        speichernunter()
    End Sub
    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        öffnen()
        ' ausblenden runs again after öffnen, so the loaded values decide what it does.
        ausblenden()
    End Sub


End Class
