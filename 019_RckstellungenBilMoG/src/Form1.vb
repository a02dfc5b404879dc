' Computes a provision from the form's dates and amounts, lays out the whole calculation as a
' report in the grid fg, and stores, reloads, prints and exports that work. Rechnen_Fall2 reads
' the rate table that Zinssätze_laden loads into fgT, so the table must be loaded first;
' Form1_Load and Button1 do that. The calculation interpolates a discount rate, raises the nominal
' amount by a cost factor, accumulates it pro rata over the elapsed years, and discounts it. It
' then compares the result with last year's figures and writes booking texts. The inputs travel
' through the hidden grid EG in one fixed cell layout: Eingabedaten fills it before saving and
' öffnen reads it back. Several undeclared fields are shared across methods, among them Lauftage,
' laufjahre, xx, yy, i, j, hi1, docname, Fußzeile and Kopfzeile.
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports C1.C1Pdf
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices.Marshal
Imports System.Math
Imports System.Drawing.Drawing2D

Partial Public Class Form1
    Inherits Form


    ''' <summary>
    ''' Fills fg top to bottom at fixed row numbers: five headed sections for interpolated rate,
    ''' settlement amount, annual accumulation, balance-sheet value and discount amount. Each later
    ''' step reads values computed earlier in the same method, not values from the grid. If anything
    ''' throws, the catch only reports the message, so the grid keeps whatever had been written so
    ''' far.
    ''' </summary>
    Private Sub Rechnen_Fall2()

        Try
            fg.Clear()

            ' Fifty rows give room for every fixed row index used below; the count is cut to 40
            ' once the report is complete.
            fg.Rows.Count = 50
            fg.Cols.Count = 5

            ' Row 0 and column 0 are sized to zero so only rows 1 on and columns 1 to 4 show.
            ' Column 3 is a narrow gap, and column 4 carries explanations and booking texts.
            fg.Rows(0).Height = 0
            fg.Cols(0).Width = 0
            fg.Cols(1).Width = 250
            fg.Cols(2).Width = 100
            fg.Cols(3).Width = 20
            fg.Cols(4).Width = 400
            fg.Width = 795

            fg.Styles.Normal.WordWrap = True

            ' With free merging, only rows whose AllowMerging is True join equal neighbouring
            ' cells. Each heading writes the same text to all of columns 1 to 4, so the four cells
            ' merge into one band.
            fg.AllowMerging = AllowMergingEnum.Free

            fg.Rows(1).AllowMerging = True
            Dim cr As CellRange = fg.GetCellRange(1, 1, 1, fg.Cols.Count - 1)
            cr.Style = fg.Styles("Fett")
            cr.Data = "Die Rückstellung ist " & Combo1.Text
            fg.Rows(1).Height = 30

            ' Section headings sit at rows 8, 16, 21, 29 and 35, and the value rows of each
            ' section follow directly below them.
            fg.Rows(8).AllowMerging = True
            cr = fg.GetCellRange(8, 1, 8, fg.Cols.Count - 1)
            cr.Style = fg.Styles("Fett_2")
            cr.Data = "Ermittlung des interpolierten Zinssatzes"
            fg.Rows(8).Height = 30

            fg.Rows(16).AllowMerging = True
            cr = fg.GetCellRange(16, 1, 16, fg.Cols.Count - 1)
            cr.Style = fg.Styles("Fett_2")
            cr.Data = "Erfüllungsbetrag"
            fg.Rows(16).Height = 30

            fg.Rows(21).AllowMerging = True
            cr = fg.GetCellRange(21, 1, 21, fg.Cols.Count - 1)
            cr.Style = fg.Styles("Fett_2")
            cr.Data = "Jährlich anzusammelnder Erfüllungsbetrag"
            fg.Rows(21).Height = 30

            fg.Rows(29).AllowMerging = True
            cr = fg.GetCellRange(29, 1, 29, fg.Cols.Count - 1)
            cr.Style = fg.Styles("Fett_2")
            cr.Data = "Bilanzansatz gem. HGB"
            fg.Rows(29).Height = 30

            fg.Rows(35).AllowMerging = True
            cr = fg.GetCellRange(35, 1, 35, fg.Cols.Count - 1)
            cr.Style = fg.Styles("Fett_2")
            cr.Data = "Abzinsungsbetrag"
            fg.Rows(35).Height = 30

            'Ermittlung des interpolierten Zinssatzes
            fg(2, 1) = "Bewertungsstichtag"
            fg(2, 2) = Stichtag_1.Value
            fg(3, 1) = "Fälligkeit"
            fg(3, 2) = Fälligkeit_4.Value
            ' The rest of the method treats the count left in Lauftage as days of a 360-day year.
            ' restlaufzeit keeps the full count before Lauftage is cut down to the days beyond
            ' whole years. Example: 1900 days gives laufjahre = 5 and Lauftage = 1900 − 1800 =
            ' 100.
            Call ZinstagePANGV(Stichtag_1.Value, Fälligkeit_4.Value, Lauftage)
            Dim restlaufzeit As Double = Lauftage
            ' Fix truncates, so 1900 / 360 = 5.28 becomes 5.
            laufjahre = Fix(Lauftage / 360)
            Lauftage = Lauftage - (laufjahre * 360)
            Dim Zins_lt_Zinsstrukturdatei As Double
            Dim Zins_gt_Zinsstrukturdatei As Double
            Dim Zins_lt_Zinsstrukturdatei_Vormonatsdatum As Double
            Dim Zins_gt_Zinsstrukturdatei_Vormonatsdatum As Double
            Dim aktuellerStichtagderZinsdatei As Date
            Dim anzahlTage_Stichtag_zum_DatumderDatei As Short
            fg(5, 1) = "Restlaufzeit in Jahren"
            fg(5, 2) = laufjahre + Lauftage / 360
            fg(6, 1) = "    Jahre"
            fg(6, 2) = laufjahre
            fg(7, 1) = "    Tage"
            fg(7, 2) = Lauftage
            'xx und yy beschranken, damit zeilen max 50 sind
            Dim jahre_x As Integer
            Dim jahre_y As Integer
            ' jahre_x and jahre_y are the whole-year maturities that bracket the remaining term.
            ' With 5 years and 100 days, x = 6 and y = 5. With exactly 5 years, both are 5 and the
            ' interpolation collapses to the 5-year rate.
            If Lauftage > 0 Then
                jahre_x = CInt(laufjahre + 1)
            Else
                jahre_x = CInt(laufjahre)
            End If
            jahre_y = CInt(laufjahre)
            ' The rate for n years sits in fgT column n + 1. A value of 0 would therefore point at
            ' the date column 1, so terms under one year use the 1-year rate.
            If jahre_x = 0 Then jahre_x = 1
            If jahre_y = 0 Then jahre_y = 1
            xx = jahre_x
            yy = jahre_y
            ' The caps keep the column index at or below 51. The labels in rows 9 and 10 still
            ' show the uncapped years.
            If xx > 50 Then xx = 50
            If yy > 50 Then yy = 50
            fg(9, 1) = "Zinssatz für " & jahre_x & " Jahre am " & Stichtag_1.Text
            fg(10, 1) = "Zinssatz für " & jahre_y & " Jahre am " & Stichtag_1.Text


            ' Table rows start at 9 and are taken as sorted by date. The scan stops at the first
            ' row whose column 1 is not a date.
            For i = 9 To fgT.Rows.Count - 1
                If IsDate(fgT(i, 1)) = False Then
                    'Es darf kein Folgetext, wie bspw. "Bekanntmachung der Deutschen Bundesbank" beim im Browser gezogenen und aufbereiteten Datensatz enthalten sein
                    Exit For
                Else

                    ' An exact match on the reporting date uses that row's rates unchanged.
                    If CDate(fgT(i, 1)) = Stichtag_1.Value Then
                        Zins_lt_Zinsstrukturdatei = fgT(i, xx + 1)
                        Zins_gt_Zinsstrukturdatei = fgT(i, yy + 1)
                        aktuellerStichtagderZinsdatei = CDate(fgT(i, 1))
                        Exit For
                    Else
                        ' The first table date after the reporting date blends this row with the
                        ' row above. Reaching here without an exact match means the previous row
                        ' is dated before the reporting date.
                        If CDate(fgT(i, 1)) > Stichtag_1.Value Then
                            Zins_lt_Zinsstrukturdatei = fgT(i, xx + 1)
                            Zins_gt_Zinsstrukturdatei = fgT(i, yy + 1)
                            Zins_lt_Zinsstrukturdatei_Vormonatsdatum = fgT(i - 1, xx + 1)
                            Zins_gt_Zinsstrukturdatei_Vormonatsdatum = fgT(i - 1, yy + 1)
                            ' The day gap from the reporting date to this row's date weights the
                            ' two rows linearly over a 30-day month. Example: a 10-day gap gives
                            ' 10/30 of the earlier rate plus 20/30 of this one.
                            Call ZinstagePANGV(Stichtag_1.Value, fgT(i, 1), anzahlTage_Stichtag_zum_DatumderDatei)
                            Zins_lt_Zinsstrukturdatei = ((anzahlTage_Stichtag_zum_DatumderDatei / 30) * Zins_lt_Zinsstrukturdatei_Vormonatsdatum) + (Zins_lt_Zinsstrukturdatei * ((30 - anzahlTage_Stichtag_zum_DatumderDatei) / 30))
                            Zins_gt_Zinsstrukturdatei = ((anzahlTage_Stichtag_zum_DatumderDatei / 30) * Zins_gt_Zinsstrukturdatei_Vormonatsdatum) + (Zins_gt_Zinsstrukturdatei * ((30 - anzahlTage_Stichtag_zum_DatumderDatei) / 30))
                            aktuellerStichtagderZinsdatei = Stichtag_1.Value
                            Exit For
                        Else
                            ' An earlier date is kept provisionally and the scan continues. If no
                            ' later date follows, the last dated row's rates remain, and the
                            ' message below reports which date was used.
                            Zins_lt_Zinsstrukturdatei = fgT(i, xx + 1)
                            Zins_gt_Zinsstrukturdatei = fgT(i, yy + 1)
                            aktuellerStichtagderZinsdatei = CDate(fgT(i, 1))
                        End If

                    End If
                End If
            Next
            fg(9, 2) = Zins_lt_Zinsstrukturdatei
            fg(10, 2) = Zins_gt_Zinsstrukturdatei
            fg(11, 1) = "Zinsdifferenz"
            fg(11, 2) = Zins_lt_Zinsstrukturdatei - Zins_gt_Zinsstrukturdatei
            fg(12, 1) = "x unterjährige Restlaufzeit"
            ' The fraction of a year beyond the whole years scales the gap between the two rates.
            ' Example: rates of 1.9 for 6 years and 1.8 for 5 years with 100 days give 100/360 ×
            ' 0.1 = 0.0278.
            fg(12, 2) = (Lauftage / 360) * (Zins_lt_Zinsstrukturdatei - Zins_gt_Zinsstrukturdatei)
            fg(13, 1) = " + Zinssatz für " & jahre_y & " Jahre am " & Stichtag_1.Text
            fg(13, 2) = Zins_gt_Zinsstrukturdatei

            fg(14, 1) = "= interpolierter Zinssatz"
            Dim i_Zins_interpoliert As Double
            ' Continuing the example: 1.8 + 0.0278 = 1.8278, the rate used for the discount
            ' divisor further down.
            i_Zins_interpoliert = Zins_gt_Zinsstrukturdatei + ((Lauftage / 360) * (Zins_lt_Zinsstrukturdatei - Zins_gt_Zinsstrukturdatei))
            fg(14, 2) = i_Zins_interpoliert
            ' Whenever the rates came from a date other than the reporting date, the labels switch
            ' to that date and a message box tells the user.
            If aktuellerStichtagderZinsdatei <> Stichtag_1.Value Then
                fg(9, 1) = "Zinssatz für " & jahre_x & " Jahre am " & aktuellerStichtagderZinsdatei
                fg(10, 1) = "Zinssatz für " & jahre_y & " Jahre am " & aktuellerStichtagderZinsdatei
                prompt = "Für den " & Stichtag_1.Text & " liegen noch keine Zinssätze vor." & Chr(13) & "Es werden daher die Zinssätze vom " & aktuellerStichtagderZinsdatei & " angewendet."
                reply = MsgBox(prompt, , "fehlende Daten")
            End If

            fg(17, 1) = "Nomineller Erfüllungsbetrag"
            fg(17, 2) = Erfüllungsbetrag_2.Value

            fg(18, 1) = "Kostenfaktor"
            Dim Kostenfaktor As Double

            ' Index 0 compounds the single rate Zins over the whole remaining term. Example: 2 %
            ' over 720 days gives 1.02 ^ 2 = 1.0404. Any other index compounds the yearly rates
            ' entered in fgK column 3, rows 1 to 6.
            If Combo2.SelectedIndex = 0 Then
                Kostenfaktor = (1 + (Zins.Value / 100)) ^ (restlaufzeit / 360)
            Else
                Kostenfaktor = 1
                Dim FristJahr As Double = restlaufzeit
                ' i, j and hi1 are fields here, not locals. An empty rate cell counts as 0 %.
                i = 0
                Do
                    i = i + 1
                    If fgK(i, 3) = Nothing Then hi1 = 0 Else hi1 = fgK(i, 3)
                    ' Each pass compounds at most one full year. When less than a year remains,
                    ' only that fraction is applied: 180 days left gives exponent 0.5.
                    Kostenfaktor = Kostenfaktor * (1 + (hi1 / 100)) ^ Min(1, FristJahr / 360)
                    FristJahr = FristJahr - 360
                    ' Once the loop reaches the last whole year and a part year follows, that part
                    ' is compounded with the next year's rate. Example: 900 days runs year 1 and
                    ' year 2 at full rate, then applies year 3's rate to the power 180/360.
                    If i = (jahre_y) And (jahre_x <> jahre_y) Then
                        'i = yy, da die Cashflows jährlich berücksichtigt werden. Gibt es also einen Bruchteil, wird dieser cf des Folgejahres (i + 1) nur quotal verzinst

                        If i = 6 Then j = 6 Else j = (i + 1)
                        If fgK(j, 3) = Nothing Then hi1 = 0 Else hi1 = fgK(j, 3)
                        Kostenfaktor = Kostenfaktor * (1 + (hi1 / 100)) ^ (FristJahr / 360)
                        FristJahr = FristJahr - 360

                    End If

                Loop Until i = 6 Or i = jahre_y
                ' Time still left after six years is compounded at the year-6 rate. Example: 2700
                ' days leaves 540 days after six full years, so the factor is (1 + r6/100) ^ 1.5.
                If FristJahr > 0 Then
                    If fgK(6, 3) = Nothing Then hi1 = 0 Else hi1 = fgK(6, 3)
                    Kostenfaktor = Kostenfaktor * (1 + (hi1 / 100)) ^ (FristJahr / 360)
                End If
            End If

            fg(18, 2) = Kostenfaktor
            fg.Rows(18).AllowMerging = True
            cr = fg.GetCellRange(18, 4, 18, fg.Cols.Count - 1)
            cr.Data = "(1 + Preisentwicklung Jahr1/100) x (1 + Preisentwicklung Jahr 2/100) x ..."

            fg(19, 1) = "Realer Erfüllungsbetrag"
            Dim Reell_Erfuellungsbetrag As Double
            ' The real amount is the nominal amount scaled by the cost factor: 100000 × 1.0404 =
            ' 104040.
            Reell_Erfuellungsbetrag = Erfüllungsbetrag_2.Value * Kostenfaktor
            fg(19, 2) = Reell_Erfuellungsbetrag
            fg.Rows(19).AllowMerging = True
            cr = fg.GetCellRange(19, 4, 19, fg.Cols.Count - 1)
            cr.Data = "Nomineller Erfüllungsbetrag x Kostenfaktor"


            fg(22, 1) = "Ende der Verpflichtung"
            fg(22, 2) = Fälligkeit_3.Value
            fg(23, 1) = "Beginn der Verpflichtung"
            fg(23, 2) = Fälligkeit_2.Value
            fg(24, 1) = "Dauer der Verpflichtung in Jahren"
            Dim LaufzeitderVerpflichtung As Double
            ' The duration of the obligation in 360-day years runs from Fälligkeit_2 to
            ' Fälligkeit_3. The elapsed time below runs from Fälligkeit_2 to the reporting date.
            Call ZinstagePANGV(Fälligkeit_2.Value, Fälligkeit_3.Value, LaufzeitderVerpflichtung)
            LaufzeitderVerpflichtung = LaufzeitderVerpflichtung / 360
            fg(24, 2) = LaufzeitderVerpflichtung
            fg(25, 1) = "Jährlich real anzusammelnder Verpflichtungsbetrag"
            Dim jährlich_real_anzusammelnder_Betrag As Double
            jährlich_real_anzusammelnder_Betrag = Reell_Erfuellungsbetrag / LaufzeitderVerpflichtung
            fg(25, 2) = jährlich_real_anzusammelnder_Betrag
            fg(26, 1) = "abgelaufene Jahre seit Beginn der Verpflichtung"
            Dim abgelaufene_Jahre_seit_Beginn As Double
            Call ZinstagePANGV(Fälligkeit_2.Value, Stichtag_1.Value, abgelaufene_Jahre_seit_Beginn)
            abgelaufene_Jahre_seit_Beginn = abgelaufene_Jahre_seit_Beginn / 360
            fg(26, 2) = abgelaufene_Jahre_seit_Beginn
            fg(27, 1) = "kumulierter realer Erfüllungsbetrag" & " zum " & Stichtag_1.Text
            Dim kum_real_ErfB As Double
            ' The accumulated amount is the equal yearly share times the years elapsed. Example:
            ' 104040 over 10 years with 4 elapsed gives 10404 × 4 = 41616.
            kum_real_ErfB = jährlich_real_anzusammelnder_Betrag * abgelaufene_Jahre_seit_Beginn
            fg(27, 2) = kum_real_ErfB

            fg(30, 1) = "Abzins-Divisor"
            Dim AbzinsDivisor As Double
            ' Discounting uses the interpolated rate over the full remaining term restlaufzeit,
            ' not the cut-down Lauftage.
            AbzinsDivisor = ((1 + (i_Zins_interpoliert / 100)) ^ (restlaufzeit / 360))
            ' A remaining term of one year or less is not discounted, so the present value equals
            ' the accumulated amount.
            If restlaufzeit <= 360 Then AbzinsDivisor = 1
            fg(30, 2) = AbzinsDivisor
            fg.Rows(30).AllowMerging = True
            cr = fg.GetCellRange(30, 4, 30, fg.Cols.Count - 1)
            cr.Data = "(1 + interpolierter Zins/100)^(Restlaufzeit)"


            fg(31, 1) = "Barwert zum " & Stichtag_1.Text
            Dim Barwert_zum_Stichtag As Double
            Barwert_zum_Stichtag = kum_real_ErfB / AbzinsDivisor
            fg(31, 2) = Barwert_zum_Stichtag
            fg.Rows(31).AllowMerging = True
            cr = fg.GetCellRange(31, 4, 31, fg.Cols.Count - 1)
            cr.Data = "Realer Erfüllungsbetrag / Abzins-Divisor"

            fg(32, 1) = "Bisherige Rückstellung zum " & Stichtag_2.Text
            fg(32, 2) = Bilanzwert.Value
            Dim Dotierung_Erhöhung_der_Rückst As Double
            ' A positive difference is an increase. Zero or negative is shown as a decrease with
            ' the sign flipped, so column 2 never shows a negative change.
            Dotierung_Erhöhung_der_Rückst = Barwert_zum_Stichtag - Bilanzwert.Value

            If Dotierung_Erhöhung_der_Rückst > 0 Then
                fg(33, 1) = "Erhöhung der Rückstellung"
                fg(33, 2) = Dotierung_Erhöhung_der_Rückst
            Else
                fg(33, 1) = "Verminderung der Rückstellung"
                fg(33, 2) = Dotierung_Erhöhung_der_Rückst * -1
            End If

            fg(36, 1) = "Abzinsungsbetrag zum " & Stichtag_1.Text
            Dim Abzinsungsbetrag_zum_Stichtag As Double
            ' The discount amount is what discounting removed from the accumulated value. With a
            ' divisor of 1 it is 0.
            Abzinsungsbetrag_zum_Stichtag = kum_real_ErfB - Barwert_zum_Stichtag
            fg(36, 2) = Abzinsungsbetrag_zum_Stichtag

            fg(37, 1) = "Abzinsungsbetrag zum " & Stichtag_2.Text
            fg(37, 2) = Abzinsbetrag_Alt.Value
            Dim Dotierung_Erhöhung_d_Abzinsungsbetrages As Double
            Dotierung_Erhöhung_d_Abzinsungsbetrages = Abzinsungsbetrag_zum_Stichtag - Abzinsbetrag_Alt.Value
            If Dotierung_Erhöhung_d_Abzinsungsbetrages > 0 Then
                fg(38, 1) = "Erhöhung des Abzinsungsbetrages"
                fg(38, 2) = Dotierung_Erhöhung_d_Abzinsungsbetrages
            Else
                fg(38, 1) = "Verminderung des Abzinsungsbetrages"
                fg(38, 2) = Dotierung_Erhöhung_d_Abzinsungsbetrages * -1
            End If
            ' Index 1 selects the other booking texts and hides the whole discount section. Row
            ' heights are set to 0, so the values still exist in the grid.
            If Combo3.SelectedIndex <> 1 Then
                'keine Abbinsungspflicht.. bei 1 Endzeitpunkt
                If Dotierung_Erhöhung_der_Rückst > 0 Then
                    fg(33, 4) = "Aufwand an sonstige RStg "
                Else
                    fg(33, 4) = "Sonstige RStg an sonstige Erträge"
                End If

                If Dotierung_Erhöhung_d_Abzinsungsbetrages > 0 Then
                    fg(38, 4) = "sonstige RStg an Zinserträge aus der Abzinsung von RStg"
                Else
                    fg(38, 4) = "Zinsaufwendungen aus der Abzinsung von RStg an sonstige RStg"
                End If

            Else
                fg.Rows(35).Height = 0
                fg.Rows(36).Height = 0
                fg.Rows(37).Height = 0
                fg.Rows(38).Height = 0
                If Dotierung_Erhöhung_der_Rückst > 0 Then
                    fg(33, 4) = "a.o. Aufwendungen an sonstige RStg "
                Else
                    fg(33, 4) = "sonstige RStg an Gewinnrücklage aus Übergangsvorschriften BilMoG"
                End If
                fg(38, 4) = "keine Buchung"
            End If

            ' Dropping the unused rows 40 to 49 keeps blank rows out of printing and export.
            fg.Rows.Count = 40
            Dim crZahlenformt As CellRange
            ' Number styles are applied per cell range after all values are written. Rows 9 to 14
            ' use N3, rows 18 and 30 use N5, and the remaining amount and year rows use N2.
            crZahlenformt = fg.GetCellRange(5, 2, 5, 2)
            crZahlenformt.Style = fg.Styles("N2")
            crZahlenformt = fg.GetCellRange(24, 2, 24, 2)
            crZahlenformt.Style = fg.Styles("N2")
            crZahlenformt = fg.GetCellRange(26, 2, 26, 2)
            crZahlenformt.Style = fg.Styles("N2")
            crZahlenformt = fg.GetCellRange(9, 2, 14, 2)
            crZahlenformt.Style = fg.Styles("N3")
            crZahlenformt = fg.GetCellRange(18, 2, 18, 2)
            crZahlenformt.Style = fg.Styles("N5")
            crZahlenformt = fg.GetCellRange(30, 2, 30, 2)
            crZahlenformt.Style = fg.Styles("N5")
            crZahlenformt = fg.GetCellRange(17, 2, 17, 2)
            crZahlenformt.Style = fg.Styles("N2")
            crZahlenformt = fg.GetCellRange(19, 2, 19, 2)
            crZahlenformt.Style = fg.Styles("N2")
            crZahlenformt = fg.GetCellRange(25, 2, 25, 2)
            crZahlenformt.Style = fg.Styles("N2")
            crZahlenformt = fg.GetCellRange(27, 2, 27, 2)
            crZahlenformt.Style = fg.Styles("N2")
            crZahlenformt = fg.GetCellRange(31, 2, 38, 2)
            crZahlenformt.Style = fg.Styles("N2")
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message

        End Try
    End Sub

    ''' <summary>
    ''' An empty string means the work has no file yet, so speichern falls back to the Save-As
    ''' dialog.
    ''' </summary>
    Private Dateiname As String = ""

    ''' <summary>
    ''' The rate table is loaded before leeren resets the inputs. Either step failing leaves only a
    ''' message in TTs.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            IO.Directory.CreateDirectory(appdatapath)
            ' Rows 1 to 6 of fgK are the yearly cost-rate rows that Rechnen_Fall2 reads in column
            ' 3, and row 6 also covers every later year.
            For i = 1 To 6
                fgK(i, 1) = i & ". Jahr"
            Next
            fgK(6, 1) = "ab 6. Jahr"
            Zinssätze_laden()
            Versionscheck.Vollversionscheck()
            If Vollversion = False Then
                ToolStripStatusLabel1.Text = "Testversion"
            Else
                ToolStripStatusLabel1.Text = "Registriert für " + Reg(1) + " " + Reg(2)
            End If
            leeren()
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Fills fgT from the tab-separated table beside the program: rows 0 to 8 are headings, from
    ''' row 9 on column 1 holds the month-end date and column n + 1 the rate for n years.
    ''' </summary>
    Private Sub Zinssätze_laden()
        ' IncludeFixedCells loads the file's first row and column into the grid too, so row and
        ' column indices equal positions in the text file.
        fgT.LoadGrid(My.Application.Info.DirectoryPath & "\Abzinsungssaetze.txt", FileFormatEnum.TextTab, FileFlags.IncludeFixedCells, System.Text.Encoding.UTF8)
    End Sub

    ''' <summary>
    ''' Reloads the rate table from disk, so the next calculation uses an edited file.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Zinssätze_laden()
            TTs.Text = "Zinssätze geladen"
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Resets every input and the report to start values and forgets the current file name.
    ''' </summary>
    Private Sub leeren()
        Dateiname = ""
        Text = "Rückstellungen nach BilMoG " & Programmname
        ' Each index assignment also runs that combo's SelectedIndexChanged handler when the index
        ' actually changes, which repositions or shows the matching input controls.
        Combo1.SelectedIndex = 2
        Combo2.SelectedIndex = 0
        Combo3.SelectedIndex = 0
        Combo4.SelectedIndex = 0
        ' The default reporting date is 31 December of the previous year, built as a
        ' day.month.year string that CDate parses under the current culture. Setting it also moves
        ' Stichtag_2 one year back through its ValueChanged handler.
        Stichtag_1.Value = CDate("31.12." & (Year(Today) - 1))
        Fälligkeit_1.Value = Stichtag_1.Value
        Fälligkeit_2.Value = Stichtag_1.Value
        Fälligkeit_3.Value = Stichtag_1.Value
        Fälligkeit_4.Value = Stichtag_1.Value
        Erfüllungsbetrag_1.Value = 0
        Erfüllungsbetrag_2.Value = 0
        Bilanzwert.Value = 0
        Abzinsbetrag_Alt.Value = 0
        Zins.Value = 0
        Bilstichtag.Text = ""
        Notiz.Text = ""
        ' Clearing the rate cells to Nothing makes the calculation read every yearly cost rate as
        ' 0 %.
        For i = 1 To 6
            fgK(i, 3) = Nothing
        Next
        For i = 1 To fgF.Rows.Count - 1
            fgF(i, 1) = Nothing
            fgF(i, 2) = Nothing
        Next
        fg.Clear()
        TTs.BackColor = Color.Empty
        TTs.Text = ""
        TabA.SelectedIndex = 0
    End Sub

    Private Sub Neu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonNeu.Click, NeuToolStripMenuItem.Click
        leeren()
    End Sub

    Private Sub Stichtag_1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stichtag_1.ValueChanged
        Try
            ' Stichtag_2 follows Stichtag_1 one year earlier. The empty catch discards any error
            ' from the date arithmetic or the assignment.
            Stichtag_2.Value = DateAdd(DateInterval.Year, -1, CDate(Stichtag_1.Value))
        Catch
        End Try
    End Sub

    ''' <summary>Shows the input group of the case Combo1 selects at the place of GroupBox2.</summary>
    Private Sub Combo1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo1.SelectedIndexChanged
        ' The order of the array matches the combo indices 0 to 2. Groups that are not selected
        ' are moved far off the form instead of being hidden.
        Dim gruppen() As GroupBox = {GroupBox2, GroupBox4, GroupBox3}
        For i = 0 To 2
            If i = Combo1.SelectedIndex Then
                gruppen(i).Location = New Point(5, 211)
            Else
                gruppen(i).Location = New Point(10000, 10000)
            End If
        Next
    End Sub

    Private Sub Combo2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo2.SelectedIndexChanged
        ' The single-rate field shows for index 0 and the yearly rate table for any other index,
        ' the same split Rechnen_Fall2 uses for the cost factor.
        Zins.Visible = (Combo2.SelectedIndex = 0)
        Label14.Visible = Zins.Visible
        fgK.Visible = Not Zins.Visible
    End Sub

    Private Sub Combo3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo3.SelectedIndexChanged
        ' Combo4 and its label appear only for index 1.
        Combo4.Visible = (Combo3.SelectedIndex = 1)
        Label15.Visible = Combo4.Visible
    End Sub

    ''' <summary>Only the case "in gleichen Raten anzusammeln" (Combo1 index 2) has a calculation.</summary>
    Private Sub Berechnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Berechnen.Click
        ' Any other selection leaves the report and the current tab unchanged.
        If Combo1.SelectedIndex = 2 Then
            TTs.Text = ""
            Rechnen_Fall2()
            TabA.SelectedTab = TabPage6
        End If
    End Sub

    Private Sub Zurück_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zurück.Click
        TabA.SelectedIndex = 0
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' There is no splash screen to hide in this part, so the start-up timer only stops.
        Timer1.Enabled = False
    End Sub

    ''' <summary>
    ''' The hidden grid EG is the save format: column 2 of rows 1 to 17 holds the inputs, rows 21
    ''' to 26 the cost rates of fgK and rows 30 on columns 2 and 3 the rows of fgF.
    ''' </summary>
    Private Sub Eingabedaten()
        ' 150 rows make room for the last fgF row, which is written to EG row 149.
        EG.Rows.Count = 150
        EG(1, 2) = Combo1.SelectedIndex
        EG(2, 2) = Combo2.SelectedIndex
        EG(3, 2) = Combo3.SelectedIndex
        EG(4, 2) = Combo4.SelectedIndex
        ' Dates and amounts are stored as control text and read back as text, so a file
        ' round-trips the values as they appeared on screen.
        EG(5, 2) = Stichtag_1.Text
        EG(6, 2) = Stichtag_2.Text
        EG(7, 2) = Bilanzwert.Text
        EG(8, 2) = Abzinsbetrag_Alt.Text
        EG(9, 2) = Zins.Text
        EG(10, 2) = Fälligkeit_1.Text
        EG(11, 2) = Erfüllungsbetrag_1.Text
        EG(12, 2) = Fälligkeit_2.Text
        EG(13, 2) = Fälligkeit_3.Text
        EG(14, 2) = Fälligkeit_4.Text
        EG(15, 2) = Erfüllungsbetrag_2.Text
        EG(16, 2) = Bilstichtag.Text
        EG(17, 2) = Notiz.Text
        For i = 1 To 6
            EG(20 + i, 2) = fgK(i, 3)
        Next
        ' Rows 1 to 120 of fgF are written, so fgF must have at least 121 rows.
        For i = 1 To 120
            EG(29 + i, 2) = fgF(i, 1)
            EG(29 + i, 3) = fgF(i, 2)
        Next
    End Sub

    Private Sub speichern()
        Try
            ' A known file is overwritten without a dialog. The inputs are copied into EG first so
            ' the saved grid is current.
            If Dateiname <> "" Then
                Eingabedaten()
                EG.SaveGrid(Dateiname, FileFormatEnum.Excel, FileFlags.AsDisplayed)
            Else
                speichernunter()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " + ex.Message
        End Try
    End Sub

    Private Sub speichernunter()
        Try
            ' EG is filled before the dialog opens, so cancelling still leaves EG updated while
            ' the file name stays unchanged.
            Eingabedaten()
            SaveFileDialog1.Filter = "(*.RST)|*.RST"
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                EG.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.Excel, FileFlags.AsDisplayed)
                Dateiname = SaveFileDialog1.FileName
                Text = "Rückstellungen nach BilMoG " & Programmname & "     " & Dateiname
                TTs.Text = Dateiname
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " + ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Reads back exactly the cells Eingabedaten writes, so the two methods must keep the same
    ''' layout.
    ''' </summary>
    Private Sub öffnen()
        Try
            OpenFileDialog1.Filter = "(*.RST)|*.RST"
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                EG.LoadGrid(OpenFileDialog1.FileName, FileFormatEnum.Excel, FileFlags.AsDisplayed)
                Dateiname = OpenFileDialog1.FileName
                Text = "Rückstellungen nach BilMoG " & Programmname & "     " & Dateiname
                TTs.Text = Dateiname
                ' Combo indices are restored first, which runs their handlers and arranges the
                ' input groups before the values arrive.
                Combo1.SelectedIndex = CInt(EG(1, 2))
                Combo2.SelectedIndex = CInt(EG(2, 2))
                Combo3.SelectedIndex = CInt(EG(3, 2))
                Combo4.SelectedIndex = CInt(EG(4, 2))
                ' Stichtag_1 is restored before Stichtag_2, so the saved Stichtag_2 replaces the
                ' value its ValueChanged handler derives.
                Stichtag_1.Text = EG(5, 2)
                Stichtag_2.Text = EG(6, 2)
                Bilanzwert.Text = EG(7, 2)
                Abzinsbetrag_Alt.Text = EG(8, 2)
                Zins.Text = EG(9, 2)
                Fälligkeit_1.Text = EG(10, 2)
                Erfüllungsbetrag_1.Text = EG(11, 2)
                Fälligkeit_2.Text = EG(12, 2)
                Fälligkeit_3.Text = EG(13, 2)
                Fälligkeit_4.Text = EG(14, 2)
                Erfüllungsbetrag_2.Text = EG(15, 2)
                Bilstichtag.Text = EG(16, 2)
                Notiz.Text = EG(17, 2)
                For i = 1 To 6
                    fgK(i, 3) = EG(20 + i, 2)
                Next
                For i = 1 To 120
                    fgF(i, 1) = EG(29 + i, 2)
                    fgF(i, 2) = EG(29 + i, 3)
                Next
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " + ex.Message
        End Try
    End Sub

    Private Sub Speichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click, SpeichernUnterToolStripMenuItem.Click
        speichern()
    End Sub

    Private Sub SpeichernUnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem1.Click
        speichernunter()
    End Sub

    Private Sub Öffnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        öffnen()
    End Sub

    Private Sub Druckformatierung()
        ' Sets the shared fields docname and Fußzeile that print, Excel and PDF export all read.
        ' Each export calls this method before using them.
        docname = "Rückstellung gem. " & Combo3.Text & " per " & Stichtag_1.Text
        Fußzeile = Fußtext & vbLf & Format(Date.Now, "d")
    End Sub

    Private Sub Drucken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles p.Click, DruckenToolStripMenuItem.Click
        Try
            Druckformatierung()
            ' The preview form is adjusted before PrintGrid shows it, so it opens maximized under
            ' the document name.
            Dim pre As Form = fg.PrintParameters.PrintPreviewDialog
            pre.Text = docname
            pre.WindowState = FormWindowState.Maximized
            fg.PrintParameters.HeaderFont = New Font("Tahoma", 12, FontStyle.Bold)
            With fg.PrintParameters.PrintDocument.DefaultPageSettings
                .Margins.Left = 50
                .Margins.Bottom = 180
                .Landscape = False
            End With
            Kopfzeile = docname
            ' PrintGridFlags.ShowPreviewDialog opens the preview rather than printing straight
            ' away, with docname as both title and page header.
            fg.PrintGrid(Kopfzeile, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub

    Private Sub ToolStripExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExcel.Click
        Try
            Druckformatierung()
            ' The footer written by Druckformatierung is replaced with Excel header/footer codes:
            ' &D is the date, &R starts the right-hand section, and &P/&N give the page number and
            ' page count.
            Fußzeile = Fußtext & vbCr & "&D&RSeite: &P/&N"
            Kopfzeile = docname
            Call ExcelExport1.Excel_Export(fg, Excel_Speicherort, False)
        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub

    Private Sub PDF_Export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PDF_Export.Click
        Try
            Druckformatierung()
            Dim pdf As New FlexPdfCreator(fg, docname, Fußzeile, False)
            pdf.Save(0)
        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub

    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Me.Close()
    End Sub

End Class
