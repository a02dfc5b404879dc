' Lays out and styles the C1FlexGrid fg1 as a debt-interest calculation sheet. It sizes a fixed
' grid of 81 rows by 31 columns, writes the German row labels, and shows one amount column per
' partner (Gesellschafter), with the count taken from combo1 and column 10 holding the sums. The
' year choice (Combo2 and the value combo2_Aktuell) selects the currency, the statutory cap, some
' labels and which year-dependent rows are visible, while Combo3 switches the prior-year rows
' between computed and manually entered values. Named cell styles are created first and then
' assigned to ranges, so yellow cells mark user input and cyan double-bordered rows mark results.
Imports C1.Win.C1FlexGrid

Partial Public Class Form1
    Inherits Form
#Region "Medhodenteil"


    ''' <summary>
    ''' Rebuilds the whole layout from the current combo selections, rewriting labels, widths,
    ''' heights and styles on every call, so calling it again after a selection change brings rows
    ''' and columns in line with the new choice. Only the year, partner number, currency and cap
    ''' cells are written; the yellow input cells keep their values.
    ''' </summary>
    Private Sub formatierungen()
        ' An exception in any step is caught at the end and shown in a message box, so the steps
        ' after the failing line are skipped and the grid stays partly formatted.
        Try
            '************************************Anpassung der Spalten und Zeilenbreite*****************************************
            fg1.Cols.Count = 31
            ' Column 0 shows the row numbers written below, column 1 holds the labels, columns 2
            ' to 9 are kept at zero width, and column 10 is the sums column headed "Summen" in row
            ' 8.
            fg1.Cols.Item(0).Width = 25
            fg1.Cols.Item(1).Width = 360
            For i = 2 To 9
                fg1.Cols.Item(i).Width = 0
            Next
            fg1.Cols.Item(10).Width = 100

            ' 81 rows cover the highest label row, 80. Rows 0 to 2 and 6 are hidden, so the column
            ' indices written into row 0 and the "Beteiligung %" label of row 6 do not show.
            fg1.Rows.Count = 81
            fg1.Rows.Item(0).Height = 0
            fg1.Rows.Item(1).Height = 0
            fg1.Rows.Item(2).Height = 0
            fg1.Rows.Item(6).Height = 0

            ' Writes each row's own index into column 0, so the visible row numbers match the row
            ' indices used in every Item and GetCellRange call below.
            For i = 0 To fg1.Rows.Count - 1
                fg1.Item(i, 0) = i
            Next

            '*****************************************Festlegung der Spaltenbreiten************************************************
            j = 0
            ' The year text from Combo2 is copied into row 3 of each partner column in the loop
            ' below.
            jahr = Combo2.Text
            ' Amount columns sit at odd indices from 11, each followed by a spacer column, so
            ' Spaltenanzahl is one past the last spacer. For SelectedIndex 2 (three partners) it
            ' is 11 + 3*2 = 17, giving amount columns 11, 13 and 15 and spacers 12, 14 and 16.
            Spaltenanzahl = 11 + (combo1.SelectedIndex + 1) * 2
            ' For a single partner the formula would give 13. Using 12 makes the spacer loop below
            ' run from 12 To 10, so it finds no column, and column 11 is the only amount column.
            If combo1.SelectedIndex = 0 Then
                Spaltenanzahl = 12
            End If
            ' Numbers the partner columns 1, 2, 3 ... in row 5 and puts the year into row 3 and
            ' the column index into hidden row 0. j is reset just above, so numbering starts at 1
            ' on every call.
            For i = 11 To Spaltenanzahl - 1 Step 2
                j = j + 1
                fg1.Item(5, i) = j
                fg1.Item(3, i) = jahr
                fg1.Item(0, i) = i
            Next

            ' Also numbers the fixed columns 0 to 10 in row 0; spacer columns get no number there.
            For i = 0 To 10
                fg1.Item(0, i) = i
            Next

            ' Hides every column from the last spacer onward, and the next loop then widens the
            ' amount columns again, so the order of these two loops matters. For a single partner
            ' the hiding starts at column 11, and column 11 becomes visible only through the
            ' following loop. For three partners, columns 16 to 30 stay hidden.
            For i = Spaltenanzahl - 1 To fg1.Cols.Count - 1
                fg1.Cols.Item(i).Width = 0
            Next
            For i = 11 To Spaltenanzahl - 1 Step 2            'Festlegung der Spaltenweite (100) pro Betragsspalte
                fg1.Cols.Item(i).Width = 100
            Next

            ' Spacers lie only between amount columns, so the last one is Spaltenanzahl - 2. With
            ' Spaltenanzahl 17 that gives columns 12 and 14, while column 16 keeps zero width.
            For i = 12 To Spaltenanzahl - 2 Step 2            'Festlegung der Spaltenweite (10) pro Zwischenspalte
                fg1.Cols.Item(i).Width = 10
            Next

            '*************************************Bestimmung der individuellen Größe des Grids***********************************
            hi1 = 0
            ' hi1 sums all column widths, hidden ones counting as 0. For three partners this is 25
            ' + 360 + 100 + 3*100 + 2*10 = 805, so the grid becomes 830 wide; for one partner it
            ' is 585, so the grid becomes 610 wide.
            For i = 0 To fg1.Cols.Count - 1
                hi1 = hi1 + fg1.Cols(i).Width
            Next
            fg1.Width = hi1 + 25
            ' The width is capped at 940. With five partners the sum is 25 + 360 + 100 + 500 + 40
            ' = 1025, plus 25 gives 1050, so the cap applies.
            If fg1.Width > 940 Then
                fg1.Width = 940
            End If

            '*********************************Festlegen der Textfelder**********************************
            fg1.Item(3, 1) = "Jahr"
            fg1.Item(5, 1) = "Gesellschafter"
            fg1.Item(6, 1) = "Beteiligung %"

            fg1.Item(8, 10) = "Summen"

            ' Each block has a heading row followed by "~ Gesamthandsbilanz" and "~ Sonderbilanz"
            ' sub-rows. For a single partner, the heading and the further sub-rows are hidden
            ' further down and the first sub-row is relabelled with the full text.
            fg1.Item(9, 1) = "Entnahmen"
            fg1.Item(10, 1) = "~ Gesamthandsbilanz"
            fg1.Item(11, 1) = "~ Sonderbilanz"
            fg1.Item(12, 1) = "~ Zugänge zur negativen Ergänzungsbilanz"

            fg1.Item(14, 1) = "./. Einlagen"
            fg1.Item(15, 1) = "~ Gesamthandsbilanz"
            fg1.Item(16, 1) = "~ Sonderbilanz"
            fg1.Item(17, 1) = "~ Zugänge zur positiven Ergänzungsbilanz"

            fg1.Item(19, 1) = "            Gewinn (+) /Verlust (-) laut Bilanz/EÜR"
            fg1.Item(20, 1) = "            ~ Gesamthandsbilanz"
            fg1.Item(21, 1) = "            ~ Sonderbilanz"

            fg1.Item(23, 1) = "            nicht abz. Betriebsausgaben"
            fg1.Item(24, 1) = "            ~ Gesamthandsbilanz"
            fg1.Item(25, 1) = "            ~ Sonderbilanz"

            fg1.Item(27, 1) = "            außerbilanzielle Korrekturen (+ / -)"
            fg1.Item(28, 1) = "            ~ Gesamthandsbilanz"
            fg1.Item(29, 1) = "            ~ Sonderbilanz"

            fg1.Item(31, 1) = "./. Gewinn (wenn > 0)"
            fg1.Item(33, 1) = "= Überentnahme lfd. Wirtschaftsjahr"

            ' Combo3 index 0 labels the prior-year figures as computed ("rechnerisch") and any
            ' other index as manual. Index 1 also decides further down whether rows 34, 36 and 38
            ' become yellow input cells.
            If Combo3.SelectedIndex = 0 Then
                fg1.Item(34, 1) = "+ Überentnahme vorheriges Wirtschaftsjahr (rechnerisch)"
            Else
                fg1.Item(34, 1) = "+ Überentnahme vorheriges Wirtschaftsjahr (manuell)"
            End If

            fg1.Item(35, 1) = "  Unterentnahme lfd. Wirtschaftsjahr"

            ' Row 36 has three labels: computed or manual when Combo2 is past index 0, and
            ' otherwise, including every case at Combo2 index 0, the manual label for the older
            ' carry-over.
            If Combo3.SelectedIndex = 0 And Combo2.SelectedIndex <> 0 Then
                fg1.Item(36, 1) = "+ Unterentnahme vorheriges Wirtschaftsjahr (rechnerisch)"
            ElseIf Combo3.SelectedIndex = 1 And Combo2.SelectedIndex <> 0 Then
                fg1.Item(36, 1) = "+ Unterentnahme vorheriges Wirtschaftsjahr (manuell)"
            Else
                fg1.Item(36, 1) = "+ Unterentnahmen vor 1999 (manuell)"
            End If

            fg1.Item(37, 1) = "- Verlust lfd. Wirtschaftsjahr"

            If Combo3.SelectedIndex = 0 Then
                fg1.Item(38, 1) = "- Verlust vorheriges Wirtschaftsjahr (rechnerisch)"
            Else
                fg1.Item(38, 1) = "- Verlust vorheriges Wirtschaftsjahr (manuell)"
            End If

            fg1.Item(39, 1) = "= Verbleibender Verlust lfd. Wirtschaftsjahr"
            fg1.Item(40, 1) = "= Verbleibende Unterentnahme lfd. Wirtschaftsjahr"
            fg1.Item(41, 1) = "= kumulierte Überentnahme lfd. Wirtschaftsjahr"
            fg1.Item(42, 1) = "  6% der kumulierten Überentnahme"

            ' Rows 44 to 54 hold the cap calculation. Row 51 receives the statutory reduction
            ' amount in the sums column further down, and row 54 is one of the highlighted result
            ' rows.
            fg1.Item(44, 1) = "Höchstbetragsberechnung"
            fg1.Item(45, 1) = "+ Schuldzinsen insgesamt"
            fg1.Item(46, 1) = "~ Gesamthandsbilanz"
            fg1.Item(47, 1) = "~ Sonderbilanz"
            fg1.Item(48, 1) = "- davon Schuldzinsen auf Anlagevermögen"
            fg1.Item(49, 1) = "~ Gesamthandsbilanz"
            fg1.Item(50, 1) = "~ Sonderbilanz"
            fg1.Item(51, 1) = "- Kürzungsbetrag gem. § 4 Abs. 4a Satz 4 EStG"
            fg1.Item(52, 1) = "= Höchstbetrag der nicht abziehbaren Schuldzinsen"
            fg1.Item(53, 1) = "Quote in %"
            fg1.Item(54, 1) = "Dem Gewinn hinzuzurechnende Schuldzinsen"

            fg1.Item(56, 1) = "Ermittlung des ertragsteuerlichen Gewinns"
            fg1.Item(57, 1) = "Gewinn (+) /Verlust (-) laut Bilanz/EÜR"
            fg1.Item(58, 1) = "+ nicht abz. Betriebsausgaben"
            fg1.Item(59, 1) = "+ außerbilanzielle Korrekturen (+ / -)"
            fg1.Item(60, 1) = "+ n.abz. Schuldzinsen (§ 4 Abs. 4a EStG)"
            fg1.Item(61, 1) = "= Gewinn des Wirtschaftsjahres"

            fg1.Item(63, 1) = "Hinzurechnung (§ 8 Nr. 1 GewStG)"
            fg1.Item(64, 1) = "Zinsaufwand für langfristige Dauerschulden"
            fg1.Item(65, 1) = "~ Gesamthandsbilanz"
            fg1.Item(66, 1) = "~ Sonderbilanz"

            fg1.Item(68, 1) = "Zinsaufwand kfr .Schulden (keine Dauerschulden)"
            fg1.Item(69, 1) = "+ Zinsaufwand lfr. Schulden (Dauerschulden)"
            fg1.Item(70, 1) = "Schuldzinsen insgesamt"
            fg1.Item(71, 1) = "- Schuldzinsen auf Anlagevermögen"
            fg1.Item(72, 1) = "Zinsaufwand nach § 4 Abs. 4a EStG"
            fg1.Item(73, 1) = "- n.abz. Schuldzinsen (§ 4 Abs. 4a EStG)"
            fg1.Item(74, 1) = "= abziehbare Schuldzinsen"
            fg1.Item(75, 1) = "Quote %: Zinsaufwand ohne §4.4a-Zins/Zinsaufwand (ohne AV-Zinsen)"
            fg1.Item(77, 1) = "Schuldzinsen auf Anlagevermögen"
            fg1.Item(78, 1) = "+ abziehbare Schuldzinsen"
            ' From Combo2 index 9 onward, row 79 is labelled as the corrected amount for the § 8
            ' Nr. 1 GewStG addition and row 80 is hidden further down. Below index 9, row 79 is a
            ' plain total and row 80 shows the 50% addition.
            If Combo2.SelectedIndex >= 9 Then
                fg1.Item(79, 1) = "= korrigierter Betrag für die Hinzurechnung nach § 8 Nr. 1 GewStG"
            Else
                fg1.Item(79, 1) = "= Gesamtbetrag"
            End If
            fg1.Item(80, 1) = "dem Gewinn hinzuzurechnende Dauerschuldzinsen (50%)"

            '*********************************Festlegen der Währungseinheiten***********************************************
            For i = 11 To Spaltenanzahl - 1 Step 2
                ' Sets the currency unit in row 7 of each partner column: "€" from Combo2 index 3
                ' onward, "DM" before that.
                If Combo2.SelectedIndex >= 3 Then
                    fg1.Item(7, i) = "€"
                Else
                    fg1.Item(7, i) = "DM"
                End If
            Next

            ' Gesetzlicher Höchstbetrag

            If combo2_Aktuell >= 3 Then
                ' Writes the cap into row 51 of the sums column: 2050 from combo2_Aktuell 3
                ' onward, 4000 below. The threshold is read from combo2_Aktuell, not from
                ' Combo2.SelectedIndex as in the currency row above.
                fg1.Item(51, 10) = 2050
            Else
                fg1.Item(51, 10) = 4000
            End If


            ' ***************************Festlegung der Formate, Farben, Größen, etc. und Styling*****************************
            Dim Style_Format As CellStyle = fg1.Styles.Add("Formatierung")
            Style_Format.Format = "N2"                            ' Formatierung
            Style_Format.BackColor = Color.Yellow
            Style_Format.DataType = GetType(Decimal)

            Dim Style_Format_FB As CellStyle = fg1.Styles.Add("Format_farblos")
            Style_Format_FB.Format = "N2"                            ' Formatierung
            Style_Format_FB.BackColor = Color.White                  ' Hintergrundfarbe weiß
            Style_Format_FB.DataType = GetType(Decimal)

            Dim Style_yellow As CellStyle = fg1.Styles.Add("yellow")
            Style_yellow.BackColor = Color.Yellow
            Dim Style_white As CellStyle = fg1.Styles.Add("white")
            Style_white.BackColor = Color.White

            ' "Summen" combines a double black border, a light cyan background, an underlined font
            ' and the two-decimal format for result rows. "Farbe" gives the same look without a
            ' number format for the matching label cell, and "ohne_Farbe" turns the border off for
            ' the label cell that is not highlighted.
            Dim Style_s As CellStyle = fg1.Styles.Add("Summen")                              'Klasse erzeugen
            Style_s.Border.Style = BorderStyleEnum.Double           ' Linien oben und unten
            Style_s.Border.Color = Color.Black                      ' Linienfarbe
            Style_s.BackColor = Color.LightCyan
            Style_s.Format = "N2"                            ' Formatierung
            Style_s.DataType = GetType(Decimal)
            Style_s.Font = New Font("Sans Serif", 8, FontStyle.Underline)

            Dim Style_g As CellStyle = fg1.Styles.Add("Farbe")
            Style_g.Border.Style = BorderStyleEnum.Double           ' Linien oben und unten
            Style_g.Border.Color = Color.Black                      ' Linienfarbe
            Style_g.BackColor = Color.LightCyan
            Style_g.Font = New Font("Sans Serif", 8, FontStyle.Underline)
            Dim Style_o_F As CellStyle = fg1.Styles.Add("ohne_Farbe")
            Style_o_F.Border.Style = BorderStyleEnum.None           ' Linien aus
            Style_o_F.Border.Color = Color.Black                      ' Linienfarbe
            Style_o_F.Font = New Font("Sans Serif", 8)

            Dim Style_b As CellStyle = fg1.Styles.Add("bold")                                 'Klasse erzeugen
            Style_b.Font = New Font("Tahoma", 8, FontStyle.Bold)

            '****************************formatieren der Spalten Einstellung im Grid***********************************************
            Dim Style_m As CellStyle = fg1.Styles.Add("Mittig")                                 'Klasse erzeugen
            ' "Mittig" sets only the data type to String, so cells given this style are typed as
            ' text instead of Decimal. It is used for the spacer columns and for the heading and
            ' blank rows of the data area.
            Style_m.DataType = GetType(String)

            ' First, every cell from row 9 and column 10 onward gets the white numeric style. The
            ' assignments that follow override parts of this block, so they must come after this
            ' line.
            Dim CellFormat As CellRange = fg1.GetCellRange(9, 10, fg1.Rows.Count - 1, fg1.Cols.Count - 1)       'Bereiche einfärben
            CellFormat.Style = fg1.Styles("Format_farblos")             'Zuweisung der neuen Klassen

            ' Spacer columns 12, 14, ... 30 get the text style over all data rows, whether visible
            ' or not. j is reused here as the loop variable, after its use as the partner counter.
            For j = 12 To fg1.Cols.Count - 1 Step 2
                CellFormat = fg1.GetCellRange(9, j, fg1.Rows.Count - 1, j)                  'Bereiche einfärben
                CellFormat.Style = fg1.Styles("Mittig")                 'Zuweisung der neuen Klassen
            Next

            ' Heading and blank rows in the sums and partner columns (14, 19, 23, 27, 32, 43-45,
            ' 48, 55-56, 62-64, 67, 76) are switched to the text style so they are not typed as
            ' Decimal.
            CellFormat = fg1.GetCellRange(14, 10, 14, fg1.Cols.Count - 1)                  'Bereiche einfärben
            CellFormat.Style = fg1.Styles("Mittig")                 'Zuweisung der neuen Klassen

            CellFormat = fg1.GetCellRange(19, 10, 19, fg1.Cols.Count - 1)                  'Bereiche einfärben
            CellFormat.Style = fg1.Styles("Mittig")                 'Zuweisung der neuen Klassen
            CellFormat = fg1.GetCellRange(23, 10, 23, fg1.Cols.Count - 1)                  'Bereiche einfärben
            CellFormat.Style = fg1.Styles("Mittig")                 'Zuweisung der neuen Klassen
            CellFormat = fg1.GetCellRange(27, 10, 27, fg1.Cols.Count - 1)                  'Bereiche einfärben
            CellFormat.Style = fg1.Styles("Mittig")                 'Zuweisung der neuen Klassen
            CellFormat = fg1.GetCellRange(32, 10, 32, fg1.Cols.Count - 1)                  'Bereiche einfärben
            CellFormat.Style = fg1.Styles("Mittig")                 'Zuweisung der neuen Klassen
            CellFormat = fg1.GetCellRange(43, 10, 45, fg1.Cols.Count - 1)                  'Bereiche einfärben
            CellFormat.Style = fg1.Styles("Mittig")                 'Zuweisung der neuen Klassen
            CellFormat = fg1.GetCellRange(48, 10, 48, fg1.Cols.Count - 1)                  'Bereiche einfärben
            CellFormat.Style = fg1.Styles("Mittig")                 'Zuweisung der neuen Klassen
            CellFormat = fg1.GetCellRange(55, 10, 56, fg1.Cols.Count - 1)                  'Bereiche einfärben
            CellFormat.Style = fg1.Styles("Mittig")                 'Zuweisung der neuen Klassen
            CellFormat = fg1.GetCellRange(62, 10, 64, fg1.Cols.Count - 1)                  'Bereiche einfärben
            CellFormat.Style = fg1.Styles("Mittig")                 'Zuweisung der neuen Klassen
            CellFormat = fg1.GetCellRange(67, 10, 67, fg1.Cols.Count - 1)                  'Bereiche einfärben
            CellFormat.Style = fg1.Styles("Mittig")                 'Zuweisung der neuen Klassen

            CellFormat = fg1.GetCellRange(76, 10, 76, fg1.Cols.Count - 1)                  'Bereiche einfärben
            CellFormat.Style = fg1.Styles("Mittig")                 'Zuweisung der neuen Klassen
            '****************************Formatieren der Eingabefelder Einstellung im Grid***********************************************
            ' Entnahmen wird eingefärbt
            For i = 11 To 30 Step 2
                ' Input blocks are coloured in all ten odd columns 11 to 29, whatever the partner
                ' count; columns past Spaltenanzahl keep zero width and stay hidden. Here rows 10
                ' to 12 hold the withdrawals.
                CellFormat = fg1.GetCellRange(10, i, 12, i)                  'Bereiche einfärben
                CellFormat.Style = fg1.Styles("Formatierung")                 'Zuweisung der neuen Klassen
            Next

            ' Einlagen wird eingefärbt
            For i = 11 To 30 Step 2
                CellFormat = fg1.GetCellRange(15, i, 17, i)                  'Bereiche einfärben
                CellFormat.Style = fg1.Styles("Formatierung")                 'Zuweisung der neuen Klassen
            Next

            '  Gewinn (+) /Verlust (-) laut Bilanz/EÜR  wird eingefärbt
            For i = 11 To 30 Step 2
                CellFormat = fg1.GetCellRange(20, i, 21, i)                  'Bereiche einfärben
                CellFormat.Style = fg1.Styles("Formatierung")                 'Zuweisung der neuen Klassen
            Next

            ' nicht abz. Betriebsausgaben wird eingefärbt
            For i = 11 To 30 Step 2
                CellFormat = fg1.GetCellRange(24, i, 25, i)                  'Bereiche einfärben
                CellFormat.Style = fg1.Styles("Formatierung")                 'Zuweisung der neuen Klassen
            Next

            ' außerbilanzielle Korrekturen (+ / -)  wird eingefärbt
            For i = 11 To 30 Step 2
                CellFormat = fg1.GetCellRange(28, i, 29, i)                  'Bereiche einfärben
                CellFormat.Style = fg1.Styles("Formatierung")                 'Zuweisung der neuen Klassen
            Next

            ' Überentnahme vorheriges Wirtschaftsjahr wird bei manueller Eingabe eingefärbt
            If Combo3.SelectedIndex = 1 And combo2_Aktuell <> 0 Then
                ' Row 34 (prior-year over-withdrawal) becomes an input only when Combo3 is at
                ' index 1 and combo2_Aktuell is not 0. Otherwise it is set back to the white
                ' computed style, which removes yellow left over from an earlier call.
                For i = 11 To 30 Step 2
                    CellFormat = fg1.GetCellRange(34, i, 34, i) 'Bereiche einfärben
                    CellFormat.Style = fg1.Styles("Formatierung")   'Zuweisung der neuen Klassen
                Next
            Else
                For i = 11 To 30 Step 2
                    CellFormat = fg1.GetCellRange(34, i, 34, i) 'Bereiche einfärben
                    CellFormat.Style = fg1.Styles("Format_Farblos")
                Next
            End If

            ' Unterentnahme vorheriges Wirtschaftsjahr wird bei manueller Eingabe eingefärbt
            If Combo3.SelectedIndex = 1 Then
                ' Row 36 depends only on Combo3, not on the year: it is yellow whenever Combo3 is
                ' at index 1.
                For i = 11 To 30 Step 2
                    CellFormat = fg1.GetCellRange(36, i, 36, i)                  'Bereiche einfärben
                    CellFormat.Style = fg1.Styles("Formatierung")                 'Zuweisung der neuen Klassen
                Next
            Else
                For i = 11 To 30 Step 2
                    CellFormat = fg1.GetCellRange(36, i, 36, i)                  'Bereiche einfärben
                    CellFormat.Style = fg1.Styles("Format_Farblos")                 'Zuweisung der neuen Klassen
                Next
            End If

            ' Verlust vorheriges Wirtschaftsjahr wird bei manueller Eingabe eingefärbt
            If Combo3.SelectedIndex = 1 And combo2_Aktuell <> 0 Then
                ' The prior-year loss row 38 follows the same rule as row 34: it is editable only
                ' in manual mode with combo2_Aktuell not 0.
                For i = 11 To 30 Step 2
                    CellFormat = fg1.GetCellRange(38, i, 38, i)                  'Bereiche einfärben
                    CellFormat.Style = fg1.Styles("Formatierung")                 'Zuweisung der neuen Klassen
                Next
            Else
                For i = 11 To 30 Step 2
                    CellFormat = fg1.GetCellRange(38, i, 38, i)                  'Bereiche einfärben
                    CellFormat.Style = fg1.Styles("Format_Farblos")                 'Zuweisung der neuen Klassen
                Next
            End If
            ' Schuldzinsen insgesamt (Gesamthandsbilanz, Sonderbilanz) wird eingefärbt
            For i = 11 To 30 Step 2
                ' Total debt interest is entered per partner column, split into the
                ' Gesamthandsbilanz and Sonderbilanz rows 46 and 47.
                CellFormat = fg1.GetCellRange(46, i, 47, i)                  'Bereiche einfärben
                CellFormat.Style = fg1.Styles("Formatierung")             'Zuweisung der neuen Klassen
            Next

            ' Schuldzinsen auf Anlagevermögen (Gesamthandsbilanz, Sonderbilanz) wird eingefärbt
            For i = 11 To 30 Step 2
                ' Rows 49 and 50 take the interest on fixed assets, which row 48's label marks as
                ' deducted within the cap calculation.
                CellFormat = fg1.GetCellRange(49, i, 50, i)                  'Bereiche einfärben
                CellFormat.Style = fg1.Styles("Formatierung")             'Zuweisung der neuen Klassen
            Next

            '********Gesamthandsbilanz und Sonderbilanz zum Feld "Zinsaufwand für langfristige Dauerschulden" werden eingefärbt*******
            For i = 11 To 30 Step 2
                ' Rows 65 and 66 take the long-term debt interest for the trade tax addition.
                CellFormat = fg1.GetCellRange(65, i, 66, i)                  'Bereiche einfärben
                CellFormat.Style = fg1.Styles("Formatierung")             'Zuweisung der neuen Klassen
            Next

            '****************************Überschriften fett darstellen*******************************************
            CellFormat = fg1.GetCellRange(9, 1, 9, 1)
            ' Only the label cells in column 1 of the block headings are made bold; the amount
            ' cells in those rows keep their numeric or text style.
            CellFormat.Style = fg1.Styles("Bold")                 'Zuweisung der neuen Klassen
            CellFormat = fg1.GetCellRange(14, 1, 14, 1)
            CellFormat.Style = fg1.Styles("Bold")                 'Zuweisung der neuen Klassen
            CellFormat = fg1.GetCellRange(31, 1, 31, 1)
            CellFormat.Style = fg1.Styles("Bold")                 'Zuweisung der neuen Klassen
            CellFormat = fg1.GetCellRange(44, 1, 44, 1)
            CellFormat.Style = fg1.Styles("Bold")                 'Zuweisung der neuen Klassen
            CellFormat = fg1.GetCellRange(56, 1, 56, 1)
            CellFormat.Style = fg1.Styles("Bold")                 'Zuweisung der neuen Klassen
            CellFormat = fg1.GetCellRange(63, 1, 63, 1)
            CellFormat.Style = fg1.Styles("Bold")                 'Zuweisung der neuen Klassen

            ' Row 7, which holds the currency units, is typed as text in the sums and partner
            ' columns.
            CellFormat = fg1.GetCellRange(7, 10, 7, fg1.Cols.Count - 1)                  'Bereiche einfärben
            CellFormat.Style = fg1.Styles("Mittig")             'Zuweisung der neuen Klassen

            ' Result rows 42 (6% of the cumulated over-withdrawal), 54 (interest added to profit)
            ' and 61 (profit of the year) get the highlighted sum look across the label and all
            ' amount columns.
            CellFormat = fg1.GetCellRange(42, 1, 42, fg1.Cols.Count - 1)                  'Bereiche einfärben
            CellFormat.Style = fg1.Styles("Summen")             'Zuweisung der neuen Klassen

            CellFormat = fg1.GetCellRange(54, 1, 54, fg1.Cols.Count - 1)                  'Bereiche einfärben
            CellFormat.Style = fg1.Styles("Summen")             'Zuweisung der neuen Klassen

            CellFormat = fg1.GetCellRange(61, 1, 61, fg1.Cols.Count - 1)                  'Bereiche einfärben
            CellFormat.Style = fg1.Styles("Summen")             'Zuweisung der neuen Klassen

            ' Rows 79 and 80 swap roles by year. From combo2_Aktuell 9 onward, row 79 is
            ' highlighted as the result and row 80 is plain; below 9 it is the other way round,
            ' and the label cell in column 1 gets "Farbe" or "ohne_Farbe" to match.
            If combo2_Aktuell >= 9 Then
                CellFormat = fg1.GetCellRange(79, 10, 79, fg1.Cols.Count - 1)                  'Bereiche einfärben
                CellFormat.Style = fg1.Styles("Summen")             'Zuweisung der neuen Klassen

                CellFormat = fg1.GetCellRange(80, 10, 80, fg1.Cols.Count - 1)                  'Bereiche einfärben
                CellFormat.Style = fg1.Styles("Format_Farblos")             'Zuweisung der neuen Klassen

                CellFormat = fg1.GetCellRange(79, 1, 79, 1)
                CellFormat.Style = fg1.Styles("Farbe")

                CellFormat = fg1.GetCellRange(80, 1, 80, 1)
                CellFormat.Style = fg1.Styles("ohne_Farbe")

            Else
                CellFormat = fg1.GetCellRange(79, 10, 79, fg1.Cols.Count - 1)                  'Bereiche einfärben
                CellFormat.Style = fg1.Styles("Format_Farblos")             'Zuweisung der neuen Klassen

                CellFormat = fg1.GetCellRange(80, 10, 80, fg1.Cols.Count - 1)                  'Bereiche einfärben
                CellFormat.Style = fg1.Styles("Summen")             'Zuweisung der neuen Klassen

                CellFormat = fg1.GetCellRange(79, 1, 79, 1)
                CellFormat.Style = fg1.Styles("ohne_Farbe")

                CellFormat = fg1.GetCellRange(80, 1, 80, 1)
                CellFormat.Style = fg1.Styles("Farbe")
            End If
            ' "Ausrichtung" centres text. It is created here but assigned only at the very end,
            ' after all other styles.
            Dim Style_c As CellStyle = fg1.Styles.Add("Ausrichtung")                                 'Klasse erzeugen
            Style_c.TextAlign = TextAlignEnum.CenterCenter

            ' For a single partner the breakdown rows are hidden, so each block keeps only its
            ' first sub-row: rows 10, 15, 20, 24, 28, 46, 49 and 65. Row 5 with the partner number
            ' is hidden as well.
            If combo1.SelectedIndex = 0 Then
                fg1.Rows.Item(5).Height = 0
                fg1.Rows.Item(9).Height = 0
                fg1.Rows.Item(11).Height = 0
                fg1.Rows.Item(12).Height = 0
                fg1.Rows.Item(13).Height = 0
                fg1.Rows.Item(14).Height = 0
                fg1.Rows.Item(16).Height = 0
                fg1.Rows.Item(17).Height = 0
                fg1.Rows.Item(18).Height = 0
                fg1.Rows.Item(19).Height = 0
                fg1.Rows.Item(21).Height = 0
                fg1.Rows.Item(22).Height = 0
                fg1.Rows.Item(23).Height = 0
                fg1.Rows.Item(25).Height = 0
                fg1.Rows.Item(26).Height = 0
                fg1.Rows.Item(27).Height = 0
                fg1.Rows.Item(29).Height = 0
                fg1.Rows.Item(30).Height = 0
                fg1.Rows.Item(45).Height = 0
                fg1.Rows.Item(47).Height = 0
                fg1.Rows.Item(48).Height = 0
                fg1.Rows.Item(50).Height = 0
                fg1.Rows.Item(64).Height = 0
                fg1.Rows.Item(66).Height = 0

                ' Each row that stays visible takes over the text of its hidden heading, so the
                ' single input row still names its item.
                fg1.Item(10, 1) = "Entnahmen"
                fg1.Item(15, 1) = "./. Einlagen"
                fg1.Item(20, 1) = "Gewinn(+) /Verlust (-) laut Bilanz/EÜR"
                fg1.Item(24, 1) = "nicht abz. Betriebsausgaben"
                fg1.Item(28, 1) = "außerbilanzielle Korrekturen (+ -)"
                fg1.Item(46, 1) = "+ Schuldzinsen insgesamt"
                fg1.Item(49, 1) = "~ davon Schuldzinsen auf Anlagevermögen"
                fg1.Item(65, 1) = "Zinsaufwand für langfristige Darlehen"

            Else
                ' With several partners, all breakdown rows get height 18 again, reversing a
                ' previous single-partner layout, and the first sub-rows get their "~
                ' Gesamthandsbilanz" or "~ Sonderbilanz" labels back.
                fg1.Rows.Item(5).Height = 18
                fg1.Rows.Item(9).Height = 18
                fg1.Rows.Item(11).Height = 18
                fg1.Rows.Item(12).Height = 18
                fg1.Rows.Item(13).Height = 18
                fg1.Rows.Item(14).Height = 18
                fg1.Rows.Item(16).Height = 18
                fg1.Rows.Item(17).Height = 18
                fg1.Rows.Item(18).Height = 18
                fg1.Rows.Item(19).Height = 18
                fg1.Rows.Item(21).Height = 18
                fg1.Rows.Item(22).Height = 18
                fg1.Rows.Item(23).Height = 18
                fg1.Rows.Item(25).Height = 18
                fg1.Rows.Item(26).Height = 18
                fg1.Rows.Item(27).Height = 18
                fg1.Rows.Item(29).Height = 18
                fg1.Rows.Item(30).Height = 18
                fg1.Rows.Item(45).Height = 18
                fg1.Rows.Item(47).Height = 18
                fg1.Rows.Item(48).Height = 18
                fg1.Rows.Item(50).Height = 18
                fg1.Rows.Item(64).Height = 18
                fg1.Rows.Item(66).Height = 18

                fg1.Item(10, 1) = "~ Gesamthandsbilanz"
                fg1.Item(15, 1) = "~ Gesamthandsbilanz"
                fg1.Item(16, 1) = "~ Sonderbilanz"
                fg1.Item(24, 1) = "            ~ Gesamthandsbilanz"
                fg1.Item(28, 1) = "            ~ Gesamthandsbilanz"
                fg1.Item(46, 1) = "~ Gesamthandsbilanz"
                fg1.Item(49, 1) = "~ Gesamthandsbilanz"
                fg1.Item(65, 1) = "~ Gesamthandsbilanz"
            End If

            ' At Combo2 index 0 the prior-year over-withdrawal and loss rows 34 and 38 are hidden,
            ' while row 36 stays visible with its carry-over label.
            If Combo2.SelectedIndex = 0 Then
                fg1.Rows.Item(34).Height = 0
                fg1.Rows.Item(38).Height = 0
            Else
                fg1.Rows.Item(34).Height = 18
                fg1.Rows.Item(38).Height = 18
            End If

            ' Row 80 (the 50% addition) is shown only below Combo2 index 9, matching the row 79
            ' label chosen above.
            If Combo2.SelectedIndex < 9 Then
                fg1.Rows.Item(80).Height = 18
            Else
                fg1.Rows.Item(80).Height = 0
            End If
            '**************************************************************************************************************

            Dim CellAusrichtung As CellRange = fg1.GetCellRange(3, 10, 8, fg1.Cols.Count - 1)                                     'Bereiche ausrichten
            ' Centres rows 3 to 8 from column 10 onward, replacing the "Mittig" style given to row
            ' 7 earlier.
            CellAusrichtung.Style = fg1.Styles("Ausrichtung")
        Catch ex As Exception
            ' Only the exception text is shown; the method then ends with the grid formatted as
            ' far as it got.
            MsgBox("Fehler: " & ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Sub

#End Region

End Class
