' Builds a year-by-year table of the annuity's present value on the form, starting at the
' valuation date (Stichtag). zahlungsreihe_BewG first fills grid z with the payment series from
' Module1.Zahlungsreihe. In each pass it looks up the age factors, plus the factors for a maximum
' or minimum term if those are switched on, and hands them with z to
' Barwert_Tabelle_BewG.Barwerttabelle. The result goes into one row of fgT. The form fields
' enddatum, Barwert_Ergebnis, Tage, Alt1 and Alt2 are shared with other code and overwritten on
' every pass.
Imports System.Runtime.InteropServices
Imports System.Object
Imports System.String
Imports System.DateTime
Imports System.Math
Imports C1.C1Excel

Partial Public Class BewGLeibrente
    Inherits System.Windows.Forms.Form


#Region "Zahlungsreihe"

    Private Sub zahlungsreihe_BewG()

        ' Working grid for the payment series; Module1.Zahlungsreihe fills it and the loop below
        ' reads column 1 as dates.
        Dim z As C1.Win.C1FlexGrid.C1FlexGrid = New C1.Win.C1FlexGrid.C1FlexGrid
        z.Rows.Count = 1391
        z.Cols.Count = 20

        Dim Änderung As String
        Dim datumBeginn As Date
        Dim sparrate As Double
        Dim BJahr As Integer
        Dim BMonat As Integer
        Dim BTAge As Integer
        Dim ya As Integer = 0
        Dim kons_sterbetaf As String
        Dim Barwert61, Barwert62, Barwert63, Barwert64, Tage64 As Double
        Dim Jahr6, Monat6, TAge6 As Integer
        Dim Anzahlf As Integer
        Dim DeltaF, DeltaB As Double
        Dim minRate, maxRate As Double
        Dim Anzahl44 As Integer
        Dim dab2 As Integer
        Dim konstDabei2 As Byte

        Try

            fgT.Clear()
            fgT.Rows.Count = 200
            fgT.Cols.Count = 6
            fgT.Item(0, 1) = "Stichtag"
            fgT.Item(0, 2) = "Barwert"
            fgT.Item(0, 3) = "Tilgung"
            fgT.Item(0, 4) = "Rentenzahlungen"
            fgT.Item(0, 5) = "Zinsanteil"
            ' Column 0 is hidden, so data starts in column 1: date, present value, principal share
            ' (Tilgung), payments, interest share.
            fgT.Cols(0).Width = 0
            For i = 1 To fgT.Cols.Count - 1
                If i > 1 Then fgT.Cols(i).Format = "###,##.00"
                fgT.Cols(i).Width = 100
            Next
            fgT.Width = 525
            fgT.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

            datumBeginn = CDate(Datum1.Value)

            Dim datumA9 As Date = CDate(Stichtag.Value)

            'enddatum ermitteln
            If check1.Checked = False Then
                enddatum = DateAdd("m", 1380, Gebdatum1.Value)
            Else
                If Gebdatum1.Value < Gebdatum2.Value Then
                    enddatum = DateAdd("m", 1380, Gebdatum1.Value)
                Else
                    enddatum = DateAdd("m", 1380, Gebdatum2.Value)
                End If
            End If

            Dim datumHilfe As Date

            ' With Barwerttabelle_rechnen the loop runs year by year up to enddatum. Otherwise it
            ' stops after one pass, because datumA9 starts at Stichtag and is one year past it
            ' after the first increment.
            If Barwerttabelle_rechnen = True Then
                datumHilfe = enddatum
            Else
                datumHilfe = Stichtag.Value
            End If

            ' A valuation date after the end date is rejected. The field is highlighted, datok is
            ' set to False and nothing is computed.
            If enddatum < Stichtag.Value Then
                Stichtag.BackColor = Color.FromArgb(255, 160, 122)
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Der für die Berechnung zulässige Bewertungsstichtag kann maximal der " & enddatum & " sein."
                Stichtag.Focus()
                datok = False
                Exit Sub
            Else
                Stichtag.BackColor = Color.Empty
            End If


            dab2 = 1

            If check7.Checked = True Then Anzahl44 = DynAnz.Value Else Anzahl44 = 0
            If check8.Checked = True Then konstDabei2 = 1 Else konstDabei2 = 0


            'alles abhängig vom Modell  'Dynamik4
            If check4.Checked = True Then
                Anzahlf = Anzahl.Value
                DeltaF = Delta.Value
                DeltaB = Delta2.Value
                'DynGrenzen4 benötigt Anzahl44 + konstDabei2
                If check7.Checked = True Then Anzahl44 = DynAnz.Value Else Anzahl44 = 0
                If check6.Checked = True Then maxRate = Maxsparrate.Value Else maxRate = 99999999999.0#
                If check5.Checked = True Then minRate = Minsparrate.Value Else minRate = -99999999999.0#
            Else
                Anzahlf = 0
                DeltaF = 0.0#
                DeltaB = 0.0#
                Anzahl44 = 0
                maxRate = 99999999999.0#
                minRate = -99999999999.0#
            End If


            dab2 = 1
            ' z must be filled before the loop, because every pass reads payment dates from it and
            ' passes it on to Barwerttabelle.
            Module1.Zahlungsreihe(z, datumBeginn, Leibrentenbetrag, "Rente", Anzahlf, combo2.SelectedIndex + 1, 1, Anzahl44, DeltaB, DeltaF, maxRate, minRate, enddatum, konstDabei2, False, dab2, 1, 1, 0.0#)

            Do

                'Zeit in Jahren zwischen 2 Terminen
                Module1.ZinstagePANGV(Gebdatum1.Value, datumA9, Tage)
                Alt1 = Fix(Tage / 360)

                ' The year of datumA9 selects the table: before 2009, each year 2009 to 2012
                ' separately, 2013 to 2015 together, and 2016 onward together. The pre-2009
                ' variant returns no Restlebenserwartung.
                If datumA9.Year < 2009 Then
                    Tafeln.Anlage9(Alt1, combo1.SelectedIndex + 1, Barwert61, tabellenname, tabellennameKurz)
                ElseIf datumA9.Year = 2009 Then
                    Tafeln.Anlage9_2009(Alt1, combo1.SelectedIndex + 1, Barwert61, Restlebenserwartung, tabellenname, tabellennameKurz)
                ElseIf datumA9.Year = 2010 Then
                    Tafeln.Anlage9_2010(Alt1, combo1.SelectedIndex + 1, Barwert61, Restlebenserwartung, tabellenname, tabellennameKurz)
                ElseIf datumA9.Year = 2011 Then
                    Tafeln.Anlage9_2011(Alt1, combo1.SelectedIndex + 1, Barwert61, Restlebenserwartung, tabellenname, tabellennameKurz)
                ElseIf datumA9.Year = 2012 Then
                    Tafeln.Anlage9_2012(Alt1, combo1.SelectedIndex + 1, Barwert61, Restlebenserwartung, tabellenname, tabellennameKurz)
                ElseIf datumA9.Year >= 2013 And datumA9.Year <= 2015 Then
                    Tafeln.Anlage9_2013(Alt1, combo1.SelectedIndex + 1, Barwert61, Restlebenserwartung, tabellenname, tabellennameKurz)
                Else
                    Tafeln.Anlage9_2016(Alt1, combo1.SelectedIndex + 1, Barwert61, Restlebenserwartung, tabellenname, tabellennameKurz)
                End If

                ' For a second life the same lookup runs with Gebdatum2 and combo3, and the result
                ' goes into Barwert62.
                If check1.Checked = True Then
                    Module1.ZinstagePANGV(Gebdatum2.Value, datumA9, Tage)
                    Alt2 = Fix(Tage / 360)
                    If datumA9.Year < 2009 Then
                        Tafeln.Anlage9(Alt2, combo3.SelectedIndex + 1, Barwert62, tabellenname, tabellennameKurz)
                    ElseIf datumA9.Year = 2009 Then
                        Tafeln.Anlage9_2009(Alt2, combo3.SelectedIndex + 1, Barwert62, Restlebenserwartung, tabellenname, tabellennameKurz)
                    ElseIf datumA9.Year = 2010 Then
                        Tafeln.Anlage9_2010(Alt2, combo3.SelectedIndex + 1, Barwert62, Restlebenserwartung, tabellenname, tabellennameKurz)
                    ElseIf datumA9.Year = 2011 Then
                        Tafeln.Anlage9_2011(Alt2, combo3.SelectedIndex + 1, Barwert62, Restlebenserwartung, tabellenname, tabellennameKurz)
                    ElseIf datumA9.Year = 2012 Then
                        Tafeln.Anlage9_2012(Alt2, combo3.SelectedIndex + 1, Barwert62, Restlebenserwartung, tabellenname, tabellennameKurz)
                    ElseIf datumA9.Year >= 2013 And datumA9.Year <= 2015 Then
                        Tafeln.Anlage9_2013(Alt2, combo3.SelectedIndex + 1, Barwert62, Restlebenserwartung, tabellenname, tabellennameKurz)
                    Else
                        Tafeln.Anlage9_2016(Alt2, combo3.SelectedIndex + 1, Barwert62, Restlebenserwartung, tabellenname, tabellennameKurz)
                    End If
                End If

                ' For a maximum term, the days from datumA9 to the switch date plus one are split
                ' into 360-day years, 30-day months and remaining days. For example, 400 becomes
                ' 401, which gives 1 year, 1 month and 11 days for Anlage9a.
                If check3.Checked = True Then
                    Module1.AufschubundLaufbeginn(1, datumA9, datumBeginn, Abstand, Höchstdatum.Value, kons_sterbetaf, Änderung)
                    Module1.ZinstagePANGV(datumA9, Änderung, Tage)
                    Tage = Tage + 1
                    BJahr = Fix(Tage / 360)
                    Tage = Tage - (BJahr * 360)
                    BMonat = Fix(Tage / 30)
                    BTAge = Tage - (BMonat * 30)
                    Tafeln.Anlage9a(BJahr, BMonat, BTAge, Barwert63)
                End If

                ' The minimum term uses the same split, but based on Mindestdatum, and the result
                ' goes into Barwert64.
                If check2.Checked = True Then
                    Module1.AufschubundLaufbeginn(1, datumA9, datumBeginn, Abstand, Mindestdatum.Value, kons_sterbetaf, Änderung)
                    Module1.ZinstagePANGV(datumA9, Änderung, Tage)
                    Tage = Tage + 1

                    Jahr6 = Fix(Tage / 360)
                    Tage = Tage - (Jahr6 * 360)
                    Monat6 = Fix(Tage / 30)
                    TAge6 = Tage - (Monat6 * 30)
                    Tafeln.Anlage9a(Jahr6, Monat6, TAge6, Barwert64)
                End If


                ' Barwerttabelle combines the factors with z into Barwert_Ergebnis. It also
                ' returns Tage64, which is written one row further down as that row's payments.
                Barwert_Tabelle_BewG.Barwerttabelle(check1.Checked, combo6.SelectedIndex, combo6b.SelectedIndex, Anpassung.Value, Anpassung2.Value, datumA9, combo2.SelectedIndex + 1, check2.Checked, check3.Checked, enddatum, Barwert61, Barwert62, Barwert64, Barwert63, z, Module1.Einbeziehen, Me.fgB, Barwert_Ergebnis, Tage64)
                L_Barwert.Text = Barwert_Ergebnis


                ya = ya + 1


                fgT.Item(ya, 1) = datumA9
                fgT.Item(ya, 2) = Barwert_Ergebnis
                ' Writing to row ya+1 puts each value in the next year's row, next to the value
                ' that results once those payments have been made.
                fgT.Item(ya + 1, 4) = Tage64

                ' The first row has no previous value, so its principal and interest shares stay
                ' empty. For example, values 100,000 then 94,000 with payments of 8,000 give a
                ' principal share of 6,000 and interest of 2,000.
                If ya > 1 Then
                    fgT.Item(ya, 3) = Abs(fgT.Item(ya, 2) - fgT.Item(ya - 1, 2))
                    fgT.Item(ya, 5) = fgT.Item(ya, 4) - fgT.Item(ya, 3)
                End If

                datumA9 = DateAdd(DateInterval.Year, 1, datumA9)

                ' The next pass starts from the first date in z on or after the new datumA9. If no
                ' such row exists, datumBeginn keeps its value.
                For i = 1 To z.Rows.Count - 1
                    If CDate(z.Item(i, 1)) >= datumA9 Then

                        datumBeginn = z.Item(i, 1)
                        Exit For
                    End If
                Next

            Loop Until datumA9 >= datumHilfe
            ' The result is the value at the valuation date, the table's first row, not the last
            ' year's.
            Barwert_Ergebnis = fgT.Item(1, 2)

            ' The grid is cut to the rows written. This drops the payments value that the last
            ' pass placed in row ya+1.
            fgT.Rows.Count = ya + 1

        Catch ex As Exception
            ' Any exception only shows its message in TTs; datok is not changed here.
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub


#End Region


End Class
