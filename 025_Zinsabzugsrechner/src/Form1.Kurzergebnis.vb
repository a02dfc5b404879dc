' Runs each time a tab is being selected and rebuilds the summary grid fg2 from the larger grid
' fg1. It writes the headers, sizes fg2 to the number of partners chosen in combo1, and copies
' seven values per partner from fg1. In fg1, each partner takes two columns, starting at column
' 11.
Option Strict Off
Option Explicit On

Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports System.Math
Imports System.Object
Imports C1.C1Pdf

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Deklaration der variablen:"

#End Region

#Region "Code Tab Selecting"
    Private Sub tabc_deselecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles TabC.Selecting
        fg2.Select(0, 0, 0, 0)
        'Aufbereiten des Grids: Überschriften, Zeilenanzahl definieren, Breite der Spalten und Größe des Grids
        fg2.Item(0, 0) = Combo2.Text
        fg2.Item(0, 1) = "Entnahmen"
        fg2.Item(0, 2) = "Einlagen"
        fg2.Item(0, 3) = "verbleibender Verlust"
        fg2.Item(0, 4) = "Überentnahme"
        fg2.Item(0, 5) = "Unterentnahme"
        fg2.Item(0, 6) = "Hinzurechnungsbetrag"
        fg2.Item(0, 7) = "korr. Gewinnanteil/Verlust"
        ' One header row plus SelectedIndex + 1 partner rows; index 2 gives 4 rows, labelled G 1
        ' to G 3.
        fg2.Rows.Count = combo1.SelectedIndex + 2
        For i = 1 To fg2.Rows.Count - 1
            fg2.Item(i, 0) = "G " & i & " :"
        Next
        fg2.Cols(0).Width = 40
        fg2.Cols(1).Width = 100
        fg2.Cols(2).Width = 100
        fg2.Cols(3).Width = 120
        fg2.Cols(4).Width = 100
        fg2.Cols(5).Width = 130
        fg2.Cols(6).Width = 130
        fg2.Cols(7).Width = 130
        fg2.Width = 875
        fg2.Height = 200

        'Übertragen der Gesellschafterdaten vom Sorteboard in das Grid
        Dim a As Integer
        ' Last source column for the partner loop; index 2 gives 15, so the loop reads columns 11,
        ' 13 and 15.
        a = 2 * (combo1.SelectedIndex + 1) + 9
        j = 0
        For i = 11 To a
            j = j + 1

            fg2.Item(j, 1) = fg1.Item(13, i)
            fg2.Item(j, 2) = fg1.Item(18, i)
            fg2.Item(j, 3) = fg1.Item(39, i)
            fg2.Item(j, 4) = fg1.Item(41, i)
            fg2.Item(j, 5) = fg1.Item(40, i)
            fg2.Item(j, 6) = fg1.Item(54, i)
            fg2.Item(j, 7) = fg1.Item(61, i)
            ' Along with Next, this advances i by two, skipping each partner's second column.
            i = i + 1
        Next
        Dim r As CellRange
        ' Covers only the data cells, leaving the header row and label column unstyled.
        r = fg2.GetCellRange(1, 1, fg2.Rows.Count - 1, fg2.Cols.Count - 1)
        r.Style = fg1.Styles.Item("Format_farblos")

        fg2.Select(0, 0, 0, 0)
    End Sub

#End Region
End Class
