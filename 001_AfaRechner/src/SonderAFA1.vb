' Maintains a list of special depreciation types kept as a comma-separated text file at
' SAFA_Speicherort and shown in fgSAFA, where only the name column is visible. The form has two
' panels and shows one at a time by moving the other off-screen to y=3000: GroupBox2 holds the
' list and GroupBox1 the edit fields. Clicking a row loads it for editing with Speicherart=2, and
' the New button clears the fields with Speicherart=1. Save runs datcheck, then writes the fields
' either into a free or appended row or back into aktiveZeile, and rewrites the whole file. Grid
' columns are 1 name, 2 valid from, 3 valid until, 4 MaxSatz, 5 BegJahre, 6 VerbleibJahre, 7 Memo,
' 8 lock flag, 9 Memo2.
Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid

Public Class SonderAFA1
    ''' <summary>
    ''' Shared loop and row counter at class level, so klicken, speichernNeu and the delete handler
    ''' all overwrite it.
    ''' </summary>
    Dim i As Integer
    Dim zeile As Integer
    ''' <summary>
    ''' 1 means the edit panel was opened by New, 2 means it was opened by clicking a row; Save
    ''' picks speichernNeu or speichernBearbeiten from this value.
    ''' </summary>
    Dim Speicherart As Integer
    ''' <summary>
    ''' Row captured in klicken and later written back by speichernBearbeiten, so the grid rows must
    ''' not shift between opening and saving.
    ''' </summary>
    Dim aktiveZeile As Integer
    Dim neueZeile As Boolean
    ''' <summary>
    ''' Result of the last datcheck call; Save aborts when it is False.
    ''' </summary>
    Dim datenok As Boolean

    Dim tb As TextBox
    Dim tbtime As TextBox

    Private Sub SonderAFA1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' KeyPreview lets the form's KeyDown handler see Enter before the focused control does.
        Me.KeyPreview = True
        GroupBox1.Location = New Point(12, 3000)
        GroupBox2.Location = New Point(12, 30)
        ToolStripButtonNeu.Visible = True
        ToolStripButtonVerwerfen.Visible = False
        ToolStripButtonSpeichern.Visible = False
        ToolTip1.SetToolTip(fgSAFA, "Bearbeiten:" & vbCr & "Klicken Sie in der Tabelle auf die zu bearbeitende Afa-Art.")
        Try
            ' If loading throws, for example because the file is absent, the Catch only sets the
            ' width and the grid keeps its designer layout.
            fgSAFA.LoadGrid(SAFA_Speicherort, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            ' Hides every column, then shows only the name column with a fixed header.
            For i = 0 To fgSAFA.Cols.Count - 1
                fgSAFA.Cols(i).Width = 0
            Next
            fgSAFA.Cols(1).Width = 250
            fgSAFA(0, 1) = "Sonder-Afa"
            fgSAFA.Width = 275
        Catch
            fgSAFA.Width = 275
        End Try
    End Sub

    Private Sub SonderAFA1_Keydown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter moves focus to the next control like Tab and is marked handled so the control does
        ' not process it too.
        If e.KeyCode = Keys.Enter Then
            ProcessTabKey(True)
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click
        datcheck()
        If datenok = False Then
            Exit Sub
        End If
        ' Moves focus off the current edit box before its value is copied into the grid.
        ToolStrip1.Focus()
        If Speicherart = 1 Then
            speichernNeu()
        Else
            speichernBearbeiten()
        End If
        GroupBox1.Location = New Point(12, 3000)
        GroupBox2.Location = New Point(12, 30)
        ToolStripButtonNeu.Visible = True
        ToolStripButtonLöschen.Visible = True
        ToolStripButtonVerwerfen.Visible = False
        ToolStripButtonSpeichern.Visible = False
    End Sub

    Private Sub speichernNeu()
        neueZeile = True
        ' Starts at 1 to skip the header row and reuses the first row whose name is empty. With
        ' rows 0 to 3 and row 2 blank, zeile becomes 2; with no blank row, zeile becomes 4 and
        ' Rows.Count grows to 5.
        For i = 1 To fgSAFA.Rows.Count - 1
            If fgSAFA(i, 1) = "" Then
                zeile = i
                neueZeile = False
                Exit For
            End If
        Next

        If neueZeile = True Then
            zeile = fgSAFA.Rows.Count
            fgSAFA.Rows.Count = fgSAFA.Rows.Count + 1
        End If
        fgSAFA(zeile, 9) = Memo2.Text
        fgSAFA(zeile, 1) = Bezeichnung.Text
        fgSAFA(zeile, 2) = t1_Datum.Text
        fgSAFA(zeile, 3) = t2_Datum.Text
        fgSAFA(zeile, 4) = MaxSatz.Text
        fgSAFA(zeile, 5) = BegJahre.Text
        fgSAFA(zeile, 6) = VerbleibJahre.Text
        fgSAFA(zeile, 7) = Memo.Text
        ' "1" marks the type as locked: klicken then hides the checkbox and disables Save, and
        ' delete refuses the row.
        If Check1.Checked = True Then
            fgSAFA(zeile, 8) = "1"
        Else
            fgSAFA(zeile, 8) = ""
        End If
        ' The whole grid is written back, replacing the file contents.
        fgSAFA.SaveGrid(SAFA_Speicherort, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
        leeren()
    End Sub

    Private Sub speichernBearbeiten()
        ' Same column mapping as speichernNeu, but overwrites the row chosen in klicken.
        fgSAFA(aktiveZeile, 9) = Memo2.Text
        fgSAFA(aktiveZeile, 1) = Bezeichnung.Text
        fgSAFA(aktiveZeile, 2) = t1_Datum.Text
        fgSAFA(aktiveZeile, 3) = t2_Datum.Text
        fgSAFA(aktiveZeile, 4) = MaxSatz.Text
        fgSAFA(aktiveZeile, 5) = BegJahre.Text
        fgSAFA(aktiveZeile, 6) = VerbleibJahre.Text
        fgSAFA(aktiveZeile, 7) = Memo.Text
        If Check1.Checked = True Then
            fgSAFA(aktiveZeile, 8) = "1"
        Else
            fgSAFA(aktiveZeile, 8) = ""
        End If
        fgSAFA.SaveGrid(SAFA_Speicherort, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
        leeren()
    End Sub

    Private Sub fgSAfa_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgSAFA.DoubleClick
        klicken()
    End Sub

    ''' <summary>
    ''' Single and double click both open the row for editing.
    ''' </summary>
    Private Sub fgSAfa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgSAFA.Click
        klicken()
    End Sub

    Private Sub leeren()
        Bezeichnung.Text = ""
        ' Defaults to today and an open-ended end date, which satisfies the end-after-start rule
        ' in datcheck.
        t1_Datum.Text = Today
        t2_Datum.Text = "31.12.2999"
        MaxSatz.Text = ""
        ' "0" is the placeholder that datcheck rejects, so the user must enter the year counts.
        BegJahre.Text = "0"
        VerbleibJahre.Text = "0"
        Memo.Value = ""
        Memo2.Value = ""
        Check1.Checked = False
    End Sub

    Private Sub klicken()
        ' Rows with an empty name do nothing.
        If fgSAFA(fgSAFA.Row, 1) = "" Then
            Exit Sub
        End If
        GroupBox1.Location = New Point(12, 30)
        GroupBox2.Location = New Point(12, 3000)
        ToolStripButtonNeu.Visible = False
        ToolStripButtonLöschen.Visible = False
        ToolStripButtonSpeichern.Visible = True
        ToolStripButtonVerwerfen.Visible = True
        i = fgSAFA.Row
        aktiveZeile = fgSAFA.Row
        Bezeichnung.Text = fgSAFA(i, 1)
        t1_Datum.Text = fgSAFA(i, 2)
        t2_Datum.Text = fgSAFA(i, 3)
        MaxSatz.Text = fgSAFA(i, 4)
        BegJahre.Text = fgSAFA(i, 5)
        VerbleibJahre.Text = fgSAFA(i, 6)
        Memo.Value = fgSAFA(i, 7)
        Memo2.Value = fgSAFA(i, 9)
        ' Locked rows can be viewed but not saved, since Save is disabled and the lock checkbox
        ' hidden.
        If fgSAFA(i, 8) = "" Then
            Check1.Checked = False
            Check1.Visible = True
            ToolStripButtonSpeichern.Enabled = True
        Else
            Check1.Checked = True
            Check1.Visible = False
            ToolStripButtonSpeichern.Enabled = False
        End If
        Speicherart = 2
    End Sub

    Private Sub ToolStripButtonLöschen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonLöschen.Click
        ' Deletes the grid's current row, which is not necessarily aktiveZeile.
        zeile = fgSAFA.Row
        Dim spalte As Integer
        If fgSAFA(zeile, 8) = "1" Then
            MsgBox("Die Afa-Art ist gesperrt und kann daher nicht gelöscht werden.", , "löschen")
            Exit Sub
        End If
        Dim x As Object = MsgBox("Wollen Sie die Abschreibungsart wirklich löschen ?", MsgBoxStyle.YesNo, "löschen")
        If x = MsgBoxResult.No Then
            Exit Sub
        End If
        Try
            zeile = fgSAFA.Row
            ' Shifts each following row up by one. With Rows.Count=5 and row 2 deleted, rows 3 and
            ' 4 move to 2 and 3, row 4 is blanked and then removed, leaving Rows.Count=4.
            For i = zeile To fgSAFA.Rows.Count - 2
                fgSAFA(i, 1) = fgSAFA(i + 1, 1)
                fgSAFA(i, 2) = fgSAFA(i + 1, 2)
                fgSAFA(i, 3) = fgSAFA(i + 1, 3)
                fgSAFA(i, 4) = fgSAFA(i + 1, 4)
                fgSAFA(i, 5) = fgSAFA(i + 1, 5)
                fgSAFA(i, 6) = fgSAFA(i + 1, 6)
                fgSAFA(i, 7) = fgSAFA(i + 1, 7)
                fgSAFA(i, 8) = fgSAFA(i + 1, 8)
                fgSAFA(i, 9) = fgSAFA(i + 1, 9)
            Next
            zeile = fgSAFA.Rows.Count - 1
            For spalte = 1 To fgSAFA.Cols.Count - 1
                fgSAFA(zeile, spalte) = ""
            Next

            fgSAFA.Rows.Count = fgSAFA.Rows.Count - 1
            fgSAFA.SaveGrid(SAFA_Speicherort, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            leeren()
        Catch
            ' Any exception during shifting or saving lands here.
            MsgBox("Die Datei konnte nicht gespeichert werden.", MsgBoxStyle.Exclamation, "löschen")
        End Try
    End Sub

    Private Sub ToolStripButtonNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonNeu.Click
        GroupBox1.Location = New Point(12, 30)
        GroupBox2.Location = New Point(12, 3000)
        ToolStripButtonNeu.Visible = False
        ToolStripButtonLöschen.Visible = False
        ToolStripButtonSpeichern.Visible = True
        ToolStripButtonVerwerfen.Visible = True
        Check1.Visible = True
        ToolStripButtonSpeichern.Enabled = True
        leeren()
        Speicherart = 1
    End Sub

    Private Sub ToolStripButtonVerwerfen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonVerwerfen.Click
        leeren()
        ' Clears the validation message and the highlight colours that datcheck may have set.
        TTs.Text = ""
        Bezeichnung.BackColor = Nothing
        t1_Datum.BackColor = Nothing
        t2_Datum.BackColor = Nothing
        MaxSatz.BackColor = Nothing
        BegJahre.BackColor = Nothing
        VerbleibJahre.BackColor = Nothing
        Memo.BackColor = Nothing
        Memo2.BackColor = Nothing
        GroupBox1.Location = New Point(12, 3000)
        GroupBox2.Location = New Point(12, 30)
        ToolStripButtonNeu.Visible = True
        ToolStripButtonLöschen.Visible = True
        ToolStripButtonVerwerfen.Visible = False
        ToolStripButtonSpeichern.Visible = False
    End Sub

    ''' <summary>
    ''' Checks fields in a fixed order and stops at the first failure: it highlights that field,
    ''' focuses it and shows a message in TTs. Only fields checked before the failure get their
    ''' colour reset. Example: MaxSatz "5" and Bezeichnung empty gives "Eingabe fehlt !" with only
    ''' Bezeichnung highlighted.
    ''' </summary>
    Private Sub datcheck()
        datenok = True
        If MaxSatz.Text = "" Then
            TTs.BackColor = Color.LightSalmon
            TTs.Text = ("Der Wert muss > 0 sein !")
            MaxSatz.BackColor = Color.LightSalmon
            MaxSatz.Focus()
            datenok = False
            Exit Sub
        Else
            MaxSatz.BackColor = Nothing
        End If
        If Bezeichnung.Text = "" Then
            TTs.BackColor = Color.LightSalmon
            TTs.Text = ("Eingabe fehlt !")
            Bezeichnung.BackColor = Color.LightSalmon
            Bezeichnung.Focus()
            datenok = False
            Exit Sub
        Else
            Bezeichnung.BackColor = Nothing
        End If
        ' Compares text, so only the literal "0" set by leeren or the LostFocus handler counts as
        ' missing.
        If BegJahre.Text = "0" Then
            TTs.BackColor = Color.LightSalmon
            TTs.Text = ("Der Wert muss > 0 sein !")
            BegJahre.BackColor = Color.LightSalmon
            BegJahre.Focus()
            datenok = False
            Exit Sub
        Else
            BegJahre.BackColor = Nothing
        End If
        If VerbleibJahre.Text = "0" Then
            TTs.BackColor = Color.LightSalmon
            TTs.Text = ("Der Wert muss > 0 sein !")
            VerbleibJahre.BackColor = Color.LightSalmon
            VerbleibJahre.Focus()
            datenok = False
            Exit Sub
        Else
            VerbleibJahre.BackColor = Nothing
        End If
        If IsDate(t1_Datum.Text) = False Then
            TTs.BackColor = Color.LightSalmon
            TTs.Text = ("Gegeben sie ein Datum ein !")
            t1_Datum.BackColor = Color.LightSalmon
            t1_Datum.Focus()
            datenok = False
            Exit Sub
        Else
            t1_Datum.BackColor = Nothing
        End If
        If IsDate(t2_Datum.Text) = False Then
            TTs.BackColor = Color.LightSalmon
            TTs.Text = ("Gegeben sie ein Datum ein !")
            t2_Datum.BackColor = Color.LightSalmon
            t2_Datum.Focus()
            datenok = False
            Exit Sub
        Else
            t2_Datum.BackColor = Nothing
        End If

        ' Both texts are converted with the current culture, and the end date must be strictly
        ' later than the start date.
        If CType(t2_Datum.Text, Date) <= CType(t1_Datum.Text, Date) Then
            TTs.BackColor = Color.LightSalmon
            TTs.Text = ("Das Datum muss größer sein als das Datum für 'Gültig ab' !")
            t2_Datum.BackColor = Color.LightSalmon
            t2_Datum.Focus()
            datenok = False
            Exit Sub
        Else
            t2_Datum.BackColor = Nothing
        End If
        ' On success only the message text is cleared, while TTs keeps its last background colour.
        TTs.Text = ""
    End Sub

    'Setzt einen Defaultwert wenn die Textbox leer ist
    Private Sub TextBox_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MaxSatz.LostFocus, BegJahre.LostFocus, VerbleibJahre.LostFocus
        ' Non-TextBox senders fail the cast and are ignored. An empty field becomes "0" through
        ' implicit conversion, which datcheck rejects for the year fields but not for MaxSatz,
        ' whose check looks only for empty text.
        Try
            tb = CType(sender, TextBox)
            If tb.Text = "" Then
                tb.Text = 0
            End If
        Catch
        End Try
    End Sub

    End Class
