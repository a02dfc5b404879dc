' Collects the inputs for an input-tax correction: first-use date, acquisition date, total and
' deducted input tax, useful life, asset type, filing period, an optional text field and the grid
' fg of later usage changes. Berechnen_Click runs three validators in a fixed order, each setting
' the shared flag datenok and stopping at its first failure, then hands all values to
' Ust_Korrekturen, which writes into fgL for the result window and for printing. Saving and
' opening go through the grid EG, stored as comma-separated text: rows 1 to 8 hold the header
' fields and rows from 9 on mirror fg's three columns. datenänderung records unsaved edits and
' drives the save prompts on closing and exit. KeyPreview makes Enter act like Tab, except while
' fg or QE has focus.
Imports C1.Win.C1FlexGrid
Imports System.Windows.Forms.SendKeys
Imports C1.C1Excel
Imports System.io
Public Class Form1

    ''' <summary>
    ''' Form-level loop counters shared by several methods. Each method sets them before use, so
    ''' none depends on values left behind by another.
    ''' </summary>
    Dim i, j As Integer
    ''' <summary>
    ''' datenänderung is set by the change-tracking handlers and cleared by save, open and new.
    ''' öffnenstart is true only while öffnen copies a file into the controls.
    ''' </summary>
    Dim datenänderung, öffnenstart As Boolean
    Dim loctoParseExact As Date
    ''' <summary>
    ''' Patterns accepted for fg column 1. ParseExact tries each one in turn, so "010203" (ddMMyy)
    ''' and "1.2.2003" (d.M.yyyy) both parse.
    ''' </summary>
    Dim zulässig() As String = {"ddMMyyyy", "ddMMyy", "dd.MM.yy", "dd.MM.yyyy", "d.M.yyyy", "d.M.yy", "dd.M.yyyy", "dd.M.yy", "d.MM.yyyy", "d.MM.yy"}
    ''' <summary>
    ''' Fills EG in the layout that öffnen reads back, so the two must change together. Rows 1 to 6
    ''' hold a label in column 1 and a value in column 2, and rows 7 and 8 hold only a value. Combos
    ''' are stored by index, not by text.
    ''' </summary>
    Private Sub Eingabedaten()
        Try
            EG.Item(1, 1) = Label10.Text
            EG.Item(1, 2) = AD.Value
            EG.Item(2, 1) = Label6.Text
            EG.Item(2, 2) = Vorst_Gesamt.Value
            EG.Item(3, 1) = Label1.Text
            EG.Item(3, 2) = Vorst_abgezogen.Value
            EG.Item(4, 1) = Label3.Text
            EG.Item(4, 2) = Combo1.SelectedIndex
            EG.Item(5, 1) = Label2.Text
            EG.Item(5, 2) = ND.Value
            EG.Item(6, 1) = Label4.Text
            EG.Item(6, 2) = Combo2.SelectedIndex
            EG.Item(7, 2) = QE.Text
            EG.Item(8, 2) = Anschaff.Value
            j = 8
            ' Moves the selection to the fixed corner cell before the rows are read, as
            ' Berechnen_Click also does.
            Me.fg.Select(0, 0, 0, 0)
            ' fg row i goes to EG row i + 8; for example, fg row 1 lands in EG row 9. EG must have
            ' at least fg.Rows.Count + 8 rows, because it is never resized here.
            For i = 1 To fg.Rows.Count - 1
                EG.Item(i + j, 1) = fg.Item(i, 1)
                EG.Item(i + j, 2) = fg.Item(i, 2)
                EG.Item(i + j, 3) = fg.Item(i, 3)
            Next
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub



    ''' <summary>
    ''' Sets up the "red" and "white" cell styles the validators use to mark cells, the tooltips and
    ''' the grid columns, then resets the inputs through neu and shows the license state in the
    ''' status bar.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' toolname stands in 020's Module1 (taken by link) as "Richtsatzrechner"; this program's own
        ' name is set here, before neu puts it into the title.
        toolname = "Vorsteuerkorrektur"
        Try
            Me.KeyPreview = True
            Me.Location = New Point(0, 0)
            ' DirectoryInfo.Create also succeeds when the folder already exists.
            If File.Exists(appdatapath) Then
            Else
                Dim myDirInfo As New IO.DirectoryInfo(appdatapath)
                myDirInfo.Create()
            End If
            ' The help file is looked up next to the executable. The Hilfe menu reaches it by
            ' sending F1.
            HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\Vorsteuerkorrektur.chm"
            Dim mystyle As C1.Win.C1FlexGrid.CellStyle
            mystyle = Me.fg.Styles.Add("red")
            mystyle.BackColor = Color.OrangeRed
            Dim mystyle2 As C1.Win.C1FlexGrid.CellStyle = Me.fg.Styles.Add("white")
            mystyle2.BackColor = Color.White


            ToolTip1.SetToolTip(AD, "Das Datum der erstmaligen Verwendung des Wirtschaftsgutes ist i.d.R." & vbCr & _
            "identisch mit dem Anschaffungsdatum. Es kann aber auch deutlich nach dem Anschaffungsdatum liegen - z.B. bei Gebäuden.")
            ToolTip1.SetToolTip(Vorst_Gesamt, "Die insgesamt in Rechnung gestellte Umsatzsteuer" & vbCr & "- unabhängig davon, wieviel davon als Vorsteuer geltend gemacht wurde !")
            ToolTip1.SetToolTip(Vorst_abgezogen, "Die Vorsteuer, die aus der in Rechnung gestellten Umsatzsteuer geltend gemacht wurde.")
            ToolTip1.SetToolTip(ND, "Die Nutzungsdauer, über die das Wirtschaftsgut abgeschrieben wird." & vbCr & _
            "Bei gebrauchten Wirtschaftsgütern ist eine entsprechend kürzere" & vbCr & "Nutzungsdauer als bei ´neuwertigen´ Wirtschaftsgütern zu berücksichtigen.")
            ToolTip1.SetToolTip(Combo2, "Umsatzsteuervoranmeldungszeitraum der Firma")
            ToolTip1.SetToolTip(Combo1, "Sonstiges Wirtschaftsgut:" & vbCr & "Alle Wirtschaftsgüter, die keine Grundstücke oder Gebäude sind." & vbCr & "Es wird eine Nutzungsdauer von 5 Jahren berücksichtigt," & vbCr & "sofern die eingegebene Nutzungsdauer nicht kürzer ist." & vbCr & vbCr & _
            "Grundstücke und Gebäude:" & vbCr & "Es wird eine Nutzungsdauer von 10 Jahren berücksichtigt," & vbCr & "sofern die eingegebene Nutzungsdauer nicht kürzer ist.")
            ToolTip1.SetToolTip(Me.fg, "Wenn sich der vorsteuerunschädliche Nutzungsumfang gegenüber der Nutzung beim Kauf ändert, sind hier Angaben zu machen." & vbCr & vbCr & _
            "Datum:" & vbCr & _
            "Zeitpunkt ab dem sich der Nutzungsumfang ändert" & vbCr & vbCr & _
            "Nutzungsänderung:" & vbCr & _
            "Wählen Sie eine Option aus." & vbCr & _
            "Bei Entnahmen Ust-pflichtig bzw. ohne Ust wird die Nutzungsänderung automatisch vorgegeben" & vbCr & vbCr & _
            "Vorsteuerunschädliche Nutzung in %:" & vbCr & _
            "Geben Sie den Prozentsatz der unschädlichen Nutzung ein - z.B." & vbCr & _
            "Sie haben einen PKW bisher zu 100% als Immobilienmakler genutzt." & vbCr & _
            "2 Jahre später nutzen Sie den PKW zu 60% als Makler und zu 40% als Versicherungsvertreter." & vbCr & _
            "Geben Sie hier 60% ein = Vorsteuerunschädliche Nutzung.")
            With Me.fg
                .Rows(0).TextAlign = TextAlignEnum.CenterCenter
                ' Width 0 hides column 0, so the visible columns are 1 (date), 2 (kind of change)
                ' and 3 (percentage), the indices used throughout the form.
                .Cols(0).Width = 0
                .Cols(1).Width = 60
                .Cols(2).Width = 250
                .Cols(3).Width = 190
                .Width = 525
            End With

            ' neu puts toolname into the title, so toolname must already be set above.
            Call neu()

            Call Vollversionscheck()
            If Vollversion = False Then ToolStripStatusLabel1.Text = "Testversion" Else ToolStripStatusLabel1.Text = "Registriert für " + Reg(1) + " " + Reg(2)



        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try


    End Sub
    ''' <summary>
    ''' Works only while KeyPreview is on. Enter then moves focus to the next control like Tab and
    ''' is consumed.
    ''' </summary>
    Private Sub Form1_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.ProcessTabKey(True)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Copies the current inputs into EG first, then writes EG in the system default encoding. Only
    ''' a confirmed dialog updates dateiname, the dirty flag and the title. Cancelling leaves
    ''' everything unchanged.
    ''' </summary>
    Private Sub speichernunter()
        Try
            Call Eingabedaten()
            SaveFileDialog1.Filter = "(*.USK)|*.USK"
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                Me.EG.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                dateiname = SaveFileDialog1.FileName
                datenänderung = False
                OpenFileDialog1.FileName = dateiname
                Me.Text = toolname & Programmname & "     " & dateiname
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Without a remembered file name this falls back to speichernunter with an empty suggested
    ''' name. An exception is caught here, so datenänderung then stays true.
    ''' </summary>
    Private Sub speichern()

        Try
            If dateiname <> "" Then
                Call Eingabedaten()
                SaveFileDialog1.FileName = dateiname
                Me.EG.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                datenänderung = False
            Else
                SaveFileDialog1.FileName = ""
                Call speichernunter()
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Cancel keeps the form open. No ends the program at once without saving. Yes saves and the
    ''' close then continues, unless its save dialog is cancelled.
    ''' </summary>
    Private Sub Form1_formclosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim mmb As Microsoft.VisualBasic.MsgBoxResult
        Try
            If datenänderung Then
                mmb = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & vbCr & _
                "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & vbCr & vbCr & "Möchten Sie nun speichern ?", MsgBoxStyle.YesNoCancel, "Speichern")
                If mmb = MsgBoxResult.Cancel Then
                    e.Cancel = True
                ElseIf mmb = MsgBoxResult.No Then
                    End
                ElseIf mmb = MsgBoxResult.Yes Then
                    Call speichern()
                    ' speichern leaves datenänderung true when its dialog is cancelled or writing
                    ' fails. The form therefore stays open exactly when nothing was saved.
                    e.Cancel = datenänderung
                End If
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Delete clears all three cells of the current row and its colour, then re-sorts the grid
    ''' through sortiergrid on column 1.
    ''' </summary>
    Public Sub fg_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fg.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                For i = 1 To 3
                    Me.fg.Item(fg.Row, i) = ""
                Next
                Dim myCrange As C1.Win.C1FlexGrid.CellRange = Me.fg.GetCellRange(Me.fg.Row, 1, Me.fg.Row, Me.fg.Cols.Count - 1)
                myCrange.Style = Me.fg.Styles("white")
                Call sortiergrid(fg, 1)
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Keeps the current row off the header row, so later edits and Delete never target it.
    ''' </summary>
    Public Sub fg_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fg.Click, fg.DoubleClick
        If fg.Row = 0 Then
            fg.Row = 1
        End If
    End Sub

    ''' <summary>
    ''' Filters keystrokes in the cell editor. In column 1, only digits, '.', Delete (127) and
    ''' Backspace (8) are accepted. Column 3 is locked for the two disposal kinds whose percentage
    ''' fg_cellchanged fills in. Otherwise it accepts digits, one ',' and the two deletion keys.
    ''' </summary>
    Public Sub fg_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fg.KeyPressEdit
        Dim Zeichen As Object
        Dim i As Integer
        Dim k As Integer
        Try
            Zeichen = Asc(e.KeyChar)
            If e.Col = 1 Then
                If Not e.KeyChar = "." And Not e.KeyChar = "0" And Not e.KeyChar = "1" And Not e.KeyChar = "2" And Not e.KeyChar = "3" And Not e.KeyChar = "4" And _
                   Not e.KeyChar = "5" And Not e.KeyChar = "6" And Not e.KeyChar = "7" And Not e.KeyChar = "8" And Not e.KeyChar = "9" And Not _
                   e.KeyChar = Chr(127) And Not e.KeyChar = Chr(8) Then e.Handled = True : e.KeyChar = vbNullChar
            ElseIf e.Col = 3 Then
                If fg.Item(e.Row, 2) = "Veräußerung/Entnahme ohne USt" Then
                    e.Handled = True : e.KeyChar = vbNullChar
                ElseIf fg.Item(e.Row, 2) = "Veräußerung/Entnahme USt-pflichtig" Then
                    e.Handled = True : e.KeyChar = vbNullChar
                ElseIf Not e.KeyChar = "," And Not e.KeyChar = "0" And Not e.KeyChar = "1" And Not e.KeyChar = "2" And Not e.KeyChar = "3" And Not e.KeyChar = "4" And _
                       Not e.KeyChar = "5" And Not e.KeyChar = "6" And Not e.KeyChar = "7" And Not e.KeyChar = "8" And Not e.KeyChar = "9" And Not _
                       e.KeyChar = Chr(127) And Not e.KeyChar = Chr(8) Then
                    e.Handled = True : e.KeyChar = vbNullChar
                ElseIf e.KeyChar = "," Then
                    ' inhalt holds only what was typed in this cell since it was entered, so a ','
                    ' typed as the first character is rejected.
                    If Len(inhalt) = 0 Then
                        e.Handled = True : e.KeyChar = vbNullChar
                        Exit Sub
                    End If
                    ' Rejects a second comma. Typing "1", ",", "," gives inhalt "1," after the
                    ' first comma, and the scan then finds it and blocks the next one.
                    k = Len(inhalt)
                    For i = 0 To Len(inhalt) - 1
                        If inhalt.Substring(i, 1) = "," Then
                            e.Handled = True : e.KeyChar = vbNullChar
                            Exit Sub
                        End If
                    Next
                End If
            End If
            ' A keystroke counts as a user change unless a file load is running.
            If Not öffnenstart Then
                Call ausblenden()
                datenänderung = True
            End If
            ' Keeps inhalt in step with the editor text, so the comma check above sees the current
            ' state.
            zahl(inhalt, e.KeyChar)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Resets inhalt so each cell starts its comma check empty.
    ''' </summary>
    Private Sub fg_cellleave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fg.LeaveCell
        inhalt = ""
    End Sub


    ''' <summary>
    ''' Acts only while EditorAn is true. Column 1 is parsed and normalised or rejected. Column 2
    ''' fills in the fixed percentage for the two disposal kinds.
    ''' </summary>
    Private Sub fg_cellchanged(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.CellChanged
        Try
            If EditorAn Then
                If e.Col = 1 Then
                    Try
                        If Len(fg(fg.Row, fg.Col)) > 0 Then
                            ' Reads the current cell (fg.Row, fg.Col), so this relies on the
                            ' changed cell being the current one. Parsing uses the current
                            ' culture, and CStr writes the date back in that culture's short form.
                            loctoParseExact = Date.ParseExact(fg(fg.Row, fg.Col), zulässig, System.Globalization.CultureInfo.CurrentCulture, System.Globalization.DateTimeStyles.None)
                            fg(fg.Row, fg.Col) = CStr(loctoParseExact)
                            TTs.Text = ""
                            TTs.BackColor = Color.Empty
                            Dim myCrange As C1.Win.C1FlexGrid.CellRange = Me.fg.GetCellRange(Me.fg.Row, Me.fg.Col, Me.fg.Row, Me.fg.Col)
                            myCrange.Style = Me.fg.Styles("white")
                        End If
                    Catch
                        ' Any text that fits no pattern, such as "31.02.2003", lands here. The
                        ' cell is emptied and marked red, and the status bar explains why.
                        fg.Item(fg.Row, e.Col) = ""
                        TTs.BackColor = Color.FromArgb(255, 160, 122)
                        TTs.Text = "Das eingegebene Datum war fehlerhaft"
                        Dim myCrange As C1.Win.C1FlexGrid.CellRange = Me.fg.GetCellRange(Me.fg.Row, e.Col, Me.fg.Row, e.Col)
                        myCrange.Style = Me.fg.Styles("red")
                    End Try
                End If
                If e.Col = 2 Then
                    ' Choosing the disposal without tax sets 0, and the taxable disposal sets 100.
                    ' The partly taxable kind is left for the user to enter, and KeyPressEdit
                    ' keeps column 3 editable for it.
                    If fg.Item(e.Row, 2) = "Veräußerung/Entnahme ohne USt" Then
                        fg.Item(e.Row, 3) = "0"
                    ElseIf fg.Item(e.Row, 2) = "Veräußerung/Entnahme USt-pflichtig" Then
                        fg.Item(e.Row, 3) = "100"
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Leaving the grid restores Enter-as-Tab, forgets typed text and re-sorts by the date column.
    ''' </summary>
    Private Sub fg_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fg.LostFocus
        Try
            Me.KeyPreview = True
            inhalt = ""
            Call sortiergrid(fg, 1)

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Turns off Enter-as-Tab so Enter reaches the grid's own editor.
    ''' </summary>
    Private Sub fg_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fg.GotFocus
        Me.KeyPreview = False

    End Sub

    ''' <summary>
    ''' QE gets Enter itself while focused, like the grid.
    ''' </summary>
    Private Sub QE_Gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles QE.GotFocus
        Me.KeyPreview = False
    End Sub
    Private Sub QE_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles QE.LostFocus
        Me.KeyPreview = True
    End Sub


    ''' <summary>
    ''' Updates the caller's inhalt ByRef; the parameter name hides the field of the same name.
    ''' Backspace removes the last character, so "12" becomes "1" and an empty string stays empty.
    ''' Any other character is appended.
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
    Private Sub ausblenden()

    End Sub

    ''' <summary>
    ''' Focusing EG first takes focus from the field being edited, so its Leave and LostFocus
    ''' handlers run before saving.
    ''' </summary>
    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click
        Call EG.Focus()
        Call speichern()
    End Sub


    Private Sub SpeichernUnterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        Call EG.Focus()
        Call speichern()
    End Sub

    Private Sub SpeichernUnterToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem1.Click
        ' The only path that always asks for a new file name.
        Call speichernunter()
    End Sub

    ''' <summary>
    ''' Resets every input to its default: both dates to today, amounts and useful life to 0, both
    ''' combos to their first entry, all grid cells to empty and white, and the status cleared. It
    ''' leaves dateiname and EG alone; neuerFall resets those.
    ''' </summary>
    Private Sub neu()
        Try
            Me.Text = toolname & Programmname
            AD.Value = Today
            Anschaff.Value = Today
            Vorst_Gesamt.Value = 0
            Vorst_abgezogen.Value = 0
            Combo1.SelectedIndex = 0
            ND.Value = 0
            Combo2.SelectedIndex = 0
            QE.Text = ""
            For i = 1 To fg.Rows.Count - 1
                For j = 1 To fg.Cols.Count - 1
                    fg.Item(i, j) = ""
                Next
            Next
            Me.fg.Select(0, 0, 0, 0)
            Dim myCrange As C1.Win.C1FlexGrid.CellRange = Me.fg.GetCellRange(1, 1, fg.Rows.Count - 1, 3)
            myCrange.Style = Me.fg.Styles("White")
            TTs.Text = ""
            TTs.BackColor = Color.Empty
            GroupBox1.Focus()
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Starts a blank case: forgets the file name, empties EG and clears the dirty flag before neu
    ''' resets the controls.
    ''' </summary>
    Private Sub neuerFall()
        Try
            dateiname = ""
            OpenFileDialog1.FileName = ""
            Me.EG.Clear()
            datenänderung = False
            Call ausblenden()
            Call neu()
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub
    Private Sub ToolStripButtonNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonNeu.Click
        Call neuerFall()
    End Sub

    Private Sub NeuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuToolStripMenuItem.Click
        Call neuerFall()
    End Sub
    ''' <summary>
    ''' Reverse of Eingabedaten. Loads EG from the chosen file, then copies rows 1 to 8 into the
    ''' header controls and rows from 9 on back into fg. öffnenstart is raised during the copy and
    ''' lowered after it, including in the error path.
    ''' </summary>
    Private Sub öffnen()
        Try
            Me.Cursor = Cursors.WaitCursor
            OpenFileDialog1.Filter = "(*.USK)|*.USK"
            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
                öffnenstart = True
                Me.EG.LoadGrid(OpenFileDialog1.FileName, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                dateiname = OpenFileDialog1.FileName
                Me.Text = toolname & Programmname & "     " & dateiname
                TTs.Text = dateiname
                AD.Value = EG.Item(1, 2)
                Vorst_Gesamt.Value = EG.Item(2, 2)
                Vorst_abgezogen.Value = EG.Item(3, 2)
                ' Combo indices come back as text. An empty cell keeps the current selection, and
                ' a value that is not a number from 0 to 255 throws into the catch below.
                If EG.Item(4, 2) <> "" Then Combo1.SelectedIndex = CByte(EG.Item(4, 2))
                ND.Value = EG.Item(5, 2)
                If EG.Item(6, 2) <> "" Then Combo2.SelectedIndex = CByte(EG.Item(6, 2))
                If EG.Item(7, 2) <> "" Then QE.Text = EG.Item(7, 2)
                Anschaff.Value = EG.Item(8, 2)
                ' Same offset as in Eingabedaten: EG row i + 8 goes to fg row i.
                j = 8
                For i = 1 To fg.Rows.Count - 1
                    fg.Item(i, 1) = EG.Item(i + j, 1)
                    fg.Item(i, 2) = EG.Item(i + j, 2)
                    fg.Item(i, 3) = EG.Item(i + j, 3)
                Next
                öffnenstart = False
                ' A freshly loaded file counts as unchanged.
                datenänderung = False
                Call ausblenden()
                Me.KeyPreview = True
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            öffnenstart = False
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub
    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        öffnen()
    End Sub

    ''' <summary>
    ''' First validator: checks the header fields in a fixed order. The first failure colours the
    ''' status bar, shows its message, focuses the field, clears datenok and returns. For example, a
    ''' total of 1000 with 1200 deducted stops at the deducted-versus-total check.
    ''' </summary>
    Private Sub datcheck2()
        Try
            datenok = True
            If AD.Text = "" Then
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Datum der erstmaligen Verwendung des Wirtschaftsgutes"
                AD.Focus() : datenok = False : Exit Sub
            End If
            If Anschaff.Text = "" Then
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Anschaffungsdatum"
                Anschaff.Focus() : datenok = False : Exit Sub
            End If
            ' The literal is converted with the current culture, as is the control value.
            If CDate(Anschaff.Value) < CDate("01.01.2002") Then
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Datum der Anschaffung des Wirtschaftsgutes muss nach dem 31.12.2001 liegen."
                Anschaff.Focus() : datenok = False : Exit Sub
            End If
            If Vorst_Gesamt.Text = "" Then
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Insgesamt angefallene Vorsteuer bei Anschaffung angeben !"
                Vorst_Gesamt.Focus() : datenok = False : Exit Sub
            End If
            If Vorst_abgezogen.Text = "" Then
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Vorsteuer, die bei Anschaffung geltend gemacht wurde, bitte angeben"
                Vorst_abgezogen.Focus() : datenok = False : Exit Sub
            End If
            If Vorst_abgezogen.Value > Vorst_Gesamt.Value Then
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Die geltend gemachte Vorsteuer ist größer als die Gesamtvorsteuer !"
                Vorst_abgezogen.Focus() : datenok = False : Exit Sub
            End If
            If ND.Value < 1 Then
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Geben Sie eine Nutzungsdauer > 0 Monate ein."
                ND.Focus() : datenok = False : Exit Sub
            End If

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Third validator: checks the order of events. Acquisition must not come after first use, and
    ''' the change in row 1 must not come before first use. No two changes may fall in the same
    ''' month, and nothing dated may follow a disposal. On failure the offending cell is marked red
    ''' and focused.
    ''' </summary>
    Private Sub datcheck3()
        Try
            datenok = True
            If CDate(Anschaff.Value) > CDate(AD.Value) Then
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Es kann keine erstmalige Nutzung geben, die vor dem Anschaffungsdatum liegt."
                AD.Focus() : datenok = False : Exit Sub
            End If
            Dim mycrange As C1.Win.C1FlexGrid.CellRange
            Dim Datum1 As Date
            Dim Datum2 As Date
            ' Only row 1 is compared with the first-use date, so this relies on the row order
            ' sortiergrid left behind in datcheck, which runs before this.
            If IsDate(fg.Item(1, 1)) Then
                Datum1 = AD.Value
                Datum2 = fg.Item(1, 1)
                If Datum2 < Datum1 Then
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Es kann keine Nutzungsänderungen vor der erstmaligen Verwendung geben !"
                    fg.Focus() : fg.Row = 1
                    mycrange = Me.fg.GetCellRange(1, 1, 1, 1)
                    mycrange.Style = Me.fg.Styles("red")
                    datenok = False : Exit Sub
                End If
            End If
            ' Compares every pair of dated rows. Dates in March and later March of the same year
            ' fail on the later row, whatever the days.
            For i = 1 To fg.Rows.Count - 1
                If IsDate(fg.Item(i, 1)) Then
                    For j = i + 1 To fg.Rows.Count - 1
                        If IsDate(fg.Item(j, 1)) Then
                            If Month(fg.Item(i, 1)) = Month(fg.Item(j, 1)) And Year(fg.Item(i, 1)) = Year(fg.Item(j, 1)) Then
                                TTs.BackColor = Color.FromArgb(255, 160, 122)
                                TTs.Text = "Sie dürfen pro Monat nur eine Nutzungsänderung eingeben !"
                                fg.Focus() : fg.Row = j
                                mycrange = Me.fg.GetCellRange(j, 1, j, 1)
                                mycrange.Style = Me.fg.Styles("red")
                                datenok = False : Exit Sub
                            End If
                        End If
                    Next
                End If
            Next
            ' Once any row holds one of the three disposal kinds, every following row with a date
            ' fails. For example, a disposal in row 2 and a dated row 3 marks row 3.
            For i = 1 To fg.Rows.Count - 1
                If (fg.Item(i, 2) = "Veräußerung/Entnahme ohne USt") Or (fg.Item(i, 2) = "Veräußerung/Entnahme USt-pflichtig") Or _
                (fg.Item(i, 2) = "Veräußerung/Entnahme teilweise USt-pflichtig") Then
                    For j = i + 1 To fg.Rows.Count - 1
                        If IsDate(fg.Item(j, 1)) Then
                            TTs.BackColor = Color.FromArgb(255, 160, 122)
                            TTs.Text = "Nach einer Veräußerung/Entnahme kann es keine weiteren Vorgänge mehr geben !"
                            fg.Focus() : fg.Row = j
                            mycrange = Me.fg.GetCellRange(j, 1, j, 1)
                            mycrange.Style = Me.fg.Styles("red")
                            datenok = False : Exit Sub
                        End If
                    Next
                End If
            Next

            ' All checks passed, so red marks from earlier runs are cleared.
            mycrange = Me.fg.GetCellRange(1, 1, fg.Rows.Count - 1, 3)
            mycrange.Style = Me.fg.Styles("White")
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try


    End Sub
    ''' <summary>
    ''' Second validator: sorts fg by column 1, then requires every row to be either fully empty or
    ''' fully filled. a counts empty cells: 0 means complete, 3 means unused, and 1 or 2 means
    ''' incomplete. A row with date and kind but no percentage gives a = 1, so the row is marked red
    ''' and checking stops.
    ''' </summary>
    Private Sub datcheck()
        Try
            datenok = True
            Dim a As Object = 0
            Call sortiergrid(fg, 1)
            For Me.i = 1 To fg.Rows.Count - 1
                a = 0
                If fg.Item(i, 1) = "" Then a = a + 1
                If fg.Item(i, 2) = "" Then a = a + 1
                If fg.Item(i, 3) = "" Then a = a + 1
                If a = 3 Then
                    Dim myCrange As C1.Win.C1FlexGrid.CellRange = Me.fg.GetCellRange(1, 1, fg.Rows.Count - 1, 3)
                    myCrange.Style = Me.fg.Styles("White")
                ElseIf a < 3 And a > 0 Then
                    fg.Focus() : fg.Row = i
                    datenok = False
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Unvollständige Daten !"
                    Dim myCrange As C1.Win.C1FlexGrid.CellRange = Me.fg.GetCellRange(i, 1, i, 3)
                    myCrange.Style = Me.fg.Styles("red") : Exit Sub
                End If
            Next i
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub



    ''' <summary>
    ''' Runs datcheck2, datcheck and datcheck3 in that order; datcheck3 relies on the sort done in
    ''' datcheck. Each is followed by a datenok test. In the test version both tax amounts are
    ''' overwritten before the calculation. Ust_Korrekturen receives fg and the header values and
    ''' writes into fgL.
    ''' </summary>
    Private Sub Berechnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Berechnen.Click
        Try
            ' Takes focus off the field being edited so its Leave handlers run. Select then moves
            ' the grid selection to the corner cell before validation reads the cells.
            Call EG.Focus()
            Call Me.fg.Select(0, 0, 0, 0)
            Call datcheck2()
            If datenok = False Then Exit Sub
            Call datcheck()
            If datenok = False Then Exit Sub
            Call datcheck3()
            If datenok = False Then Exit Sub
            If Vollversion = False Then
                Vorst_Gesamt.Value = 12000
                Vorst_abgezogen.Value = 12000
                prompt = "In der Testversion werden einige Eingabefelder überschrieben:" & vbCr & "Vorsteuer Gesamt = 12.000 €" & vbCr & "Vorsteuer abgezogen: 12.000 €"
                reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")
            End If
            Dim mycrange As C1.Win.C1FlexGrid.CellRange = Me.fg.GetCellRange(1, 1, fg.Rows.Count - 1, 3)
            mycrange.Style = Me.fg.Styles("White")
            TTs.BackColor = Color.Empty
            TTs.Text = ""
            Call Ust_Korrekturen(fg, Anschaff.Value, AD.Value, Vorst_Gesamt.Value, Vorst_abgezogen.Value, ND.Value, Combo1.SelectedIndex, Combo2.SelectedIndex, fgL)
            ' Shows results only if ergebnis_existiert is set.
            Call Ergebnisbildschirm()
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Shared references to the control handled last; each handler reassigns them from sender.
    ''' </summary>
    Private tb As TextBoxBase
    Private tk As ComboBox
    ''' <summary>
    ''' Values captured on focus and compared on leave to decide whether the user changed something.
    ''' </summary>
    Dim wertalt, comboindexalt, checkindexalt As Object
    ''' <summary>
    ''' An empty field becomes 0. The old and new text are compared as numbers, so "5" and "05"
    ''' count as unchanged. Conversion errors go to the status bar, not to a message box.
    ''' </summary>
    Private Sub TextBox_Leave_Zahl(ByVal sender As Object, ByVal e As System.EventArgs) Handles Vorst_abgezogen.Leave, Vorst_Gesamt.Leave, ND.Leave
        Try
            tb = CType(sender, TextBox)
            If tb.Text = "" Then tb.Text = 0
            If CDbl(wertalt) <> CDbl(tb.Text) Then
                datenänderung = True
                Call ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Same test on LostFocus. If both events report a change, the flag is simply set twice.
    ''' </summary>
    Private Sub TextBox_lostfocus_Zahl(ByVal sender As Object, ByVal e As System.EventArgs) Handles Vorst_abgezogen.LostFocus, Vorst_Gesamt.LostFocus, ND.LostFocus
        Try
            tb = CType(sender, TextBox)
            If tb.Text = "" Then tb.Text = 0
            If CDbl(wertalt) <> CDbl(tb.Text) Then
                datenänderung = True
                Call ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' wertalt can be shared by all these fields because only one of them has focus at a time.
    ''' </summary>
    Private Sub TextBox_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Vorst_abgezogen.GotFocus, Vorst_Gesamt.GotFocus, ND.GotFocus, AD.GotFocus, Anschaff.GotFocus, QE.GotFocus
        tb = CType(sender, TextBoxBase)
        wertalt = tb.Text
    End Sub


    ''' <summary>
    ''' Compares as text, so any edit to the dates or QE, even a formatting one, marks the data as
    ''' changed.
    ''' </summary>
    Private Sub TextBox_Leave_Datum(ByVal sender As Object, ByVal e As System.EventArgs) Handles AD.Leave, Anschaff.Leave, QE.Leave
        Try
            tb = CType(sender, TextBoxBase)
            If wertalt <> tb.Text Then
                datenänderung = True
                Call ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Runs only for AD, after turning an empty field into "0" before comparing.
    ''' </summary>
    Private Sub TextBox_lostfocus_Datum(ByVal sender As Object, ByVal e As System.EventArgs) Handles AD.LostFocus
        Try
            tb = CType(sender, TextBox)
            If tb.Text = "" Then tb.Text = 0
            If wertalt <> tb.Text Then
                datenänderung = True
                Call ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Stores the selected index on focus for combo_leave.
    ''' </summary>
    Private Sub combo_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo1.GotFocus, Combo2.GotFocus
        tk = CType(sender, ComboBox)
        comboindexalt = tk.SelectedIndex
    End Sub
    ''' <summary>
    ''' Marks the data changed only when the selection differs from the one at focus time.
    ''' </summary>
    Private Sub combo_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo1.Leave, Combo2.Leave
        Try
            tk = CType(sender, ComboBox)
            If tk.SelectedIndex <> comboindexalt Then

                datenänderung = True
                Call ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Shows the deducted share of the total as a percentage; for example, 800 of 1000 gives "80
    ''' %". With a total of 0 the label stays empty instead of dividing by zero, and any conversion
    ''' error also empties it.
    ''' </summary>
    Private Sub Vorst_abgezogen_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Vorst_abgezogen.ValueChanged, Vorst_abgezogen.TextChanged
        Try
            If Vorst_Gesamt.Value > 0 Then
                Dim NDProzent As Double = 100 * Vorst_abgezogen.Value / Vorst_Gesamt.Value
                Call runden(NDProzent, 2)
                NDProz.Text = CStr(NDProzent) & " %"

            Else
                NDProz.Text = ""
            End If
        Catch ex As Exception
            NDProz.Text = ""
        End Try


    End Sub

    ''' <summary>
    ''' Opens the result window modally with fgL and fg, then disposes it.
    ''' </summary>
    Private Sub Ergebnisbildschirm()
        Try
            If ergebnis_existiert Then
                Dim form As New Ergebnissform1
                Me.Cursor = Cursors.WaitCursor
                form.Erganzeigen(fgL, fg)
                form.ShowDialog()
                form.Dispose()
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' End terminates at once without raising FormClosing, so no second prompt appears. After Yes
    ''' the program saves and stays open. Cancel keeps the program open.
    ''' </summary>
    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Dim mmb As Microsoft.VisualBasic.MsgBoxResult
        Try
            If datenänderung Then
                mmb = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & vbCr & _
                "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & vbCr & vbCr & "Möchten Sie nun speichern ?", MsgBoxStyle.YesNoCancel, "Speichern")
                If mmb = MsgBoxResult.Cancel Then
                    Exit Sub
                ElseIf mmb = MsgBoxResult.No Then
                    End
                ElseIf mmb = MsgBoxResult.Yes Then
                    Call speichern()
                End If
            Else
                End
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Works on the focused control through SendKeys: End then Backspace removes its last
    ''' character.
    ''' </summary>
    Private Sub RückgängigToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RückgängigToolStripMenuItem.Click
        Send("{end}")
        Send("{Backspace}")
    End Sub

    ''' <summary>
    ''' Selects from Home to Shift+End, then cuts the selection.
    ''' </summary>
    Private Sub AusschneidenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AusschneidenToolStripMenuItem.Click
        Send("{home}")
        Send("+({end})")
        Send("^(X)")
    End Sub

    ''' <summary>
    ''' Selects the whole line first, so the clipboard text replaces the field's content.
    ''' </summary>
    Private Sub EinfügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EinfügenToolStripMenuItem.Click
        Send("{home}")
        Send("+({end})")
        Send("^(V)")
    End Sub

    ''' <summary>
    ''' Waits while F1 is sent to this form, so the HelpProvider set up in Form1_Load handles it.
    ''' </summary>
    Private Sub HilfeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HilfeToolStripMenuItem.Click
        My.Computer.Keyboard.SendKeys("{F1}", True)

    End Sub

    ''' <summary>
    ''' Prints the monthly table of the last calculation with a preview, in landscape like the
    ''' derivation view of the results window.
    ''' </summary>
    Private Sub DruckenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DruckenToolStripMenuItem.Click
        Try
            If ergebnis_existiert Then
                docname = toolname
                ' The footer holds Fußtext, the current file name and today's date in the short
                ' format "d", on separate lines.
                Fußzeile = Fußtext & vbLf & dateiname & vbLf & Format(Date.Now, "d")
                Dim frm As Form = fgL.PrintParameters.PrintPreviewDialog
                frm.Text = toolname
                fgL.Select(0, 0, 0, 0)
                fgL.PrintParameters.HeaderFont = New Font("Tahoma", 12, FontStyle.Bold)
                fgL.PrintParameters.PrintDocument.DefaultPageSettings.Landscape = True
                Kopfzeile = docname
                ' The same text serves as the document name and the page header.
                fgL.PrintGrid(Kopfzeile, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub KopierenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KopierenToolStripMenuItem.Click
        ' Selects the whole line, then copies it.
        Send("{home}")
        Send("+({end})")
        Send("^(C)")
    End Sub
End Class
