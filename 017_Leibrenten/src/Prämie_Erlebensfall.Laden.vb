' Prepares a form that computes the premium of a pure endowment insurance, and keeps its input
' controls enabled or disabled according to the check boxes. On load the form picks its icon and
' logo visibility from geba, resets the inputs through leeren and copies the two spreadsheets
' G_Tafel_M.xls and G_Tafel_F.xls into appdatapath. It then attaches help texts to the controls
' and tunes ToolTip1 from the value that Verwaltungladen leaves in fgVW. checker serves the first
' set of inputs and checkerb the second; each runs once during load and again from the
' CheckedChanged handlers, so each control's state is derived from its check box. The New button
' clears the form only when datenänderung is False after Änderungscheck has run.
Imports C1.Win.C1FlexGrid
Partial Public Class Prämie_Erlebensfall
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The whole load sequence sits in one Try, so the first exception shows a message box and
    ''' skips every step after it. For example, a missing icon file leaves the tooltips unset, the
    ''' check-box states unapplied and fixcombo empty.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' With KeyPreview on, form-level key events fire before the focused control receives
            ' the keystroke.
            Me.KeyPreview = True
            If geba = True Then
                ' The Icon constructor reads the file from appdatapath, and a missing or
                ' unreadable file throws straight into the outer Catch.
                Dim iconGeba As New System.Drawing.Icon(appdatapath & "\prideno2.ico")
                Me.Icon = iconGeba
                PBox.Visible = False
            Else
                Dim iconnwb As New System.Drawing.Icon(appdatapath & "\ALLEVIO.ico")
                Me.Icon = iconnwb
                PBox.Visible = True
            End If

            ' leeren runs before the title, the grid setup and the checker calls, so those later
            ' steps see the reset values.
            leeren()
            ' toolname is assigned here, and the caption is that text followed by Programmname.
            toolname = "Prämie einer Erlebensfallversicherung " : Me.Text = toolname & Programmname

            ' With zero fixed rows and columns, every fgSpeich cell is a data cell and index 0
            ' addresses the first stored value rather than a header.
            fgSpeich.Rows.Fixed = 0
            fgSpeich.Cols.Fixed = 0

            If System.IO.File.Exists(appdatapath) = True Then

            Else
                ' Create the directory.
                Dim di As New System.IO.DirectoryInfo(appdatapath)
                ' The folder must exist before CopyFile below can write into it;
                ' DirectoryInfo.Create does nothing when the folder already exists.
                di.Create()
            End If

            Try
                Dim Quelle As String = My.Application.Info.DirectoryPath & "\G_Tafel_M.xls"
                Dim Ziel As String = appdatapath & "\G_Tafel_M.xls"
                ' CopyFile without the overwrite flag throws when the target already exists, and
                ' the empty Catch swallows that. A copy already in appdatapath is therefore kept
                ' unchanged, and a missing source is skipped without any message.
                My.Computer.FileSystem.CopyFile(Quelle, Ziel)
            Catch
            End Try
            ' Same copy for the second spreadsheet, in its own Try so that a failure of the first
            ' copy does not prevent this one.
            Try
                Dim Quelle As String = My.Application.Info.DirectoryPath & "\G_Tafel_F.xls"
                Dim Ziel As String = appdatapath & "\G_Tafel_F.xls"
                My.Computer.FileSystem.CopyFile(Quelle, Ziel)
            Catch
            End Try


            ' Lines are separated with vbCr inside each tooltip text. Controls of the first and
            ' second input sets (for example combo6 and combo6b) receive identical texts so both
            ' sets show the same help.
            ToolTip1.SetToolTip(check1, "Die Rentenzahlung hängt vom Leben zweier Personen ab." & vbCr & "Falls eine Person am Bewertungsstichtag bereits verstorben ist," & vbCr & "ist diese Option nicht auszuwählen, da nur die zukünftigen Verhältnisse" & vbCr & "ab dem Bewertungstichtag zu berücksichtigen sind.")
            ToolTip1.SetToolTip(combo6, "% der vollen Rente:" & vbCr & "z.B.: Die Rente beträgt 1000 € mit jährlicher Dynamisierung um 100 €." & vbCr & "Die Rente wird nach dem Tod der Person auf 50% angepasst." & vbCr & "Die Person stirbt nach 5 Jahren." & vbCr & "Dann beträgt die Rente des Überlebenden 50% des aktuellen Betrages (=50% von 1500 € = 750 €)" & vbCr & "Sofern Dynamisierung der Rentenzahlungen gewählt wurde," & vbCr & "erfolgt auch für die reduzierte Rente eine jährliche Anpassung." & vbCr & "Die reduzierte Rente beträgt immer den entsprechenden Prozentsatz der Rente," & vbCr & "die gezahlt worden wäre, wenn beide Personen zum Zahlungszeitpunkt noch gelebt hätten." & vbCr & vbCr & "Fixrente (unveränderlich):" & vbCr & "Die überlebende Person erhält eine fixe, unveränderliche Rente. Es erfolgt keine weitere Dynamisierung der Rentenzahlungen mehr." & vbCr & vbCr & "Reduzierung der Rente:" & vbCr & "Die Überlebende Person erhält eine Rente. Die Rentenhöhe zum Todeszeitpunkt wird um den Anpassungsbetrag reduziert." & vbCr & "Sofern Dynamisierung der Rentenzahlungen gewählt wird, gilt dies auch für den reduzierten Rentenbetrag." & vbCr & "Neuer Rentenbetrag = Rentenbetrag, der gezahlt worden wäre, wenn beide Personen noch leben würden abzüglich Reduzierungsbetrag.")
            ToolTip1.SetToolTip(combo6b, "% der vollen Rente:" & vbCr & "z.B.: Die Rente beträgt 1000 € mit jährlicher Dynamisierung um 100 €." & vbCr & "Die Rente wird nach dem Tod der Person auf 50% angepasst." & vbCr & "Die Person stirbt nach 5 Jahren." & vbCr & "Dann beträgt die Rente des Überlebenden 50% des aktuellen Betrages (=50% von 1500 € = 750 €)" & vbCr & "Sofern Dynamisierung der Rentenzahlungen gewählt wurde," & vbCr & "erfolgt auch für die reduzierte Rente eine jährliche Anpassung." & vbCr & "Die reduzierte Rente beträgt immer den entsprechenden Prozentsatz der Rente," & vbCr & "die gezahlt worden wäre, wenn beide Personen zum Zahlungszeitpunkt noch gelebt hätten." & vbCr & vbCr & "Fixrente (unveränderlich):" & vbCr & "Die überlebende Person erhält eine fixe, unveränderliche Rente. Es erfolgt keine weitere Dynamisierung der Rentenzahlungen mehr." & vbCr & vbCr & "Reduzierung der Rente:" & vbCr & "Die Überlebende Person erhält eine Rente. Die Rentenhöhe zum Todeszeitpunkt wird um den Anpassungsbetrag reduziert." & vbCr & "Sofern Dynamisierung der Rentenzahlungen gewählt wird, gilt dies auch für den reduzierten Rentenbetrag." & vbCr & "Neuer Rentenbetrag = Rentenbetrag, der gezahlt worden wäre, wenn beide Personen noch leben würden abzüglich Reduzierungsbetrag.")
            ToolTip1.SetToolTip(Stichtag, "Die Berechnung des Barwertes erfolgt bezogen auf diesen Stichtag." & vbCr & "Der Erwartungswert der Auszahlung wird mit dem eingegebenen Zinssatz" & vbCr & "auf das Stichtagsdatum abdiskontiert und ergibt den Barwert.")
            ' Unlike the Stichtag text, the first two sentences here are joined without vbCr, so
            ' they show on one line.
            ToolTip1.SetToolTip(Zins, "Die Berechnung des Barwertes erfolgt bezogen auf diesen Stichtag." & "Der Erwartungswert der Auszahlung wird mit dem eingegebenen Zinssatz" & vbCr & "auf das Stichtagsdatum abdiskontiert und ergibt den Barwert.")
            ToolTip1.SetToolTip(zinsb, "Die Berechnung des Barwertes erfolgt bezogen auf diesen Stichtag." & "Der Erwartungswert der Auszahlung wird mit dem eingegebenen Zinssatz" & vbCr & "auf das Stichtagsdatum abdiskontiert und ergibt den Barwert.")
            ToolTip1.SetToolTip(combo5, "Eine Sterbetafel enthält die Sterbe-/Überlebenswahrscheinlichkeiten von Männern und Frauen." & vbCr & vbCr & "Für jedes Land gibt es eigene Sterbetafeln." & vbCr & "Die Lebenserwartung der Bevölkerung steigt zur Zeit." & vbCr & "So werden die Sterbetafeln öfters angepasst." & vbCr & vbCr & _
            "Bei den Modulen ´Berechnungen nach dem Bewertungsgesetz´ gilt:" & vbCr & "Basis für die Tabellen als Anlage zu § 14 Abs. 1 BewG sind:" & vbCr & _
            "- für Stichtage bis 2008 die Sterbetafel BRD 1986/1988" & vbCr & "- für Stichtage vom 01.01.2009 bis 31.12.2009 die Sterbetafel BRD 2005/2007" & "" & vbCr & "- für Stichtage vom 01.01.2010 bis 31.12.2010 die Sterbetafel BRD 2006/2008" & vbCr & "- für Stichtage vom 01.01.2011 bis 31.12.2011 die Sterbetafel BRD 2007/2009" & vbCr & "- für Stichtage vom 01.01.2012 bis 31.12.2012 die Sterbetafel BRD 2008/2010" & vbCr & "- für Stichtage vom 01.01.2013 bis 31.12.2013 die Sterbetafel BRD 2009/2011" & vbCr & _
            "Dabei ist jeweils ein Zinssatz von 5,5 % in den Tabellen des BewG berücksichtigt worden." & vbCr & _
            "Um also Ergebnisse zu erhalten, die Konform zu den Berechnungen des BewG verlaufen," & vbCr & _
            "müssen Sie die entsprechende Sterbetafel und einen Zinssatz von 5,5% wählen.")
            ToolTip1.SetToolTip(combo5b, "Eine Sterbetafel enthält die Sterbe-/Überlebenswahrscheinlichkeiten von Männern und Frauen." & vbCr & vbCr & "Für jedes Land gibt es eigene Sterbetafeln." & vbCr & "Die Lebenserwartung der Bevölkerung steigt zur Zeit." & vbCr & "So werden die Sterbetafeln öfters angepasst." & vbCr & vbCr & _
            "Bei den Modulen ´Berechnungen nach dem Bewertungsgesetz´ gilt:" & vbCr & "Basis für die Tabellen als Anlage zu § 14 Abs. 1 BewG sind:" & vbCr & _
            "- für Stichtage bis 2008 die Sterbetafel BRD 1986/1988" & vbCr & "- für Stichtage vom 01.01.2009 bis 31.12.2009 die Sterbetafel BRD 2005/2007" & "" & vbCr & "- für Stichtage vom 01.01.2010 bis 31.12.2010 die Sterbetafel BRD 2006/2008" & vbCr & "- für Stichtage vom 01.01.2011 bis 31.12.2011 die Sterbetafel BRD 2007/2009" & vbCr & "- für Stichtage vom 01.01.2012 bis 31.12.2012 die Sterbetafel BRD 2008/2010" & vbCr & "- für Stichtage vom 01.01.2013 bis 31.12.2013 die Sterbetafel BRD 2009/2011" & vbCr & _
            "Dabei ist jeweils ein Zinssatz von 5,5 % in den Tabellen des BewG berücksichtigt worden." & vbCr & _
            "Um also Ergebnisse zu erhalten, die Konform zu den Berechnungen des BewG verlaufen," & vbCr & _
            "müssen Sie die entsprechende Sterbetafel und einen Zinssatz von 5,5% wählen.")
            ToolTip1.SetToolTip(Betragb, "Der Betrag, der im Todesfall von der Versicherung ausbezahlt wird.")
            ToolTip1.SetToolTip(Mindestdatum, "Die Rentenzahlungen erfolgen ohne Anpassung (aber mit Dynamisierungen !) mindestens bis zu diesem Datum." & vbCr & "D.h.: Auch wenn eine Person stirbt (oder bei einer Verbundrente beide Personen) wird die volle Rente" & vbCr & "einschließlich der Dynamisierungen weiter gezahlt.")
            ToolTip1.SetToolTip(check2, "Die Rentenzahlungen erfolgen ohne Anpassung (aber mit Dynamisierungen !) mindestens bis zu diesem Datum." & vbCr & "D.h.: Auch wenn eine Person stirbt (oder bei einer Verbundrente beide Personen) wird die volle Rente" & vbCr & "einschließlich der Dynamisierungen weiter gezahlt.")
            ToolTip1.SetToolTip(Höchstdatum, "Bei Eintritt des Todes vor dem Versicherungsende erfolgt eine Auszahlung der entsprechenden Versicherungssumme (=Auszahlungsbetrag im Todesfall)." & vbCr & "Bei Erleben des Versicherungsendes erfolgt eine Auszahlung der Lebensversicherungsablaufleistung (= Auszahlungsbetrag im Erlebensfall).")
            ToolTip1.SetToolTip(check3, "Ende des Versicherungsvertrages. Bei Eintritt des Todesfalls nach diesem Datum, erfolgt keine Auszahlung durch die Versicherung mehr.")
            ToolTip1.SetToolTip(MaxJahre, "Bei Eintritt des Todes vor dem Versicherungsende erfolgt eine Auszahlung der entsprechenden Versicherungssumme (=Auszahlungsbetrag im Todesfall)." & vbCr & "Bei Erleben des Versicherungsendes erfolgt eine Auszahlung der Lebensversicherungsablaufleistung (= Auszahlungsbetrag im Erlebensfall).")
            ToolTip1.SetToolTip(check4, "Die Rentenzahlungen werden in regelmäßigen Zeitabständen angepasst.")
            ToolTip1.SetToolTip(Anzahl, "Geben Sie z.B. 12 ein und ist der Zahlungsrythmus ´monatlich´, so erfolgt nach jeweils einem Jahr eine Rentenanpassung.")
            ToolTip1.SetToolTip(Delta, "Jeweilige Veränderung des Rentenbetrages in %.")
            ToolTip1.SetToolTip(Delta2, "Jeweilige Veränderung des Rentenbetrages in €.")
            ToolTip1.SetToolTip(DynAnz, "Die Anzahl der Anpassungen kann begrenzt werden." & vbCr & "Geben Sie z.B. 3 ein, so erfolgt nur 3 mal eine Anpassung.")
            ToolTip1.SetToolTip(check7, "Die Anzahl der Anpassungen kann begrenzt werden." & vbCr & "Geben Sie z.B. 3 ein, so erfolgt nur 3 mal eine Anpassung.")
            ToolTip1.SetToolTip(check5, "Sofern eine negative Dynamisierung vorliegt mit abnehmenden Rentenzahlungen," & vbCr & "wird die Mindestrente nicht unterschritten.")
            ToolTip1.SetToolTip(Minsparrate, "Sofern eine negative Dynamisierung vorliegt mit abnehmenden Rentenzahlungen," & vbCr & "wird die Mindestrente nicht unterschritten.")
            ToolTip1.SetToolTip(check6, "Sofern eine positive Dynamisierung vorliegt mit zunehmenden Rentenzahlungen," & vbCr & "wird die Maximalrente nicht überschritten.")
            ToolTip1.SetToolTip(Maxsparrate, "Sofern eine positive Dynamisierung vorliegt mit zunehmenden Rentenzahlungen," & vbCr & "wird die Maximalrente nicht überschritten.")
            ToolTip1.SetToolTip(check8, "Auswahl:" & vbCr & "Nachfolgende Rentenzahlungen fallen immer auf den letzten Tag eines Monats." & vbCr & vbCr & _
            "Handelt es sich z.B. um den 28.02.2001 und Sie aktivieren die Option," & vbCr & _
            "so erfolgen bei monatlicher Zahlungsweise die nächsten Zahlungen am 31.03./30.04./31.05...." & vbCr & _
            "Ohne Auswahl der Option erfolgen die nächsten Zahlungen immer am 28.03./28.04./28.05....")
            ' The Matrix tooltip explains the column headings of the result grid, one line per
            ' column.
            ToolTip1.SetToolTip(Matrix, "Nähere Erläterungen erhalten Sie durch Drücken der F1-Taste." & vbCr & vbCr & _
            "Zahlung (-) : Zahlung wenn die Person am angegebenen Datum nicht mehr lebt." & vbCr & _
            "Alter P1: Alter der Person" & vbCr & _
            "lx1(P1) : Anzahl der Überlebenden von Personen mit dem gleichen Geburtsdatum und Geschlecht wie Person 1" & vbCr & _
            "lx1(t)/lx1(Stichtag) : Wahrscheinlichkeit, das die Person 1 am Zahlungsdatum noch lebt." & vbCr & _
            "P(-): Wahrscheinlichkeit, das die Person am Zahlungsdatum verstorben ist." & vbCr & _
            "Erwartungswert: Der statistische Zahlungswert am Datum" & vbCr & _
            "Tage: Anzahl der Tage zwischen Zahlungsdatum und Stichtag." & vbCr & _
            "Barwert: Der auf den Bewertungsstichtag mit vorgegebenem Zinssatz abgezinste Erwartungswert." & vbCr & _
            "Kum. Barwerte: Die kumulierten Barwerte am Zahlungsdatum.")
            ToolTip1.SetToolTip(P_Wert, "Die Prämie, die bis zu Versicherungsbeginn gezahlt werden muss." & vbCr & vbCr & "Es gilt:" & vbCr & "Die Prämie wird so berechnet, daß der Barwert der Prämienzahlungen zu Versicherungsbeginn unter Berücksichtigung der Kosten (Abschlusskosten etc.)" & vbCr & "genauso groß ist, wie der Barwert aller Leibrentenzahlungen zu Versicherungsbeginn (= Äquivalenzprinzip)")
            ToolTip1.SetToolTip(A_Ko, "Die Abschlusskosten, die zu Versicherungsbeginn anfallen.")
            ToolTip1.SetToolTip(B_Barwert, "Der Barwert der Verwaltungskosten zu Versicherungsbeginn für Prämienzahlungen")
            ToolTip1.SetToolTip(A_Kosten, "Die Abschlusskosten, die zu Versicherungsbeginn anfallen.")
            ToolTip1.SetToolTip(B_Kosten, "Die Verwaltungskosten in €, die je Prämienzahlung anfallen." & vbCr & "Dazu zählen auch die Kosten für Leistungsbearbeitung oder Vertragsänderungen." & vbCr & "Die Kosten für das Beitragsinkasso zählen nicht dazu.")
            ToolTip1.SetToolTip(D1_Kosten, "Wieviel % der Prämie beinhaltet Kosten für Beitragsinkasso.")
            ToolTip1.SetToolTip(A_Kostenb, "Die Abschlusskosten, die zu Versicherungsbeginn anfallen.")
            ToolTip1.SetToolTip(B_Kostenb, "Die Verwaltungskosten in €, die je Prämienzahlung anfallen." & vbCr & "Dazu zählen auch die Kosten für Leistungsbearbeitung oder Vertragsänderungen." & vbCr & "Die Kosten für das Beitragsinkasso zählen nicht dazu.")
            ToolTip1.SetToolTip(D1_Kostenb, "Wieviel % der Prämie beinhaltet Kosten für Beitragsinkasso.")


            ' Verwaltungladen must run before the branch below, because the tooltip settings are
            ' read from fgVW(12, 1).
            Verwaltungladen()

            ' Empty and 0 both give a display time of 32000 ms, 1 shortens it to 5000 ms, and 2
            ' turns the tooltips off. Any other value matches no branch and leaves ToolTip1 as it
            ' was after the SetToolTip calls.
            If fgVW(12, 1) = "" Then
                ToolTip1.Active = True
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 32000
                ToolTip1.InitialDelay = 50
                ToolTip1.ReshowDelay = 50
            ElseIf fgVW(12, 1) = 0 Then
                ToolTip1.Active = True
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 32000
                ToolTip1.InitialDelay = 50
                ToolTip1.ReshowDelay = 50
            ElseIf fgVW(12, 1) = 1 Then
                ToolTip1.Active = True
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 5000
                ToolTip1.InitialDelay = 50
                ToolTip1.ReshowDelay = 50
            ElseIf fgVW(12, 1) = 2 Then
                ' Active = False suppresses every tooltip set above; the zero delays are only
                ' applied for completeness of the settings.
                ToolTip1.Active = False
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 0
                ToolTip1.InitialDelay = 0
                ToolTip1.ReshowDelay = 0
            End If


            ' Both routines run here so the enabled states match the check boxes as they stand
            ' after leeren, before the user clicks anything.
            checker()
            checkerb()
            ' Clearing first keeps repeated loads from adding the same entries twice.
            fixcombo.Items.Clear()
            ' Copies the first AnzahlFix_Tafeln entries of combo5. For example, a value of 3
            ' copies indices 0, 1 and 2, and combo5 must hold at least that many items, otherwise
            ' the outer Catch reports the error.
            For i = 0 To AnzahlFix_Tafeln - 1
                fixcombo.Items.Add(combo5.Items(i))
            Next
            ' combo5_aufbauen runs after the copy, so fixcombo receives combo5's entries as they
            ' were before it.
            combo5_aufbauen()

            ' "Testversion" appears only when Vollversion is False and geba is True at the same
            ' time; every other combination shows the text from Reg(1) and Reg(2).
            If Vollversion = False And geba = True Then
                ToolStripStatusLabel1.Text = "Testversion"
            Else
                ToolStripStatusLabel1.Text = "Registriert für " + Reg(1) + " " + Reg(2)
            End If
        Catch ex As Exception
            ' The message shows only the exception text, and the form stays open in whatever
            ' partial state it reached.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' It re-evaluates all check boxes in the first set, not just the sender (check3 has its own
    ''' handler).
    ''' </summary>
    Private Sub check_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check1.CheckedChanged, check2.CheckedChanged, check4.CheckedChanged, check5.CheckedChanged, check6.CheckedChanged, check7.CheckedChanged
        ' check3 is not in the Handles list, but checker reads it too, so Höchstdatum is refreshed
        ' whenever any of the listed boxes changes.
        checker()
    End Sub

    ''' <summary>
    ''' Each check box enables exactly one control, and the state is recomputed from the current
    ''' Checked values. A box left unchecked always disables its control, even if that control held
    ''' a value before.
    ''' </summary>
    Private Sub checker()
        Try
            If check1.Checked = True Then
                ' GroupBox3 is enabled only with check1; disabling a group box also disables every
                ' control inside it.
                GroupBox3.Enabled = True
            Else
                GroupBox3.Enabled = False
            End If
            ' check4 governs the whole GroupBox5 panel in one step, so its inner fields need no
            ' separate handling.
            If check4.Checked = True Then
                GroupBox5.Enabled = True
            Else
                GroupBox5.Enabled = False
            End If
            ' Höchstdatum follows check3.
            If check3.Checked = True Then
                Höchstdatum.Enabled = True
            Else
                Höchstdatum.Enabled = False
            End If

            ' Minsparrate follows check5 and Maxsparrate follows check6, so each limit field is
            ' editable only when its limit is switched on.
            If check5.Checked = True Then
                Minsparrate.Enabled = True
            Else
                Minsparrate.Enabled = False
            End If

            If check6.Checked = True Then
                Maxsparrate.Enabled = True
            Else
                Maxsparrate.Enabled = False
            End If

            ' DynAnz is editable only when check7 is set.
            If check7.Checked = True Then
                DynAnz.Enabled = True
            Else
                DynAnz.Enabled = False
            End If
            ' Mindestdatum is editable only when check2 is set.
            If check2.Checked = True Then
                Mindestdatum.Enabled = True
            Else
                Mindestdatum.Enabled = False
            End If
        Catch ex As Exception
            ' Errors here go to the status text TTs instead of a message box, because this routine
            ' runs on every check-box change. A failure skips the remaining checks in this call.
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' It re-evaluates all check boxes in the second set (check3b has its own handler).
    ''' </summary>
    Private Sub check_CheckedChangedB(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check1b.CheckedChanged, check2b.CheckedChanged
        ' check3b is not in the Handles list, but checkerb reads it, so MaxJahre is refreshed
        ' whenever check1b or check2b changes.
        checkerb()
    End Sub

    ''' <summary>
    ''' Counterpart of checker for the second input set: check1b drives GroupBox3b, check3b drives
    ''' MaxJahre and check2b drives MinJahre.
    ''' </summary>
    Private Sub checkerb()
        Try
            If check1b.Checked = True Then
                GroupBox3b.Enabled = True
            Else
                GroupBox3b.Enabled = False
            End If

            If check3b.Checked = True Then
                MaxJahre.Enabled = True
            Else
                MaxJahre.Enabled = False
            End If

            If check2b.Checked = True Then
                MinJahre.Enabled = True
            Else
                MinJahre.Enabled = False
            End If
        Catch ex As Exception
            ' Same status-text reporting as checker, and a failure again skips the remaining
            ' checks.
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub ToolStripButtonNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonNeu.Click
        Änderungscheck()
        ' When datenänderung is True after Änderungscheck, the method returns and the current
        ' inputs stay in place; leeren runs only when the flag is False.
        If datenänderung = True Then Exit Sub
        leeren()

    End Sub

End Class
