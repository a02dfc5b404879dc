' Switches the result area of the leasing form between five grids and lays out whichever one is
' chosen. Every grid stays on the form and keeps its data: the chosen one is moved to (6,40) and
' all others are parked at (10000,10000). Combo5's index picks the view. A change in Combo1 first
' recomputes fgEff through effzinsglobal and refreshes effzins, and only then redraws. Views 1 and
' 5 share the single visible grid fgEffzins, which is refilled by copying from fgEff or fgEffnSt.
' Errors are reported in a message box instead of being passed on.
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel


Partial Public Class Leasing_Rate
    Inherits System.Windows.Forms.Form

#Region "Darstellungsteil"

    ''' <summary>
    ''' Builds the view for Combo5's current index. Index 0 shows fg, 1 shows fgEff via fgEffzins, 2
    ''' builds the summary in fgG, 3 shows fgSteu, 4 shows fgnSt and 5 shows fgEffnSt via fgEffzins.
    ''' Any other index, such as -1, matches no case and leaves the layout unchanged. fg.Height is
    ''' the reference height for the other grids, so fg must be sized before they are.
    ''' </summary>
    Private Sub ergebnisdarstellung()
        Try
            Select Case Combo5.SelectedIndex
                Case 0
                    'Standard, überschreibt andere Tabs
                    For i = 0 To fg.Cols.Count - 1
                        ' Every column is zeroed first so that only columns 1, 3 and 7 become
                        ' visible. Their widths are 70 + 80 + 120 = 270, which fits inside the
                        ' grid width of 295.
                        fg.Cols(i).Width = 0
                    Next
                    fg.Location = New Point(6, 40)
                    fgEffzins.Location = New Point(10000, 10000)
                    fgG.Location = New Point(10000, 10000)
                    fgSteu.Location = New Point(10000, 10000)
                    fgnSt.Location = New Point(10000, 10000)
                    fg.Cols(3).Format = "##,##0.00"
                    fg.Cols(1).Width = 70
                    fg.Cols(3).Width = 80
                    fg.Cols(7).Width = 120
                    fg.Width = 295

                    ' The header texts in row 0 are rewritten on each call, so whatever the grid's
                    ' data source puts there is replaced.
                    fg(0, 1) = "Datum"
                    fg(0, 3) = "Betrag"
                    fg(0, 7) = "Vorgang"
                    ' Moves the selection to cell (0,0). That is the header cell of the zero-width
                    ' column 0, so no visible data cell looks selected.
                    fg.Select(0, 0, 0, 0)

                Case 1
                    'Effektivzinstabelle, überschreibt Standardtab
                    fg.Location = New Point(10000, 10000)
                    fgEffzins.Location = New Point(6, 40)
                    fgG.Location = New Point(10000, 10000)
                    fgSteu.Location = New Point(10000, 10000)
                    fgnSt.Location = New Point(10000, 10000)
                    ' Takes its height from fg so every view fills the same area.
                    fgEffzins.Height = fg.Height
                    fgEffzins.Width = 622
                    ' The size is matched to the source before the cell-by-cell copy, so rows from
                    ' an earlier, longer fill are dropped. For example, if fgEff has 40 rows and
                    ' fgEffzins had 60, rows 40 to 59 disappear. The source needs at least nine
                    ' columns, or the Cols(8) accesses below raise and end in the message box.
                    fgEffzins.Rows.Count = fgEff.Rows.Count
                    fgEffzins.Cols.Count = fgEff.Cols.Count

                    For i = 0 To fgEff.Rows.Count - 1
                        For j = 0 To fgEff.Cols.Count - 1
                            fgEffzins(i, j) = fgEff(i, j)
                        Next
                    Next
                    fgEffzins.Cols(0).Width = 0
                    fgEffzins.Cols(1).Width = 70
                    fgEffzins.Cols(2).Width = 80
                    fgEffzins.Cols(3).Width = 120
                    fgEffzins.Cols(6).Width = 105
                    fgEffzins.Cols(7).Width = 90
                    fgEffzins.Cols(8).Width = 95
                    fgEffzins.Width = 675
                    fgEffzins.Cols(2).Format = "##,##0.00"
                    fgEffzins.Cols(3).Format = "##,##0.00"
                    ' Combo1 index 3 gives column 5 three decimals. Every other index shows it as
                    ' a whole number.
                    If Combo1.SelectedIndex = 3 Then
                        fgEffzins.Cols(5).Format = "##,##0.000"
                    Else
                        fgEffzins.Cols(5).Format = "##,##0"
                    End If
                    ' Both branches add up to the same visible width of 650. Index 0 gives
                    ' 70+80+120+40+50+105+90+95, and the other indexes give
                    ' 70+80+120+0+90+105+90+95. Either way the total fits inside the grid width of
                    ' 675.
                    If Combo1.SelectedIndex = 0 Then
                        fgEffzins.Cols(4).Width = 40
                        fgEffzins.Cols(5).Width = 50
                    Else
                        fgEffzins.Cols(4).Width = 0
                        fgEffzins.Cols(5).Width = 90
                    End If
                    ' Five decimals in column 6, the same precision the Combo1 handler uses for
                    ' effzins.
                    fgEffzins.Cols(6).Format = "##,##0.00000"
                    fgEffzins.Cols(7).Format = "##,##0.00"
                    fgEffzins.Cols(8).Format = "##,##0.00"
                    fgEffzins.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    fgEffzins.Select(0, 0, 0, 0)

                Case 2
                    'Gesamtaufstellung, überschreibt andere Tabs
                    fgG.Clear()
                    fgG.Rows.Count = 30
                    fg.Location = New Point(10000, 10000)
                    fgEffzins.Location = New Point(10000, 10000)
                    fgG.Location = New Point(6, 40)
                    fgSteu.Location = New Point(10000, 10000)
                    fgnSt.Location = New Point(10000, 10000)

                    fgG(1, 1) = "Anschaffungswert"
                    fgG(1, 2) = Format(AK.Value, "##,##.00")

                    fgG(2, 1) = "Anschaffungsdatum"
                    fgG(2, 2) = AK_Datum.Value

                    fgG(3, 1) = "Sonderzahlung"
                    fgG(3, 2) = Format(Sz.Value, "##,##.00")

                    fgG(4, 1) = "Datum der Sonderzahlung"
                    fgG(4, 2) = Sz_Datum.Value

                    fgG(5, 1) = "laufende Leasingrate"
                    fgG(5, 2) = Format(Leasingrate, "##,##.00")

                    fgG(6, 1) = "1. Leasingratenzahlung"
                    fgG(6, 2) = Leasing_Datum.Value

                    fgG(7, 1) = "Zahlungsweise (Monate)"
                    fgG(7, 2) = combo2.Text

                    fgG(8, 1) = "Anzahl Leasingraten"
                    fgG(8, 2) = Ratenzahl.Value

                    fgG(9, 1) = "Vereinbarter Restwert"
                    fgG(9, 2) = Format(restwert.Value, "##,##.00")

                    fgG(10, 1) = "Datum der Restwertzahlung"
                    fgG(10, 2) = RW_Datum.Value

                    fgG(12, 1) = "Leasingraten"
                    fgG(12, 2) = Format(Leasingraten.Value, "##,##.00")

                    fgG(13, 1) = "+ Sonderzahlung"
                    fgG(13, 2) = Format(Sonderzahlung.Value, "##,##.00")

                    fgG(14, 1) = "+ Restwert"
                    fgG(14, 2) = Format(RW.Value, "##,##.00")

                    ' j is the running row index for the optional lines. With Check2 checked it
                    ' ends at 19: tax saving 15, total 16, gross rate 18, net rate 19. Unchecked
                    ' it ends at 17: total 15, gross rate 17. Rows 11 and the one before the rate
                    ' stay empty as spacers, and the final row count is j + 1.
                    j = 14

                    If Check2.Checked = True Then
                        j = j + 1
                        fgG(j, 1) = "./. Steuerersparnis"
                        fgG(j, 2) = Steuerersparnis.Value
                    End If

                    j = j + 1
                    fgG(j, 1) = "= Gesamtzahlungen"
                    fgG(j, 2) = Format(GesZnSt.Value, "##,##.00")
                    j = j + 2
                    ' Combo1.Text is appended so the label names the period the rate refers to.
                    fgG(j, 1) = "Effektivzins vor Steuern /" & Combo1.Text
                    fgG(j, 2) = effzins.Value

                    If Check2.Checked = True Then
                        j = j + 1
                        fgG(j, 1) = "Effektivzins nach Steuern /" & Combo1.Text
                        fgG(j, 2) = EZinSt.Value

                    End If
                    ' Keeps only the label and value columns. Row 0 and column 0 are then hidden
                    ' by giving them zero size.
                    fgG.Cols.Count = 3
                    fgG.Rows(0).Height = 0
                    fgG.Cols(0).Width = 0
                    fgG.Cols(1).Width = 200
                    fgG.Cols(2).Width = 120
                    fgG.Cols(2).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
                    fgG.Height = fg.Height
                    fgG.Width = 345
                    'Reset,sonst Anzeige unsauber
                    fgG.Rows.Count = j + 1


                Case 3
                    'Steueraufstellung, überschreibt andere Tabs
                    fgSteu.Location = New Point(6, 40)
                    fg.Location = New Point(10000, 10000)
                    fgEffzins.Location = New Point(10000, 10000)
                    fgG.Location = New Point(10000, 10000)
                    fgnSt.Location = New Point(10000, 10000)

                    fgSteu.Height = fg.Height

                    ' Column 1 (year) keeps its default format, and every column from 2 on gets
                    ' the amount format.
                    For i = 2 To fgSteu.Cols.Count - 1
                        fgSteu.Cols(i).Format = "##,##0.00"
                    Next

                    fgSteu.Cols(0).Width = 0
                    fgSteu.Cols(1).Width = 50 'Jahr
                    fgSteu.Cols(2).Width = 70 'AfA
                    fgSteu.Cols(3).Width = 70 'Zinsannt
                    fgSteu.Cols(4).Width = 70  'abzugsfähiger Betrag
                    fgSteu.Cols(5).Width = 70 'Spitzsteuersatz
                    fgSteu.Cols(6).Width = 70  'Ersparnis
                    fgSteu.Cols(7).Width = 70  'Kommunalsteuer
                    fgSteu.Cols(8).Width = 70  'solidaritätszuschlag
                    fgSteu.Cols(9).Width = 70  'Lohnsteuer
                    fgSteu.Cols(10).Width = 70 'abzugsfähiger Betrag
                    fgSteu.Cols(11).Width = 70 'Fiktiver Lohnsteuersatz
                    fgSteu.Cols(12).Width = 100 'Steuerersparnis
                    fgSteu.Width = 875
                    ' rb1 hides columns 10 and 11, giving 875 - 140 = 735. rb3 or rb4 hide columns
                    ' 5 to 8, giving 875 - 280 = 595. With none of these checked, all columns show
                    ' in 875, where the widths add up to 850.
                    If rb1.Checked Then
                        fgSteu.Cols(10).Width = 0
                        fgSteu.Cols(11).Width = 0
                        fgSteu.Width = 735
                    ElseIf rb3.Checked Or rb4.Checked Then
                        fgSteu.Cols(5).Width = 0
                        fgSteu.Cols(6).Width = 0
                        fgSteu.Cols(7).Width = 0
                        fgSteu.Cols(8).Width = 0
                        fgSteu.Width = 595
                    End If
                    fgSteu.Select(0, 0, 0, 0)

                Case 4

                    'Ausstehende Zahlungen, überschreibt andere Tabs
                    For i = 0 To fgnSt.Cols.Count - 1
                        fgnSt.Cols(i).Width = 0
                    Next

                    fg.Location = New Point(10000, 10000)
                    fgEffzins.Location = New Point(10000, 10000)
                    fgG.Location = New Point(10000, 10000)
                    fgSteu.Location = New Point(10000, 10000)
                    fgnSt.Location = New Point(6, 40)
                    fgnSt.Cols(3).Format = "##,##0.00"
                    fgnSt.Cols(1).Width = 70
                    fgnSt.Cols(3).Width = 80
                    fgnSt.Cols(7).Width = 120
                    fgnSt.Width = 295
                    fgnSt(0, 1) = "Datum"
                    fgnSt(0, 3) = "Betrag"
                    fgnSt(0, 7) = "Vorgang"
                    fgnSt.Select(0, 0, 0, 0)

                Case 5
                    'Effektivzinstabelle (Netto), überschreibt Standardtab
                    fg.Location = New Point(10000, 10000)
                    fgEffzins.Location = New Point(6, 40)
                    fgG.Location = New Point(10000, 10000)
                    fgSteu.Location = New Point(10000, 10000)
                    fgnSt.Location = New Point(10000, 10000)
                    fgEffzins.Height = fg.Height
                    fgEffzins.Width = 622
                    fgEffzins.Rows.Count = fgEffnSt.Rows.Count
                    fgEffzins.Cols.Count = fgEffnSt.Cols.Count

                    For i = 0 To fgEffnSt.Rows.Count - 1
                        For j = 0 To fgEffnSt.Cols.Count - 1
                            fgEffzins(i, j) = fgEffnSt(i, j)
                        Next
                    Next
                    fgEffzins.Cols(0).Width = 0
                    fgEffzins.Cols(1).Width = 70
                    fgEffzins.Cols(2).Width = 80
                    fgEffzins.Cols(3).Width = 120
                    fgEffzins.Cols(6).Width = 105
                    fgEffzins.Cols(7).Width = 90
                    fgEffzins.Cols(8).Width = 95
                    fgEffzins.Width = 675
                    fgEffzins.Cols(2).Format = "##,##0.00"
                    fgEffzins.Cols(3).Format = "##,##0.00"
                    If Combo1.SelectedIndex = 3 Then
                        fgEffzins.Cols(5).Format = "##,##0.000"
                    Else
                        fgEffzins.Cols(5).Format = "##,##0"
                    End If
                    If Combo1.SelectedIndex = 0 Then
                        fgEffzins.Cols(4).Width = 40
                        fgEffzins.Cols(5).Width = 50
                    Else
                        fgEffzins.Cols(4).Width = 0
                        fgEffzins.Cols(5).Width = 90
                    End If
                    fgEffzins.Cols(6).Format = "##,##0.00000"
                    fgEffzins.Cols(7).Format = "##,##0.00"
                    fgEffzins.Cols(8).Format = "##,##0.00"
                    fgEffzins.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    fgEffzins.Select(0, 0, 0, 0)
            End Select

        Catch ex As Exception
            ' Any failure in building a view lands here. The view may then be only partly laid
            ' out.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

