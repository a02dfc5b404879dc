' Handles start-up and the lookup-list dialogs of the main form, plus the radio-button groups of
' the asset entry mask. On load it seeds the per-user data folder from files next to the
' executable, reads the last used company index, attaches tooltips and grid styles, and only then
' calls the routines that load the asset list and form data. The location, special-depreciation
' and building-depreciation entries each open a modal dialog and afterwards rebuild their combo
' box from the comma-separated file that dialog works with. Radio-button events funnel into rba
' and rbB, and the low-value-asset buttons first warn when the cost breaks the limit for the
' acquisition year.
Imports C1.C1Excel.XLSheet
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once when the form is shown. The steps run in a fixed order so that firmenindex,
    ''' FirmenExistieren and the fgBew styles are already set when verwaltungladen and Laden are
    ''' called at the end. Every error in the seeding block is swallowed by the outer Catch, so a
    ''' partial or failed copy still lets the form open.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            GroupBox4.ForeColor = Color.Black

            HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\Afa-Rechner.chm"

            ' The seeding block runs only when IO.File.Exists finds no file at appdatapath; it
            ' creates that path as a directory and copies the shipped template files from the
            ' program folder into it.
            If Not (IO.File.Exists(appdatapath)) Then
                Dim di As New System.IO.DirectoryInfo(appdatapath)
                di.Create()

                Dim quelle As String = My.Application.Info.DirectoryPath & "\Gebäudeafadatei"
                Dim ziel As String = appdatapath & "\Gebäudeafadatei"
                ' CopyFile without an overwrite argument raises an error when the target already
                ' exists or the source is missing. A Try group stops at its first failing copy, so
                ' the files are split into separate groups to keep a failure in one group from
                ' blocking the others.
                Try
                    My.Computer.FileSystem.CopyFile(quelle, ziel)
                    quelle = My.Application.Info.DirectoryPath & "\Sonderafadatei"
                    ziel = appdatapath & "\Sonderafadatei"
                    My.Computer.FileSystem.CopyFile(quelle, ziel)
                Catch
                End Try

                Try
                    quelle = My.Application.Info.DirectoryPath & "\Konten_BasisdateiSKR03"
                    ziel = appdatapath & "\Konten_BasisdateiSKR03"
                    My.Computer.FileSystem.CopyFile(quelle, ziel)
                Catch
                End Try

                Try
                    quelle = My.Application.Info.DirectoryPath & "\Konten_BasisdateiSKR04"
                    ziel = appdatapath & "\Konten_BasisdateiSKR04"
                    My.Computer.FileSystem.CopyFile(quelle, ziel)
                Catch
                End Try

                Try
                    quelle = My.Application.Info.DirectoryPath & "\Bilanz_Basisdatei"
                    ziel = appdatapath & "\Bilanz_Basisdatei"
                    My.Computer.FileSystem.CopyFile(quelle, ziel)
                Catch
                End Try

                ' Within this group a single failing copy skips every file listed after it; e.g.
                ' if BewDatei1T2 cannot be copied, BewDatei1T3 through WGDatei1 are not copied
                ' either.
                Try
                    quelle = My.Application.Info.DirectoryPath & "\BewDatei1T1"
                    ziel = appdatapath & "\BewDatei1T1"
                    My.Computer.FileSystem.CopyFile(quelle, ziel)

                    quelle = My.Application.Info.DirectoryPath & "\BewDatei1T2"
                    ziel = appdatapath & "\BewDatei1T2"
                    My.Computer.FileSystem.CopyFile(quelle, ziel)

                    quelle = My.Application.Info.DirectoryPath & "\BewDatei1T3"
                    ziel = appdatapath & "\BewDatei1T3"
                    My.Computer.FileSystem.CopyFile(quelle, ziel)

                    quelle = My.Application.Info.DirectoryPath & "\Bilanzdatei1"
                    ziel = appdatapath & "\Bilanzdatei1"
                    My.Computer.FileSystem.CopyFile(quelle, ziel)

                    quelle = My.Application.Info.DirectoryPath & "\Firmendatei"
                    ziel = appdatapath & "\Firmendatei"
                    My.Computer.FileSystem.CopyFile(quelle, ziel)

                    quelle = My.Application.Info.DirectoryPath & "\Kontendatei1"
                    ziel = appdatapath & "\Kontendatei1"
                    My.Computer.FileSystem.CopyFile(quelle, ziel)

                    quelle = My.Application.Info.DirectoryPath & "\LAFADatei1T1"
                    ziel = appdatapath & "\LAFADatei1T1"
                    My.Computer.FileSystem.CopyFile(quelle, ziel)

                    quelle = My.Application.Info.DirectoryPath & "\LAFADatei1T2"
                    ziel = appdatapath & "\LAFADatei1T2"
                    My.Computer.FileSystem.CopyFile(quelle, ziel)

                    quelle = My.Application.Info.DirectoryPath & "\LAFADatei1T3"
                    ziel = appdatapath & "\LAFADatei1T3"
                    My.Computer.FileSystem.CopyFile(quelle, ziel)

                    quelle = My.Application.Info.DirectoryPath & "\LetzteFirma"
                    ziel = appdatapath & "\LetzteFirma"
                    My.Computer.FileSystem.CopyFile(quelle, ziel)

                    quelle = My.Application.Info.DirectoryPath & "\MAFADatei1T1"
                    ziel = appdatapath & "\MAFADatei1T1"
                    My.Computer.FileSystem.CopyFile(quelle, ziel)

                    quelle = My.Application.Info.DirectoryPath & "\MAFADatei1T2"
                    ziel = appdatapath & "\MAFADatei1T2"
                    My.Computer.FileSystem.CopyFile(quelle, ziel)

                    quelle = My.Application.Info.DirectoryPath & "\MAFADatei1T3"
                    ziel = appdatapath & "\MAFADatei1T3"
                    My.Computer.FileSystem.CopyFile(quelle, ziel)

                    quelle = My.Application.Info.DirectoryPath & "\WGDatei1"
                    ziel = appdatapath & "\WGDatei1"
                    My.Computer.FileSystem.CopyFile(quelle, ziel)

                Catch
                End Try

                ' The status bar text is only set inside the seeding block. For a registered copy
                ' the label reads the prefix followed by Reg(1) and Reg(2), joined by a space.
                Versionscheck.Vollversionscheck()
                If Vollversion = False Then
                    ToolStripStatusLabel1.Text = "Testversion"
                Else
                    ToolStripStatusLabel1.Text = "Registriert für " + Reg(1) + " " + Reg(2)
                End If

            End If
        Catch
        End Try

        ' Runs whether the seeding block ran, was skipped or threw, because the outer Try ends
        ' before this call.
        ersteDaten()

        ' Reads the first record of the random-access file LetzteFirma on file channel 1 into
        ' firmenindex.
        Try
            FileOpen(1, LetzteFirma, OpenMode.Random)
            FileGetObject(1, firmenindex, 1)
            FileClose(1)
            FirmenExistieren = True
        Catch
            ' If the file is missing or unreadable, the form falls back to company 1, records that
            ' no companies exist and disables the delete button. FileClose here also releases
            ' channel 1 if it had been opened before the read failed.
            firmenindex = 1
            FileClose(1)
            FirmenExistieren = False
            ToolStripButton_Löschen.Enabled = False
        End Try

        'Neu 14.09.2010:
        ToolTip1.SetToolTip(rabo7, "Bei Übernahme aus einer anderen Buchhaltung. Dabei ist zu beachten:" & vbCr & _
            "Unter Anschaffungs-/Herstellungskosten sind die historischen Anschaffungskosten einzugeben - incl. Nachträglicher Anschaffungskosten." & vbCr & _
            "Unter Anschaffungsdatum ist das ursprüngliche Anschaffungsdatum einzugeben." & vbCr & _
            "Als Afa-Art ist die ursprüngliche Afa-Art einzugeben." & vbCr & _
            "Unter Nutzungsdauer ist die ursprüngliche Nutzungsdauer zum Zeitpunkt der Anschaffung einzugeben." & vbCr & _
            "Restbuchwert = Buchwert zu Beginn des Übernahmejahres.")
        'Neu 02.10.2010 : Umbuchung
        ToolTip1.SetToolTip(check2, "Sofern es sich um einen Umbuchungsvorgang (Zugang) handelt, setzen Sie hier das Kreutz." & vbCr & _
            "Merke:" & vbCr & _
            "Das durch Umbuchung abgehende Wirtschaftsgut und das durch Umbuchung zugehende Wirtschaftsgut müssen jeweils gesondert angelegt werden!" & _
            vbCr & vbCr & "Bei dem Wirtschaftsgut, das durch Umbuchung abgegangen ist, müssen Sie zunächst im Register 'Bewegungen' die Bewegungsart 'Umbuchung (Abgang)' eingegeben haben." & vbCr & _
            "Nach Durchführung der Berechnung der Anlagenkartei haben Sie den Restbuchwert ermittelt, den Sie" & vbCr & _
            "nachfolgend als Umbuchungswert für den Zugang bei dem gesondert anzulegenden Wirtschaftsgut eingeben müssen.")

        ' Each SetToolTip call replaces any earlier text on the same control, so a control carries
        ' only the text of its last call.
        ToolTip1.SetToolTip(Umb_Datum, "Geben Sie als Umbuchungsdatum für den Zugang genau das selbe Datum ein, daß Sie auch für den Umbuchungsvorgang (Abgang) genommen haben. Ansonsten wird die Afa nicht korrekt berechnet.")


        'Änderung 04.11.2010 Hilfetext für fgBew : Eingabe Bewegungen
        ToolTip1.SetToolTip(fgBew, "Bewegungen:" & vbCr & vbCr & _
                                    "Eingabe:" & vbCr & _
                                    "Klicken Sie in der Listbox die gewünschte Bewegungsart an. Füllen Sie anschließend die Eingabemaske rechts davon aus und klicken auf den OK-Button." & vbCr & vbCr & _
                                    "Bearbeiten/Ändern:" & vbCr & _
                                    "Klicken Sie in der Tabelle auf die zu ändernde Bewegungsart. Die Listbox und die Eingabemaske füllt sich mit den bisher abgespeicherten Daten dieser Bewegungsart." & vbCr & _
                                    "Ändern Sie die Daten in der Eingabemaske und klicken anschließend auf den OK-Button." & vbCr & _
                                    "Die geänderten Daten werden in der Tabelle gespeichert." & vbCr & vbCr & _
                                    "Löschen:" & vbCr & _
                                    "Klicken Sie in der Tabelle auf die zu löschende Bewegungsart. Betätigen Sie anschließend den Löschen-Button.")
        'Änderung 04.11.2010 Hilfetext für L-AFA:
        ToolTip1.SetToolTip(fgLAfa, "Leistungs-Afa:" & vbCr & vbCr & _
                                    "Geben Sie die Leistungseinheiten je Jahr ein." & vbCr & _
                                    "Die Afa wird prozentual bezogen auf die Gesamtleistung angesetzt." & vbCr & _
                                    "Mindestens aber die normale lineare Afa kommt zum Ansatz, sofern diese größer als die Leistungsafa sein sollte.")

        'Änderung 05.11.2010 Hilfetext für Bewegungen:
        ToolTip1.SetToolTip(ListBox1, "Bewegungen:" & vbCr & vbCr & _
                                    "Eingabe:" & vbCr & _
                                    "Klicken Sie in der Listbox die gewünschte Bewegungsart an. Füllen Sie anschließend die Eingabemaske rechts davon aus und klicken auf den OK-Button." & vbCr & vbCr & _
                                    "Bearbeiten/Ändern:" & vbCr & _
                                    "Klicken Sie in der Tabelle auf die zu ändernde Bewegungsart. Die Listbox und die Eingabemaske füllt sich mit den bisher abgespeicherten Daten dieser Bewegungsart." & vbCr & _
                                    "Ändern Sie die Daten in der Eingabemaske und klicken anschließend auf den OK-Button." & vbCr & _
                                    "Die geänderten Daten werden in der Tabelle gespeichert." & vbCr & vbCr & _
                                    "Löschen:" & vbCr & _
                                    "Klicken Sie in der Tabelle auf die zu löschende Bewegungsart. Betätigen Sie anschließend den Löschen-Button.")

        '06.11.2010 Controls:
        ToolTip1.SetToolTip(TabControl1, "Bewegungen:" & vbCr & vbCr & _
                                    "Eingabe:" & vbCr & _
                                    "Klicken Sie in der Listbox die gewünschte Bewegungsart an. Füllen Sie anschließend die Eingabemaske rechts davon aus und klicken auf den OK-Button." & vbCr & vbCr & _
                                    "Bearbeiten/Ändern:" & vbCr & _
                                    "Klicken Sie in der Tabelle auf die zu ändernde Bewegungsart. Die Listbox und die Eingabemaske füllt sich mit den bisher abgespeicherten Daten dieser Bewegungsart." & vbCr & _
                                    "Ändern Sie die Daten in der Eingabemaske und klicken anschließend auf den OK-Button." & vbCr & _
                                    "Die geänderten Daten werden in der Tabelle gespeichert." & vbCr & vbCr & _
                                    "Löschen:" & vbCr & _
                                    "Klicken Sie in der Tabelle auf die zu löschende Bewegungsart. Betätigen Sie anschließend den Löschen-Button.")

        ToolTip1.SetToolTip(Gesleistung, "Geben Sie die Gesamtleistung des Wirtschaftsgutes ein: Z.B.: 100.000 (Wenn es sich z.B. um einen PKW mit einer Gesamtleistung von 100.000 km handelt.")
        ToolTip1.SetToolTip(LEinheit, "Geben Sie die Einheit an, die der Leistung des Wirtschaftsgutes zu Grunde liegt: Z.B. ´km´ bei LKW")

        ToolTip1.SetToolTip(fgSAfa, "Sonder-Afa:" & vbCr & vbCr & _
                                    "Geben Sie die Sonder-Afa entweder in % oder als Betrag ein. Der jeweils andere Wert wird automatisch errechnet." & vbCr & _
                                    "Bei Angaben in Prozent wird die Sonder-Afa jeweils bezogen auf die anfänglichen Anschaffungskosten errechnet." & vbCr & vbCr & _
                                    "Anschaffungskostenminderungen:" & vbCr & _
                                    "Bei nachträglichen Anschaffungskostenänderungen -z.B. nachträgliche Anschaffungskostenminderungen, Zuschüssen - wird die Sonderafa in Folgejahren" & vbCr & _
                                    "automatisch korrigiert, sofern die zulässige Gesamt-Sonder-Afa überschritten worden sein sollte." & vbCr & vbCr & _
                                    "Nachträgliche Anschaffungskosten:" & vbCr & _
                                    "Es erfolgt keine automatische Nachholung von Sonderafa. Geben Sie für diesen Fall im entsprechenden Jahr die zulässige Sonder-Afa als Betrag in Euro ein." & vbCr & _
                                    "Merke: Die Eingabe in % bezieht sich immer auf die ursprünglichen Anschaffungskosten. Daher muss die Eingabe in Euro erfolgen.")

        ToolTip1.SetToolTip(Restwert, "Schrottwert:" & vbCr & _
                                    "Es wird bis auf den Schrottwert abgeschrieben." & vbCr & _
                                    "Der Schrottwert mindert die Afa-Bemessungsgrundlage !")
        ToolTip1.SetToolTip(Erinnerungswert, "Erinnerungswert:" & vbCr & _
                                    "Es wird bis auf den Erinnerungswert abgeschrieben." & vbCr & _
                                    "Der Erinnerungswert mindert nicht die Afa-Bemessungsgrundlage !")

        ToolTip1.SetToolTip(AB_Datum, "Afa-Beginndatum:" & vbCr & _
                                    "Das Datum ab dem die Abschreibung beginnt.")

        ToolTip1.SetToolTip(Combo3, "Die Eingaben sind in Abhängigkeit vom Anschaffungsdatum und der Afa-Art teilweise gesperrt." & vbCr & vbCr & _
                                    "zeitanteilig:" & vbCr & _
                                    "Der Afa-Beginn erfolgt ab dem Anschaffungsdatum - bzw. später, sofern dies von Ihnen eingegeben wird." & vbCr & vbCr & _
                                    "Vereinfachungsregel:" & vbCr & _
                                    "Die Afa beginnt bei Anschaffungsdatum bis zum 30.06. bereits ab dem 01.01. - ansonsten ab dem 01.07." & vbCr & _
                                    "Bei der degressiven Gebäude-Afa beginnt die Afa ab dem 01.01.")
        ToolTip1.SetToolTip(rb4, "GWG:" & vbCr & _
                                    "Bis 2007: Bei Anschaffung <= 400 € von Wirtschaftsgütern, die zur selbständigen Nutzung fähig sind." & vbCr & _
                                    "Ab 2008 : Bei Anschaffungskosten bis 150 €.")
        ToolTip1.SetToolTip(rb6, "GWG >150 € <= 1000€:" & vbCr & _
                                    "Ab 2008 bei Anschaffung > 150 € und <= 1000€")

        ToolTip1.SetToolTip(CheckBox2, "Sonder-AFA:" & vbCr & _
                                    "Setzen Sie das Kreutz, wenn Sie zusätzlich zur normalen Abschreibung Sonder-Afa vornehmen möchten." & vbCr & _
                                    "Anschließend müssen Sie das Register 'Sonder-Afa' anklicken und nähere Angaben machen.")

        ToolTip1.SetToolTip(fg, "Anlagenverwaltung:" & vbCr & vbCr & _
                            "Bearbeiten:" & vbCr & _
                            "Doppelklickken Sie in der Tabelle auf das entsprechende Wirtschaftsgut mit der Maus." & vbCr & _
                            "Nach der Bearbeitung den Button 'Speichern' in der oberen Menüleiste drücken." & vbCr & vbCr & _
                            "Neu anlegen:" & vbCr & _
                            "Um ein Wirtschaftsgut neu einzugeben, klicken Sie in der oberen Menüleiste auf den Button 'Neu'" & vbCr & _
                            "Es öffnet sich anschließend die Eingabmaske.")


        ToolTip1.SetToolTip(fgMAFA, "Hier können sie die Normal-Afa (incl. Leistungsafa) für bestimmte Jahre außer Kraft setzen und durch einen manuell eingegebenen Wert ersetzen." & vbCr & _
                            "Geben Sie den manuellen Wert ein und kreutzen Sie die Checkbox rechts daneben an." & vbCr & vbCr & _
                            "Die manuelle Afa führt dazu, daß sich die Normal-Afa im Folgejahr ändert, da die Restnutzungsdauer unverändert bleibt." & vbCr & vbCr & _
                            "Geänderte Restnutzungsdauern können Sie im Register ´Bewegungen´ eingeben.")

        ' Registers named cell styles on fgBew. DezForm shows values with two decimals through the
        ' N2 format, e.g. 1234.5 as 1,234.50 under an English culture or 1.234,50 under a German
        ' one, and types the cell as Decimal.
        Dim s As CellStyle = fgBew.Styles.Add("DezForm")
        s.Format = "N2"
        s.DataType = GetType(Decimal)

        'Neu 23.12.2010 : Zahlen ohne Dezimalpunkt:
        Dim si As CellStyle = fgBew.Styles.Add("IntForm")
        ' An empty format with Integer type shows whole numbers without any decimal part, e.g. 12
        ' stays 12 instead of 12.00.
        si.Format = ""
        si.DataType = GetType(Integer)

        ' Called only after firmenindex, FirmenExistieren and both fgBew styles are in place.
        verwaltungladen()

        Laden()

    End Sub

    ''' <summary>
    ''' On Enter, focus moves forward to the next control in tab order and the key is marked handled
    ''' so it is not processed further. Memo is excluded, so Enter keeps its normal effect there.
    ''' Key presses made in child controls only reach this form handler when KeyPreview is enabled
    ''' on the form.
    ''' </summary>
    Private Sub Form1_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Enter And Not Memo.Focused Then
            Me.ProcessTabKey(True)
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Runs the same reload as Button1, but closes Standort1 afterwards; Button1_Click leaves that
    ''' step out.
    ''' </summary>
    Private Sub StandorteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StandorteToolStripMenuItem.Click
        standortverwaltung()
        Standort1.Close()
    End Sub

    ''' <summary>
    ''' Shows the location dialog modally, so the reload below only starts after the dialog has been
    ''' closed. The file name is STO_Speicherort followed by the company index, e.g. for company 3
    ''' it is STO_Speicherort &amp; "3", so each company keeps its own location list.
    ''' </summary>
    Private Sub standortverwaltung()

        Standort1.ShowDialog()

        combo1.Items.Clear()
        Try
            fgZ.LoadGrid(STO_Speicherort & firmenindex, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)

            ' Row 0 of the loaded grid is the header row, so the loop starts at 1. Only rows with
            ' text in column 1 become entries.
            For i As Integer = 1 To fgZ.Rows.Count - 1
                If fgZ(i, 1) <> "" Then
                    combo1.Items.Add(fgZ(i, 1))
                End If
            Next
            ' With no entries, setting index 0 throws and the Catch leaves combo1 empty with no
            ' selection; a failed LoadGrid leaves it the same way, because the list was already
            ' cleared.
            combo1.SelectedIndex = 0
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Same pattern as standortverwaltung, but the file at SAFA_Speicherort has no company suffix,
    ''' so every company reads the same special-depreciation list.
    ''' </summary>
    Private Sub SonderAfaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SonderAfaToolStripMenuItem.Click

        SonderAFA1.ShowDialog()

        Combo4.Items.Clear()
        Try
            fg_SAfa.LoadGrid(SAFA_Speicherort, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)

            For i As Integer = 1 To fg_SAfa.Rows.Count - 1
                If fg_SAfa(i, 1) <> "" Then
                    Combo4.Items.Add(fg_SAfa(i, 1))
                End If
            Next
            ' Preselects the first entry. An empty list throws here and the Catch leaves Combo4
            ' without a selection.
            Combo4.SelectedIndex = 0
        Catch
        End Try
    End Sub

    Private Sub VerwaltungToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerwaltungToolStripMenuItem.Click
        GebäudeAfaVerwaltung()
    End Sub
    ''' <summary>
    ''' Fills Combo5 with column 7 and column 1 joined by ": ", e.g. a row with "A" in column 7 and
    ''' "B" in column 1 becomes "A: B". Rows with empty column 1 are skipped, so once a row is
    ''' skipped a Combo5 index no longer equals its grid row minus one.
    ''' </summary>
    Private Sub GebäudeAfaVerwaltung()
        GebäudeAfa.ShowDialog()
        ' The previous selection is restored by index after reloading. If nothing was selected, -1
        ' simply clears the selection. If the list got shorter or the load fails, the Catch falls
        ' back to the first entry, or to no selection when the list is empty.
        Dim WertRet As Integer = Combo5.SelectedIndex
        Combo5.Items.Clear()

        Try
            fg_GebAfa.LoadGrid(GebAfa_Speicherort, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)

            For i As Integer = 1 To fg_GebAfa.Rows.Count - 1
                If fg_GebAfa(i, 1) <> "" Then
                    Combo5.Items.Add(fg_GebAfa(i, 7) + ": " + fg_GebAfa(i, 1))
                End If
            Next
            Combo5.SelectedIndex = WertRet
        Catch
            Try
                Combo5.SelectedIndex = 0
            Catch
                Combo5.SelectedIndex = -1
            End Try
        End Try
    End Sub


    ''' <summary>
    ''' Both buttons share rba. Switching from one to the other fires CheckedChanged twice, once for
    ''' the button losing the check and once for the one gaining it, and rba reads the current state
    ''' each time.
    ''' </summary>
    Private Sub rabo6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rabo6.CheckedChanged
        rba()
    End Sub

    Private Sub rabo7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rabo7.CheckedChanged
        rba()
    End Sub


    ''' <summary>
    ''' rabo6 disables GroupBox6 and rabo7 enables it. With neither button checked the group keeps
    ''' whatever state it had.
    ''' </summary>
    Private Sub rba()
        If rabo6.Checked Then
            GroupBox6.Enabled = False
        ElseIf rabo7.Checked Then
            GroupBox6.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Opens the location dialog and reloads combo1, without the extra close that the menu entry
    ''' performs.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        standortverwaltung()
    End Sub

    ''' <summary>
    ''' Each rb button's CheckedChanged routes to rbB, so any change in this group reruns the same
    ''' update.
    ''' </summary>
    Private Sub rb1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb1.CheckedChanged
        rbB()
    End Sub

    Private Sub rb2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb2.CheckedChanged
        rbB()
    End Sub

    Private Sub rb3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb3.CheckedChanged
        rbB()
    End Sub

    Private Sub rb4_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rb4.CheckedChanged
        rbB()
    End Sub

    ''' <summary>
    ''' A click fires in addition to CheckedChanged, so after a click rbB runs from both handlers.
    ''' The message is only a warning: the button stays checked and rbB still runs.
    ''' </summary>
    Private Sub rb4_click(ByVal sender As Object, ByVal e As EventArgs) Handles rb4.Click
        Try
            ' The limit depends on the acquisition year: before 2008 and from 2010 it is 410, for
            ' 2008 and 2009 it is 150. E.g. cost 300 with acquisition in 2009 warns about 150,
            ' while cost 300 in 2011 gives no warning. Year(AD_Datum.Text) converts the date text;
            ' text that is not a date raises an error, which the Catch shows as a "Fehler"
            ' message, and rbB is then skipped.
            If rb4.Checked And AK.Value > 410 And (Year(AD_Datum.Text) < 2008 Or Year(AD_Datum.Text) >= 2010) Then
                MsgBox("Warnung: Die Anschaffungskosten übersteigen die Grenze für GWG = 410 €", Nothing, "GWG")
            ElseIf rb4.Checked And AK.Value > 150 And Year(AD_Datum.Text) >= 2008 And Year(AD_Datum.Text) < 2010 Then
                MsgBox("Warnung: Die Anschaffungskosten übersteigen die Grenze für GWG = 150 €", Nothing, "GWG")
            End If
            rbB()
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub rb5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb5.CheckedChanged
        rbB()
    End Sub

    Private Sub rb6_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rb6.CheckedChanged
        rbB()
    End Sub

    ''' <summary>
    ''' From 2008 on, rb6 expects a cost above 150 and at most 1000. E.g. 150 warns because it is
    ''' not above 150, 1000 passes, and 1000.01 warns. For acquisitions before 2008 no range check
    ''' applies. As with rb4, an invalid date skips rbB and shows the error text instead.
    ''' </summary>
    Private Sub rb6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rb6.Click
        Try
            If rb6.Checked And (AK.Value > 1000 Or AK.Value <= 150) And Year(AD_Datum.Text) >= 2008 Then
                MsgBox("Warnung: Die Anschaffungskosten müssen > 150 € und <= 1000 € betragen.", Nothing, "GWG")
            End If
            rbB()
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' rb7 and rb8 only rerun rbB; unlike rb4 and rb6 they have no cost check on click.
    ''' </summary>
    Private Sub rb7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb7.CheckedChanged
        rbB()
    End Sub

    Private Sub rb8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb8.CheckedChanged
        rbB()
    End Sub


End Class
