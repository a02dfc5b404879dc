' Validates the form's input fields before a calculation, shows or hides the result and export
' controls, prints the grid chosen in Combo5 with a header and footer built from settings grid
' fgVW, and filters and checks entries in grid fgV. The shared flag datok is set False when
' datencheck or fgV_Zeilenscheck starts and True only when every one of its checks passes, so
' callers read it after the call. The shared string inhalt holds the text typed into the current
' fgV cell; the key filter uses it and it is cleared whenever a cell or the grid is left. When fgV
' loses focus it is sorted first and its rows are checked afterwards.
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports System.Drawing.Printing
Imports C1.C1Pdf

Partial Public Class Rente_Entnahmedauer
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs the checks in a fixed order and stops at the first failure: it switches to the first
    ''' tab, writes the message to TTs, colours TTs and the field, focuses the field and exits with
    ''' datok still False. Each check that passes clears the colour of its field, so marks left by
    ''' an earlier run disappear.
    ''' </summary>
    Private Sub datencheck()
        Try
            datok = False
            ' Empty fields are set to 0 first, so the Value comparisons below always compare
            ' numbers.
            If Anfvermögen.Text = "" Then Anfvermögen.Value = 0
            If Betrag.Text = "" Then Betrag.Value = 0
            If Anzahl.Text = "" Then Anzahl.Value = 0
            If Delta.Text = "" Then Delta.Value = 0
            If Delta2.Text = "" Then Delta2.Value = 0
            If DynAnz.Text = "" Then DynAnz.Value = 0
            If Maxsparrate.Text = "" Then Maxsparrate.Value = 0
            If Minsparrate.Text = "" Then Minsparrate.Value = 0
            If Zins.Text = "" Then Zins.Value = 0


            ' With no starting capital, the start date is set to the first payment date, so the
            ' date check below cannot fail.
            If Anfvermögen.Value = 0 Then Anfdatum.Value = ratdatum1.Value

            ' Only a strictly earlier first payment date fails; equal dates pass.
            If ratdatum1.Value < Anfdatum.Value Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Das Datum der 1. Sparrate muss nach dem Datum für das Anfangsvermögen liegen."
                ratdatum1.BackColor = Color.FromArgb(255, 160, 122)
                ratdatum1.Focus()
                Exit Sub
            Else
                ratdatum1.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
            End If

            ' Example: capital 10000 and first payment 12000 fail, while 12000 and 12000 pass. Any
            ' positive payment with capital 0 also fails here.
            If Anfvermögen.Value < Betrag.Value Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Das Anfangsvermögen muss mindestens so groß sein wie die erste Rentenzahlung."
                Anfvermögen.BackColor = Color.FromArgb(255, 160, 122)
                Anfvermögen.Focus()
                Exit Sub
            Else
                Anfvermögen.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
            End If

            ' The payment interval only has to be positive when check2 is ticked.
            If (Anzahl.Value = 0) And check2.Checked Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Sie haben Dynamisierung gewählt. Die Anzahl der Zahlungen, nach denen eine Anpassung der Sparrate erfolgt muss gößer 0 sein."
                Anzahl.BackColor = Color.FromArgb(255, 160, 122)
                Anzahl.Focus()
                Exit Sub
            Else
                Anzahl.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
            End If

            ' The limit on steps only matters when check2 and check3 are both ticked.
            If check2.Checked And check3.Checked And DynAnz.Value = 0 Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Sie haben Dynamisierung gewählt und Begrenzung der Dynamisierungsstufen. Die Anzahl der Dynamisierungsstufen muss größer 0 sein."
                DynAnz.BackColor = Color.FromArgb(255, 160, 122)
                DynAnz.Focus()
                Exit Sub
            Else
                DynAnz.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
            End If


            ' The maximum must be strictly greater than the payment: with Betrag 500, a maximum of
            ' 500 fails and 501 passes.
            If (check4.Checked And check2.Checked) And Maxsparrate.Value <= Betrag.Value Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Der maximale Sparbetrag muss größer sein als der Anfangssparbetrag"
                Maxsparrate.BackColor = Color.FromArgb(255, 160, 122)
                Maxsparrate.Focus()
                Exit Sub
            Else
                Maxsparrate.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
            End If

            ' The same rule in reverse: with Betrag 500, a minimum of 500 fails and 499 passes.
            If (check5.Checked And check2.Checked) And Minsparrate.Value >= Betrag.Value Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Der minimale Sparbetrag muss kleiner sein als der Anfangssparbetrag"
                Minsparrate.BackColor = Color.FromArgb(255, 160, 122)
                Minsparrate.Focus()
                Exit Sub
            Else
                Minsparrate.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
            End If

            ' Reached only after every check above has passed, so the status text is cleared as
            ' well.
            datok = True
            TTs.BackColor = Color.Empty
            TTs.Text = ""
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the result box and disables print, PDF and Excel export; einblenden sets the same five
    ''' members back, so export is offered exactly while results are shown.
    ''' </summary>
    Private Sub Ausblenden()
        Try
            ErgBox.Visible = False
            p.Enabled = False
            DruckenToolStripMenuItem.Enabled = False
            PDF_Export.Enabled = False
            ToolStripExcel.Enabled = False
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub einblenden()
        Try
            ErgBox.Visible = True
            p.Enabled = True
            DruckenToolStripMenuItem.Enabled = True
            PDF_Export.Enabled = True
            ToolStripExcel.Enabled = True
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

