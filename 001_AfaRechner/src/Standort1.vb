' Maintains a company's list of locations, each a name plus a hidden description, in a flex grid
' that is read from and written back to a comma-separated text file at STO_Speicherort &
' firmenindex. The form switches between two panels by moving one to y=3000, out of view:
' GroupBox2 shows the list and GroupBox1 shows the edit fields. Clicking a row or pressing Neu
' opens the edit panel and sets Speicherart to 2 or 1. Speichern then validates, writes the row,
' saves the whole grid to the file and returns to the list.
Imports VB = Microsoft.VisualBasic
Public Class Standort1

    Dim i As Integer
    Dim zeile As Integer
    Dim Speicherart As Integer
    Dim aktiveZeile As Integer
    Dim neueZeile As Boolean
    Dim datenok As Boolean
    ''' <summary>
    ''' Column 0 and the description column 2 are set to width 0, so the grid shows only the names.
    ''' If LoadGrid throws, the column setup is skipped and only the width is set.
    ''' </summary>
    Private Sub Standort1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Lets the form see key presses before the focused control does, which Standort1_Keydown
        ' relies on.
        Me.KeyPreview = True
        Me.GroupBox1.Location = New Point(12, 3000)
        Me.GroupBox2.Location = New Point(12, 30)
        Me.ToolStripButtonNeu.Visible = True
        Me.ToolStripButtonVerwerfen.Visible = False
        Me.ToolStripButtonSpeichern.Visible = False
        Me.ToolTip1.SetToolTip(Me.fgStO, "Bearbeiten:" & Chr(13) & "Klicken Sie in der Tabelle auf den zu bearbeitenden Standort.")

        Try
            Me.fgStO.LoadGrid(STO_Speicherort & firmenindex, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
            Me.fgStO.Cols(0).Width = 0
            Me.fgStO.Cols(1).Width = 200
            Me.fgStO.Cols(2).Width = 0
            Me.fgStO(0, 1) = "Standort"
            Me.fgStO.Width = 225
        Catch
            Me.fgStO.Width = 225
        End Try
    End Sub

    Private Sub Standort1_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter moves focus to the next control, as Tab does, and is marked handled so the focused
        ' control does not also act on it.
        If e.KeyCode = Keys.Enter Then
            ProcessTabKey(True)
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click
        Call datcheck()  ' Datumsprüfung
        ' Nothing is saved and the edit panel stays open when datcheck has rejected the input.
        If datenok = False Then
            Exit Sub
        End If
        Me.ToolStrip1.Focus()
        ' Speicherart 1 comes from the Neu button and 2 from clicking a grid row.
        If Speicherart = 1 Then
            speichernNeu()
        Else
            speichernBearbeiten()
        End If
        Me.GroupBox1.Location = New Point(12, 3000)
        Me.GroupBox2.Location = New Point(12, 30)
        Me.ToolStripButtonNeu.Visible = True
        Me.ToolStripButtonLöschen.Visible = True
        Me.ToolStripButtonVerwerfen.Visible = False
        Me.ToolStripButtonSpeichern.Visible = False

    End Sub
    ''' <summary>
    ''' Row 0 is the header, so the search starts at row 1. With 4 rows where row 2 has an empty
    ''' name, the entry goes into row 2. With no empty row, zeile becomes 4 and the grid grows to 5
    ''' rows.
    ''' </summary>
    Private Sub speichernNeu()
        neueZeile = True
        For i = 1 To Me.fgStO.Rows.Count - 1
            If Me.fgStO(i, 1) = "" Then
                zeile = i
                neueZeile = False
                Exit For
            End If
        Next

        If neueZeile = True Then
            zeile = Me.fgStO.Rows.Count
            Me.fgStO.Rows.Count = Me.fgStO.Rows.Count + 1
        End If

        Me.fgStO(zeile, 1) = Me.Standort.Text
        Me.fgStO(zeile, 2) = Me.StO_Beschreibung.Text

        Me.fgStO.SaveGrid(STO_Speicherort & firmenindex, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)

        leeren()

    End Sub

    ''' <summary>
    ''' aktiveZeile is the row that klicken remembered when editing began, so that row is
    ''' overwritten.
    ''' </summary>
    Private Sub speichernBearbeiten()

        Me.fgStO(aktiveZeile, 1) = Me.Standort.Text
        Me.fgStO(aktiveZeile, 2) = Me.StO_Beschreibung.Text

        Me.fgStO.SaveGrid(STO_Speicherort & firmenindex, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)

        leeren()

    End Sub

    Private Sub fgStO_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgStO.DoubleClick
        klicken()
    End Sub

    Private Sub fgStO_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgStO.Click
        klicken()
    End Sub
    Private Sub leeren()
        Me.Standort.Text = ""
        Me.StO_Beschreibung.Text = ""
    End Sub
    ''' <summary>
    ''' Shared by single click and double click. Rows with an empty name are ignored.
    ''' </summary>
    Private Sub klicken()
        If Me.fgStO(Me.fgStO.Row, 1) = "" Then
            Exit Sub
        End If

        Me.GroupBox1.Location = New Point(12, 30)
        Me.GroupBox2.Location = New Point(12, 3000)
        Me.ToolStripButtonNeu.Visible = False
        Me.ToolStripButtonLöschen.Visible = False
        Me.ToolStripButtonSpeichern.Visible = True
        Me.ToolStripButtonVerwerfen.Visible = True
        i = Me.fgStO.Row
        aktiveZeile = Me.fgStO.Row
        Me.Standort.Text = Me.fgStO(i, 1)
        Me.StO_Beschreibung.Text = Me.fgStO(i, 2)
        ' Marks this as an edit, so Speichern calls speichernBearbeiten.
        Speicherart = 2
    End Sub

    ''' <summary>
    ''' Deletes the currently selected row without asking. With 5 rows and row 2 selected, rows 3
    ''' and 4 move up to 2 and 3. The loop leaves i at 4, that row is blanked, and the count drops
    ''' to 4 before the file is saved.
    ''' </summary>
    Private Sub ToolStripButtonLöschen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonLöschen.Click
        Try
            zeile = Me.fgStO.Row
            For i = zeile To Me.fgStO.Rows.Count - 2
                Me.fgStO(i, 1) = Me.fgStO(i + 1, 1)
                Me.fgStO(i, 2) = Me.fgStO(i + 1, 2)
            Next
            zeile = Me.fgStO.Rows.Count - 1
            Me.fgStO(i, 1) = ""
            Me.fgStO(i, 2) = ""
            Me.fgStO.Rows.Count = Me.fgStO.Rows.Count - 1
            Me.fgStO.SaveGrid(STO_Speicherort & firmenindex, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
            leeren()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButtonNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonNeu.Click
        Me.GroupBox1.Location = New Point(12, 30)
        Me.GroupBox2.Location = New Point(12, 3000)
        Me.ToolStripButtonNeu.Visible = False
        Me.ToolStripButtonLöschen.Visible = False
        Me.ToolStripButtonSpeichern.Visible = True
        Me.ToolStripButtonVerwerfen.Visible = True
        leeren()
        ' Marks this as a new entry, so Speichern calls speichernNeu.
        Speicherart = 1
    End Sub

    Private Sub ToolStripButtonVerwerfen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonVerwerfen.Click
        leeren()
        Me.TTs.Text = ""
        Me.Standort.BackColor = Color.Empty
        Me.GroupBox1.Location = New Point(12, 3000)
        Me.GroupBox2.Location = New Point(12, 30)
        Me.ToolStripButtonNeu.Visible = True
        Me.ToolStripButtonLöschen.Visible = True
        Me.ToolStripButtonVerwerfen.Visible = False
        Me.ToolStripButtonSpeichern.Visible = False
    End Sub

    ''' <summary>
    ''' Despite the comment, only checks that a location name was entered. An empty name marks the
    ''' field and the status label and sets datenok False.
    ''' </summary>
    Private Sub datcheck() ' Datumsüberprüfung
        datenok = True
        If Standort.Text = "" Then
            If Standort.Text = "" Then
                Me.TTs.BackColor = Color.FromArgb(255, 160, 122)
                Me.TTs.Text = "Bitte geben Sie den Standort ein."
                Me.Standort.BackColor = Color.FromArgb(255, 160, 122)
                Me.Standort.Focus()
                datenok = False
                Exit Sub
            Else
                Me.Standort.BackColor = Color.Empty
            End If
        Else
            Me.TTs.Text = ""
            Me.TTs.BackColor = Color.Empty
            Me.Standort.BackColor = Color.Empty
        End If
    End Sub
End Class
