' Keeps a company's chart of accounts and its balance-sheet positions in two FlexGrid tables. They
' are loaded on form load from per-company Excel files and written back by the save button. Key
' filtering limits typing to a few columns per grid, and those columns are tinted yellow. When a
' balance position is renamed, the EnterCell handler records the old text and the LeaveCell or
' LostFocus handler detects the change. Beschriftungändern then copies the new name into every
' account row that refers to that position, while the shared flag anhalten mutes the grid events.
' Two more buttons load the SKR03 or SKR04 template from the application folder and save it as a
' base file.
Imports C1.Win.C1FlexGrid

Public Class Kontenverwaltung1
    Dim InhaltNeu As String
    Dim InhaltAlt As String
    ''' <summary>
    ''' The fgBilanz row recorded on cell enter; the leave and lost-focus handlers read this row,
    ''' not the grid's current selection, which may already have moved.
    ''' </summary>
    Dim Aindex As Integer
    ''' <summary>
    ''' Row of fgBilanz whose new name is being propagated; zero means nothing is pending.
    ''' </summary>
    Dim Changeindex As Integer
    ''' <summary>
    ''' Shared guard for the three fgBilanz event handlers: while True they do nothing.
    ''' </summary>
    Dim anhalten As Boolean = False
    Dim Kopierpfad As String
    Dim Zielpfad As String
    ''' <summary>
    ''' Class-level counter used only by the load handler's style loop; the other methods declare
    ''' their own.
    ''' </summary>
    Dim i As Integer

    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click
        Me.Cursor = Cursors.WaitCursor
        ' Both grids are saved as displayed text into Excel files named by their storage prefix
        ' plus the company index, with no extension, the same names Load reads.
        Me.fgKonten.SaveGrid(Konten_Speicherort + CStr(firmenindex), C1.Win.C1FlexGrid.FileFormatEnum.Excel, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
        Me.fgBilanz.SaveGrid(Bilanz_Speicherort + CStr(firmenindex), C1.Win.C1FlexGrid.FileFormatEnum.Excel, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Kontenverwaltung1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' MyStyle gives all ten account columns the Tahoma font, and each grid gets its own
        ' "yellow" style for the editable cells.
        Dim mystyle = fgKonten.Styles.Add("MyStyle")
        mystyle.Font = New Font("Tahoma", 8)

        Dim yellow = fgKonten.Styles.Add("yellow")
        yellow.BackColor = Color.LightYellow

        Dim yellow1 = fgBilanz.Styles.Add("yellow")
        yellow1.BackColor = Color.LightYellow

        ' If no file exists yet for this company, the grids keep their designer row counts (100
        ' and 17). The headers and styles below are still applied. An accounts file that exists
        ' but can't be read disables Speichern, so it is not overwritten.
        Try
            ' Clears any rename left pending from earlier data before the company file is loaded.
            Changeindex = 0
            ToolStripButtonSpeichern.Enabled = True
            fgKonten.LoadGrid(Konten_Speicherort + CStr(firmenindex), C1.Win.C1FlexGrid.FileFormatEnum.Excel, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
        Catch
            If System.IO.File.Exists(Konten_Speicherort + CStr(firmenindex)) Then ToolStripButtonSpeichern.Enabled = False
        End Try
        Try
            fgBilanz.LoadGrid(Bilanz_Speicherort + CStr(firmenindex), C1.Win.C1FlexGrid.FileFormatEnum.Excel, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
        Catch
        End Try

        ' Headers are written after loading, so they replace whatever header text the saved file
        ' carried.
        fgKonten(0, 1) = "Nr"
        fgKonten(0, 2) = "Konto"
        fgKonten(0, 3) = "Bezeichnung"
        fgKonten(0, 4) = "Bilanzposition (1.Ebene)"
        fgKonten(0, 5) = "Bilanzposition (2.Ebene)"
        fgKonten(0, 6) = "Afa-Konto"
        fgKonten(0, 7) = "AfaA-Konto"
        fgKonten(0, 8) = "so. Afa-Konto"

        fgKonten.Rows(0).Height = 20

        ' Width 0 hides column 0 and column 9; column 9 still holds the balance-row number that
        ' Beschriftungändern matches against.
        fgKonten.Cols(0).Width = 0
        fgKonten.Cols(1).Width = 20
        fgKonten.Cols(2).Width = 50
        fgKonten.Cols(3).Width = 240
        fgKonten.Cols(4).Width = 200
        fgKonten.Cols(5).Width = 200
        fgKonten.Cols(6).Width = 65
        fgKonten.Cols(7).Width = 65
        fgKonten.Cols(8).Width = 80
        fgKonten.Cols(9).Width = 0

        fgBilanz(0, 1) = "Nr"
        fgBilanz(0, 2) = "Bilanzposition"

        fgBilanz.Cols(0).Width = 0
        fgBilanz.Cols(1).Width = 20
        fgBilanz.Cols(2).Width = 800

        For i = 0 To 9

            fgKonten.Cols(i).Style = fgKonten.Styles("MyStyle")

        Next

        fgKonten.Rows(0).Style = fgKonten.Styles("MyStyle")

        ' Ranges start at row 1 to skip the header and end at Rows.Count after loading, so the
        ' tint covers every row the file supplied; in fgKonten that is columns 2–3 and 6–9.
        Dim Rangekonten As CellRange = fgKonten.GetCellRange(1, 2, fgKonten.Rows.Count - 1, 3)
        Rangekonten.Style = fgKonten.Styles("yellow")

        Dim RangeAfa As CellRange = fgKonten.GetCellRange(1, 6, fgKonten.Rows.Count - 1, 9)
        RangeAfa.Style = fgKonten.Styles("yellow")

        Dim Rangebilanz As CellRange = Me.fgBilanz.GetCellRange(1, 2, fgBilanz.Rows.Count - 1, 2)
        Rangebilanz.Style = fgBilanz.Styles("yellow")

        ' Both grids get the same help text.
        ToolTip1.SetToolTip(fgKonten, "Sachkonten:" + ControlChars.Cr +
        "Sie können nur die gelb markierten Felder editieren und speichern." + ControlChars.Cr +
        "Sie können keine neuen Konten hinzufügen." + ControlChars.Cr + ControlChars.Cr +
        "Beispiel: Sie benötigen ein Konto 'Faxgeräte' in der Rubrik Betriebs- und Geschäftsausstattung." + ControlChars.Cr +
        "Das Konto 'LKW' befindet sich in der gleichen Rubrik 'Betriebs- und Geschäftsausstattung' und wird nicht benötigt." + ControlChars.Cr +
        "Daher ändern Sie die Bezeichnung 'LKW' um in 'Faxgeräte' und speichern die Eingabe." + ControlChars.Cr + ControlChars.Cr +
        "Die dazugehörigen Bilanzpositionen können Sie nur hinsichtlich der Bezeichnung ändern im Register 'Bilanzpositionen'." + ControlChars.Cr + ControlChars.Cr +
        "Bilanzpositionen:" + ControlChars.Cr +
        "Die Bezeichnung der Bilanpositionen können Sie im Register 'Bilanzpositionen' ändern und speichern." + ControlChars.Cr +
        "Automatisch wird im Register 'Sachkonten' für jedes Sachkonto, das zu dieser Bilanzposition gehört," + ControlChars.Cr +
        "die entsprechende Änderung durchgeführt.")
        ToolTip1.SetToolTip(fgBilanz, "Sachkonten:" + ControlChars.Cr +
        "Sie können nur die gelb markierten Felder editieren und speichern." + ControlChars.Cr +
        "Sie können keine neuen Konten hinzufügen." + ControlChars.Cr + ControlChars.Cr +
        "Beispiel: Sie benötigen ein Konto 'Faxgeräte' in der Rubrik Betriebs- und Geschäftsausstattung." + ControlChars.Cr +
        "Das Konto 'LKW' befindet sich in der gleichen Rubrik 'Betriebs- und Geschäftsausstattung' und wird nicht benötigt." + ControlChars.Cr +
        "Daher ändern Sie die Bezeichnung 'LKW' um in 'Faxgeräte' und speichern die Eingabe." + ControlChars.Cr + ControlChars.Cr +
        "Die dazugehörigen Bilanzpositionen können Sie nur hinsichtlich der Bezeichnung ändern im Register 'Bilanzpositionen'." + ControlChars.Cr + ControlChars.Cr +
        "Bilanzpositionen:" + ControlChars.Cr +
        "Die Bezeichnung der Bilanpositionen können Sie im Register 'Bilanzpositionen' ändern und speichern." + ControlChars.Cr +
        "Automatisch wird im Register 'Sachkonten' für jedes Sachkonto, das zu dieser Bilanzposition gehört," + ControlChars.Cr +
        "die entsprechende Änderung durchgeführt.")
    End Sub

    Sub fgBilanz_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgBilanz.KeyPressEdit
        Try


            'Benutzer kann keinen Eintrag ändern (Spalten 1 = "Nr")
            If e.Col = 1 Then
                e.Handled = True
                e.KeyChar = Chr(0)
            End If


        Catch
        End Try
    End Sub

    Sub fgKonten_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgKonten.KeyPressEdit
        Try


            'Benutzer kann keinen Eintrag ändern (Spalten 0, 1 = "Nr", 4, 5 = Bilanzpositionen, 9 nicht editierbar)

            If e.Col <> 2 And e.Col <> 3 And e.Col <> 6 And e.Col <> 7 And e.Col <> 8 Then
                e.Handled = True
                e.KeyChar = Chr(0)
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' InhaltAlt holds the text as it was when the cell was entered. The leave and lost-focus
    ''' handlers compare against it to detect a rename.
    ''' </summary>
    Private Sub fgBilanz_cellenter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fgBilanz.EnterCell
        If anhalten = False Then
            ' The row is stored so the later handlers compare against the cell that was actually
            ' entered.
            Aindex = fgBilanz.Row
            InhaltAlt = Me.fgBilanz(Aindex, 2)
        End If
    End Sub

    Private Sub fgBilanz_cellleave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fgBilanz.LeaveCell
        If anhalten = False Then
            InhaltNeu = Me.fgBilanz(Aindex, 2)
            ' Aindex > 0 excludes the header row, so editing or entering the header never starts a
            ' propagation.
            If Aindex > 0 And InhaltNeu <> InhaltAlt Then
                Changeindex = Aindex
                Beschriftungändern()
            End If
        End If
    End Sub

    Private Sub fgBilanz_lostfocus(ByVal sender As Object, ByVal e As EventArgs) Handles fgBilanz.LostFocus
        If anhalten = False Then
            ' Same check as on LeaveCell, run when focus leaves the grid; here the new text is
            ' trimmed before it is compared.
            InhaltNeu = Trim(Me.fgBilanz(Aindex, 2))
            If Aindex > 0 And InhaltNeu <> InhaltAlt Then
                Changeindex = Aindex
                Beschriftungändern()
            End If
        End If
    End Sub

    Private Sub Beschriftungändern()
        anhalten = True
        ' Moving the selection to the header cell fires LeaveCell and EnterCell again. Anhalten is
        ' set first so those handlers skip, and Aindex and InhaltAlt keep their values.
        fgBilanz.Select(0, 0, 0, 0)
        ' fgBilanz rows 1, 5 and 10 are treated as first-level headings whose name goes to column
        ' 4; every other row is a second-level position written to column 5. Accounts are matched
        ' through the hidden column 9.
        If Changeindex > 0 Then

            Dim i As Integer

            If Changeindex = 1 Then
                'Anlagevermögen
                For i = 1 To fgKonten.Rows.Count - 1
                    ' Example: renaming row 1 sets column 4 for each account whose column 9 is 2,
                    ' 3 or 4, the positions between headings 1 and 5.
                    If fgKonten(i, 9) > 1 And fgKonten(i, 9) < 5 Then
                        fgKonten(i, 4) = fgBilanz(Changeindex, 2)
                    End If
                Next
            ElseIf Changeindex = 5 Then
                'Umlaufvermögen
                For i = 1 To fgKonten.Rows.Count - 1
                    ' Renaming row 5 reaches accounts whose column 9 is 6 to 9.
                    If fgKonten(i, 9) > 5 And fgKonten(i, 9) < 10 Then
                        fgKonten(i, 4) = fgBilanz(Changeindex, 2)
                    End If
                Next
            ElseIf Changeindex = 10 Then
                'Gewinnauszahlung etc.

                For i = 1 To fgKonten.Rows.Count - 1
                    ' Renaming row 10 reaches every account whose column 9 is above 10, with no
                    ' upper bound.
                    If fgKonten(i, 9) > 10 Then
                        fgKonten(i, 4) = fgBilanz(Changeindex, 2)
                    End If
                Next
            Else

                For i = 1 To fgKonten.Rows.Count - 1
                    ' Example: renaming fgBilanz row 7 writes its trimmed text into column 5 of
                    ' each account whose column 9 is 7; the first-level branches copy the text
                    ' untrimmed.
                    If fgKonten(i, 9) = Changeindex Then
                        fgKonten(i, 5) = Trim(fgBilanz(Changeindex, 2))
                    End If
                Next
            End If

            ' Clearing Changeindex and anhalten re-enables the fgBilanz handlers for the next
            ' edit.
            Changeindex = 0
            anhalten = False
        End If

    End Sub


    ''' <summary>
    ''' Replaces the accounts grid contents with the SKR04 template from the application folder and
    ''' saves it as a base file in that folder; the company file is not written, and the headers,
    ''' widths and yellow ranges set in Load are not applied again.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click

        Dim i As Integer
        Dim cell As Object


        Dim mystyle = fgKonten.Styles.Add("MyStyle")
        mystyle.Font = New Font("Tahoma", 8.25)


        'SKR04
        Kopierpfad = My.Application.Info.DirectoryPath + "\SKR04.xls"
        Zielpfad = My.Application.Info.DirectoryPath + "\Konten_BasisdateiSKR04"

        ' A missing or unreadable template raises here, since nothing catches the error.
        fgKonten.LoadGrid(Kopierpfad, C1.Win.C1FlexGrid.FileFormatEnum.Excel, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
        For i = 0 To 9

            cell = fgKonten(2, i)
            fgKonten.Cols(i).Style = fgKonten.Styles("MyStyle")

        Next


        ' Saved with the displayed text in Excel format under a name with no extension.
        fgKonten.SaveGrid(Zielpfad, FileFormatEnum.Excel, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)

    End Sub

    ''' <summary>
    ''' Same import as the SKR04 button, with the SKR03 template and base file instead.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

        Dim i As Integer
        Dim cell As Object

        Dim mystyle = fgKonten.Styles.Add("MyStyle")
        mystyle.Font = New Font("Tahoma", 8.25)


        'SKR03
        Kopierpfad = My.Application.Info.DirectoryPath + "\SKR03.xls"
        Zielpfad = My.Application.Info.DirectoryPath + "\Konten_BasisdateiSKR03"

        ' As in the SKR04 button, a failed load is not caught.
        fgKonten.LoadGrid(Kopierpfad, C1.Win.C1FlexGrid.FileFormatEnum.Excel, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
        For i = 0 To 9

            cell = fgKonten(2, i)
            fgKonten.Cols(i).Style = fgKonten.Styles("MyStyle")

        Next

        ' Writes the SKR03 base file with the same format and flags as the SKR04 one.
        fgKonten.SaveGrid(Zielpfad, FileFormatEnum.Excel, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)

    End Sub
End Class
