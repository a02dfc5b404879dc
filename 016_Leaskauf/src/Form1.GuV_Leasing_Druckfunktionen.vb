' Builds a year-by-year profit-and-loss table for the leasing case in fgGuV_L and provides
' print-preview buttons and radio-button layout handlers for the form. GuV_Leasing reads the
' form's other grids (fgLJahr, fgKLJahr, fgMietJahr, fgRAPL or fgDL, fgLAfa) and the shared values
' Afa_Ende, Buchwert_Leasing, Betr_Veräusserungserlös and Privat_Proz, so those must be filled
' before it runs. Each print handler applies the same narrow-column, landscape, 1-margin layout to
' one grid and opens the C1FlexGrid preview. The radio handlers show or hide controls, mostly by
' moving them far off-screen.
Imports C1.C1Pdf
Imports C1.C1Excel
Imports dLL_Kredite
Imports System.IO.File
Imports System
Imports System.Drawing.Printing
Imports Ratenkredit.Ratenkredit

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Variablendeklaration"

#End Region

#Region "Ergebnisrechnung_Leasing"
    ''' <summary>
    ''' Builds one row per calendar year, from the year of AK_Datum up to the year of Afa_Ende. For
    ''' each year it scans every source grid for rows with a matching year and copies the value, so
    ''' if several rows match, the last one wins and a year with no match leaves the cell empty. Any
    ''' exception ends the build and shows its message in TTs.
    ''' </summary>
    Private Sub GuV_Leasing()
        Try

            ' Clearing first stops values from an earlier run staying in cells this run never
            ' writes, such as Buchverlust outside the final year.
            fgGuV_L.Clear()
            fgGuV_L.Cols.Count = 30
            fgGuV_L(0, 1) = "Jahr"
            fgGuV_L(0, 2) = "Leasingaufwand"
            fgGuV_L(0, 3) = "Kosten"
            fgGuV_L(0, 4) = "Miete"
            fgGuV_L(0, 5) = "Zinsen"
            fgGuV_L(0, 6) = "Afa"
            fgGuV_L(0, 7) = "Buchverlust"
            fgGuV_L(0, 8) = ""
            fgGuV_L(0, 9) = "Ergebnis Inv."

            ' 200 rows is a working upper bound: the span from the start year to the year of
            ' Afa_Ende must fit in 199 rows, or the indexer throws into the Catch. The count is
            ' trimmed after the loop.
            fgGuV_L.Rows.Count = 200

            ' Column 1 holds the year and keeps its plain format; only the amount columns from 2
            ' on get the number format.
            For i = 2 To fgGuV_L.Cols.Count - 1                          ' Formateinstellungen
                fgGuV_L.Cols(i).Format = "##,##0.00"
                fgGuV_L.Cols(i).Width = 200
            Next

            Dim Jahre As Integer
            Dim Jahre_Ges As Integer
            Dim column As Integer

            ' Picks which fgRAPL column supplies interest: index 3 of combo11 reads column 5, any
            ' other index reads column 10.
            If combo11.SelectedIndex <> 3 Then
                column = 10
            Else
                column = 5
            End If

            Jahre = 1


            ' Only the first year is taken from the date; every later row is the previous year
            ' plus one, set at the end of each pass.
            fgGuV_L(1, 1) = Year(CDate(AK_Datum.Value))




            Do

                ' Column 1 of fgLJahr is compared with this row's year and column 6 is copied as
                ' the leasing expense.
                For Jahre_Ges = 1 To fgLJahr.Rows.Count - 1
                    If fgLJahr(Jahre_Ges, 1) = fgGuV_L(Jahre, 1) Then
                        fgGuV_L(Jahre, 2) = fgLJahr(Jahre_Ges, 6)
                    End If
                Next

                For Jahre_Ges = 1 To fgKLJahr.Rows.Count - 1
                    If fgKLJahr(Jahre_Ges, 1) = fgGuV_L(Jahre, 1) Then
                        fgGuV_L(Jahre, 3) = fgKLJahr(Jahre_Ges, 2)
                    End If
                Next

                For Jahre_Ges = 1 To fgMietJahr.Rows.Count - 1
                    If fgMietJahr(Jahre_Ges, 1) = fgGuV_L(Jahre, 1) Then
                        fgGuV_L(Jahre, 4) = fgMietJahr(Jahre_Ges, 2)
                    End If
                Next

                ' Interest comes from fgRAPL, matched on the year of its date in column 1, when
                ' combo11 is at index 3 or rb5 is checked. Otherwise it comes from fgDL, matched
                ' on column 2, as the sum of columns 15 and 7. Both are reduced by Privat_Proz
                ' percent: 20 turns 1,000 into 800.
                If combo11.SelectedIndex = 3 Or rb5.Checked Then
                    For Jahre_Ges = 1 To fgRAPL.Rows.Count - 1
                        If Year(CDate(fgRAPL(Jahre_Ges, 1))) = fgGuV_L(Jahre, 1) Then
                            fgGuV_L(Jahre, 5) = fgRAPL(Jahre_Ges, column) * (1 - Privat_Proz.Value / 100)
                        End If
                    Next
                Else
                    For Jahre_Ges = 1 To fgDL.Rows.Count - 1
                        If fgDL(Jahre_Ges, 2) = fgGuV_L(Jahre, 1) Then
                            fgGuV_L(Jahre, 5) = (fgDL(Jahre_Ges, 15) + fgDL(Jahre_Ges, 7)) * (1 - Privat_Proz.Value / 100)
                        End If
                    Next
                End If

                ' Depreciation is the sum of fgLAfa columns 3 and 4. Only combo18 index 1 keeps
                ' the full amount; every other index applies the Privat_Proz reduction.
                For Jahre_Ges = 1 To fgLAfa.Rows.Count - 1
                    If Year(CDate(fgLAfa(Jahre_Ges, 1))) = fgGuV_L(Jahre, 1) Then
                        If combo18.SelectedIndex = 1 Then
                            fgGuV_L(Jahre, 6) = fgLAfa(Jahre_Ges, 3) + fgLAfa(Jahre_Ges, 4)
                        Else
                            fgGuV_L(Jahre, 6) = (fgLAfa(Jahre_Ges, 3) + fgLAfa(Jahre_Ges, 4)) * (1 - Privat_Proz.Value / 100)
                        End If
                    End If
                Next

                ' A book loss is entered only in the year of Afa_Ende and only when Combo7 is not
                ' at index 2. It is the book value minus the sale proceeds: 5,000 minus 3,000
                ' gives 2,000, and it turns negative when the proceeds are higher.
                If Combo7.SelectedIndex <> 2 Then

                    If fgGuV_L(Jahre, 1) = Year(Afa_Ende) Then
                        fgGuV_L(Jahre, 7) = Buchwert_Leasing - Betr_Veräusserungserlös
                    End If
                End If

                ' The check comes after the row is filled, so the year of Afa_Ende is included.
                ' With a 2020 start and a 2024 end, rows 1 to 5 are filled and Jahre ends at 5.
                If fgGuV_L(Jahre, 1) = Year(Afa_Ende) Then
                    Exit Do
                End If

                Jahre = Jahre + 1

                fgGuV_L(Jahre, 1) = fgGuV_L(Jahre - 1, 1) + 1
            Loop

            ' Row 0 is the header, so Jahre + 1 keeps exactly one row per year.
            fgGuV_L.Rows.Count = Jahre + 1

            ' Column 9 is the negated sum of columns 2 to 7, so expenses show as a negative
            ' result: 1,000 leasing plus 200 costs gives -1,200. Column 8 stays an empty spacer.
            For i = 1 To fgGuV_L.Rows.Count - 1
                fgGuV_L(i, 9) = -(fgGuV_L(i, 2) + fgGuV_L(i, 3) + fgGuV_L(i, 4) + fgGuV_L(i, 5) + fgGuV_L(i, 6) + fgGuV_L(i, 7))
            Next
        Catch ex As Exception
            TTs.Text = "Fehler: " + ex.Message()
        End Try
    End Sub

