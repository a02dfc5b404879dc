' Sets up the premium form for a term life (death-benefit) insurance. On load it picks the icon
' and logo visibility from the geba flag, resets the inputs through leeren, and puts copies of the
' two mortality table workbooks into the data folder. It then attaches help texts to the input
' controls and sets tooltip timing from the settings grid fgVW. There are two parallel input
' panels, the plain controls and the ones suffixed b; checker and checkerb switch each panel's
' dependent fields on or off from its checkboxes. Both run once at load so the enabled state
' matches the initial check marks, and the New button clears the form only after Änderungscheck
' leaves datenänderung False.
Imports System.IO

Partial Public Class Prämie_Todesfallversicherung
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prefix of the window caption; at load Programmname is appended to it to form Me.Text.
    ''' </summary>
    Dim toolname As String
    ''' <summary>
    ''' i is the loop counter of the fixcombo fill at load; because it is a class field, its last
    ''' value stays set after the loop ends.
    ''' </summary>
    Dim i, z As Integer
    Dim Barwert, Tage As Object
    Dim lx1 As Object
    Dim Prämie As Double
    Friend allhilfe As Integer   ' the mode the launcher opened the form with; the form computes in it

    ''' <summary>
    ''' Load sequence: mode, icon, reset, caption, data folder and table copies, tooltips, settings,
    ''' checkbox-dependent enabling, table combo lists, status text. Everything after the mode copy
    ''' sits in one Try, so an exception skips all remaining steps and ends in a message box.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Copied before the Try block, so the mode is taken from Module1 even if a later step
        ' throws.
        allhilfe = Module1.allhilfe
        Try
            KeyPreview = True
            ' geba selects the prideno2 icon and hides PBox; otherwise the ALLEVIO icon is used
            ' and PBox is shown. Both icons are loaded from appdatapath, so a missing icon file
            ' throws and jumps to the outer Catch.
            If geba = True Then
                Dim IconNeu As Drawing.Icon = New Drawing.Icon(appdatapath + "\prideno2.ico")
                Me.Icon = IconNeu
                PBox.Visible = False
            Else
                Dim IconNeu As Drawing.Icon = New Drawing.Icon(appdatapath + "\ALLEVIO.ico")
                Me.Icon = IconNeu
                PBox.Visible = True
            End If

            ' Resets the inputs before the caption and tooltips are set up; the New button reuses
            ' the same routine.
            leeren()

            toolname = "Prämie einer Todesfall-/Risikoversicherung "

            Me.Text = toolname + Programmname
            ' With no fixed rows or columns, every cell of fgSpeich is a data cell and none is
            ' drawn as a header.
            fgSpeich.Rows.Fixed = 0
            fgSpeich.Cols.Fixed = 0

            ' Makes sure the appdatapath folder exists before the table copies below write into
            ' it; DirectoryInfo.Create leaves an existing folder as it is.
            If File.Exists(appdatapath) Then
            Else
                Dim s As New IO.DirectoryInfo(appdatapath)
                s.Create()
            End If

            '## Kopien der Sterbetabellen in den Daten/Programme Ordner
            Try
                ' CopyFile without the overwrite flag throws when the target already exists, and
                ' the empty Catch swallows that. An existing copy in appdatapath is therefore
                ' kept, and a missing source file is ignored as well.
                Dim source As String = My.Application.Info.DirectoryPath + "\G_Tafel_M.xls"
                Dim kopie As String = appdatapath + "\G_Tafel_M.xls"
                My.Computer.FileSystem.CopyFile(source, kopie)
            Catch
            End Try

            ' The female table gets its own Try so that a failed male copy does not prevent this
            ' one.
            Try
                Dim source As String = My.Application.Info.DirectoryPath + "\G_Tafel_F.xls"
                Dim kopie As String = appdatapath + "\G_Tafel_F.xls"
                My.Computer.FileSystem.CopyFile(source, kopie)
            Catch
            End Try

            ' Chr(13) breaks the tooltip text into lines; the same pattern is used for every
            ' multi-line tooltip below.
            ToolTip1.SetToolTip(check1, "Die Rentenzahlung hängt vom Leben zweier Personen ab." + Chr(13) + _
                "Falls eine Person am Bewertungsstichtag bereits verstorben ist," + Chr(13) + _
                "ist diese Option nicht auszuwählen, da nur die zukünftigen Verhältnisse" + Chr(13) + _
                "ab dem Bewertungstichtag zu berücksichtigen sind.")

            ToolTip1.SetToolTip(combo6, "% der vollen Rente:" + Chr(13) + _
            "z.B.: Die Rente beträgt 1000 € mit jährlicher Dynamisierung um 100 €." + Chr(13) + _
            "Die Rente wird nach dem Tod der Person auf 50% angepasst." + Chr(13) + _
            "Die Person stirbt nach 5 Jahren." + Chr(13) + _
            "Dann beträgt die Rente des Überlebenden 50% des aktuellen Betrages (=50% von 1500 € = 750 €)" + Chr(13) + _
            "Sofern Dynamisierung der Rentenzahlungen gewählt wurde," + Chr(13) + _
            "erfolgt auch für die reduzierte Rente eine jährliche Anpassung." + Chr(13) + _
            "Die reduzierte Rente beträgt immer den entsprechenden Prozentsatz der Rente," + Chr(13) + _
            "die gezahlt worden wäre, wenn beide Personen zum Zahlungszeitpunkt noch gelebt hätten." + Chr(13) + Chr(13) + _
            "Fixrente (unveränderlich):" + Chr(13) + _
            "Die überlebende Person erhält eine fixe, unveränderliche Rente. Es erfolgt keine weitere Dynamisierung der Rentenzahlungen mehr." + Chr(13) + Chr(13) + _
            "Reduzierung der Rente:" + Chr(13) + _
            "Die Überlebende Person erhält eine Rente. Die Rentenhöhe zum Todeszeitpunkt wird um den Anpassungsbetrag reduziert." + Chr(13) + _
            "Sofern Dynamisierung der Rentenzahlungen gewählt wird, gilt dies auch für den reduzierten Rentenbetrag." + Chr(13) + _
            "Neuer Rentenbetrag = Rentenbetrag, der gezahlt worden wäre, wenn beide Personen noch leben würden abzüglich Reduzierungsbetrag.")

            ' combo6b belongs to the b panel and gets the same text as combo6, so both panels
            ' explain the survivor adjustment options identically.
            ToolTip1.SetToolTip(combo6b, "% der vollen Rente:" + Chr(13) + _
                "z.B.: Die Rente beträgt 1000 € mit jährlicher Dynamisierung um 100 €." + Chr(13) + _
                "Die Rente wird nach dem Tod der Person auf 50% angepasst." + Chr(13) + _
                "Die Person stirbt nach 5 Jahren." + Chr(13) + _
                "Dann beträgt die Rente des Überlebenden 50% des aktuellen Betrages (=50% von 1500 € = 750 €)" + Chr(13) + _
                "Sofern Dynamisierung der Rentenzahlungen gewählt wurde," + Chr(13) + _
                "erfolgt auch für die reduzierte Rente eine jährliche Anpassung." + Chr(13) + _
                "Die reduzierte Rente beträgt immer den entsprechenden Prozentsatz der Rente," + Chr(13) + _
            "die gezahlt worden wäre, wenn beide Personen zum Zahlungszeitpunkt noch gelebt hätten." + Chr(13) + Chr(13) + _
                "Fixrente (unveränderlich):" + Chr(13) + _
                "Die überlebende Person erhält eine fixe, unveränderliche Rente. Es erfolgt keine weitere Dynamisierung der Rentenzahlungen mehr." + Chr(13) + Chr(13) + _
                "Reduzierung der Rente:" + Chr(13) + _
                "Die Überlebende Person erhält eine Rente. Die Rentenhöhe zum Todeszeitpunkt wird um den Anpassungsbetrag reduziert." + Chr(13) + _
                "Sofern Dynamisierung der Rentenzahlungen gewählt wird, gilt dies auch für den reduzierten Rentenbetrag." + Chr(13) + _
                "Neuer Rentenbetrag = Rentenbetrag, der gezahlt worden wäre, wenn beide Personen noch leben würden abzüglich Reduzierungsbetrag.")


            ToolTip1.SetToolTip(Stichtag, "Die Berechnung des Barwertes erfolgt bezogen auf diesen Stichtag." + Chr(13) + _
                    "Der Erwartungswert der Auszahlung wird mit dem eingegebenen Zinssatz" + Chr(13) + _
                    "auf das Stichtagsdatum abdiskontiert und ergibt den Barwert.")

            ' Zins and zinsb share the Stichtag text, because the interest rate is what discounts
            ' the expected payments to that date.
            ToolTip1.SetToolTip(Zins, "Die Berechnung des Barwertes erfolgt bezogen auf diesen Stichtag." + _
            "Der Erwartungswert der Auszahlung wird mit dem eingegebenen Zinssatz" + Chr(13) + _
            "auf das Stichtagsdatum abdiskontiert und ergibt den Barwert.")

            ToolTip1.SetToolTip(zinsb, "Die Berechnung des Barwertes erfolgt bezogen auf diesen Stichtag." + _
           "Der Erwartungswert der Auszahlung wird mit dem eingegebenen Zinssatz" + Chr(13) + _
           "auf das Stichtagsdatum abdiskontiert und ergibt den Barwert.")

            ToolTip1.SetToolTip(combo5, "Eine Sterbetafel enthält die Sterbe-/Überlebenswahrscheinlichkeiten von Männern und Frauen." + Chr(13) + Chr(13) + _
                "Für jedes Land gibt es eigene Sterbetafeln." + Chr(13) + _
                "Die Lebenserwartung der Bevölkerung steigt zur Zeit." + Chr(13) + _
                "So werden die Sterbetafeln öfters angepasst." + Chr(13) + Chr(13) + _
                "Bei den Modulen ´Berechnungen nach dem Bewertungsgesetz´ gilt:" + Chr(13) + _
                "Basis für die Tabellen als Anlage zu § 14 Abs. 1 BewG sind:" + Chr(13) + _
                "- für Stichtage bis 2008 die Sterbetafel BRD 1986/1988" + Chr(13) + _
                "- für Stichtage vom 01.01.2009 bis 31.12.2009 die Sterbetafel BRD 2005/2007" + Chr(13) + _
                "- für Stichtage vom 01.01.2010 bis 31.12.2010 die Sterbetafel BRD 2006/2008" + Chr(13) + _
                "- für Stichtage vom 01.01.2011 bis 31.12.2011 die Sterbetafel BRD 2007/2009" + Chr(13) + _
                "- für Stichtage vom 01.01.2012 bis 31.12.2012 die Sterbetafel BRD 2008/2010" + Chr(13) + _
                "- für Stichtage vom 01.01.2013 bis 31.12.2013 die Sterbetafel BRD 2009/2011" + Chr(13) + _
                "Dabei ist jeweils ein Zinssatz von 5,5 % in den Tabellen des BewG berücksichtigt worden." + Chr(13) + _
                "Um also Ergebnisse zu erhalten, die Konform zu den Berechnungen des BewG verlaufen," + Chr(13) + _
                "müssen Sie die entsprechende Sterbetafel und einen Zinssatz von 5,5% wählen.")

            ' Same table explanation as combo5, for the b panel's table selector.
            ToolTip1.SetToolTip(combo5b, "Eine Sterbetafel enthält die Sterbe-/Überlebenswahrscheinlichkeiten von Männern und Frauen." + Chr(13) + Chr(13) + _
               "Für jedes Land gibt es eigene Sterbetafeln." + Chr(13) + _
               "Die Lebenserwartung der Bevölkerung steigt zur Zeit." + Chr(13) + _
               "So werden die Sterbetafeln öfters angepasst." + Chr(13) + Chr(13) + _
               "Bei den Modulen ´Berechnungen nach dem Bewertungsgesetz´ gilt:" + Chr(13) + _
               "Basis für die Tabellen als Anlage zu § 14 Abs. 1 BewG sind:" + Chr(13) + _
               "- für Stichtage bis 2008 die Sterbetafel BRD 1986/1988" + Chr(13) + _
               "- für Stichtage vom 01.01.2009 bis 31.12.2009 die Sterbetafel BRD 2005/2007" + Chr(13) + _
               "- für Stichtage vom 01.01.2010 bis 31.12.2010 die Sterbetafel BRD 2006/2008" + Chr(13) + _
               "- für Stichtage vom 01.01.2011 bis 31.12.2011 die Sterbetafel BRD 2007/2009" + Chr(13) + _
               "- für Stichtage vom 01.01.2012 bis 31.12.2012 die Sterbetafel BRD 2008/2010" + Chr(13) + _
               "- für Stichtage vom 01.01.2013 bis 31.12.2013 die Sterbetafel BRD 2009/2011" + Chr(13) + _
               "Dabei ist jeweils ein Zinssatz von 5,5 % in den Tabellen des BewG berücksichtigt worden." + Chr(13) + _
               "Um also Ergebnisse zu erhalten, die Konform zu den Berechnungen des BewG verlaufen," + Chr(13) + _
               "müssen Sie die entsprechende Sterbetafel und einen Zinssatz von 5,5% wählen.")


            ' Each checkbox and its field (check2/Mindestdatum, check3/Höchstdatum,
            ' check5/Minsparrate, check6/Maxsparrate, check7/DynAnz) share one text, so the hint
            ' appears on whichever the mouse is over.
            ToolTip1.SetToolTip(Datum1, "Bei Tod bis zu diesem Datum gibt es keine Versicherungszahlung.")
            ToolTip1.SetToolTip(Aufschubjahre, "Tritt der Tod ab dem Stichtag innerhalb der Karenzjahre ein, erfolgt keine Auszahlung einer Versicherungsleistung.")
            ToolTip1.SetToolTip(combo2, "Angabe zu welchem Zeitpunkt nach dem Tod die Auszahlung des Versicherungsbetrages erfolgt.")
            ToolTip1.SetToolTip(Betrag, "Der Betrag, der im Todesfall von der Versicherung ausbezahlt wird.")
            ToolTip1.SetToolTip(Betragb, "Der Betrag, der im Todesfall von der Versicherung ausbezahlt wird.")
            ToolTip1.SetToolTip(Mindestdatum, "Die Rentenzahlungen erfolgen ohne Anpassung (aber mit Dynamisierungen !) mindestens bis zu diesem Datum." + Chr(13) + _
                "D.h.: Auch wenn eine Person stirbt (oder bei einer Verbundrente beide Personen) wird die volle Rente" + Chr(13) + _
                "einschließlich der Dynamisierungen weiter gezahlt.")
            ToolTip1.SetToolTip(check2, "Die Rentenzahlungen erfolgen ohne Anpassung (aber mit Dynamisierungen !) mindestens bis zu diesem Datum." + Chr(13) + _
                "D.h.: Auch wenn eine Person stirbt (oder bei einer Verbundrente beide Personen) wird die volle Rente" + Chr(13) + _
                "einschließlich der Dynamisierungen weiter gezahlt.")
            ToolTip1.SetToolTip(Höchstdatum, "Bei Eintritt des Todes vor dem Versicherungsende erfolgt eine Auszahlung der entsprechenden Versicherungssumme (=Auszahlungsbetrag im Todesfall).")

            ToolTip1.SetToolTip(check3, "Ende des Versicherungsvertrages. Bei Eintritt des Todesfalls nach diesem Datum, erfolgt keine Auszahlung durch die Versicherung mehr.")
            ToolTip1.SetToolTip(MaxJahre, "Bei Eintritt des Todes vor dem Versicherungsende erfolgt eine Auszahlung der entsprechenden Versicherungssumme (=Auszahlungsbetrag im Todesfall).")

            ToolTip1.SetToolTip(check4, "Die Rentenzahlungen werden in regelmäßigen Zeitabständen angepasst.")
            ToolTip1.SetToolTip(Anzahl, "Geben Sie z.B. 12 ein und ist der Zahlungsrythmus ´monatlich´, so erfolgt nach jeweils einem Jahr eine Rentenanpassung.")
            ToolTip1.SetToolTip(Delta, "Jeweilige Veränderung des Rentenbetrages in %.")
            ToolTip1.SetToolTip(Delta2, "Jeweilige Veränderung des Rentenbetrages in €.")
            ToolTip1.SetToolTip(DynAnz, "Die Anzahl der Anpassungen kann begrenzt werden." + Chr(13) + _
                "Geben Sie z.B. 3 ein, so erfolgt nur 3 mal eine Anpassung.")
            ToolTip1.SetToolTip(check7, "Die Anzahl der Anpassungen kann begrenzt werden." + Chr(13) + _
                "Geben Sie z.B. 3 ein, so erfolgt nur 3 mal eine Anpassung.")
            ToolTip1.SetToolTip(check5, "Sofern eine negative Dynamisierung vorliegt mit abnehmenden Rentenzahlungen," + Chr(13) + _
                "wird die Mindestrente nicht unterschritten.")
            ToolTip1.SetToolTip(Minsparrate, "Sofern eine negative Dynamisierung vorliegt mit abnehmenden Rentenzahlungen," + Chr(13) + _
                "wird die Mindestrente nicht unterschritten.")
            ToolTip1.SetToolTip(check6, "Sofern eine positive Dynamisierung vorliegt mit zunehmenden Rentenzahlungen," + Chr(13) + _
                "wird die Maximalrente nicht überschritten.")
            ToolTip1.SetToolTip(Maxsparrate, "Sofern eine positive Dynamisierung vorliegt mit zunehmenden Rentenzahlungen," + Chr(13) + _
                "wird die Maximalrente nicht überschritten.")
            ToolTip1.SetToolTip(check8, "Auswahl:" + Chr(13) + _
                "Nachfolgende Rentenzahlungen fallen immer auf den letzten Tag eines Monats." + Chr(13) + Chr(13) + _
                "Handelt es sich z.B. um den 28.02.2001 und Sie aktivieren die Option," + Chr(13) + _
                "so erfolgen bei monatlicher Zahlungsweise die nächsten Zahlungen am 31.03./30.04./31.05...." + Chr(13) + _
                "Ohne Auswahl der Option erfolgen die nächsten Zahlungen immer am 28.03./28.04./28.05....")
            ToolTip1.SetToolTip(Matrix, "Nähere Erläterungen erhalten Sie durch Drücken der F1-Taste." + Chr(13) + Chr(13) + _
            "Zahlung (-) : Zahlung wenn die Person am angegebenen Datum nicht mehr lebt." + Chr(13) + _
            "Alter P1: Alter der Person" + Chr(13) + _
            "lx1(P1) : Anzahl der Überlebenden von Personen mit dem gleichen Geburtsdatum und Geschlecht wie Person 1" + Chr(13) + _
            "lx1(t)/lx1(Stichtag) : Wahrscheinlichkeit, das die Person 1 am Zahlungsdatum noch lebt." + Chr(13) + _
            "P(-): Wahrscheinlichkeit, das die Person am Zahlungsdatum verstorben ist." + Chr(13) + _
            "Erwartungswert: Der statistische Zahlungswert am Datum" + Chr(13) + _
            "Tage: Anzahl der Tage zwischen Zahlungsdatum und Stichtag." + Chr(13) + _
            "Barwert: Der auf den Bewertungsstichtag mit vorgegebenem Zinssatz abgezinste Erwartungswert." + Chr(13) + _
            "Kum. Barwerte: Die kumulierten Barwerte am Zahlungsdatum.")
            ' Describes the equivalence principle behind the premium: the present value of the
            ' premiums including costs equals the present value of the benefits.
            ToolTip1.SetToolTip(P_Wert, "Die Prämie, die bis zu Versicherungsbeginn gezahlt werden muss." + _
                Chr(13) + Chr(13) + "Es gilt:" + Chr(13) + _
            "Die Prämie wird so berechnet, daß der Barwert der Prämienzahlungen zu Versicherungsbeginn unter Berücksichtigung der Kosten (Abschlusskosten etc.)" + Chr(13) + _
            "genauso groß ist, wie der Barwert aller Leibrentenzahlungen zu Versicherungsbeginn (= Äquivalenzprinzip)")

            ToolTip1.SetToolTip(L_Barwert, "Der Barwert aller Rentenzahlungen zu Versicherungsbeginn.")

            ToolTip1.SetToolTip(A_Ko, "Die Abschlusskosten, die zu Versicherungsbeginn anfallen.")
            ToolTip1.SetToolTip(B_Barwert, "Der Barwert der Verwaltungskosten zu Versicherungsbeginn für Prämienzahlungen")


            ToolTip1.SetToolTip(A_Kosten, "Die Abschlusskosten, die zu Versicherungsbeginn anfallen.")
            ToolTip1.SetToolTip(B_Kosten, "Die Verwaltungskosten in €, die je Prämienzahlung anfallen." + Chr(13) + _
                            "Dazu zählen auch die Kosten für Leistungsbearbeitung oder Vertragsänderungen." + Chr(13) + _
                            "Die Kosten für das Beitragsinkasso zählen nicht dazu.")
            ToolTip1.SetToolTip(D1_Kosten, "Wieviel % der Prämie beinhaltet Kosten für Beitragsinkasso.")

            ToolTip1.SetToolTip(A_Kostenb, "Die Abschlusskosten, die zu Versicherungsbeginn anfallen.")
            ToolTip1.SetToolTip(B_Kostenb, "Die Verwaltungskosten in €, die je Prämienzahlung anfallen." + Chr(13) + _
                            "Dazu zählen auch die Kosten für Leistungsbearbeitung oder Vertragsänderungen." + Chr(13) + _
                            "Die Kosten für das Beitragsinkasso zählen nicht dazu.")
            ToolTip1.SetToolTip(D1_Kostenb, "Wieviel % der Prämie beinhaltet Kosten für Beitragsinkasso.")

            ' Runs before fgVW is read below; the tooltip mode comes from cell (12,1) of that grid
            ' right after this call.
            Verwaltungladen()

            ' Tooltip mode: an empty cell or 0 keeps tips up for 32000 ms, 1 for 5000 ms, and 2
            ' switches them off. Any other value matches no branch and leaves the ToolTip settings
            ' untouched.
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
                ' Setting Active to False alone stops the tips; the zeroed delays only matter if
                ' the tooltip is activated again elsewhere.
                ToolTip1.Active = False
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 0
                ToolTip1.InitialDelay = 0
                ToolTip1.ReshowDelay = 0
            End If

            ' Run once here so the enabled state of the dependent fields matches the check marks
            ' restored by leeren, without waiting for a CheckedChanged event.
            checker()
            checkerb()

            'Festkomboauswahl
            fixcombo.Items.Clear()
            ' Copies the first AnzahlFix_Tafeln entries of combo5 into fixcombo before
            ' combo5_aufbauen runs, so fixcombo takes combo5's list as it stands at this point. If
            ' combo5 holds fewer items than that count, Items(i) throws and the outer Catch shows
            ' the error. A count of 0 leaves fixcombo empty.
            For i = 0 To AnzahlFix_Tafeln - 1
                fixcombo.Items.Add(combo5.Items(i))
            Next
            combo5_aufbauen()

            ' "Testversion" appears only when the full version is off and geba is set; every other
            ' combination shows the registration names from Reg(1) and Reg(2).
            If Vollversion = False And geba = True Then
                ToolStripStatusLabel1.Text = "Testversion"
            Else
                ToolStripStatusLabel1.Text = "Registriert für " + Reg(1) + " " + Reg(2)
            End If
        Catch ex As Exception
            ' Any failure during load is reported in a message box, and the form stays open in
            ' whatever state it had reached.
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only check1's change is wired here; checker still re-evaluates every checkbox of the first
    ''' panel, not just check1.
    ''' </summary>
    Private Sub check_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check1.CheckedChanged

        checker()
    End Sub

    ''' <summary>
    ''' Each checkbox of the first panel switches exactly one dependent control: check1 the
    ''' second-person group, check4 the adjustment group, check3 the end date, check5 and check6 the
    ''' minimum and maximum amounts, check7 the adjustment count, and check2 the minimum date.
    ''' Calling it any number of times gives the same result for the same check marks.
    ''' </summary>
    Private Sub checker()
        Try
            If check1.Checked Then
                GroupBox3.Enabled = True
            Else
                GroupBox3.Enabled = False
            End If

            If check4.Checked Then
                GroupBox5.Enabled = True
            Else
                GroupBox5.Enabled = False
            End If

            If check3.Checked Then
                Höchstdatum.Enabled = True
            Else
                Höchstdatum.Enabled = False
            End If
            If check5.Checked Then
                Minsparrate.Enabled = True
            Else
                Minsparrate.Enabled = False
            End If
            If check6.Checked Then
                Maxsparrate.Enabled = True
            Else
                Maxsparrate.Enabled = False
            End If
            If check7.Checked Then
                DynAnz.Enabled = True
            Else
                DynAnz.Enabled = False
            End If
            If check2.Checked Then
                Mindestdatum.Enabled = True
            Else
                Mindestdatum.Enabled = False
            End If

        Catch ex As Exception
            ' Errors here go to the TTs text instead of a message box, so a failure while toggling
            ' does not interrupt the user with a dialog.
            TTs.Text = "Fehler: " + ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Counterpart of check_CheckedChanged for the b panel.
    ''' </summary>
    Private Sub check_CheckedChangedB(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check1b.CheckedChanged

        checkerb()
    End Sub

    ''' <summary>
    ''' The b panel has three switches: check1b enables GroupBox3b, check3b the MaxJahre field and
    ''' check2b the MinJahre field.
    ''' </summary>
    Private Sub checkerb()

        Try
            If check1b.Checked Then
                GroupBox3b.Enabled = True
            Else
                GroupBox3b.Enabled = False
            End If

            If check3b.Checked Then
                MaxJahre.Enabled = True
            Else
                MaxJahre.Enabled = False
            End If

            If check2b.Checked Then
                MinJahre.Enabled = True
            Else
                MinJahre.Enabled = False
            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " + ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Änderungscheck runs first and decides through datenänderung whether the reset may go ahead.
    ''' </summary>
    Private Sub ToolStripButtonNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonNeu.Click
        Änderungscheck()
        ' When datenänderung is still True after the check, the handler exits and the current
        ' inputs stay unchanged; only a False value lets leeren clear the form.
        If datenänderung = True Then Exit Sub
        leeren()
    End Sub
End Class
