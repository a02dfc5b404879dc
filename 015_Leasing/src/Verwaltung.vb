' Settings form of the leasing calculator. On load it fills option controls from column 1 of fgVW
' and fills three tax grids (fgGewSt, fgEst, fgKöst) from comma-separated text files. On save,
' EDaten writes the controls back into fgVW, saves it as a binary grid file and saves the tax
' grids as text. Each of the four editable grids has handlers that filter keystrokes and track
' typed text in inhalt, blank the current row on Delete, and run a sort and a row check when focus
' leaves. fgGewSt, fgEst and fgKöst also check their year column in CellChanged. Row checks report
' through the shared flag datok and colour rows with the "red" and "white" styles created on fgV
' at load.
Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid
Public Class Verwaltung
    ''' <summary>
    ''' hi3 is the per-row fill counter of fgV_Zeilenscheck and is reset to 0 for each row.
    ''' </summary>
    Dim hi1, hi2, hi3 As Double
    ''' <summary>
    ''' Class-level loop counters shared by the row checks and the Delete handlers, so none of these
    ''' methods may call another that loops with i while its own loop is still running.
    ''' </summary>
    Dim i, j As Int32
    ''' <summary>
    ''' Characters typed into the cell being edited, built up by zahl and cleared when a cell or
    ''' grid is left. The one-comma rule reads it, so it reflects only keystrokes since the last
    ''' reset, not text already stored in the cell.
    ''' </summary>
    Dim inhalt As String
    ''' <summary>
    ''' Result of the most recent row check. Every check overwrites it, so a caller that needs
    ''' several results must read it between calls, as the save handler does.
    ''' </summary>
    Dim datok As Boolean
    ''' <summary>
    ''' Raised by the Delete-key handlers while they blank a row, so the CellChanged year checks
    ''' return at once instead of validating those programmatic changes.
    ''' </summary>
    Dim löschen As Boolean = False

    ''' <summary>
    ''' Prepares the form on Load: help file path, tooltips, the two fgV cell styles, the tax grids
    ''' from their text files and the option controls from fgVW. The outer Try swallows any
    ''' exception, so a failure part-way leaves every later control at its designer value.
    ''' </summary>
    Private Sub Verwaltung_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Cursor = Cursors.Default
            ' The compiled help file is looked up in the folder of the running executable.
            HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\" & "Leasingrechner.chm"
            'TT
            ToolTip1.SetToolTip(TabPage1, "Voreinstellungen für die Berechnungsprogramme")
            ToolTip1.SetToolTip(ComboV1, "Voreinstellung für die Berechnungsmethode des Effektivzinssatzes (=Standard)")
            ToolTip1.SetToolTip(ComboV3, "Voreinstellung für die Berechnungsmethode des Barwertes und Vermögensendwertes")
            ToolTip1.SetToolTip(F14, "Voreinstellung des Diskontierungszinssatzes für die Berechnung des Barwertes und Vermögensendwertes.")

            ToolTip1.SetToolTip(ComboV2, "Angabe, wie lange die Hilfetexte für die Eingaben angezeigt werden.")
            ToolTip1.SetToolTip(TabPage3, "Angabe, wie lange die Hilfetexte für die Eingaben angezeigt werden.")
            ToolTip1.SetToolTip(GroupBox1, "Auswahl der Daten, die in den Kopfzeilen, Fußzeilen beim Drucken und Excel-Export angezeigt werden.")
            ToolTip1.SetToolTip(GroupBox1, "Auswahl der Daten, die in den Kopfzeilen, Fußzeilen beim Drucken und Excel-Export angezeigt werden.")
            ToolTip1.SetToolTip(TabPage4, "Auswahl der Daten, die in den Kopfzeilen, Fußzeilen beim Drucken und Excel-Export angezeigt werden.")
            ' The fgV tooltip explains columns 1 to 5 in the same order as the headers set further
            ' down.
            ToolTip1.SetToolTip(fgV, "Ab Jahr: Gibt an, ab welchem Jahr die Daten gültig sind (Format : YYYY)" & vbCr & _
            "Freibetrag Einzelveranlagung: Sparerfreibetrag + Werbungskostenfreibetrag bei Einzelveranlagung." & vbCr & _
                "Sofern Splittingtarif gewählt wurde, berücksichtigt das Programm den doppelten Freibetrag." & vbCr & _
                "Verbrauchter Sparerfreibetrag: Der Freibetrag, der insgesamt bereits für andere Geldanlagen verbraucht ist." & vbCr & _
                "Der Betrag wird bei Splittingtarif nicht verdoppelt !." & vbCr & _
                "Steuersatz in %: Geben Sie hier den Steuersatz ein, der sich zusammensetzt aus Zinsabschlagsteuer bzw. Abgeltungssteuer sowie Solidaritätszuschlag und Kirchensteuer." & vbCr & _
                "Zinsabschlagsteuer 30% + Soli ohne KiSt : 31,65%" & vbCr & _
                "Abgeltungssteuer 25% + Soli ohne KiSt    :  26,375%" & vbCr & _
                "Abgeltungssteuer 25% + Soli + KiSt 8% :  27,818627 %" & vbCr & _
                "Abgeltungssteuer 25% + Soli + KiSt 9%   :  27,99511 %")
            ToolTip1.SetToolTip(fgGewSt, "Hebesatz: Der Gewerbesteuerhebesatz Ihrer Gemeinde in % (z.B. 400)." & vbCr & _
                        "Verbrauchter Freibetrag §8 (1) GewStG:" & vbCr & _
                        "Von den Hinzurechnungen zum Gewerbeertrag wird ein Freibetrag von 100.000 € abgezogen. Geben Sie hier den Teil des Freibetrages an," & vbCr & _
                        "der schon durch andere Hinzurechnungen verbraucht ist (z.B. für Darlehenszinsen, andere Leasingverträge etc.)." & vbCr & _
                        "Sie können hier auch eine 0 eingeben, sofern der Freibetrag nicht überschritten wird." & vbCr & _
                        "Geben Sie 100.000 ein, wenn der Freibetrag schon komplett verbraucht ist." & vbCr & vbCr & _
                        "Gem. §11 GewStG: Bei Personengesellschaften wird vom Gewerbeertrag ein Freibetrag von 24.500 € abgezogen. Sofern der Freibetrag bereits verbraucht ist," & vbCr & _
                        "geben Sie hier 24.500 € ein; ansonsten einen entsprechend niedrigeren Betrag." & vbCr & vbCr & _
                        "Zeile löschen: Cursor in die Zeile setzen und Entf.-Taste drücken.")


            ToolTip1.SetToolTip(fgEst, "Zu versteuerndes Einkommen:" & vbCr & _
            "Das zu versteuernde Einkommen vor Berücksichtigung des Leasingvertrages." & vbCr & _
            "Steuerfreies Einkommen, das dem Progressionsvorbehalt unterliegt:" & vbCr & _
            "Dieses Einkommen ist zwar steuerfrei, erhöht aber aufgrund des Progressionsvorbehaltes den Steuersatz." & vbCr & _
            "Das Programm berechnet die Steuern einmal ´vor Leasing´ und einmal ´nach Leasing´. Die Differenz ist die Steuerersparnis, die aus diesem Leasingvertrag herrührt." & vbCr & _
            "Als Einkommen vor Leasing werden die hier vorgenommenen Eingaben berücksichtigt." & vbCr & _
            "Als ´Einkommen nach Leasing´ wird das ´Einkommen vor Leasing´ um den Leasingaufwand des Veranlagungsjahres reduziert." & vbCr & _
            "Die anrechenbare Gewerbesteuer wird berücksichtigt." & vbCr & vbCr & _
            "Zeile löschen: Cursor in die Zeile setzen und Entf.-Taste drücken.")


            ToolTip1.SetToolTip(fgKöst, "Geben Sie den Körperschaftsteuersatz und den Solidaritätszuschlagssatz in % ein" & vbCr & _
            "sowie das Jahr, ab dem die Sätze Gültigkeit haben." & vbCr & vbCr & _
            "Zeile löschen: Cursor in die Zeile setzen und Entf.-Taste drücken.")

            ' Starts as valid, so nothing counts as failed before the first row check has run.
            datok = True
            'error
            Dim red As CellStyle = fgV.Styles.Add("red")
            red.BackColor = Color.OrangeRed
            Dim white As CellStyle = fgV.Styles.Add("white")
            white.BackColor = Color.White
            'Grid laden
            Verwaltungladen()

            ' Separate Try: if one of the three files is missing or unreadable, the loads after it
            ' are skipped, but the rest of Load still runs.
            Try

                ' Read as comma-separated text in the system default encoding, the same format and
                ' encoding EDaten writes. Changing one side without the other breaks the round
                ' trip.
                fgGewSt.LoadGrid(dateiVerwaltung_SteuernGewsT, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                fgEst.LoadGrid(dateiVerwaltung_SteuernEst, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                fgKöst.LoadGrid(dateiVerwaltung_SteuernKöst, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            Catch
            End Try
            ' Column 0 is hidden by a zero width, so columns 1 to 5 are the visible data columns,
            ' the five that fgV_Zeilenscheck counts.
            fgV.Rows(0).TextAlign = TextAlignEnum.CenterCenter
            fgV(0, 1) = "ab Jahr"
            fgV(0, 2) = "Freibetrag Einzelveranlagung"
            fgV(0, 3) = "Veranlagungsart"
            fgV(0, 4) = "Verbrauchter Sparerfreibetrag"
            fgV(0, 5) = "Steuersatz %"
            fgV.Cols(0).Width = 0

            ' The five visible columns add up to 530 pixels inside a grid width of 555.
            fgV.Cols(1).Width = 70
            fgV.Cols(2).Width = 150
            fgV.Cols(3).Width = 90
            fgV.Cols(4).Width = 150
            fgV.Cols(5).Width = 70
            fgV.Width = 555
            'Optionen Drucken
            'Effektivzinssatz Berechnungsmethode
            'Barwert Berechnungsmethode
            'Bearbeiter
            If CStr(fgVW(1, 1)) <> "" Then
                ComboV1.SelectedIndex = CByte(fgVW(1, 1))
            Else
                ComboV1.SelectedIndex = 3
            End If
            ' F1, F10, F11, F12 and F13 take the stored cell value directly, with no default for
            ' an empty cell.
            F1.Value = fgVW(2, 1)
            ' Checkbox options are stored as 1 or as an empty string, so only emptiness is tested;
            ' any non-empty text checks the box.
            If CStr(fgVW(3, 1)) <> "" Then
                check5.Checked = True
            Else
                check5.Checked = False
            End If
            F10.Value = fgVW(11, 1)
            If CStr(fgVW(12, 1)) <> "" Then
                ' EDaten stores ComboV2 as text, and CByte converts it back here; non-numeric text
                ' would throw and end Load through the outer Catch.
                ComboV2.SelectedIndex = CByte(fgVW(12, 1))
            Else : ComboV2.SelectedIndex = 0
            End If
            If CStr(fgVW(13, 1)) <> "" Then
                Check1.Checked = True
            Else
                Check1.Checked = False
            End If
            If CStr(fgVW(14, 1)) <> "" Then
                Check2.Checked = True
            Else
                Check2.Checked = False
            End If
            If CStr(fgVW(15, 1)) <> "" Then
                Check3.Checked = True
            Else
                Check3.Checked = False
            End If
            F11.Value = fgVW(16, 1)
            If CStr(fgVW(17, 1)) <> "" Then
                Check4.Checked = True
            Else
                Check4.Checked = False
            End If
            F12.Value = fgVW(18, 1)
            F13.Value = fgVW(19, 1)
            If CStr(fgVW(20, 1)) <> "" Then
                ComboV3.SelectedIndex = CByte(fgVW(20, 1))
            Else
                ComboV3.SelectedIndex = 0
            End If
            If CStr(fgVW(21, 1)) <> "" Then
                ' Example: an empty row 21 puts 10 into F14, and EDaten then stores 10 again, so
                ' the value stays stable across saves.
                F14.Value = fgVW(21, 1)
            Else
                F14.Value = 10
            End If
            If CStr(fgVW(22, 1)) <> "" Then
                Check6.Checked = True
            Else
                Check6.Checked = False
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Handles clicks on the tab control. KeyPreview is switched on first, so on every tab except
    ''' index 4 the form sees keys before its controls do.
    ''' </summary>
    Private Sub tabVerwaltung_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabVerwaltung.Click
        '1. grid abwählen
        '---------------------------------
        'Fehlermeldung : Grid steht noch im edit-modus, und latscht andere Grids voll
        'also alle Grids abwählen
        '-------------------------------------------------------------------------------
        KeyPreview = True
        ' On tab index 4, selecting the header cell (0,0) in all four grids takes each out of any
        ' pending edit. KeyPreview is then turned off so the grids get keys such as Delete
        ' directly.
        If TabVerwaltung.SelectedIndex = 4 Then
            fgV.Select(0, 0, 0, 0)
            fgGewSt.Select(0, 0, 0, 0)
            fgEst.Select(0, 0, 0, 0)
            fgKöst.Select(0, 0, 0, 0)
            KeyPreview = False
        End If
    End Sub

    ''' <summary>
    ''' Writes every option control into column 1 of fgVW, saves fgVW as a binary grid file, then
    ''' saves the three tax grids as comma-separated text. Row numbers must match those read in
    ''' Verwaltung_Load, so moving an option means changing both places. The save handler calls this
    ''' only when its combined check flag is true.
    ''' </summary>
    Private Sub EDaten()
        ' Cleared first so no stale cell survives. Every row that Load reads is rewritten below.
        fgVW.Clear()
        'Optionen Drucken
        'Effektivzinssatz Berechnungsmethode
        'Barwert Berechnungsmethode
        'Bearbeiter
        fgVW(1, 1) = ComboV1.SelectedIndex
        Dim ds = fgVW(1, 1)
        fgVW(2, 1) = F1.Value
        ' Checked is written as 1 and unchecked as an empty string, because Load only tests
        ' whether the cell is empty.
        If check5.Checked Then
            fgVW(3, 1) = 1
        Else
            fgVW(3, 1) = ""
        End If
        'Zusatzangaben
        fgVW(11, 1) = F10.Value
        'Anzeige Hilfetexte
        fgVW(12, 1) = CStr(ComboV2.SelectedIndex)
        'Firmendaten Anzeige
        If Check1.Checked Then
            fgVW(13, 1) = 1
        Else
            fgVW(13, 1) = ""
        End If
        'Dateipfad
        If Check2.Checked Then
            fgVW(14, 1) = 1
        Else
            fgVW(14, 1) = ""
        End If
        'Firmenname
        If Check3.Checked Then
            fgVW(15, 1) = 1
        Else
            fgVW(15, 1) = ""
        End If
        'Zusatzangaben
        fgVW(16, 1) = F11.Value
        'Beratername Überschrift Anzeige
        If Check4.Checked Then
            fgVW(17, 1) = 1
        Else
            fgVW(17, 1) = ""
        End If
        'Überschriftstext
        fgVW(18, 1) = F12.Value
        fgVW(19, 1) = F13.Value
        'Barwert
        fgVW(20, 1) = ComboV3.SelectedIndex
        ' An empty F14 is replaced by 10, both in the control and in the stored cell. This is the
        ' same default Load applies, so a blank discount rate is never saved.
        If F14.Text <> "" Then fgVW(21, 1) = F14.Value Else F14.Value = 10 : fgVW(21, 1) = "10"
        'Überschriftabfrage
        If Check6.Checked Then fgVW(22, 1) = 1 Else fgVW(22, 1) = ""

        ' Options use the binary format. The tax grids below use comma-separated text in the
        ' default encoding, matching what Load reads.
        fgVW.SaveGrid(dateiVerwaltung, FileFormatEnum.Binary, FileFlags.AsDisplayed)
        'Steuern 

        'Gewerbesteuer
        fgGewSt.SaveGrid(dateiVerwaltung_SteuernGewsT, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
        'Einkommensteuer
        fgEst.SaveGrid(dateiVerwaltung_SteuernEst, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
        'Körperschaftsteuer
        fgKöst.SaveGrid(dateiVerwaltung_SteuernKöst, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)

    End Sub

    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click
        ' Each check overwrites datok. The result after zeilencheck_GewsT is kept in alleOk and
        ' combined with the Einkommensteuer and Körperschaftsteuer results. If any of those three
        ' fails, the form switches to tab index 4 instead of saving.
        fgV_Zeilenscheck()
        zeilencheck_GewsT()
        Dim alleOk As Boolean = datok
        zeilencheck_Est()
        alleOk = alleOk And datok
        zeilencheck_Köst()
        datok = alleOk And datok
        If datok = False Then
            ' Tab index 4 is the same tab the row checks switch to when they mark a row red.
            TabVerwaltung.SelectedIndex = 4
        Else
            ' Moving focus to the tab control takes it away from any grid that still holds it
            ' before EDaten saves.
            TabVerwaltung.Focus()
            EDaten()
        End If
    End Sub

    Private Sub Verwaltung_formclosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' The row checks run again on closing. Only the value datok holds after the last call,
        ' zeilencheck_Köst, decides whether tab index 4 is shown.
        fgV_Zeilenscheck()
        zeilencheck_GewsT()
        zeilencheck_Est()
        zeilencheck_Köst()
        If datok = False Then
            TabVerwaltung.SelectedIndex = 4
        End If
    End Sub
    '#################################################################################################################################
    '##########################################################FGV#################################################################################
    '#################################################################################################################################

    Public Sub fgV_Keydown(ByVal sender As Object, ByVal e As KeyEventArgs)
        'Falls die DelKey gedrückt wird : Zeile löschen
        If e.KeyCode = Keys.Delete Then
            ' On Delete, blanks columns 1 to 5 of the current row, resets its style to white and
            ' passes fgV with column 1 to sortiergrid.
            For i = 1 To 5
                fgV(fgV.Row, i) = ""
            Next
            With fgV.GetCellRange(fgV.Row, 1, fgV.Row, fgV.Cols.Count - 1)
                .Style = fgV.Styles("white")
            End With
            sortiergrid(fgV, 1)
        End If
    End Sub

    Public Sub fgV_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs)
        ' Filters keys while an fgV cell is edited. Column 1 accepts digits, a period, backspace
        ' (8) and Chr(127). Columns 2, 4 and 5 accept digits, a comma, backspace and Chr(127).
        ' Column 3 is not filtered. Setting Handled keeps a rejected key out of the cell editor,
        ' and every key then goes to zahl.
        Try
            Dim m, l As Integer

            Dim key = Asc(e.KeyChar)
            If e.Col = 1 Then '-1 .. nur ganze Zahl
                If e.KeyChar = "." Or (e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or _
                e.KeyChar = "9" Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8)) Then
                Else
                    e.Handled = True
                    e.KeyChar = vbNullChar
                End If
            ElseIf e.Col = 2 Or e.Col = 4 Or e.Col = 5 Then
                If Not (e.KeyChar = "," Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or _
                 e.KeyChar = "9" Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8)) Then
                    e.Handled = True
                Else
                    ' The comma is the decimal separator and is allowed once, never as the first
                    ' character. Example: typing 1, comma, 5, comma leaves inhalt as 1,5 before
                    ' the last key; it already contains a comma, so the second comma is dropped. A
                    ' comma as the very first key finds inhalt empty and is dropped.
                    If e.KeyChar = "," Then 'Nur ein Komma pro Zahl
                        If Len(inhalt) = 0 Then
                            e.Handled = True
                            e.KeyChar = vbNullChar
                            Exit Sub
                        End If
                        l = Len(inhalt)
                        For m = 0 To Len(inhalt) - 1
                            If inhalt.Substring(m, 1) = "," Then
                                e.Handled = True
                                e.KeyChar = vbNullChar
                                Exit Sub
                            End If
                        Next m
                    End If
                End If
            End If
            ' Brings inhalt in line with the key as it stands after filtering; a backspace removes
            ' the last tracked character.
            zahl(inhalt, e.KeyChar)
        Catch ex As Exception
            ' Errors are shown in the status element TTs instead of escaping the event handler.
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    'Entfernt alle Änderungen, die in der Zeile beim kbd-Zugriff gemacht wurden
    Private Sub fgV_cellleave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' inhalt belongs to one cell, so it is emptied whenever the cursor leaves a cell and the
        ' next cell's comma rule starts fresh.
        inhalt = ""
    End Sub
    Private Sub fgV_lostfocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Turns form-level key preview back on once the grid is left, then passes fgV and column 1
        ' to sortiergrid_Zahl and runs the fgV row check.
        KeyPreview = True
        inhalt = ""
        sortiergrid_Zahl(fgV, 1)
        fgV_Zeilenscheck()

    End Sub
    Private Sub fgV_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' While the grid has focus, KeyPreview is off, so keys such as Delete reach the grid
        ' handlers instead of being previewed by the form.
        KeyPreview = False
    End Sub


    ''' <summary>
    ''' Marks each fgV row as complete, empty or partial. Column 1 counts only with exactly four
    ''' characters; every later column counts when it holds text. A count of 0 or 5 is styled white.
    ''' The first other row is styled red, the form switches to tab index 4, fgV gets focus, datok
    ''' becomes False and checking stops. An empty row does not end the loop, so rows below it are
    ''' checked too.
    ''' </summary>
    Private Sub fgV_Zeilenscheck()
        datok = True
        For i = 1 To fgV.Rows.Count - 1
            'Abfrage , ob ein Datensatz unvollständig ist. (entwender alles leer (dann löschen) oder alles voll (korrekt), aber nicht teilweise)
            hi3 = 0
            For j = 1 To fgV.Cols.Count - 1
                If j > 1 Then
                    If Len(fgV(i, j)) > 0 Then
                        hi3 += 1
                    End If
                Else
                    ' A year must have exactly four characters. A three-character entry counts as
                    ' empty, so next to filled value cells the row becomes partial.
                    If j = 1 AndAlso Len(fgV(i, j)) = 4 Then
                        hi3 += 1
                    End If
                End If
            Next
            ' Example: a four-character year and four filled value columns give 5. The same row
            ' with column 3 empty gives 4 and is marked red. 5 equals the number of data columns,
            ' so adding a column to fgV means changing this test.
            If hi3 = 0 Or hi3 = 5 Then
                With fgV.GetCellRange(i, 1, i, fgV.Cols.Count - 1)
                    .Style = fgV.Styles("White")
                    ' Each complete or empty row clears the status text and colour. The loop exits
                    ' on a partial row, so that row's message is not cleared afterwards.
                    TTs.Text = ""
                    TTs.BackColor = System.Drawing.Color.Empty
                End With
            Else : TabVerwaltung.SelectedIndex = 4
                TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                TTs.Text = "Mindestens eine Zeile enthält unvollständige Eingaben"
                With fgV.GetCellRange(i, 1, i, fgV.Cols.Count - 1)
                    .Style = fgV.Styles("red")
                    TabVerwaltung.SelectedIndex = 4
                    fgV.Focus()
                    datok = False
                    Exit Sub
                End With

            End If

        Next i


    End Sub
    ''' <summary>
    ''' Keeps inhalt in step with typing. Backspace (code 8) removes the last character if there is
    ''' one; any other character, including Chr(127), is appended. Example: 12 followed by a comma
    ''' becomes a three-character string, and a following backspace returns it to 12.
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

    '#################################################################################################################################
    '##########################################################FGGewSt#################################################################################
    '#################################################################################################################################

    Public Sub fgGewSt_Keydown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles fgGewSt.KeyDown
        'Falls die DelKey gedrückt wird : Zeile löschen
        Try
            ' löschen stays raised for the whole wipe and the call to sortiergrid_Zahl, so
            ' CellChanged skips its year check for these programmatic changes.
            If e.KeyCode = Keys.Delete Then
                löschen = True
                For i = 1 To fgGewSt.Cols.Count - 1
                    fgGewSt(fgGewSt.Row, i) = ""
                Next
                With fgGewSt.GetCellRange(fgGewSt.Row, 1, fgGewSt.Row, fgGewSt.Cols.Count - 1)
                    .Style = fgGewSt.Styles("white")
                End With
                sortiergrid_Zahl(fgGewSt, 1)
                löschen = False
            End If
        Catch ex As Exception
            ' Cleared in the Catch as well, so an exception cannot leave the year check switched
            ' off.
            löschen = False
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Public Sub fgGewSt_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgGewSt.KeyPressEdit
        ' Same filter and comma rule as fgV, except that column 1 takes no period and the numeric
        ' columns are 2 to 4.
        Try
            Dim m, l As Integer

            Dim key = Asc(e.KeyChar)
            If e.Col = 1 Then
                If e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or _
                e.KeyChar = "9" Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8) Then
                Else
                    e.Handled = True
                    e.KeyChar = vbNullChar
                End If
            ElseIf e.Col = 2 Or e.Col = 3 Or e.Col = 4 Then
                If Not (e.KeyChar = "," Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or _
                 e.KeyChar = "9" Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8)) Then
                    e.Handled = True
                Else
                    If e.KeyChar = "," Then 'Nur ein Komma pro Zahl
                        If Len(inhalt) = 0 Then
                            e.Handled = True
                            e.KeyChar = vbNullChar
                            Exit Sub
                        End If
                        l = Len(inhalt)
                        For m = 0 To Len(inhalt) - 1
                            If inhalt.Substring(m, 1) = "," Then
                                e.Handled = True
                                e.KeyChar = vbNullChar
                                Exit Sub
                            End If
                        Next m
                    End If
                End If
            End If
            zahl(inhalt, e.KeyChar)
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    'Entfernt alle Änderungen, die in der Zeile beim kbd-Zugriff gemacht wurden
    Private Sub fgGewSt_cellleave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fgGewSt.LeaveCell
        ' Starts the next cell's comma tracking from empty.
        inhalt = ""
    End Sub

    Private Sub fgGewSt_cellchanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgGewSt.CellChanged
        ' Checks the year column after each change. An empty entry or one of exactly four
        ' characters is accepted and styled white. Anything else is cleared, styled red and
        ' reported in TTs. Example: entering a three-digit number empties the cell and shows the
        ' year format message. Other columns are not checked here.
        Try
            If löschen = True Then
                Exit Sub
            End If
            If e.Col = 1 Then
                Dim l As Int16 = Len(fgGewSt(fgGewSt.Row, fgGewSt.Col))
                If l = 0 Or l = 4 Then
                    TTs.Text = ""
                    TTs.BackColor = System.Drawing.Color.Empty
                    With fgGewSt.GetCellRange(fgGewSt.Row, fgGewSt.Col, fgGewSt.Row, fgGewSt.Col)
                        .Style = fgGewSt.Styles("white")
                    End With
                Else : fgGewSt(fgGewSt.Row, e.Col) = ""
                    ' The cell is emptied before the red style and the message are set, so these
                    ' are the last states applied.
                    TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                    TTs.Text = "Format Jahr : YYYY"
                    With fgGewSt.GetCellRange(fgGewSt.Row, e.Col, fgGewSt.Row, e.Col)
                        .Style = fgGewSt.Styles("red")
                    End With
                End If
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub


    Private Sub fgGewSt_lostfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fgGewSt.LostFocus
        ' Same sequence as fgV: key preview back on, inhalt reset, sortiergrid_Zahl on column 1,
        ' then the Gewerbesteuer row check, which may switch to tab index 4 and mark a row red.
        Try
            KeyPreview = True
            inhalt = ""
            sortiergrid_Zahl(fgGewSt, 1)
            zeilencheck_GewsT()
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    Private Sub fgGewSt_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fgGewSt.GotFocus

        KeyPreview = False

    End Sub

    '#################################################################################################################################
    '##########################################################FGEst#################################################################################
    '#################################################################################################################################

    Public Sub fgEst_Keydown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles fgEst.KeyDown
        'Falls die DelKey gedrückt wird : Zeile löschen
        Try
            ' Same Delete handling as fgGewSt. The white style is taken from fgGewSt's style
            ' collection.
            If e.KeyCode = Keys.Delete Then
                löschen = True
                For i = 1 To fgEst.Cols.Count - 1
                    fgEst(fgEst.Row, i) = ""
                Next
                With fgEst.GetCellRange(fgEst.Row, 1, fgEst.Row, fgEst.Cols.Count - 1)
                    .Style = fgGewSt.Styles("white")
                End With
                sortiergrid_Zahl(fgEst, 1)
                löschen = False

            End If
        Catch ex As Exception
            löschen = False
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub


    Public Sub fgEst_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgEst.KeyPressEdit
        ' Like fgGewSt, except that columns 2 and 3 also accept a minus sign so negative amounts
        ' can be typed. Only the comma is counted, so the minus is limited neither in number nor
        ' in position. Columns 4 and 5 are not filtered.
        Try
            Dim m, l As Integer

            Dim key = Asc(e.KeyChar)
            If e.Col = 1 Then
                If e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or _
                e.KeyChar = "9" Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8) Then
                Else
                    e.Handled = True
                    e.KeyChar = vbNullChar
                End If
            ElseIf e.Col = 2 Or e.Col = 3 Then
                If Not (e.KeyChar = "," Or e.KeyChar = "-" Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or _
                 e.KeyChar = "9" Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8)) Then
                    e.Handled = True
                Else
                    If e.KeyChar = "," Then 'Nur ein Komma pro Zahl
                        If Len(inhalt) = 0 Then
                            e.Handled = True
                            e.KeyChar = vbNullChar
                            Exit Sub
                        End If
                        l = Len(inhalt)
                        For m = 0 To Len(inhalt) - 1
                            If inhalt.Substring(m, 1) = "," Then
                                e.Handled = True
                                e.KeyChar = vbNullChar
                                Exit Sub
                            End If
                        Next m
                    End If
                End If
            End If
            zahl(inhalt, e.KeyChar)
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    'Entfernt alle Änderungen, die in der Zeile beim kbd-Zugriff gemacht wurden
    Private Sub fgEst_cellleave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fgEst.LeaveCell
        inhalt = ""
    End Sub

    Private Sub fgEst_cellchanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgEst.CellChanged
        ' Same year-column check as fgGewSt, using the style objects held by fgGewSt.
        Try
            If löschen = True Then
                Exit Sub
            End If
            If e.Col = 1 Then
                Dim l As Int16 = Len(fgEst(fgEst.Row, fgEst.Col))
                If l = 0 Or l = 4 Then
                    TTs.Text = ""
                    TTs.BackColor = System.Drawing.Color.Empty
                    With fgEst.GetCellRange(fgEst.Row, fgEst.Col, fgEst.Row, fgEst.Col)
                        .Style = fgGewSt.Styles("white")
                    End With
                Else : fgEst(fgEst.Row, e.Col) = ""
                    TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                    TTs.Text = "Format Jahr : YYYY"
                    With fgEst.GetCellRange(fgEst.Row, e.Col, fgEst.Row, e.Col)
                        .Style = fgGewSt.Styles("red")
                    End With
                End If
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub

    Private Sub fgEst_lostfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fgEst.LostFocus
        ' Key preview back on, inhalt reset, sort on column 1, then the Einkommensteuer row check.
        Try
            KeyPreview = True
            inhalt = ""
            sortiergrid_Zahl(fgEst, 1)
            zeilencheck_Est()
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    Private Sub fgEst_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fgEst.GotFocus
        KeyPreview = False
    End Sub

    '#################################################################################################################################
    '##########################################################FGKöst#################################################################################
    '#################################################################################################################################

    Public Sub fgKöst_Keydown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles fgKöst.KeyDown
        'Falls die DelKey gedrückt wird : Zeile löschen
        Try
            ' Same Delete handling as fgGewSt, with löschen raised while the row is blanked and
            ' sorted.
            If e.KeyCode = Keys.Delete Then
                löschen = True
                For i = 1 To fgKöst.Cols.Count - 1
                    fgKöst(fgKöst.Row, i) = ""
                Next
                With fgKöst.GetCellRange(fgKöst.Row, 1, fgKöst.Row, fgKöst.Cols.Count - 1)
                    .Style = fgGewSt.Styles("white")
                End With
                sortiergrid_Zahl(fgKöst, 1)
                löschen = False
            End If
        Catch ex As Exception
            löschen = False
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub


    Public Sub fgKöst_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgKöst.KeyPressEdit
        ' Same filter as fgGewSt for a three-column grid: year in column 1, and columns 2 and 3
        ' with at most one comma each.
        Try
            Dim m, l As Integer

            Dim key = Asc(e.KeyChar)
            If e.Col = 1 Then
                If e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or _
                e.KeyChar = "9" Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8) Then
                Else
                    e.Handled = True
                    e.KeyChar = vbNullChar
                End If
            ElseIf e.Col = 2 Or e.Col = 3 Then
                If Not (e.KeyChar = "," Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or _
                 e.KeyChar = "9" Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8)) Then
                    e.Handled = True
                Else
                    If e.KeyChar = "," Then 'Nur ein Komma pro Zahl
                        If Len(inhalt) = 0 Then
                            e.Handled = True
                            e.KeyChar = vbNullChar
                            Exit Sub
                        End If
                        l = Len(inhalt)
                        For m = 0 To Len(inhalt) - 1
                            If inhalt.Substring(m, 1) = "," Then
                                e.Handled = True
                                e.KeyChar = vbNullChar
                                Exit Sub
                            End If
                        Next m
                    End If
                End If
            End If
            zahl(inhalt, e.KeyChar)
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    'Entfernt alle Änderungen, die in der Zeile beim kbd-Zugriff gemacht wurden
    Private Sub fgKöst_cellleave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fgKöst.LeaveCell
        inhalt = ""
    End Sub
    Private Sub fgKöst_cellchanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgKöst.CellChanged
        ' Same year-column check as fgGewSt and fgEst.
        Try
            If löschen = True Then
                Exit Sub
            End If
            If e.Col = 1 Then
                Dim l As Int16 = Len(fgKöst(fgKöst.Row, fgKöst.Col))
                If l = 0 Or l = 4 Then
                    TTs.Text = ""
                    TTs.BackColor = System.Drawing.Color.Empty
                    With fgKöst.GetCellRange(fgKöst.Row, fgKöst.Col, fgKöst.Row, fgKöst.Col)
                        .Style = fgGewSt.Styles("white")
                    End With
                Else : fgKöst(fgKöst.Row, e.Col) = ""
                    TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                    TTs.Text = "Format Jahr : YYYY"
                    With fgKöst.GetCellRange(fgKöst.Row, e.Col, fgKöst.Row, e.Col)
                        .Style = fgGewSt.Styles("red")
                    End With
                End If
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub
    Private Sub fgKöst_lostfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fgKöst.LostFocus
        ' Key preview back on, inhalt reset, sort on column 1, then the Körperschaftsteuer row
        ' check.
        Try
            KeyPreview = True
            inhalt = ""
            sortiergrid_Zahl(fgKöst, 1)
            zeilencheck_Köst()
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    Private Sub fgKöst_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fgKöst.GotFocus

        KeyPreview = False

    End Sub
    ''' <summary>
    ''' Walks the fgGewSt rows from the top and counts which of columns 1 to 4 hold text; an empty
    ''' cell with no value compares equal to an empty string and counts as empty. A full row (4) is
    ''' styled white and sets datok True. The first empty row (0) is styled white, sets datok True
    ''' and ends the check. Any other count marks the row red, switches to tab index 4, shows a
    ''' message and ends with datok False.
    ''' </summary>
    Private Sub zeilencheck_GewsT()

        ' Stays False if a partial row is reached before the first empty row.
        datok = False
        Dim füllgradInteger As Int16
        ' With no data rows the loop does not run, and datok keeps the False set above.
        For i = 1 To fgGewSt.Rows.Count - 1
            füllgradInteger = 0
            If fgGewSt(i, 1) <> "" Then
                füllgradInteger += 1
            End If
            If fgGewSt(i, 2) <> "" Then
                füllgradInteger += 1
            End If
            If fgGewSt(i, 3) <> "" Then
                füllgradInteger += 1
            End If
            If fgGewSt(i, 4) <> "" Then
                füllgradInteger += 1

            End If
            ' Example: a row with only columns 1 and 2 filled gives 2 and turns red; all four
            ' filled gives 4 and stays white.
            If füllgradInteger = 4 Then
                With fgGewSt.GetCellRange(i, 1, i, fgGewSt.Cols.Count - 1)
                    .Style = fgV.Styles("White")
                    datok = True

                End With
            ElseIf füllgradInteger = 0 Then
                With fgGewSt.GetCellRange(i, 1, i, fgGewSt.Cols.Count - 1)
                    ' The first blank row is treated as the end of the data, so a partial row
                    ' further down is not found.
                    .Style = fgV.Styles("White") : datok = True
                    Exit Sub
                End With
            Else : With fgGewSt.GetCellRange(i, 1, i, fgGewSt.Cols.Count - 1)
                    .Style = fgV.Styles("red")
                    TabVerwaltung.SelectedIndex = 4
                    TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                    TTs.Text = "Mindestens eine Zeile enthält unvollständige Eingaben"
                    datok = False
                    Exit Sub
                End With
            End If
        Next i


    End Sub
    ''' <summary>
    ''' Same walk as zeilencheck_GewsT over columns 1 to 5, so a complete fgEst row needs all five
    ''' cells filled.
    ''' </summary>
    Private Sub zeilencheck_Est()

        datok = False
        Dim füllgradInteger As Int16
        For i = 1 To fgEst.Rows.Count - 1
            füllgradInteger = 0
            If fgEst(i, 1) <> "" Then
                füllgradInteger += 1
            End If
            If fgEst(i, 2) <> "" Then
                füllgradInteger += 1
            End If
            If fgEst(i, 3) <> "" Then
                füllgradInteger += 1
            End If
            If fgEst(i, 4) <> "" Then
                füllgradInteger += 1
            End If
            If fgEst(i, 5) <> "" Then
                füllgradInteger += 1
            End If
            ' Example: year, columns 2 to 4 filled and column 5 empty gives 4, so the row is
            ' marked red.
            If füllgradInteger = 5 Then
                With fgEst.GetCellRange(i, 1, i, fgEst.Cols.Count - 1)
                    .Style = fgV.Styles("White")
                    datok = True
                End With
            ElseIf füllgradInteger = 0 Then
                With fgEst.GetCellRange(i, 1, i, fgEst.Cols.Count - 1)
                    .Style = fgV.Styles("White") : datok = True
                    Exit Sub
                End With
            Else : With fgEst.GetCellRange(i, 1, i, fgEst.Cols.Count - 1)
                    .Style = fgV.Styles("red")
                    TabVerwaltung.SelectedIndex = 4
                    TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                    TTs.Text = "Mindestens eine Zeile enthält unvollständige Eingaben"
                    datok = False
                    Exit Sub
                End With
            End If
        Next i

    End Sub
    ''' <summary>
    ''' Same walk as zeilencheck_GewsT over columns 1 to 3.
    ''' </summary>
    Private Sub zeilencheck_Köst()

        datok = False
        Dim füllgradInteger As Int16
        For i = 1 To fgKöst.Rows.Count - 1
            füllgradInteger = 0
            If fgKöst(i, 1) <> "" Then
                füllgradInteger += 1
            End If
            If fgKöst(i, 2) <> "" Then
                füllgradInteger += 1
            End If
            If fgKöst(i, 3) <> "" Then
                füllgradInteger += 1
            End If
            ' Example: year and column 2 filled with column 3 empty gives 2, so the row is marked
            ' red and datok ends False.
            If füllgradInteger = 3 Then
                With fgKöst.GetCellRange(i, 1, i, fgKöst.Cols.Count - 1)
                    .Style = fgV.Styles("White")
                    datok = True
                End With
            ElseIf füllgradInteger = 0 Then
                With fgKöst.GetCellRange(i, 1, i, fgKöst.Cols.Count - 1)
                    .Style = fgV.Styles("White") : datok = True
                    Exit Sub
                End With
            Else : With fgKöst.GetCellRange(i, 1, i, fgKöst.Cols.Count - 1)
                    .Style = fgV.Styles("red")
                    TabVerwaltung.SelectedIndex = 4
                    TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                    TTs.Text = "Mindestens eine Zeile enthält unvollständige Eingaben"
                    datok = False
                    Exit Sub
                End With
            End If
        Next i

    End Sub
End Class
