' Sets up and runs the form's housekeeping: the unsaved-changes prompt, the edit and help menu
' items, Enter-key navigation, start-up initialisation, the checkbox-driven enabling of input
' controls, and the New button. The shared flag datenänderung marks pending edits. Änderungscheck
' either clears it or leaves it set, and callers such as the New button read it afterwards to
' decide whether to go on. Load has to run its steps in order. It resets the inputs through
' leeren, copies the two table workbooks into appdatapath, and reads the settings grid with
' Verwaltungladen before the tooltip timing is chosen from it. Only then does it sync control
' states through checker and checkerb.
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports System.IO

Partial Public Class Lebensversicherung
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Asks to save pending edits. "No" only clears the flag and leaves the form open. "Yes" saves
    ''' and clears the flag only if the save succeeded; the callers read the flag.
    ''' </summary>
    Private Sub Änderungscheck()
        ' Any exception, including one raised inside speichern, lands in the Catch below before
        ' the flag is cleared. The flag then stays set and callers treat the form as still
        ' unsaved.
        Try
            ' Moving focus to the tool strip makes the field being edited lose focus, so its leave
            ' and validation handlers run before datenänderung is read. Without this, an edit
            ' still in progress could be missed.
            ToolStrip1.Focus()
            If datenänderung = True Then

                ' MsgBox returns a MsgBoxResult. Holding it in an Object still lets the
                ' comparisons below match Yes and No by value.
                Dim msg As Object

                ' The dialog offers only Yes and No. Any result other than those two would leave
                ' the flag untouched.
                msg = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & Chr(13) & "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & Chr(13) & Chr(13) & "Möchten Sie nun speichern ?", MsgBoxStyle.YesNo, "Speichern")
                ' Choosing No discards nothing from the controls. It only clears the flag so that
                ' the caller may go on and overwrite or leave the data.
                If msg = MsgBoxResult.No Then
                    datenänderung = False
                ElseIf msg = MsgBoxResult.Yes Then

                    ' speichern is expected to set Dateiname when the save goes through. The check
                    ' below uses that field as its only success signal.
                    speichern()
                    ' A cancelled or failed Save As leaves Dateiname empty. Then the flag stays set,
                    ' so the unsaved state is kept.
                    If Dateiname = "" Then
                        Exit Sub
                    End If

                    datenänderung = False
                End If
            End If
        Catch ex As Exception
            ' The error is only shown, and the method returns normally. Callers still decide by
            ' datenänderung alone.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub RückgängigToolStripMenuItem_Click(ByVal sender As System.Object, _
                                                  ByVal e As System.EventArgs) Handles RückgängigToolStripMenuItem.Click
        ' Undoes the last edit of the focused field. Ctrl+Z is not sent, as it is this item's own
        ' shortcut and would only call this handler again.
        If TypeOf ActiveControl Is TextBoxBase Then CType(ActiveControl, TextBoxBase).Undo()
    End Sub

    ''' <summary>
    ''' Cut acts on the whole current line of the focused text control, not on the user's selection.
    ''' Home moves the caret to the start of the line, Shift+End selects up to its end, and Ctrl+X
    ''' then cuts that span.
    ''' </summary>
    Private Sub AusschneidenToolStripMenuItem_Click(ByVal sender As System.Object, _
                                                    ByVal e As System.EventArgs) Handles AusschneidenToolStripMenuItem.Click
        ' SendKeys.Send queues keystrokes to the active window. The three calls must stay in this
        ' order so that the selection exists before the clipboard shortcut arrives.
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(X)")
    End Sub

    ''' <summary>
    ''' Copy uses the same Home, Shift+End keystroke sequence as Cut, so it also copies the entire
    ''' current line of the focused field.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, _
                                         ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(C)")
    End Sub

    ''' <summary>
    ''' Paste first selects the whole current line. The pasted clipboard text therefore replaces
    ''' that line instead of being inserted at the caret.
    ''' </summary>
    Private Sub EinfügenToolStripMenuItem_Click(ByVal sender As System.Object, _
                                                ByVal e As System.EventArgs) Handles EinfügenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(V)")
    End Sub

    Private Sub HilfeToolStripMenuItem_Click(ByVal sender As System.Object, _
                                             ByVal e As System.EventArgs) Handles HilfeToolStripMenuItem.Click
        ' The second argument waits until the F1 keystroke has been processed. The help request is
        ' handled by whatever control currently has focus.
        My.Computer.Keyboard.SendKeys("{F1}", True)
    End Sub

    ''' <summary>
    ''' This handler sees keys typed into child controls only because Load sets KeyPreview to True.
    ''' Without that, Enter pressed inside a text box would never reach the form.
    ''' </summary>
    Private Sub Form1_Keydown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Return Then
            Me.ProcessTabKey(True) ' dies Eingabetaste einem Tabstopp gleichstellen
            e.Handled = True ' denn die (Enter)-Taste ist ja jetzt schon anderweitig versorgt...
        End If
    End Sub

    Friend allhilfe As Integer   ' the mode the launcher opened the form with; the form computes in it
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The mode is copied from Module1 once, at load. Later changes to Module1.allhilfe are not
        ' seen by this form.
        allhilfe = Module1.allhilfe
        ' Any exception in the block below shows a message and skips every remaining step of Load.
        ' For example, if an icon file is missing from appdatapath, the tooltips, the settings,
        ' the combo lists and the status label are all left unset.
        Try
            Me.KeyPreview = True
            Dim ico As Icon
            Dim ico2 As Icon


            ' geba picks one of two icons loaded from appdatapath and decides whether PBox is
            ' shown. It is tested again at the end for the status label.
            If geba Then
                ico = New Icon(appdatapath & "\prideno2.ico")
                Me.Icon = ico
                PBox.Visible = False
            Else
                ico2 = New Icon(appdatapath & "\ALLEVIO.ico")
                Me.Icon = ico2
                PBox.Visible = True
            End If
            ' leeren resets the inputs before anything else. The checker calls further down then
            ' read the reset checkbox states.
            leeren()
            toolname = "Barwert einer Lebensversicherung (Todes u. Erlebensfall) "
            Me.Text = toolname & Programmname
            ' With no fixed rows or columns, every cell of fgSpeich is an ordinary data cell, so
            ' index 0 addresses real content.
            fgSpeich.Rows.Fixed = 0
            fgSpeich.Cols.Fixed = 0
            If File.Exists(appdatapath) Then
            Else
                ' DirectoryInfo.Create does nothing when the folder already exists. When it does
                ' not exist, the folder is made here so that the copies below have a destination.
                Dim drInfo As New DirectoryInfo(appdatapath)
                drInfo.Create()
            End If
            Dim sSourcepath, sDestpath As String
            Try
                ' CopyFile without an overwrite argument raises an error when the target already
                ' exists. The empty Catch swallows that, and also a missing source, so an existing
                ' copy in appdatapath is kept unchanged.
                sSourcepath = My.Application.Info.DirectoryPath & "\G_Tafel_M.xls"
                sDestpath = appdatapath & "\G_Tafel_M.xls"
                My.Computer.FileSystem.CopyFile(sSourcepath, sDestpath)
            Catch
            End Try
            ' The second workbook gets its own Try. A failure on the first copy therefore does not
            ' stop this one.
            Try
                sSourcepath = My.Application.Info.DirectoryPath & "\G_Tafel_F.xls"
                sDestpath = appdatapath & "\G_Tafel_F.xls"
                My.Computer.FileSystem.CopyFile(sSourcepath, sDestpath)
            Catch
            End Try
            ' Several tooltips below are set in pairs with identical text, for a field and its
            ' enabling checkbox or for the plain and "b" variants of a control. A text change has
            ' to be made in both places.
            ToolTip1.SetToolTip(check1, "Die Rentenzahlung hängt vom Leben zweier Personen ab." & Chr(13) & "Falls eine Person am Bewertungsstichtag bereits verstorben ist," & Chr(13) & "ist diese Option nicht auszuwählen, da nur die zukünftigen Verhältnisse" & Chr(13) & "ab dem Bewertungstichtag zu berücksichtigen sind.")
            ' combo6 and combo6b get the same long explanation of three adjustment modes on a
            ' person's death. It includes the worked figures 1000 € plus 100 € a year over 5
            ' years, giving 1500 €, of which 50% is 750 €.
            ToolTip1.SetToolTip(combo6, "% der vollen Rente:" & Chr(13) & "z.B.: Die Rente beträgt 1000 € mit jährlicher Dynamisierung um 100 €." & Chr(13) & _
                                 "Die Rente wird nach dem Tod der Person auf 50% angepasst." & Chr(13) & _
                                 "Die Person stirbt nach 5 Jahren." & Chr(13) & _
                                 "Dann beträgt die Rente des Überlebenden 50% des aktuellen Betrages (=50% von 1500 € = 750 €)" & Chr(13) & _
                                 "Sofern Dynamisierung der Rentenzahlungen gewählt wurde," & Chr(13) & _
                                 "erfolgt auch für die reduzierte Rente eine jährliche Anpassung." & Chr(13) & _
                                 "Die reduzierte Rente beträgt immer den entsprechenden Prozentsatz der Rente," & Chr(13) & _
                                 "die gezahlt worden wäre, wenn beide Personen zum Zahlungszeitpunkt noch gelebt hätten." & Chr(13) & Chr(13) & _
                                 "Fixrente (unveränderlich):" & Chr(13) & _
                                 "Die überlebende Person erhält eine fixe, unveränderliche Rente. Es erfolgt keine weitere Dynamisierung der Rentenzahlungen mehr." & Chr(13) & Chr(13) & _
                                 "Reduzierung der Rente:" & Chr(13) & _
                                 "Die Überlebende Person erhält eine Rente. Die Rentenhöhe zum Todeszeitpunkt wird um den Anpassungsbetrag reduziert." & Chr(13) & _
                                 "Sofern Dynamisierung der Rentenzahlungen gewählt wird, gilt dies auch für den reduzierten Rentenbetrag." & Chr(13) & _
                                 "Neuer Rentenbetrag = Rentenbetrag, der gezahlt worden wäre, wenn beide Personen noch leben würden abzüglich Reduzierungsbetrag.")
            ToolTip1.SetToolTip(combo6b, "% der vollen Rente:" & Chr(13) & "z.B.: Die Rente beträgt 1000 € mit jährlicher Dynamisierung um 100 €." & Chr(13) & _
            "Die Rente wird nach dem Tod der Person auf 50% angepasst." & Chr(13) & _
            "Die Person stirbt nach 5 Jahren." & Chr(13) & _
            "Dann beträgt die Rente des Überlebenden 50% des aktuellen Betrages (=50% von 1500 € = 750 €)" & Chr(13) & _
            "Sofern Dynamisierung der Rentenzahlungen gewählt wurde," & Chr(13) & _
            "erfolgt auch für die reduzierte Rente eine jährliche Anpassung." & Chr(13) & _
            "Die reduzierte Rente beträgt immer den entsprechenden Prozentsatz der Rente," & Chr(13) & _
            "die gezahlt worden wäre, wenn beide Personen zum Zahlungszeitpunkt noch gelebt hätten." & Chr(13) & Chr(13) & _
            "Fixrente (unveränderlich):" & Chr(13) & _
            "Die überlebende Person erhält eine fixe, unveränderliche Rente. Es erfolgt keine weitere Dynamisierung der Rentenzahlungen mehr." & Chr(13) & Chr(13) & _
            "Reduzierung der Rente:" & Chr(13) & _
            "Die Überlebende Person erhält eine Rente. Die Rentenhöhe zum Todeszeitpunkt wird um den Anpassungsbetrag reduziert." & Chr(13) & _
            "Sofern Dynamisierung der Rentenzahlungen gewählt wird, gilt dies auch für den reduzierten Rentenbetrag." & Chr(13) & _
            "Neuer Rentenbetrag = Rentenbetrag, der gezahlt worden wäre, wenn beide Personen noch leben würden abzüglich Reduzierungsbetrag.")

            ToolTip1.SetToolTip(Stichtag, "Die Berechnung des Barwertes erfolgt bezogen auf diesen Stichtag." & Chr(13) & "Der Erwartungswert der Auszahlung wird mit dem eingegebenen Zinssatz" & Chr(13) & "auf das Stichtagsdatum abdiskontiert und ergibt den Barwert.")
            ToolTip1.SetToolTip(Zins, "Die Berechnung des Barwertes erfolgt bezogen auf diesen Stichtag. Der Erwartungswert der Auszahlung wird mit dem eingegebenen Zinssatz" & Chr(13) & _
                    "auf das Stichtagsdatum abdiskontiert und ergibt den Barwert.")
            ToolTip1.SetToolTip(zinsb, "Die Berechnung des Barwertes erfolgt bezogen auf diesen Stichtag. Der Erwartungswert der Auszahlung wird mit dem eingegebenen Zinssatz" & Chr(13) & _
                    "auf das Stichtagsdatum abdiskontiert und ergibt den Barwert.")
            ' combo5 and combo5b share one text mapping valuation-date ranges to tables and a 5.5%
            ' rate. The text is static and is not derived from the items combo5_aufbauen later
            ' puts in the list.
            ToolTip1.SetToolTip(combo5, "Eine Sterbetafel enthält die Sterbe-/Überlebenswahrscheinlichkeiten von Männern und Frauen." & Chr(13) & Chr(13) & _
                            "Für jedes Land gibt es eigene Sterbetafeln." & Chr(13) & _
                            "Die Lebenserwartung der Bevölkerung steigt zur Zeit." & Chr(13) & _
                            "So werden die Sterbetafeln öfters angepasst." & Chr(13) & Chr(13) & _
                            "Bei den Modulen ´Berechnungen nach dem Bewertungsgesetz´ gilt:" & Chr(13) & _
                            "Basis für die Tabellen als Anlage zu § 14 Abs. 1 BewG sind:" & Chr(13) & _
                            "- für Stichtage bis 2008 die Sterbetafel BRD 1986/1988" & Chr(13) & _
                            "- für Stichtage vom 01.01.2009 bis 31.12.2009 die Sterbetafel BRD 2005/2007" & Chr(13) & _
                            "- für Stichtage vom 01.01.2010 bis 31.12.2010 die Sterbetafel BRD 2006/2008" & Chr(13) & _
                            "- für Stichtage vom 01.01.2011 bis 31.12.2011 die Sterbetafel BRD 2007/2009" & Chr(13) & _
                            "- für Stichtage vom 01.01.2012 bis 31.12.2012 die Sterbetafel BRD 2008/2010" & Chr(13) & _
                            "- für Stichtage vom 01.01.2013 bis 31.12.2013 die Sterbetafel BRD 2009/2011" & Chr(13) & _
                            "Dabei ist jeweils ein Zinssatz von 5,5 % in den Tabellen des BewG berücksichtigt worden." & Chr(13) & _
                            "Um also Ergebnisse zu erhalten, die Konform zu den Berechnungen des BewG verlaufen," & Chr(13) & _
                            "müssen Sie die entsprechende Sterbetafel und einen Zinssatz von 5,5% wählen.")
            ToolTip1.SetToolTip(combo5b, "Eine Sterbetafel enthält die Sterbe-/Überlebenswahrscheinlichkeiten von Männern und Frauen." & Chr(13) & Chr(13) & _
                            "Für jedes Land gibt es eigene Sterbetafeln." & Chr(13) & _
                            "Die Lebenserwartung der Bevölkerung steigt zur Zeit." & Chr(13) & _
                            "So werden die Sterbetafeln öfters angepasst." & Chr(13) & Chr(13) & _
                            "Bei den Modulen ´Berechnungen nach dem Bewertungsgesetz´ gilt:" & Chr(13) & _
                            "Basis für die Tabellen als Anlage zu § 14 Abs. 1 BewG sind:" & Chr(13) & _
                            "- für Stichtage bis 2008 die Sterbetafel BRD 1986/1988" & Chr(13) & _
                            "- für Stichtage vom 01.01.2009 bis 31.12.2009 die Sterbetafel BRD 2005/2007" & Chr(13) & _
                            "- für Stichtage vom 01.01.2010 bis 31.12.2010 die Sterbetafel BRD 2006/2008" & Chr(13) & _
                            "- für Stichtage vom 01.01.2011 bis 31.12.2011 die Sterbetafel BRD 2007/2009" & Chr(13) & _
                            "- für Stichtage vom 01.01.2012 bis 31.12.2012 die Sterbetafel BRD 2008/2010" & Chr(13) & _
                            "- für Stichtage vom 01.01.2013 bis 31.12.2013 die Sterbetafel BRD 2009/2011" & Chr(13) & _
                            "Dabei ist jeweils ein Zinssatz von 5,5 % in den Tabellen des BewG berücksichtigt worden." & Chr(13) & _
                            "Um also Ergebnisse zu erhalten, die Konform zu den Berechnungen des BewG verlaufen," & Chr(13) & _
                            "müssen Sie die entsprechende Sterbetafel und einen Zinssatz von 5,5% wählen.")
            ToolTip1.SetToolTip(Datum1, "Bei Tod bis zu diesem Datum gibt es keine Versicherungszahlung.")
            ToolTip1.SetToolTip(Aufschubjahre, "Tritt der Tod ab dem Stichtag innerhalb der Karenzjahre ein, erfolgt keine Auszahlung einer Versicherungsleistung.")
            ToolTip1.SetToolTip(combo2, "Angabe zu welchem Zeitpunkt nach dem Tod die Auszahlung des Versicherungsbetrages erfolgt.")
            ToolTip1.SetToolTip(Betrag, "Der Betrag, der im Todesfall von der Versicherung ausbezahlt wird.")
            ToolTip1.SetToolTip(Betragb, "Der Betrag, der im Todesfall von der Versicherung ausbezahlt wird.")
            ToolTip1.SetToolTip(Mindestdatum, "Die Rentenzahlungen erfolgen ohne Anpassung (aber mit Dynamisierungen !) mindestens bis zu diesem Datum." & Chr(13) & _
            "D.h.: Auch wenn eine Person stirbt (oder bei einer Verbundrente beide Personen) wird die volle Rente" & Chr(13) & _
            "einschließlich der Dynamisierungen weiter gezahlt.")
            ToolTip1.SetToolTip(check2, "Die Rentenzahlungen erfolgen ohne Anpassung (aber mit Dynamisierungen !) mindestens bis zu diesem Datum." & Chr(13) & _
                                "D.h.: Auch wenn eine Person stirbt (oder bei einer Verbundrente beide Personen) wird die volle Rente" & Chr(13) & _
                                "einschließlich der Dynamisierungen weiter gezahlt.")
            ToolTip1.SetToolTip(Höchstdatum, "Bei Eintritt des Todes vor dem Versicherungsende erfolgt eine Auszahlung der entsprechenden Versicherungssumme (=Auszahlungsbetrag im Todesfall)." & Chr(13) & _
            "Bei Erleben des Versicherungsendes erfolgt eine Auszahlung der Lebensversicherungsablaufleistung (= Auszahlungsbetrag im Erlebensfall).")
            ToolTip1.SetToolTip(check3, "Ende des Versicherungsvertrages. Bei Eintritt des Todesfalls nach diesem Datum, erfolgt keine Auszahlung durch die Versicherung mehr.")
            ToolTip1.SetToolTip(MaxJahre, "Bei Eintritt des Todes vor dem Versicherungsende erfolgt eine Auszahlung der entsprechenden Versicherungssumme (=Auszahlungsbetrag im Todesfall)." & Chr(13) & _
            "Bei Erleben des Versicherungsendes erfolgt eine Auszahlung der Lebensversicherungsablaufleistung (= Auszahlungsbetrag im Erlebensfall).")


            ToolTip1.SetToolTip(check4, "Die Rentenzahlungen werden in regelmäßigen Zeitabständen angepasst.")
            ToolTip1.SetToolTip(Anzahl, "Geben Sie z.B. 12 ein und ist der Zahlungsrythmus ´monatlich´, so erfolgt nach jeweils einem Jahr eine Rentenanpassung.")
            ToolTip1.SetToolTip(Delta, "Jeweilige Veränderung des Rentenbetrages in %.")
            ToolTip1.SetToolTip(Delta2, "Jeweilige Veränderung des Rentenbetrages in €.")
            ToolTip1.SetToolTip(DynAnz, "Die Anzahl der Anpassungen kann begrenzt werden." & Chr(13) & "Geben Sie z.B. 3 ein, so erfolgt nur 3 mal eine Anpassung.")

            ToolTip1.SetToolTip(check7, "Die Anzahl der Anpassungen kann begrenzt werden." & Chr(13) & "Geben Sie z.B. 3 ein, so erfolgt nur 3 mal eine Anpassung.")
            ToolTip1.SetToolTip(check5, "Sofern eine negative Dynamisierung vorliegt mit abnehmenden Rentenzahlungen," & Chr(13) & "wird die Mindestrente nicht unterschritten.")
            ToolTip1.SetToolTip(Minsparrate, "Sofern eine negative Dynamisierung vorliegt mit abnehmenden Rentenzahlungen," & Chr(13) & "wird die Mindestrente nicht unterschritten.")
            ToolTip1.SetToolTip(check6, "Sofern eine positive Dynamisierung vorliegt mit zunehmenden Rentenzahlungen," & Chr(13) & "wird die Maximalrente nicht überschritten.")
            ToolTip1.SetToolTip(Maxsparrate, "Sofern eine positive Dynamisierung vorliegt mit zunehmenden Rentenzahlungen," & Chr(13) & "wird die Maximalrente nicht überschritten.")
            ' The check8 text describes month-end payment dates with its own example. The date
            ' logic itself lives outside this method.
            ToolTip1.SetToolTip(check8, "Auswahl:" & Chr(13) & "Nachfolgende Rentenzahlungen fallen immer auf den letzten Tag eines Monats." & Chr(13) & Chr(13) & _
            "Handelt es sich z.B. um den 28.02.2001 und Sie aktivieren die Option," & Chr(13) & _
            "so erfolgen bei monatlicher Zahlungsweise die nächsten Zahlungen am 31.03./30.04./31.05...." & Chr(13) & _
            "Ohne Auswahl der Option erfolgen die nächsten Zahlungen immer am 28.03./28.04./28.05....")
            ' The Matrix tooltip lists the meaning of each result column. If columns are added or
            ' renamed in the grid, this text must be kept in line by hand.
            ToolTip1.SetToolTip(Matrix, "Nähere Erläterungen erhalten Sie durch Drücken der F1-Taste." & Chr(13) & Chr(13) & _
                            "Zahlung (-) : Zahlung wenn die Person am angegebenen Datum nicht mehr lebt." & Chr(13) & _
                            "Alter P1: Alter der Person" & Chr(13) & _
                            "lx1(P1) : Anzahl der Überlebenden von Personen mit dem gleichen Geburtsdatum und Geschlecht wie Person 1" & Chr(13) & _
                            "lx1(t)/lx1(Stichtag) : Wahrscheinlichkeit, das die Person 1 am Zahlungsdatum noch lebt." & Chr(13) & _
                            "P(-): Wahrscheinlichkeit, das die Person am Zahlungsdatum verstorben ist." & Chr(13) & _
                            "Erwartungswert: Der statistische Zahlungswert am Datum" & Chr(13) & _
                            "Tage: Anzahl der Tage zwischen Zahlungsdatum und Stichtag." & Chr(13) & _
                            "Barwert: Der auf den Bewertungsstichtag mit vorgegebenem Zinssatz abgezinste Erwartungswert." & Chr(13) & _
                            "Kum. Barwerte: Die kumulierten Barwerte am Zahlungsdatum.")
            ' Verwaltungladen has to run before the test below, because fgVW(12, 1) is read only
            ' after it. That cell selects the tooltip behaviour.
            Verwaltungladen()
            ' The cell is tested as text first, so an empty cell is handled before any numeric
            ' comparison. Empty and 0 both give tooltips that stay up for 32000 ms, 1 gives 5000
            ' ms, and 2 switches tooltips off. Any other value leaves the ToolTip defaults.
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
                ' With Active set to False no tooltip shows at all. The zero delays only matter if
                ' the tooltips are reactivated later.
                ToolTip1.Active = False
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 0
                ToolTip1.InitialDelay = 0
                ToolTip1.ReshowDelay = 0
            End If


            ' Both routines are called once here so that the enabled state of every dependent
            ' control matches the checkbox values left by leeren. From then on, the CheckedChanged
            ' handlers keep them in step.
            checker()
            checkerb()
            ' fixcombo receives the first AnzahlFix_Tafeln entries of combo5 as they stand before
            ' combo5_aufbauen is called. If combo5 holds fewer items, indexing fails and the outer
            ' Catch ends Load before the status label is set.
            fixcombo.Items.Clear()
            For i = 0 To AnzahlFix_Tafeln - 1
                fixcombo.Items.Add(combo5.Items(i))
            Next


            combo5_aufbauen()
            ' The status label shows the test-mode text only when Vollversion is False and geba is
            ' True. In every other case it shows the registration text built from Reg(1) and
            ' Reg(2).
            If Not Vollversion And geba = True Then
                ToolStripStatusLabel1.Text = "Testversion"
            Else

                ToolStripStatusLabel1.Text = "Registriert für " + Reg(1) + " " + Reg(2)
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' check3 is not in this list. Toggling it does not call checker directly, so Höchstdatum
    ''' follows check3 whenever checker runs for one of the listed boxes, or from Load.
    ''' </summary>
    Private Sub check_CheckedChanged( _
                                ByVal sender As Object, _
                                ByVal e As System.EventArgs) Handles check1.CheckedChanged, check2.CheckedChanged, check4.CheckedChanged, check5.CheckedChanged, check6.CheckedChanged, check7.CheckedChanged
        checker()
    End Sub

    ''' <summary>
    ''' Each checkbox simply enables or disables the control or group that belongs to it: check1
    ''' GroupBox3, check4 GroupBox5, check3 Höchstdatum, check5 Minsparrate, check6 Maxsparrate,
    ''' check7 DynAnz and check2 Mindestdatum. The method reads only the current Checked values, so
    ''' calling it repeatedly gives the same result.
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
            ' Errors here go to the TTs text instead of a message box. A failure while toggling a
            ' checkbox therefore does not interrupt the user with a dialog.
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Only check1b and check2b are wired here. check3b's state is applied to MaxJahre when
    ''' checkerb runs on one of these events, or from Load.
    ''' </summary>
    Private Sub check_CheckedChangedB( _
                                ByVal sender As Object, _
                                ByVal e As System.EventArgs) Handles check1b.CheckedChanged, check2b.CheckedChanged
        checkerb()
    End Sub

    ''' <summary>
    ''' This is the counterpart of checker for the "b" controls. check1b enables GroupBox3b, check3b
    ''' enables MaxJahre and check2b enables MinJahre.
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
    ''' leeren runs after Änderungscheck only when the flag is cleared (No or a good save).
    ''' </summary>
    Private Sub ToolStripButtonNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonNeu.Click
        Änderungscheck()
        ' After Änderungscheck returns, the flag is still True if the user chose Yes and the save
        ' did not complete, or if an error occurred. In those cases the current inputs are kept.
        If datenänderung = True Then Exit Sub
        leeren()
    End Sub

End Class
