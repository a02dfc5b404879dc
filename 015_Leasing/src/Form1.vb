''' <summary>
''' Main window that starts the leasing and car-finance calculators: each menu item and button sets
''' a wait cursor, opens its calculator form modally through My.Forms, and restores the cursor once
''' that dialog closes. Form1_Load prepares the application: it points the help provider at a help
''' file, copies four files into appdatapath when the existence check fails, and calls
''' Verwaltungladen. It then sets tooltip timing from fgVW(12, 1), assigns the menu tooltip texts,
''' and writes the license state from Versionscheck into the status bar. Several buttons open the
''' same forms as menu items, so each dialog can be reached two ways.
''' </summary>
Public Class Form1

    Private Sub LeasingKurzformToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LeasingKurzformToolStripMenuItem.Click
        ' ShowDialog blocks until the dialog closes, so the wait cursor stays on this form while
        ' the calculator is open. The default cursor comes back only after the user closes it.
        Me.Cursor = Cursors.WaitCursor
        ' A form shown with ShowDialog is hidden, not disposed, when it closes, so this default
        ' instance is reused on the next click with its controls as they were left.
        My.Forms.Leasing_Kurzform.ShowDialog()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub LeasingGesamtkostenUndEffektivzinsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LeasingGesamtkostenUndEffektivzinsToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        My.Forms.Leasing_Detail.ShowDialog()
        Me.Cursor = Cursors.Default
    End Sub
    
    Private Sub VerwaltungToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerwaltungToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        My.Forms.Verwaltung.ShowDialog()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Cursor = Cursors.Default
            ' The F1 handlers below rely on this HelpProvider path, which is built from the
            ' executable's folder rather than the working directory.
            HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\Leasingrechner.chm"

            ' When this check returns False, the folder is created and each file is copied on its
            ' own. A missing source file or an existing target therefore skips only that one file.
            If System.IO.File.Exists(appdatapath) Then
                'File exists do nothing
            Else
                Dim di As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(appdatapath)
                ' Create does nothing if the directory already exists, so this branch can run
                ' again without failing.
                di.Create()
                Dim from As String = My.Application.Info.DirectoryPath & "\VerwPAZ"
                Dim [to] As String = appdatapath & "\VerwPAZ"
                Try
                    ' CopyFile without an overwrite flag throws if the target exists. The empty
                    ' Catch swallows that, so copies the user already has are kept and not
                    ' replaced.
                    My.Computer.FileSystem.CopyFile(from, [to])
                Catch
                End Try
                Try
                    from = My.Application.Info.DirectoryPath & "\VerwPKEGewSt"
                    [to] = appdatapath & "\VerwPKEGewSt"
                    My.Computer.FileSystem.CopyFile(from, [to])
                Catch
                End Try
                Try
                    from = My.Application.Info.DirectoryPath & "\VerwPKEEst"
                    [to] = appdatapath & "\VerwPKEEst"
                    My.Computer.FileSystem.CopyFile(from, [to])
                Catch
                End Try
                Try
                    from = My.Application.Info.DirectoryPath & "\VerwPKEKöst"
                    [to] = appdatapath & "\VerwPKEKöst"
                    My.Computer.FileSystem.CopyFile(from, [to])
                Catch
                End Try
            End If
            ' Verwaltungladen runs before fgVW is read below, and this order is kept. If it
            ' throws, the outer Catch skips the tooltip, menu-text and license steps.
            Verwaltungladen()

            ' The empty-string test comes first so the numeric comparisons are reached only for a
            ' filled cell. Empty and 0 give the same slow, long-lasting tooltips. A value outside
            ' 0 to 2 leaves the ToolTip settings unchanged.
            If CStr(fgVW(12, 1)) = "" Then
                ToolTip1.Active = True
                ' Setting AutomaticDelay resets AutoPopDelay, InitialDelay and ReshowDelay from
                ' it, so it has to come before the three explicit values or they would be
                ' overwritten.
                ToolTip1.AutomaticDelay = 0

                ' 32000 ms keeps a tip visible for about 32 seconds, and it appears 500 ms after
                ' hovering.
                ToolTip1.AutoPopDelay = 32000
                ToolTip1.InitialDelay = 500
                ToolTip1.ReshowDelay = 100

            ElseIf fgVW(12, 1) = 0 Then
                ToolTip1.Active = True
                ToolTip1.AutomaticDelay = 0

                ToolTip1.AutoPopDelay = 32000
                ToolTip1.InitialDelay = 500
                ToolTip1.ReshowDelay = 100

            ElseIf fgVW(12, 1) = 1 Then
                ToolTip1.Active = True
                ToolTip1.AutomaticDelay = 0

                ' Setting 1 shows tips almost at once (50 ms) and hides them after 5 seconds.
                ToolTip1.AutoPopDelay = 5000
                ToolTip1.InitialDelay = 50
                ToolTip1.ReshowDelay = 100

            ElseIf fgVW(12, 1) = 2 Then
                ' Setting 2 turns tooltips off. The zero delays only matter if Active is turned
                ' back on.
                ToolTip1.Active = False
                ToolTip1.AutomaticDelay = 0

                ToolTip1.AutoPopDelay = 0
                ToolTip1.InitialDelay = 0
                ToolTip1.ReshowDelay = 0
            End If

            ' These texts are set in code each time the form loads, so changes made in the
            ' designer for these items are replaced here.
            LeasingKurzformToolStripMenuItem.ToolTipText = "Berechnet die Gesamtzahlungen und den Effektivzinssatz"
            LeasingGesamtkostenUndEffektivzinsToolStripMenuItem.ToolTipText = "Berechnet die Leasingzahlungen, die Steuerersparnis sowie den Effektivzins vor und nach Steuern"
            LeasingRateToolStripMenuItem.ToolTipText = "Berechnet bei einem vorgegebenen Effektivzinssatz die Leasingraten sowie die Steuerersparnis"
            AnschaffungswertToolStripMenuItem.ToolTipText = "Errechnet bei vorgegebenen Leasingraten und einem vorgegebenen Effektvizinssatz den Anschaffungswert des Leasinggegenstandes"
            SonderzahlungToolStripMenuItem.ToolTipText = "Errechnet bei vorgegebenen Leasingraten und einem vorgegebenen Effektivzinssatz die Leasingsonderzahlung."
            RestwertToolStripMenuItem.ToolTipText = "Errechnet bei vorgegebenen Leasingraten und einem vorgegebenen Effektivzinssatz den Leasingrestwert."
            KfzFinanzierungVersusBarkaufToolStripMenuItem.ToolTipText = "Vergleicht beim Autokauf das Finanzierungsangebot des Händlers mit dem Finanzierungsangebot der Hausbank unter Berücksichtung eines Barzahlungsrabatts."
            MindestRabattToolStripMenuItem.ToolTipText = "Errechnet beim Autokauf den Mindestrabatt, der dazu führt, daß das Finanzierungsangebot der Bank genauso gut ist, wie das Finanzierungsangebot des Autohändlers. "
            VerwaltungToolStripMenuItem.ToolTipText = "Druckeinstellungen, Steuersätze etc. werden Rechnerübergreifend verwaltet."

            ' Vollversionscheck is called before Vollversion and Reg are read, and the status text
            ' below depends on that order.
            Versionscheck.Vollversionscheck()

            If Vollversion = False Then
                ToolStripStatusLabel1.Text = "Testversion"
            Else
                ' Reg(1) and Reg(2) are joined with a single space after the fixed prefix.
                ToolStripStatusLabel1.Text = "Registriert für " + Reg(1) + " " + Reg(2)
            End If

        Catch ex As Exception
            ' Any exception in Load ends up here. The form still opens, but the steps after the
            ' failing one are skipped.
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub    

    Private Sub LeasingRateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LeasingRateToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        My.Forms.Leasing_Rate.ShowDialog()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub AnschaffungswertToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnschaffungswertToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        My.Forms.Leasing_Anschaffungswert.ShowDialog()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub RestwertToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RestwertToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        My.Forms.Leasing_Restwert.ShowDialog()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub SonderzahlungToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SonderzahlungToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        My.Forms.Leasing_Sonderzahlung.ShowDialog()
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub KfzFinanzierungVersusBarkaufToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KfzFinanzierungVersusBarkaufToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        My.Forms.Kfz_Finanzierung.ShowDialog()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub MindestRabattToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MindestRabattToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        My.Forms.Mindestrabatt.ShowDialog()
        Me.Cursor = Cursors.Default
    End Sub
  
    ''' <summary>
    ''' Button11 to Button15, Button1, Button21, Button22, ButtonA1 and Button16 open the same forms
    ''' as the matching menu items, so a change to one path usually belongs in its twin as well.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Me.Cursor = Cursors.WaitCursor
        My.Forms.Leasing_Kurzform.ShowDialog()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Me.Cursor = Cursors.WaitCursor
        My.Forms.Leasing_Detail.ShowDialog()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Me.Cursor = Cursors.WaitCursor
        My.Forms.Leasing_Rate.ShowDialog()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        Me.Cursor = Cursors.WaitCursor
        My.Forms.Leasing_Anschaffungswert.ShowDialog()
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        Me.Cursor = Cursors.WaitCursor
        My.Forms.Leasing_Sonderzahlung.ShowDialog()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Cursor = Cursors.WaitCursor
        My.Forms.Leasing_Restwert.ShowDialog()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        Me.Cursor = Cursors.WaitCursor
        My.Forms.Kfz_Finanzierung.ShowDialog()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        Me.Cursor = Cursors.WaitCursor
        My.Forms.Mindestrabatt.ShowDialog()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ButtonA1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonA1.Click
        Me.Cursor = Cursors.WaitCursor
        My.Forms.Verwaltung.ShowDialog()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ButtonA2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonA2.Click
        ' SendKeys sends F1 to the active window and waits for it to be processed, so the
        ' HelpProvider opens the help file set in Form1_Load. This reuses the same help path as
        ' pressing F1.
        My.Computer.Keyboard.SendKeys("{F1}", True)
    End Sub

    ''' <summary>
    ''' End stops the program at once, without raising this form's closing events. Anything that
    ''' must be saved on exit will not run here.
    ''' </summary>
    Private Sub ButtonA3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonA3.Click
        End
    End Sub

    Private Sub HilfeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HilfeToolStripMenuItem.Click
        ' Same F1 route as ButtonA2, so the menu and the button open identical help.
        My.Computer.Keyboard.SendKeys("{F1}", True)
    End Sub

    ''' <summary>
    ''' Same immediate termination as ButtonA3.
    ''' </summary>
    Private Sub EndeToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndeToolStripMenuItem1.Click
        End
    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        Me.Cursor = Cursors.WaitCursor
        My.Forms.RAP_Leasing.ShowDialog()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens the same RAP_Leasing dialog as Button16.
    ''' </summary>
    Private Sub AbgrenzungSonderzahlungRAPToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbgrenzungSonderzahlungRAPToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        My.Forms.RAP_Leasing.ShowDialog()
        Me.Cursor = Cursors.Default
    End Sub
End Class