#End Region

#Region "Druckfunktionen aller FlexGrids"

    ''' <summary>
    ''' Every print button follows this pattern. The width, height and Fixed changes are not
    ''' restored, so they stay on the on-screen grid after printing.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        Try
            ' Einstellungen für den Ausdruck
            For i = 0 To fgRAP.Cols.Count - 1
                fgRAP.Cols(i).Width = 60
            Next
            ' With no fixed columns, the header column prints as an ordinary column.
            fgRAP.Cols.Fixed = 0
            For i = 0 To fgRAP.Rows.Count - 1
                fgRAP.Rows(i).Height = 20
            Next

            With fgRAP.PrintParameters.PrintPreviewDialog
                .Text = ""
                .StartPosition = FormStartPosition.Manual
                .WindowState = FormWindowState.Maximized
            End With

            With fgRAP.PrintParameters.PrintDocument
                With .DefaultPageSettings
                    ' Margins are in hundredths of an inch, so 1 leaves almost no border.
                    ' Landscape gives the wide grid more horizontal room.
                    .Margins.Left = 1
                    .Margins.Right = 1
                    .Margins.Top = 1
                    .Margins.Bottom = 1
                    .Landscape = True
                End With
            End With

            ' The preview opens first; "Header" and "Footer" are passed as literal header and
            ' footer texts.
            fgRAP.PrintGrid("", C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, "Header", "Footer")

        Catch ex As Exception
            TTs.Text = "Fehler: " + ex.Message()
        End Try

    End Sub

    ''' <summary>
    ''' Same layout and preview for fgAfa, but without a Try block, so an exception leaves the
    ''' handler instead of being shown in TTs.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click

        ' Einstellungen für den Ausdruck
        For i = 0 To fgAfa.Cols.Count - 1
            fgAfa.Cols(i).Width = 60
        Next
        fgAfa.Cols.Fixed = 0
        For i = 0 To fgAfa.Rows.Count - 1
            fgAfa.Rows(i).Height = 20
        Next

        With fgAfa.PrintParameters.PrintPreviewDialog
            .Text = ""
            .StartPosition = FormStartPosition.Manual
            .WindowState = FormWindowState.Maximized
        End With

        With fgAfa.PrintParameters.PrintDocument
            With .DefaultPageSettings
                .Margins.Left = 1
                .Margins.Right = 1
                .Margins.Top = 1
                .Margins.Bottom = 1
                .Landscape = True
            End With
        End With

        fgAfa.PrintGrid("", C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, "Header", "Footer")

    End Sub

    ''' <summary>
    ''' Same layout and preview for fgSchAfa.
    ''' </summary>
    Private Sub Button23_Click(sender As Object, e As EventArgs) Handles Button23.Click

        ' Einstellungen für den Ausdruck
        For i = 0 To fgSchAfa.Cols.Count - 1
            fgSchAfa.Cols(i).Width = 60
        Next
        fgSchAfa.Cols.Fixed = 0
        For i = 0 To fgSchAfa.Rows.Count - 1
            fgSchAfa.Rows(i).Height = 20
        Next

        With fgSchAfa.PrintParameters.PrintPreviewDialog
            .Text = ""
            .StartPosition = FormStartPosition.Manual
            .WindowState = FormWindowState.Maximized
        End With

        With fgSchAfa.PrintParameters.PrintDocument
            With .DefaultPageSettings
                .Margins.Left = 1
                .Margins.Right = 1
                .Margins.Top = 1
                .Margins.Bottom = 1
                .Landscape = True
            End With
        End With

        fgSchAfa.PrintGrid("", C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, "Header", "Footer")
    End Sub

    ''' <summary>
    ''' Same layout and preview for fgBWGV.
    ''' </summary>
    Private Sub Button24_Click(sender As Object, e As EventArgs) Handles Button24.Click

        ' Einstellungen für den Ausdruck
        For i = 0 To fgBWGV.Cols.Count - 1
            fgBWGV.Cols(i).Width = 60
        Next
        fgBWGV.Cols.Fixed = 0
        For i = 0 To fgBWGV.Rows.Count - 1
            fgBWGV.Rows(i).Height = 20
        Next

        With fgBWGV.PrintParameters.PrintPreviewDialog
            .Text = ""
            .StartPosition = FormStartPosition.Manual
            .WindowState = FormWindowState.Maximized
        End With

        With fgBWGV.PrintParameters.PrintDocument
            With .DefaultPageSettings
                .Margins.Left = 1
                .Margins.Right = 1
                .Margins.Top = 1
                .Margins.Bottom = 1
                .Landscape = True
            End With
        End With

        fgBWGV.PrintGrid("", C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, "Header", "Footer")
    End Sub

    ''' <summary>
    ''' Same layout and preview for fgBWGVL.
    ''' </summary>
    Private Sub Button26_Click(sender As Object, e As EventArgs) Handles Button26.Click

        ' Einstellungen für den Ausdruck
        For i = 0 To fgBWGVL.Cols.Count - 1
            fgBWGVL.Cols(i).Width = 60
        Next
        fgBWGVL.Cols.Fixed = 0
        For i = 0 To fgBWGVL.Rows.Count - 1
            fgBWGVL.Rows(i).Height = 20
        Next

        With fgBWGVL.PrintParameters.PrintPreviewDialog
            .Text = ""
            .StartPosition = FormStartPosition.Manual
            .WindowState = FormWindowState.Maximized
        End With

        With fgBWGVL.PrintParameters.PrintDocument
            With .DefaultPageSettings
                .Margins.Left = 1
                .Margins.Right = 1
                .Margins.Top = 1
                .Margins.Bottom = 1
                .Landscape = True
            End With
        End With

        fgBWGVL.PrintGrid("", C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, "Header", "Footer")
    End Sub

    ''' <summary>
    ''' Same layout and preview for fgRAPL, the grid GuV_Leasing reads interest from.
    ''' </summary>
    Private Sub Button27_Click(sender As Object, e As EventArgs) Handles Button27.Click

        ' Einstellungen für den Ausdruck
        For i = 0 To fgRAPL.Cols.Count - 1
            fgRAPL.Cols(i).Width = 60
        Next
        fgRAPL.Cols.Fixed = 0
        For i = 0 To fgRAPL.Rows.Count - 1
            fgRAPL.Rows(i).Height = 20
        Next

        With fgRAPL.PrintParameters.PrintPreviewDialog
            .Text = ""
            .StartPosition = FormStartPosition.Manual
            .WindowState = FormWindowState.Maximized
        End With

        With fgRAPL.PrintParameters.PrintDocument
            With .DefaultPageSettings
                .Margins.Left = 1
                .Margins.Right = 1
                .Margins.Top = 1
                .Margins.Bottom = 1
                .Landscape = True
            End With
        End With

        fgRAPL.PrintGrid("", C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, "Header", "Footer")
    End Sub