#Region "Bearbeitungsmenü"

    Private Sub RückgängigToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RückgängigToolStripMenuItem.Click
        ' Undoes the last edit of the focused field. Ctrl+Z is not sent, as it is this item's own
        ' shortcut and would only call this handler again.
        If TypeOf ActiveControl Is TextBoxBase Then CType(ActiveControl, TextBoxBase).Undo()
    End Sub

    ''' <summary>
    ''' Home followed by Shift+End selects the focused field's whole line, so the cut acts on the
    ''' full content rather than on the user's selection.
    ''' </summary>
    Private Sub AusschneidenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AusschneidenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(X)")
    End Sub

    ''' <summary>
    ''' Same selection as for cut, followed by Ctrl+C.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(C)")
    End Sub

    ''' <summary>
    ''' Because the whole line is selected first, the pasted text replaces the entire content of the
    ''' field.
    ''' </summary>
    Private Sub EinfügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EinfügenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(V)")
    End Sub

#End Region

    Private Sub HilfeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HilfeToolStripMenuItem.Click
        ' Sends F1 to the focused control and waits for the key to be processed, so the control's
        ' own help handling takes over.
        My.Computer.Keyboard.SendKeys("{F1}", True)
    End Sub

    Private Sub p_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles p.Click
        drucken()
    End Sub

    Private Sub DruckenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DruckenToolStripMenuItem.Click
        drucken()
    End Sub

    ''' <summary>
    ''' Builds the footer and the header from column 1 of fgVW, where each part is added only if its
    ''' setting cell is not empty. It then prints the grid chosen in Combo5 through a preview
    ''' dialog.
    ''' </summary>
    Private Sub drucken()
        Try
            docname = "Entnahmedauer einer Zeitrente" + Programmname + "     " + Dateiname
            Fußzeile = ""
            ' Chr(10) starts a new line in the header or footer text.
            If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = Fußzeile + Chr(10) + docname
            If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + Chr(10) + fgVW(2, 1)
            ' This part is joined with " - " onto the current line instead of starting a new one.
            If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + " - " + fgVW(11, 1)
            If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + Chr(10) + fgVW(16, 1)
            ' The two tabs push the page text away from the date; {0} and {1} are left for the
            ' grid's print routine to fill with the page values.
            Fußzeile = Fußzeile + Chr(10) + Fußtext + Chr(10) + Format(DateTime.Now(), "d") + Chr(9) + Chr(9) + "Seite {0} / {1}"

            Extra_Headline = ""
            ' When the setting is "1", a dialog asks for an extra headline; if the input is empty,
            ' no extra headline is used.
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If

            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then Kopfzeile = Extra_Headline
            If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(10) + fgVW(2, 1)
            If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(10) + docname
            If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(10) + fgVW(18, 1)
            If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(10) + fgVW(19, 1)
            ' The final line break separates the header from the grid.
            Kopfzeile = Kopfzeile + Chr(10)

            ' Index 0 prints fg in portrait and 1 or 2 in landscape; 3 prints fgEffzins and 4
            ' prints fgG, both in portrait. Any other index prints nothing.
            Select Case Combo5.SelectedIndex
                Case 0 To 2
                    With fg.PrintParameters.PrintPreviewDialog
                        .Text = "Entnahmedauer einer Zeitrente" + Programmname + "     " + Dateiname
                        .StartPosition = FormStartPosition.Manual
                        .WindowState = FormWindowState.Maximized
                    End With
                    With fg.PrintParameters.PrintDocument.DefaultPageSettings
                        ' Margins are given in hundredths of an inch; the 1.8 inch bottom margin
                        ' leaves room for the multi-line footer.
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        If Combo5.SelectedIndex <> 0 Then .Landscape = True Else .Landscape = False
                    End With
                    ' Resets the selection to the top-left cell before printing.
                    fg.Select(0, 0, 0, 0)
                    fg.PrintParameters.HeaderFont = New Font("Tahoma", 10)
                    fg.PrintGrid("Entnahmedauer einer Zeitrente" + Programmname + "     " + Dateiname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)

                Case 3
                    With fgEffzins.PrintParameters.PrintPreviewDialog
                        .Text = "Entnahmedauer einer Zeitrente" + Programmname + "     " + Dateiname
                        .StartPosition = FormStartPosition.Manual
                        .WindowState = FormWindowState.Maximized
                    End With
                    With fgEffzins.PrintParameters.PrintDocument.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        .Landscape = False
                    End With
                    fgEffzins.Select(0, 0, 0, 0)
                    fgEffzins.PrintParameters.HeaderFont = New Font("Tahoma", 10)
                    fgEffzins.PrintGrid("Entnahmedauer einer Zeitrente" + Programmname + "     " + Dateiname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)

                Case 4
                    With fgG.PrintParameters.PrintPreviewDialog
                        .Text = "Entnahmedauer einer Zeitrente" + Programmname + "     " + Dateiname
                        .StartPosition = FormStartPosition.Manual
                        .WindowState = FormWindowState.Maximized
                    End With
                    With fgG.PrintParameters.PrintDocument.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        .Landscape = False
                    End With
                    fgG.Select(0, 0, 0, 0)
                    fgG.PrintParameters.HeaderFont = New Font("Tahoma", 10)
                    fgG.PrintGrid("Entnahmedauer einer Zeitrente" + Programmname + "     " + Dateiname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
            End Select
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

#Region "Datenerfassung fgV"

    Public Sub fgV_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgV.KeyDown
        Try
            ' Delete clears columns 1 to 5 of the current row, gives the whole row the "white"
            ' style, sorts the grid on column 1 and marks the data as changed.
            If e.KeyCode = Keys.Delete Then
                For i = 1 To 5
                    fgV(fgV.Row, i) = ""
                Next i
                Dim field As C1.Win.C1FlexGrid.CellRange = fgV.GetCellRange(fgV.Row, 1, fgV.Row, fgV.Cols.Count - 1)
                field.Style = fgV.Styles("white")
                sortiergrid(fgV, 1)
                datenänderung = True
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Filters keys while a cell is edited. Column 1 accepts digits, "." and the codes 127 and 8;
    ''' columns 2, 4 and 5 accept digits, "," and the same codes, and other columns are not
    ''' filtered. Accepted keys mark the data as changed and are passed with inhalt to zahl.
    ''' </summary>
    Public Sub fgV_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgV.KeyPressEdit
        Dim k As Integer
        Dim laenge As Integer
        Dim schl As Object

        Try
            schl = Asc(e.KeyChar)

            If e.Col = 1 Then
                If e.KeyChar = "." Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or _
                    e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or e.KeyChar = ChrW(127) Or e.KeyChar = ChrW(8) Then
                Else
                    e.Handled = True : e.KeyChar = ChrW(0) : Exit Sub
                End If
            ElseIf e.Col = 2 Or e.Col = 4 Or e.Col = 5 Then
                If Not (e.KeyChar = "," Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or
                        e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or e.KeyChar = ChrW(127) Or e.KeyChar = ChrW(8)) Then
                    e.Handled = True : Exit Sub
                ElseIf e.KeyChar = "," Then
                    ' A comma is refused as the first character or when inhalt already holds one:
                    ' with inhalt "" or "12,5" it is rejected, with "12" it is accepted.
                    If Len(inhalt) = 0 Then
                        e.Handled = True : e.KeyChar = ChrW(0) : Exit Sub
                    Else
                        laenge = Len(inhalt)
                        For k = 0 To Len(inhalt) - 1
                            If inhalt.Substring(k, 1) = "," Then
                                e.Handled = True : e.KeyChar = ChrW(0) : Exit Sub
                            End If
                        Next k
                    End If
                End If
            End If

            datenänderung = True
            Call zahl(inhalt, e.KeyChar)

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message

        End Try
    End Sub

    ''' <summary>
    ''' Clearing inhalt here makes the comma check start fresh in each cell.
    ''' </summary>
    Private Sub fgV_cellleave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgV.LeaveCell
        inhalt = ""
    End Sub

    ''' <summary>
    ''' KeyPreview is turned off while fgV has focus and back on when it leaves, so form-level key
    ''' handling does not intercept grid edits.
    ''' </summary>
    Private Sub fgV_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgV.LostFocus
        Try
            Me.KeyPreview = True
            inhalt = ""
            ' Rows are sorted on column 1 before they are checked, so a red mark lands on the
            ' row's final position.
            sortiergrid_Zahl(fgV, 1)
            fgV_Zeilenscheck()
            ' The third tab shows image 0 when the first row has a value in column 1; index -1
            ' removes the image.
            If Len(fgV(1, 1)) > 0 Then
                TabA.TabPages(2).ImageIndex = 0
            Else
                TabA.TabPages(2).ImageIndex = -1
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub fgV_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgV.GotFocus
        Me.KeyPreview = False
    End Sub


    ''' <summary>
    ''' Counts the filled cells of each row. Column 1 counts only if its text is exactly 4
    ''' characters long; any other column counts if it is not empty.
    ''' </summary>
    Private Sub fgV_Zeilenscheck()
        Try
            datok = False
            For i = 1 To fgV.Rows.Count - 1
                hi3 = 0
                For j = 1 To fgV.Cols.Count - 1
                    If j > 1 Then
                        If Len(fgV(i, j)) > 0 Then hi3 = hi3 + 1
                    Else
                        If Len(fgV(i, j)) = 4 Then
                            hi3 = hi3 + 1
                        End If
                    End If
                Next j
                ' A row passes if it is fully empty (0) or has 5 counted cells. Example: "2020"
                ' plus four filled cells gives 5, but "202" plus the same four gives 4, so the row
                ' turns red. Checking stops at the first such row, which is marked and focused
                ' with datok False.
                If hi3 = 0 Or hi3 = 5 Then
                    Dim field As C1.Win.C1FlexGrid.CellRange = fgV.GetCellRange(i, 1, i, fgV.Cols.Count - 1)
                    field.Style = fgzins.Styles("White")
                    TTs.Text = "" : TTs.BackColor = Color.Empty
                Else
                    TabA.SelectedIndex = 2
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Mindestens eine Zeile enthält unvollständige Eingaben"

                    Dim field As C1.Win.C1FlexGrid.CellRange = fgV.GetCellRange(i, 1, i, fgV.Cols.Count - 1)
                    field.Style = fgzins.Styles("red")
                    TabA.SelectedIndex = 2

                    fgV.Focus()

                    datok = False : Exit Sub
                End If
            Next i
            ' Set only when every row has passed.
            datok = True

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

#End Region

End Class
