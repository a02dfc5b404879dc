' Fills rows of the shared grid fg_K, addressed by row and column, for a depreciation schedule.
' Anschaffungsvorgang and Übernahmevorgang seed a starting row from purchase or takeover figures.
' TW_Afa builds a follow-up row from the row above it and calls Normal_Afa partway through. Each
' routine catches any exception, shows it in a message box and leaves the row partly written.
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input

Partial Module Rechenmodule1

    Private Sub TW_Afa(ByVal zeile As Integer, ByRef Afa_Datum As Date, ByVal Afa_Art As String, ByVal degr_AfaSatz As Double, ByVal Last_SafaJahr As Integer, ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)

        Try
            fg_K(zeile, 5) = fg_K(zeile - 1, 12)
            fg_K(zeile, 6) = 0
            ' Column 4 may not exceed the previous row's column 35. For example, with 1200 entered
            ' and 1000 remaining, column 4 becomes 1000, and columns 20 and 39 then use 1000.
            If fg_K(zeile, 4) > fg_K(zeile - 1, 35) Then
                fg_K(zeile, 4) = fg_K(zeile - 1, 35)
            End If
            ' Column 1 holds a date. When its year differs from the row above, this row starts a
            ' new year, so running totals such as columns 7, 9, 11, 23, 27, 29, 32 and 34 restart
            ' instead of carrying on.
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 7) = fg_K(zeile, 6)
            Else
                fg_K(zeile, 7) = fg_K(zeile - 1, 7) + fg_K(zeile, 6)
            End If
            fg_K(zeile, 8) = 0
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 9) = 0
            Else
                fg_K(zeile, 9) = fg_K(zeile - 1, 9)
            End If
            '______________________________________
            fg_K(zeile, 10) = 0
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 11) = 0
            Else
                fg_K(zeile, 11) = fg_K(zeile - 1, 11)
            End If
            '_______________________________________________
            fg_K(zeile, 12) = fg_K(zeile - 1, 12)
            ' Column 13 starts from the previous row's column 35. Column 35 of this row later
            ' becomes column 13 minus columns 18 to 22 and 33. With 1000 carried in, 1000 in
            ' column 20 and the rest zero, it ends at 0.
            fg_K(zeile, 13) = fg_K(zeile - 1, 35)
            fg_K(zeile, 14) = fg_K(zeile - 1, 16)
            ' Columns 12 to 14 are set before this call and columns 17 onward after it, so
            ' Normal_Afa sees the carried values and the later totals see whatever it wrote.
            Normal_Afa(zeile, Afa_Art, degr_AfaSatz, Last_SafaJahr, fg)
            '_______________________________________
            If fg_K(zeile - 1, 3) = "Bilanzstichtag" Then
                ' If the previous row is a balance-sheet-date row, its column 29 is subtracted
                ' before column 30 is carried into column 17.
                fg_K(zeile, 17) = fg_K(zeile - 1, 30) - fg_K(zeile - 1, 29)
            Else
                fg_K(zeile, 17) = fg_K(zeile - 1, 30)
            End If
            '_______________________________________
            fg_K(zeile, 20) = fg_K(zeile, 4)
            fg_K(zeile, 21) = 0
            fg_K(zeile, 22) = 0
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 23) = 0
            Else
                fg_K(zeile, 23) = fg_K(zeile - 1, 23)
            End If
            fg_K(zeile, 24) = fg_K(zeile - 1, 24)
            fg_K(zeile, 25) = fg_K(zeile - 1, 25)
            '__________________________________________
            fg_K(zeile, 26) = fg_K(zeile, 26) + fg_K(zeile, 20)
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 27) = fg_K(zeile, 26)
            Else
                fg_K(zeile, 27) = fg_K(zeile - 1, 27) + fg_K(zeile, 26)
            End If
            '__________________________________________
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 29) = 0
            Else
                fg_K(zeile, 29) = fg_K(zeile - 1, 29)
            End If
            '__________________________________________
            fg_K(zeile, 30) = fg_K(zeile, 17) + fg_K(zeile, 26)
            '__________________________________________
            fg_K(zeile, 31) = 0
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 32) = 0
            Else
                fg_K(zeile, 32) = fg_K(zeile - 1, 32)
            End If
            fg_K(zeile, 33) = 0
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 34) = 0
            Else
                fg_K(zeile, 34) = fg_K(zeile - 1, 34)
            End If
            '_______________________________
            fg_K(zeile, 35) = fg_K(zeile, 13) - fg_K(zeile, 18) - fg_K(zeile, 19) - fg_K(zeile, 20) - fg_K(zeile, 21) - fg_K(zeile, 22) - fg_K(zeile, 33)
            '_________________________________
            fg_K(zeile, 36) = fg_K(zeile, 36) + fg_K(zeile, 20)
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                ' On a year change, column 38 keeps the previous row's column 35 as the opening
                ' value for that year; otherwise it is passed on unchanged.
                fg_K(zeile, 38) = fg_K(zeile - 1, 35)
            Else
                fg_K(zeile, 38) = fg_K(zeile - 1, 38)
            End If
            ' Column 39 shrinks by each row's column 4 and starts at AK in both seeding routines.
            fg_K(zeile, 39) = fg_K(zeile - 1, 39) - fg_K(zeile, 4)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try


    End Sub
    Private Sub Anschaffungsvorgang(ByVal zeile As Integer, ByVal AK As Double, ByVal ND As Integer, ByVal AB_Datum As Date, ByVal AD_Datum As Date)

        Try
            ' Purchase row: AK goes into columns 4, 6, 7, 12, 31, 32, 35 and 39, and ND into 14
            ' and 16. The other columns written here are zeroed, so TW_Afa has a complete previous
            ' row to read.
            fg_K(zeile, 4) = AK
            fg_K(zeile, 5) = 0
            fg_K(zeile, 6) = AK
            fg_K(zeile, 7) = AK
            fg_K(zeile, 8) = 0
            fg_K(zeile, 9) = 0
            fg_K(zeile, 10) = 0
            fg_K(zeile, 11) = 0
            fg_K(zeile, 12) = AK
            fg_K(zeile, 13) = 0
            fg_K(zeile, 14) = ND
            fg_K(zeile, 15) = 0
            fg_K(zeile, 16) = ND
            fg_K(zeile, 17) = 0
            fg_K(zeile, 18) = 0
            fg_K(zeile, 19) = 0
            fg_K(zeile, 20) = 0
            fg_K(zeile, 21) = 0
            fg_K(zeile, 22) = 0
            fg_K(zeile, 23) = 0
            fg_K(zeile, 24) = 0
            fg_K(zeile, 25) = 0
            fg_K(zeile, 26) = 0
            fg_K(zeile, 27) = 0
            fg_K(zeile, 28) = 0
            fg_K(zeile, 29) = 0
            fg_K(zeile, 30) = 0
            fg_K(zeile, 31) = AK
            fg_K(zeile, 32) = AK
            fg_K(zeile, 33) = 0
            fg_K(zeile, 34) = 0
            fg_K(zeile, 35) = AK
            fg_K(zeile, 36) = 0
            fg_K(zeile, 38) = 0
            fg_K(zeile, 39) = AK
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub Übernahmevorgang(ByVal zeile As Integer, ByVal AK As Double, ByVal ÜWert As Double, ByVal ND As Integer, ByVal RND As Integer, ByVal kumSatz As Double, ByVal kumSAfa As Double, ByVal kumNAFA As Double)

        Try
            ' Takeover row: columns 4 to 11 stay zero, column 12 keeps AK, ÜWert fills 13, 35 and
            ' 38, RND fills 14 and 16, and the prior sums go into 24, 25 and 36.
            fg_K(zeile, 4) = 0
            fg_K(zeile, 5) = 0
            fg_K(zeile, 6) = 0
            fg_K(zeile, 7) = 0
            fg_K(zeile, 8) = 0
            fg_K(zeile, 9) = 0
            fg_K(zeile, 10) = 0
            fg_K(zeile, 11) = 0
            fg_K(zeile, 12) = AK
            fg_K(zeile, 13) = ÜWert
            fg_K(zeile, 14) = RND
            fg_K(zeile, 15) = 0
            fg_K(zeile, 16) = RND
            fg_K(zeile, 17) = 0
            fg_K(zeile, 18) = 0
            fg_K(zeile, 19) = 0
            fg_K(zeile, 20) = 0
            fg_K(zeile, 21) = 0
            fg_K(zeile, 22) = 0
            fg_K(zeile, 23) = 0
            fg_K(zeile, 24) = kumSAfa
            fg_K(zeile, 25) = kumSatz
            fg_K(zeile, 26) = 0
            fg_K(zeile, 27) = 0
            fg_K(zeile, 28) = 0
            fg_K(zeile, 28) = 0
            fg_K(zeile, 29) = 0
            fg_K(zeile, 30) = 0
            fg_K(zeile, 31) = 0
            fg_K(zeile, 32) = 0
            fg_K(zeile, 33) = 0
            fg_K(zeile, 34) = 0
            fg_K(zeile, 35) = ÜWert
            ' For example, kumNAFA 300 and kumSAfa 200 start column 36 at 500. TW_Afa then adds
            ' each later row's column 20 to it.
            fg_K(zeile, 36) = kumNAFA + kumSAfa
            fg_K(zeile, 38) = ÜWert
            fg_K(zeile, 39) = AK
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
End Module
