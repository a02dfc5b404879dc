' Event handlers for Form1's input controls and menu items. Several controls mirror others: when
' Co1 is at index 2, Co2's choice is copied to Co3 and Co4 and the payment date to the repayment
' and interest dates. When combo11 is at index 2, the repayment controls are locked and Combo12
' and Combo24 keep following Combo9. After the settings dialog closes, fgVW is reloaded and its
' row 12 sets the tooltip timing. Most handlers catch errors and write them to TTs, so a failure
' never stops the form.
Imports ratenkredit.ratenkredit
Imports dLL_Kredite

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The unit label follows Combo13: indices 0 and 2 show euro, index 1 shows percent, and any
    ''' other index leaves the label as it was.
    ''' </summary>
    Private Sub Combo13_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo13.SelectedIndexChanged
        Try
            Select Case Combo13.SelectedIndex
                Case 0 : Label29.Text = "€"
                Case 1 : Label29.Text = "%"
                Case 2 : Label29.Text = "€"
                Case Else
            End Select
        Catch f As Exception
            TTs.Text = "Fehler: " + f.Message
        End Try
    End Sub

    Private Sub Co2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Co2.SelectedIndexChanged
        Try
            ' Co3 and Co4 take Co2's index position by position, so they need at least as many
            ' items as Co2; if they have fewer, setting the index throws and the error goes to
            ' TTs.
            If Co1.SelectedIndex = 2 Then

                Co4.SelectedIndex = Co2.SelectedIndex

                Co3.SelectedIndex = Co2.SelectedIndex

            End If

        Catch f As Exception
            TTs.Text = "Fehler: " + f.Message
        End Try
    End Sub

    ''' <summary>
    ''' Both TextChanged and ValueChanged are handled, so the dates are copied whichever event the
    ''' picker raises.
    ''' </summary>
    Private Sub Zahlungsdatum_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Zahlungsdatum.TextChanged, Zahlungsdatum.ValueChanged
        Try
            If Co1.SelectedIndex = 2 Then

                Tilgungsdatum.Value = Zahlungsdatum.Value

                Zinsdatum.Value = Zahlungsdatum.Value

            End If

        Catch f As Exception
            TTs.Text = "Fehler: " + f.Message
        End Try
    End Sub

    Private Sub combo11_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo11.SelectedIndexChanged
        Try
            ' While combo11 is hidden, changes to its selection do not enable or lock anything.
            If combo11.Visible Then

                Select Case combo11.SelectedIndex

                    Case 0, 1

                        Tilgungsdatum.Enabled = True
                        Combo12.Enabled = True
                        Combo13.Enabled = True
                        Combo24.Enabled = True
                        Tilg_Restkredit.Enabled = True

                    Case 2

                        ' Index 2 fixes the repayment settings: Combo13 goes to percent (its
                        ' handler then shows "%"), the remaining loan is set to 0, and Combo12 and
                        ' Combo24 take Combo9's index before they are disabled. After that, only
                        ' Combo9's handler changes them.
                        Combo13.SelectedIndex = 1

                        Tilg_Restkredit.Value = 0

                        Combo12.SelectedIndex = Combo9.SelectedIndex
                        Combo24.SelectedIndex = Combo9.SelectedIndex

                        Combo12.Enabled = False
                        Combo13.Enabled = False
                        Combo24.Enabled = False
                        Tilg_Restkredit.Enabled = False

                End Select

            End If

        Catch f As Exception
            ' Unlike the other handlers, this one reports errors in a message box.
            MsgBox("Fehler: " + f.Message)
        End Try
    End Sub

    Private Sub Combo9_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo9.SelectedIndexChanged
        Try
            ' While combo11 is at index 2, Combo12 and Combo24 keep following Combo9.
            If combo11.SelectedIndex = 2 Then

                Combo12.SelectedIndex = Combo9.SelectedIndex
                Combo24.SelectedIndex = Combo9.SelectedIndex

            End If

        Catch f As Exception
            TTs.Text = "Fehler: " + f.Message
        End Try
    End Sub

    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        Try
            DegrAfaForm.ShowDialog()
        Catch f As Exception
            TTs.Text = "Fehler: " + f.Message
        End Try
    End Sub

    Private Sub Privat_Proz_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Privat_Proz.ValueChanged
        Try
            ' A value above 100 is reset to 0, not capped at 100. For example, 120 becomes 0, so
            ' combo18 ends up fixed at index 0.
            If Privat_Proz.Value > 100 Then Privat_Proz.Value = 0

            ' Item 1 of combo18 shows the remaining share. For example, Privat_Proz 30 gives hi2 =
            ' 70 and the text "70 %".
            Dim hi2 As Double = 100 - Privat_Proz.Value

            combo18.Items(1) = CType(hi2, String) & " %"

            ' At 0 or at 100 only one choice in combo18 applies, so it is selected and the list is
            ' locked; any value in between lets the user choose.
            If Privat_Proz.Value = 0 Then

                combo18.SelectedIndex = 0
                combo18.Enabled = False

            ElseIf Privat_Proz.Value = 100 Then

                combo18.SelectedIndex = 1
                combo18.Enabled = False

            Else
                combo18.Enabled = True
            End If

        Catch f As Exception
            TTs.Text = "Fehler: " + f.Message
        End Try
    End Sub

    Private Sub check5_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check5.CheckedChanged
        Try
            ' The item count tells whether the "ohne USt" entry is present: two items means it is
            ' not, three means it is.
            hi1 = Combo22.Items.Count

            If check5.Checked = False Then

                If hi1 = 2 Then Combo22.Items.Add("ohne USt")

                ' Unchecked forces the "ohne USt" entry and locks the list; checked removes that
                ' entry and unlocks the list.
                Combo22.SelectedIndex = 2
                Combo22.Enabled = False

            Else
                If hi1 = 3 Then Combo22.Items.RemoveAt(2)

                Combo22.Enabled = True

            End If

            ' If the list is left with no selection, for example after the selected third item was
            ' removed, it falls back to index 1.
            If Combo22.SelectedIndex = -1 Then Combo22.SelectedIndex = 1

        Catch f As Exception
            TTs.Text = "Fehler: " + f.Message
        End Try
    End Sub

    Private Sub rb5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb5.CheckedChanged
        Try
            If rb5.Checked Then
                Zinsabgrenz_berechnen = True
            Else
                Zinsabgrenz_berechnen = False
            End If

        Catch f As Exception
            TTs.Text = "Fehler: " + f.Message
        End Try
    End Sub

    Private Sub VerwaltungToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerwaltungToolStripMenuItem.Click
        Try
            ' The wait cursor stays while the modal dialog is open; the Catch block restores the
            ' default cursor if anything fails.
            Me.Cursor = Cursors.WaitCursor
            Verwaltung.ShowDialog()
            Me.Cursor = Cursors.Default

            ' The grid is reloaded from its file after the dialog closes, so any settings the
            ' dialog saved take effect here.
            Verwaltungladen()

            ' Cell (12,1) sets the tooltip mode: empty or 0 gives a 32-second display, 1 gives 5
            ' seconds with a 50 ms initial delay, and 2 turns tooltips off. Any other value leaves
            ' the tooltip as it was. The empty-string test comes first so an empty cell is never
            ' compared with a number.
            If CStr(fgVW(12, 1)) = "" Then
                ToolTip1.Active = True
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 32000
                ToolTip1.InitialDelay = 100
                ToolTip1.ReshowDelay = 100
            ElseIf fgVW(12, 1) = 0 Then
                ToolTip1.Active = True
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 32000
                ToolTip1.InitialDelay = 100
                ToolTip1.ReshowDelay = 100
            ElseIf fgVW(12, 1) = 1 Then
                ToolTip1.Active = True
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 5000
                ToolTip1.InitialDelay = 50
                ToolTip1.ReshowDelay = 100
            ElseIf fgVW(12, 1) = 2 Then
                ToolTip1.Active = False
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 0
                ToolTip1.InitialDelay = 0
                ToolTip1.ReshowDelay = 0
            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            TTs.Text = "Fehler: " + ex.Message
        End Try
    End Sub

    Private Sub UpdateToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateToolStripMenuItem1.Click
        Try

            ' The page opens in the default browser; if starting it fails, a message box shows the
            ' error.
            System.Diagnostics.Process.Start("http://www.nwb-datenbank.de/start/showdoi/?doi=HAAAE-00243&doicheck=a947cceac20cb18e0b566fe88e32408f&datum=&starter=")

        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The handler runs on LostFocus despite its name. When KZOT is False, any value other than
    ''' 100000 is put back and the user is told.
    ''' </summary>
    Private Sub AK_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AK.LostFocus

        If KZOT = False And AK.Value <> 100000 Then

            AK.Value = 100000
            MsgBox("Testversion: Anschaffungskosten = 100.000 €")
        End If

    End Sub

    Private Sub zins_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zins.LostFocus

        ' The same rule as for AK: with KZOT False, the rate is held at 3.
        If KZOT = False And zins.Value <> 3 Then

            zins.Value = 3
            MsgBox("Testversion: Zins = 3 %")
        End If

    End Sub

    Private Sub Sz_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sz.LostFocus

        ' The same rule again: with KZOT False, the special payment is held at 10000.
        If KZOT = False And Sz.Value <> 10000 Then

            Sz.Value = 10000
            MsgBox("Testversion: Leasing-Sonderzahlung = 10.000 €")
        End If
    End Sub

    Private Sub NutzungsbestimmungenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NutzungsbestimmungenToolStripMenuItem.Click
        Try
            Dim ext As String
            ' syvibex picks which help file to open from the application directory. If the file is
            ' missing or cannot be started, the error is ignored silently.
            If syvibex = False Then ext = My.Application.Info.DirectoryPath + "\Nutzungsbedingungen.chm" Else ext = My.Application.Info.DirectoryPath + "\Nutzungsbedingungen_gebasoft.chm"
            System.Diagnostics.Process.Start(ext)

        Catch
        End Try
    End Sub

    Private Sub ImpressumToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpressumToolStripMenuItem.Click
        Try
            Dim ext As String
            ' syvibex selects the file the same way as for the terms of use, and errors are again
            ' ignored.
            If syvibex = False Then ext = My.Application.Info.DirectoryPath + "\Impressum.chm" Else ext = My.Application.Info.DirectoryPath + "\Impressum_gebasoft.chm"
            System.Diagnostics.Process.Start(ext)

        Catch
        End Try
    End Sub

    Private Sub UpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateToolStripMenuItem.Click

    End Sub

End Class
