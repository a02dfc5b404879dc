' Lays out the result area of the financing comparison form. Combo5 picks one of seven grids:
' dealer, bank or difference, each as a plain payment list or an effective-interest table, or the
' summary fgG. Every case sets the location of all seven grids, so the chosen one sits at (6, 40)
' and the other six move to (10000, 10000). Grid contents are not computed here; the method only
' sets widths, formats and headers. The summary case is the exception and writes its rows from the
' current control values, the rate tables fgH and fgB, and the existiert and empfehlung state.
Imports System.Math
Imports C1.Win.C1Excel
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports C1.C1Pdf
Imports Microsoft.Win32
Partial Public Class Kfz_Finanzierung
    Inherits System.Windows.Forms.Form
#Region "Darstellung der Ergebnisse in der FlexGrid"
    ''' <summary>
    ''' Lays out the result grid for the current Combo5 selection. Call it after the grids hold
    ''' their results, because it only formats and reads them. Selections outside 0 to 6 match no
    ''' case and change nothing but the cleared TTs box.
    ''' </summary>
    Private Sub ergebnisdarstellung()

        ' Any exception shows a message box prefixed with "Fehler: " and is not rethrown, so the
        ' layout can be left half applied.
        Try
            ' Clears the warning box on every call, so the case-5 notice does not persist when
            ' another view is chosen.
            TTs.Text = ""
            TTs.BackColor = Color.Empty

            Select Case Combo5.SelectedIndex
                Case 0 ' Autohändler

                    ' Uses a fixed height of 149. The effective-interest views for the dealer and
                    ' difference later copy this height from fg_H.
                    fg_H.Height = 149

                    ' Hides every column first. Only the three columns widened below stay visible,
                    ' so extra columns in the payment list never show.
                    For i = 0 To fg_H.Cols.Count - 1
                        fg_H.Cols(i).Width = 0
                    Next


                    fg_H.Location = New System.Drawing.Point(6, 40)
                    ' Moves the other grids outside the form area instead of hiding them, so only
                    ' the grid placed at (6, 40) can be seen.
                    fg_B.Location = New System.Drawing.Point(10000, 10000)
                    fg_D.Location = New System.Drawing.Point(10000, 10000)
                    fgG.Location = New System.Drawing.Point(10000, 10000)
                    fg_EffH.Location = New System.Drawing.Point(10000, 10000)
                    fg_EFFB.Location = New System.Drawing.Point(10000, 10000)
                    fg_EffD.Location = New System.Drawing.Point(10000, 10000)



                    ' Only the amount column gets a number format here; dates and process text
                    ' show as stored.
                    fg_H.Cols(3).Format = "##,##0.00"

                    fg_H.Cols(1).Width = 70
                    fg_H.Cols(3).Width = 80
                    fg_H.Cols(7).Width = 120

                    ' The shown columns measure 70 + 80 + 120 = 270, so the grid is 25 wider than
                    ' its columns.
                    fg_H.Width = 295

                    ' Writes the headers into fixed row 0 on every call, replacing whatever the
                    ' grid held there.
                    fg_H(0, 1) = "Datum"
                    fg_H(0, 3) = "Betrag"
                    fg_H(0, 7) = "Vorgang"



                    ' Collapses the selection to the single top-left cell, so no data cell shows
                    ' as selected.
                    fg_H.Select(0, 0, 0, 0)


                Case 1 ' Autohändler, Effektivverzinsung

                    fg_H.Location = New System.Drawing.Point(10000, 10000)
                    fg_B.Location = New System.Drawing.Point(10000, 10000)
                    fg_D.Location = New System.Drawing.Point(10000, 10000)
                    fgG.Location = New System.Drawing.Point(10000, 10000)
                    fg_EffH.Location = New System.Drawing.Point(6, 40)
                    fg_EFFB.Location = New System.Drawing.Point(10000, 10000)
                    fg_EffD.Location = New System.Drawing.Point(10000, 10000)

                    ' Matches the height of the dealer payment list, which case 0 sets to 149.
                    fg_EffH.Height = fg_H.Height
                    fg_EffH.Width = 622

                    fg_EffH.Cols(0).Width = 0 ' laufende Nummer ausblenden
                    fg_EffH.Cols(1).Width = 70
                    fg_EffH.Cols(2).Width = 80
                    fg_EffH.Cols(3).Width = 120
                    fg_EffH.Cols(6).Width = 105
                    fg_EffH.Cols(7).Width = 90
                    fg_EffH.Cols(8).Width = 95
                    ' This later width overrides the 622 set above, so 675 is the width that takes
                    ' effect.
                    fg_EffH.Width = 675
                    fg_EffH.Cols(2).Format = "##,##0.00"
                    fg_EffH.Cols(3).Format = "##,##0.00"


                    ' Column 5 shows three decimals only when fgVW(1, 1) is 3, and is whole
                    ' numbers for every other value.
                    If fgVW(1, 1) = 3 Then
                        fg_EffH.Cols(5).Format = "##,##0.000"
                    Else
                        fg_EffH.Cols(5).Format = "##,##0"
                    End If


                    ' When fgVW(1, 1) is 0, column 4 is shown and column 5 is narrow. Otherwise
                    ' column 4 collapses and column 5 widens to 90. The two columns always add up
                    ' to 90 or 90.
                    If fgVW(1, 1) = 0 Then
                        fg_EffH.Cols(4).Width = 40
                        fg_EffH.Cols(5).Width = 50
                    Else
                        fg_EffH.Cols(4).Width = 0
                        fg_EffH.Cols(5).Width = 90
                    End If

                    ' Column 6 keeps five decimals, more than the two used by the amount columns 7
                    ' and 8.
                    fg_EffH.Cols(6).Format = "##,##0.00000"
                    fg_EffH.Cols(7).Format = "##,##0.00"
                    fg_EffH.Cols(8).Format = "##,##0.00"


                    ' Centres only the header row; data rows keep their column alignment.
                    fg_EffH.Rows(0).TextAlign = TextAlignEnum.CenterCenter

                    fg_EffH.Select(0, 0, 0, 0)

                Case 2 ' Bank

                    ' Same three-column layout as the dealer list in case 0, applied to the bank
                    ' grid fg_B.
                    For i = 0 To fg_B.Cols.Count - 1
                        fg_B.Cols(i).Width = 0
                    Next


                    fg_B.Height = 149

                    fg_H.Location = New System.Drawing.Point(10000, 10000)
                    fg_B.Location = New System.Drawing.Point(6, 40)
                    fg_D.Location = New System.Drawing.Point(10000, 10000)
                    fgG.Location = New System.Drawing.Point(10000, 10000)
                    fg_EffH.Location = New System.Drawing.Point(10000, 10000)
                    fg_EFFB.Location = New System.Drawing.Point(10000, 10000)
                    fg_EffD.Location = New System.Drawing.Point(10000, 10000)


                    fg_B.Cols(3).Format = "##,##0.00"


                    fg_B.Cols(1).Width = 70
                    fg_B.Cols(3).Width = 80
                    fg_B.Cols(7).Width = 120
                    fg_B.Width = 295

                    fg_B(0, 1) = "Datum"
                    fg_B(0, 3) = "Betrag"
                    fg_B(0, 7) = "Vorgang"

                    fg_B.Select(0, 0, 0, 0)

                Case 3 ' Bank, Effektivverzinsung
                  
                    fg_H.Location = New System.Drawing.Point(10000, 10000)
                    fg_B.Location = New System.Drawing.Point(10000, 10000)
                    fg_D.Location = New System.Drawing.Point(10000, 10000)
                    fgG.Location = New System.Drawing.Point(10000, 10000)
                    fg_EffH.Location = New System.Drawing.Point(10000, 10000)

                    fg_EFFB.Location = New System.Drawing.Point(6, 40)
                    fg_EffD.Location = New System.Drawing.Point(10000, 10000)

                    ' Copies fg_B's height, which case 2 sets to 149, in the same way the dealer
                    ' table copies fg_H.
                    fg_EFFB.Height = fg_B.Height
                    fg_EFFB.Width = 622

                    fg_EFFB.Cols(0).Width = 0 ' laufende Nummer ausblenden
                    fg_EFFB.Cols(1).Width = 70
                    fg_EFFB.Cols(2).Width = 80
                    fg_EFFB.Cols(3).Width = 120
                    fg_EFFB.Cols(6).Width = 105
                    fg_EFFB.Cols(7).Width = 90
                    fg_EFFB.Cols(8).Width = 95
                    fg_EFFB.Width = 675
                    fg_EFFB.Cols(2).Format = "##,##0.00"
                    fg_EFFB.Cols(3).Format = "##,##0.00"


                    ' Same fgVW(1, 1) rules as the dealer effective-interest table: 3 gives three
                    ' decimals, and 0 shows column 4.
                    If fgVW(1, 1) = 3 Then
                        fg_EFFB.Cols(5).Format = "##,##0.000"
                    Else
                        fg_EFFB.Cols(5).Format = "##,##0"
                    End If

                    If fgVW(1, 1) = 0 Then
                        fg_EFFB.Cols(4).Width = 40
                        fg_EFFB.Cols(5).Width = 50
                    Else
                        fg_EFFB.Cols(4).Width = 0
                        fg_EFFB.Cols(5).Width = 90
                    End If

                    fg_EFFB.Cols(6).Format = "##,##0.00000"
                    fg_EFFB.Cols(7).Format = "##,##0.00"
                    fg_EFFB.Cols(8).Format = "##,##0.00"

                    fg_EFFB.Rows(0).TextAlign = TextAlignEnum.CenterCenter

                    fg_EFFB.Select(0, 0, 0, 0)

                Case 4 ' Differenz

                    ' Same three-column layout as cases 0 and 2, applied to the difference grid
                    ' fg_D.
                    fg_D.Height = 149

                    For i = 0 To fg_D.Cols.Count - 1
                        fg_D.Cols(i).Width = 0
                    Next


                    fg_H.Location = New System.Drawing.Point(10000, 10000)
                    fg_B.Location = New System.Drawing.Point(10000, 10000)
                    fg_D.Location = New System.Drawing.Point(6, 40)
                    fgG.Location = New System.Drawing.Point(10000, 10000)
                    fg_EffH.Location = New System.Drawing.Point(10000, 10000)
                    fg_EFFB.Location = New System.Drawing.Point(10000, 10000)
                    fg_EffD.Location = New System.Drawing.Point(10000, 10000)


                    fg_D.Cols(3).Format = "##,##0.00"

                    fg_D.Cols(1).Width = 70
                    fg_D.Cols(3).Width = 80
                    fg_D.Cols(7).Width = 120
                    fg_D.Width = 295

                    fg_D(0, 1) = "Datum"
                    fg_D(0, 3) = "Betrag"
                    fg_D(0, 7) = "Vorgang"

                    fg_D.Select(0, 0, 0, 0)

                Case 5 ' Differenz, Effektivverzinsung

                    ' When existiert is False, the grid is hidden and a salmon-coloured notice
                    ' explains that no effective rate exists for the difference investment. It is
                    ' still moved into place and formatted below, so a later True result only
                    ' needs Visible set back.
                    If existiert = False Then
                        TTs.BackColor = Color.FromArgb(255, 160, 122)
                        TTs.Text = "Es gibt keinen Effektivzins für die Differenzinvestition."
                        fg_EffD.Visible = False
                    Else
                        ' Visible must be restored here because the False branch on an earlier
                        ' call may have turned it off. No other case touches Visible.
                        fg_EffD.Visible = True
                        TTs.Text = ""
                        TTs.BackColor = Color.Empty
                    End If

            
                    fg_H.Location = New System.Drawing.Point(10000, 10000)
                    fg_B.Location = New System.Drawing.Point(10000, 10000)
                    fg_D.Location = New System.Drawing.Point(10000, 10000)
                    fgG.Location = New System.Drawing.Point(10000, 10000)
                    fg_EffH.Location = New System.Drawing.Point(10000, 10000)
                    fg_EFFB.Location = New System.Drawing.Point(10000, 10000)
                    fg_EffD.Location = New System.Drawing.Point(6, 40)


                    ' Takes fg_H's height, not fg_D's. Both are set to 149 in their own cases.
                    fg_EffD.Height = fg_H.Height
                    fg_EffD.Width = 622

                    fg_EffD.Cols(0).Width = 0 ' laufende Nummer ausblenden
                    fg_EffD.Cols(1).Width = 70
                    fg_EffD.Cols(2).Width = 80
                    fg_EffD.Cols(3).Width = 120
                    fg_EffD.Cols(6).Width = 105
                    fg_EffD.Cols(7).Width = 90
                    fg_EffD.Cols(8).Width = 95
                    fg_EffD.Width = 675
                    fg_EffD.Cols(2).Format = "##,##0.00"
                    fg_EffD.Cols(3).Format = "##,##0.00"


                    If fgVW(1, 1) = 3 Then
                        fg_EffD.Cols(5).Format = "##,##0.000"
                    Else
                        fg_EffD.Cols(5).Format = "##,##0"
                    End If

                    If fgVW(1, 1) = 0 Then
                        fg_EffD.Cols(4).Width = 40
                        fg_EffD.Cols(5).Width = 50
                    Else
                        fg_EffD.Cols(4).Width = 0
                        fg_EffD.Cols(5).Width = 90
                    End If

                    fg_EffD.Cols(6).Format = "##,##0.00000"
                    fg_EffD.Cols(7).Format = "##,##0.00"
                    fg_EffD.Cols(8).Format = "##,##0.00"


                    fg_EffD.Rows(0).TextAlign = TextAlignEnum.CenterCenter

                    fg_EffD.Select(0, 0, 0, 0)

                Case 6 ' Zusammenfassung

                    fg_H.Location = New System.Drawing.Point(10000, 10000)
                    fg_B.Location = New System.Drawing.Point(10000, 10000)
                    fg_D.Location = New System.Drawing.Point(10000, 10000)
                    fg_EffH.Location = New System.Drawing.Point(10000, 10000)
                    fg_EFFB.Location = New System.Drawing.Point(10000, 10000)
                    fg_EffD.Location = New System.Drawing.Point(10000, 10000)

                    fgG.Location = New System.Drawing.Point(6, 40)
                    ' Removes the previous summary before the rows are rewritten, so each
                    ' selection of this view rebuilds it from the current values.
                    fgG.Clear()
                    ' Thirty rows plus one per rate table row are allocated before filling. When
                    ' both sides use fixed instalments, the last write lands on row 29. Each
                    ' filled row of the rate table adds one more.
                    fgG.Rows.Count = 30 + fgH.Rows.Count + fgB.Rows.Count


                    ' j is the last row written. Each entry increments it first, so the first line
                    ' lands on row 1, and row 0 is later hidden.
                    j = 0

                    j = j + 1
                    fgG(j, 1) = "Autohändler:"

                    j = j + 1
                    fgG(j, 1) = "Kaufpreis Autohändler"
                    ' The purchase price and credit need are stored as strings with two decimals.
                    ' Other values go in as the controls return them. The leading # means amounts
                    ' below 1 show no zero before the decimal separator.
                    fgG(j, 2) = Format(AK.Value, "##,##.00")

                    j = j + 1
                    fgG(j, 1) = "geleistete Anzahlung"
                    fgG(j, 2) = Anzahlung.Value

                    j = j + 1
                    fgG(j, 1) = "Kreditbedarf"
                    fgG(j, 2) = Format(Kreditbedarf.Value, "##,##.00")


                    ' SelectedIndex 1 writes the six loan parameters. Any other index lists the
                    ' dealer rate table fgH instead, with interval and payment mode taken from
                    ' Combo7 and Combo8.
                    If Combo1.SelectedIndex = 1 Then

                        j = j + 1
                        fgG(j, 1) = "Anzahl der Raten"
                        fgG(j, 2) = Ratenzahl.Value

                        j = j + 1
                        fgG(j, 1) = "Zahlungsabstand (Monate)"
                        fgG(j, 2) = Combo2.Text


                        j = j + 1
                        fgG(j, 1) = "Zahlungsweise"
                        fgG(j, 2) = Combo6.Text

                        j = j + 1
                        fgG(j, 1) = "Kreditzins " & combo3.Text & " %"
                        fgG(j, 2) = zins.Value

                        j = j + 1
                        fgG(j, 1) = "Bearbeitungsgebühr %"
                        fgG(j, 2) = BebGeb.Value

                        j = j + 1
                        fgG(j, 1) = "Rundung der Raten"
                        fgG(j, 2) = Combo4.Text
                    Else
                        For i = 1 To fgH.Rows.Count - 1

                            ' Only rows with from-rate, to-rate and amount all filled produce a
                            ' line. For example, a row holding 1, 12 and 250 becomes "1.Rate bis
                            ' 12.Rate je €" with 250 as the value.
                            If fgH(i, 1) <> "" And fgH(i, 2) <> "" And fgH(i, 3) <> "" Then

                                j = j + 1
                                fgG(j, 1) = fgH(i, 1) & ".Rate bis " & fgH(i, 2) & ".Rate je €"
                                fgG(j, 2) = fgH(i, 3)

                            End If

                        Next
                        j = j + 1
                        fgG(j, 1) = "Zahlungsabstand (Monate)"
                        fgG(j, 2) = Combo7.Text


                        j = j + 1
                        fgG(j, 1) = "Zahlungsweise"
                        fgG(j, 2) = Combo8.Text


                    End If
                    j = j + 1
                    fgG(j, 1) = "Gesamtzahlungen"
                    fgG(j, 2) = H_Gesamtkosten.Value

                    j = j + 1
                    ' Uses the on-screen caption of Label47 as the row label, so the summary
                    ' wording follows that label.
                    fgG(j, 1) = Label47.Text
                    fgG(j, 2) = H_effzins.Value


                    ' Skipping two rows leaves one blank row between the dealer and bank blocks.
                    j = j + 2
                    fgG(j, 1) = "Bank:"


                    j = j + 1
                    fgG(j, 1) = "Kaufpreis Autohändler"
                    fgG(j, 2) = Format(AK_B.Value, "##,##.00")

                    j = j + 1
                    fgG(j, 1) = "Barzahlungsrabatt"
                    ' The bank block adds a cash discount line that the dealer block lacks, so it
                    ' runs one row longer.
                    fgG(j, 2) = Rabatt.Value


                    j = j + 1
                    fgG(j, 1) = "Eigenkapital"
                    fgG(j, 2) = Anzahlung_B.Value

                    j = j + 1
                    fgG(j, 1) = "Kreditbedarf"
                    fgG(j, 2) = Format(Kreditbedarf_B.Value, "##,##.00")


                    ' Mirrors the dealer branch, with Combo1B choosing between parameters and the
                    ' bank rate table fgB.
                    If Combo1B.SelectedIndex = 1 Then

                        j = j + 1
                        fgG(j, 1) = "Anzahl der Raten"
                        fgG(j, 2) = Ratenzahl_B.Value

                        j = j + 1
                        fgG(j, 1) = "Zahlungsabstand (Monate)"
                        fgG(j, 2) = Combo2B.Text


                        j = j + 1
                        fgG(j, 1) = "Zahlungsweise"
                        fgG(j, 2) = Combo6b.Text

                        j = j + 1
                        ' The label's unit text comes from combo3, the same control used in the
                        ' dealer block, while the value comes from zins_B.
                        fgG(j, 1) = "Kreditzins " & combo3.Text & " %"
                        fgG(j, 2) = zins_B.Value

                        j = j + 1
                        fgG(j, 1) = "Bearbeitungsgebühr %"
                        fgG(j, 2) = BebGeb_B.Value

                        j = j + 1
                        fgG(j, 1) = "Rundung der Raten"
                        fgG(j, 2) = Combo4b.Text
                    Else
                        For i = 1 To fgB.Rows.Count - 1

                            ' Same filter as for fgH: a bank rate row is listed only when all
                            ' three cells are non-empty.
                            If fgB(i, 1) <> "" And fgB(i, 2) <> "" And fgB(i, 3) <> "" Then

                                j = j + 1
                                fgG(j, 1) = fgB(i, 1) & ".Rate bis " & fgB(i, 2) & ".Rate je €"
                                fgG(j, 2) = fgB(i, 3)

                            End If

                        Next
                        j = j + 1
                        fgG(j, 1) = "Zahlungsabstand (Monate)"
                        fgG(j, 2) = Combo7b.Text


                        j = j + 1
                        fgG(j, 1) = "Zahlungsweise"
                        fgG(j, 2) = Combo8b.Text


                    End If

                    j = j + 1
                    fgG(j, 1) = "Gesamtzahlungen"
                    fgG(j, 2) = B_Gesamtkosten.Value

                    j = j + 1
                    fgG(j, 1) = Label55.Text
                    fgG(j, 2) = B_Effzins.Value


                    ' Another blank row separates the comparison rate from the bank block.
                    j = j + 2
                    fgG(j, 1) = "Vergleichszins"
                    fgG(j, 2) = D_Effzins.Value


                    j = j + 1
                    fgG(j, 1) = "Empfehlung"
                    ' Writes the recommendation text exactly as held in empfehlung.
                    fgG(j, 2) = empfehlung

                    ' Cuts the grid to three columns: column 0 is hidden, column 1 holds the
                    ' labels and column 2 holds the right-aligned values.
                    fgG.Cols.Count = 3

                    ' Hides fixed row 0, since the summary has no header.
                    fgG.Rows(0).Height = 0
                    fgG.Cols(0).Width = 0
                    fgG.Cols(1).Width = 170
                    fgG.Cols(2).Width = 250
                    fgG.Cols(2).TextAlign = TextAlignEnum.RightCenter
                    ' Takes its height from the rate table fgH, not from the 149 used by the
                    ' payment lists.
                    fgG.Height = fgH.Height
                    fgG.Width = 445

                    ' Trims the rows allocated in advance down to the last row written, so no
                    ' empty rows remain at the bottom.
                    fgG.Rows.Count = j + 1



            End Select

          
        Catch ex As Exception

            ' Reports only the exception message; the grids stay in whatever state they had
            ' reached.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
#End Region
End Class
