' Sets up the Rente_Rate form on load (icon, help file, grid styles, tooltips, the administrative
' data folder and the tooltip mode) and handles entry in the fgzins grid of interest changes,
' where column 1 holds a date and column 2 a rate. Keystrokes into the grid are filtered per
' column, and zahl mirrors the typed text of the current cell in the shared field inhalt, which is
' reset whenever the cell or the grid is left. Dates are checked on CellChanged and marked with
' the red or white styles created in the Load handler, so those styles must exist before any edit.
' Accepted edits set datenänderung, which the New menu item checks after Änderungscheck.
' KeyPreview is switched off while the grid has focus, so Enter moves between form fields only
' outside it.
Imports System.IO
Imports System.Globalization

Partial Public Class Rente_Rate
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when the form loads. An exception in any step is shown in a message box, and the setup
    ''' steps after the failing one are skipped.
    ''' </summary>
    Private Sub Ratensparen_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            ' The form icon depends on geba, and the picture box PBox is shown only in the Else
            ' branch. Both icon files are read from appdatapath.
            If geba = True Then
                Dim ico As New Icon(appdatapath & "\prideno2.ico")
                Me.Icon = ico
                PBox.Visible = False
            Else
                Dim ico As New Icon(appdatapath & "\ALLEVIO.ico")
                Me.Icon = ico
                PBox.Visible = True
            End If
            Me.Cursor = Cursors.Default
            ' The help file is looked up next to the executable, not in appdatapath.
            HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\Leibrenten.chm"
            Ausblenden()
            Dim stil As C1.Win.C1FlexGrid.CellStyle
            ' These two named styles are fetched by name in fgzins_Keydown and fgzins_cellchanged,
            ' so they must be added before the grid can be edited.
            stil = fgzins.Styles.Add("red")          'farbig
            stil.BackColor = Color.OrangeRed
            stil = fgzins.Styles.Add("white")        'weiss
            stil.BackColor = Color.White
            ' KeyPreview lets Form1_Keydown see Enter first. The grid's GotFocus and LostFocus
            ' handlers turn it off and on again.
            KeyPreview = True
            Combo6.SelectedIndex = 0

            leeren()

            ' The tooltip texts are assigned here in German. How long they stay visible is set
            ' further down from the stored tooltip mode.
            ToolTip1.SetToolTip(Anfvermögen, "Der Geldbetrag der zu Beginn der Berechnung (Eingabe unter Datum ´Anfangsvermögen´)für die Verrentung zur Verfügung steht. ")
            ToolTip1.SetToolTip(ratdatum1, "Das Datum, an dem die erste Rentenzahlung erfolgt. Das Datum darf nicht vor dem Datum für das Anfangsvermögen liegen.")
            ToolTip1.SetToolTip(Zins, "Nominalzins, mit dem das Restguthaben verzinst wird." & vbCr & "Zinsänderungen geben Sie im Register ´Zinsänderungen´ ein.")
            ToolTip1.SetToolTip(Endvermögen, "Der Geldbetrag, der am Ende der Rentenzahlungen übrig bleiben soll.")
            ToolTip1.SetToolTip(check1, "Sollen die nachfolgenden Zahlungen auf den Monatsletzten fallen ?" & vbCr & vbCr & "Beispiel:" & vbCr & _
                                "Fällt die 1. Zahlung auf einen 30.04. gilt:" & vbCr & _
                                "Falls ultimo       : Folgezahlungen = 31.05. / 30.06. / 31.07. ..." & vbCr & _
                                "Falls kein ultimo: Folgezahlungen = 30.05. / 30.06. / 30.07. ...")

            ToolTip1.SetToolTip(combo1, "Geben Sie den zeitlichen Abstand ein, der zwischen den Zahlungen liegt.")
            ToolTip1.SetToolTip(DynAnz, "Stufen: Gibt an, wie oft eine Dynamisierung erfolgt. Nach der letzten Dynamisierung bleibt der Rentenbetrag jeweils unverändert")

            ToolTip1.SetToolTip(Delta, "Dynamisierung in %:" & vbCr & _
                                "Gibt an, um wieviel % der Rentenbetrag sich bei jeder Dynamisierung erhöht." & vbCr & _
                                "Zusätzlich kann auch eine Dynamisierung in € angegeben werden." & vbCr & _
                                "Der Betrag kann auch negativ sein.")
            ToolTip1.SetToolTip(Delta2, "Dynamisierung in €:" & vbCr & _
                                "Gibt an, um wieviel € der Rentenbetrag sich bei jeder Dynamisierung erhöht." & vbCr & _
                                "Zusätzlich kann auch eine Dynamisierung in % angegeben werden." & vbCr & _
                                "Die Angabe kann auch negativ sein.")

            ToolTip1.SetToolTip(Enddatum, "Bis zu diesem Datum wird der Rentenverlauf berechnet." & vbCr & _
                                "Am Enddatum erfolgt immer eine Zinsgutschrift auf das Restkapital.")

            ToolTip1.SetToolTip(Anzahl, "Gibt an, nach wieviel Rentenzahlungen jeweils eine Dynamisierung stattfindet." & vbCr _
                                & "Beispiel: Bei vierteljährlicher Zahlungsweise und jährlicher Dynamisierung müssten Sie hier eine 4 eingeben.")
            ToolTip1.SetToolTip(Maxsparrate, "Gibt an , bei welchem Rentenbetrag die Dynamisierung gekappt wird.")
            ToolTip1.SetToolTip(Minsparrate, "Gibt an , bei welchem Rentenbetrag die negative Dynamisierung gekappt wird.")
            '
            ToolTip1.SetToolTip(fgV, "Ab Jahr: Gibt an, ab welchem Jahr die Daten gültig sind (Format : YYYY)" & vbCr & _
                                "Freibetrag Einzelveranlagung: Sparerfreibetrag + Werbungskostenfreibetrag bei Einzelveranlagung." & vbCr & _
                                "Sofern Splittingtarif gewählt wurde, berücksichtigt das Programm den doppelten Freibetrag." & vbCr & _
                                "Verbrauchter Sparerfreibetrag: Der Freibetrag, der insgesamt bereits für andere Geldanlagen verbraucht ist." & vbCr & _
                                "Der Betrag wird bei Splittingtarif nicht verdoppelt !." & vbCr & _
                                "Steuersatz in %: Geben Sie hier den Steuersatz ein, der sich zusammensetzt aus Zinsabschlagsteuer bzw. Abgeltungssteuer " & _
                                "sowie Solidaritätszuschlag und Kirchensteuer." & vbCr & _
                                "Zinsabschlagsteuer 30% + Soli ohne KiSt : 31,65%" & vbCr & _
                                "Abgeltungssteuer 25% + Soli ohne KiSt    :  26,375%" & vbCr & _
                                "Abgeltungssteuer 25% + Soli + KiSt 8% :  27,818627 %" & vbCr & _
                                "Abgeltungssteuer 25% + Soli + KiSt 9%   :  27,99511 %")

            If File.Exists(appdatapath) = True Then
                'Falls es den Ordner bereits gibt, nichts machen
            Else
                'ansonsten den Ordner für die Verwaltungsdaten im Anwendungs-data-verzeichnis anlegen
                Dim dir As DirectoryInfo = New DirectoryInfo(appdatapath)
                ' Create leaves an existing folder as it is, so the folder for the administrative
                ' data is in place before Verwaltungladen runs.
                dir.Create()
            End If
            ' After Verwaltungladen, cell (12, 1) of fgVW selects the tooltip mode. Empty or 0
            ' gives full tooltips shown for 32 seconds, 1 gives short ones shown for 5 seconds
            ' after a 50 ms delay, and 2 switches them off. Any other value leaves the tooltip
            ' settings unchanged.
            Call Verwaltungladen() 'In Verwaltungs-Module's laden
            'The Active property of the ToolTip control can be used as a 
            'Master ON/OFF Switch which can have been set at design time.
            'You can, of course, toggle it to true or false at runtime 
            'to highlight certain fields during the course of the program.
            If (CStr(fgVW(12, 1)) = "") Then
                'Nichts ausgefülllt
                ToolTip1.Active = True
                ' The empty test comes first, so an unfilled cell gets full tooltips without going
                ' through the numeric comparisons.
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 32000
                ToolTip1.InitialDelay = 500
                ToolTip1.ReshowDelay = 100
            ElseIf fgVW(12, 1) = 0 Then
                'Tooltips voll
                ToolTip1.Active = True
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 32000
                ToolTip1.InitialDelay = 500
                ToolTip1.ReshowDelay = 100
            ElseIf fgVW(12, 1) = 1 Then
                'Tooltips kurz
                ToolTip1.Active = True
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 5000
                ToolTip1.InitialDelay = 50
                ToolTip1.ReshowDelay = 100
            ElseIf fgVW(12, 1) = 2 Then
                'Tooltips aus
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

    Private Sub Notiz_lostfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Notiz.LostFocus
        Try
            ' Tab page 3 shows image 0 of the tab image list while the note has text, and no image
            ' otherwise. This is checked each time the note field loses focus.
            If Notiz.Text <> "" Then
                Me.TabA.TabPages(3).ImageIndex = 0
            Else
                Me.TabA.TabPages(3).ImageIndex = -1
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Public Sub fgzins_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgzins.KeyDown

        Try
            ' Delete empties the date and rate cells of the current row rather than removing the
            ' row.
            If e.KeyCode = Keys.Delete Then
                For i = 1 To 2
                    fgzins(fgzins.Row, i) = ""
                Next
                ' Resetting the row to the white style also clears a red marking left by an
                ' invalid date.
                Dim rng As C1.Win.C1FlexGrid.CellRange = fgzins.GetCellRange(fgzins.Row, 1, fgzins.Row, fgzins.Cols.Count - 1)
                rng.Style = fgzins.Styles("white")
                ' Re-sorting on column 1 through sortiergrid puts the emptied row back into the
                ' grid order, and datenänderung marks the data as changed.
                Call sortiergrid(fgzins, 1)
                datenänderung = True
                Call Ausblenden()
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Public Sub fgzins_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgzins.KeyPressEdit
        Try
            Dim keyascii = Asc(e.KeyChar)
            ' Column 1 takes a date typed with dots. Digits, '.', DEL (127) and backspace (8)
            ' pass, and every other key is dropped by setting Handled and clearing KeyChar.
            If e.Col = 1 Then
                If e.KeyChar <> CType(".", Char) And e.KeyChar <> CType("0", Char) And e.KeyChar <> CType("1", Char) And _
                        e.KeyChar <> CType("2", Char) And e.KeyChar <> CType("3", Char) And e.KeyChar <> CType("4", Char) And _
                        e.KeyChar <> CType("5", Char) And e.KeyChar <> CType("6", Char) And e.KeyChar <> CType("7", Char) And _
                        e.KeyChar <> CType("8", Char) And e.KeyChar <> CType("9", Char) And _
                        e.KeyChar <> CType(Chr(127), Char) And e.KeyChar <> CType(Chr(8), Char) Then
                    e.Handled = True : e.KeyChar = "" : Exit Sub
                End If
            ElseIf e.Col = 2 Then
                'Prüfen ob gültige Ziffer
                If e.KeyChar <> CType(",", Char) And e.KeyChar <> CType("0", Char) And e.KeyChar <> CType("1", Char) And _
                         e.KeyChar <> CType("2", Char) And e.KeyChar <> CType("3", Char) And e.KeyChar <> CType("4", Char) And _
                         e.KeyChar <> CType("5", Char) And e.KeyChar <> CType("6", Char) And e.KeyChar <> CType("7", Char) And _
                         e.KeyChar <> CType("8", Char) And e.KeyChar <> CType("9", Char) And _
                         e.KeyChar <> CType(Chr(127), Char) And e.KeyChar <> CType(Chr(8), Char) Then
                    ' Column 2 takes a rate with a decimal comma, and otherwise allows the same
                    ' digit, DEL and backspace keys as column 1.
                    e.Handled = True : e.KeyChar = "" : Exit Sub
                    'Prüfen ob Datum der Zeile vorhanden
                ElseIf Len(fgzins.Item(e.Row, 1)) = 0 Then
                    ' A rate can only be typed once the row has a date. Otherwise the key is
                    ' dropped and the selection jumps to the date cell of the same row.
                    e.Handled = True : e.KeyChar = ""
                    fgzins.Select(e.Row, 1, e.Row, 1)
                    Exit Sub

                    'auch nur einmal , erlaubt
                ElseIf e.KeyChar = CType(",", Char) Then
                    ' A comma is refused as the first character and whenever inhalt already holds
                    ' one. Example: inhalt "3" accepts ',' to give "3,", and a second ',' is then
                    ' found in the loop and dropped.
                    If Len(inhalt) = 0 Then
                        e.Handled = True : e.KeyChar = "" : Exit Sub
                    Else
                        Dim z As Integer
                        Dim u As Integer = Len(inhalt)
                        For z = 0 To Len(inhalt) - 1
                            If inhalt.Substring(z, 1) = "," Then
                                e.Handled = True : e.KeyChar = "" : Exit Sub
                            End If
                        Next
                    End If
                End If
            End If
            ' Only accepted keys get here. They flag the data as changed and are mirrored into
            ' inhalt.
            datenänderung = True
            Call Ausblenden()
            Call zahl(inhalt, e.KeyChar)
            ' Typing in the last row appends a new row, so an empty row is available below the one
            ' being filled.
            If e.Row = fgzins.Rows.Count - 1 Then
                fgzins.Rows.Count = fgzins.Rows.Count + 1
            End If

        Catch ex As Exception
            ' Errors while filtering keys are shown in the status text TTs instead of a message
            ' box.
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub fgzins_cellleave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fgzins.LeaveCell
        ' inhalt only tracks the cell being edited, so it starts empty for each new cell.
        inhalt = ""
    End Sub

    Private Sub fgzins_cellchanged(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgzins.CellChanged
        If e.Col = 1 Then
            Try
                ' An empty date cell is skipped, so clearing a date raises no error.
                If Len(fgzins.Item(e.Row, e.Col)) > 0 Then
                    ' The text must match the format(s) in zulässig exactly. The parsed date is
                    ' written back through CStr, which gives the current culture's date form.
                    loctoParseExact = Date.ParseExact(CStr(fgzins.Item(e.Row, e.Col)), zulässig, CultureInfo.CurrentCulture, System.Globalization.DateTimeStyles.None)
                    fgzins.Item(e.Row, e.Col) = CStr(loctoParseExact)
                    TTs.Text = ""
                    TTs.BackColor = Color.Empty
                    Dim rng As C1.Win.C1FlexGrid.CellRange = fgzins.GetCellRange(e.Row, e.Col, e.Row, e.Col)
                    rng.Style = fgzins.Styles("white")
                End If
            Catch
                ' A date that fails to parse is removed from the cell and reported in TTs on a
                ' salmon background. The cell keeps the red style until a valid date is entered or
                ' the row is deleted.
                fgzins.Item(e.Row, e.Col) = ""
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Das eingegebene Datum war fehlerhaft"
                Dim rng As C1.Win.C1FlexGrid.CellRange = fgzins.GetCellRange(e.Row, e.Col, e.Row, e.Col)
                rng.Style = fgzins.Styles("red")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' While the grid has focus, Form1_Keydown does not turn Enter into a Tab, so Enter stays with
    ''' the grid.
    ''' </summary>
    Private Sub fgzins_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fgzins.GotFocus
        'wenn was erfasst, dann kein Key- Read und keine Tastenabfrage
        Me.KeyPreview = False
    End Sub

    Private Sub fgzins_lostfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fgzins.LostFocus
        'wenn was erfasst, dann kein Key- Read und keine Tastenabfrage
        Try
            ' Leaving the grid restores Enter navigation, resets inhalt and sorts the rows on
            ' column 1.
            Me.KeyPreview = True
            inhalt = ""
            Call sortiergrid(fgzins, 1)
            ' After sorting, tab page 1 shows image 0 when row 1 holds a date, which marks that
            ' interest changes have been entered.
            If fgzins.Item(1, 1) <> "" Then
                Me.TabA.TabPages(1).ImageIndex = 0
            Else
                Me.TabA.TabPages(1).ImageIndex = -1
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps inhalt in step with the grid editor. Backspace (code 8) removes the last character if
    ''' there is one, and any other character is appended. Example: "12," plus '5' gives "12,5", and
    ''' backspace then gives "12," again.
    ''' </summary>
    Private Sub zahl(ByRef inhalt As String, ByVal e As String)
        If Asc(e) = 8 Then
            If Len(inhalt) > 0 Then
                inhalt = inhalt.Substring(0, Len(inhalt) - 1)
            End If
        Else
            inhalt = inhalt & e
        End If
    End Sub

    Private Sub ratdatum1_lostfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ratdatum1.LostFocus
        Call Monatsletzter()
    End Sub

    ''' <summary>
    ''' Shows check1, the month-end option, only when the first payment date is the last day of a
    ''' month with fewer than 31 days. Example: 30.04. is followed by 01.05., so the month changes
    ''' and the day is not 31, and check1 appears. 31.05. and 15.04. hide it.
    ''' </summary>
    Private Sub Monatsletzter()
        Try
            Dim tag, q1, q2 As Object
            Dim h1, h2 As Date
            tag = CDate(ratdatum1.Value).Day
            h1 = CDate(ratdatum1.Value)
            q1 = DatePart("m", h1)
            h2 = DateAdd("d", 1, h1)
            q2 = DatePart("m", h2)
            If q1 <> q2 And tag <> 31 Then
                check1.Visible = True
            Else
                check1.Visible = False
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

    'Damit Bewegung nach unten bei return möglich!!!!
    Private Sub Form1_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter acts like Tab and moves to the next control. This handler receives the key through
        ' KeyPreview, which is off while fgzins has focus.
        If e.KeyCode = Keys.Enter Then
            Call ProcessTabKey(True)
            e.Handled = True
        End If

    End Sub
    Private Sub NeuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuToolStripMenuItem.Click
        ' If datenänderung is still True after Änderungscheck, the form keeps its data and leeren
        ' is not called.
        Call Änderungscheck()
        If datenänderung = True Then Exit Sub
        Call leeren()
    End Sub
    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        ' Änderungscheck runs before closing, but the form closes whatever datenänderung holds
        ' afterwards.
        Call Änderungscheck()
        Me.Close()
    End Sub
End Class
