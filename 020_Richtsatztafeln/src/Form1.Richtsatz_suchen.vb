' Looks up the guideline rates for the business class chosen in Combo2 and the year chosen in
' Combo1, and writes them into the overview grid fg6. The class's first row in fg_RT comes from
' fg_Datsatz, and a rate row inside that class is picked by comparing fg6(4,4) with each row's
' limit. Four three-column groups are copied into fg6 rows 6, 8, 10 and 12, then columns 9 and 10
' are recalculated.
Imports C1.Win.C1FlexGrid
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Hauptvariable"
    Dim reply As Object
#End Region


    ''' <summary>
    ''' Every selection change reloads the rates, including the reset to index 0 done in the error
    ''' handler.
    ''' </summary>
    Private Sub Combo2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo2.SelectedIndexChanged
        Richtsatz_suchen()
    End Sub
    Private Sub Combo2_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo2.Click
        Combo3.SelectedIndex = Combo3.Items.Count - 1
    End Sub


    Private Sub Richtsatz_suchen()
        Try
            If Not Programmstart Then
                'Esist in Combo2 ein Wert auswählt
                i = Combo2.SelectedIndex + 1
                ' Column 0 of fg_Datsatz holds the fg_RT row where the selected class starts.
                j = fg_Datsatz(Combo2.SelectedIndex + 1, 0)

                'Den RT-Grid durchsuchen um die Klasse für das  gesuchtere Jahr zu finden
                i = j
                ' Rows with an empty column 1 belong to the same class, so the scan stops at the
                ' next filled row or past the last row, leaving z on the class's last row.
                Do
                    i = i + 1
                Loop While i <= fg_RT.Rows.Count - 1 AndAlso fg_RT(i, 1) = Nothing
                z = i - 1  '    i = Ende der Gewerbeklasse

                'Den RT-Grid durchsuchen um den richtigen Satz zu finden
                For i = j To z - 1
                    ' Each year takes a block of 16 columns chosen by the Combo1 index: for index
                    ' 1 the limit is in column 21. The first row whose limit is at least fg6(4,4)
                    ' wins. If none does, j has grown once per tested row and ends at z.
                    If fg6(4, 4) <= fg_RT(i, 5 + Combo1.SelectedIndex * 16) Then
                        j = i
                        Exit For
                    Else
                        j = j + 1
                    End If
                Next

                'Die Infos vom Grid (RT) in den Übersichts-Grid(fg6) wegschaufeln
                'Richtsatz
                fg6(6, 6) = fg_RT(j, 9 + Combo1.SelectedIndex * 16)
                fg6(6, 7) = fg_RT(j, 10 + Combo1.SelectedIndex * 16)
                fg6(6, 8) = fg_RT(j, 11 + Combo1.SelectedIndex * 16)

                'Gesamtrichtsatz
                fg6(8, 6) = fg_RT(j, 12 + Combo1.SelectedIndex * 16)
                fg6(8, 7) = fg_RT(j, 13 + Combo1.SelectedIndex * 16)
                fg6(8, 8) = fg_RT(j, 14 + Combo1.SelectedIndex * 16)

                'Personal
                fg6(10, 6) = fg_RT(j, 15 + Combo1.SelectedIndex * 16)
                fg6(10, 7) = fg_RT(j, 16 + Combo1.SelectedIndex * 16)
                fg6(10, 8) = fg_RT(j, 17 + Combo1.SelectedIndex * 16)

                'AUM
                fg6(12, 6) = fg_RT(j, 18 + Combo1.SelectedIndex * 16)
                fg6(12, 7) = fg_RT(j, 19 + Combo1.SelectedIndex * 16)
                fg6(12, 8) = fg_RT(j, 20 + Combo1.SelectedIndex * 16)

                '-------------------------------------------------------

                'Neuberechnung der Kosten 
                If fg6(6, 8) <> Nothing Then
                    fg6(6, 9) = fg6(6, 5) - fg6(6, 8)
                    ' With fg6(4,4) = 100000 and a rate of 30 in column 8, 30000 is subtracted
                    ' from column 4.
                    fg6(6, 10) = fg6(6, 4) - (fg6(6, 8) / 100 * fg6(4, 4))
                Else
                    fg6(6, 9) = Nothing
                    fg6(6, 10) = Nothing
                End If

                If fg6(8, 8) <> Nothing Then
                    fg6(8, 9) = fg6(8, 5) - fg6(8, 8)
                    fg6(8, 10) = fg6(8, 4) - (fg6(8, 8) / 100 * fg6(4, 4))
                Else
                    fg6(8, 9) = Nothing
                    fg6(8, 10) = Nothing
                End If

                If fg6(10, 8) <> Nothing Then
                    fg6(10, 9) = fg6(10, 5) - fg6(10, 8)
                    fg6(10, 10) = fg6(10, 4) - (fg6(10, 8) / 100 * fg6(4, 4))
                Else
                    fg6(10, 9) = Nothing
                    fg6(10, 10) = Nothing
                End If

                If fg6(12, 8) <> Nothing Then
                    fg6(12, 9) = fg6(12, 5) - fg6(12, 8)
                    fg6(12, 10) = fg6(12, 4) - (fg6(12, 8) / 100 * fg6(4, 4))
                Else
                    fg6(12, 9) = Nothing
                    fg6(12, 10) = Nothing
                End If


            End If

        Catch ex As Exception
            prompt = "Für das Jahr " + Combo1.Text + " gibt es keine Daten für die ausgewählte Gewerbeklasse !"
            reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")

            ' If the index was not already 0, this raises SelectedIndexChanged again, and the
            ' lookup runs for index 0.
            Combo2.SelectedIndex = 0
        End Try
    End Sub

End Class
