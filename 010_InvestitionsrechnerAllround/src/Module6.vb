' Rounding and in-place grid sorting helpers. runden rounds a Double half up at a given number of
' decimals, working through Decimal. sortiergrid and sortiergrid_Zahl sort the rows of a
' C1FlexGrid from row 1 on by one column, using a selection sort that swaps whole rows cell by
' cell. Both then give every cell from row 1 and column 1 on a white background.
Imports C1.Win.C1FlexGrid

Module Module6
    Public Const vbKeyBack As Integer = 8
    Public Sub runden(ByRef zahl As Double, ByVal Kommastellen As Integer)
        ' The product is taken as Decimal, so a half that a Double stores just below it still
        ' rounds up. NaN and infinities stay as they are.
        If Double.IsNaN(zahl) Or Double.IsInfinity(zahl) Then Exit Sub
        Dim faktor As Decimal
        faktor = CDec(10 ^ Kommastellen)
        ' Int floors, so halves go toward plus infinity: 2.345 at 2 places gives 234.5 + 0.5 =
        ' 235, so 2.35, while -2.345 gives Int(-234) = -234, so -2.34.
        zahl = CDbl(Int(CDec(zahl) * faktor + 0.5D) / faktor)
    End Sub
    Public Sub sortiergrid(ByRef fgsort As C1.Win.C1FlexGrid.C1FlexGrid, ByVal spalte As Integer)
        Dim i, j As Integer
        Dim datum As Date
        Dim s As Integer
        Dim datum1 As Date
        Dim Wert As Object
        Dim cellrange As C1.Win.C1FlexGrid.CellRange
        Dim stil1 As C1.Win.C1FlexGrid.CellStyle
        stil1 = fgsort.Styles.Add("white")
        stil1.BackColor = Color.White
        i = 0
        ' Each pass finds the earliest date from row i to the last row and swaps it into row i.
        ' Cells that hold no date count as 31.12.9999, so they end up last. Because the test is a
        ' strict <, the first of several equal dates is the one moved.
        Do
            i = i + 1
            If IsDate(fgsort(i, spalte)) = False Then
                datum1 = "31.12.9999"
            Else
                datum1 = CDate(fgsort(i, spalte))
            End If
            datum = datum1
            s = i
            For j = i To -1 + fgsort.Rows.Count
                If IsDate(fgsort(j, spalte)) Then
                    datum1 = CDate(fgsort(j, spalte))
                Else
                    datum1 = "31.12.9999"
                End If
                If datum1 < datum Then
                    datum = datum1
                    s = j
                End If
            Next j
            ' Column 0 is not swapped; it keeps its row position while the other cells move.
            For z = 1 To fgsort.Cols.Count - 1
                Wert = fgsort(i, z)
                fgsort(i, z) = fgsort(s, z)
                fgsort(s, z) = Wert
            Next z
        Loop Until i = fgsort.Rows.Count - 1
        cellrange = fgsort.GetCellRange(1, 1, fgsort.Rows.Count - 1, fgsort.Cols.Count - 1)
        cellrange.Style = fgsort.Styles("white")
    End Sub
    Public Sub sortiergrid_Zahl(ByRef fgsort As C1.Win.C1FlexGrid.C1FlexGrid, ByVal spalte As Integer)
        Dim i, j As Integer
        Dim zahl As Double
        Dim s As Integer
        Dim zahl1 As Double
        Dim Wert As Object
        Dim cellrange As C1.Win.C1FlexGrid.CellRange
        Dim stil1 As C1.Win.C1FlexGrid.CellStyle
        stil1 = fgsort.Styles.Add("white")
        stil1.BackColor = Color.White
        i = 0
        Do
            i = i + 1
            ' Empty cells count as 999999999999999, so they sort after the numbers. Every
            ' non-empty cell is read with CDbl.
            If Len(fgsort(i, spalte)) = 0 Then
                zahl1 = 999999999999999
            Else
                zahl1 = CDbl(fgsort(i, spalte))
            End If
            zahl = zahl1
            s = i
            For j = i To -1 + fgsort.Rows.Count
                If Len(fgsort(j, spalte)) > 0 Then
                    zahl1 = CDbl(fgsort(j, spalte))
                Else
                    zahl1 = 999999999999999
                End If
                If zahl1 < zahl Then
                    zahl = zahl1
                    s = j
                End If
            Next j
            For z = 1 To fgsort.Cols.Count - 1
                Wert = fgsort(i, z)
                fgsort(i, z) = fgsort(s, z)
                fgsort(s, z) = Wert
            Next z
        Loop Until i = fgsort.Rows.Count - 1
        cellrange = fgsort.GetCellRange(1, 1, fgsort.Rows.Count - 1, fgsort.Cols.Count - 1)
        cellrange.Style = fgsort.Styles("white")
    End Sub
End Module
