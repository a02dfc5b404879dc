' Picks a depreciation table and an asset from lists read from comma-separated files in the
' application directory. The file "afatabellen" fills fg. The file "afa" fills both the in-memory
' grid fgAfa, which stays unfiltered, and the visible grid fgZ. Clicking a row of fg filters fgZ
' to the fgAfa rows whose third column equals that row's table number. Typing in WG_Name clears
' the filter and jumps to the first matching name. Button1 copies the chosen asset's name and
' useful life into Form1, and only when Übernahme is set.
Option Explicit On

Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid

Public Class AfaT
    ''' <summary>
    ''' Loop counters shared by klicken and WG_Name_TextChanged. The latter calls klicken before
    ''' starting its own loop, so the counters do not collide.
    ''' </summary>
    Dim i, j, z, y As Integer
    Dim TabNr As String
    ''' <summary>
    ''' Holds the full asset list read once at load, so klicken can rebuild any filtered view
    ''' without rereading the file.
    ''' </summary>
    Dim fgAfa As New C1FlexGrid
    Dim länge As Integer
    Dim start As Boolean
    Dim test As Object
    ' Form1's group box enabled and visible, read by Form1 before ShowDialog (Mono disables the
    ' owner while the dialog is open).
    Public Übernahme As Boolean
    Private Sub AfaT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim Pfad, PfadZ As String
            Pfad = My.Application.Info.DirectoryPath & "\afatabellen"
            PfadZ = My.Application.Info.DirectoryPath & "\afa"
            ' Assigning WG_Name.Value below fires TextChanged, and start = True makes that handler
            ' return immediately during loading.
            start = True
            Cursor = Windows.Forms.Cursors.WaitCursor
            fg.LoadGrid(Pfad, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            fgAfa.LoadGrid(PfadZ, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            fgZ.LoadGrid(PfadZ, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            fg.Item(0, 1) = "ID"
            fg.Item(0, 2) = "Tabellen-Nr"
            fg.Item(0, 3) = "Tabellen-Name"
            ' A width of 0 hides column 0 of fg, so only the ID, number and name columns show.
            fg.Cols(0).Width = 0
            fg.Cols(1).Width = 32
            fg.Cols(2).Width = 85
            fg.Cols(3).Width = 710
            fg.Width = 852
            WG_Name.Value = ""
            fgZ_Formatieren()

            TabNr = ""
            ' With TabNr empty, fgZ shows the complete list while row 1 of fg is highlighted.
            fg.Row = 1
            Label2.Text = "Anlagegegenstände (" + fg.Item(fg.Row, 3) + "):"
            Cursor = Windows.Forms.Cursors.Default
            Zeilenänderung()
            start = False
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub
    Private Sub fgZ_Formatieren()
        fgZ.Item(0, 1) = "Bezeichnung"
        fgZ.Item(0, 2) = "Nutzungsdauer"
        fgZ.Item(0, 3) = "Tabellen-Nr."
        fgZ.Item(0, 4) = "ID"
        fgZ.Item(0, 5) = "Fundstelle"
        fgZ.Cols(0).Width = 0
        fgZ.Cols(1).Width = 422
        fgZ.Cols(2).Width = 100
        fgZ.Cols(3).Width = 100
        fgZ.Cols(4).Width = 120
        fgZ.Cols(5).Width = 85
        fgZ.Cols.Count = 6
        fgZ.Width = 852
    End Sub
    Private Sub klicken()
        j = 0
        ' fgZ is first sized to the full master list so every match fits. It is then trimmed to j
        ' + 1 rows, the header plus the matches, so three matches leave four rows.
        fgZ.Rows.Count = fgAfa.Rows.Count
        fgZ.Cols.Count = fgAfa.Cols.Count
        If TabNr <> "" Then
            For i = 1 To fgAfa.Rows.Count - 1
                If fgAfa.Item(i, 3) = TabNr Then
                    j = j + 1
                    For z = 1 To fgAfa.Cols.Count - 1
                        fgZ.Item(j, z) = fgAfa.Item(i, z)
                    Next
                End If
            Next
            fgZ.Rows.Count = j + 1
        Else
            ' An empty TabNr means no filter, so the whole file is reloaded. Reloading overwrites
            ' the headers and widths, which is why fgZ_Formatieren runs again.
            fgZ.LoadGrid(My.Application.Info.DirectoryPath & "\afa", FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            fgZ_Formatieren()
        End If
        test = fg.Item(fg.Row, 3)
        Label2.Text = "Anlagegegenstände (" + fg.Item(fg.Row, 3) + "):"
    End Sub
    Private Sub fg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fg.Click
        ' Column 2 of fg holds the table number that klicken compares with column 3 of fgAfa.
        TabNr = fg.Item(fg.Row, 2)
        klicken()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Übernahme = True Then
            If fgZ.Item(fgZ.Row, 2) <> "" Then
                Form1.WG_Name.Value = fgZ.Item(fgZ.Row, 1)
                ' Column 2 holds the useful life in years, and Form1.ND receives months, so 5
                ' becomes 60.
                Form1.ND.Value = CInt(fgZ.Item(fgZ.Row, 2)) * 12
            End If
        End If
        Me.Close()
    End Sub

    Private Sub fgZ_Zeilenänderung(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgZ.RowColChange
        Try
            Zeilenänderung()
        Catch
        End Try
    End Sub
    Private Sub Zeilenänderung()
        Try
            ' Transfer is offered only when the main form's group box is enabled and visible and
            ' the row has a useful life. An indexing error disables the button.
            If Übernahme And fgZ.Item(fgZ.Row, 2) <> "" Then
                Button1.Enabled = True
            Else
                Button1.Enabled = False
            End If
        Catch
            Button1.Enabled = False
        End Try
    End Sub

    Private Sub WG_Name_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WG_Name.TextChanged
        If start = True Then Exit Sub
        länge = Len(WG_Name.Text)
        If TabNr <> "" Then
            ' Any active table filter is removed first so the search below runs over the full
            ' list.
            fg.Row = 1
            TabNr = ""
            klicken()
        End If
        For i = 1 To fgAfa.Rows.Count - 1
            ' The comparison is case-insensitive on the first länge characters, so typing "pc"
            ' selects the first row whose name starts with "PC".
            If UCase(Mid(fgZ.Item(i, 1), 1, länge)) = UCase(WG_Name.Text) Then
                fgZ.Select(i, 1, i, 1)
                Exit Sub
            End If
        Next
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim Pfad As String
        ' The two Excel files are read into the grids and saved as the comma-separated files that
        ' AfaT_Load reads on the next start. fg is also written as XML.
        fg.LoadExcel("afaTabellen.xls")
        fgZ.LoadExcel("afa.xls")
        Pfad = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "afaTabellen")
        fg.SaveGrid(Pfad, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
        Pfad = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "afa")
        fgZ.SaveGrid(Pfad, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)

        fg.WriteXml("AF_XML")
    End Sub
End Class
