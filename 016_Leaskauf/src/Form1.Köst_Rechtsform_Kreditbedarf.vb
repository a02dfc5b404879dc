' Handles input and layout for the tax, legal-form and credit-need parts of the form, and prints
' two grids. The fgKöst handlers share the field inhalt as the text typed into the current cell.
' The key filter checks it and passes it on, and leaving the cell or the grid clears it. The
' cell-change check then erases any entry that is not 0 or 4 characters long. RBA shows or hides
' tax groups for the selected legal form. datenchcheck sets datenok, and Kreditbedarf_berechnen
' rewrites Darlehensbetrag whenever any cost input changes. Changing AK_Datum moves the dependent
' start dates.
Option Strict Off
Option Explicit On
Imports C1.Win.C1FlexGrid

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filters each key typed while a fgKöst cell is being edited, allowing only keys valid for its
    ''' column. Setting e.Handled drops the key before it reaches the cell.
    ''' </summary>
    Public Sub fgKöst_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgKöst.KeyPressEdit
        Try
            Dim keycode As Object
            Dim lenstr, i As Integer
            keycode = Asc(e.KeyChar)

            ' Column 1 accepts only digits, Chr(127) and backspace (Chr(8)), so the year can be
            ' deleted but not given letters or separators.
            If e.Col = 1 Then
                If Not (e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" _
                 Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" _
                  Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8)) Then
                    e.Handled = True
                    e.KeyChar = Nothing
                End If
            ElseIf (e.Col = 2 Or e.Col = 3) Then
                ' Columns 2 and 3 also allow a comma as the decimal separator, but at most one and
                ' never as the first character.
                If Not (e.KeyChar = "," Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" _
                 Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" _
                  Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8)) Then
                    e.Handled = True
                ElseIf e.KeyChar = "," Then
                    ' A comma is refused when inhalt is still empty, so a value can never begin
                    ' with a comma; Exit Sub skips the datenänderung flag and the zahl call.
                    If Len(inhalt) = 0 Then
                        e.Handled = True
                        e.KeyChar = Nothing
                        Exit Sub
                    Else
                        lenstr = Len(inhalt)
                        ' Scans inhalt for an existing comma: with inhalt "12,5" the comma at
                        ' index 2 is found and a second comma is refused.
                        For i = 0 To Len(inhalt) - 1
                            If inhalt.Substring(i, 1) = "," Then
                                e.Handled = True
                                e.KeyChar = Nothing
                                Exit Sub
                            End If
                        Next i
                    End If
                End If
            End If
            ' Reached for every key except the early comma exits, so the change flag is also set
            ' when a key in column 1 was refused.
            datenänderung = True
            ' Only keys that survived the filter are handed to zahl together with inhalt.
            If Not e.Handled Then zahl(inhalt, e.KeyChar)

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message

        End Try
    End Sub

    Private Sub fgKöst_cellleave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgKöst.LeaveCell
        ' Clearing inhalt on leaving a cell makes the comma checks start fresh in the next cell.
        inhalt = ""
    End Sub

    Private Sub fgKöst_cellchanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgKöst.CellChanged
        Try
            ' While löschen is True, cell changes are not validated at all.
            If löschen = True Then Exit Sub
            If e.Col = 1 Then 'Höhe der Restschuld
                Dim lenint As Short
                ' Column 1 must be empty or exactly four characters, matching the "YYYY" hint:
                ' "1234" is kept and styled white, "123" is erased and styled red.
                lenint = Len(fgKöst(fgKöst.Row, fgKöst.Col))
                If lenint = 0 Or lenint = 4 Then
                    TTs.Text = ""
                    TTs.BackColor = Color.Empty
                    Dim rng As CellRange
                    rng = fgKöst.GetCellRange(fgKöst.Row, fgKöst.Col, fgKöst.Row, fgKöst.Col)
                    ' The "white" and "red" styles are looked up in fgGewSt's style collection,
                    ' not in fgKöst's own.
                    rng.Style = fgGewSt.Styles("white")
                Else
                    ' Erasing the cell discards the wrong entry and leaves the status bar message
                    ' to explain the required format.
                    fgKöst.Item(fgKöst.Row, e.Col) = ""
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Format Jahr : YYYY"
                    Dim rng As CellRange
                    rng = fgKöst.GetCellRange(fgKöst.Row, e.Col, fgKöst.Row, e.Col)
                    rng.Style = fgGewSt.Styles("red")
                End If
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    'Sortieren nach Datumseingabe
    Private Sub fgKöst_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgKöst.LostFocus
        Try
            ' KeyPreview is switched off in GotFocus and restored here, so form-level key handling
            ' does not intercept keys while the grid is edited.
            Me.KeyPreview = True
            inhalt = ""
            Call sortiergrid_Zahl(fgKöst, 1)

            ' The tab page shows image 0 when the first data cell holds anything; -1 removes the
            ' image.
            If Len(fgKöst.Item(1, 1)) > 0 Then
                TabA.TabPages(1).ImageIndex = 0
            Else
                TabA.TabPages(1).ImageIndex = -1
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub fgKöst_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgKöst.GotFocus
        Me.KeyPreview = False
    End Sub
    Private Sub Combo10_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo10.SelectedIndexChanged
        RBA()
    End Sub
    ''' <summary>
    ''' All five legal-form radio buttons, and Combo10 above, recompute the layout through RBA.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb1.CheckedChanged, rb2.CheckedChanged, rb3.CheckedChanged, rb4b.CheckedChanged, rb4.CheckedChanged
        RBA()
    End Sub
    Private Sub RBA()
        Try
            ' Everything is made visible first, so the hiding done for rb4b is undone when another
            ' option is chosen.
            GroupBox3.Visible = True
            GroupBox7.Visible = True
            GroupBox5.Visible = True
            GroupBox15.Visible = True
            Combo10.Visible = True
            Label5.Visible = True
            GroupBoxSteuersätze.Visible = True
            ' Combo10 index 0 shows only the tax-rate box; any other index shows the three tax
            ' groups and hides the rate box.
            If Combo10.SelectedIndex = 0 Then
                GroupGewSt.Visible = False
                GroupKöst.Visible = False
                GroupEst.Visible = False
                GroupBoxSteuersätze.Visible = True
            Else
                GroupGewSt.Visible = True
                GroupKöst.Visible = True
                GroupEst.Visible = True
                GroupBoxSteuersätze.Visible = False
            End If
            If rb1.Checked = True Then
                ' Groups are hidden by moving them to 10000,10000, off the form, rather than by
                ' Visible; the shown ones stack at y 345 and 450.
                GroupGewSt.Location = New Point(12, 345)    ' location of groupbox
                GroupEst.Location = New Point(10000, 10000)  '  location of groupbox
                GroupKöst.Location = New Point(12, 450)  '  location of groupbox
                rb5.Enabled = True
                rb6.Enabled = True
                ' For rb1 private use is not allowed, so a value above 0 is reported and reset to
                ' 0; that change fires Privat_Proz.ValueChanged and recalculates the credit need.
                Privat_Proz.Enabled = False
                If Privat_Proz.Value > 0 Then
                    BFG1.reply = MsgBox("Sie hatten eine Privatnutzung von " & Privat_Proz.Text & " % eingegeben." & Chr(13) & "Das Programm berücksichtigt keine Privatnutzung bei Kapitalgesellschaften." & Chr(13) _
                   & "Der Privatanteil wird daher auf 0% gesetzt.", MsgBoxStyle.OkOnly, "Privatnutzung")
                    Privat_Proz.Value = 0
                    Privat_Proz.Enabled = False
                End If
            ElseIf rb2.Checked = True Then
                GroupGewSt.Location = New Point(12, 345)    ' location of groupbox
                GroupEst.Location = New Point(12, 450)  '  location of groupbox
                GroupKöst.Location = New Point(10000, 10000)  '  location of groupbox
                rb5.Enabled = True
                rb6.Enabled = True

                Privat_Proz.Enabled = True

            ElseIf rb3.Checked = True Then
                GroupGewSt.Location = New Point(10000, 10000)    ' location of groupbox
                GroupEst.Location = New Point(12, 345)   '  location of groupbox
                GroupKöst.Location = New Point(10000, 10000)  '  location of groupbox
                rb5.Enabled = True
                rb6.Enabled = True
                Privat_Proz.Enabled = True

            ElseIf rb4.Checked = True Then
                GroupGewSt.Location = New Point(10000, 10000)    ' location of groupbox
                GroupEst.Location = New Point(12, 345)   '  location of groupbox
                GroupKöst.Location = New Point(10000, 10000)  '  location of groupbox
                ' rb6 is checked before rb5 is disabled, so rb4 always ends with the rb6 option
                ' selected.
                rb6.Checked = True
                rb5.Enabled = False
                rb6.Enabled = True
                Privat_Proz.Enabled = True

            ElseIf rb4b.Checked = True Then
                ' rb4b hides every tax group and the boxes reset above, and forces private use to
                ' 100 %.
                GroupGewSt.Location = New Point(10000, 10000)    ' location of groupbox
                GroupEst.Location = New Point(10000, 10000)    ' location of groupbox
                GroupKöst.Location = New Point(10000, 10000)  '  location of groupbox
                Combo10.Visible = False
                Label5.Visible = False
                GroupBoxSteuersätze.Visible = False
                GroupBox3.Visible = False
                GroupBox7.Visible = False
                GroupBox5.Visible = False
                GroupBox15.Visible = False
                Privat_Proz.Enabled = False
                ' The value is written only when it differs, so ValueChanged and the credit
                ' recalculation run only on a real change.
                If Privat_Proz.Value <> 100 Then Privat_Proz.Value = 100
            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    'Sperren der Eingabe in der Testversion vor dem Kreditzins
    Private Sub Ratenzahl_losfocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' When KZOT is False the lease term is forced to 48 months and the user is told why.
            If KZOT = False Then
                LLaufzeit.Value = 48
                BFG1.prompt = "In der Testversion werden einige Eingabefelder überschrieben:" & Chr(13) & "Leasinglaufzeit = 48 Monate"
                BFG1.reply = MsgBox(BFG1.prompt, MsgBoxStyle.OkOnly, "OK")
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub tabc_deselecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs)
        ' Leaving a tab clears the error colour of the status bar.
        TTs.BackColor = Color.Empty
    End Sub
    'Plausibilitätsprüfung der Eingabedaten
    Private Sub datenchcheck()
        Try
            Me.Cursor = System.Windows.Forms.Cursors.Default
            TTs.Text = ""
            TTs.BackColor = Color.Empty
            ' datenok starts False, so every early Exit Sub and the Catch branch leave it False;
            ' only passing all checks sets it True.
            datenok = False
            ' Empty numeric fields are set to 0 so the comparisons below have a value to test.
            If Darlehensbetrag.Text = "" Then Darlehensbetrag.Value = 0
            If Disagio.Text = "" Then Disagio.Value = 0
            If zins.Text = "" Then zins.Value = 0
            If Tzins.Text = "" Then Tzins.Value = 0
            If Rate.Text = "" Then Rate.Value = 0
            Dim irwert As Object = 0
            ' Checks run in a fixed order; the first failure colours its field and the status bar,
            ' focuses the field and stops, so later fields are not re-examined.
            If Darlehensbetrag.Value = 0 Then
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte geben Sie den Darlehensbetrag ein."
                Darlehensbetrag.BackColor = Color.FromArgb(255, 160, 122)
                Darlehensbetrag.Focus()
                Exit Sub
            Else
                Darlehensbetrag.BackColor = Color.Empty
            End If
            If Disagio.Text = "" Then Disagio.Text = 0
            If zins.Text = "" Then zins.Text = 0
            ' RadioButton1 needs an initial repayment rate and RadioButton2 needs a payment
            ' amount; a 0 value counts as missing.
            If RadioButton1.Checked = True And Tzins.Value = 0 Then
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte geben Sie den anfänglichen Tilgungssatz in % ein"
                Tzins.BackColor = Color.FromArgb(255, 160, 122)
                Tzins.Focus()
                Exit Sub
            Else
                Tzins.BackColor = Color.Empty
            End If
            If RadioButton2.Checked = True And Rate.Value = 0 Then
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte geben Sie die Zahlungsrate ein"
                Rate.BackColor = Color.FromArgb(255, 160, 122)
                Rate.Focus()
                Exit Sub
            Else
                Rate.BackColor = Color.Empty
            End If
            If RSchuld.Text = "" Then RSchuld.Value = 0
            ' The RadioButton6 repayment variant is refused when Co1 is at index 2.
            If RadioButton6.Checked = True And Co1.SelectedIndex = 2 Then
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Diese Tilgungsvariante ist bei Festdarlehen oder Zinsbindung bis Darlehensende nicht zulässig."
                RadioButton6.BackColor = Color.FromArgb(255, 160, 122)
                RadioButton6.Focus()
                Exit Sub
            Else
                RadioButton6.BackColor = Color.Empty
            End If
            ' Each first payment, interest and repayment date must be on or after the payout date;
            ' equal dates pass.
            If CDate(Zahlungsdatum.Value) < CDate(Kreditdatum.Value) Then
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Das 1. Zahlungsdatum darf nicht vor dem Kreditauszahlungsdatum liegen."
                Zahlungsdatum.BackColor = Color.FromArgb(255, 160, 122)
                Zahlungsdatum.Focus()
                Exit Sub
            Else
                Zahlungsdatum.BackColor = Color.Empty
            End If
            If CDate(Zinsdatum.Value) < CDate(Kreditdatum.Value) Then
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Das 1. Zinsverrechnungsdatum darf nicht vor dem Kreditauszahlungsdatum liegen."
                Zinsdatum.BackColor = Color.FromArgb(255, 160, 122)
                Zinsdatum.Focus()
                Exit Sub
            Else
                Zinsdatum.BackColor = Color.Empty
            End If
            If CDate(Tilgungsdatum.Value) < CDate(Kreditdatum.Value) Then
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Das 1. Tilgungsverrechnungsdatum darf nicht vor dem Kreditauszahlungsdatum liegen."
                Tilgungsdatum.BackColor = Color.FromArgb(255, 160, 122)
                Tilgungsdatum.Focus()
                Exit Sub
            Else
                Tilgungsdatum.BackColor = Color.Empty
            End If
            ' With Co1 at index 2 the first interest date must also not precede the first payment
            ' date.
            If Co1.SelectedIndex = 2 Then
                If CDate(Zinsdatum.Value) < CDate(Zahlungsdatum.Value) Then
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das 1. Zinsverrechnungsdatum darf nicht vor dem 1. Zahlungsdatum liegen."
                    Zinsdatum.BackColor = Color.FromArgb(255, 160, 122)
                    Zinsdatum.Focus()
                    Exit Sub
                Else
                    Zinsdatum.BackColor = Color.Empty
                End If
            End If
            ' The residual debt must be strictly smaller: a loan of 100000 with a residual of
            ' 100000 fails.
            If RadioButton6.Checked = True And RSchuld.Value >= Darlehensbetrag.Value Then
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Die Restschuld muss kleiner als der Darlehensbetrag sein."
                RSchuld.BackColor = Color.FromArgb(255, 160, 122)
                RSchuld.Focus()
                Exit Sub
            Else
                RSchuld.BackColor = Color.Empty
            End If
            datenok = True
            TTs.Text = ""
            TTs.BackColor = Color.Empty
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub Kreditbedarf_berechnen()
        Try
            ' Empty fields are set to 0 before calculating so the arithmetic below has numbers to
            ' work with.
            If AK.Text = "" Then AK.Value = 0
            If Eigenkapital.Text = "" Then Eigenkapital.Value = 0
            If GrErSt.Text = "" Then GrErSt.Value = 0
            If InvZuschuss.Text = "" Then InvZuschuss.Value = 0
            If Privat_Proz.Text = "" Then Privat_Proz.Value = 0
            If USt_Satz.Text = "" Then USt_Satz.Value = 0
            ' Called before Liquidität is read, since the next line depends on it.
            Afa_Bemessungsgrundlage()
            Nettpreis.Value = Liquidität - GrErSt.Value
            ' GrErSt is subtracted for Nettpreis and added back here, so the credit need is
            ' Liquidität minus equity minus grant: 50000, 3000, 10000 and 5000 give Nettpreis
            ' 47000 and Kreditbedarf 35000.
            Kreditbedarf.Value = Nettpreis.Value + GrErSt.Value - Eigenkapital.Value - InvZuschuss.Value
            ' Overwrites the loan amount, so a manually entered Darlehensbetrag is replaced
            ' whenever any cost input changes.
            Darlehensbetrag.Value = Kreditbedarf.Value
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message

        End Try

    End Sub

    ''' <summary>
    ''' Any change to one of these six cost inputs recalculates the credit need.
    ''' </summary>
    Private Sub Kreditbetrag(ByVal sender As Object, ByVal e As System.EventArgs) Handles InvZuschuss.ValueChanged, AK.ValueChanged, GrErSt.ValueChanged, USt_Satz.ValueChanged, Privat_Proz.ValueChanged, Eigenkapital.ValueChanged
        Kreditbedarf_berechnen()
    End Sub

    Private Sub check5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles check5.Click, combo16.SelectedIndexChanged, combo18.SelectedIndexChanged
        Kreditbedarf_berechnen()
    End Sub
    Private Sub AK_Datum_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AK_Datum.TextChanged
        Try
            ' The acquisition date text is copied into three date pickers; text that does not
            ' convert ends in the Catch branch.
            Kreditdatum.Value = AK_Datum.Text
            Sz_Datum.Value = AK_Datum.Text
            Kautionsdate.Value = AK_Datum.Text
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    Private Sub AK_Datum_valueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AK_Datum.ValueChanged
        Try
            ' Indexes 0 to 3 map to 1, 3, 6 and 12 months; any other index leaves j at its earlier
            ' value.
            Select Case Co2.SelectedIndex
                Case 0
                    j = 1
                Case 1
                    j = 3
                Case 2
                    j = 6
                Case 3
                    j = 12
            End Select
            ' DateAdd clamps the day, so the 31st plus one month lands on the last day of a
            ' shorter month.
            Zahlungsdatum.Value = DateAdd(DateInterval.Month, j, AK_Datum.Value)
            Select Case Co3.SelectedIndex
                Case 0
                    j = 1
                Case 1
                    j = 3
                Case 2
                    j = 6
                Case 3
                    j = 12
            End Select
            Tilgungsdatum.Value = DateAdd(DateInterval.Month, j, AK_Datum.Value)
            Select Case Co4.SelectedIndex
                Case 0
                    j = 1
                Case 1
                    j = 3
                Case 2
                    j = 6
                Case 3
                    j = 12
            End Select
            Zinsdatum.Value = DateAdd(DateInterval.Month, j, AK_Datum.Value)
            ' The first data cell of the rate grid also receives the acquisition date.
            fgLRate.Item(1, 1) = AK_Datum.Value
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message

        End Try
    End Sub
    'Druckfunktionen Ratenplan Grid
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Opens a print preview of fgD without header or footer text.
        fgD.PrintGrid("", PrintGridFlags.ShowPreviewDialog, "", "")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            ' Widths, heights and fixed columns are changed on the grid itself before printing, so
            ' the on-screen grid keeps this layout afterwards.
            For i = 0 To fgÜ.Cols.Count - 1
                fgÜ.Cols(i).Width = 60
            Next
            fgÜ.Cols.Fixed = 0
            For i = 0 To fgÜ.Rows.Count - 1
                fgÜ.Rows(i).Height = 20
            Next
            With fgÜ.PrintParameters.PrintPreviewDialog
                .Text = ""
                ' Manual start position with a maximized window opens the preview full screen.
                .StartPosition = FormStartPosition.Manual
                .WindowState = FormWindowState.Maximized
            End With
            With fgÜ.PrintParameters.PrintDocument.DefaultPageSettings
                ' Margins are in hundredths of an inch, so 1 places the landscape print almost at
                ' the paper edge.
                .Margins.Left = 1
                .Margins.Right = 1
                .Margins.Top = 1
                .Margins.Bottom = 1
                .Landscape = True
            End With
            fgÜ.PrintGrid("", PrintGridFlags.ShowPreviewDialog, "Header", "Footer")

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message

        End Try
    End Sub

End Class
