' Restores saved tax-selection settings into the Steuerartenauswahl controls and draws a one-year
' calendar grid, with one row per month and days placed in weekday-aligned columns.
' Einstellungen_laden reads the fGS grid from a comma-separated file, falls back to defaults on
' any error, then calls Steuertermine. Jahreskalender lays out the grid and records each month's
' first-day column in Startwerte. It then calls FeiTagKalender and colours the dates listed in Ffg
' and fgE. Leaving the year box validates the year and, for a four-character year, rebuilds the
' calendar and the working-day count.
Imports C1.Win.C1FlexGrid
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Einstellungen_laden() ' Laden der alten Einstellungen
        Try
            ' Each cell of fGS holds one saved value: column 1 rows 1–8 hold the check states,
            ' column 2 holds the combo indices, and (1,3) holds the CheckVA state. A missing or
            ' unreadable file, or a value CByte cannot convert, jumps to the Catch defaults.
            fGS.LoadGrid(dateiVerwaltung, FileFormatEnum.TextComma, FileFlags.AsDisplayed)
            Steuerartenauswahl.Combo1.SelectedIndex = CByte(fGS(1, 2)) 'Männer,Frauen..
            Steuerartenauswahl.Combo2.SelectedIndex = CByte(fGS(2, 2)) 'Bundesland
            Steuerartenauswahl.combo3.SelectedIndex = CByte(fGS(8, 2)) 'Fronleichnam 
            ' Only True sets a box; any other value leaves the box as it already was rather than
            ' unchecking it.
            If fGS(1, 1) = True Then Steuerartenauswahl.Check1.Checked = True
            If fGS(2, 1) = True Then Steuerartenauswahl.Check2.Checked = True
            If fGS(3, 1) = True Then Steuerartenauswahl.check3.Checked = True
            If fGS(4, 1) = True Then Steuerartenauswahl.check4.Checked = True
            If fGS(5, 1) = True Then Steuerartenauswahl.check5.Checked = True
            If fGS(6, 1) = True Then Steuerartenauswahl.check6.Checked = True
            If fGS(7, 1) = True Then Steuerartenauswahl.check7.Checked = True
            If fGS(8, 1) = True Then Steuerartenauswahl.Check8.Checked = True
            If fGS(1, 3) = True Then Steuerartenauswahl.CheckVA.Checked = True

        Catch
            ' Reached on any error, even after some fields above were already set; these defaults
            ' overwrite them.
            Steuerartenauswahl.Combo1.SelectedIndex = 0 'Männer,Frauen..
            Steuerartenauswahl.Combo2.SelectedIndex = 0 'Bundesland
            Steuerartenauswahl.combo3.SelectedIndex = 0 ' Fronleichnam

            Steuerartenauswahl.Check1.Checked = True
            Steuerartenauswahl.Check2.Checked = True
            Steuerartenauswahl.check3.Checked = True
            Steuerartenauswahl.check4.Checked = True
            Steuerartenauswahl.check5.Checked = True
            Steuerartenauswahl.check6.Checked = True
            Steuerartenauswahl.check7.Checked = True
            Steuerartenauswahl.Check8.Checked = True
            Steuerartenauswahl.CheckVA.Checked = True

        End Try
        ' Runs after both paths, so the tax dates come from whatever settings ended up in the
        ' controls.
        Steuerartenauswahl.Steuertermine()
    End Sub

    Private Sub Jahreskalender()
        Try
            grid.Clear()
            grid.Visible = True
            If Combo5.SelectedIndex = 0 Then
                fgE.Visible = False
                Label3.Visible = False
            Else
                fgE.Visible = True
                Label3.Visible = True
                Label3.Text = " = " & Combo5.Text
            End If

            With grid
                .Styles.Normal.WordWrap = True
                ' Column 0 holds the month names, columns 1–37 the day slots and column 38 the
                ' "A.Tage" column. Thirty-seven slots fit a 31-day month that starts on Sunday
                ' (column 7 + 30 = 37).
                .Cols.Count = 39 ' Spalten und Rows festlegen
                .Rows.Count = 13
                .Cols(0).Width = 75 ' Spaltenbreite festlegen
                .Rows(0).TextAlign = TextAlignEnum.CenterCenter
                .Cols(0).TextAlign = TextAlignEnum.CenterCenter

                For i = 1 To 37 ' Alle Spalten außer Spalte 0 und 38 behandeln
                    .Cols(i).Width = 23
                    .Cols(i).TextAlign = TextAlignEnum.CenterCenter
                Next
                .Cols(38).Width = 50


                For i = 1 To 12
                    .Rows(i).Height = 23
                Next

                grid(0, 0) = JahrK.Text ' Kalenderjahr

                grid(1, 0) = "Januar"                ' Zeilenüberschriften
                grid(2, 0) = "Februar"
                grid(3, 0) = "März"
                grid(4, 0) = "April"
                grid(5, 0) = "Mai"
                grid(6, 0) = "Juni"
                grid(7, 0) = "Juli"
                grid(8, 0) = "August"
                grid(9, 0) = "September"
                grid(10, 0) = "Oktober"
                grid(11, 0) = "November"
                grid(12, 0) = "Dezember"

                grid(0, 38) = "A.Tage"
                j = 0
                i = 1
                ' Five passes write the weekday initials Monday to Sunday into columns 1–35; the
                ' remaining slots 36 and 37 get Monday and Tuesday.
                Do 'Spaltenüberschriften MDMDMDM
                    j += 1
                    grid(0, i) = "M"
                    grid(0, i + 1) = "D"
                    grid(0, i + 2) = "M"
                    grid(0, i + 3) = "D"
                    grid(0, i + 4) = "F"
                    grid(0, i + 5) = "S"
                    grid(0, i + 6) = "S"
                    i += 7
                Loop Until j = 5
                grid(0, i + 0) = "M"
                grid(0, i + 1) = "D"


                ' A year that is not four characters long is replaced by the current year before
                ' any date strings are built.
                If Len(JahrK.Text) <> 4 Then JahrK.Value = Year(Today)

                For i = 1 To 12
                    Dim ersterTag
                    Dim tag As Integer
                    Dim tage As Integer
                    ' Weekday returns 1 for Sunday through 7 for Saturday by default. Sunday is
                    ' moved to 8, so tag maps Monday to column 1 and Sunday to column 7. Example:
                    ' a month starting on Wednesday gives 4, so day 1 sits in column 3 and day 31
                    ' in column 33.
                    ersterTag = Weekday(Trim("01." & Str(i) & "." & JahrK.Text))
                    If ersterTag = 1 Then ersterTag = 8
                    tag = ersterTag - 1
                    ' Startwerte(month) keeps the column of day 1, so day t of that month is later
                    ' found at column Startwerte(month) + t - 1.
                    Startwerte(i) = tag
                    Select Case i
                        Case 1, 3, 5, 7, 8, 10, 12 : tage = 31
                        Case 2
                            ' Counts down from 30 and stops at the first day.month.year string
                            ' that parses as a date, giving 29 in leap years and 28 otherwise.
                            For j = 30 To 1 Step -1
                                If IsDate(Str(j) & ".02." & JahrK.Text) Then Exit For
                            Next
                            tage = j
                        Case Else : tage = 30
                    End Select

                    grid(i, tag) = 1
                    For j = 2 To tage
                        grid(i, tag + j - 1) = j
                    Next
                Next

                ' Shades the Saturday/Sunday column pairs (6–7, 13–14, 20–21, 27–28, 34–35) across
                ' the header and all month rows.
                Dim rng As CellRange = grid.GetCellRange(0, 6, 12, 7)
                rng.Style = grid.Styles("yellow")
                rng = grid.GetCellRange(0, 13, 12, 14)
                rng.Style = grid.Styles("yellow")
                rng = grid.GetCellRange(0, 20, 12, 21)
                rng.Style = grid.Styles("yellow")
                rng = grid.GetCellRange(0, 27, 12, 28)
                rng.Style = grid.Styles("yellow")
                rng = grid.GetCellRange(0, 34, 12, 35)
                rng.Style = grid.Styles("yellow")

                rng = grid.GetCellRange(0, 38, 12, 38)
                rng.Style = grid.Styles("beige")


                .Col = 0
                .Row = 0
                .RowSel = 0
                .ColSel = 0
            End With

            FeiTagKalender()

            ' Rows of Ffg are read until the first empty date in column 2. Type "K" in column 4 is
            ' styled blue and anything else red. Example: 15 March with Startwerte(3) = 5 lands in
            ' row 3, column 19.
            For i = 1 To Ffg.Rows.Count - 1
                If Ffg(i, 2) = Nothing Then Exit For
                DatK1 = Ffg(i, 2)
                t = DatK1.Day
                M = Month(DatK1)
                grid.Col = Startwerte(M) + t - 1
                grid.Row = M
                grid.RowSel = M
                grid.ColSel = Startwerte(M) + t - 1
                If Trim(Ffg(i, 4)) = "K" Then
                    Dim rng As CellRange = grid.GetCellRange(M, Startwerte(M) + t - 1, M, Startwerte(M) + t - 1)
                    rng.Style = grid.Styles("blue")
                Else
                    Dim rng As CellRange = grid.GetCellRange(M, Startwerte(M) + t - 1, M, Startwerte(M) + t - 1)
                    rng.Style = grid.Styles("red")
                End If
            Next
            ' The cursor moves made while styling are undone by resetting the selection to the
            ' top-left cell.
            grid.Select(0, 0, 0, 0)

            ' fgE dates are styled green after the holidays, so a date found in both tables ends
            ' up green. This loop runs whatever Combo5 selects, including when fgE is hidden.
            For i = 1 To fgE.Rows.Count - 1
                If fgE(i, 2) = Nothing Then Exit For
                DatK1 = fgE(i, 2)
                t = DatK1.Day
                M = Month(DatK1)
                grid.Col = Startwerte(M) + t - 1
                grid.Row = M
                grid.RowSel = M
                grid.ColSel = Startwerte(M) + t - 1

                Dim rng As CellRange = grid.GetCellRange(M, Startwerte(M) + t - 1, M, Startwerte(M) + t - 1)

                rng.Style = grid.Styles("green")

            Next
            grid.Select(0, 0, 0, 0)


        Catch ex As Exception
            ' Any failure while building, such as a date string that does not parse, is only
            ' reported, and the grid stays partly filled.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub JahrK_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles JahrK.LostFocus
        Dim meldung As String
        Dim antwort
        ' Out-of-range years leave the field coloured and skip the rebuild entirely.
        If JahrK.Value < 1900 Or JahrK.Value > 2099 Then
            JahrK.BackColor = Color.FromArgb(255, 160, 122)
            meldung = "Das Programm lässt Datumseingaben nur zwischen den Jahren 1900 und 2099 zu."
            antwort = MsgBox(meldung, MsgBoxStyle.OkOnly, "Gültigkeit des Rechners")
        Else
            JahrK.BackColor = Color.Orange
            ' Years from 1900 to 2009 still go on to the rebuild, but only after this warning.
            If JahrK.Value < 2010 Then
                meldung = "Beachten Sie bitte :" & vbCr & vbCr & "In den vergangenen Jahren hat es sowohl Änderungen bei den gesetzlichen Feiertagen gegeben," & vbCr & "als auch bei den steuerlichen und sozialversicherungsrechtlichen Meldegründen und Meldefristen." & vbCr & "Daher ist der Rechner bei Jahreseingaben, die in der Vergangenheit liegen, nur eingeschränkt gültig."
                antwort = MsgBox(meldung, MsgBoxStyle.OkOnly, "Gültigkeit des Rechners")
            End If
            JahrK.BackColor = Color.Empty
            ' Only four-character years trigger the rebuild. Arbeitstage is handed ArbTage, and
            ' the label then shows its value.
            If Len(JahrK.Text) = 4 Then
                Jahreskalender()
                Arbeitstage(ArbTage)
                Label4.Text = "Arbeitstage: " & ArbTage
            End If
        End If
    End Sub

    Private Sub Combo5_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo5.SelectedIndexChanged
        ein_ausblenden()
    End Sub

End Class
