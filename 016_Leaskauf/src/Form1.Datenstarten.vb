' Startup setup for the main form, plus a few small form handlers. Datenstarten makes sure the
' app-data and check folders exist and copies two icon files into the app-data folder. A flag then
' picks one of two brandings, which sets the icon on this form and several others, the title, the
' footer texts and whether the update menu shows. The second branding also runs an expiry check
' and shows a modal splash that Timer1_Tick hides. Enter acts as Tab on the form, and the exit
' menu runs the change check before closing.
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports C1.Win.C1Input
Imports Leaskauf.BFG1
Imports System.IO
Imports System.IO.Directory
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Datenstarten()
        Try
            Dim pfad1, pfad12 As String
            ' File.Exists returns False for a directory path, so Create runs on every start;
            ' DirectoryInfo.Create leaves an existing directory as it is.
            If System.IO.File.Exists(appdatapath) = True Then
            Else
                Dim di As New IO.DirectoryInfo(appdatapath)
                di.Create()
            End If
            If System.IO.File.Exists(CheckDateiPfad) = True Then
            Else
                Dim di As New IO.DirectoryInfo(CheckDateiPfad)
                di.Create()
            End If

            Try
                pfad1 = My.Application.Info.DirectoryPath & "\Prideno2.ico"
                pfad12 = appdatapath + "\Prideno2.ico"
                ' CopyFile without overwrite throws when the target already exists, and the empty
                ' Catch swallows that, so a copy from an earlier run stays in place.
                My.Computer.FileSystem.CopyFile(pfad1, pfad12)
            Catch

            End Try
            Try
                pfad1 = My.Application.Info.DirectoryPath & "\ALLEVIO.ico"
                pfad12 = appdatapath + "\ALLEVIO.ico"
                My.Computer.FileSystem.CopyFile(pfad1, pfad12)

            Catch

            End Try

            If syvibex = True Then
                FRK()
                Programmname = " - syvibex-soft.com"
                Fußzeile = "© www.syvibex-soft.com"
                Fußtext = "© www.syvibex-soft.com"

                ' The icon is loaded from the app-data copy, so a failed copy on a first run sends
                ' control to the outer Catch and skips the rest of setup, including the help file.
                Dim GemIco As New System.Drawing.Icon(appdatapath + "\prideno2.ico")
                Me.Icon = GemIco
                ÜbSchrift.Icon = GemIco
                Ergebniss_Form.Icon = GemIco
                Verwaltung.Icon = GemIco
                DegrAfaForm.Icon = GemIco
                GebäudeAfa.Icon = GemIco
                ' In single-program mode the version, prog and title are set here; otherwise the
                ' title is left as it is.
                If Einzelprogramm = True Then
                    Vers = Einzel_Vers
                    prog = 2
                    Me.Text = "Leasen oder Kaufen - Version " & Einzel_Vers
                End If

                ' KZOT decides between the trial label and a label built from Reg(1) and Reg(2).
                If KZOT = False Then
                    ToolStripStatusLabel1.Text = "Testversion"
                Else
                    ToolStripStatusLabel1.Text = "Registriert für " + Reg(1) + " " + Reg(2)
                End If
                UpdateToolStripMenuItem.Visible = False
            Else
                Const db As String = "31.12.2015"
                ' After the fixed cutoff, No ends the whole process at once. Yes opens the page in
                ' the default browser and returns, so the icons, splash, titles and help path
                ' below are not set. If opening fails, startup continues.
                If Today > CDate(db) Then

                    reply = MsgBox("Die Programmversion ist ungültig. Prüfen Sie, ob ein Update existiert", MsgBoxStyle.YesNo, "Update prüfen ?")
                    If reply = vbNo Then
                        End
                    ElseIf reply = vbYes Then
                        Dim url As String
                        url = "http://www.allevio-datenbank.de/start/showdoi/?doi=HAAAE-00243&doicheck=YOUR_DOICHECK&datum=&starter="
                        Try
                            Process.Start(url)
                            Return
                        Catch ex As Exception
                            MsgBox("Fehler: " + ex.Message)
                        End Try
                    End If
                End If
                Dim ALLEVIOIco As New System.Drawing.Icon(appdatapath + "\ALLEVIO.ico")
                Me.Icon = ALLEVIOIco
                ÜbSchrift.Icon = ALLEVIOIco
                Ergebniss_Form.Icon = ALLEVIOIco
                Verwaltung.Icon = ALLEVIOIco
                DegrAfaForm.Icon = ALLEVIOIco
                GebäudeAfa.Icon = ALLEVIOIco
                ' ShowDialog blocks here until the splash goes away; Timer1_Tick hides it.
                SplashScreen1.ShowDialog()
                Programmname = " - ALLEVIO Version 1.3"
                Me.Text = "Finanzierung vs. Leasing - ALLEVIO - Version 1.3"
                Fußzeile = "© ALLEVIO Verlag GmbH & Co. KG "
                Fußtext = "© ALLEVIO Verlag GmbH & Co. KG "
                UpdateToolStripMenuItem.Visible = True
            End If
            ' The help path is only set when nothing above threw or returned early.
            HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\Leasen_oder_Kaufen.chm"
        Catch ex As Exception
            ' Errors show in the TTs text rather than a message box, so startup carries on without
            ' a prompt.
            TTs.Text = "Fehler: " + ex.Message
        End Try
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        SplashScreen1.Hide()

    End Sub
    Private Sub Leasing_Datum_lostfocus(sender As Object, e As EventArgs)

        Monatsletzter()


    End Sub

    Private Sub Monatsletzter()
        Try

            Dim n
            Dim ludat, lumo, tag As Date
            n = tag.Day
            Dim monat, monat1
            monat = DatePart("m", lumo)
            ludat = DateAdd("d", 1, lumo)
            monat1 = DatePart("m", ludat)

        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try

    End Sub

    Private Sub Form1_Keydown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Enter moves focus to the next control like Tab, and Handled stops the
        ' default Enter handling.
        If e.KeyCode = Keys.Enter Then
            ProcessTabKey(True)
            e.Handled = True
        End If

    End Sub
    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click

        Änderungscheck()
        ' Änderungscheck runs first so changes are checked before Close starts the closing events.
        Me.Close()
    End Sub
End Class
