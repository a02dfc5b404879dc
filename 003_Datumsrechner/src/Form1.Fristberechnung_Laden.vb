' Computes a date offset from a start date and prepares the form when it opens. Button1_Click
' fills empty offset fields with zero and moves the start date forward or backward by days, weeks,
' months and years, in that order. It shows the result and writes a summary of inputs and result
' into the grid fga. Form1_Load runs once at startup: it picks one of two branding sets from the
' flag syvibex, copies icon and spreadsheet files into appdatapath, applies a cutoff-date check
' and loads the spreadsheet into fg. It then registers colored cell styles, sets defaults and
' tooltips, and finally calls Einstellungen_laden and ein_ausblenden. Form1_Keydown relies on
' KeyPreview, set in the load handler, to turn Enter into a move to the next control.
Imports C1.Win.C1FlexGrid
Imports System.Text

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Fristberechnung Grundfunktion"


    ''' <summary>
    ''' The result is start ± days ± 7·weeks ± months ± years, applied one unit at a time. The order
    ''' matters because month steps clamp the day: 30 January plus 1 day gives 31 January, and plus
    ''' 1 month then gives the last day of February. Adding the month first would give the end of
    ''' February and then the 1st of March.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Holds the direction sign: +1 to count forward, -1 to count backward. It multiplies every
        ' unit below.
        Dim i As Short

        Try
            ' An empty start field becomes today, so the DateAdd call below always receives a
            ' parseable date string.
            If Startdatum.Text = "" Then
                Startdatum.Value = Today
            End If


            ' Every empty offset field is set to 0, so each unit converts to a number instead of
            ' failing in the arithmetic below.
            If TagW.Value = Nothing Then
                TagW.Value = 0
            End If
            If WochenW.Value = Nothing Then
                WochenW.Value = 0

            End If
            If MonateW.Value = Nothing Then
                MonateW.Value = 0
            End If
            If JahreW.Value = Nothing Then
                JahreW.Value = 0
            End If

            Dim datum As DateTime
            Dim Wochentag As String

            ' Str writes the number with a period as the decimal separator and Val reads it back
            ' the same way, so each offset becomes a Double whatever the culture.
            Dim tage As Object = Val(Str(TagW.Value))
            ' Weeks are turned into days here, so 2 weeks become 14 days and are added with the
            ' "d" interval.
            Dim wochenTage As Object = Val(Str(WochenW.Value)) * 7
            Dim monate As Object = Val(Str(MonateW.Value))
            Dim jahre As Object = Val(Str(JahreW.Value))

            ' Index 0 of combo10 means counting forward. Any other selection, including none (-1),
            ' counts backward.
            If combo10.SelectedIndex = 0 Then
                i = 1
            Else
                i = -1
            End If

            ' Startdatum.Text is converted to a date using the current culture. Each later line
            ' adds to the previous result, so the units accumulate.
            datum = (DateAdd("d", i * tage, Startdatum.Text))
            datum = DateAdd("d", i * wochenTage, (datum))
            ' Adding months keeps the day of month unless the target month is shorter. In that
            ' case the day becomes the last day of that month, for example the 31st plus one month
            ' in a 30-day month gives the 30th.
            datum = DateAdd("m", i * monate, (datum))
            datum = DateAdd("yyyy", i * jahre, (datum))

            ' The result is shown in the picker, and the drop-down calendar opens so the user sees
            ' it in context.
            Ergebnisdatum.Value = (datum)
            Ergebnisdatum.OpenDropDown()

            ' The weekday text comes from the shared calendar helper and is placed in front of the
            ' result date in row 8.
            Wochentag = sub_Kalenderoperationen.Wochentag(Ergebnisdatum.Text, 0)
            ' Tabellenname is a form-level field, so this click also records the current table
            ' choice from combo12.
            Tabellenname = combo12.Text
            ' The grid is cleared and resized on every click, so it only ever shows the latest
            ' calculation.
            With Me.fga
                .Clear()
                .Rows.Count = 9
                .Cols.Count = 3

                ' Row 0 and column 0 are hidden by zero size. Row 1 stays blank as a spacer, and
                ' rows 2 to 8 hold label and value pairs in columns 1 and 2.
                .Rows(0).Height = 0
                .Cols(0).Width = 0
                .Cols(1).Width = 270
                .Cols(2).Width = 270
                ' Left-aligns the value column so dates and numbers line up with their labels.
                .Cols(2).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                .Item(1, 1) = ""
                .Item(1, 2) = ""
                ' Each row pairs a caption taken from a label control with the matching input as
                ' typed. Row 3 shows the direction chosen in combo10.
                .Item(2, 1) = Label17.Text
                .Item(2, 2) = Startdatum.Text
                .Item(3, 1) = Label19.Text
                .Item(3, 2) = combo10.Text
                .Item(4, 1) = Label18.Text
                .Item(4, 2) = TagW.Text
                .Item(5, 1) = Label28.Text
                .Item(5, 2) = WochenW.Text
                .Item(6, 1) = Label30.Text
                .Item(6, 2) = MonateW.Text
                .Item(7, 1) = label59.Text
                .Item(7, 2) = JahreW.Text
                .Item(8, 1) = Label21.Text
                ' Shows the weekday and the result date together, separated by two spaces.
                .Item(8, 2) = Wochentag & "  " & Ergebnisdatum.Text
            End With
        Catch ex As Exception
            ' Any failure, such as start text that cannot be read as a date, ends the click with a
            ' message. The grid may be only partly filled.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub


#End Region

    ''' <summary>
    ''' Because KeyPreview is on, the form sees Enter before the focused control. Enter moves focus
    ''' to the next control like Tab does, and Handled keeps the control from also acting on Enter.
    ''' </summary>
    Private Sub Form1_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ProcessTabKey(True)
            e.Handled = True
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Required for Form1_Keydown to receive keys that are typed into child controls.
            Me.KeyPreview = True


            If IO.File.Exists(appdatapath) Then
            Else
                Dim DirInfo As New IO.DirectoryInfo(appdatapath)
                DirInfo.Create()
            End If

            ' The flag decides the branding: which picture box is visible, the program name, the
            ' footer strings and the icon file. Only the other branch shows the splash screen.
            If syvibex = True Then
                Dim fal As String
                Dim fan As String
                ' CopyFile without overwrite throws when the target already exists. The empty
                ' Catch ignores this, so after the first start the existing copy in appdatapath is
                ' used.
                Try
                    fal = My.Application.Info.DirectoryPath & "\" & "Prideno2.ico"
                    fan = appdatapath & "\" & "Prideno2.ico"
                    My.Computer.FileSystem.CopyFile(fal, fan)
                Catch ex As Exception

                End Try

                PictureBox1.Visible = False
                PictureBox2.Visible = True

                Programmname = "Fristenrechner - Version 1.0 - syvibex-soft.example"
                Fußzeile = "© www.syvibex-soft.example"
                Fußtext = "© www.syvibex-soft.example"
                ' The icon is read from the copy in appdatapath. If that file is missing, the
                ' exception reaches the outer Catch and the rest of the setup is skipped.
                Me.Icon = New System.Drawing.Icon(appdatapath & "\Prideno2.ico")
                UpdateToolStripMenuItem.Visible = False
            Else
                Dim fal As String
                Dim fan As String
                Try
                    fal = My.Application.Info.DirectoryPath & "\" & "allevio.ico"
                    fan = appdatapath & "\" & "allevio.ico"
                    My.Computer.FileSystem.CopyFile(fal, fan)
                Catch ex As Exception

                End Try

                PictureBox1.Visible = True
                PictureBox2.Visible = False

                Programmname = "Fristenrechner - ALLEVIO - Version 1.0"
                Fußzeile = "© ALLEVIO Verlag"
                Fußtext = "© ALLEVIO Verlag"

                Me.Icon = New System.Drawing.Icon(appdatapath & "\allevio.ico")
                ' ShowDialog blocks, so setup continues only after the splash screen closes.
                SplashScreen1.ShowDialog()

            End If

            ' The string is converted to a date with the current culture before the comparison.
            ' Answering No ends the process at once through End. Answering Yes opens the browser
            ' and leaves Load through Exit Sub, so none of the defaults below are applied. If the
            ' browser cannot be started, the message is shown and setup continues.
            If Today > "31.12.2017" Then
                reply = MsgBox("Die Programmversion ist ungültig. Prüfen Sie, ob ein Update existiert", MsgBoxStyle.YesNo, "Update prüfen ?")
                If reply = MsgBoxResult.No Then
                    End
                Else
                    If reply = MsgBoxResult.Yes Then
                        Try
                            System.Diagnostics.Process.Start("http://www.allevio-datenbank.example/start/showdoi/?doi=XAAAD-42022&doicheck=DOICHECK_PLACEHOLDER&datum=&starter=autoren")
                            Exit Sub
                        Catch ex As Exception
                            MsgBox("Fehler: " & ex.Message)
                        End Try
                    End If

                End If

            End If


            ' The two dialogs ÜbSchrift and Steuerartenauswahl take over the icon chosen by the
            ' branding branch.
            Me.Text = Programmname
            ÜbSchrift.Icon = Me.Icon
            Steuerartenauswahl.Icon = Me.Icon

            ' The help file is expected next to the executable, not in appdatapath.
            HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\" & "Datumsrechner.chm"

            Dim fa As String
            Dim fn As String

            ' The spreadsheet is copied once into appdatapath and an existing copy is not
            ' overwritten, so the grid loads whatever file is already there.
            fa = My.Application.Info.DirectoryPath & "\" & "Aufbewahrungsfristen.xls"
            fn = appdatapath & "\" & "Aufbewahrungsfristen.xls"
            Try
                My.Computer.FileSystem.CopyFile(fa, fn)
            Catch ex As Exception

            End Try


            ' AsDisplayed loads the cell contents as they are shown in the spreadsheet, using the
            ' system default encoding.
            fg.LoadGrid(fn, FileFormatEnum.Excel, FileFlags.AsDisplayed, Encoding.Default)
            ' Long explanatory text shown as the tooltip of the grid fgE. vbCr separates its
            ' lines.
            To3 = "Meldedatum/Fälligkeit:" & vbCr & vbCr & "Bei Sozialversicherungsbeitragsmeldung und Zusammenfassender Meldung:" & vbCr & "Das Datum, bis zu dem die Meldung erfolgt sein muss." & vbCr & "Umsatzsteuervoranmeldung, Lohnsteuervoranmeldung:" & vbCr & "Das Datum, bis zu dem die Meldung erfolgt sein muss." & vbCr & "Fälligkeit der Zahlung (ohne Berücksichtigung der Schonfrist)" & vbCr & "Grundsteuer, Einkommensteuervorauszahlungen, Gewerbesteuervorauszahlungen, Körperschaftsteuervorauszahlungen:" & vbCr & "Fälligkeit der Zahlung (ohne Berücksichtigung der Schonfrist)" & vbCr & vbCr & "Zahlungsdatum/Ende Schonfrist:" & vbCr & vbCr & "Bei Sozialversicherungsbeitragsmeldung und Zusammenfassender Meldung:" & vbCr & "Das Datum, bis zu dem die Zahlung erfolgt sein muss." & vbCr & "Übrige: Fälligkeit der Zahlung mit Berücksichtigung der Schonfrist" & vbCr & vbCr & "Allgemein:" & vbCr & vbCr & "Ein Säumniszuschlag, der wegen Nichtzahlung bei Fälligkeit entstanden ist, wird bei" & vbCr & "Verspätungen bis zu 3 Tagen (Schonfrist) nicht erhoben. Die Schonfrist gilt nicht" & vbCr & "für Bar- und Scheckzahlungen. Bei Zahlungen per Scheck ist zu beachten, dass diese erst 3" & vbCr & "Tage „nach Eingang des Schecks als geleistet gelten. Ist eine Steuer z.B. am 10.1." & vbCr & "fällig muss der „Scheck spätestens am 7.1. beim Finanzamt eingehen."
            ToolTip1.SetToolTip(fgE, To3)

            ' Each style is registered under a name in grid, so cells can later be colored by that
            ' name. Load runs once per form, so each name is added only once.
            Dim styleYellow As CellStyle
            styleYellow = grid.Styles.Add("yellow")
            styleYellow.BackColor = Color.Yellow
            Dim styleRed As CellStyle
            styleRed = grid.Styles.Add("red")
            styleRed.BackColor = Color.Red
            Dim styleBlue As CellStyle
            styleBlue = grid.Styles.Add("blue")
            styleBlue.BackColor = Color.LightBlue
            Dim styleGreen As CellStyle
            styleGreen = grid.Styles.Add("green")
            styleGreen.BackColor = Color.LightGreen
            Dim styleBeige As CellStyle
            styleBeige = grid.Styles.Add("Beige")
            styleBeige.BackColor = Color.Beige
            Dim styleWhite As CellStyle
            styleWhite = grid.Styles.Add("white")
            styleWhite.BackColor = Color.White

            ' Sets widths for columns 1 to 5 of fgE. Column 0 keeps its designer width.
            With fgE
                .Cols(1).Width = 180
                .Cols(2).Width = 90
                .Cols(3).Width = 30
                .Cols(4).Width = 90
                .Cols(5).Width = 30
                .Width = 445
            End With

            ' Moves the selection to cell (0,0), so no data cell is highlighted at start.
            Ffg.Select(0, 0, 0, 0)
            With Ffg
                .Cols(1).Width = 150
                .Cols(2).Width = 70
                .Cols(3).Width = 30
                .Cols(4).Width = 140
                .Width = 415
            End With
            ' Captions in the top row for the holiday name column and the municipal-holiday
            ' column.
            Ffg(0, 1) = "Gesetzlicher Feiertag"
            Ffg(0, 4) = "K: In einzelnen Gemeinden"
            combo7.SelectedIndex = 0
            combo8.SelectedIndex = 0

            ZustDat.Value = Today
            combo9.SelectedIndex = 0
            GebDat1.Value = Today
            GebDat2.Value = Today
            Ak_dat.Value = Today
            Eintritt_dat.Value = Today
            Individuelle_KFrist.Checked = False
            Probezeit.Checked = False
            Tarif_KFrist.Checked = False
            ' Called after the three checkboxes have been cleared, so it starts from the unchecked
            ' state.
            checkboxen_starten()
            Anzahl.Value = 2
            combo1.SelectedIndex = 0
            Combo2.SelectedIndex = 0
            ' The year field starts at the current calendar year.
            JahrV.Value = Year(Today)
            ' Cuts the loaded spreadsheet down to three columns. With no fixed rows or columns,
            ' row 0 is a normal row, and its first two cells are overwritten with captions below.
            fg.Cols.Count = 3
            rb1.Checked = True
            With Me.fg
                .Rows.Fixed = 0
                .Cols.Fixed = 0
                .Cols(0).Width = 450
                .Cols(1).Width = 50
                .Cols(2).Width = 250
                .Width = 775
                .Item(0, 0) = "Unterlage"
                .Item(0, 1) = "Jahre"
            End With
            ' Index 0 of combo12 is also what Button1_Click stores in Tabellenname if the user
            ' never changes it.
            combo12.SelectedIndex = 0
            Frist_Beginn.Value = Today
            rba.Checked = True
            combo16.SelectedIndex = 0
            rbc.Checked = True
            TagW1.Value = 0
            WochenW1.Value = 0
            MonateW1.Value = 0
            JahreW1.Value = 0
            BetragB.Value = 0
            combo17.SelectedIndex = 0
            combo18.SelectedIndex = 0
            combo19.SelectedIndex = 0
            Dim text1 As String
            ' text1 and text2 are joined for the tooltip of GroupBox14 further down. The
            ' radio-button tooltips reuse parts of the same wording.
            text1 = "Eine Terminfrist (auch Beginnfrist genannt) beginnt an einem festen Datum, und zwar um null Uhr an diesem Termin." & vbCr & vbCr & "Eine Ereignisfrist hängt vom Eintritt eines Ereignisses ab, dessen Datum nicht im Voraus feststeht (zum Beispiel eine Kündigung). Tragen Sie hier das Datum dieses Ereignisses ein. Der Rechner berücksichtigt: Nach § 187 Abs. 1 BGB beginnt die Ereignisfrist erst am auf das Ereignis folgenden Tag um null Uhr."
            Dim text2 As String
            text2 = "Eine Frist kann nach den BGB-Vorschriften nicht an einem Samstag, Sonntag oder Feiertag enden. Sie verlängert sich nach § 193 BGB automatisch auf den nächsten Werktag. Ein Fristende kann deshalb bundeslandabhängig sein, wenn es rechnerisch auf einen nicht bundeseinheitlichen Feiertag fällt. Dies berücksichtigt der Fristenrechner automatisch."
            ToolTip1.SetToolTip(Me.CheckBox2, "Achtung: Ob eine Frühgeburt i. S. d. MuSchG vorliegt, beurteilt sich nach Ansicht des Bundesarbeitsgerichts (BAG, Urteil vom 12.3.1997, 5 AZR 329/96) nicht nach dem Zeitpunkt der Geburt! Eine Frühgeburt liegt – in Abgrenzung zu einer sonstigen vorzeitigen Geburt  vielmehr nur dann vor, wenn das Geburtsgewicht des Kindes unter 2.500 Gramm liegt; ebenfalls liegt eine Frühgeburt vor, wenn das Kind trotz höheren Geburtsgewichts wegen noch nicht voll ausgebildeter Reifezeichen oder wegen verfrühter Beendigung der Schwangerschaft einer wesentlich erweiterten Pflege bedarf (sog. medizinische Frühgeburt). Die Feststellung des Geburtsgewichts und eines wesentlichen Mangels an den Reifezeichen obliegt der Hebamme oder dem Arzt; für die Feststellung wesentlich erweiterter Pflegebedürftigkeit nur wegen verfrühter Beendigung der Schwangerschaft und für sonstige Zweifelsfälle ist ein ärztliches Zeugnis erforderlich und maßgebend.")
            ToolTip1.SetToolTip(Me.GebDat1, " Die Frist berechnet sich nach dem Zeugnis des Arztes oder der Hebamme, dem sog. prognostizierten oder errechneten Geburtstermin. Ein solches Zeugnis kann der Arbeitgeber von der werdenden Mutter auf seine Kosten verlangen (§ 5 Abs. 1 MuSchG).")
            ToolTip1.SetToolTip(Me.rba, "Eine Ereignisfrist hängt vom Eintritt eines Ereignisses ab, dessen Datum nicht im Voraus feststeht (zum Beispiel eine Kündigung). Tragen Sie hier das Datum dieses Ereignisses ein.")
            ToolTip1.SetToolTip(Me.rbb, "Eine Terminfrist (auch Beginnfrist genannt) beginnt an einem festen Datum, und zwar um null Uhr an diesem Termin.")
            ToolTip1.SetToolTip(Me.GroupBox14, text1 & vbCr & vbCr & text2)
            Dim text As String
            ' The variable text is reused for three different tooltips: Ak_dat, Tarif_KFrist and
            ' combo14.
            text = "Ausgehend von dem Eingabedatum wird berechnet:" & vbCr & vbCr & "1. Das Datum , zu dem die Kündigung frühest möglich wirksam wird." & vbCr & "2. Das Datum, bis zu dem die Kündigung dem Arbeitnehmer spätestens zugegangen sein muss."
            ToolTip1.SetToolTip(Me.Ak_dat, text)
            ToolTip1.SetToolTip(Me.Probezeit, "Ist vertraglich eine Probezeit vereinbart, hat dies zur Folge, dass die gesetzliche Mindestkündigungsfrist nach § 622 Abs. 3 BGB auf 2 Wochen verkürzt ist und ein bestimmter Kündigungstermin zum … nicht zu beachten ist. Für die kurze Kündigungsfrist kommt es allein darauf an, dass die Kündigung noch während der Probezeit ausgesprochen wird und dem Arbeitnehmer zugeht. Das Arbeitsverhältnis kann dann auch nach der Probezeit und nicht notwendigerweise zur Monatsmitte oder zum Monatsende auslaufen. Der tatsächliche Beendigungszeitpunkt des Arbeitsverhältnisses kann damit außerhalb der Probezeit liegen." & "Es ist stets zulässig, als Probezeit 6 Monate zu vereinbaren. Wird eine kürzere Probezeit vereinbart, etwa nur 3 Monate, steht die kurze Probezeitkündigungsfrist auch nur so lange zur Verfügung.")
            ToolTip1.SetToolTip(Me.Kleinunternehmer, "In Kleinunternehmen kann nach § 622 Abs. 5 Satz 1 Nr. 2 BGB abweichend von der Grundkündigungsfrist von 4 Wochen zum Monatsende oder zum 15. eines Monats eine Kündigungsfrist von 4 Wochen ohne Bindung an einen bestimmten Endtermin vereinbart werden." & vbCr & "Ein Kleinunternehmen darf nicht mehr als 20 Arbeitnehmer beschäftigen, ausschließlich Auszubildende. Teilzeitbeschäftigte mit einer regelmäßigen wöchentlichen Arbeitszeit von nicht mehr als 20 Stunden sind mit 0,5 und mit nicht mehr als 30 Stunden mit 0,75 zu berücksichtigen.")
            ToolTip1.SetToolTip(Me.Aushilfskraft, "Bei Arbeitnehmern, die vorübergehend zur Aushilfe eingestellt werden, gilt die Sonderregelung nach § 622 Abs. 5 Nr. 1 BGB. Mit diesen Aushilfsarbeitnehmern können für die ersten 3 Monate des Arbeitsverhältnisses Kündigungsfristen vereinbart werden, die die Mindestkündigungsfrist von 2 Wochen während der Probezeit unterschreiten. Vereinbart werden kann beispielsweise eine Kündigungsfrist von einer Woche, möglich ist jedoch auch eine Kündigungsfrist von einem Tag. Voraussetzung für die Befugnis, eine kürzere Frist als 2 Wochen im Arbeitsvertrag vereinbaren zu können, ist jedoch, dass es sich bei dem Beschäftigungsverhältnis um ein vorübergehendes Aushilfsarbeitsverhältnis handelt. Eine vorübergehende Aushilfe liegt dann vor, wenn mit der Einstellung des Arbeitsverhältnisses ein nicht dauerhafter Mehrbedarf an Arbeitskräften gedeckt werden soll. Ein solcher vorübergehender Mehrbedarf kann durch den Ausfall von regulären Arbeitskräften durch Krankheit oder Urlaub entstehen oder bei einem kurzfristigen zusätzlichen Beschäftigungsbedarf auftreten, beispielsweise bei Ernteeinsatz in der Landwirtschaft oder im Einzelhandel vor Weihnachten." & "Verlängert sich das Aushilfsarbeitsverhältnis über die Dauer von 3 Monaten, wird die vereinbarte verkürzte Kündigungsfrist unwirksam. Dann gilt die normale Mindestkündigungsfrist von 2 Wochen, wenn noch eine Probezeit besteht, sonst die Grundkündigungsfrist von 4 Wochen zum Monatsende oder zum 15. eines Monats.")
            ToolTip1.SetToolTip(Me.Individuelle_KFrist, "Ist die gesetzliche Kündigungsfrist länger als die individuelle Kündigungsfrist, gilt die gesetzliche Kündigungsfrist.")
            text = "Durch Tarifverträge können Kündigungsfristen vereinbart werden, die zugunsten oder zuungunsten des Arbeitnehmers von den gesetzlichen Regelungen in § 622 Abs. 1 bis Abs. 3 BGB abweichen. Tarifliche Regelungen, die die gesetzliche Mindestkündigungsfrist von 2 Wochen während der Probezeit oder die Grundkündigungsfrist von 4 Wochen zum Monatsende oder zum 15. eines Monats unterschreiten, sind ebenso zulässig wie tarifvertragliche Kündigungsfristen, die die aufgrund der Beschäftigungsdauer verlängerten gesetzlichen Kündigungsfristen unterschreiten oder modifizieren. Zulässig sind Verkürzungen oder Verlängerungen dieser Kündigungsfristen oder auch Modifikationen, beispielsweise Sonderregelungen für bestimmte Berufsgruppen oder für Klein- oder für Großunternehmen. Eine tarifvertragliche Regelung, die für Kleinbetriebe einheitliche Kündigungsfristen und Kündigungstermine ohne Staffelung nach Betriebszugehörigkeit und Alter vorsieht, ist wirksam. Bindung an den Gleichbehandlungsgrundsatz gebunden sind die Tarifvertragsparteien bei der Festlegung von Kündigungsfristen allerdings an den Gleichbehandlungsgrundsatz nach Art. 3 des Grundgesetzes und an das Allgemeine Gleichbehandlungsgesetz (AGG). Dies bedeutet, dass unterschiedliche Regelungen für Arbeiter oder Angestellte nur rechtmäßig sind, wenn hierfür ein sachlicher Grund besteht."
            ToolTip1.SetToolTip(Me.Tarif_KFrist, text)
            text = "konkrete Arbeitstage/Arbeitsstunden : Die Methode, die vom BAG angewendet wird (BAG vom 14.08.1985; 5 AZR 384/84)" & vbCr & "=arbeitstägliche Berechnungsmethode:" & vbCr & "Gehalt = Volles Monatsgehalt x Zähler/Nenner :" & vbCr & vbCr & "Zähler:" & vbCr & "Anzahl der Arbeitstage des Teillohnzahlungszeitraumes, an denen gem. Arbeitszeitprofil gearbeitet werden muss ohne Berücksichtigung von gesetzlichen Feiertagen." & vbCr & "= Alle Arbeitstage, an denen tatsächlich gearbeitet wurde zuzüglich Arbeitstage im Teillohnzahlungszeitraum, an denen gem. Arbeitszeitprofil" & vbCr & "hätte gearbeitet werden müssen, die aber auf einen gesetzlichen Feiertag fallen." & vbCr & vbCr & "Nenner:" & vbCr & "Anzahl der Arbeitstage des Monats, an denen gem. Arbeitszeitprofil hätte gearbeitet werden müssen." & vbCr & "Dabei werden auch die Tage mitgezählt, die auf einen Feiertag fallen."
            ToolTip1.SetToolTip(Me.combo14, text)

            ' These two calls run last, so any value they set replaces the defaults assigned
            ' above.
            Einstellungen_laden()
            ein_ausblenden()
        Catch ex As Exception
            ' An exception at any step ends the setup there, and controls not yet reached keep
            ' their designer values.
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub
End Class
