' Checks the input for one asset across three tabs, and runs company selection and the calculation
' menu of the main form. Each check routine first sets the shared flag datok to False. It stops at
' the first invalid field, switching the tab, colouring the field and the status label, and
' focusing the field. It sets datok to True only when every check passes. DatenGesamtcheck chains
' the checks, so callers must read datok afterwards. The company handlers set FirmaAufruf before
' showing Firma modally, then reload, and Berechnen_Click carries out the action chosen in
' BerechnenForm.
Imports C1.Win.C1FlexGrid
Imports System.Drawing.Printing
Imports system.IO
Imports System.Resources
Imports C1.C1Pdf

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks the tab-0 fields in a fixed order: name, cost, and, only when rabo7 is checked,
    ''' residual book value, takeover year and the locked year. Each passing field has its colour
    ''' reset to Color.Empty, so a highlight from an earlier failed run does not linger.
    ''' </summary>
    Private Sub Datencheck1()
        datok = False
        If WG_Name.Value = "" Then
            TabA.SelectedIndex = 0
            TTs.BackColor = Color.FromArgb(255, 160, 122)
            TTs.Text = "Bitte geben Sie die Bezeichnung des Wirtschaftsgutes ein."
            WG_Name.BackColor = Color.FromArgb(255, 160, 122)
            WG_Name.Focus()
            Exit Sub
        Else
            WG_Name.BackColor = Color.Empty
        End If

        ' An empty text is set to 0 so the following zero test treats a missing cost and a cost of
        ' 0 the same way.
        If AK.Text = "" Then AK.Value = 0
        If AK.Value = 0 Then
            TabA.SelectedIndex = 0
            TTs.BackColor = Color.FromArgb(255, 160, 122)
            TTs.Text = "Bitte geben Sie die Anschaffungs-/Herstellungskosten ein."
            AK.BackColor = Color.FromArgb(255, 160, 122)
            AK.Focus()
            Exit Sub
        Else
            AK.BackColor = Color.Empty
        End If

        If rabo7.Checked Then
            If ÜWert.Text = "" Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte geben Sie den Restbuchwert ein."
                ÜWert.BackColor = Color.FromArgb(255, 160, 122)
                ÜWert.Focus()
                Exit Sub
            Else
                ÜWert.BackColor = Color.Empty
            End If

            ' The takeover year is only required when check2 is unchecked. With check2 checked,
            ' the date in Umb_Datum is checked further down instead.
            If ÜJahr.Text = "" And check2.Checked = False Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte geben Sie das Übernahmejahr ein."
                ÜJahr.BackColor = Color.FromArgb(255, 160, 122)
                ÜJahr.Focus()
                Exit Sub
            Else
                ÜJahr.BackColor = Color.Empty
            End If
        End If

        ' Years up to and including Spjahr are closed. A takeover year equal to Spjahr is
        ' rejected, and only a later year passes.
        If rabo7.Checked = True And check2.Checked = False Then
            If ÜJahr.Value <= Spjahr Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Unzulässiges Jahr: Das Wirtschaftjahr ist gesperrt (Jahresabschluss ist schon erfolgt). Sie können die Sperrung aufheben unter 'Firma bearbeiten/Jahresabschluss."
                ÜJahr.BackColor = Color.FromArgb(255, 160, 122)
                ÜJahr.Focus()
                Exit Sub
            Else
                ÜJahr.BackColor = Color.Empty
            End If
        ElseIf rabo7.Checked = True And check2.Checked = True Then
            ' Only the year part of Umb_Datum is compared, so any day inside a locked year fails.
            If Year(Umb_Datum.Value) <= Spjahr Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Unzulässiges Datum: Das Wirtschaftjahr ist gesperrt (Jahresabschluss ist schon erfolgt). Sie können die Sperrung aufheben unter 'Firma bearbeiten/Jahresabschluss."
                Umb_Datum.BackColor = Color.FromArgb(255, 160, 122)
                Umb_Datum.Focus()
                Exit Sub
            Else
                Umb_Datum.BackColor = Color.Empty
            End If
        End If

        datok = True
    End Sub

    ''' <summary>
    ''' Checks the tab-1 fields. Restwert and Erinnerungswert are compared with AK.Value, so this
    ''' relies on Datencheck1 having already turned an empty cost into a valid number.
    ''' </summary>
    Private Sub datencheck2()
        datok = False
        ' ND is tested as text, so both an empty field and the literal "0" count as missing.
        If ND.Text = "" Or ND.Text = "0" Then
            TabA.SelectedIndex = 1
            TTs.BackColor = Color.FromArgb(255, 160, 122)
            TTs.Text = "Geben sie die Nutzungsdauer ein."
            ND.BackColor = Color.FromArgb(255, 160, 122)
            ND.Focus()
            Exit Sub
        Else
            ND.BackColor = Color.Empty
        End If
        ' The start is compared with the first day of the acquisition month, so any start within
        ' that month passes. For example, an acquisition on the 20th still allows a start on the
        ' 1st. The test is skipped for Combo3 index 1 and for rb4 and rb6, whose start date is 1
        ' January and may lie before the acquisition month. The day.month.year string parses as
        ' intended only under a culture that reads that order.
        If AB_Datum.Value < CDate("01." & Month(AD_Datum.Value) & "." & Year(AD_Datum.Value)) And Combo3.SelectedIndex = 0 And rb6.Checked = False And rb4.Checked = False Then
            TabA.SelectedIndex = 1
            TTs.BackColor = Color.FromArgb(255, 160, 122)
            TTs.Text = "Der Afa-Beginn muss nach dem Anschaffungsdatum liegen"
            AB_Datum.BackColor = Color.FromArgb(255, 160, 122)
            AB_Datum.Focus()
            Exit Sub
        Else
            AB_Datum.BackColor = Color.Empty
        End If
        ' An empty field becomes 0 before the comparison. A residual value equal to AK passes, and
        ' only a larger one fails.
        If Restwert.Text = "" Then Restwert.Value = 0
        If Restwert.Value > AK.Value Then
            TabA.SelectedIndex = 1
            TTs.BackColor = Color.FromArgb(255, 160, 122)
            TTs.Text = "Der Restwert kann nicht größer sein als die Anschaffungskosten"
            Restwert.BackColor = Color.FromArgb(255, 160, 122)
            Restwert.Focus()
            Exit Sub
        Else
            Restwert.BackColor = Color.Empty
        End If
        If Erinnerungswert.Text = "" Then Erinnerungswert.Value = 0
        If Erinnerungswert.Value > AK.Value Then
            TabA.SelectedIndex = 1
            TTs.BackColor = Color.FromArgb(255, 160, 122)
            TTs.Text = "Der Erinnerungswert kann nicht größer sein als die Anschaffungskosten"
            Erinnerungswert.BackColor = Color.FromArgb(255, 160, 122)
            Erinnerungswert.Focus()
            Exit Sub
        Else
            Erinnerungswert.BackColor = Color.Empty
        End If
        ' A declining rate is only demanded when rb2 is selected. Otherwise degr_AfaSatz is not
        ' looked at.
        If rb2.Checked Then
            If degr_AfaSatz.Text = "" Then degr_AfaSatz.Value = 0
            If degr_AfaSatz.Value = 0 Then
                TabA.SelectedIndex = 1
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Der degressive Afa-Satz muss größer als 0 sein."
                degr_AfaSatz.BackColor = Color.FromArgb(255, 160, 122)
                degr_AfaSatz.Focus()
                Exit Sub
            Else
                degr_AfaSatz.BackColor = Color.Empty
            End If
        End If
        datok = True
    End Sub

    ''' <summary>
    ''' Only performance-based depreciation (rb3) needs a total performance on tab 3. On failure
    ''' LAfaGrunddaten runs before the exit, while datok stays False.
    ''' </summary>
    Private Sub datencheck3()
        datok = False
        If rb3.Checked Then
            If Gesleistung.Text = "" Then Gesleistung.Value = 0
            If Gesleistung.Value = 0 Then
                TabA.SelectedIndex = 3
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte geben Sie die Gesamtleistung des Wirtschaftsgutes ein."
                Gesleistung.BackColor = Color.FromArgb(255, 160, 122)
                Gesleistung.Focus()
                LAfaGrunddaten()
                Exit Sub
            Else
                Gesleistung.BackColor = Color.Empty
            End If
        End If
        datok = True
    End Sub

    ''' <summary>
    ''' Any failure to start the calculator is caught and only reported in a message box.
    ''' </summary>
    Private Sub TaschenrechnerToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaschenrechnerToolStripMenuItem.Click
        Try
            Process.Start("calc.exe")
        Catch
            MsgBox("Der Windows-Taschnrechner wurde nicht gefunden")
        End Try
    End Sub

    ''' <summary>
    ''' FirmaAufruf 1 puts the Firma dialog into create mode, and it is reset to 0 once the modal
    ''' dialog closes. NeueFirma_Wechseln then reloads the company grid and the assets.
    ''' </summary>
    Private Sub NeuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuToolStripMenuItem.Click
        GroupBox1.Visible = False
        FirmaAufruf = 1
        Firma.ShowDialog()
        FirmaAufruf = 0
        If FirmenExistieren Then ToolStripButton_Löschen.Enabled = True
        GroupBox1.Visible = True
        NeueFirma_Wechseln()
    End Sub

    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        If Not FirmenExistieren Then
            MsgBox("Es existiert noch keine Firma. Sie müssen zunächst über Datei/Firma neu eine Firma anlegen.")
            Exit Sub
        End If
        ' The index is remembered before the dialog so the company grid is reloaded only when the
        ' dialog changed firmenindex. The asset grid is still cleared down to its header row and
        ' reloaded by Laden in every case.
        Dim fi As Integer = firmenindex
        FirmaAufruf = 0
        Firma.ShowDialog()
        fg.Rows.Count = 1
        If fi <> firmenindex Then
            Try
                fg_Firma.LoadGrid(Firma_Speicherort, FileFormatEnum.Excel, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                ' Column 1 of the selected company row supplies the name shown in the window
                ' title.
                Me.Text = "Abschreibung und Anlagevermögen * dalbera.com         " & fg_Firma(firmenindex, 1)
            Catch
                MsgBox("Es ist keine Firma vorhanden. Sie müssen zunächst einmal eine Firma anlegen über Datei/Firma anlegen.")
                ' If the company file cannot be read, the selection falls back to row 1, the first
                ' row after the header.
                firmenindex = 1
            End Try
        End If
        Laden()
    End Sub

    ''' <summary>
    ''' Does the same reload as the open handler, but unconditionally: it clears the asset grid,
    ''' reads the company file, sets the title and calls Laden.
    ''' </summary>
    Private Sub NeueFirma_Wechseln()
        If Not FirmenExistieren Then
            MsgBox("Es existiert noch keine Firma. Sie müssen zunächst über Datei/Firma neu eine Firma anlegen.")
            Exit Sub
        End If
        Dim fi As Integer = firmenindex
        FirmaAufruf = 0
        fg.Rows.Count = 1
        Try
            fg_Firma.LoadGrid(Firma_Speicherort, FileFormatEnum.Excel, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            Me.Text = "Abschreibung und Anlagevermögen * dalbera.com         " & fg_Firma(firmenindex, 1)
        Catch
            MsgBox("Es ist keine Firma vorhanden. Sie müssen zunächst einmal eine Firma anlegen über Datei/Firma anlegen.")
            firmenindex = 1
        End Try
        Laden()
    End Sub

    ''' <summary>
    ''' Mode 2 is the delete mode. If the dialog leaves FirmaAufruf at 2, the mode is reset and the
    ''' data reloaded; if the dialog changed it, nothing happens.
    ''' </summary>
    Private Sub Firma_Löschen(ByVal sender As Object, ByVal e As System.EventArgs) Handles Firma_LöschenToolStripMenuItem.Click
        FirmaAufruf = 2
        Firma.ShowDialog()
        If FirmaAufruf <> 2 Then Exit Sub
        FirmaAufruf = 0
        Laden()
    End Sub

    ''' <summary>
    ''' Mode 3 is the edit mode. firmenindex is restored after the dialog, so browsing inside the
    ''' dialog does not switch the current company.
    ''' </summary>
    Private Sub Firma_bearbeitenToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem1.Click
        Dim i As Integer = firmenindex
        FirmaAufruf = 3
        Firma.ShowDialog()
        firmenindex = i
        DEAktiv()
    End Sub

    Private Sub LöschenFirmenRückgängigMachenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LöschenFirmenRückgängigMachenToolStripMenuItem.Click
        Try
            ' The dialog result is held as Object and compared with MsgBoxResult.No, so any other
            ' answer continues.
            Dim ab As Object = MsgBox("Wollen Sie wirklich alle gelöschten Firme reaktivieren ?", MsgBoxStyle.YesNo, "Reaktivieren")
            If ab = MsgBoxResult.No Then Exit Sub
            fg_Firma.LoadGrid(Firma_Speicherort, FileFormatEnum.Excel, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            ' Reactivation works by setting every data row of the company file to height 16 and
            ' saving the grid back. Row 0, the header, is left alone.
            For j = 1 To fg_Firma.Rows.Count - 1
                fg_Firma.Rows(j).Height = 16
            Next
            fg_Firma.SaveGrid(Firma_Speicherort, FileFormatEnum.Excel, FileFlags.AsDisplayed, System.Text.Encoding.Default)
        Catch ex As Exception
            MsgBox("Fehler: " & Chr(13) & "Es existiert noch keine gelöschte Firma." & Chr(13) & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Änderungscheck runs before the modal BerechnenForm, which supplies Berechnenaktion and the
    ''' index values. Action 1 recomputes and shows asset cards, action 2 builds the asset schedule,
    ''' and action 3 builds the asset list.
    ''' </summary>
    Private Sub Berechnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Berechnen.Click
        Änderungscheck()
        BerechnenForm.ShowDialog()
        If Berechnenaktion = 1 Then
            ' Index2 0 recomputes only the loaded row and needs aktiveZeile above 0. Index 1
            ' recomputes every row, and index 2 recomputes rows whose account lies in the chosen
            ' range.
            If Berechnen_Index2 = 0 Then
                Cursor = Cursors.WaitCursor
                If aktiveZeile <= 0 Then
                    MsgBox("Sie müssen zunächst das Wirtschaftsgut laden. D.h.: Das Wirtschaftsgut in der Tabelle anklicken.", MsgBoxStyle.OkOnly, "Anlagenkartei")
                    Cursor = System.Windows.Forms.Cursors.Default
                    Exit Sub
                End If
                anlagenkartei_berechnen(aktiveZeile, 0)
                anlagenkartei_zeigen(aktiveZeile)
                Cursor = System.Windows.Forms.Cursors.Default
            ElseIf Berechnen_Index2 = 1 Then
                Dim x As Integer
                Cursor = Cursors.WaitCursor
                For x = 1 To fg.Rows.Count - 1
                    Cursor = Cursors.WaitCursor
                    anlagenkartei_berechnen(x, 0)
                    anlagenkartei_zeigen(x)
                    Cursor = System.Windows.Forms.Cursors.Default
                Next x
                Cursor = System.Windows.Forms.Cursors.Default
            ElseIf Berechnen_Index2 = 2 Then
                Dim x As Integer
                Cursor = Cursors.WaitCursor
                For x = 1 To fg.Rows.Count - 1

                    ' Column 62 holds a row position in fgSachKo. The +1 skips that grid's header,
                    ' and column 2 gives the account number.
                    Dim sakonr As Integer = fgSachKo(CInt(fg(x, 62)) + 1, 2)
                    ' Both bounds are inclusive. With Sako1 100 and Sako2 199, an asset on account
                    ' 150 is included, while one on 200 is skipped.
                    If sakonr >= Berechnen_Sako1 And sakonr <= Berechnen_Sako2 Then
                        anlagenkartei_berechnen(x, 0)
                        anlagenkartei_zeigen(x)
                        Cursor = Cursors.Default
                    End If
                Next
            End If
            Cursor = Cursors.Default
        ElseIf Berechnenaktion = 2 Then
            Cursor = Cursors.WaitCursor
            Dim AnSpFG As New C1FlexGrid
            ' AnSp_index is reset before the loop and read after it as the number of schedule
            ' entries collected. Zero leads to the message instead of the report.
            AnSp_index = 0
            fg_Sp.Cols.Count = 20
            ' fg_Sp gets five more rows than fg has before the loop, then columns 18 to 19 are
            ' sorted ascending.
            fg_Sp.Rows.Count = fg.Rows.Count + 5
            Dim x As Integer
            For x = 1 To fg.Rows.Count - 1
                anlagenkartei_berechnen(x, Berechnen_Index3)
                Cursor = Cursors.Default
            Next
            fg_Sp.Sort(C1.Win.C1FlexGrid.SortFlags.Ascending, 18, 19)
            If AnSp_index > 0 Then
                anlagenspiegel()
            Else
                MsgBox("Es existiert kein Wirtschaftsgut zum Bilanzstichtag")
            End If
        ElseIf Berechnenaktion = 3 Then
            AnSp_index = 0
            Cursor = Cursors.WaitCursor
            Dim x As Integer
            For x = 1 To fg.Rows.Count - 1
                anlagenkartei_berechnen(x, Berechnen_Index3)
            Next
            ' After the loop the list grid is cut to AnSp_index rows plus the header, so only
            ' filled rows remain. It is then sorted by column 1, the account.
            fg_Sp.Cols.Count = 10
            fg_Sp.Rows.Count = AnSp_index + 1
            fg_Sp.Sort(C1.Win.C1FlexGrid.SortFlags.Ascending, 1)
            fg_Sp.Rows(0).TextAlign = TextAlignEnum.CenterCenter
            fg_Sp(0, 1) = "Sachkonto"
            fg_Sp(0, 2) = "Bezeichnung"
            fg_Sp(0, 3) = "Inventar-Nr."
            fg_Sp(0, 4) = "Kostenstelle"
            fg_Sp(0, 5) = "HAK"
            fg_Sp(0, 6) = "Anschaffungsdatum"
            fg_Sp(0, 7) = "Afa-Art"
            fg_Sp(0, 8) = "ND(Monate)"
            fg_Sp(0, 9) = "Buchwert"
            ' Column 0 is hidden by giving it width 0.
            fg_Sp.Cols(0).Width = 0
            fg_Sp.Cols(2).Width = 250
            fg_Sp.Cols(6).Width = 120
            fg_Sp.Cols(5).Format = "##,##0.00"
            fg_Sp.Cols(9).Format = "##,##0.00"
            If AnSp_index > 0 Then
                anlagenverzeichnisZ.anlagenverzeichnis_zeigen()
            Else
                MsgBox("Es existiert kein Wirtschaftsgut zum Bilanzstichtag")
            End If
            Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Runs the three checks in tab order. datok ends up False at the first failing check, or True
    ''' when all pass.
    ''' </summary>
    Private Sub DatenGesamtcheck()
        Datencheck1()
        If Not datok Then Exit Sub
        datencheck2()
        If Not datok Then Exit Sub
        datencheck3()
        If Not datok Then Exit Sub
    End Sub

    ''' <summary>
    ''' Index 1 applies a half-year rule. An acquisition in month 7 or later starts on 1 July, and
    ''' earlier months start on 1 January, so March gives January and September gives July. With rb5
    ''' the start is always 1 January. The date field is disabled so the user cannot override it.
    ''' </summary>
    Private Sub Combo3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo3.SelectedIndexChanged
        If Combo3.SelectedIndex = 1 Then
            If rb5.Checked = False Then
                If Month(AD_Datum.Value) >= 7 Then
                    AB_Datum.Value = "01.07." & CStr(Year(AD_Datum.Value))
                Else
                    AB_Datum.Value = "01.01." & CStr(Year(AD_Datum.Value))
                End If
                AB_Datum.Enabled = False
            ElseIf rb5.Checked Then
                AB_Datum.Value = "01.01." & CStr(Year(AD_Datum.Value))
                AB_Datum.Enabled = False
            End If
        Else
            ' For other indices the field is editable again. A start before the acquisition date
            ' is moved to the first of the acquisition month.
            AB_Datum.Enabled = True
            If AB_Datum.Value < AD_Datum.Value Then
                AB_Datum.Value = "01." & CStr(Month(AD_Datum.Value)) & "." & CStr(Year(AD_Datum.Value))
            End If
        End If
    End Sub

    ''' <summary>
    ''' EinAusblenden runs first, then the start date is derived from the selected method. rb1, rb2,
    ''' rb3, rb7 and rb8 start on the first of the acquisition month, and rb4 and rb6 on 1 January.
    ''' For example, a mid-May acquisition gives 1 May or 1 January respectively.
    ''' </summary>
    Private Sub AD_Datum_Steuern()
        EinAusblenden()
        If rb1.Checked Or rb2.Checked Or rb3.Checked Or rb7.Checked Or rb8.Checked Then
            AB_Datum.Value = "01." & CStr(Month(CDate(AD_Datum.Value))) & "." & CStr(Year(CDate(AD_Datum.Value)))
        ElseIf rb4.Checked Or rb6.Checked Then
            AB_Datum.Value = "01.01." & CStr(Year(CDate(AD_Datum.Value)))
        ElseIf rb5.Checked Then
            ' For rb5 the building type row in fg_GebAfa (+1 skips the header) decides: a 1 in
            ' column 6 means 1 January, and anything else means the first of the month.
            If fg_GebAfa(Combo5.SelectedIndex + 1, 6) = 1 Then
                AB_Datum.Value = "01.01." & CStr(Year(CDate(AD_Datum.Value)))
            Else
                AB_Datum.Value = "01." & CStr(Month(CDate(AD_Datum.Value))) & "." & CStr(Year(CDate(AD_Datum.Value)))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the value held when the field gained focus, so the previous acquisition date is still
    ''' available after the user edits it.
    ''' </summary>
    Private Sub AD_Datum_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles AD_Datum.GotFocus
        AD_Datum_Alt = AD_Datum.Value
    End Sub
End Class
