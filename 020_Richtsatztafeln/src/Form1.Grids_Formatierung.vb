Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports C1.C1Pdf

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Grids Formatierung "
    ''' <summary>
    ''' Builds the look of all worksheet grids: it creates the shared styles, colours the input and
    ''' result cells, then sets sizes, labels and form line numbers. Every grid looks its styles up
    ''' by name in fg1.Styles, and its centred and bold styles in fg5.Styles. Renaming a style here
    ''' therefore affects every grid that uses it.
    ''' </summary>
    Private Sub Grid_Formatierungen()
        ' These locals hold each style only while it is set up. Every later use fetches the style
        ' again by the name passed to Styles.Add, so the name strings are what the rest of the
        ' code depends on.
        Dim Style_yellow_Zahl As CellStyle
        Dim Style_Inti As CellStyle
        Dim Style_green As CellStyle
        Dim Style_Inti_green As CellStyle
        Dim Style_yellow As CellStyle
        Dim Style_blau As CellStyle
        Dim Style_white As CellStyle
        Dim Style_Fett As CellStyle

        Dim Style_Mitte_FG5 As CellStyle
        ' Any exception shows its message and stops here. Every step after the failing one is
        ' skipped, and the grids stay partly built.
        Try

            ' This is set before fg3 is labelled, because row 13 of fg3 takes its text from the
            ' year in Combo1. SelectedIndex 0 throws if the combo has no items, and that ends the
            ' whole method through the Catch.
            Combo1.SelectedIndex = 0
            Combo2.SelectedIndex = 0

#Region " FG1"
            'Hier die Formatierungen im grid
            Style_yellow_Zahl = fg1.Styles.Add("yellow_Zahl")
            ' Input amounts. N2 shows two decimals with the culture's separators, Decimal makes
            ' the grid parse edits as decimals, and the groove border marks the cell as editable.
            ' In fg1 these yellow cells match what fg1_KeyPressEdit lets through: column 4 rows
            ' 4–8, 25 and 27; column 3 rows 10–12 and 16–22; column 2 rows 8, 12 and 22. Changing
            ' one without the other leaves a yellow cell that rejects typing, or a plain cell that
            ' accepts it.
            With Style_yellow_Zahl
                .Format = "N2"
                .DataType = GetType(System.Decimal)
                .BackColor = Color.Yellow
                .Border.Style = BorderStyleEnum.Groove
            End With

            ' Whole-number yellow input for head counts; fg5 uses it for its Anzahl columns 5 and
            ' 7.
            Style_Inti = fg1.Styles.Add("Inti")
            With Style_Inti
                .DataType = GetType(System.Int32)
                .BackColor = Color.Yellow
                .Border.Style = BorderStyleEnum.Groove
            End With

            ' Computed amounts. They have the same format and type as yellow_Zahl but no groove
            ' border, which sets them apart from input cells.
            Style_green = fg1.Styles.Add("green")
            With Style_green
                .Format = "N2"
                .DataType = GetType(System.Decimal)
                .BackColor = Color.GreenYellow
            End With

            Style_Inti_green = fg1.Styles.Add("Inti_green")
            With Style_Inti_green
                ' Single here, not Int32 as in Inti; fg5 column 4 and the counts in row 13 use
                ' this style.
                .DataType = GetType(System.Single)
                .BackColor = Color.GreenYellow
            End With

            ' Text input. fg1 and fg2 use it for the caption cells of their unnamed form lines, so
            ' the user can type a name for an extra item there.
            Style_yellow = fg1.Styles.Add("yellow")
            With Style_yellow
                .DataType = GetType(System.String)
                .BackColor = Color.Yellow
                .Border.Style = BorderStyleEnum.Groove
            End With

            ' Intermediate and final results, such as fg1 rows 13, 23, 26 and 28, all written by
            ' rechnen_fg1.
            Style_blau = fg1.Styles.Add("blau")
            With Style_blau
                .Format = "N2"
                .DataType = GetType(System.Decimal)
                .BackColor = Color.LightBlue
            End With

            ' Only a number format and no back colour; fg6 uses it for its percentage column.
            Style_white = fg1.Styles.Add("white")
            With Style_white
                .Format = "N2"
                .DataType = GetType(System.Decimal)
            End With

#End Region

#Region " FG5 "
            ' Created here, before the fg1 section below looks it up for its header cells; fg1
            ' through fg6 all fetch it from fg5.Styles.
            Style_Mitte_FG5 = fg5.Styles.Add("Mitte")
            With Style_Mitte_FG5
                .TextAlign = TextAlignEnum.CenterCenter
            End With
