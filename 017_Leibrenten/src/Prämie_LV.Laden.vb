' Sets up the life-insurance premium form on load and keeps its input controls enabled or disabled
' to match their checkboxes. Loading runs in a fixed order: the icon and PBox by geba, leeren, the
' title and fgSpeich setup, the data directory and its two workbooks, the tooltips,
' Verwaltungladen and then tooltip timing read from fgVW, checker and checkerb, the fixcombo list
' before combo5_aufbauen, and the status label. checker serves the first set of checkboxes and
' checkerb the b-suffixed ones. Both run at load and on CheckedChanged. The New button runs
' Änderungscheck before clearing the form with leeren.
Imports System.IO
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid

Partial Public Class Prämie_LV
    Inherits System.Windows.Forms.Form

    Friend allhilfe As Integer   ' the mode the launcher opened the form with; the form computes in it
    ''' <summary>
    ''' Any exception in the steps below goes to the single outer Catch, which shows a message box
    ''' and skips every remaining step. A missing icon file, for example, leaves the tooltips unset,
    ''' checker and checkerb unrun and the status label unchanged.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Copies the module-level mode once, at load. A later change to Module1.allhilfe is not
        ' seen by this form instance.
        allhilfe = Module1.allhilfe

        Try
            ' KeyPreview lets the form's own key events see keystrokes before the focused control
            ' does.
            Me.KeyPreview = True

            ' geba picks both the window icon and whether PBox is shown. True takes prideno2.ico
            ' with PBox hidden. False takes the other icon with PBox visible.
            If geba = True Then
                Dim IcoFile As Icon
                ' The Icon constructor throws if the file is absent. It runs before the directory
                ' creation and workbook copies below, so this step needs appdatapath to already
                ' hold the icon files.
                IcoFile = New Icon(appdatapath & "\prideno2.ico")
                Me.Icon = IcoFile
                PBox.Visible = False
            Else
                Dim IcoFile As Icon
                IcoFile = New Icon(appdatapath & "\ALLEVIO.ico")
                Me.Icon = IcoFile
                PBox.Visible = True
            End If

            ' Clears the inputs first, so every step below starts from the cleared state. The New
            ' button reuses the same call.
            leeren()

            ' toolname holds only the tool's own caption, and the window title appends
            ' Programmname to it.
            toolname = "Prämie einer Lebensversicherung (Todes u. Erlebensfall) "
            Me.Text = toolname & Programmname

            ' With no fixed rows or columns, every fgSpeich cell is a data cell. Row and column
            ' indexes used for storage therefore start at 0 and skip no header.
            fgSpeich.Rows.Fixed = 0
            fgSpeich.Cols.Fixed = 0

            Dim quelle As String
            Dim ziel As String
            'Schauen ob File existiert...
            If System.IO.File.Exists(appdatapath) = True Then
            Else
                'Wenn nicht, erstellen wir das Verzeichnis
                Dim di As System.IO.DirectoryInfo
                ' File.Exists returns False when appdatapath names a directory rather than a file,
                ' so in that case this branch runs on every load. DirectoryInfo.Create leaves an
                ' existing directory as it is and also creates any missing parent folders.
                di = New DirectoryInfo(appdatapath)
                di.Create()
            End If

            'File kopieren...
            Try
                ' G_Tafel_M.xls and then G_Tafel_F.xls are copied from the executable's folder
                ' into appdatapath, each in its own Try.
                quelle = My.Application.Info.DirectoryPath & "\G_Tafel_M.xls"
                ziel = appdatapath & "\G_Tafel_M.xls"
                ' CopyFile without the overwrite argument throws when the target already exists,
                ' and the empty Catch swallows that. A copy already in appdatapath is therefore
                ' kept and not replaced by the program folder's file. A missing source is ignored
                ' the same way.
                My.Computer.FileSystem.CopyFile(quelle, ziel)
            Catch
            End Try

            'File kopieren...
            Try
                ' This copy has its own Try, so a failure copying the first workbook still lets it
                ' run.
                quelle = My.Application.Info.DirectoryPath & "\G_Tafel_F.xls"
                ziel = appdatapath & "\G_Tafel_F.xls"
                My.Computer.FileSystem.CopyFile(quelle, ziel)
            Catch
            End Try

            ' The tooltip texts are German help for the user and carry no logic. vbCr separates
            ' the lines shown in each tip.
            ToolTip1.SetToolTip(check1, "Die Rentenzahlung hängt vom Leben zweier Personen ab." & vbCr & _
                                        "Falls eine Person am Bewertungsstichtag bereits verstorben ist," & vbCr & _
                                        "ist diese Option nicht auszuwählen, da nur die zukünftigen Verhältnisse" & vbCr & _
                                        "ab dem Bewertungstichtag zu berücksichtigen sind.")



            ' combo6 and combo6b get word-for-word the same text, as do several other control
            ' pairs below with and without the b suffix. A wording change has to be made in both
            ' calls.
            ToolTip1.SetToolTip(combo6, "% der vollen Rente:" & vbCr & _
                                        "z.B.: Die Rente beträgt 1000 € mit jährlicher Dynamisierung um 100 €." & vbCr & _
                                        "Die Rente wird nach dem Tod der Person auf 50% angepasst." & vbCr & _
                                        "Die Person stirbt nach 5 Jahren." & vbCr & _
                                        "Dann beträgt die Rente des Überlebenden 50% des aktuellen Betrages (=50% von 1500 € = 750 €)" & vbCr & _
                                        "Sofern Dynamisierung der Rentenzahlungen gewählt wurde," & vbCr & _
                                        "erfolgt auch für die reduzierte Rente eine jährliche Anpassung." & vbCr & _
                                        "Die reduzierte Rente beträgt immer den entsprechenden Prozentsatz der Rente," & vbCr & _
                                        "die gezahlt worden wäre, wenn beide Personen zum Zahlungszeitpunkt noch gelebt hätten." & vbCr & vbCr & _
                                        "Fixrente (unveränderlich):" & vbCr & _
                                        "Die überlebende Person erhält eine fixe, unveränderliche Rente. Es erfolgt keine weitere Dynamisierung der Rentenzahlungen mehr." & vbCr & vbCr & _
                                        "Reduzierung der Rente:" & vbCr & _
                                        "Die Überlebende Person erhält eine Rente. Die Rentenhöhe zum Todeszeitpunkt wird um den Anpassungsbetrag reduziert." & vbCr & _
                                        "Sofern Dynamisierung der Rentenzahlungen gewählt wird, gilt dies auch für den reduzierten Rentenbetrag." & vbCr & _
                                        "Neuer Rentenbetrag = Rentenbetrag, der gezahlt worden wäre, wenn beide Personen noch leben würden abzüglich Reduzierungsbetrag.")

            ToolTip1.SetToolTip(combo6b, "% der vollen Rente:" & vbCr & _
                                        "z.B.: Die Rente beträgt 1000 € mit jährlicher Dynamisierung um 100 €." & vbCr & _
                                        "Die Rente wird nach dem Tod der Person auf 50% angepasst." & vbCr & _
                                        "Die Person stirbt nach 5 Jahren." & vbCr & _
                                        "Dann beträgt die Rente des Überlebenden 50% des aktuellen Betrages (=50% von 1500 € = 750 €)" & vbCr & _
                                        "Sofern Dynamisierung der Rentenzahlungen gewählt wurde," & vbCr & _
                                        "erfolgt auch für die reduzierte Rente eine jährliche Anpassung." & vbCr & _
                                        "Die reduzierte Rente beträgt immer den entsprechenden Prozentsatz der Rente," & vbCr & _
                                        "die gezahlt worden wäre, wenn beide Personen zum Zahlungszeitpunkt noch gelebt hätten." & vbCr & vbCr & _
                                        "Fixrente (unveränderlich):" & vbCr & _
                                        "Die überlebende Person erhält eine fixe, unveränderliche Rente. Es erfolgt keine weitere Dynamisierung der Rentenzahlungen mehr." & vbCr & vbCr & _
                                        "Reduzierung der Rente:" & vbCr & _
                                        "Die Überlebende Person erhält eine Rente. Die Rentenhöhe zum Todeszeitpunkt wird um den Anpassungsbetrag reduziert." & vbCr & _
                                        "Sofern Dynamisierung der Rentenzahlungen gewählt wird, gilt dies auch für den reduzierten Rentenbetrag." & vbCr & _
                                        "Neuer Rentenbetrag = Rentenbetrag, der gezahlt worden wäre, wenn beide Personen noch leben würden abzüglich Reduzierungsbetrag.")

            ' Stichtag, Zins and zinsb share one explanation of discounting to the valuation date.
            ' Only the Stichtag version breaks the line after its first sentence.
            ToolTip1.SetToolTip(Stichtag, "Die Berechnung des Barwertes erfolgt bezogen auf diesen Stichtag." & vbCr & _
                       "Der Erwartungswert der Auszahlung wird mit dem eingegebenen Zinssatz" & vbCr & _
                       "auf das Stichtagsdatum abdiskontiert und ergibt den Barwert.")

            ToolTip1.SetToolTip(Zins, "Die Berechnung des Barwertes erfolgt bezogen auf diesen Stichtag." & _
                        "Der Erwartungswert der Auszahlung wird mit dem eingegebenen Zinssatz" & vbCr & _
                        "auf das Stichtagsdatum abdiskontiert und ergibt den Barwert.")

            ToolTip1.SetToolTip(zinsb, "Die Berechnung des Barwertes erfolgt bezogen auf diesen Stichtag." & _
                       "Der Erwartungswert der Auszahlung wird mit dem eingegebenen Zinssatz" & vbCr & _
                       "auf das Stichtagsdatum abdiskontiert und ergibt den Barwert.")


            ' The list of tables and dates in this text is a fixed literal. It is not built from
            ' the entries of combo5.
            ToolTip1.SetToolTip(combo5, "Eine Sterbetafel enthält die Sterbe-/Überlebenswahrscheinlichkeiten von Männern und Frauen." & vbCr & vbCr & _
                           "Für jedes Land gibt es eigene Sterbetafeln." & vbCr & _
                           "Die Lebenserwartung der Bevölkerung steigt zur Zeit." & vbCr & _
                           "So werden die Sterbetafeln öfters angepasst." & vbCr & vbCr & _
                           "Bei den Modulen ´Berechnungen nach dem Bewertungsgesetz´ gilt:" & vbCr & _
                           "Basis für die Tabellen als Anlage zu § 14 Abs. 1 BewG sind:" & vbCr & _
                           "- für Stichtage bis 2008 die Sterbetafel BRD 1986/1988" & vbCr & _
                           "- für Stichtage vom 01.01.2009 bis 31.12.2009 die Sterbetafel BRD 2005/2007" & vbCr & _
                           "- für Stichtage vom 01.01.2010 bis 31.12.2010 die Sterbetafel BRD 2006/2008" & vbCr & _
                           "- für Stichtage vom 01.01.2011 bis 31.12.2011 die Sterbetafel BRD 2007/2009" & vbCr & _
                           "- für Stichtage vom 01.01.2012 bis 31.12.2012 die Sterbetafel BRD 2008/2010" & vbCr & _
                           "- für Stichtage vom 01.01.2013 bis 31.12.2013 die Sterbetafel BRD 2009/2011" & vbCr & _
                           "Dabei ist jeweils ein Zinssatz von 5,5 % in den Tabellen des BewG berücksichtigt worden." & vbCr & _
                           "Um also Ergebnisse zu erhalten, die Konform zu den Berechnungen des BewG verlaufen," & vbCr & _
                           "müssen Sie die entsprechende Sterbetafel und einen Zinssatz von 5,5% wählen.")

            ToolTip1.SetToolTip(combo5b, "Eine Sterbetafel enthält die Sterbe-/Überlebenswahrscheinlichkeiten von Männern und Frauen." & vbCr & vbCr & _
                     "Für jedes Land gibt es eigene Sterbetafeln." & vbCr & _
                     "Die Lebenserwartung der Bevölkerung steigt zur Zeit." & vbCr & _
                     "So werden die Sterbetafeln öfters angepasst." & vbCr & vbCr & _
                     "Bei den Modulen ´Berechnungen nach dem Bewertungsgesetz´ gilt:" & vbCr & _
                     "Basis für die Tabellen als Anlage zu § 14 Abs. 1 BewG sind:" & vbCr & _
                     "- für Stichtage bis 2008 die Sterbetafel BRD 1986/1988" & vbCr & _
                     "- für Stichtage vom 01.01.2009 bis 31.12.2009 die Sterbetafel BRD 2005/2007" & vbCr & _
                     "- für Stichtage vom 01.01.2010 bis 31.12.2010 die Sterbetafel BRD 2006/2008" & vbCr & _
                     "- für Stichtage vom 01.01.2011 bis 31.12.2011 die Sterbetafel BRD 2007/2009" & vbCr & _
                     "- für Stichtage vom 01.01.2012 bis 31.12.2012 die Sterbetafel BRD 2008/2010" & vbCr & _
                     "- für Stichtage vom 01.01.2013 bis 31.12.2013 die Sterbetafel BRD 2009/2011" & vbCr & _
                     "Dabei ist jeweils ein Zinssatz von 5,5 % in den Tabellen des BewG berücksichtigt worden." & vbCr & _
                     "Um also Ergebnisse zu erhalten, die Konform zu den Berechnungen des BewG verlaufen," & vbCr & _
                     "müssen Sie die entsprechende Sterbetafel und einen Zinssatz von 5,5% wählen.")



            ToolTip1.SetToolTip(Datum1, "Bei Tod bis zu diesem Datum gibt es keine Versicherungszahlung.")
            ToolTip1.SetToolTip(Aufschubjahre, "Tritt der Tod ab dem Stichtag innerhalb der Karenzjahre ein, erfolgt keine Auszahlung einer Versicherungsleistung.")
            ToolTip1.SetToolTip(combo2, "Angabe zu welchem Zeitpunkt nach dem Tod die Auszahlung des Versicherungsbetrages erfolgt.")
            ToolTip1.SetToolTip(Betrag, "Der Betrag, der im Todesfall von der Versicherung ausbezahlt wird.")
            ToolTip1.SetToolTip(Betragb, "Der Betrag, der im Todesfall von der Versicherung ausbezahlt wird.")
            ' Mindestdatum and check2 share this text, matching checker, where check2 is the box
            ' that enables Mindestdatum.
            ToolTip1.SetToolTip(Mindestdatum, "Die Rentenzahlungen erfolgen ohne Anpassung (aber mit Dynamisierungen !) mindestens bis zu diesem Datum." & vbCr & _
            "D.h.: Auch wenn eine Person stirbt (oder bei einer Verbundrente beide Personen) wird die volle Rente" & vbCr & _
            "einschließlich der Dynamisierungen weiter gezahlt.")

            ToolTip1.SetToolTip(check2, "Die Rentenzahlungen erfolgen ohne Anpassung (aber mit Dynamisierungen !) mindestens bis zu diesem Datum." & vbCr & _
            "D.h.: Auch wenn eine Person stirbt (oder bei einer Verbundrente beide Personen) wird die volle Rente" & vbCr & _
            "einschließlich der Dynamisierungen weiter gezahlt.")

            ToolTip1.SetToolTip(Höchstdatum, "Bei Eintritt des Todes vor dem Versicherungsende erfolgt eine Auszahlung der entsprechenden Versicherungssumme (=Auszahlungsbetrag im Todesfall)." & vbCr & _
                        "Bei Erleben des Versicherungsendes erfolgt eine Auszahlung der Lebensversicherungsablaufleistung (= Auszahlungsbetrag im Erlebensfall).")
            ' check3 has its own text while Höchstdatum and MaxJahre share another. In checker,
            ' check3 enables Höchstdatum, and in checkerb, check3b enables MaxJahre.
            ToolTip1.SetToolTip(check3, "Ende des Versicherungsvertrages. Bei Eintritt des Todesfalls nach diesem Datum, erfolgt keine Auszahlung durch die Versicherung mehr.")
            ToolTip1.SetToolTip(MaxJahre, "Bei Eintritt des Todes vor dem Versicherungsende erfolgt eine Auszahlung der entsprechenden Versicherungssumme (=Auszahlungsbetrag im Todesfall)." & vbCr & _
            "Bei Erleben des Versicherungsendes erfolgt eine Auszahlung der Lebensversicherungsablaufleistung (= Auszahlungsbetrag im Erlebensfall).")

            ToolTip1.SetToolTip(check4, "Die Rentenzahlungen werden in regelmäßigen Zeitabständen angepasst.")
            ToolTip1.SetToolTip(Anzahl, "Geben Sie z.B. 12 ein und ist der Zahlungsrythmus ´monatlich´, so erfolgt nach jeweils einem Jahr eine Rentenanpassung.")
            ToolTip1.SetToolTip(Delta, "Jeweilige Veränderung des Rentenbetrages in %.")
            ToolTip1.SetToolTip(Delta2, "Jeweilige Veränderung des Rentenbetrages in €.")
            ' DynAnz and check7 share a text, as do Minsparrate with check5 and Maxsparrate with
            ' check6 below. These mirror the checkbox-to-control pairs that checker enables.
            ToolTip1.SetToolTip(DynAnz, "Die Anzahl der Anpassungen kann begrenzt werden." & vbCr & _
            "Geben Sie z.B. 3 ein, so erfolgt nur 3 mal eine Anpassung.")
            ToolTip1.SetToolTip(check7, "Die Anzahl der Anpassungen kann begrenzt werden." & vbCr & _
                        "Geben Sie z.B. 3 ein, so erfolgt nur 3 mal eine Anpassung.")

            ToolTip1.SetToolTip(check5, "Sofern eine negative Dynamisierung vorliegt mit abnehmenden Rentenzahlungen," & vbCr & _
            "wird die Mindestrente nicht unterschritten.")
            ToolTip1.SetToolTip(Minsparrate, "Sofern eine negative Dynamisierung vorliegt mit abnehmenden Rentenzahlungen," & vbCr & _
            "wird die Mindestrente nicht unterschritten.")

            ToolTip1.SetToolTip(check6, "Sofern eine positive Dynamisierung vorliegt mit zunehmenden Rentenzahlungen," & vbCr & _
            "wird die Maximalrente nicht überschritten.")
            ToolTip1.SetToolTip(Maxsparrate, "Sofern eine positive Dynamisierung vorliegt mit zunehmenden Rentenzahlungen," & vbCr & _
            "wird die Maximalrente nicht überschritten.")

            ToolTip1.SetToolTip(check8, "Auswahl:" & vbCr & _
            "Nachfolgende Rentenzahlungen fallen immer auf den letzten Tag eines Monats." & vbCr & vbCr & _
            "Handelt es sich z.B. um den 28.02.2001 und Sie aktivieren die Option," & vbCr & _
            "so erfolgen bei monatlicher Zahlungsweise die nächsten Zahlungen am 31.03./30.04./31.05...." & vbCr & _
            "Ohne Auswahl der Option erfolgen die nächsten Zahlungen immer am 28.03./28.04./28.05....")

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

            ToolTip1.SetToolTip(P_Wert, "Die Prämie, die bis zu Versicherungsbeginn gezahlt werden muss." & vbCr & vbCr & _
                                "Es gilt:" & vbCr & _
                                "Die Prämie wird so berechnet, daß der Barwert der Prämienzahlungen zu Versicherungsbeginn unter Berücksichtigung der Kosten (Abschlusskosten etc.)" & vbCr & _
                            "genauso groß ist, wie der Barwert aller Leibrentenzahlungen zu Versicherungsbeginn (= Äquivalenzprinzip)")
            ToolTip1.SetToolTip(L_Barwert, "Der Barwert aller Rentenzahlungen zu Versicherungsbeginn.")
            ToolTip1.SetToolTip(A_Ko, "Die Abschlusskosten, die zu Versicherungsbeginn anfallen.")

            ToolTip1.SetToolTip(B_Barwert, "Der Barwert der Verwaltungskosten zu Versicherungsbeginn für Prämienzahlungen")

            ToolTip1.SetToolTip(A_Kosten, "Die Abschlusskosten, die zu Versicherungsbeginn anfallen.")
            ToolTip1.SetToolTip(B_Kosten, "Die Verwaltungskosten in €, die je Prämienzahlung anfallen." & vbCr & _
                         "Dazu zählen auch die Kosten für Leistungsbearbeitung oder Vertragsänderungen." & vbCr & _
                         "Die Kosten für das Beitragsinkasso zählen nicht dazu.")
            ToolTip1.SetToolTip(D1_Kosten, "Wieviel % der Prämie beinhaltet Kosten für Beitragsinkasso.")

            ToolTip1.SetToolTip(A_Kostenb, "Die Abschlusskosten, die zu Versicherungsbeginn anfallen.")
            ToolTip1.SetToolTip(B_Kostenb, "Die Verwaltungskosten in €, die je Prämienzahlung anfallen." & vbCr & _
               "Dazu zählen auch die Kosten für Leistungsbearbeitung oder Vertragsänderungen." & vbCr & _
               "Die Kosten für das Beitragsinkasso zählen nicht dazu.")
            ToolTip1.SetToolTip(D1_Kostenb, "Wieviel % der Prämie beinhaltet Kosten für Beitragsinkasso.")


            ' fgVW cell (12, 1) is read only after Verwaltungladen has been called, and its value
            ' selects tooltip behaviour. Empty or 0 keeps tips up for 32000 ms, 1 keeps them for
            ' 5000 ms, and 2 switches them off. Any other value leaves the designer's settings
            ' untouched.
            Verwaltungladen()
            ' The empty-string test comes first. CStr turns a Nothing cell into an empty string,
            ' and comparing an empty string with the number 0 by late binding would raise a
            ' conversion error that ends the load in the outer Catch.
            If CStr(fgVW(12, 1)) = "" Then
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
                ' Active set to False already stops all tips, and the delays are zeroed as well.
                ToolTip1.Active = False
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 0
                ToolTip1.InitialDelay = 0
                ToolTip1.ReshowDelay = 0
            End If

            ' Runs both enable passes once, so every dependent control matches its checkbox at
            ' start-up. This covers boxes whose value never changed and so raised no
            ' CheckedChanged.
            checker()
            checkerb()

            fixcombo.Items.Clear()
            ' Copies the first AnzahlFix_Tafeln entries of combo5, in order, into fixcombo before
            ' combo5_aufbauen is called. With a count of 3, items 0, 1 and 2 are copied. A count
            ' larger than combo5's item count throws in Items(i) and ends in the outer Catch. A
            ' count of 0 leaves fixcombo empty.
            For i = 0 To AnzahlFix_Tafeln - 1
                fixcombo.Items.Add(combo5.Items(i))
            Next
            combo5_aufbauen()


            ' Testversion shows only when Vollversion is False and geba is True. Every other
            ' combination shows the registration line built from Reg(1) and Reg(2). So with
            ' Vollversion False and geba False, the registered text is still shown.
            If Vollversion = False And geba = True Then
                ToolStripStatusLabel1.Text = "Testversion"
            Else
                ToolStripStatusLabel1.Text = "Registriert für " + Reg(1) + " " + Reg(2)
            End If

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' One handler serves six checkboxes and ignores sender. checker recomputes every dependency
    ''' each time, so the result is the same whichever box changed and whatever order the changes
    ''' arrive in.
    ''' </summary>
    Private Sub check_CheckedChanged(sender As Object, e As EventArgs) Handles check1.CheckedChanged, check2.CheckedChanged, check4.CheckedChanged, check5.CheckedChanged, check6.CheckedChanged, check7.CheckedChanged
        checker()
    End Sub

    ''' <summary>
    ''' Each checkbox sets the Enabled flag of exactly one control, with checked meaning enabled.
    ''' check1 drives GroupBox3, check4 GroupBox5, check3 Höchstdatum, check5 Minsparrate, check6
    ''' Maxsparrate, check7 DynAnz and check2 Mindestdatum. Disabling a group box also disables
    ''' every control inside it.
    ''' </summary>
    Private Sub checker()
        Try
            If check1.Checked = True Then
                GroupBox3.Enabled = True
            Else
                GroupBox3.Enabled = False
            End If

            If check4.Checked = True Then
                GroupBox5.Enabled = True
            Else
                GroupBox5.Enabled = False
            End If


            If check3.Checked = True Then
                Höchstdatum.Enabled = True
            Else
                Höchstdatum.Enabled = False
            End If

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

            If check7.Checked = True Then
                DynAnz.Enabled = True
            Else
                DynAnz.Enabled = False
            End If

            If check2.Checked = True Then
                Mindestdatum.Enabled = True
            Else
                Mindestdatum.Enabled = False
            End If
        Catch ex As Exception
            ' Errors here go to the TTs label as text, so a failing toggle opens no dialog, unlike
            ' the load handler.
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Only check1b and check2b are wired to this handler, but each run of checkerb also reads
    ''' check3b.
    ''' </summary>
    Private Sub check_CheckedChangedB(sender As Object, e As EventArgs) Handles check1b.CheckedChanged, check2b.CheckedChanged
        checkerb()
    End Sub

    ''' <summary>
    ''' Follows the same pattern as checker for the b-suffixed controls: check1b enables GroupBox3b,
    ''' check3b enables MaxJahre and check2b enables MinJahre. Errors also go to TTs.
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
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Änderungscheck is called before leeren, so it sees the form contents before they are
    ''' cleared. leeren runs after No or a successful save; unsaved input stays when the save failed.
    ''' </summary>
    Private Sub ToolStripButtonNeu_Click(sender As Object, e As EventArgs) Handles ToolStripButtonNeu.Click
        Änderungscheck()
        If datenänderung = True Then Exit Sub
        ' This is the same leeren that the load handler calls, so after a New the inputs are in
        ' the same cleared state as on opening. The tooltips, icon and grid settings from load are
        ' kept.
        leeren()
    End Sub

End Class
