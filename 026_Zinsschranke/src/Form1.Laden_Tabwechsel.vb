' Prepares the interest-cap calculator window when it loads, lets Enter move focus like Tab, and
' controls which tabs may be opened. Form1_Load creates the application data folder and fills the
' tooltips, the explanatory texts and the fixed fgE reference grid. It then sets the title, footer
' text and icon according to syvibex, checks a built-in expiry and finally calls neu(). The shared
' flag starten gates tabC_deselecting, which lets a tab open only when its step flag is set and
' recalculates before showing the last tab. Text_change reruns rechnen() whenever one of the input
' controls changes.
Imports System.IO
Imports C1.Win.C1FlexGrid

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each step runs in a fixed order, and neu() comes last, so it is reached only when every
    ''' earlier step succeeds and the user is not sent out by the expiry prompt.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' The folder at appdatapath is created unless a file of that name exists.
            ' DirectoryInfo.Create leaves an existing folder untouched, so a repeated start does
            ' not fail here. The icon copies below need this folder.
            If File.Exists(appdatapath) Then
            Else
                Dim Verzeichnis = New DirectoryInfo(appdatapath)
                Verzeichnis.Create()
            End If


            Try
                ' KeyPreview lets Form1_Keydown see each key before the focused control gets it,
                ' which the Enter-as-Tab behaviour depends on.
                Me.KeyPreview = True
                Me.Location = New Point(0, 0)
                Me.Location = New Point(0, 0)
                ' Times are in milliseconds: a tip appears after 100 ms and stays up for 32
                ' seconds.
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 32000
                ToolTip1.InitialDelay = 100
                ToolTip1.IsBalloon = True
                ToolTip1.ReshowDelay = 100

                ' vbCr splits each tooltip into separate lines.
                ToolTip1.SetToolTip(fgE, "Gegenüberstellung der zu berücksichtigen Zinsen nach:" & vbCr & "- § 4h EStG" & vbCr & "- § 8 Nr. 1 GewStG")
                ToolTip1.SetToolTip(AFA, "AfA aus GWG gem. §6(2) EStG" & vbCr & "AfA aus Sammelposten gem. §6(2a) EStG" & vbCr & "Afa nach § 7 EStG")
                ToolTip1.SetToolTip(Gewinn, "Der nach den Vorschriften des EStG ermittelte steuerpflichtige Gewinn vor Anwendung der Zinschranke." & vbCr & vbCr &
            "Bei Körperschaften ist hiervon abweichend das maßgebliche Einkommen Ausgangspunkt der Berechnung," & vbCr &
            "das grundsätzlich dem zu versteuernden Einkommen vor Anwendung der Zinsschranke, einer Verlustverrechnung" & vbCr &
            "und einem Spendenabzug entspricht." & vbCr &
            "Bei Körperschaften erhöhen verdeckte Gewinnausschüttungen - im Gegensatz zu steuerfreien Beteiligungseinkünften" & vbCr &
            "und Veräußerungsgewinnen - die Bemessungsgrundlage für die Zinsschranke.")
                ToolTip1.SetToolTip(Zinsvortrag, "Nicht abzugsfähige Zinsen i.S. von §4h EStG sind in den folgenden Wirtschaftsjahren vorzutragen." & vbCr &
                            "Sie erhöhen die Zinsaufwendungen dieser Wirtschaftsjahre, nicht aber den maßgeblichen Gewinn.")
                ToolTip1.SetToolTip(EBITDA_Vortrag, "Soweit das EBITDA die um die Zinserträge geminderten Zinsaufwendungen übersteigt, ist es in die folgenden 5 Wirtschaftsjahre vorzutragen." & vbCr &
                            "Der Verbrauch erfolgt nach der FiFo- Methode." & vbCr &
                            "Der EBITDA-Vortrag ist erstmals ab 2010 anzusetzen. Für Wirtschaftsjahre bis einschließlich 2009 ist ein fiktiver EBITDA-Vortrag zu ermitteln und fortzuschreiben.")
                ' Both explanation boxes get fixed legal text that no code in this file changes
                ' later.
                Erklärung1.Text = "Was im Rahmen der Zinsschranke unter einem Konzern zu verstehen ist, wird in § 4h Abs. 3 Sätze 5 und 6 EStG definiert. Danach soll für die Zinsschranke ein erweiterter Konzernbegriff gelten: Wird ein Betrieb mit einem oder mehreren anderen Betrieben nach IAS/IFRS oder einem anderen Rechnungslegungsstandard konsolidiert oder könnte er auch nur konsolidiert werden, gehört dieser Betrieb für Zwecke der Zinsschranke zu einem Konzern. Die Konzernzugehörigkeit soll ferner bereits dann vorliegen, wenn die Finanz- und Geschäftspolitik eines Betriebs mit einem oder mehreren anderen Betrieben einheitlich bestimmt werden kann (sog. Gleichordnungskonzern; vgl. IAS 27). So kann z.B. bei bestimmten Einflussnahmemöglichkeiten auch ohne Stimmenmehrheit eine Beherrschung und damit die Möglichkeit der einheitlichen Bestimmung der Finanz- und Geschäftspolitik vorliegen. Eine GmbH & Co. KG und ihre Komplementär-GmbH sollen nach Auffassung der Finanzverwaltung nur dann nicht als Konzern anzusehen sein, wenn sich die Tätigkeit der Komplementär-GmbH in der Übernahme der Haftung und der Geschäftsführung für die KG erschöpft und die GmbH folglich darüber hinaus keine eigene Geschäftstätigkeit entfaltet."
                Erklärung2.Text = "Die Eigenkapitalquote ist definiert als das Verhältnis des Eigenkapitals zur Bilanzsumme. Die Eigenkapitalquote des Betriebs ermittelt sich auf der Grundlage des Jahresabschlusses. Die Eigenkapitalquote des Konzerns bemisst sich nach dem Konzernabschluss, der den Betrieb umfasst. Die für den Eigenkapitalvergleich maßgeblichen Rechnungslegungsvorschriften sind in § 4h(2) in folgender Rangfolge geregelt: 1. Die Abschlüsse auf Betriebs- und Konzernebene sind grundsätzlich nach IAS/IFRS aufzustellen. 2.Die Abschlüsse nach Handelsrecht eines EU-Mitgliedstaates können verwendet werden, wenn kein Konzernabschluss nach IFRS zu erstellen und für keines der letzten 5 Wirtschaftsjahre ein Konzernabschluss nach IFRS erstellt wurde. 3. Abschlüsse nach US-GAAP sind zu verwenden, wenn kein Konzernabschluss nach IFRS oder dem Handelsrecht eines Mitgliedstaates zu erstellen und offenzulegen ist.Eigenkapitalquote ist das Verhältnis des Eigenkapitals zur Bilanzsumme; sie bemisst sich nach dem Konzernabschluss, der den Betrieb umfasst, und ist für den Betrieb auf der Grundlage des Jahresabschlusses oder Einzelabschlusses zu ermitteln. Wahlrechte sind im Konzernabschluss und im Jahresabschluss oder Einzelabschluss einheitlich auszuüben; bei gesellschaftsrechtlichen Kündigungsrechten ist insoweit mindestens das Eigenkapital anzusetzen, das sich nach den Vorschriften des Handelsgesetzbuchs ergeben würde." & vbCr & vbCr &
                    "Bei der Ermittlung der Eigenkapitalquote des Betriebs ist das Eigenkapital um einen im Konzernabschluss enthaltenen Firmenwert, soweit er auf den Betrieb entfällt, und um die Hälfte von Sonderposten mit Rücklagenanteil (§ 273 des Handelsgesetzbuchs) zu erhöhen sowie um das Eigenkapital, das keine Stimmrechte vermittelt - mit Ausnahme von Vorzugsaktien -, die Anteile an anderen Konzerngesellschaften und um Einlagen der letzten sechs Monate vor dem maßgeblichen Abschlussstichtag, soweit ihnen Entnahmen oder Ausschüttungen innerhalb der ersten sechs Monate nach dem maßgeblichen Abschlussstichtag gegenüberstehen, zu kürzen. Die Bilanzsumme ist um Kapitalforderungen zu kürzen, die nicht im Konzernabschluss ausgewiesen sind und denen Verbindlichkeiten im Sinne des Absatzes 3 in mindestens gleicher Höhe gegenüberstehen. Sonderbetriebsvermögen ist dem Betrieb der Mitunternehmerschaft zuzuordnen, soweit es im Konzernvermögen enthalten ist."
                ' The 18 rows are one header row plus 17 interest items. A new item needs
                ' Rows.Count raised, or writing to row 18 fails.
                fgE.Cols.Count = 4
                fgE.Rows.Count = 18
                ' Width 0 hides column 0, so only the item text and the two answer columns show.
                fgE.Cols(0).Width = 0
                fgE.Cols(1).Width = 420
                fgE.Cols(2).Width = 90
                fgE.Cols(3).Width = 90
                fgE.Width = 615
                ' This moves the selection onto the cell in the hidden column, so no visible cell
                ' starts out highlighted.
                fgE.Select(0, 0, 0, 0)
                Dim s1 As CellStyle = fgE.Styles.Add("mittig")
                s1.TextAlign = TextAlignEnum.CenterCenter
                ' The range covers rows 0 to 17 of columns 2 and 3, so the headers and every
                ' Ja/Nein/Wahlrecht answer are centred.
                Dim cr1 As CellRange = fgE.GetCellRange(0, 2, 17, 3)
                cr1.Style = fgE.Styles("mittig")
                ' Column 1 names the item, column 2 says whether § 4h EStG counts it and column 3
                ' whether § 8 Nr. 1 GewStG does.
                fgE(0, 1) = "Zu berücksichtigende Zinsen"
                fgE(0, 2) = "§4h EStG"
                fgE(0, 3) = "§8 Nr.1 GewStG"
                fgE(1, 1) = "Zinsen für Bankdarlehen"
                fgE(1, 2) = "Ja"
                fgE(1, 3) = "Ja"
                fgE(2, 1) = "Zinsen für Gesellschafterdarlehen einer KapGes."
                fgE(2, 2) = "Ja"
                fgE(2, 3) = "Ja"
                fgE(3, 1) = "Zinsen für Gesellschafterdarlehen einer PersGes."
                fgE(3, 2) = "Nein"
                fgE(3, 3) = "Nein"
                fgE(4, 1) = "´Steuerzinsen´nach §§233 ff. AO"
                fgE(4, 2) = "Nein"
                fgE(4, 3) = "Nein"
                fgE(5, 1) = "Steuerlicher Aufzinsungsaufwand bei unverzinslichen Verbindlichkeiten"
                fgE(5, 2) = "Ja"
                fgE(5, 3) = "Nein"
                fgE(6, 1) = "Steuerlicher Aufzinsungsaufwand bei Rückstellungen"
                fgE(6, 2) = "Nein"
                fgE(6, 3) = "Nein"
                fgE(7, 1) = "Geschäftsübliche Skonti"
                fgE(7, 2) = "Nein"
                fgE(7, 3) = "Nein"
                fgE(8, 1) = "Vorfälligkeitsentschädigung"
                fgE(8, 2) = "Ja"
                fgE(8, 3) = "Ja"
                fgE(9, 1) = "Teilwertabschreibung auf Forderungen"
                fgE(9, 2) = "Nein"
                fgE(9, 3) = "Nein"
                fgE(10, 1) = "Disagio beim echten Factoring"
                fgE(10, 2) = "Wahlrecht"
                fgE(10, 3) = "Ja"
                fgE(11, 1) = "Disagio beim unechten Factoring"
                fgE(11, 2) = "Ja"
                fgE(11, 3) = "Ja"
                fgE(12, 1) = "Kreditprovisionen"
                fgE(12, 2) = "Ja"
                fgE(12, 3) = "Ja"
                fgE(13, 1) = "Operatives Leasing mit wirtschaftlichem Eigentum beim Leasinggeber"
                fgE(13, 2) = "Nein"
                fgE(13, 3) = "Ja"
                fgE(14, 1) = "Finanzierungsleasing mit wirtschaftlichem Eigentum beim Leasingnehmer"
                fgE(14, 2) = "Ja"
                fgE(14, 3) = "Ja"
                fgE(15, 1) = "Finanzierungs-Mobilienleasing mit wirtschaftlichem Eigentum beim Leasinggeber"
                fgE(15, 2) = "Nein"
                fgE(15, 3) = "Ja"
                fgE(16, 1) = "Finanzierungs-Immobilienleasing mit wirtschaftlichem Eigentum beim Leasinggeber"
                fgE(16, 2) = "Wahlrecht"
                fgE(16, 3) = "Ja"
                fgE(17, 1) = "Nicht aktivierte Erbbauzinsen"
                fgE(17, 2) = "Nein"
                fgE(17, 3) = "Ja"


                ' While starten is False, tabC_deselecting ignores every tab change, so tab events
                ' during loading trigger no checks or calculations.
                starten = False

                Dim s2 As CellStyle = fg.Styles.Add("yellow")
                s2.BackColor = Color.Yellow
                ' Only cells (14,1) and (14,2) of fg get the yellow background.
                Dim cr2 As CellRange = fg.GetCellRange(14, 1, 14, 2)
                cr2.Style = fg.Styles("yellow")

                ' Both branches copy an icon into appdatapath and load it from there, and both set
                ' the title text and Fußzeile.
                If syvibex = True Then

                    Try
                        Dim quelle As String = My.Application.Info.DirectoryPath + "\Prideno2.ico"
                        Dim ziel As String = appdatapath + "\Prideno2.ico"
                        ' CopyFile does not overwrite, so from the second start on it throws. The
                        ' empty Catch ignores that, and the copy already in appdatapath is used.
                        My.Computer.FileSystem.CopyFile(quelle, ziel)
                    Catch ex As Exception
                    End Try
                    Programmname = "Zinsschrankenrechner"
                    Me.Text = Programmname
                    Fußzeile = "© www.syvibex-soft.com"
                    ' If the icon file is missing from appdatapath, this throws. The catch at the
                    ' end of the inner Try then shows the error, and neu() is skipped.
                    Icon = New Icon(appdatapath + "\prideno2.ico")
                    Pbox.Visible = False
                    UpdateToolStripMenuItem.Visible = False
                Else
                    Try
                        Dim quelle1 As String = My.Application.Info.DirectoryPath + "\ALLEVIO.ico"
                        Dim ziel1 As String = appdatapath + "\ALLEVIO.ico"
                        My.Computer.FileSystem.CopyFile(quelle1, ziel1)
                    Catch ex As Exception
                    End Try
                    Icon = New Icon(appdatapath + "\ALLEVIO.ico")
                    ' The splash dialog is modal, so loading waits here until it closes.
                    SplashScreen1.ShowDialog()
                    Programmname = "Zinsschrankenrechner - ALLEVIO - Version 2.0"
                    Me.Text = Programmname
                    Fußzeile = "© Verlag Neue CyroDor GmbH & Co.KG"
                End If

                ' The HelpProvider takes its compiled help file from the program's install
                ' directory, not from appdatapath.
                HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath + "\Zinsschrankenrechner.chm"


                ' Once the built-in expiry has passed, No ends the program at once. Yes opens the
                ' website in the default browser and then ends. If starting the browser throws,
                ' End is skipped, the error is shown and loading goes on to neu().
                If Today > "30.06.2016" Then
                    reply = MsgBox("Die Programmversion ist ungültig. Prüfen Sie, ob ein Update existiert", MsgBoxStyle.YesNo, "Update prüfen ?")
                    If reply = MsgBoxResult.No Then
                        End
                    ElseIf reply = MsgBoxResult.Yes Then
                        Try
                            Process.Start("http://www.allevio.de")
                            End
                        Catch ex As Exception
                            MsgBox("Fehler: " & ex.Message)
                        End Try
                    End If
                End If
                ' neu() is reached only when no earlier step threw and the user did not end the
                ' program at the expiry prompt.
                neu()
            Catch ex As Exception
                ' This catches failures in the setup steps. The message is shown and the remaining
                ' setup, including neu(), is skipped.
                MsgBox("Fehler: " + ex.Message)
            End Try
        Catch ex As Exception
            ' This catches failures while creating the data folder. In that case none of the setup
            ' runs.
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Enter moves focus forward exactly like Tab. Marking the key handled stops the focused
    ''' control from also acting on it.
    ''' </summary>
    Private Sub Form1_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.ProcessTabKey(True)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The handler runs on TabC.Selecting. Setting e.Cancel leaves the user on the current tab, and
    ''' the indicator TTs turns salmon to show the refusal.
    ''' </summary>
    Private Sub tabC_deselecting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles TabC.Selecting
        Try
            ' Nothing happens until starten is True, so tab switching during loading is never
            ' blocked.
            If starten = True Then
                ' TTs loses its colour on every tab change that is checked, so an earlier refusal
                ' colour never stays behind.
                TTs.BackColor = Color.Empty
                ' Every tab except index 4 hides what einblenden() shows. Gesamtauswertung() then
                ' runs for every tab change, allowed or not.
                If TabC.SelectedIndex <> 4 Then ausblenden()
                Gesamtauswertung()
                ' Tab 0 is always allowed. Tabs 1 to 4 need step2 to step5 in turn. For example,
                ' with step4 False, choosing tab 3 is cancelled and TTs turns salmon.
                If TabC.SelectedIndex = 0 Then
                    TTs.BackColor = Color.White
                ElseIf TabC.SelectedIndex = 1 And Not step2 Then
                    e.Cancel = True
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                ElseIf TabC.SelectedIndex = 2 And Not step3 Then
                    e.Cancel = True
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                ElseIf TabC.SelectedIndex = 3 And Not step4 Then
                    e.Cancel = True
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                ElseIf TabC.SelectedIndex = 4 And Not step5 Then
                    e.Cancel = True
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                ElseIf TabC.SelectedIndex = 4 Then
                    ' The two inputs are copied into ZE and ZA before rechnen() runs, so the
                    ' calculation uses the current interest values. If this changes their text,
                    ' Text_change also runs rechnen().
                    ZE.Value = Zinsertrag.Value
                    ZA.Value = Zinsaufwand.Value
                    rechnen()
                    einblenden()
                End If
            End If
        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' rechnen() runs on every single change, including each keystroke in Gewinn, ZE, ZA or AFA and
    ''' each selection change in Combo4, so results always follow the inputs.
    ''' </summary>
    Private Sub Text_change(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Gewinn.TextChanged, ZE.TextChanged, ZA.TextChanged, AFA.TextChanged, Combo4.SelectedIndexChanged
        rechnen()
    End Sub

End Class
