' Fills one period row of fg_K for the depreciation scheme from September 2011, taking most values
' from the row above, so rows must be filled top to bottom with zeile at least 1. Year totals
' restart at zero when the year in column 1 differs from the previous row's, and otherwise carry
' forward. Normal_Afa runs between the opening amounts and the derived closing residual in column
' 35. An exception shows a message box and leaves the row partly written.
Imports C1.Win.C1FlexGrid
Imports System.Windows.Forms
Imports C1.C1Excel
Imports System.Math
Imports C1.C1Pdf

Partial Module Rechenmodule1


#Region "Ab September 2011  neue Afa Nr.8222"
    ''' <summary>
    ''' Berechnung Abschreibung ab 2011
    ''' </summary>
    Private Sub aAfa(ByVal zeile As Integer, ByRef Afa_Datum As Date, ByVal Afa_Art As String, ByVal degr_AfaSatz As Double, ByVal Last_SafaJahr As Integer, ByVal fg As C1FlexGrid)
        Try
            fg_K(zeile, 5) = fg_K(zeile - 1, 12)
            fg_K(zeile, 6) = 0

            ' Caps column 4 at the previous residual in column 35, so a requested 500 against a
            ' residual of 300 becomes 300.
            If fg_K(zeile, 4) > fg_K(zeile - 1, 35) Then
                fg_K(zeile, 4) = fg_K(zeile - 1, 35)
            End If
            ' Gesamt-Afa 8222 1.1 bis 31.12.2011
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 7) = 0
            Else
                fg_K(zeile, 7) = fg_K(zeile - 1, 7)
            End If
            fg_K(zeile, 8) = 0
            ' AfA für Anpassung wegen Zugänge 4.2011 bis 3.12.2011
            ' Asonst = gleichmässig Afa = (Aanpass)
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 9) = 0
            Else
                fg_K(zeile, 9) = fg_K(zeile - 1, 9)
            End If
            fg_K(zeile, 10) = 0

            ' Nachholung Afa  von 2011 nach 2013
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 11) = 0
            Else
                fg_K(zeile, 11) = fg_K(zeile - 1, 11)
            End If
            fg_K(zeile, 12) = fg_K(zeile - 1, 12)
            fg_K(zeile, 13) = fg_K(zeile - 1, 35)

            fg_K(zeile, 14) = fg_K(zeile - 1, 16)

            ' Betrag 8220 vor der Afa
            If fg_K(zeile - 1, 3) = "Bilanzstichtag" Then
                fg_K(zeile, 17) = fg_K(zeile - 1, 30) - fg_K(zeile - 1, 29)
            Else
                fg_K(zeile, 17) = fg_K(zeile - 1, 30)
            End If


            ' Column 4 is read again after this call, so whatever it holds then goes into columns
            ' 21 and 39.
            Normal_Afa(zeile, Afa_Art, degr_AfaSatz, Last_SafaJahr, fg)

            ' der Betrag steht jetz in Afa 8220 Zeile fg_K(zeile,21)  AfA in der Periode
            fg_K(zeile, 20) = 0
            fg_K(zeile, 21) = fg_K(zeile, 4)
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 23) = 0
            Else
                ' 8220 geht über 1 Jahr
                fg_K(zeile, 23) = fg_K(zeile - 1, 23)
            End If
            fg_K(zeile, 24) = fg_K(zeile - 1, 24)
            fg_K(zeile, 25) = fg_K(zeile - 1, 25)

            ' Adds this period's amount to what column 26 already holds. Column 27 sums column 26
            ' within a year and restarts at a year change.
            fg_K(zeile, 26) = fg_K(zeile, 26) + fg_K(zeile, 21)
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
            fg_K(zeile, 31) = 0
            ' Gesamt-Afa 8222 1.1 bis 31.12.2013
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
            ' Residual is column 13 minus columns 18 to 22. For example, 1000 less 300 in column
            ' 21, with the others zero, leaves 700, which caps the next row.
            fg_K(zeile, 35) = fg_K(zeile, 13) - fg_K(zeile, 18) - fg_K(zeile, 19) - fg_K(zeile, 20) - fg_K(zeile, 21) - fg_K(zeile, 22)
            fg_K(zeile, 36) = fg_K(zeile, 36) + fg_K(zeile, 20)
            ' Restwert voriges Jahr = aktueller Anfangswert vom Jahr 2011
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 38) = fg_K(zeile - 1, 35)
            Else
                fg_K(zeile, 38) = fg_K(zeile - 1, 38)
            End If
            ' Counts column 39 down by this row's column 4.
            fg_K(zeile, 39) = fg_K(zeile - 1, 39) - fg_K(zeile, 4)

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub  ' Funktion aAfa

#End Region

End Module
