' Tracks whether the user has changed any input on the form, and saves the data to disk. GotFocus
' handlers store a control's value in a shared field (wertalt, comboindexalt or checkindexalt).
' The matching Leave and LostFocus handlers compare the current value with it and, if it differs,
' set datenänderung and call ausblenden. datenänderung drives the save prompts in
' Form1_formclosing and Änderungscheck, which call speichern; speichern writes to the known
' Dateiname or falls back to speichernunter, which asks for a path. Each save writes EG as a
' binary file, plus three tax grids as comma text in the same folder.
Imports C1.Win.C1FlexGrid

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs for each numeric box as focus leaves it, along with TextBox_lostfocus_Zahl for the same
    ''' box; both compare against the value stored by TextBox_gotfocus, so the second run reaches
    ''' the same result.
    ''' </summary>
    Private Sub TextBox_Leave_Zahl(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Kreditbedarf.Leave, Eigenkapital.Leave, Darlehensbetrag.Leave, Tilg_Restkredit.Leave, RSchuld.Leave, InvZulage.Leave, InvZuschuss.Leave, LLaufzeit.Leave, Laufzeit_LKredit.Leave, Zinsbindung.Leave, Tzins.Leave, Rate.Leave, Sz.Leave, Disagio.Leave, Sparkaution.Leave, zins.Leave, Kredit_L_Zi.Leave, Nettpreis.Leave, Miete.Leave, Privat_Proz.Leave, Afa_Satz.Leave, restwert.Leave, USt_Satz.Leave, AK.Leave, ND.Leave, Kalk_Zins.Leave, Marktwert.Leave, GrErSt.Leave, keineBGL.Leave, Vergleichs_ND.Leave, GrErSt_L.Leave, Disagio_L.Leave
        Try
            tb = sender
            ' An emptied box is filled with 0 so CDbl below gets a number; a box holding 0 on
            ' entry and then cleared compares 0 with 0 and is not counted as a change.
            If tb.Text = "" Then tb.Text = 0
            ' The comparison is numeric, so text that parses to the same number is not a change.
            ' If either value is not a number, CDbl throws, the empty Catch drops it, and
            ' datenänderung stays as it was.
            If CDbl(wertalt) <> CDbl(tb.Text) Then
                datenänderung = True
                ausblenden()
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub TextBox_lostfocus_Zahl(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Kreditbedarf.LostFocus, Eigenkapital.LostFocus, Darlehensbetrag.LostFocus, Tilg_Restkredit.LostFocus, RSchuld.LostFocus, InvZulage.LostFocus, InvZuschuss.LostFocus, LLaufzeit.LostFocus, Laufzeit_LKredit.LostFocus, Zinsbindung.LostFocus, Tzins.LostFocus, Rate.LostFocus, Sz.LostFocus, Disagio.LostFocus, Sparkaution.LostFocus, zins.LostFocus, Kredit_L_Zi.LostFocus, Nettpreis.LostFocus, Miete.LostFocus, Privat_Proz.LostFocus, Afa_Satz.LostFocus, restwert.LostFocus, USt_Satz.LostFocus, AK.LostFocus, ND.LostFocus, Kalk_Zins.LostFocus, Marktwert.LostFocus, GrErSt.LostFocus, keineBGL.LostFocus, Vergleichs_ND.LostFocus, GrErSt_L.LostFocus, Disagio_L.LostFocus
        Try
            tb = sender
            If tb.Text = "" Then tb.Text = 0
            If CDbl(wertalt) <> CDbl(tb.Text) Then
                datenänderung = True
                ausblenden()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Stores the box's text on entry in wertalt, which the Zahl and Datum handlers compare
    ''' against. wertalt is one field shared by every box.
    ''' </summary>
    Private Sub TextBox_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Kreditbedarf.GotFocus, Eigenkapital.GotFocus, Darlehensbetrag.GotFocus, Tilg_Restkredit.GotFocus, RSchuld.GotFocus, InvZulage.GotFocus, InvZuschuss.GotFocus, LLaufzeit.GotFocus, Laufzeit_LKredit.GotFocus, Zinsbindung.GotFocus, Tzins.GotFocus, Rate.GotFocus, Sz.GotFocus, Disagio.GotFocus, Sparkaution.GotFocus, zins.GotFocus, Kredit_L_Zi.GotFocus, Nettpreis.GotFocus, Miete.GotFocus, Privat_Proz.GotFocus, Afa_Satz.GotFocus, restwert.GotFocus, USt_Satz.GotFocus, AK.GotFocus, ND.GotFocus, Kalk_Zins.GotFocus, Marktwert.GotFocus, GrErSt.GotFocus, keineBGL.GotFocus, Vergleichs_ND.GotFocus, GrErSt_L.GotFocus, Disagio_L.GotFocus
        Try

            tb = sender
            wertalt = tb.Text
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Date boxes are compared as plain text, not parsed, so any edit to the characters counts as a
    ''' change, and no empty-box default is applied.
    ''' </summary>
    Private Sub TextBox_Leave_Datum(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Kreditdatum.Leave, Zahlungsdatum.Leave, Tilgungsdatum.Leave, Kautionsdate.Leave, AK_Datum.Leave, InvZulDat.Leave, Zinsdatum.Leave, Sz_Datum.Leave
        Try


            tb = sender
            If wertalt <> tb.Text Then
                datenänderung = True
                ausblenden()
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub TextBox_lostfocus_Datum(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Kreditdatum.LostFocus, Zahlungsdatum.LostFocus, Tilgungsdatum.LostFocus, Kautionsdate.LostFocus, AK_Datum.LostFocus, InvZulDat.LostFocus, Zinsdatum.LostFocus, Sz_Datum.LostFocus
        Try
            tb = sender
            If wertalt <> tb.Text Then
                datenänderung = True
                ausblenden()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Stores the selection index on entry in comboindexalt, which combo_leave reads.
    ''' </summary>
    Private Sub combo_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Co1.GotFocus, Combo7.GotFocus, Combo8.GotFocus, Combo9.GotFocus, Combo10.GotFocus, Combo12.GotFocus, Combo13.GotFocus, Combo14.GotFocus, Combo17.GotFocus, combo16.GotFocus, Combo22.GotFocus, Combo23.GotFocus, combo11.GotFocus, Combo24.GotFocus, combo19.GotFocus, combo18.GotFocus, Combo20.GotFocus, combo6.GotFocus, combo2.GotFocus, Co2.GotFocus, Co3.GotFocus, Co4.GotFocus, Combo15.GotFocus, Combo1.GotFocus, Combo5.GotFocus
        tk = sender
        comboindexalt = tk.SelectedIndex
    End Sub
    Private Sub combo_leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Co1.Leave, Combo7.Leave, Combo8.Leave, Combo9.Leave, Combo10.Leave, Combo12.Leave, Combo13.Leave, Combo14.Leave, Combo17.Leave, combo16.Leave, Combo22.Leave, Combo23.Leave, combo11.Leave, Combo24.Leave, combo19.Leave, combo18.Leave, Combo20.Leave, combo6.Leave, combo2.Leave, Co2.Leave, Co3.Leave, Co4.Leave, Combo15.Leave, Combo1.Leave, Combo5.Leave

        Try
            tk = sender

            ' Only the index is compared, so choosing another entry and then returning to the
            ' original before leaving is not flagged.
            If tk.SelectedIndex <> comboindexalt Then
                datenänderung = True
                ausblenden()
            End If
        Catch ex As Exception
        End Try


    End Sub
    ''' <summary>
    ''' checkindexalt keeps the Checked state on entry; checkbox_leave flags a change only if the
    ''' state differs on exit, so toggling twice counts as no change.
    ''' </summary>
    Private Sub checkbox_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check5.GotFocus, check4.GotFocus, Check3.GotFocus, Check2.GotFocus
        Try
            tc = sender
            checkindexalt = tc.Checked
        Catch ex As Exception
        End Try
    End Sub
    Private Sub checkbox_leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check5.Leave, check4.Leave, Check3.Leave, Check2.Leave
        Try
            tc = sender
            If tc.Checked <> checkindexalt Then
                datenänderung = True
                ausblenden()
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub tabA_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabA.Click
        Try
            ' KeyPreview is switched on for every tab except index 2, where the form stops seeing
            ' key events first.
            Me.KeyPreview = True
            If TabA.SelectedIndex = 2 Then
                Me.KeyPreview = False
                Exit Sub
            End If
            If TabA.SelectedIndex = 0 Then
                ' On the first tab, the three tax grids have their selection reset to row 0,
                ' column 0.
                fgGewSt.Select(0, 0, 0, 0)
                fgEst.Select(0, 0, 0, 0)
                fgKöst.Select(0, 0, 0, 0)
            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " + ex.Message
        End Try
    End Sub

    Private Sub tabA_change(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabA.Deselected
        ' Leaving any tab clears the status text and its colour, so a message shown on one tab,
        ' such as a save error, does not stay visible on the next.
        TTs.Text = ""
        TTs.BackColor = Color.Empty
    End Sub

    Private Sub Form1_formclosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            ' Moving focus to the tool strip first makes the control being edited fire its Leave
            ' and LostFocus handlers, so an edit made just before closing is recorded in
            ' datenänderung before the flag is tested.
            ToolStrip1.Focus()
            If datenänderung = True Then
                Dim wert = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." + vbCr + "Wir empfehlen Ihnen Ihre Eingaben zu speichern." + vbCr + vbCr + "Möchten Sie nun speichern ?", MsgBoxStyle.YesNoCancel, "Speichern")
                If wert = MsgBoxResult.Cancel Then
                    e.Cancel = True
                ElseIf wert = MsgBoxResult.No Then
                    ' Clearing the flag before Me.Close means no second prompt appears if closing
                    ' passes through this handler again.
                    datenänderung = False
                    Me.Close()
                ElseIf wert = MsgBoxResult.Yes Then
                    speichern()
                    ' A save that failed or was not confirmed leaves datenänderung set; closing is
                    ' then cancelled and the user stays on the form.
                    If datenänderung = True Then
                        e.Cancel = True
                        Exit Sub
                    End If
                    datenänderung = False
                    Me.Close()
                End If
            End If
        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub
    Private Sub Änderungscheck()
        Try
            ToolStrip1.Focus()
            If datenänderung = True Then
                ' Unlike the closing prompt, this one offers only Yes and No; No discards the
                ' changes just by clearing the flag.
                Dim wert = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." + vbCr + "Wir empfehlen Ihnen Ihre Eingaben zu speichern." + vbCr + vbCr + "Möchten Sie nun speichern ?", MsgBoxStyle.YesNo, "Speichern")
                If wert = MsgBoxResult.No Then
                    datenänderung = False
                ElseIf wert = MsgBoxResult.Yes Then
                    speichern()
                    ' datok is set outside this file; the form closes only when datok is True and
                    ' the save cleared datenänderung, otherwise the method returns with the flag
                    ' still set.
                    If datok = False Or datenänderung = True Then Exit Sub
                    datenänderung = False
                    ' Me.Close raises Form1_formclosing, which finds datenänderung False and
                    ' closes without asking again.
                    Me.Close()
                End If
            End If
        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub
    Private Sub speichernunter()
        Try
            ' Focusing the tab control makes the last edited input fire its Leave handlers before
            ' Eingabedaten runs and the data are written.
            TabA.Focus()
            Eingabedaten()
            Dim Pfad, dn As String
            SaveFileDialog1.Filter = "(*.LKV)|*.LKV"
            ' The dialog opens with the current Dateiname; speichern clears it first when no file
            ' has been saved yet.
            SaveFileDialog1.FileName = Dateiname

            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' EG is written in the binary format that öffnen reads back.
                EG.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.Binary, FileFlags.AsDisplayed)
                Dateiname = SaveFileDialog1.FileName
                ' Companion paths are built from the chosen folder and base name: for
                ' C:\Daten\Kunde.LKV, Pfad is C:\Daten and dn is Kunde, so the GewSt grid goes to
                ' C:\Daten\Leasing_GewStKA_Kunde, with no extension.
                Pfad = System.IO.Path.GetDirectoryName(SaveFileDialog1.FileName)
                dn = System.IO.Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName)
                Dim dgeb, dE, dS, dRate, dGewSt, dKöst, dZ As String
                dGewSt = Pfad & "\Leasing_GewStKA_" & dn
                dE = Pfad & "\Leasing_EstKA_" & dn
                dKöst = Pfad & "\Leasing_KöstKA_" & dn
                dS = Pfad & "\Leasing_fgStilg_" & dn
                dZ = Pfad & "\Leasing_fgzins_" & dn
                dgeb = Pfad & "\Leasing_fggebühr_" & dn
                dRate = Pfad & "\Leasing_fgrate_" & dn

                ' The three tax grids are stored as comma-separated text in Encoding.Default, as
                ' displayed rather than as raw cell values.
                fgGewSt.SaveGrid(dGewSt, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                fgEst.SaveGrid(dE, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                fgKöst.SaveGrid(dKöst, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                ' The title, status bar and both flags are updated only after every write has
                ' succeeded; an exception skips these lines and leaves datenänderung set.
                Me.Text = "Finanzierung vs. Leasing " + Programmname + "     " + Dateiname
                TTs.Text = Dateiname
                datenänderung = False
                abbruch = False
            Else
                ' abbruch tells callers that the user dismissed the dialog and nothing was
                ' written.
                abbruch = True
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub
    Private Sub speichern()
        Try
            ' With a known file name, the files are overwritten in place without a dialog, in the
            ' same layout as speichernunter.
            If Dateiname <> "" Then
                Eingabedaten()
                Dim Pfad, dn As String
                SaveFileDialog1.FileName = Dateiname
                EG.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.Binary, FileFlags.AsDisplayed)
                Pfad = System.IO.Path.GetDirectoryName(SaveFileDialog1.FileName)
                dn = System.IO.Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName)
                Dim dgeb, dE, dS, dRate, dGewSt, dKöst, dZ As String
                dGewSt = Pfad & "\Leasing_GewStKA_" & dn
                dE = Pfad & "\Leasing_EstKA_" & dn
                dKöst = Pfad & "\Leasing_KöstKA_" & dn
                dS = Pfad & "\Leasing_fgStilg_" & dn
                dZ = Pfad & "\Leasing_fgzins_" & dn
                dgeb = Pfad & "\Leasing_fggebühr_" & dn
                dRate = Pfad & "\Leasing_fgrate_" & dn

                fgGewSt.SaveGrid(dGewSt, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                fgEst.SaveGrid(dE, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                fgKöst.SaveGrid(dKöst, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                ' The flag is cleared only after all four writes; any exception jumps to the Catch
                ' and leaves it True, which the callers treat as a failed save.
                datenänderung = False
            Else
                ' With no file yet, the dialog opens with an empty name, and speichernunter sets
                ' Dateiname and the flags.
                SaveFileDialog1.FileName = ""
                speichernunter()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
End Class
