' Code-behind for a form that works out the starting capital a fixed-term annuity needs, so that a
' given end balance is left after all payments. Load prepares the icons, grid styles, tooltips and
' input defaults. The fgzins grid takes dated interest-rate changes: key filtering collects typed
' text in the shared field inhalt, and cell validation turns the date column into parsed dates.
' Berechnen_Click reads the payment and dynamisation inputs into shared fields, runs iteration()
' repeatedly with trial starting capitals, and fills the result fields from the final fg schedule.
Imports System.IO
Imports System.Globalization

Partial Public Class Rente_Anfangskapital
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once as the form opens; the "red" and "white" cell styles created here are looked up by
    ''' name later in the fgzins key, cell-change and delete handlers, so they must exist before the
    ''' grid is edited.
    ''' </summary>
    Private Sub Ratensparen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' geba picks both the icon file and whether PBox is shown; the icon file is read from
            ' appdatapath.
            If geba = True Then
                Dim ico As New System.Drawing.Icon(appdatapath & "\prideno2.ico")
                Me.Icon = ico
                PBox.Visible = False
            Else
                Dim ico As New System.Drawing.Icon(appdatapath & "\ALLEVIO.ico")
                Me.Icon = ico
                PBox.Visible = True
            End If
            Me.Cursor = Cursors.Default
            HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\Leibrenten.chm"
            ' Ausblenden() is called here and again after every edit and before each calculation.
            Ausblenden()

            With Me.fgzins
                Dim rand1 As C1.Win.C1FlexGrid.CellStyle = .Styles.Add("red")
                rand1.BackColor = System.Drawing.Color.OrangeRed
                Dim rand2 As C1.Win.C1FlexGrid.CellStyle = .Styles.Add("white")
                rand2.BackColor = System.Drawing.Color.White
            End With

            ' With KeyPreview on, Form1_Keydown sees every key first, so Enter moves focus like
            ' Tab; the fgzins handlers turn this off and back on.
            Me.KeyPreview = True

            ' Combo6's index is later passed to effzinsglobal as its calculation mode.
            Combo6.SelectedIndex = 0
            leeren()

            'Verzeichnis zur Datenablage anlegen
            If File.Exists(appdatapath) Then
            Else
                Dim newPath As DirectoryInfo
                newPath = New DirectoryInfo(appdatapath)
                newPath.Create()
            End If : Verwaltungladen()

            ' Tooltips setzen
            ToolTip1.SetToolTip(ratdatum1, "Das Datum, an dem die erste Rentenzahlung erfolgt. Das Datum darf nicht vor dem Datum für das Anfangsvermögen liegen.")
            ToolTip1.SetToolTip(Zins, "Nominalzins, mit dem das Restguthaben verzinst wird." & Chr(13) & "Zinsänderungen geben Sie im Register ´Zinsänderungen´ ein.")
            ToolTip1.SetToolTip(Betrag, "Geben Sie den Rentenbetrag ein.")
            ToolTip1.SetToolTip(Endvermögen, "Der Geldbetrag, der am Ende der Rentenzahlungen übrig bleiben soll.")
            ToolTip1.SetToolTip(check1, "Sollen die nachfolgenden Zahlungen auf den Monatsletzten fallen ?" & Chr(13) & Chr(13) & "Beispiel:" & Chr(13) & "Fällt die 1. Zahlung auf einen 30.04. gilt:" & Chr(13) & "Falls ultimo       : Folgezahlungen = 31.05. / 30.06. / 31.07. ..." & Chr(13) & "Falls kein ultimo: Folgezahlungen = 30.05. / 30.06. / 30.07. ...")
            ToolTip1.SetToolTip(combo1, "Geben Sie den zeitlichen Abstand ein, der zwischen den Zahlungen liegt.")

            ToolTip1.SetToolTip(DynAnz, "Stufen: Gibt an, wie oft eine Dynamisierung erfolgt. Nach der letzten Dynamisierung bleibt der Rentenbetrag jeweils unverändert")
            ToolTip1.SetToolTip(Delta, "Dynamisierung in %:" & Chr(13) & "Gibt an, um wieviel % der Rentenbetrag sich bei jeder Dynamisierung erhöht." & Chr(13) & "Zusätzlich kann auch eine Dynamisierung in € angegeben werden." & Chr(13) & "Der Betrag kann auch negativ sein.")
            ToolTip1.SetToolTip(Delta2, "Dynamisierung in €:" & Chr(13) & "Gibt an, um wieviel € der Rentenbetrag sich bei jeder Dynamisierung erhöht." & Chr(13) & "Zusätzlich kann auch eine Dynamisierung in % angegeben werden." & Chr(13) & "Die Angabe kann auch negativ sein.")
            ToolTip1.SetToolTip(Enddatum, "Bis zu diesem Datum wird der Rentenverlauf berechnet." & Chr(13) & "Am Enddatum erfolgt immer eine Zinsgutschrift auf das Restkapital.")
            ToolTip1.SetToolTip(Anzahl, "Gibt an, nach wieviel Rentenzahlungen jeweils eine Dynamisierung stattfindet." & Chr(13) & "Beispiel: Bei vierteljährlicher Zahlungsweise und jährlicher Dynamisierung müssten Sie hier eine 4 eingeben.")
            ToolTip1.SetToolTip(Maxsparrate, "Gibt an , bei welchem Rentenbetrag die Dynamisierung gekappt wird.")
            ToolTip1.SetToolTip(Minsparrate, "Gibt an , bei welchem Rentenbetrag die negative Dynamisierung gekappt wird.")
            ToolTip1.SetToolTip(fgV, "Ab Jahr: Gibt an, ab welchem Jahr die Daten gültig sind (Format : YYYY)" & Chr(13) & "Freibetrag Einzelveranlagung: Sparerfreibetrag + Werbungskostenfreibetrag bei Einzelveranlagung." & Chr(13) & "Sofern Splittingtarif gewählt wurde, berücksichtigt das Programm den doppelten Freibetrag." & Chr(13) & "Verbrauchter Sparerfreibetrag: Der Freibetrag, der insgesamt bereits für andere Geldanlagen verbraucht ist." & Chr(13) & "Der Betrag wird bei Splittingtarif nicht verdoppelt !." & Chr(13) & "Steuersatz in %: Geben Sie hier den Steuersatz ein, der sich zusammensetzt aus Zinsabschlagsteuer bzw. Abgeltungssteuer sowie Solidaritätszuschlag und Kirchensteuer." & Chr(13) & "Zinsabschlagsteuer 30% + Soli ohne KiSt : 31,65%" & Chr(13) & "Abgeltungssteuer 25% + Soli ohne KiSt    :  26,375%" & Chr(13) & "Abgeltungssteuer 25% + Soli + KiSt 8% :  27,818627 %" & Chr(13) & "Abgeltungssteuer 25% + Soli + KiSt 9%   :  27,99511 %")

            ' Tooltip timing follows the setting in fgVW(12,1): empty or 0 gives a 32-second
            ' display after 500 ms, 1 gives 5 seconds after 50 ms, and 2 turns tooltips off. Any
            ' other value leaves the defaults. The empty test comes first, so the numeric
            ' comparisons are not reached for an empty cell.
            If CStr(fgVW(12, 1)) = "" Then
                ToolTip1.Active = True
                ToolTip1.AutomaticDelay = 0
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
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The notes tab (index 3) shows image 0 while the note has text and no image when it is empty,
    ''' so the user can see that a note exists.
    ''' </summary>
    Private Sub Notiz_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Notiz.LostFocus
        Try
            If Notiz.Text <> "" Then
                TabA.TabPages(3).ImageIndex = 0
            Else
                TabA.TabPages(3).ImageIndex = -1
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Delete clears the date and rate of the current row and resets the whole row to the "white"
    ''' style, which removes any red error mark. It then re-sorts by column 1, so the emptied row
    ''' moves according to sortiergrid's ordering.
    ''' </summary>
    Public Sub fgzins_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgzins.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                For i = 1 To 2
                    fgzins(fgzins.Row, i) = ""
                Next i
                Dim CR As New C1.Win.C1FlexGrid.CellRange
                CR = fgzins.GetCellRange(fgzins.Row, 1, fgzins.Row, fgzins.Cols.Count - 1)
                CR.Style = fgzins.Styles("white")
                sortiergrid(Me.fgzins, 1)
                datenänderung = True
                Ausblenden()
            End If

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Filters keystrokes while editing fgzins. Column 1 (date) accepts digits, '.', Delete (127)
    ''' and Backspace (8). Column 2 (rate) accepts digits, ',' and the same two control keys. A
    ''' rejected key is cleared and marked handled, so it never reaches the cell.
    ''' </summary>
    Public Sub fgzins_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgzins.KeyPressEdit
        Try
            Dim KeyAscii As Object = Asc(e.KeyChar)
            If e.Col = 1 Then
                If e.KeyChar = "." Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or _
                e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8) Then
                Else
                    e.Handled = True
                    e.KeyChar = Nothing
                    Exit Sub
                End If
            ElseIf e.Col = 2 Then
                If e.KeyChar = "," Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or _
                e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8) Then

                    'nächste Zeile übergehen, wenn kein Datum
                    If Len(fgzins(e.Row, 1)) = 0 Then
                        e.Handled = True
                        e.KeyChar = Nothing ' diese Zeile hinzügefügt, um Verlust der doppelten 0 zu vermeiden !
                        fgzins.Select(e.Row, 1, e.Row, 1)
                        Exit Sub
                    End If

                    ' falls mehr als ein "," eingegeben werden soll Zeichen ignorieren
                    If e.KeyChar = "," Then
                        If Len(inhalt) = 0 Then
                            e.Handled = True
                            e.KeyChar = Nothing
                            Exit Sub
                        Else
                            Dim länge As Int32 = Len(inhalt)
                            Dim zähler As Int32 = 0
                            For zähler = 0 To Len(inhalt) - 1
                                If inhalt.Substring(zähler, 1) = "," Then
                                    e.Handled = True
                                    e.KeyChar = Nothing
                                    Exit Sub
                                End If
                            Next zähler
                        End If
                    End If
                Else
                    e.Handled = True
                    e.KeyChar = Nothing
                    Exit Sub
                End If
            End If

            ' Only keys that pass the filters reach this point, and each one marks the data as
            ' changed.
            datenänderung = True
            Ausblenden()

            ' inhalt erzeugen
            zahl(inhalt, e.KeyChar)
            ' Typing in the last row adds a new row, so there is always an empty row at the bottom
            ' for the next rate change.
            If e.Row = Me.fgzins.Rows.Count - 1 Then
                fgzins.Rows.Count += 1
            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Resets the typed-text buffer on each cell change, so the comma rule applies to one cell
    ''' only.
    ''' </summary>
    Private Sub fgzins_cellleave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgzins.LeaveCell
        inhalt = ""
    End Sub

    ''' <summary>
    ''' Date cells are checked against the zulässig formats in the current culture. On success the
    ''' cell is rewritten from the parsed date, giving one uniform text form, and any red mark is
    ''' cleared. On failure the cell is emptied, marked "red", and the status text TTs shows an
    ''' error.
    ''' </summary>
    Private Sub fgzins_cellchanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgzins.CellChanged
        If e.Col = 1 Then
            Try
                If Len(fgzins(e.Row, e.Col)) > 0 Then
                    loctoParseExact = DateTime.ParseExact(CStr(fgzins(e.Row, e.Col)), zulässig, CultureInfo.CurrentCulture, DateTimeStyles.None)
                    fgzins(e.Row, e.Col) = CType(loctoParseExact, String)
                    TTs.Text = ""
                    TTs.BackColor = Color.Empty
                    Dim CR As New C1.Win.C1FlexGrid.CellRange
                    CR = fgzins.GetCellRange(e.Row, e.Col, e.Row, e.Col)
                    CR.Style = fgzins.Styles("white")
                End If

            Catch
                fgzins(e.Row, e.Col) = ""
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Das eingegebene Datum war fehlerhaft"
                Dim CR As New C1.Win.C1FlexGrid.CellRange
                CR = fgzins.GetCellRange(e.Row, e.Col, e.Row, e.Col)
                CR.Style = fgzins.Styles("red")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Turns form-level key preview off while the grid has focus, so Enter and other keys go to the
    ''' grid editor and not to Form1_Keydown.
    ''' </summary>
    Private Sub fgzins_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgzins.GotFocus
        KeyPreview = False
    End Sub

    ''' <summary>
    ''' On leaving the grid, key preview comes back, the buffer is reset, and rows are sorted by
    ''' date. The rate-change tab (index 1) gets image 0 only if the first data row has a date after
    ''' sorting.
    ''' </summary>
    Private Sub fgzins_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgzins.LostFocus
        Try
            KeyPreview = True
            inhalt = ""
            sortiergrid(Me.fgzins, 1)
            If fgzins(1, 1) <> "" Then
                TabA.TabPages(1).ImageIndex = 0
            Else
                TabA.TabPages(1).ImageIndex = -1
            End If

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Backspace (ASCII 8) drops the last buffered character, and does nothing when the buffer is
    ''' empty; any other key is appended.
    ''' </summary>
    Private Sub zahl(ByRef inhalt As String, ByVal e As String)
        If Asc(e) = 8 Then ' 8 = Backspace
            If Len(inhalt) > 0 Then
                inhalt = inhalt.Substring(0, Len(inhalt) - 1)
            End If
        Else
            inhalt = inhalt & e
        End If
    End Sub

    Private Sub ratdatum1_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ratdatum1.LostFocus
        Call Monatsletzter()

    End Sub

    ''' <summary>
    ''' check1 (month-end payments) is offered only when the first payment date is the last day of a
    ''' month other than the 31st. For example, 30.04 is followed by 01.05, the month changes and
    ''' the day is 30, so check1 shows; 31.05 and 15.04 hide it.
    ''' </summary>
    Private Sub Monatsletzter()
        Try
            Dim tag As Date = CDate(Me.ratdatum1.Value)
            Dim tagX As Object = tag.Day
            Dim Datum As Date = CDate(Me.ratdatum1.Value)
            Dim monat1, monat2 As Object, Datum_plus_1 As Date
            monat1 = DatePart("m", Datum, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
            Datum_plus_1 = DateAdd("d", 1, Datum)
            monat2 = DatePart("m", Datum_plus_1, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
            If (monat1 <> monat2) And tagX <> 31 Then ' bei 31 ist sowieso alles klar
                Me.check1.Visible = True
            Else
                Me.check1.Visible = False
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Works only while KeyPreview is True. It turns Enter into a move to the next control in tab
    ''' order.
    ''' </summary>
    Private Sub Form1_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ProcessTabKey(True)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Änderungscheck runs first; if datenänderung is still True afterwards, the form is not
    ''' cleared, so unsaved entries stay.
    ''' </summary>
    Private Sub NeuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuToolStripMenuItem.Click
        Änderungscheck()
        If datenänderung = True Then Exit Sub
        leeren()
    End Sub

    ''' <summary>
    ''' Closes after the change check whatever its outcome.
    ''' </summary>
    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Änderungscheck()
        Me.Close()
    End Sub

    Private Sub Berechnen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Berechnen.Click
        Try
            ' In this mode the interest rate and amount are overwritten with 10 % and 1000 before
            ' any calculation, and the user is told.
            If Vollversion = False And geba = True Then
                Zins.Value = 10
                Betrag.Value = 1000
                Versionscheck.prompt = "In der Testversion werden einige Eingabefelder überschrieben:" & Chr(13) & "Zins = 10 %" & Chr(13) & "Betrag = 1.000 €"
                Versionscheck.reply = MsgBox(Versionscheck.prompt, MsgBoxStyle.OkOnly, "OK")
            End If
            Ausblenden()

            Me.Cursor = Cursors.WaitCursor

            Kopfzeile = "Anfangskapital einer Zeitrente " & Programmname & "     " & Dateiname
            TabA.Focus()
            TabA.SelectedIndex = 0

            'DatenCheck
            datencheck()
            ' datencheck() sets datok; when it is False the calculation stops here with the cursor
            ' restored.
            If datok = False Then
                Me.Cursor = Cursors.Default
                Exit Sub ' sonst mit Start durchführen
            End If

            ' Details
            fg.Clear()
            startzeile = 1

            If check3.Checked = True Then
                Dynanz_R = DynAnz.Value
            Else
                Dynanz_R = 0
            End If

            ' ultimo is 1 when payments should fall on month ends, as chosen through check1.
            If check1.Checked = True Then
                ultimo = 1
            Else
                ultimo = 0
            End If

            ' When dynamisation (check2) is off, every dynamisation value is zeroed. The
            ' ±99999999999 caps are set so large that the maximum and minimum payment limits never
            ' apply.
            If check2.Checked = True Then
                ant = Anzahl.Value
                Delta_R = Delta.Value
                Delta2_R = Delta2.Value

                If check3.Checked = True Then
                    Dynanz_R = DynAnz.Value
                Else
                    Dynanz_R = 0
                End If

                If check4.Checked = True Then
                    maxsparrate_R = Maxsparrate.Value
                Else
                    maxsparrate_R = 99999999999
                End If

                If check5.Checked = True Then
                    minsparrate_R = Minsparrate.Value
                Else
                    minsparrate_R = -99999999999
                End If
            Else
                ant = 0
                Delta_R = 0
                Delta2_R = 0
                Dynanz_R = 0
                maxsparrate_R = 99999999999
                minsparrate_R = -99999999999
            End If

            ' 1. Versuch
            anfvermögen = 0
            iteration()
            Ko1 = fg(fg.Rows.Count - 1, 24) ' Endguthaben
            B1 = anfvermögen
            anfvermögen = 1000
            iteration()
            Ko2 = fg(fg.Rows.Count - 1, 24) ' Endguthaben
            B2 = anfvermögen


            ' Both end balances become distances from the wanted end value, so the search looks
            ' for a starting capital where this distance is zero.
            Ko1 = Ko1 - Endvermögen.Value
            Ko2 = Ko2 - Endvermögen.Value
            hi1 = 0
            Do
                hi1 = hi1 + 1
                ' Secant step through the last two points. Example: distance -5000 at 0 and -3900
                ' at 1000 gives 0 - (-5000)*1000/1100 = 4545.45. If the end balance grows in a
                ' straight line with the starting capital, this first step already hits the
                ' target.
                anfvermögen = B1 - Ko1 * (B2 - B1) / (Ko2 - Ko1)
                ' The trial capital is rounded to two decimals (cents) before the schedule is
                ' rebuilt.
                runden(anfvermögen, 2)
                iteration()
                B1 = B2
                Ko1 = Ko2
                B2 = anfvermögen
                Ko2 = fg(fg.Rows.Count - 1, 24) - Endvermögen.Value ' Endguthaben
            Loop Until Math.Abs(Ko2 - Ko1) < 0.01 Or hi1 = 5

            ' Effektivzins ermitteln
            fgEff.Clear()
            ' effzinsglobal reads the final schedule and the Combo6 mode, fills fgEff, and returns
            ' the rate in effektivzins; it is shown with five decimals and a "%" sign.
            effzinsglobal(fg, Combo6.SelectedIndex, fgEff, effektivzins, existiert) ' Aufruf des Unterprogramms
            effzins.Value = Format(effektivzins, "##,##0.00000") & " %"

            ' Zinssumme ermitteln
            hi1 = 0
            hi2 = 0
            For Me.i = 1 To fg.Rows.Count - 1
                hi1 = hi1 + fg(i, 20)
                hi2 = hi2 + fg(i, 23)
            Next i

            ANKap.Value = anfvermögen
            Gesamtzinsen.Value = hi1
            Tax.Value = hi2
            EV.Value = fg(fg.Rows.Count - 1, 24)
            ' The payment total is derived from the balance sheet: end value minus starting
            ' capital minus interest plus tax.
            Gesamtzahlungssumme.Value = EV.Value - anfvermögen - hi1 + hi2
            fg(0, 3) = "Betrag"
            ' Combo5 is set before ergebnisdarstellung(), which then builds the result view from
            ' the finished fg.
            Combo5.SelectedIndex = 2
            ergebnisdarstellung()

            einblenden()
            fg.Row = fg.Rows.Count - 1
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