#End Region

    ''' <summary>
    ''' Runs when either rb7 or rb8 changes. Controls are hidden by moving them to far-off
    ''' coordinates rather than through Visible, and brought back to fixed positions.
    ''' </summary>
    Private Sub rb7_CheckedChanged(sender As Object, e As EventArgs) Handles rb8.CheckedChanged, rb7.CheckedChanged

        Try
            If rb7.Checked = False Then
                Afa_Satz.Location = New Point(10000, 10000)
                Label33.Location = New Point(10000, 10000)
                rb10.Text = "degr. Gebäude-AfA"
                Button22.Location = New Point(131, 39)
                GrErSt.Enabled = True
                ' When Combo7 is at index 2, Groupbox20 keeps whatever position it already had.
                If Combo7.SelectedIndex <> 2 Then
                    Groupbox20.Location = New Point(133, 0)
                End If
            Else
                Afa_Satz.Location = New Point(109, 41)
                Label33.Location = New Point(153, 44)
                rb10.Text = "degressive AfA"
                Button22.Location = New Point(10000, 10000)
                GrErSt.Enabled = False
                ' Both the visible field and GrErSt_L are zeroed, so no earlier entry survives
                ' while input is disabled.
                GrErSt.Value = 0
                GrErSt_L.Value = 0
                Groupbox20.Location = New Point(100000, 0)
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " + ex.Message()
        End Try
    End Sub

    ''' <summary>
    ''' Also wired to rb7 and rb8, so both handlers run on those changes. GroupBox15 is hidden only
    ''' when rb8 and rb10 are both checked; every other combination shows it.
    ''' </summary>
    Private Sub rb10_CheckedChanged(sender As Object, e As EventArgs) Handles rb8.CheckedChanged, rb7.CheckedChanged, rb10.CheckedChanged, rb9.CheckedChanged
        Try
            If rb8.Checked = True And rb10.Checked = True Then
                GroupBox15.Visible = False
            Else
                GroupBox15.Visible = True
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " + ex.Message()
        End Try
    End Sub

    ''' <summary>
    ''' Same layout and preview for fgKZ, also without a Try block.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click

        ' Einstellungen für den Ausdruck
        For i = 0 To fgKZ.Cols.Count - 1
            fgKZ.Cols(i).Width = 60
        Next
        fgKZ.Cols.Fixed = 0
        For i = 0 To fgKZ.Rows.Count - 1
            fgKZ.Rows(i).Height = 20
        Next

        With fgKZ.PrintParameters.PrintPreviewDialog
            .Text = ""
            .StartPosition = FormStartPosition.Manual
            .WindowState = FormWindowState.Maximized
        End With

        With fgKZ.PrintParameters.PrintDocument
            With .DefaultPageSettings
                .Margins.Left = 1
                .Margins.Right = 1
                .Margins.Top = 1
                .Margins.Bottom = 1
                .Landscape = True
            End With
        End With

        fgKZ.PrintGrid("", C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, "Header", "Footer")
    End Sub

    ''' <summary>
    ''' Same layout and preview for fgBW, also without a Try block.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        ' Einstellungen für den Ausdruck
        For i = 0 To fgBW.Cols.Count - 1
            fgBW.Cols(i).Width = 60
        Next
        fgBW.Cols.Fixed = 0
        For i = 0 To fgBW.Rows.Count - 1
            fgBW.Rows(i).Height = 20
        Next

        With fgBW.PrintParameters.PrintPreviewDialog
            .Text = ""
            .StartPosition = FormStartPosition.Manual
            .WindowState = FormWindowState.Maximized
        End With

        With fgBW.PrintParameters.PrintDocument
            With .DefaultPageSettings
                .Margins.Left = 1
                .Margins.Right = 1
                .Margins.Top = 1
                .Margins.Bottom = 1
                .Landscape = True
            End With
        End With

        fgBW.PrintGrid("", C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, "Header", "Footer")
    End Sub

End Class
