' Appends one row per call to the shared grid fg_Sp. A_Spiegel builds a row for the asset schedule
' and A_Verzeichnis builds a row for the asset register. Both read the current asset's row in the
' passed grid (through akt_WG and zeile), the account lookup grid fgSachKo, and the computed
' values in row i of fg_K. Each call increments the shared counter AnSp_index and grows fg_Sp to
' match, so AnSp_index must hold the last filled row before the call. Errors are shown in a
' message box, and the row may be left partly filled.
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Imports System.Reflection.Assembly
Imports C1.C1Excel

Imports System.Drawing.Printing


Partial Module Rechenmodule1

    Private Sub A_Spiegel(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal zeile As Integer, ByVal i As Integer)
        Try

            ' Berechnen_Index2 selects the column layout. Any value other than 1 or 2 adds no row
            ' and leaves AnSp_index unchanged.
            If Berechnen_Index2 = 1 Then
                AnSp_index = AnSp_index + 1
                ' Setting Rows.Count to the index plus one makes AnSp_index the last row. For
                ' example, an index raised from 4 to 5 gives six rows, numbered 0 to 5.
                fg_Sp.Rows.Count = AnSp_index + 1
                fg_Sp(AnSp_index, 0) = fg(akt_WG, 2)

                ' Column 62 holds a position that is offset by one to reach the fgSachKo row, so a
                ' value of 0 reads row 1. A non-numeric value makes CInt throw, and the Catch
                ' below handles it.
                fg_Sp(AnSp_index, 1) = fgSachKo(CInt(fg(zeile, 62)) + 1, 4)
                fg_Sp(AnSp_index, 2) = fgSachKo(CInt(fg(zeile, 62)) + 1, 5)
                fg_Sp(AnSp_index, 3) = fgSachKo(CInt(fg(zeile, 62)) + 1, 1)
                fg_Sp(AnSp_index, 4) = fg_K(i, 38)
                fg_Sp(AnSp_index, 5) = fg_K(i, 32)

                fg_Sp(AnSp_index, 6) = fg_K(i, 34)
                fg_Sp(AnSp_index, 7) = fg_K(i, 11)
                fg_Sp(AnSp_index, 8) = fg_K(i, 29)
                ' Column 9 gets fg_K column 27 minus column 23, and column 10 shows column 23
                ' itself. For example, 1000 and 200 give 800 and 200.
                fg_Sp(AnSp_index, 9) = fg_K(i, 27) - (fg_K(i, 23))
                fg_Sp(AnSp_index, 10) = fg_K(i, 23)
                fg_Sp(AnSp_index, 11) = fg_K(i, 36)
                fg_Sp(AnSp_index, 12) = fg_K(i, 35)
                fg_Sp(AnSp_index, 13) = fgSachKo(CInt(fg(zeile, 62)) + 1, 3)

                fg_Sp(AnSp_index, 18) = fgSachKo(CInt(fg(zeile, 62)) + 1, 9)
                fg_Sp(AnSp_index, 19) = fgSachKo(CInt(fg(zeile, 62)) + 1, 2)
            ElseIf Berechnen_Index2 = 2 Then
                AnSp_index = AnSp_index + 1
                fg_Sp.Rows.Count = AnSp_index + 1
                fg_Sp(AnSp_index, 0) = fg(akt_WG, 2)

                fg_Sp(AnSp_index, 1) = fgSachKo(CInt(fg(zeile, 62)) + 1, 4)
                fg_Sp(AnSp_index, 2) = fgSachKo(CInt(fg(zeile, 62)) + 1, 5)
                fg_Sp(AnSp_index, 3) = fgSachKo(CInt(fg(zeile, 62)) + 1, 1)
                fg_Sp(AnSp_index, 4) = fg(akt_WG, 3)
                ' Maps the code in column 17 to a method label. Both an empty code and "7" give
                ' "linear", and any other code leaves column 5 empty.
                If CStr(fg(akt_WG, 17)) = "" Then
                    fg_Sp(AnSp_index, 5) = "linear"
                ElseIf fg(akt_WG, 17) = "1" Then
                    fg_Sp(AnSp_index, 5) = "degressiv"
                ElseIf fg(akt_WG, 17) = "2" Then
                    fg_Sp(AnSp_index, 5) = "Leistung"
                ElseIf fg(akt_WG, 17) = "3" Then
                    fg_Sp(AnSp_index, 5) = "GWG"
                ElseIf fg(akt_WG, 17) = "4" Then
                    fg_Sp(AnSp_index, 5) = "Gebäude"
                ElseIf fg(akt_WG, 17) = "5" Then
                    fg_Sp(AnSp_index, 5) = "GWG 5 J"
                ElseIf fg(akt_WG, 17) = "6" Then
                    fg_Sp(AnSp_index, 5) = "Keine"

                ElseIf fg(akt_WG, 17) = "7" Then
                    fg_Sp(AnSp_index, 5) = "linear"
                End If
                fg_Sp(AnSp_index, 6) = fg(akt_WG, 13)
                fg_Sp(AnSp_index, 7) = fg_K(i, 12)
                fg_Sp(AnSp_index, 8) = fg_K(i, 38)
                fg_Sp(AnSp_index, 9) = fg_K(i, 32)
                ' Column 11 of fg_K is split by sign. A positive value is added to column 9. A
                ' negative value is subtracted from column 10, which adds its magnitude: -50 with
                ' 300 gives 350. Zero changes neither column.
                If fg_K(i, 11) > 0 Then fg_Sp(AnSp_index, 9) = fg_Sp(AnSp_index, 9) + fg_K(i, 11)

                fg_Sp(AnSp_index, 10) = fg_K(i, 34)
                If fg_K(i, 11) < 0 Then fg_Sp(AnSp_index, 10) = fg_Sp(AnSp_index, 10) - fg_K(i, 11)

                fg_Sp(AnSp_index, 11) = fg_K(i, 27) - (fg_K(i, 29))

                fg_Sp(AnSp_index, 12) = fg_K(i, 35)
                fg_Sp(AnSp_index, 13) = fgSachKo(CInt(fg(zeile, 62)) + 1, 3)
                fg_Sp(AnSp_index, 18) = fgSachKo(CInt(fg(zeile, 62)) + 1, 9)
                fg_Sp(AnSp_index, 19) = fgSachKo(CInt(fg(zeile, 62)) + 1, 2)

            End If

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a register row on every call, whatever the value of Berechnen_Index2. It uses the same
    ''' counter and growth rule as A_Spiegel.
    ''' </summary>
    Private Sub A_Verzeichnis(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal zeile As Integer, ByVal i As Integer)
        Try

            AnSp_index = AnSp_index + 1
            fg_Sp.Rows.Count = AnSp_index + 1
            fg_Sp(AnSp_index, 0) = fg(akt_WG, 2)
            fg_Sp(AnSp_index, 1) = fgSachKo(CInt(fg(zeile, 62)) + 1, 2)

            fg_Sp(AnSp_index, 2) = fg(zeile, 2)
            fg_Sp(AnSp_index, 3) = fg(zeile, 1)
            fg_Sp(AnSp_index, 4) = fg(zeile, 11)
            fg_Sp(AnSp_index, 5) = fg_K(i, 12)
            fg_Sp(AnSp_index, 6) = fg(zeile, 3)

            ' Uses the same code-to-label mapping as A_Spiegel but writes to column 7. Unlisted
            ' codes leave that column empty.
            If CStr(fg(akt_WG, 17)) = "" Then
                fg_Sp(AnSp_index, 7) = "linear"
            ElseIf fg(akt_WG, 17) = "1" Then
                fg_Sp(AnSp_index, 7) = "degressiv"
            ElseIf fg(akt_WG, 17) = "2" Then
                fg_Sp(AnSp_index, 7) = "Leistung"
            ElseIf fg(akt_WG, 17) = "3" Then
                fg_Sp(AnSp_index, 7) = "GWG"
            ElseIf fg(akt_WG, 17) = "4" Then
                fg_Sp(AnSp_index, 7) = "Gebäude"
            ElseIf fg(akt_WG, 17) = "5" Then
                fg_Sp(AnSp_index, 7) = "GWG 5 J"
            ElseIf fg(akt_WG, 17) = "6" Then
                fg_Sp(AnSp_index, 7) = "Keine"
            ElseIf fg(akt_WG, 17) = "7" Then
                fg_Sp(AnSp_index, 7) = "linear"
            End If
            fg_Sp(AnSp_index, 8) = fg(zeile, 13)
            fg_Sp(AnSp_index, 9) = fg_K(i, 35)

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

End Module