#End Region

#Region "Ll-Eventhandler"


    ''' <summary>
    ''' Every change of the view selection rebuilds the display immediately.
    ''' </summary>
    Private Sub Combo5_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo5.SelectedIndexChanged
        ergebnisdarstellung()
    End Sub

    Private Sub combo1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo1.SelectedIndexChanged
        Try
            ' Nothing is recomputed while ErgBox is hidden.
            If ErgBox.Visible = True Then
                'fgEff aktualisieren
                fgEff.Clear()
                ' fgEff is emptied before effzinsglobal refills it from fg using the chosen Combo1
                ' index, which also sets effektivzins. A SelectedIndex of -1 makes CByte overflow,
                ' and the catch below reports that.
                effzinsglobal(fg, CByte(Combo1.SelectedIndex), fgEff, effektivzins, existiert)
                ' Shows the rate with five decimals and a percent sign. For example, 4.5 becomes
                ' 4.50000 %, with the separators of the current culture. Only views 1 and 2 are
                ' redrawn next because they read fgEff or effzins. The other views, including 5
                ' which reads fgEffnSt, are left as they are.
                effzins.Value = Format(effektivzins, "##,##0.00000") & " %"
                'dann Tabelle anzeigen, wenn das der angezeigte Tab ist
                If Combo5.SelectedIndex = 1 Or Combo5.SelectedIndex = 2 Then ergebnisdarstellung()
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

#End Region

End Class
