' Fills one row of the shared grid fg_K from the row above so that the carried value is written
' off in full. Column 12 ends at zero, and column 10 takes the negated remainder that is left in
' column 35 after Normal_Afa has run on the row. Several columns restart when the year in column 1
' differs from the row above, and otherwise add to or copy it. zeile must be at least 1, and on
' success the shared flag Vollabgang is set; any exception is only shown in a message box.
Partial Module Rechenmodule1

    Private Sub Umbuchung_Abgang(ByVal zeile As Integer, ByRef Afa_Datum As Date, ByVal Afa_Art As String, ByVal degr_AfaSatz As Double, ByVal Last_SafaJahr As Integer, ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)

        Try
            fg_K(zeile, 4) = 0
            fg_K(zeile, 5) = fg_K(zeile - 1, 12)
            fg_K(zeile, 6) = 0
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 7) = 0
            Else
                fg_K(zeile, 7) = fg_K(zeile - 1, 7)
            End If

            ' Column 8 takes the whole previous column 12, so column 12 becomes zero: a prior
            ' 1,000 gives 1,000 here and 0 left.
            fg_K(zeile, 8) = fg_K(zeile - 1, 12)
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 9) = fg_K(zeile, 8)
            Else
                fg_K(zeile, 9) = fg_K(zeile - 1, 9) + fg_K(zeile, 8)
            End If
            fg_K(zeile, 12) = fg_K(zeile - 1, 12) - fg_K(zeile, 8)

            fg_K(zeile, 13) = fg_K(zeile - 1, 35)
            fg_K(zeile, 14) = fg_K(zeile - 1, 16)
            fg_K(zeile, 15) = fg_K(zeile - 1, 14)
            fg_K(zeile, 16) = 0

            ' Columns 13 to 16 must be seeded before this call; columns 15 and 16 are then reset,
            ' overwriting whatever it left there.
            Normal_Afa(zeile, Afa_Art, degr_AfaSatz, Last_SafaJahr, fg)

            fg_K(zeile, 15) = fg_K(zeile, 14)
            fg_K(zeile, 16) = 0
            If fg_K(zeile - 1, 3) = "Bilanzstichtag" Then
                fg_K(zeile, 17) = fg_K(zeile - 1, 30) - fg_K(zeile - 1, 29)
            Else
                fg_K(zeile, 17) = fg_K(zeile - 1, 30)
            End If
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 23) = 0
            Else
                fg_K(zeile, 23) = fg_K(zeile - 1, 23)
            End If
            fg_K(zeile, 24) = fg_K(zeile - 1, 24)
            fg_K(zeile, 25) = (fg_K(zeile - 1, 25))
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 27) = fg_K(zeile, 26)
            Else
                fg_K(zeile, 27) = fg_K(zeile - 1, 27) + fg_K(zeile, 26)
            End If
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 29) = 0
            Else
                fg_K(zeile, 29) = fg_K(zeile - 1, 29)
            End If
            fg_K(zeile, 30) = fg_K(zeile, 17) + fg_K(zeile, 26)
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 32) = 0
            Else
                fg_K(zeile, 32) = fg_K(zeile - 1, 32)
            End If
            ' Column 13 less columns 18 to 22, passed to runden with 2, is negated into column 10
            ' and then cleared: 500 less 120 gives -380.
            fg_K(zeile, 35) = fg_K(zeile, 13) - fg_K(zeile, 18) - fg_K(zeile, 19) - fg_K(zeile, 20) - fg_K(zeile, 21) - fg_K(zeile, 22)
            runden(fg_K(zeile, 35), 2)
            fg_K(zeile, 10) = -fg_K(zeile, 35)
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 11) = fg_K(zeile, 10)
            Else
                fg_K(zeile, 11) = fg_K(zeile - 1, 11) + fg_K(zeile, 10)
            End If
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 34) = 0
            Else
                fg_K(zeile, 34) = fg_K(zeile - 1, 34)
            End If
            fg_K(zeile, 35) = 0
            ' Column 37 sums both write-offs (1,000 plus -380 gives 620) and is taken off column
            ' 30.
            fg_K(zeile, 37) = fg_K(zeile, 8) + fg_K(zeile, 10)
            fg_K(zeile, 30) = fg_K(zeile, 30) - fg_K(zeile, 37)
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 38) = fg_K(zeile - 1, 35)
            Else
                fg_K(zeile, 38) = fg_K(zeile - 1, 38)
            End If
            fg_K(zeile, 39) = 0
            Vollabgang = True
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
End Module
