' Fills the allowance table StKl and lays out the result grid fgE for an inheritance and gift tax
' calculation. DatenSteuerklassen2008 and DatenSteuerklassenWahlrecht both overwrite columns 1 to
' 3 of StKl rows 0 to 17, so whichever runs last decides what later code reads. The 2008 variant
' also adjusts rows 0, 1, 5 and 15 from the c5b, c1b and c2b selections, so it must run after
' those lists hold their final choice. Formatierungen sizes fgE, assigns cell styles and writes
' row labels and the Grunddaten block from the same controls. All three routines catch any
' exception and put fehlertext into TTs instead of rethrowing.
Option Strict Off
Option Explicit On

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Deklarationen"

#End Region
    
#Region "Formatierungen/Steuerklassen"

    ''' <summary>
    ''' Writes a fixed base table first, then overrides single cells from the list selections, so
    ''' the overrides must stay after the base assignments or they would be lost.
    ''' </summary>
    Private Sub DatenSteuerklassen2008()
        ' Steuerklassen nach ErbStG 2008, ab 01.01.2009
        ' Steuerklasse, Freibetrag, persönl. Freibetrag
        Try

            ' Rows 0 and 15 get 256000 in column 3 here, but the c5b check below rewrites both
            ' cells either way, so the value that stays is decided there.
            StKl(0, 1) = 1 : StKl(0, 2) = 500000 : StKl(0, 3) = 256000
            StKl(1, 1) = 1 : StKl(1, 2) = 400000 : StKl(1, 3) = 0
            StKl(2, 1) = 1 : StKl(2, 2) = 200000 : StKl(2, 3) = 0
            StKl(3, 1) = 1 : StKl(3, 2) = 400000 : StKl(3, 3) = 0
            StKl(4, 1) = 1 : StKl(4, 2) = 100000 : StKl(4, 3) = 0
            StKl(5, 1) = 1 : StKl(5, 2) = 100000 : StKl(5, 3) = 0
            StKl(6, 1) = 2 : StKl(6, 2) = 20000 : StKl(6, 3) = 0
            StKl(7, 1) = 2 : StKl(7, 2) = 20000 : StKl(7, 3) = 0
            StKl(8, 1) = 2 : StKl(8, 2) = 20000 : StKl(8, 3) = 0
            StKl(9, 1) = 2 : StKl(9, 2) = 20000 : StKl(9, 3) = 0
            StKl(10, 1) = 2 : StKl(10, 2) = 20000 : StKl(10, 3) = 0
            StKl(11, 1) = 2 : StKl(11, 2) = 20000 : StKl(11, 3) = 0
            StKl(12, 1) = 3 : StKl(12, 2) = 20000 : StKl(12, 3) = 0
            StKl(13, 1) = 3 : StKl(13, 2) = 20000 : StKl(13, 3) = 0
            StKl(14, 1) = 3 : StKl(14, 2) = 20000 : StKl(14, 3) = 0
            StKl(15, 1) = 3 : StKl(15, 2) = 500000 : StKl(15, 3) = 256000
            StKl(16, 1) = 3 : StKl(16, 2) = 20000 : StKl(16, 3) = 0
            StKl(17, 1) = 3 : StKl(17, 2) = 20000 : StKl(17, 3) = 0

            ' With c5b on index 0, rows 0 and 15 keep 256000 in column 3; on any other index,
            ' including -1 when nothing is selected, both drop to 0.
            If c5b.SelectedIndex = 0 Then
                StKl(0, 3) = 256000
                StKl(15, 3) = 256000
            Else
                StKl(0, 3) = 0
                StKl(15, 3) = 0
            End If

            ' Row 1 column 3 is only changed when c5b is on index 0 and c1b on index 1; in every
            ' other c5b-index-0 combination it keeps the 0 set in the base table.
            If c5b.SelectedIndex = 0 Then
                If c1b.SelectedIndex = 1 Then
                    ' The amount falls with the c2b index, e.g. index 2 gives 30700 and index 5
                    ' gives 0; an index outside 0 to 5 matches no Case and leaves 0.
                    Select Case c2b.SelectedIndex
                        Case 0
                            StKl(1, 3) = 52000
                        Case 1
                            StKl(1, 3) = 41000
                        Case 2
                            StKl(1, 3) = 30700
                        Case 3
                            StKl(1, 3) = 20500
                        Case 4
                            StKl(1, 3) = 10300
                        Case 5
                            StKl(1, 3) = 0
                    End Select
                End If
            Else
                ' Redundant with the base table value but keeps row 1 at 0 for every non-zero c5b
                ' index, independent of c1b and c2b.
                StKl(1, 3) = 0
            End If
            ' bei Hälftelung ist die Lage für alle Erben, die die gleiche Gesetzeslage (selbe Steuerklasse)
            ' nutzen und gleiche Grunddaten aufweisen gleich

            If c5b.SelectedIndex = 0 Then
                ' Row 5 switches class and allowance together: index 0 gives class 1 with 100000,
                ' anything else class 2 with 20000, so the two columns never disagree.
                StKl(5, 1) = 1 : StKl(5, 2) = 100000
            Else
                StKl(5, 1) = 2 : StKl(5, 2) = 20000
            End If
        Catch
            ' Any exception leaves StKl partly written, up to the failing cell; only the status
            ' text signals it.
            TTs.Text = fehlertext
        End Try
    End Sub

    ''' <summary>
    ''' Alternative table with no dependence on the list selections: every call yields the same
    ''' values, including 256000 in column 3 of rows 0 and 15.
    ''' </summary>
    Private Sub DatenSteuerklassenWahlrecht()

        Try
            ' Row layout matches DatenSteuerklassen2008 (rows 0 to 5 class 1, 6 to 11 class 2, 12
            ' to 17 class 3), so code reading StKl works with either table.
            StKl(0, 1) = 1 : StKl(0, 2) = 307000 : StKl(0, 3) = 256000
            StKl(1, 1) = 1 : StKl(1, 2) = 205000 : StKl(1, 3) = 0
            StKl(2, 1) = 1 : StKl(2, 2) = 51200 : StKl(2, 3) = 0
            StKl(3, 1) = 1 : StKl(3, 2) = 205000 : StKl(3, 3) = 0
            StKl(4, 1) = 1 : StKl(4, 2) = 51200 : StKl(4, 3) = 0
            StKl(5, 1) = 1 : StKl(5, 2) = 51200 : StKl(5, 3) = 0
            StKl(6, 1) = 2 : StKl(6, 2) = 10300 : StKl(6, 3) = 0
            StKl(7, 1) = 2 : StKl(7, 2) = 10300 : StKl(7, 3) = 0
            StKl(8, 1) = 2 : StKl(8, 2) = 10300 : StKl(8, 3) = 0
            StKl(9, 1) = 2 : StKl(9, 2) = 10300 : StKl(9, 3) = 0
            StKl(10, 1) = 2 : StKl(10, 2) = 10300 : StKl(10, 3) = 0
            StKl(11, 1) = 2 : StKl(11, 2) = 10300 : StKl(11, 3) = 0
            StKl(12, 1) = 3 : StKl(12, 2) = 5200 : StKl(12, 3) = 0
            StKl(13, 1) = 3 : StKl(13, 2) = 5200 : StKl(13, 3) = 0
            StKl(14, 1) = 3 : StKl(14, 2) = 5200 : StKl(14, 3) = 0
            StKl(15, 1) = 3 : StKl(15, 2) = 5200 : StKl(15, 3) = 256000
            StKl(16, 1) = 3 : StKl(16, 2) = 5200 : StKl(16, 3) = 0
            StKl(17, 1) = 3 : StKl(17, 2) = 5200 : StKl(17, 3) = 0
        Catch
            TTs.Text = fehlertext
        End Try
    End Sub

    ''' <summary>
    ''' Builds the result grid in a fixed order: size, row heights, styles, labels, then the
    ''' Grunddaten block, because later style ranges deliberately override earlier ones on shared
    ''' cells.
    ''' </summary>
    Private Sub Formatierungen()
        ' Formatierungen der flexgrids

        Try
            ' Row 0 is styled before resizing and then hidden by its zero height below, so only
            ' rows 1 to 55 are ever visible.
            fgE.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
           
            ' Grid (Ergebnis)
            fgE.Rows.Count = 56
            fgE.Cols.Count = 9
            ' With no fixed rows or columns, row numbers are written by hand into column 0 further
            ' down instead of coming from a header.
            fgE.Rows.Fixed = 0
            fgE.Cols.Fixed = 0
            fgE.Rows(0).Height = 0
            fgE.Cols(0).Width = 30
            fgE.Width = 435
            fgE.Cols(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

            ' alle Zeilen auf Höhe = 20 setzen
            For i = 1 To fgE.Rows.Count - 1
                ' Starts at 1 so the zero height of row 0 set above is not undone.
                fgE.Rows(i).Height = 20
            Next i

            ' leere Zeilen der flexgrids unsichtbar machen
            For i = 26 To 29
                ' Rows 26 to 29 and rows 1 to 3 get no labels below, so collapsing them to height
                ' 0 removes the gaps between blocks.
                fgE.Rows(i).Height = 0
            Next i

            For i = 1 To 3
                fgE.Rows(i).Height = 0
            Next i

            ' Format-Styles
            Dim ft As C1.Win.C1FlexGrid.CellStyle
            Dim fe, fw, fTexte As C1.Win.C1FlexGrid.CellStyle

            ' Style names registered here are looked up again by name in the range assignments
            ' below.
            ft = fgE.Styles.Add("farbig")     ' Entität: Daten
            ft.BackColor = Color.Beige
            fe = fgE.Styles.Add("FormatE")       ' Entität: Zahlen ohne Dezimalstellen
            ' N0 with Decimal shows whole numbers with group separators and no decimals, used for
            ' the tax class row.
            fe.Format = "N0"
            fe.DataType = GetType(Decimal)
            fw = fgE.Styles.Add("Währung")
            fw.Format = "c"
            fw.DataType = GetType(Decimal)
            fTexte = fgE.Styles.Add("Texte")       ' Enität: Daten
            fTexte.DataType = GetType(String)

            Dim fe1, fw1 As C1.Win.C1FlexGrid.CellRange
            ' Columns 2, 5 and 8 are the value columns next to the label columns 1, 4 and 7, so
            ' rows 1 to 55 of each default to currency.
            fw1 = fgE.GetCellRange(1, 2, fgE.Rows.Count - 1, 2)
            fw1.Style = fgE.Styles("Währung")
            Dim fw2 As C1.Win.C1FlexGrid.CellRange
            fw2 = fgE.GetCellRange(1, 5, fgE.Rows.Count - 1, 5)
            fw2.Style = fgE.Styles("Währung")
            Dim fw3 As C1.Win.C1FlexGrid.CellRange
            fw3 = fgE.GetCellRange(1, 8, fgE.Rows.Count - 1, 8)
            fw3.Style = fgE.Styles("Währung")

            ' Steuerklasse
            fe1 = fgE.GetCellRange(42, 2, 42, 2)
            ' Row 42 holds the tax class, so its three value cells replace the currency style with
            ' a plain integer format.
            fe1.Style = fgE.Styles("formatE")
            Dim fe2 As C1.Win.C1FlexGrid.CellRange
            fe2 = fgE.GetCellRange(42, 5, 42, 5)
            fe2.Style = fgE.Styles("formatE")
            Dim fe3 As C1.Win.C1FlexGrid.CellRange
            fe3 = fgE.GetCellRange(42, 8, 42, 8)
            fe3.Style = fgE.Styles("formatE")

            ' Formatänderung
            Dim ft1, ft2 As C1.Win.C1FlexGrid.CellRange
            ' Row 43 holds the tax rate as text, so its value cells are switched to String and are
            ' not forced through the currency format.
            ft1 = fgE.GetCellRange(43, 2, 43, 2)
            ft1.Style = fgE.Styles("Texte")
            Dim ft11 As C1.Win.C1FlexGrid.CellRange
            ft11 = fgE.GetCellRange(43, 5, 43, 5)
            ft11.Style = fgE.Styles("Texte")
            ft2 = fgE.GetCellRange(43, 8, 43, 8)
            ft2.Style = fgE.Styles("Texte")

            ' Datenaufstellung
            Dim ft0 As C1.Win.C1FlexGrid.CellRange
            ' Overrides the currency style on rows 50 to 52 across columns 1 to 8, because the
            ' Grunddaten block puts selection text and the date there; rows 53 and 54 keep
            ' currency for their values.
            ft0 = fgE.GetCellRange(50, 1, 52, 8)
            ft0.Style = fgE.Styles("Texte")

            Dim ft4 As C1.Win.C1FlexGrid.CellRange
            ' Row 55 receives a string such as "50 %", so it also needs the text style to avoid
            ' conversion to Decimal.
            ft4 = fgE.GetCellRange(55, 1, 55, 8)
            ft4.Style = fgE.Styles("Texte")

            ' Zeilenbeschriftung
            For i = 1 To 2
                ' The same label set goes into columns 1 and 7; column 4 gets its own, partly
                ' different labels further down.
                If i = 1 Then z = 1 Else If i = 2 Then z = 7

                ' The date is converted with CStr, so its appearance follows the current culture.
                fgE(4, z) = c5b.Text & " : " & CStr(Erbdatum.Value)
                fgE(5, z) = "Betriebsvermögen:"
                fgE(6, z) = "Begünstigtes Vermögen"
                fgE(7, z) = "./. Verschonungsabschlag § 13a (1)"
                fgE(8, z) = "./. Abzugsbetrag § 13a (2)"
                fgE(9, z) = "Ansatz begünstiges Betriebsvermögen"
                fgE(11, z) = "nicht begünstigtes Verwaltungsvermögen"

                fgE(13, z) = "Grundvermögen:"
                fgE(14, z) = "begünstigtes Vermögen"
                fgE(15, z) = "./. Bewertungsabschlag § 13c (1)"
                fgE(16, z) = "nicht begünstigtes Vermögen"
                fgE(17, z) = "Ansatz Immobilienvermögen"

                fgE(19, z) = "Sonstiges Vermögen:"
                fgE(20, z) = "Wertpapiere, Kapitalforderungen"
                fgE(21, z) = "Sachwerte/bewegliche Gegenstände"
                fgE(22, z) = "Hausrat"
                fgE(23, z) = "./. Freibetrag Hausrat/Sachwerte"
                fgE(24, z) = "Ansatz sonstiges Vermögen"

                fgE(30, z) = "abzugsfähige Verbindlichkeiten:"
                fgE(31, z) = "bei begünstigtem Betriebsvermögen"
                fgE(32, z) = "bei begünstigem Immobilienvermögen"
                fgE(33, z) = "bei übrigen Verbindlichkeiten"
                fgE(34, z) = "bei Erbfallkosten"
                fgE(35, z) = "Ansatz Verbindlichkeiten"

                fgE(36, z) = "Erwerb vor persönlichen Freibeträgen"
                fgE(37, z) = "./. Freibetrag § 16 (1)"
                fgE(38, z) = "./. Versorgungsfreibetrag § 17"
                fgE(39, z) = "anzurechnende stfr. Versorgungsbezüge"
                fgE(40, z) = "Zugewinnausgleich"
                fgE(41, z) = "Steuerpflichtiger Erwerb (abgerundet)"
                fgE(42, z) = "Steuerklasse"
                fgE(43, z) = "Steuersatz"
                fgE(44, z) = "Steuer nach Härteausgleich § 19 (3)"
                fgE(45, z) = "Entlastungsbetrag §19a"
                fgE(46, z) = "zu zahlende Steuer"
            Next

            For i = 1 To fgE.Rows.Count - 1
                ' Fills column 0 with 1 to 55 as visible row numbers.
                fgE(i, 0) = i
            Next

            ' Zeile einfügen, damit reguläre Zeilenüberschrift kein Formatitem wird
            fgE(4, 4) = c5b.Text & " : " & CStr(Erbdatum.Value)
            fgE(5, 4) = "Betriebsvermögen:"
            fgE(6, 4) = "Betriebsvermögen"
            fgE(7, 4) = "LuF, Anteile KapGes."
            fgE(8, 4) = "./. Freibetrag § 13a (1)"
            fgE(9, 4) = "./. Bewertungsabschlag § 13a (2)"
            fgE(10, 4) = "Ansatz Betriebsvermögen"

            fgE(13, 4) = "Grundvermögen:"
            fgE(14, 4) = "Vermögen"
            fgE(17, 4) = "Ansatz Immobilienvermögen"

            fgE(19, 4) = "Sonstiges Vermögen:"
            fgE(20, 4) = "Wertpapiere, Kapitalforderungen"
            fgE(21, 4) = "Sachwerte/bewegliche Gegenstände"
            fgE(22, 4) = "Hausrat"
            fgE(23, 4) = "./. Freibetrag Hausrat/Sachwerte"
            fgE(24, 4) = "Ansatz sonstiges Vermögen"

            fgE(30, 4) = "abzugsfähige Verbindlichkeiten:"
            fgE(31, 4) = "bei Betriebsvermögen"
            fgE(32, 4) = "bei LuF, Anteile KapGes."
            fgE(33, 4) = "bei übrigen Verbindlichkeiten"
            fgE(34, 4) = "bei Erbfallkosten"
            fgE(35, 4) = "Ansatz Verbindlichkeiten"

            fgE(36, 4) = "Erwerb vor persönlichen Freibeträgen"
            fgE(37, 4) = "./. Freibetrag § 16 (1)"
            fgE(38, 4) = "./. Versorgungsfreibetrag § 17"
            fgE(39, 4) = "anzurechnende stfr. Versorgungsbezüge"
            fgE(40, 4) = "Zugewinnausgleich"
            fgE(41, 4) = "Steuerpflichtiger Erwerb (abgerundet)"
            fgE(42, 4) = "Steuerklasse"
            fgE(43, 4) = "Steuersatz"
            fgE(44, 4) = "Steuer nach Härteausgleich § 19 (3)"
            fgE(45, 4) = "Entlastungsbetrag §19a"
            fgE(46, 4) = "zu zahlende Steuer"

            ' The Grunddaten block goes into columns 1 and 2 when Rechtslage_Neu is True,
            ' otherwise into columns 4 and 5, overwriting nothing else because rows 49 to 55 carry
            ' no other labels.
            If Rechtslage_Neu = True Then
                j = 1
            Else
                j = 4
            End If
            fgE(49, j) = "Grunddaten:"
            fgE(50, j) = c5b.Text
            fgE(50, j + 1) = Erbdatum.Value
            ' The label follows the same c5b index 0 test that DatenSteuerklassen2008 uses for its
            ' allowance choices.
            If c5b.SelectedIndex = 0 Then
                fgE(51, j) = "Verhältnis zum Erblasser"
            Else
                fgE(51, j) = "Verhältnis zum Schenker"
            End If
            fgE(51, j + 1) = c1b.Text
            fgE(52, j) = "Alter des Erben"
            ' A disabled c2b shows " ./." instead of its text, so a stale age selection is not
            ' printed.
            If c2b.Enabled = True Then
                fgE(52, j + 1) = c2b.Text
            Else
                fgE(52, j + 1) = " ./."
            End If
            fgE(53, j) = "Kapitalwert stfr. Versorgungsbezüge"
            ' Rows 53 and 54 keep the currency style from the value-column ranges, so these
            ' control values appear as amounts.
            fgE(53, j + 1) = Versorgungsbezug.Value
            fgE(54, j) = "Stfr. Zugewinnausgleich"
            fgE(54, j + 1) = Zugewinnausgleich.Value
            fgE(55, j) = "Erb-/Schenkungsquote"
            ' The percentage is assembled as text, which is why row 55 was given the text style.
            fgE(55, j + 1) = Proz.Text & " " & "%"

        Catch
            ' Formatting stops at the first failing step, leaving the grid partly set up.
            TTs.Text = fehlertext
        End Try
    End Sub

#End Region
End Class