#End Region

            '=========================================================================================
            With fg1
                ' These ranges are applied before Rows.Count and Cols.Count are set further down.
                ' The grid must therefore already have at least as many rows and columns as they
                ' address.
                Dim b1 As C1.Win.C1FlexGrid.CellRange

                'Beträge ( yellow_Zahl )
                b1 = fg1.GetCellRange(4, 4, 8, 4)
                b1.Style = fg1.Styles("yellow_Zahl")

                ' rechnen_fg1 sums column 3, rows 10–12, into (12,4). That is why (12,4) is green
                ' while (12,3) next to it stays yellow.
                b1 = fg1.GetCellRange(10, 3, 12, 3)
                b1.Style = fg1.Styles("yellow_Zahl")

                b1 = fg1.GetCellRange(16, 3, 22, 3)
                b1.Style = fg1.Styles("yellow_Zahl")

                b1 = fg1.GetCellRange(25, 4, 25, 4)
                b1.Style = fg1.Styles("yellow_Zahl")

                b1 = fg1.GetCellRange(27, 4, 27, 4)
                b1.Style = fg1.Styles("yellow_Zahl")

                ' wichtig ( yellow )
                b1 = fg1.GetCellRange(8, 2, 8, 2)
                b1.Style = fg1.Styles("yellow")

                b1 = fg1.GetCellRange(12, 2, 12, 2)
                b1.Style = fg1.Styles("yellow")

                b1 = fg1.GetCellRange(22, 2, 22, 2)
                b1.Style = fg1.Styles("yellow")

                'Berechnete Werte (green)
                b1 = fg1.GetCellRange(9, 4, 9, 4)
                ' These green cells are the sums rechnen_fg1 writes into column 4: row 9 from rows
                ' 4–8, row 12 from column 3, and row 22 from rows 16–22.
                b1.Style = fg1.Styles("green")

                b1 = fg1.GetCellRange(12, 4, 12, 4)
                b1.Style = fg1.Styles("green")

                b1 = fg1.GetCellRange(22, 4, 22, 4)
                b1.Style = fg1.Styles("green")

                b1 = fg1.GetCellRange(9, 4, 9, 4)
                b1.Style = fg1.Styles("green")

                'hellblau
                b1 = fg1.GetCellRange(13, 4, 13, 4)
                ' rechnen_fg1 writes all four blue cells, each from the one before. Row 23 is row
                ' 13 − row 22, and row 28 is row 26 − row 27.
                b1.Style = fg1.Styles("blau")

                b1 = fg1.GetCellRange(23, 4, 23, 4)
                b1.Style = fg1.Styles("blau")

                b1 = fg1.GetCellRange(26, 4, 26, 4)
                b1.Style = fg1.Styles("blau")

                b1 = fg1.GetCellRange(28, 4, 28, 4)
                b1.Style = fg1.Styles("blau")

            End With
            '=========================================================================================
            With fg2
                ' fg2 has no styles of its own; every style it uses comes from fg1 or fg5.
                Dim b1 As C1.Win.C1FlexGrid.CellRange

                'Beträge ( yellow_Zahl )
                b1 = fg2.GetCellRange(4, 4, 8, 4)
                b1.Style = fg1.Styles("yellow_Zahl")

                b1 = fg2.GetCellRange(10, 3, 12, 3)
                b1.Style = fg1.Styles("yellow_Zahl")

                b1 = fg2.GetCellRange(19, 3, 23, 3)
                b1.Style = fg1.Styles("yellow_Zahl")

                b1 = fg2.GetCellRange(14, 4, 14, 4)
                b1.Style = fg1.Styles("yellow_Zahl")

                b1 = fg2.GetCellRange(16, 4, 16, 4)
                b1.Style = fg1.Styles("yellow_Zahl")

                'Berechnete Werte (green)
                b1 = fg2.GetCellRange(9, 4, 9, 4)
                b1.Style = fg1.Styles("green")

                b1 = fg2.GetCellRange(12, 4, 12, 4)
                b1.Style = fg1.Styles("green")

                b1 = fg2.GetCellRange(23, 4, 23, 4)
                b1.Style = fg1.Styles("green")

                'hellblau
                b1 = fg2.GetCellRange(13, 4, 13, 4)
                b1.Style = fg1.Styles("blau")

                b1 = fg2.GetCellRange(15, 4, 15, 4)
                b1.Style = fg1.Styles("blau")

                b1 = fg2.GetCellRange(17, 4, 17, 4)
                b1.Style = fg1.Styles("blau")

                b1 = fg2.GetCellRange(24, 4, 24, 4)
                b1.Style = fg1.Styles("blau")

                ' wichtig ( yellow )
                b1 = fg2.GetCellRange(8, 2, 8, 2)
                b1.Style = fg1.Styles("yellow")

                b1 = fg2.GetCellRange(12, 2, 12, 2)
                b1.Style = fg1.Styles("yellow")

                b1 = fg2.GetCellRange(23, 2, 23, 2)
                b1.Style = fg1.Styles("yellow")

            End With

            ' FG3 ======================================================================================
            With fg3
                Dim b1 As C1.Win.C1FlexGrid.CellRange

                b1 = fg3.GetCellRange(3, 3, 15, 3)
                b1.Style = fg1.Styles("yellow_Zahl")

                b1 = fg3.GetCellRange(17, 3, 18, 3)
                b1.Style = fg1.Styles("yellow_Zahl")

                b1 = fg3.GetCellRange(16, 3, 16, 3)
                b1.Style = fg1.Styles("green")

                b1 = fg3.GetCellRange(19, 3, 19, 3)
                b1.Style = fg1.Styles("green")

            End With

            '=========================================================================================
            '=========================================================================================
            With fg5
                Dim b1 As C1.Win.C1FlexGrid.CellRange
                'Bei uns gelb ---> Inti/FG1
                b1 = fg5.GetCellRange(6, 5, 11, 5)
                ' Production head counts in rows 6–11. rechnen_fg5 adds each one to column 7 of
                ' the same row to get the total in column 4.
                b1.Style = fg1.Styles("Inti")

                ' Wage amounts start at row 9. Rows 6 to 8 are the unpaid persons and get no wage
                ' cell; row 12, the addition for saved wages, has a wage cell but no count.
                b1 = fg5.GetCellRange(9, 6, 12, 6)
                b1.Style = fg1.Styles("yellow_Zahl")

                b1 = fg5.GetCellRange(6, 7, 11, 7)
                ' Head counts in administration and sales, in the same rows as column 5.
                b1.Style = fg1.Styles("Inti")

                b1 = fg5.GetCellRange(9, 8, 12, 8)
                ' Administration wages in rows 9–12. As with column 6, rechnen_fg5 sums rows 9–12
                ' into row 13.
                b1.Style = fg1.Styles("yellow_Zahl")

                '------------------------------------------------------
                b1 = fg5.GetCellRange(6, 4, 11, 4)
                ' Column 4, headed Gesamtzahl, gets the Single count style and not an input style.
                b1.Style = fg1.Styles("Inti_green")

                ' In row 13, the count totals in columns 4, 5 and 7 use the count style, and the
                ' wage totals in columns 6 and 8 use the amount style.
                b1 = fg5.GetCellRange(13, 4, 13, 4)
                b1.Style = fg1.Styles("Inti_green")

                b1 = fg5.GetCellRange(13, 5, 13, 5)
                b1.Style = fg1.Styles("Inti_green")

                b1 = fg5.GetCellRange(13, 6, 13, 6)
                b1.Style = fg1.Styles("green")

                b1 = fg5.GetCellRange(13, 8, 13, 8)
                b1.Style = fg1.Styles("green")

                b1 = fg5.GetCellRange(13, 7, 13, 7)
                b1.Style = fg1.Styles("Inti_green")

                b1 = fg5.GetCellRange(14, 6, 15, 6)
                ' Rows 14 and 15 of the wage columns are deductions. rechnen_fg5 subtracts both
                ' from row 13 to give row 16.
                b1.Style = fg1.Styles("yellow_Zahl")

                b1 = fg5.GetCellRange(14, 8, 15, 8)
                b1.Style = fg1.Styles("yellow_Zahl")

                b1 = fg5.GetCellRange(16, 6, 16, 6)
                b1.Style = fg1.Styles("green")

                b1 = fg5.GetCellRange(16, 8, 16, 8)
                b1.Style = fg1.Styles("green")

            End With
            '================================================
            With fg4
                Dim b1 As C1.Win.C1FlexGrid.CellRange

                b1 = fg4.GetCellRange(4, 3, 6, 3)
                ' rechnen_fg4 sums rows 4–6 into row 7 and copies row 7 into row 8, so both
                ' computed cells are green.
                b1.Style = fg1.Styles("yellow_Zahl")

                b1 = fg4.GetCellRange(7, 3, 8, 3)
                b1.Style = fg1.Styles("green")

            End With
            '------------------------------------------------
            With fg4b
                Dim b1 As C1.Win.C1FlexGrid.CellRange

                b1 = fg4b.GetCellRange(4, 3, 6, 3)
                ' In fg4b, row 8 is an extra trade-tax line, and row 9 = row 7 + row 8.
                b1.Style = fg1.Styles("yellow_Zahl")

                b1 = fg4b.GetCellRange(7, 3, 7, 3)
                b1.Style = fg1.Styles("green")

                b1 = fg4b.GetCellRange(8, 3, 8, 3)
                ' This cell is styled as input, but rechnen_fg7 writes fg7(14,5) into it each time
                ' it runs. The value shown therefore follows the trade-tax calculation.
                b1.Style = fg1.Styles("yellow_Zahl")

                b1 = fg4b.GetCellRange(9, 3, 9, 3)
                b1.Style = fg1.Styles("green")

            End With
            '===============================================
            With fg6
                Dim b1 As C1.Win.C1FlexGrid.CellRange
                'Bei uns orange---> Inti/FG1
                b1 = fg6.GetCellRange(4, 4, 5, 4)
                ' Row 4 is turnover, which Übernehmen1 also fills from fg1(28,4). Row 5 is the
                ' material input.
                b1.Style = fg1.Styles("yellow_Zahl")

                b1 = fg6.GetCellRange(7, 4, 7, 4)
                ' Rows 7, 9 and 11 are subtracted step by step: rechnen_fg6 sets row 6 = 4 − 5,
                ' row 8 = 6 − 7, row 10 = 8 − 9 and row 12 = 10 − 11.
                b1.Style = fg1.Styles("yellow_Zahl")

                b1 = fg6.GetCellRange(9, 4, 9, 4)
                b1.Style = fg1.Styles("yellow_Zahl")

                b1 = fg6.GetCellRange(11, 4, 11, 4)
                b1.Style = fg1.Styles("yellow_Zahl")

                'gelb --> FG1
                'Bei uns grün --> green
                b1 = fg6.GetCellRange(6, 4, 6, 4)
                b1.Style = fg1.Styles("green")

                b1 = fg6.GetCellRange(8, 4, 8, 4)
                b1.Style = fg1.Styles("green")

                b1 = fg6.GetCellRange(10, 4, 10, 4)
                b1.Style = fg1.Styles("green")

                b1 = fg6.GetCellRange(12, 4, 12, 4)
                b1.Style = fg1.Styles("green")

                b1 = fg6.GetCellRange(6, 5, 6, 5)
                ' Column 5 gives each computed row as a share of row 4. rechnen_fg6 sets these
                ' cells to 0 when row 4 is 0.
                b1.Style = fg1.Styles("green")

                b1 = fg6.GetCellRange(8, 5, 8, 5)
                b1.Style = fg1.Styles("green")

                b1 = fg6.GetCellRange(10, 5, 10, 5)
                b1.Style = fg1.Styles("green")

                b1 = fg6.GetCellRange(12, 5, 12, 5)
                b1.Style = fg1.Styles("green")

                b1 = fg6.GetCellRange(6, 9, 12, 10)
                ' Columns 9 and 10 of rows 6–12 sit under the Abweichung header, one for % and one
                ' for absolute euros.
                b1.Style = fg1.Styles("green")

                ' Centres column 3 (the source lines), column 5 and the two header rows. Column 5
                ' from row 4 down is restyled white further below.
                b1 = fg6.GetCellRange(1, 3, fg6.Rows.Count - 1, 3)
                b1.Style = fg5.Styles("Mitte")

                b1 = fg6.GetCellRange(1, 5, fg6.Rows.Count - 1, 5)
                b1.Style = fg5.Styles("Mitte")

                b1 = fg6.GetCellRange(2, 1, 3, fg6.Cols.Count - 1)
                b1.Style = fg5.Styles("Mitte")

            End With
            '===============================================
            With fg7
                Dim b1 As C1.Win.C1FlexGrid.CellRange
                'Bei uns orange--> fg1
                b1 = fg7.GetCellRange(4, 3, 7, 3)
                b1.Style = fg1.Styles("yellow_Zahl")

                b1 = fg7.GetCellRange(13, 3, 13, 3)
                ' The multiplier in percent. (13,5) = (13,3) / 100 × (12,5), e.g. 400 and 3.000
                ' give 12.000.
                b1.Style = fg1.Styles("yellow_Zahl")

                b1 = fg7.GetCellRange(10, 4, 10, 4)
                ' The allowance in row 10 is subtracted from (8,4) to give (11,5).
                b1.Style = fg1.Styles("yellow_Zahl")

                b1 = fg7.GetCellRange(8, 4, 8, 4)
                b1.Style = fg1.Styles("green")

                b1 = fg7.GetCellRange(11, 5, 11, 5)
                b1.Style = fg1.Styles("green")

                b1 = fg7.GetCellRange(12, 5, 12, 5)
                ' The assessment amount is an input. When check1 is ticked, rechnen_fg7 also
                ' passes it to Gewerbesteuer_light.Gewerbesteuermessbetrag.
                b1.Style = fg1.Styles("yellow_Zahl")

                b1 = fg7.GetCellRange(13, 5, 14, 5)
                ' Rows 13 and 14 of column 5 are computed: the tax, and five sixths of it, which
                ' moves to fg4b(8,3).
                b1.Style = fg1.Styles("green")

            End With
            '=========================================================================================

            '===============================================================================
            '------------------------ Grid 1 - Modell 4 aufbauen-------------------------
            With fg1
                'Spalten und Zeilen festlegen
                .Rows.Count = 30
                ' Columns are: hidden index, form line number, caption, then amount columns 3 and
                ' 4. Column 3 takes single inputs and column 4 takes inputs and totals.
                .Cols.Count = 5
                .Cols(2).Width = 450
                ' Column 0 and rows 0 and 1 are sized to zero and stay hidden. Column 1 shows the
                ' form line number, and row 2 is the header.
                .Cols(0).Width = 0
                .Cols(1).Width = 50
                .Cols(3).Width = 90
                .Cols(4).Width = 90
                ' The width is the sum of the column widths plus 25: 0 + 50 + 450 + 90 + 90 = 680,
                ' and 680 + 25 = 705. fg2, fg3, fg5 and fg6 keep the same 25 margin, so when a
                ' column is widened the grid width must grow with it.
                .Width = 705
                .Rows(0).Height = 0
                .Rows(1).Height = 0

                'FG1 Zeile   
                .Cols(1).TextAlign = TextAlignEnum.CenterCenter
                .Item(2, 1) = "Zeile"

                'FG1  €
                .Item(2, 3) = "€"
                .Item(2, 4) = "€"

                Dim b1 As C1.Win.C1FlexGrid.CellRange
                b1 = fg1.GetCellRange(2, 3, 2, 4)
                b1.Style = fg5.Styles("Mitte")

                'Beschriftung
                .Item(2, 2) = "Wirtschaftlicher Umsatz (alle Beträge ohne USt)"
                .Item(3, 2) = "Zeilen 21 - 29 nur bei Gewinnermittlung nach § 4 (3) EStG ausfüllen!"

                .Item(4, 1) = "21"
                .Item(4, 2) = "Betriebseinnahmen ohne Zurechnung der Preisnachlässe (Skonti, Rabatte u.Ä.)"

                .Item(5, 1) = "22"
                .Item(5, 2) = "Tauschgeschäfte und tauschähnliche Umsätze"

                .Item(6, 1) = "23"
                .Item(6, 2) = "Forderungen sowie Bestand an Schecks und Forderungswechseln am Ende des Wj."

                .Item(7, 1) = "24"
                .Item(7, 2) = "Anzahlungen von Kunden am Anfang des Wj."

                .Item(8, 1) = "25"
                .Item(8, 2) = ""

                .Item(9, 1) = "26"
                .Item(9, 2) = "Summe"

                .Item(10, 1) = "27"
                .Item(10, 2) = "Forderungen sowie Bestand an Schecks und Forderungswechseln am Anfang des Wj."

                .Item(11, 1) = "28"
                .Item(11, 2) = "Anzahlungen von Kunden am Ende des Wj."

                .Item(12, 1) = "29"
                .Item(12, 2) = ""

                .Item(13, 1) = "30"
                .Item(13, 2) = "Erlöse"

                .Rows(14).Height = 0

                .Item(16, 1) = "31"
                .Item(15, 2) = "Zeilen 31 - 36 absetzen, soweit in Zeile 30 noch nicht abgezogen!"
                .Item(16, 2) = "Preisnachlässe (Skonti, Rabatte u.ä.)"

                .Item(17, 1) = "32"
                .Item(17, 2) = "Ausbuchungen von Forderungen des lfd. Wj."

                .Item(18, 1) = "33"
                .Item(18, 2) = "Unentgeltliche Wertabgaben (Sachentnahmen)"

                .Item(19, 1) = "34"
                .Item(19, 2) = "Naturalleistungen an Personal"

                .Item(20, 1) = "35"
                .Item(20, 2) = "Einnahmen aus in Vorjahren ausgebuchten Kundenforderungen"

                .Item(21, 1) = "36"
                .Item(21, 2) = "Einnahmen aus Hilfsgeschäften und nicht branchenüblichen Leistungen"

                .Item(22, 1) = "37"
                .Item(22, 2) = ""

                .Item(23, 1) = "38"
                .Item(23, 2) = "Wirtschaftlicher Umsatz des Handelsbetriebs"

                .Item(24, 1) = "39"
                .Item(24, 2) = "Bestände an fertigen und halbfertigen Erzeugnissen aus eigener Herstellung "
                .Item(25, 2) = "sowie angefangenen Arbeiten zu Verkaufspreisen am Ende des Wj."

                .Item(26, 1) = "40"
                .Item(26, 2) = "Summe"

                .Item(27, 1) = "41"
                .Item(27, 2) = "Bestände wie bei Zeile 39 am Anfang des Wj."

                .Item(28, 1) = "42"
                .Item(28, 2) = "Wirtschaftlicher Umsatz des Handwerksbetriebs o. des gemischten Betriebs"

                'hier Zeilennummern einsetzen
                For i = 1 To .Rows.Count - 1
                    ' Column 0 is zero wide, so these row indices never show. Every grid below
                    ' repeats this loop.
                    .Item(i, 0) = i
                Next
            End With

            '------------------------ Grid 2 ====================================
            With fg2

                .Rows.Count = 25
                .Cols.Count = 5
                .Cols(2).Width = 460
                .Cols(0).Width = 0
                .Cols(1).Width = 50
                .Cols(3).Width = 90
                .Cols(4).Width = 90
                .Rows(0).Height = 0
                .Rows(1).Height = 0
                ' 715 = 0 + 50 + 460 + 90 + 90 + 25. This is the same rule as fg1, with a wider
                ' caption column.
                .Width = 715
                .Cols(1).TextAlign = TextAlignEnum.CenterCenter
                .Item(2, 1) = "Zeile"
                'FG2 €
                .Item(2, 3) = "€"
                .Item(2, 4) = "€"

                Dim b1 As C1.Win.C1FlexGrid.CellRange
                b1 = fg2.GetCellRange(2, 3, 2, 4)
                b1.Style = fg5.Styles("Mitte")

                .Item(2, 2) = "Wirtschaftlicher Aufwand (alle Beträge ohne abziehbare Vorsteuer) / Waren-/Materialeinsatz"
                .Item(3, 2) = "Zeilen 44 - 52 nur bei Gewinnermittlung nach § 4 (3) EStG ausfüllen!"

                .Item(4, 1) = "44"
                .Item(4, 2) = "Zahlungen f. Waren/Material einschl. Nebenkosten, sowie für Werklieferungen/-leistungen"

                .Item(5, 1) = "45"
                .Item(5, 2) = "Tauschgeschäfte und tauschähnliche Umsätze"

                .Item(6, 1) = "46"
                .Item(6, 2) = "Lieferantenschulden, Schuldwechsel und Schecks am Ende des Wj."

                .Item(7, 1) = "47"
                .Item(7, 2) = "Anzahlungen an Lieferanten am Anfang des Wj."

                .Item(8, 1) = "48"

                .Item(9, 1) = "49"
                .Item(9, 2) = "Summe"

                .Item(10, 1) = "50"
                .Item(10, 2) = "Lieferantenschulden, Schuldwechsel und Schecks am Anfang des Wj."

                .Item(11, 1) = "51"
                .Item(11, 2) = "Anzahlungen an Lieferanten am Ende des Wj."

                .Item(12, 1) = "52"

                .Item(13, 1) = "53"
                .Item(13, 2) = "Waren-/Materialeingang"

                .Item(14, 1) = "54"
                .Item(14, 2) = "Waren-/Materialbestand am Anfang des Wj."

                .Item(15, 1) = "55"
                .Item(15, 2) = "Ergebnis"

                .Item(16, 1) = "56"
                .Item(16, 2) = "Waren-/Materialbestand am Ende des Wj."

                .Item(17, 1) = "57"
                .Item(17, 2) = "Waren-/Materialeinsatz"

                .Item(18, 2) = "Zeilen 58 - 62 absetzen, soweit in Zeile 44 noch nicht abgezogen"
                .Item(19, 1) = "58"
                .Item(19, 2) = "Preisnachlässe (Skonti, Rabatte u.Ä.)"

                .Item(20, 1) = "59"
                .Item(20, 2) = "Unentgeltliche Wertabgaben (Sachentnahmen)"

                .Item(21, 1) = "60"
                .Item(21, 2) = "Naturalleistungen an das Personal"

                .Item(22, 1) = "61"
                .Item(22, 2) = "Waren-/Materialverbrauch für eigenbetriebliche Zwecke"

                .Item(23, 1) = "62"

                .Item(24, 1) = "63"
                .Item(24, 2) = "Waren-/Materialeinsatz"

                'hier Zeilennummern einsetzen
                For i = 1 To .Rows.Count - 1
                    .Item(i, 0) = i
                Next
            End With

            '------------------------ Grid 3 --------------------------------------------
            With fg3

                .Rows.Count = 20
                .Cols.Count = 4
                .Cols(2).Width = 460
                .Cols(0).Width = 0
                .Cols(1).Width = 50
                .Cols(3).Width = 90
                ' 625 = 0 + 50 + 460 + 90 + 25 for the four columns.
                .Width = 625
                .Rows(0).Height = 0
                .Rows(1).Height = 0
                .Cols(1).TextAlign = TextAlignEnum.CenterCenter
                .Item(2, 1) = "Zeile"
                'FG3 € 
                .Item(2, 3) = "€"
                Dim b1 As C1.Win.C1FlexGrid.CellRange
                b1 = fg3.GetCellRange(2, 3, 2, 3)
                b1.Style = fg5.Styles("Mitte")

                .Item(2, 2) = "Allgemeine sachliche Betriebsaufwendungen (ohne private Nutzungsanteile)"

                .Item(3, 1) = "65"
                .Item(3, 2) = "Heizung, Beleuchtung, Reinigung der Geschäftsräume"

                .Item(4, 1) = "66"
                .Item(4, 2) = "Hilfs- und Betriebsstoffe (Kohle, Strom, Wasser, Gas, Schmieröl, Putzmittel u.Ä.)"

                .Item(5, 1) = "67"
                .Item(5, 2) = "Betriebs- u. Geschäftseinrichtung (Instandhaltung, AfA, Unterhaltung, Miete)"

                .Item(6, 1) = "68"
                .Item(6, 2) = "Beförderungsmittel (Instandhaltung, AfA, Unterhaltung, Miete)"

                .Item(7, 1) = "69"
                .Item(7, 2) = "Beiträge zu Versicherungen und Berufsverbänden"

                .Item(8, 1) = "70"
                .Item(8, 2) = "Arbeitgeberanteile zur Sozialversicherung"

                .Item(9, 1) = "71"
                .Item(9, 2) = "Freiwillige Sozialaufwendungen"

                .Item(10, 1) = "72"
                .Item(10, 2) = "Reisekosten, Bürobedarf, Fachzeitschriften, Werbekosten"

                .Item(11, 1) = "73"
                .Item(11, 2) = "Telefon, Porto, Frachten, Verpackung (soweit nicht bei Zeile 44 zu erfassen)"

                .Item(12, 1) = "74"
                .Item(12, 2) = "Rechts- und Beratungskosten"

                ' Val reads the leading digits of the combo text and returns 0 when there are
                ' none, so an empty or non-numeric year gets the wording for before 2009. The year
                ' is read only once here; changing Combo1 later does not relabel this row unless
                ' this method runs again.
                If Not (Val(Combo1.Text) >= 2009) Then
                    .Item(13, 1) = "75"
                    .Item(13, 2) = "Zinsen für kurzfristige Betriebsschulden"
                Else
                    .Item(13, 1) = "75"
                    .Item(13, 2) = "Schuldzinsen ./. Hinzurechnungen nach §4 Abs. 4a EStG"
                End If

                .Item(14, 1) = "76"
                .Item(14, 2) = "Sonstige allgemeine sachliche Betriebsaufwendungen"

                .Item(15, 1) = "77"
                .Item(15, 2) = "Verbindlichkeiten (zu Zeilen 65 - 76) am Ende des Wj. (nur bei Gew.Erm. nach § 4(3) EStG)"

                .Item(16, 1) = "78"
                .Item(16, 2) = "Summe"

                .Item(17, 1) = "79"
                .Item(17, 2) = "nach Durchschnittsätzen ermittelte Vorsteuer"

                .Item(18, 1) = "80"
                .Item(18, 2) = "Verbindlichkeiten wie Zeile 77 am Anfang des Wj."

                .Item(19, 1) = "81"
                .Item(19, 2) = "Allgemeine sachliche Betriebsaufwendungen"

                'hier Zeilennummern einsetzen
                For i = 1 To .Rows.Count - 1
                    .Item(i, 0) = i
                Next
            End With

            '------------------------ Grid 4 ----------------------------
            With fg4

                ' Unlike fg1 to fg3, this block sets neither the width of column 3 nor the grid
                ' width, so both keep the values the grid already had.
                .Rows.Count = 9
                .Cols.Count = 4
                .Cols(2).Width = 460
                .Cols(0).Width = 0
                .Cols(1).Width = 50
                .Cols(1).TextAlign = TextAlignEnum.CenterCenter
                .Rows(0).Height = 0
                .Rows(1).Height = 0

                .Item(2, 1) = "Zeile"
                .Item(2, 2) = "Besondere sachliche und personelle Aufwendungen"

                'fg4
                .Item(2, 3) = "€"


                .Item(3, 2) = "Bei Gewinnermittlung nach § 4 (3) EStG s. Nr. 8.4.9 der Vorbemerkungen"

                .Item(4, 1) = "82"
                .Item(4, 2) = "Bruttolöhne und -gehälter für Verwaltung u. Vertrieb aus Zeile 18 Spalte 5"

                .Item(5, 1) = "83"
                .Item(5, 2) = "Aufwendungen für gemietete gewerbliche Räume"

                .Item(6, 1) = "84"
                .Item(6, 2) = "Aufwendungen für eigene gewerbliche Räume einschl. AfA und Schuldzinsen"

                .Item(7, 1) = "85"
                .Item(7, 2) = "Zwischensumme"

                .Item(8, 1) = "86"
                .Item(8, 2) = "Besondere sachliche und personelle Betriebsaufwendungen"

                'hier Zeilennummern einsetzen
                For i = 1 To .Rows.Count - 1
                    .Item(i, 0) = i
                Next


                Dim b1 As C1.Win.C1FlexGrid.CellRange
                b1 = fg4.GetCellRange(2, 3, 2, 3)
                b1.Style = fg5.Styles("Mitte")
            End With

            '------------------------ Grid 4b ----------------------------
            With fg4b

                .Rows.Count = 10
                .Cols.Count = 4
                .Cols(2).Width = 460
                .Cols(0).Width = 0
                .Cols(1).Width = 50
                .Rows(0).Height = 0
                .Rows(1).Height = 0
                .Cols(1).TextAlign = TextAlignEnum.CenterCenter


                .Item(2, 1) = "Zeile"
                .Item(2, 2) = "Besondere sachliche und personelle Aufwendungen"

                'fg4b
                .Item(2, 3) = "€"

                .Item(3, 2) = "Bei Gewinnermittlung nach § 4 (3) EStG s. Nr. 8.4.9 der Vorbemerkungen"

                .Item(4, 1) = "82"
                .Item(4, 2) = "Bruttolöhne und -gehälter für Verwaltung u. Vertrieb aus Zeile 18 Spalte 5"

                .Item(5, 1) = "83"
                .Item(5, 2) = "Aufwendungen für gemietete gewerbliche Räume"

                .Item(6, 1) = "84"
                .Item(6, 2) = "Aufwendungen für eigene gewerbliche Räume einschl. AfA und Schuldzinsen"

                .Item(7, 1) = "85"
                .Item(7, 2) = "Zwischensumme"

                .Item(8, 1) = "86"
                .Item(8, 2) = "Gewerbesteuer lt. besonderer Berechnung in den Zeilen 97 - 107"


                .Item(9, 1) = "87"
                .Item(9, 2) = "Besondere sachliche und personelle Betriebsaufwendungen"

                'hier Zeilennummern einsetzen
                For i = 1 To .Rows.Count - 1
                    .Item(i, 0) = i
                Next

                Dim b1 As C1.Win.C1FlexGrid.CellRange
                b1 = fg4b.GetCellRange(2, 3, 2, 3)
                b1.Style = fg5.Styles("Mitte")
            End With

            '------------------------ Grid 6 ----------------------------
            With fg6

                .Rows.Count = 13
                .Cols.Count = 11
                .Cols(2).Width = 350
                .Cols(0).Width = 0
                .Cols(1).Width = 40
                .Cols(3).Width = 80
                .Cols(4).Width = 90
                .Cols(5).Width = 80
                .Cols(6).Width = 50
                .Cols(7).Width = 50
                .Cols(8).Width = 50
                .Cols(9).Width = 60
                .Cols(10).Width = 90
                ' 965 = 0 + 40 + 350 + 80 + 90 + 80 + 3 × 50 + 60 + 90 + 25.
                .Width = 965
                .Rows(0).Height = 0
                .Rows(1).Height = 0
                .Cols(1).TextAlign = TextAlignEnum.CenterCenter
                ' Wrapping makes captions longer than their column break onto further lines
                ' instead of being cut off.
                .Styles.Normal.WordWrap = True
                ' Free merging joins neighbouring cells with equal content, which is what turns
                ' the two ranges below into single header blocks.
                .AllowMerging = AllowMergingEnum.Free
                ' Only row 2 merges, so "Richtsätze" joins across columns 6–8 and "Abweichung"
                ' across columns 9–10. Row 3 keeps separate cells, which its own captions then
                ' fill.
                .Rows(2).AllowMerging = True

                'fg6

                'zusammenfassen
                Dim b1 As C1.Win.C1FlexGrid.CellRange
                ' Setting Data on a range writes the same text into every cell of it, rows 2 and 3
                ' included.
                b1 = fg6.GetCellRange(2, 6, 3, 8)
                b1.Style = fg5.Styles("Mitte")
                b1.Data = "Richtsätze"

                b1 = fg6.GetCellRange(2, 9, 3, 10)
                b1.Style = fg5.Styles("Mitte")
                b1.Data = "Abweichung"

                .Item(2, 1) = "Zeile"
                .Item(2, 2) = "Zusammenstellung"
                ' Column 3 names the source line of each transferred amount. Each such row also
                ' gets one of the buttons placed below.
                .Item(2, 3) = "Übernehmen"
                .Item(3, 3) = "aus Zeile"
                .Item(2, 4) = "€"
                .Item(2, 5) = "in v.H."
                '---------------
                .Item(3, 5) = "von Zeile 87"
                ' These row 3 captions must come after the range Data above, which also filled row
                ' 3 of columns 6 to 10. Written before it, they would be overwritten.
                .Item(3, 6) = "von"
                .Item(3, 7) = "bis"
                .Item(3, 8) = "Mittel"
                .Item(3, 9) = "%"
                .Item(3, 10) = "Absolut €"

                .Item(4, 1) = "87"
                .Item(4, 2) = "Wirtschaftlicher Umsatz"
                .Item(4, 3) = "38/42"

                .Item(5, 1) = "88"
                .Item(5, 2) = "Waren-/Materialeinsatz"
                .Item(5, 3) = "57/63"

                .Item(6, 1) = "89"
                .Item(6, 2) = "Rohgewinn I"

                .Item(7, 1) = "90"
                .Item(7, 2) = "Einsatz an Fertigungslöhnen"
                .Item(7, 3) = "18 Sp. 3"

                .Item(8, 1) = "91"
                .Item(8, 2) = "Rohgewinn II"

                .Item(9, 1) = "92"
                .Item(9, 2) = "Allgemeine sachliche Betriebsaufwendungen"
                .Item(9, 3) = "81"

                .Item(10, 1) = "93"
                .Item(10, 2) = "Halbreingewinn"

                .Item(11, 1) = "94"
                .Item(11, 2) = "Besondere sachliche und personelle Betriebsaufwendungen"
                .Item(11, 3) = "86"

                .Item(12, 1) = "95"
                .Item(12, 2) = "Reingewinn"

                'hier Zeilennummern einsetzen
                For i = 1 To .Rows.Count - 1
                    .Item(i, 0) = i
                    ' From row 2 on every row is 25 high, so row r starts (r - 2) × 25 pixels into
                    ' the grid; row 9, for example, starts at 175. The button offsets below depend
                    ' on this height and on rows 0 and 1 staying at zero.
                    If i > 1 Then
                        .Rows(i).Height = 25
                    End If
                Next

                'weiss machen
                b1 = fg6.GetCellRange(4, 5, fg6.Rows.Count - 1, 5)
                ' The N2 format shows the percentages from rechnen_fg6 with two decimals, e.g. 25
                ' as 25,00 or 25.00 depending on the culture.
                b1.Style = fg1.Styles("white")
            End With

            '-------------------- Positionieren der Buttons in FG6 -------------------
            Dim x As Integer
            Dim y As Integer
            With fg6
                ' The position is read after fg6's rows are sized. The offsets are relative to the
                ' grid's own position, so moving fg6 moves the buttons with it.
                x = .Location.X
                y = .Location.Y

                ' Rows 4, 5, 7, 9 and 11 start at 50, 75, 125, 175 and 225 pixels, the rows whose
                ' column 3 names a source line. Each button sits 3 or 4 pixels below its row's
                ' top. x + 340 lies inside column 2, which spans 40 to 390.
                Butt1.Location = New Point(x + 340, y + 54)
                Butt2.Location = New Point(x + 340, y + 78)
                Butt3.Location = New Point(x + 340, y + 129)
                Butt4.Location = New Point(x + 340, y + 178)
                Butt5.Location = New Point(x + 340, y + 228)

            End With

            '----------------------- Grid 7 Format-------------------------------------
            With fg7

                ' Only columns 0 to 2 are sized here; columns 3 to 5 keep whatever width they
                ' already had.
                .Rows.Count = 15

                .Cols.Count = 6
                .Cols(2).Width = 310

                .Cols(0).Width = 0
                .Cols(1).Width = 50

                .Rows(0).Height = 0
                .Rows(1).Height = 0
                .Cols(1).TextAlign = TextAlignEnum.CenterCenter

                'FG7 Zeile


                .Item(2, 1) = "Zeile"
                .Item(2, 2) = "Berechnung des Gewerbesteueraufwands"

                'FG7 €

                .Item(2, 3) = "€"
                .Item(2, 4) = "€"
                .Item(2, 5) = "Messbetrag €"

                .Item(4, 1) = "97"
                .Item(4, 2) = "Halbreingewinn nach Zeile 93"

                .Item(5, 1) = "98"
                .Item(5, 2) = "Betrag aus Zeile 85"

                .Item(6, 1) = "99"
                .Item(6, 2) = "Hinzurechnunsbeträge nach § 8 GewStG"

                .Item(7, 1) = "100"
                .Item(7, 2) = "Kürzungsbeträge nach § 9 GewStG"

                .Item(8, 1) = "101"
                .Item(8, 2) = "Vorläufiger Gewerbeertrag"

                .Item(9, 1) = "102"
                .Item(9, 2) = "Abgerundeter Gewerbeertrag"

                .Item(10, 1) = "103"
                .Item(10, 2) = "Freibetrag nach § 11 Abs. 1 GewStG"

                .Item(11, 1) = "104"
                .Item(11, 2) = "Gewerbeertrag"

                .Item(12, 1) = "105"
                .Item(12, 2) = "Gewerbesteuermessbetrag"

                .Item(13, 1) = "106"
                .Item(13, 2) = "Hebesatz: v.H. Gewerbesteuer"

                .Item(14, 1) = "107"
                .Item(14, 2) = "5/6 des Betrags aus Zeile 106, übertragen nach Zeile 86"

                'hier Zeilennummern einsetzen
                For i = 1 To .Rows.Count - 1
                    .Item(i, 0) = i
                Next


            End With

            '===========================================================================
            Style_Fett = Me.fg5.Styles.Add("Fett")
            With Style_Fett
                .Font = New Font("Sans Serif", 10, FontStyle.Bold)
            End With

            With fg5

                ' Nine columns: hidden index, line number, two caption columns, and the five
                ' numbered data columns 4–8.
                .Rows.Count = 17
                .Cols.Count = 9
                .Cols(0).Width = 0
                .Cols(1).Width = 50
                .Cols(2).Width = 100
                .Cols(3).Width = 160
                'all other coloms 90
                For i = 4 To .Cols.Count - 1
                    .Cols(i).Width = 90
                Next

                ' 0 + 50 + 100 + 160 + 5 × 90 = 760, plus the same 25 margin gives 785.
                .Width = 785
                .Rows(0).Height = 0
                .Rows(1).Height = 0
                ' Row 2 is 50 high for the bold title, and row 3 is 30 high for the group headers.
                .Rows(2).Height = 50
                .Rows(3).Height = 30
                .AllowMerging = AllowMergingEnum.Free
                'Alles mergen 
                For i = 2 To .Rows.Count - 1
                    .Rows(i).AllowMerging = True
                Next

                'FG5 Lohn
                Dim b1 As C1.Win.C1FlexGrid.CellRange
                ' Range Data fills every cell, so the title spans columns 1 to 8 as one merged
                ' cell.
                b1 = fg5.GetCellRange(2, 1, 2, fg5.Cols.Count - 1)
                b1.Data = "Zusammenstellung der Beschäftigten, der Löhne und Gehälter"
                b1.Style = fg5.Styles("Fett")

                b1 = fg5.GetCellRange(3, 1, 3, 3)
                b1.Data = "Beschäftigte"
                b1.Style = fg5.Styles("Fett")

                b1 = fg5.GetCellRange(3, 4, 3, 4)
                b1.Data = "Gesamtzahl"
                b1.Style = fg5.Styles("Mitte")

                ' Each group covers a count column and a wage column: production is columns 5 and
                ' 6, administration and sales are 7 and 8.
                b1 = fg5.GetCellRange(3, 5, 3, 6)
                b1.Data = "In der Fertigung"
                b1.Style = fg5.Styles("Mitte")

                b1 = fg5.GetCellRange(3, 7, 3, 8)
                b1.Data = "In Verwaltung und Vertrieb"
                b1.Style = fg5.Styles("Mitte")

                ' Row 4 splits each group into Anzahl and Lohn, below the two-column headers of
                ' row 3.
                b1 = fg5.GetCellRange(4, 5, 4, 5)
                b1.Data = "Anzahl"
                b1.Style = fg5.Styles("Mitte")

                b1 = fg5.GetCellRange(4, 6, 4, 6)
                b1.Data = "Lohn €"
                b1.Style = fg5.Styles("Mitte")

                b1 = fg5.GetCellRange(4, 7, 4, 7)
                b1.Data = "Anzahl"
                b1.Style = fg5.Styles("Mitte")

                b1 = fg5.GetCellRange(4, 8, 4, 8)
                b1.Data = "Lohn €"
                b1.Style = fg5.Styles("Mitte")
                '-------------------

                b1 = fg5.GetCellRange(5, 4, 5, 4)
                ' Columns 4 to 8 are numbered 1 to 5, and other grids cite them as Spalte. Spalte
                ' 3 is the production wage in grid column 6, and Spalte 5 is the administration
                ' and sales wage in grid column 8.
                b1.Data = "1"
                b1.Style = fg5.Styles("Mitte")

                b1 = fg5.GetCellRange(5, 5, 5, 5)
                b1.Data = "2"
                b1.Style = fg5.Styles("Mitte")

                b1 = fg5.GetCellRange(5, 6, 5, 6)
                b1.Data = "3"
                b1.Style = fg5.Styles("Mitte")

                b1 = fg5.GetCellRange(5, 7, 5, 7)
                b1.Data = "4"
                b1.Style = fg5.Styles("Mitte")


                b1 = fg5.GetCellRange(5, 8, 5, 8)
                b1.Data = "5"
                b1.Style = fg5.Styles("Mitte")

                'Spalte 2

                b1 = fg5.GetCellRange(6, 2, 6, 3)
                ' Each caption is written into both columns 2 and 3, so merging joins them into
                ' one cell.
                b1.Data = "nicht entlohnter Unternehmer"

                b1 = fg5.GetCellRange(7, 2, 7, 3)
                b1.Data = "nicht entlohnter Ehegatte"

                b1 = fg5.GetCellRange(8, 2, 8, 3)
                b1.Data = "nicht entlohnte andere Personen"

                b1 = fg5.GetCellRange(9, 2, 9, 3)
                b1.Data = "entlohnter Ehegatte"

                b1 = fg5.GetCellRange(10, 2, 10, 3)
                b1.Data = "entlohnte andere Angehörige"

                b1 = fg5.GetCellRange(11, 2, 11, 3)
                b1.Data = "entlohnte Arbeitnehmer"

                b1 = fg5.GetCellRange(12, 2, 12, 3)
                b1.Data = "Zurechnung für ersparte Löhne"

                b1 = fg5.GetCellRange(13, 2, 13, 3)
                b1.Data = "Summe"

                b1 = fg5.GetCellRange(14, 2, 14, 3)
                b1.Data = "Kürzung für überhöhte Löhne"

                b1 = fg5.GetCellRange(15, 2, 15, 3)
                b1.Data = "Löhne für eigenbetriebliche Zwecke"

                b1 = fg5.GetCellRange(16, 2, 16, 3)
                b1.Data = "Für Richtsatzzwecke anzusetzender Lohneinsatz"

                For i = 6 To 16
                    .Item(i, 1) = i + 2
                Next

            End With
            '=============================================================================

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
#End Region


End Class
