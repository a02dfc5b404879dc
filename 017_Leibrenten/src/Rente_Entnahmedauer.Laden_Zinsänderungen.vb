' Sets up the annuity withdrawal form when it loads: the icon, the help file, the tooltips, the
' tooltip timing read from a settings grid and two named cell styles. It also handles input in the
' interest-change grid fgzins. Keystrokes are filtered per column and the accepted ones are
' collected in the shared field inhalt, which is cleared when a cell is left. Dates are checked
' when they change, and Delete clears a row and re-sorts the grid. KeyPreview is switched off
' while fgzins has focus, so the form-level Enter-to-Tab handler does not take keys from the grid.
' The datenänderung flag records edits and is used by the menu handlers that clear or close the
' form.
Imports System.io
Imports C1.Win.C1FlexGrid

Partial Public Class Rente_Entnahmedauer
    Inherits System.Windows.Forms.Form

    Private Sub Ratensparen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            If geba = True Then
                Dim x1 As New System.Drawing.Icon(appdatapath & "\prideno2.ico")
                Me.Icon = x1
                PBox.Visible = False
            Else
                Dim x2 As New System.Drawing.Icon(appdatapath & "\ALLEVIO.ico")
                Me.Icon = x2
                PBox.Visible = True
            End If

            Cursor = Cursors.Default

            HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\Leibrenten.chm"

            Ausblenden()
            ' Other handlers look these styles up by the names "red" and "white", so they must be
            ' added here before any cell is checked or a row is deleted.
            Dim stilR As CellStyle = fgzins.Styles.Add("red")
            stilR.BackColor = Color.OrangeRed
            Dim stilW As CellStyle = fgzins.Styles.Add("white")
            stilW.BackColor = Color.White
            ' With KeyPreview on, Form1_Keydown also receives keys pressed in child controls, so
            ' Enter works like Tab across the form.
            KeyPreview = True

            Combo6.SelectedIndex = 0
            leeren()

            ToolTip1.SetToolTip(Anfvermögen, "Der Geldbetrag der zu Beginn der Berechnung (Eingabe unter ´Datum (Anfangsvermögen)´) für die Verrentung zur Verfügung steht. ")
            ToolTip1.SetToolTip(ratdatum1, "Das Datum, an dem die erste Rentenzahlung erfolgt. Das Datum darf nicht vor dem Datum für das Anfangsvermögen liegen.")
            ToolTip1.SetToolTip(Zins, "Nominalzins, mit dem das Restguthaben verzinst wird." & vbCr & "Zinsänderungen geben Sie im Register ´Zinsänderungen´ ein.")
            ToolTip1.SetToolTip(Endvermögen, "Der Geldbetrag, der am Ende der Rentenzahlungen übrig bleiben soll.")
            ToolTip1.SetToolTip(check1, "Sollen die nachfolgenden Zahlungen auf den Monatsletzten fallen ?" & vbCr & vbCr & "Beispiel:" & vbCr & _
                                "Fällt die 1. Zahlung auf einen 30.04. gilt:" & vbCr & _
                                "Falls ultimo       : Folgezahlungen = 31.05. / 30.06. / 31.07. ..." & vbCr & _
                                "Falls kein ultimo: Folgezahlungen = 30.05. / 30.06. / 30.07. ...")
            ToolTip1.SetToolTip(combo1, "Geben Sie den zeitlichen Abstand ein, der zwischen den Zahlungen liegt.")
            ToolTip1.SetToolTip(DynAnz, "Stufen: Gibt an, wie oft eine Dynamisierung erfolgt. Nach der letzten Dynamisierung bleibt der Rentenbetrag jeweils unverändert")
            ToolTip1.SetToolTip(Delta, "Dynamisierung in %:" & vbCr & "Gibt an, um wieviel % der Rentenbetrag sich bei jeder Dynamisierung erhöht." & vbCr & "Zusätzlich kann auch eine Dynamisierung in € angegeben werden." & vbCr & _
                                "Der Betrag kann auch negativ sein.")
            ToolTip1.SetToolTip(Delta2, "Dynamisierung in €:" & vbCr & "Gibt an, um wieviel € der Rentenbetrag sich bei jeder Dynamisierung erhöht." & vbCr & "Zusätzlich kann auch eine Dynamisierung in % angegeben werden." & vbCr & _
                                "Die Angabe kann auch negativ sein.")
            ToolTip1.SetToolTip(Anzahl, "Gibt an, nach wieviel Rentenzahlungen jeweils eine Dynamisierung stattfindet." & vbCr & "Beispiel: Bei vierteljährlicher Zahlungsweise und jährlicher Dynamisierung müssten Sie hier eine 4 eingeben.")
            ToolTip1.SetToolTip(Maxsparrate, "Gibt an , bei welchem Rentenbetrag die Dynamisierung gekappt wird.")
            ToolTip1.SetToolTip(Minsparrate, "Gibt an , bei welchem Rentenbetrag die negative Dynamisierung gekappt wird.")
            ToolTip1.SetToolTip(fgV, "Ab Jahr: Gibt an, ab welchem Jahr die Daten gültig sind (Format : YYYY)" & vbCr & _
            "Freibetrag Einzelveranlagung: Sparerfreibetrag + Werbungskostenfreibetrag bei Einzelveranlagung." & vbCr & _
           "Sofern Splittingtarif gewählt wurde, berücksichtigt das Programm den doppelten Freibetrag." & vbCr & _
           "Verbrauchter Sparerfreibetrag: Der Freibetrag, der insgesamt bereits für andere Geldanlagen verbraucht ist." & vbCr _
           & "Der Betrag wird bei Splittingtarif nicht verdoppelt !." & vbCr _
           & "Steuersatz in %: Geben Sie hier den Steuersatz ein, der sich zusammensetzt aus Zinsabschlagsteuer bzw. Abgeltungssteuer sowie Solidaritätszuschlag und Kirchensteuer." & vbCr & _
           "Zinsabschlagsteuer 30% + Soli ohne KiSt : 31,65%" & vbCr & _
           "Abgeltungssteuer 25% + Soli ohne KiSt    :  26,375%" & vbCr & _
           "Abgeltungssteuer 25% + Soli + KiSt 8% :  27,818627 %" & vbCr & _
           "Abgeltungssteuer 25% + Soli + KiSt 9%   :  27,99511 %")
            ' Runs the branch whenever appdatapath is not an existing file; DirectoryInfo.Create
            ' does nothing if the directory already exists.
            If System.IO.File.Exists(appdatapath) Then
            Else
                Dim di As New DirectoryInfo(appdatapath)
                di.Create()
            End If

            ' Verwaltungladen fills fgVW, and cell (12,1) sets the tooltip mode. Empty or 0 shows
            ' tips after 0.5 s for 32 s, 1 shows them after 50 ms for 5 s, and 2 turns them off.
            ' Any other value keeps the settings the tooltip already has.
            Verwaltungladen()
            If CStr(fgVW.Item(12, 1)) = "" Then
                ToolTip1.Active = True
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 32000
                ToolTip1.InitialDelay = 500
                ToolTip1.ReshowDelay = 100
            ElseIf fgVW.Item(12, 1) = 0 Then
                ToolTip1.Active = True
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 32000
                ToolTip1.InitialDelay = 500
                ToolTip1.ReshowDelay = 100

            ElseIf fgVW.Item(12, 1) = 1 Then
                ToolTip1.Active = True
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 5000
                ToolTip1.InitialDelay = 50
                ToolTip1.ReshowDelay = 100

            ElseIf fgVW.Item(12, 1) = 2 Then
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
    ''' Tab page 3 shows image 0 as a marker while the note holds text; index -1 removes the image.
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
    ''' Delete empties the date (column 1) and rate (column 2) of the current row. It resets the
    ''' whole row to white, which also removes a red error mark, and re-sorts by column 1. It then
    ''' flags unsaved changes.
    ''' </summary>
    Public Sub fgzins_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgzins.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                For i = 1 To 2
                    fgzins.Item(fgzins.Row, i) = ""
                Next
                Dim rng As CellRange = fgzins.GetCellRange(fgzins.Row, 1, fgzins.Row, fgzins.Cols.Count - 1)
                rng.Style = fgzins.Styles("white")
                sortiergrid(fgzins, 1)
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Filters keys while a cell is edited. Column 1 accepts only digits, '.', Delete (127) and
    ''' Backspace (8). Column 2 accepts digits, ',', Delete and Backspace. Keys in other columns
    ''' pass through unchecked. A rejected key is both marked handled and blanked.
    ''' </summary>
    Public Sub fgzins_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgzins.KeyPressEdit
        Dim ac As Object
        Try
            ac = Asc(e.KeyChar)
            If e.Col = 1 Then
                If e.KeyChar = "." Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or _
                    e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or _
                    e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8) Then
                Else
                    e.Handled = True
                    e.KeyChar = ""
                    Exit Sub
                End If
            ElseIf e.Col = 2 Then
                If e.KeyChar = "," Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or _
                       e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or _
                       e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8) Then

                    ' A rate cannot be typed before its row has a date; the key is dropped and the
                    ' selection moves to the date cell in column 1.
                    If Len(fgzins.Item(e.Row, 1)) = 0 Then
                        e.Handled = True
                        e.KeyChar = ""
                        fgzins.Select(e.Row, 1, e.Row, 1)
                        Exit Sub
                    ElseIf e.KeyChar = "," Then
                        ' inhalt holds only what was typed since the cell was entered. So a comma
                        ' is refused as the first key, or when inhalt already holds one. Example:
                        ' "3" then "," gives "3,"; a second "," is refused.
                        If Len(inhalt) = 0 Then
                            e.Handled = True
                            e.KeyChar = ""
                            Exit Sub
                        End If

                        Dim y As Integer
                        Dim i As Integer
                        y = Len(inhalt)

                        For i = 0 To Len(inhalt) - 1
                            If inhalt.Substring(i, 1) = "," Then
                                e.Handled = True
                                e.KeyChar = ""
                                Exit Sub
                            End If
                        Next
                    End If
                Else
                    e.Handled = True
                    e.KeyChar = ""
                    Exit Sub
                End If

            End If
            ' Every accepted key sets the change flag and is passed to zahl, which updates inhalt.
            datenänderung = True
            Ausblenden()
            zahl(inhalt, e.KeyChar)
            ' Typing in the last row adds a new row, so an empty row stays available below the
            ' data.
            If e.Row = fgzins.Rows.Count - 1 Then
                fgzins.Rows.Count = fgzins.Rows.Count + 1
            End If
        Catch ex As Exception

            ' Errors here go to the status field TTs rather than a message box.
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub
    Private Sub fgzins_cellleave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgzins.LeaveCell
        ' Clearing here lets the comma check in fgzins_KeyPressEdit start fresh for each cell.
        inhalt = ""
    End Sub
    ''' <summary>
    ''' Only column 1 is checked. A non-empty cell is parsed with the format(s) in zulässig under
    ''' the current culture. On success the cell gets the parsed date in the culture's default text
    ''' form, the status is cleared and the cell turns white. On failure the cell is emptied, the
    ''' status turns salmon with a message and the cell turns red.
    ''' </summary>
    Private Sub fgzins_cellchanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgzins.CellChanged
        If e.Col = 1 Then
            Try
                If Len(fgzins.Item(e.Row, e.Col)) > 0 Then
                    loctoParseExact = DateTime.ParseExact(fgzins.Item(e.Row, e.Col), zulässig, System.Globalization.CultureInfo.CurrentCulture, Globalization.DateTimeStyles.None)
                    fgzins.Item(e.Row, e.Col) = CStr(loctoParseExact)
                    TTs.Text = ""
                    TTs.BackColor = Color.Empty
                    Dim rng As CellRange = fgzins.GetCellRange(e.Row, e.Col, e.Row, e.Col)
                    rng.Style = fgzins.Styles("white")
                End If
            Catch
                fgzins.Item(e.Row, e.Col) = ""
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Das eingegebene Datum war fehlerhaft"
                Dim rng As CellRange = fgzins.GetCellRange(e.Row, e.Col, e.Row, e.Col)
                rng.Style = fgzins.Styles("red")
            End Try
        End If

    End Sub

    Private Sub fgzins_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgzins.GotFocus
        ' Turning KeyPreview off here keeps Form1_Keydown from turning Enter into Tab while cells
        ' are edited; fgzins_lostfocus turns it back on.
        KeyPreview = False
    End Sub
    Private Sub fgzins_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgzins.LostFocus
        Try

            KeyPreview = True
            inhalt = ""

            ' The grid is re-sorted by date when focus leaves. Tab page 1 then shows its marker
            ' image only if row 1, column 1 holds a value.
            sortiergrid(fgzins, 1)
            If fgzins.Item(1, 1) <> "" Then
                TabA.TabPages(1).ImageIndex = 0
            Else
                TabA.TabPages(1).ImageIndex = -1
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Works on inhalt by reference. Backspace (code 8) removes the last character if there is one,
    ''' and any other key is appended. Example: "3,5" then Backspace gives "3,"; Backspace on ""
    ''' leaves "".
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
    Private Sub ratdatum1_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ratdatum1.LostFocus
        Monatsletzter()
    End Sub
    ''' <summary>
    ''' Shows the month-end option check1 only when the first payment date is the last day of its
    ''' month but not the 31st. This is found by testing whether the next day falls in another
    ''' month. Example: 30.04 → 01.05, month changes, day 30, so it is shown. For 31.05 or 15.05 it
    ''' is hidden. For 28.02 in a non-leap year it is shown.
    ''' </summary>
    Private Sub Monatsletzter()
        Try
            Dim zahldatum As Date = ratdatum1.Value
            Dim zahltag As Object = zahldatum.Day
            Dim k1, k2 As Object
            Dim folgetag As Date
            Dim datum As Date = ratdatum1.Value
            k1 = DatePart("m", datum)
            folgetag = DateAdd("d", 1, datum)
            k2 = DatePart("m", folgetag)
            If k1 <> k2 And zahltag <> 31 Then
                check1.Visible = True
            Else
                check1.Visible = False
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub
    Private Sub Form1_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' ProcessTabKey(True) moves focus to the next control in tab order, and marking the key
        ' handled stops Enter from acting elsewhere.
        If e.KeyCode = Keys.Enter Then
            Me.ProcessTabKey(True)
            e.Handled = True
        End If
    End Sub
    Private Sub NeuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuToolStripMenuItem.Click
        ' Leeren
        Änderungscheck()
        ' leeren runs only if datenänderung is False once Änderungscheck has returned.
        If datenänderung = True Then Exit Sub
        leeren()
    End Sub
    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Änderungscheck()
        ' The form closes after Änderungscheck whatever value datenänderung then has.
        Me.Close()
    End Sub
End Class
