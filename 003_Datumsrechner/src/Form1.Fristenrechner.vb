Imports C1.C1Excel
Imports C1.C1Pdf
Imports C1.Win.C1FlexGrid

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Sonstige Module 4 - Kündigungsfristrechner"

    ' Der Kündigungsfristrechner ist nicht 100% vollständig. Die Anpassung der Grundkündigungsfrist 
    ' für den Neueinstellungsfall nach dem Altersabstand zum Geburtsdatum wird hier nicht berücksichtigt.
    ' Folgende Überprüfungen sind vorgenommen worden:
    ' Aushilfskräfte
    ' Kleinunternehmen
    ' Individuelle Kündigungsfristen
    ' Umschlag auf die 15 des Monats
    ' Verlängerung gem. § 622(2) BGB
    ' Prüfung des Endtermins für Individuelle Kündigungsfrist
    ' Prüfung des Endtermins für  Tarifliche Kündigungsfrist
    ' Prüfen, welche Frist letztendlich gilt

    ' Als Tabellenname einen Namen aus dem Pulldown auswählen

#End Region

#Region "Kündigungsfrist"

    Private Sub Fristen_berechnen()

        Dim Zeitpunkt As Date
        Dim Tage As Date

        ' Zunächst die Feiertage laden
        If combo8.SelectedIndex = 0 Then
            ' With combo8 index 0 the start is the delivery date plus three days; otherwise the
            ' delivery date counts itself.
            Tage = DateAdd("d", 3, CStr(ZustDat.Value))
        Else
            Tage = ZustDat.Value
        End If

        ' Tage must be set first, as the year passed here is taken from it.
        Feiertage(Year(Tage), FFFG, 0, 1 + combo9.SelectedIndex, 0)

        If combo8.SelectedIndex = 0 Then
            Arbeitstag_datum(Year(Tage), Tage, combo9.SelectedIndex + 1)
        End If
        '
        FB_Tag.Text = Wochentag(Tage, 0)
        FB_Datum.Text = Tage
        '
        Zeitpunkt = DateAdd("m", 1, Tage)
        ' Adding one month clamps to the month's length: a start on the 31st of January ends on
        ' the last day of February.
        Arbeitstag_datum(Year(Zeitpunkt), Zeitpunkt, combo9.SelectedIndex + 1)
        FE_Tag.Text = Wochentag(Zeitpunkt, 0)
        FE_Datum.Text = Zeitpunkt

        Exit Sub

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        Dim Fmp As Date
        Dim Fm As Date
        Dim AnzahlTage As Integer

        ' Schutzfristen ermitteln
        ' ------------------------------------------------------------------------------------------------

        Fmp = DateAdd("d", CDbl(-42), CStr(GebDat1.Value))

        If (CheckBox1.Checked = True) Or (CheckBox2.Checked = True) Then
            ' Either checkbox lengthens the period after the actual birth from 56 days (eight
            ' weeks) to 84 days (twelve weeks).
            Fm = DateAdd("d", CDbl(84), CStr(GebDat2.Value))
        Else
            Fm = DateAdd("d", CDbl(56), CStr(GebDat2.Value))
        End If

        ' Prüfen, ob GebDat2 vor GebDat1 liegt
        If GebDat2.Value < GebDat1.Value Then
            ' Tage aufaddieren
            AnzahlTage = DateDiff("d", CStr(GebDat2.Value), CStr(GebDat1.Value))
            ' Days lost by an early birth are added to the end. Example: birth 9 days before the
            ' expected date with neither box checked gives 56 + 9 = 65 days after the birth.
            Fm = DateAdd("d", AnzahlTage, Fm)
        End If

        FB_Taga.Text = Wochentag(Fmp, 0)
        FB_Datuma.Text = Fmp
        FE_Taga.Text = Wochentag(Fm, 0)
        FE_Datuma.Text = Fm

        ' Reads the end date back from the text box, so FE_Datuma must be filled first; this date
        ' is the day after the protection period ends.
        FBE_Datuma.Text = DateAdd("d", CDbl(1), FE_Datuma.Text)
        FBE_Taga.Text = Wochentag(CDate(FBE_Datuma.Text), 0)

        FEE_Datuma.Text = DateAdd("d", CDbl(-1), CStr(GebDat2.Value))
        ' The day before the birth plus three years: a birth on the 15th gives the 14th of the
        ' same month three years later.
        FEE_Datuma.Text = DateAdd("YYYY", CDbl(3), FEE_Datuma.Text)
        FEE_Taga.Text = Wochentag(CDate(FEE_Datuma.Text), 0)

        ' Tabelle erstellen


        Tabellenname = combo7.Text
        fga.Clear()

        ' Rows 2 and 3 are always used, up to two checkbox rows follow, then four result rows, so
        ' i reaches at most 9 and 11 rows are enough.
        fga.Rows.Count = 11 ' Zeilen- und Spaltenzahlen
        fga.Cols.Count = 3
        ' Height 0 and width 0 hide the header row and the row header column.
        fga.Rows(0).Height = 0
        fga.Cols(0).Width = 0
        fga.Cols(1).Width = 270
        fga.Cols(2).Width = 270
        fga.Cols(2).TextAlign = TextAlignEnum.LeftCenter

        fga(1, 1) = ""
        fga(1, 2) = ""

        fga(2, 1) = Label8.Text
        fga(2, 2) = GebDat1.Text

        fga(3, 1) = Label9.Text
        fga(3, 2) = GebDat2.Text

        ' i is the next row cursor; it starts after the two fixed date rows and the optional rows
        ' shift the result rows down.
        i = 3
        If (CheckBox1.Checked = True) Then
            i += 1
            fga(i, 1) = CheckBox1.Text
            fga(i, 2) = "Ja"
        End If
        If CheckBox2.Checked = True Then
            i += 1
            fga(i, 1) = CheckBox2.Text
            fga(i, 2) = "Ja"
        End If

        i += 1
        fga(i, 1) = Label6.Text
        fga(i, 2) = FB_Taga.Text & " " & FB_Datuma.Text

        i += 1
        fga(i, 1) = Label5.Text
        fga(i, 2) = FE_Taga.Text & " " & FE_Datuma.Text

        i += 1
        fga(i, 1) = Label16.Text
        fga(i, 2) = FBE_Taga.Text & " " & FBE_Datuma.Text

        i += 1
        fga(i, 1) = Label15.Text
        fga(i, 2) = FEE_Taga.Text & " " & FEE_Datuma.Text

    End Sub

    Private Sub checkboxen_starten()

        Kündigungsfristen_einblenden()

    End Sub

    Private Sub Kündigungsfristen_einblenden()

        ' Kündigungsfristen einblenden
        If (Individuelle_KFrist.Checked = True) Or (Tarif_KFrist.Checked = True) Then
            Anzahl.Enabled = True
            combo1.Enabled = True
            Combo2.Enabled = True
            Label29.Enabled = True
        Else
            Anzahl.Enabled = False
            combo1.Enabled = False
            Combo2.Enabled = False
            Label29.Enabled = False
        End If

    End Sub

    Private Sub CheckBox6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tarif_KFrist.CheckedChanged

        ' Kündigungsfristen einblenden
        If (Tarif_KFrist.Checked = True) Then
            ' The two options are exclusive. Clearing the other box raises its own handler, which
            ' runs Kündigungsfristen_einblenden again with the same result.
            Individuelle_KFrist.Checked = False
        End If
        Kündigungsfristen_einblenden()

    End Sub

    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Individuelle_KFrist.CheckedChanged

        ' Tarifliche Kündigungsfristen einblenden
        If (Individuelle_KFrist.Checked = True) Then
            Tarif_KFrist.Checked = False
        End If
        Kündigungsfristen_einblenden()

    End Sub


    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        Dim Fmpa As Date
        Dim kmpa As Date

        Dim km, km1 As Date
        Dim Fm1 As Date
        Dim km2, km3, km4 As Date
        Dim Fm2 As Date
        Dim Fmpa1, Fmpa3 As Date
        Dim am As String
        Dim fab1 As Date
        Dim fa1 As Date


        ' Fehlerbehandlung, wenn Felder nicht ausgefüllt sind
        Try

            TX.Text = ""

            ' Fälle, in denen die Prüfprogramme ausserkraft treten
            ' --------------------------------------------------------------------------------

            ' PF2 Entspricht das Ende der Probezeit dem Kündigungstag? 
            ' — Der Arbeitnehmer ist ein Arbeiter oder Angestellter
            km = DateAdd("m", 6, Eintritt_dat.Text)
            If km <= Ak_dat.Value Then
                Probezeit.Checked = False
            End If

            ' PF 3 Besteht das Arbeitsverhältnis länger als 3 Monate (Aushilfskraft)
            km = DateAdd("m", 3, Eintritt_dat.Text)
            ' Aushilfskraft is cleared from three months of service onward, so the § 622(5) Nr. 1
            ' branch below only runs inside the first three months.
            If km <= Ak_dat.Value Then
                Aushilfskraft.Checked = False
            End If

            ' Gesetzliche Kündigungsfristen ermitteln
            ' ------------------------------------------------------------------------------------------------------------
            ' wann kann ich spätestens kündigen, wenn zum 15. des Monats oder 1. des Folgemonats

            ' PF 16 Das Arbeitsverhältnis dauert mehr als eine Woche  
            ' PF 12 und die erste Kündigungsmöglichkeit wird auf den 15. oder auf das 
            ' Ende des laufenden Monat gelegt
            km = DateAdd("d", 28, Ak_dat.Text)
            ' The four-week period is rounded up to the next 15th or month end. Example: notice on
            ' the 10th of a 30-day month gives the 8th of the next month, so the end is the 15th
            ' and the latest notice day is 28 days earlier, the 17th.
            If (km.Day) <= 15 Then
                am = Month(km)
                Fmpa = DateSerial(Year(km), am, 15)
            Else
                ' Day 0 of the following month is the last day of this month; month 13 in December
                ' rolls into January of the next year, so this gives 31 December.
                Fmpa = DateSerial(Year(km), Month(km) + 1, 0) ' letzter Tag eines Monats
            End If


            ' Bestimmen der Kündigungsfrist
            kmpa = DateAdd("d", CDbl(-28), Fmpa)
            TX.Text = "Gem. § 622(1)BGB kann das Arbeitsverhältnis eines Arbeiters oder Angestellten mit einer Frist " & _
                      vbCr & " von 4 Wochen zum Fünfzehnten oder zum Ende eines Kalendermonats gekündigt werden."
            TX.Text = TX.Text & vbCr & "= Kündigung am " & kmpa & " zum " & Fmpa


            ' In diesem Formular sind auch die individuellen oder tarifrechtlichen Kündigunsfristen hinzuzufügen
            ' --------------------------------------------------------------------------------------------------------------

            ' ausnehmen die IK und die TK 

            If Individuelle_KFrist.Checked = True Or Tarif_KFrist.Checked = True Then

                If combo1.SelectedIndex = 0 Then             ' Tage
                    km1 = DateAdd("d", CDbl(Anzahl.Value), Ak_dat.Text)
                ElseIf combo1.SelectedIndex = 1 Then         ' Wochen
                    km1 = DateAdd("d", CDbl(7 * Anzahl.Value), Ak_dat.Text)
                ElseIf combo1.SelectedIndex = 2 Then         ' Monate
                    km1 = DateAdd("m", CDbl(Anzahl.Value), Ak_dat.Text)
                ElseIf combo1.SelectedIndex = 3 Then         ' Jahre
                    km1 = DateAdd("YYYY", CDbl(Anzahl.Value), Ak_dat.Text)
                End If

                If Combo2.SelectedIndex = 0 Then           ' Monatsende
                    Fm2 = DateSerial(Year(km1), Month(km1) + 1, 0)
                ElseIf Combo2.SelectedIndex = 1 Then       ' Monatsmitte
                    If km1.Day <= 15 Then
                        am = Month(km1)
                        Fm2 = DateSerial(Year(km1), am, 15)
                    Else
                        Fm2 = DateSerial(Year(km1), Month(km1) + 1, 0) ' letzter Tag eines Monats
                    End If
                ElseIf Combo2.SelectedIndex = 2 Then       ' Quartalsende

                    am = Month(km1)
                    If am <= 3 Then
                        Fm2 = DateSerial(Year(km1), 3, 31)
                    ElseIf am > 3 And am <= 6 Then
                        Fm2 = DateSerial(Year(km1), 6, 30)
                    ElseIf am > 6 And am <= 9 Then
                        Fm2 = DateSerial(Year(km1), 9, 30)
                    ElseIf am > 9 And am <= 12 Then
                        Fm2 = DateSerial(Year(km1), 12, 31)
                    End If

                ElseIf Combo2.SelectedIndex = 3 Then
                    Fm2 = km1
                End If

                ' Fm2 auf diese Variable rückkebeln
                fab1 = Fm2

                ' Bestimmung von km2 aus Fm2

                If combo1.SelectedIndex = 0 Then    ' Tage
                    ' km2 is counted back from the rounded end date, so it can fall after Ak_dat.
                    ' DateAdd "m" clamps to month end: the 30th of June minus one month gives the
                    ' 30th of May, not the 31st.
                    km2 = DateAdd("d", CDbl(-Anzahl.Value), Fm2)
                ElseIf combo1.SelectedIndex = 1 Then  ' Wochen
                    km2 = DateAdd("d", CDbl(-(Anzahl.Value * 7)), Fm2)
                ElseIf combo1.SelectedIndex = 2 Then  ' Monate
                    km2 = DateAdd("m", CDbl(-Anzahl.Value), Fm2)
                ElseIf combo1.SelectedIndex = 3 Then ' Jahre 
                    km2 = DateAdd("YYYY", CDbl(-Anzahl.Value), Fm2)
                End If

                ' km2 in diese Variable rückkebeln
                fa1 = km2

            End If

            ' Bestimmen der Kündigungsfristen gem. §622(5) BGB
            ' für Kleinunternehmen und Aushilfskräfte

            If (Aushilfskraft.Checked = True Or Kleinunternehmer.Checked = True) And Individuelle_KFrist.Checked = True Then

                ' Fm2 and km2 are set only when Individuelle_KFrist is checked, which this
                ' condition requires; from here on the individual period replaces the statutory
                ' one in Fmpa and kmpa.
                Fmpa = Fm2   ' du sammelst die Ergebnisse aus der 2. Kündigungsfristengesichtung
                kmpa = km2

                If Aushilfskraft.Checked = True Then

                    TX.Text = TX.Text & _
                             vbCr & vbCr & "Gem. § 622(5)Nr. 1 BGB kann das Arbeitsverhältnis eines Arbeiters oder Angestellten (als Aushilfe) mit einer Individualfrist abweichend von §622 (1) vereinbart werden."
                    TX.Text = TX.Text & vbCr & "= Kündigung am " & kmpa & " zum " & Fmpa
                ElseIf Kleinunternehmer.Checked = True Then

                    TX.Text = TX.Text & _
                             vbCr & vbCr & "Gem. § 622(5)Nr. 2 BGB kann das Arbeitsverhältnis eines Arbeiters oder Angestellten (im Kleinunternehmen) mit einer Individualfrist abweichend von §622 (1) vereinbart werden."
                    TX.Text = TX.Text & vbCr & "= Kündigung am " & kmpa & " zum " & Fmpa

                    ' Neue Prüfung vor dem Umschlag auf den 1. oder 15. des Folgemonats
                    Fm1 = DateAdd("d", 28, Ak_dat.Text)
                    ' Fm1 is notice day plus 28 days, the four-week minimum; an individual end
                    ' date before it falls back to the statutory rule.
                    If Fm2 < Fm1 Then

                        ' erstmal als Einstiegsniveau beim nun zugrundeliegenden Prüfschema um 4 Wochen zurückgehen
                        Fmpa = IIf(km.Day <= 15, DateSerial(Year(km), Month(km), 15), DateSerial(Year(km), Month(km) + 1, 0)) ' aus km (Kündigungstag + 28 Tage) wie oben
                        kmpa = DateAdd("d", -28, Fmpa)

                        TX.Text = TX.Text & _
                                  vbCr & vbCr & "Gem. §622(5) Nr. 2 BGB muss die Kündigungsfrist bei Kleinunternehmern individualvertraglich" & _
                                  vbCr & "mindestens 4 Wochen betragen. Das ist hier nicht der Fall." & _
                                  vbCr & "Die gesetzliche Frist von §622 (1) BGB kommt daher wieder zunächst zum Tragen:"
                        TX.Text = TX.Text & vbCr & "= Kündigung am " & kmpa & " zum " & Fmpa

                    End If


                End If

            End If

            ' Verlängerung der Kündigungsfrist gem. §622 (2) BGB 
            ' ----------------------------------------------------------------------------------------------

            Dim fs_vlz As Integer         ' Verlängerungszeitpunkt

            ' Bestimmung des Zeitpunkt:

            km = DateAdd("YYYY", 20, Eintritt_dat.Text)
            ' The thresholds are tested longest first, so the first match gives the extension: 2,
            ' 5, 8, 10, 12, 15 and 20 years map to 1 to 7 months. Ak_dat.Text is converted to a
            ' date for each comparison.
            If km <= Ak_dat.Text Then
                fs_vlz = 7
            Else

                km = DateAdd("YYYY", 15, Eintritt_dat.Text)
                If km <= Ak_dat.Text Then
                    fs_vlz = 6
                Else

                    km = DateAdd("YYYY", 12, Eintritt_dat.Text)
                    If km <= Ak_dat.Text Then
                        fs_vlz = 5
                    Else

                        km = DateAdd("YYYY", 10, Eintritt_dat.Text)
                        If km <= Ak_dat.Text Then
                            fs_vlz = 4
                        Else

                            km = DateAdd("YYYY", 8, Eintritt_dat.Text)
                            If km <= Ak_dat.Text Then
                                fs_vlz = 3
                            Else

                                km = DateAdd("YYYY", 5, Eintritt_dat.Text)
                                If km <= Ak_dat.Text Then
                                    fs_vlz = 2
                                Else

                                    km = DateAdd("YYYY", 2, Eintritt_dat.Text)
                                    If km <= Ak_dat.Text Then
                                        fs_vlz = 1
                                    Else
                                        fs_vlz = 0
                                    End If

                                End If

                            End If

                        End If

                    End If

                End If

            End If

            ' Bestimmung des Kündigungzeitpunkts
            km = DateAdd("m", CDbl(fs_vlz), Ak_dat.Text)

            ' Berechnung der Kündigung gem. § 622 (2)BGB, wenn fs_vlz >0
            If fs_vlz > 0 Then
                ' End of the month reached fs_vlz months after notice; km1 counts the same months
                ' back from it. Example: 3 months from the 10th ends on the last day of the third
                ' month on, and the latest notice day is the last day of the month fs_vlz months
                ' before it (30.06. and 3 months give 31.03.).
                Fm1 = DateSerial(Year(km), Month(km) + 1, 0)
                km1 = DateSerial(Year(Fm1), Month(Fm1) - fs_vlz + 1, 0)
            Else
                ' Without an extension the statutory or individual result from above is carried on
                ' unchanged.
                Fm1 = Fmpa
                km1 = kmpa

            End If

            ' Zeitpunkt 1 --( fs_vlz > 0)
            ' --------------------------------------------------------------------------
            If Probezeit.Checked = False And fs_vlz > 0 Then

                TX.Text = TX.Text & _
                        vbCr & vbCr & "Gem. § 622(2)BGB beträgt die Kündigungsfrist wegen der Betriebszugehörigkeitsdauer " & fs_vlz & " Monate zum Ende eines Kalendermonats:"
                TX.Text = TX.Text & vbCr & "= Kündigung am " & km1 & " zum " & Fm1

            End If

            ' The later end date wins, as the longer period protects the employee; a tie goes to §
            ' 622(2).
            If Fmpa > Fm1 Then   ' Kündigungsfrist aufgrund von §622(1) BGB hat Vorrang
                Fmpa1 = Fmpa
                km4 = kmpa
                If Probezeit.Checked = False And fs_vlz > 0 Then
                    TX.Text = TX.Text & _
                            vbCr & vbCr & "Die Kündigungsfrist von § 622(1)BGB ist länger als die Frist nach § 622(2)BGB und hat Vorrang."
                End If

            Else                 ' Kündigungsfrist aufgrund von §622(2) BGB hat Vorrang
                Fmpa1 = Fm1
                km4 = km1
                If Probezeit.Checked = False And fs_vlz > 0 Then
                    TX.Text = TX.Text & _
                            vbCr & vbCr & "Die Kündigungsfrist von § 622(2)BGB ist länger als die Frist nach § 622(1)BGB und hat Vorrang."
                End If

            End If

            ' Überprüfung, ob Kürzere Kündigungsfrist bei Probezeit gem. §622(3) vorliegt
            ' ------------------------------------------------------------------------------------------
            If Probezeit.Checked = True Then
                ' Probation notice is two weeks from Ak_dat, so km3 equals the notice day; it is
                ' taken only if it ends before the result so far.
                Fmpa3 = DateAdd("d", 14, Ak_dat.Text)
                km3 = DateAdd("d", -14, Fmpa3)

                If Fmpa3 < Fmpa1 Then
                    Fmpa1 = Fmpa3
                    km4 = km3
                    TX.Text = TX.Text & _
                            vbCr & vbCr & "Gem. § 622(3)BGB kann ein Arbeitnehmer während einer vereinbarten Probezeit, längstens für die Dauer von 6 Monaten, mit einer Frist von 2 Wochen gekündigt werden."
                    TX.Text = TX.Text & vbCr & "= Kündigung am " & km3 & " zum " & Fmpa3

                End If

                ' Was, wenn Probezeit und Andere kürzer als 14?
                If Individuelle_KFrist.Checked = True Then

                    ' An individual end date equal to or after the current one is kept, so an
                    ' agreement never shortens the period below the statutory or probation result.
                    If Fm2 >= Fmpa1 Then  ' auf der Individualkündigung besteht
                        Fmpa1 = Fm2
                        km4 = km2
                        TX.Text = TX.Text & _
                                        vbCr & vbCr & "Die Individualvertragliche Kündigungsfrist kommt zum Tragen:"
                        TX.Text = TX.Text & vbCr & "= Kündigung am " & km2 & " zum " & Fm2

                    Else
                        TX.Text = TX.Text & _
                                         vbCr & vbCr & "Die gesetzliche Kündigungsfrist kommt zur Anwendung." & _
                                         vbCr & "Die individuelle Kündigungsfrist kommt daher nicht zur Anwendung."
                    End If

                End If


            End If

            ' Überprüfung, ob Kürzere Kündigungsfrist bei individueller Kündigungsfrist vorliegt
            ' ----------------------------------------------------------------------------------------

            If Individuelle_KFrist.Checked = True And Probezeit.Checked = False Then

                If Fm2 >= Fmpa1 Then
                    Fmpa1 = Fm2
                    km4 = km2
                    TX.Text = TX.Text & _
                                    vbCr & vbCr & "Die Individualvertragliche Kündigungsfrist kommt zum Tragen:"
                    TX.Text = TX.Text & vbCr & "= Kündigung am " & km2 & " zum " & Fm2

                Else

                    TX.Text = TX.Text & _
                                     vbCr & vbCr & "Die gesetzliche Kündigungsfrist kommt zur Anwendung:" & _
                                     vbCr & "Die individuelle Kündigungsfrist kommt daher nicht zur Anwendung."

                End If


            End If

            ' Überprüfung, ob keine kürzere Kündigungsfrist bei tariflicher Kündigungsfrist vorliegt
            ' ----------------------------------------------------------------------------------------

            If Tarif_KFrist.Checked = True Then

                ' A collective agreement replaces the result with no comparison, so it may end
                ' earlier than the statutory period.
                Fmpa1 = Fm2
                km4 = km2

                ' Zusatz setzen
                TX.Text = TX.Text & _
                                    vbCr & vbCr & "Gem. § 622(4)BGB haben Tarifvertragliche Regelungen Vorrang."
                TX.Text = TX.Text & vbCr & "= Kündigung am " & km2 & " zum " & Fm2
            End If

            ' Bestimmung der Zeiträume aufgrund einer Kündigung

            Kündigung_FB_Datum.Text = km4
            ' km4 and Fmpa1 always hold the final pair, as every branch above sets them together.
            Kündigung_FB_Tag.Text = Wochentag(km4, 0)
            Kündigung_FE_Datum.Text = Fmpa1
            Kündigung_FE_Tag.Text = Wochentag(Fmpa1, 0)

            ' Tabelle erstellen

            Tabelle_erstellen()

        Catch ex As Exception
            ' Empty or invalid input fields raise a conversion error on the first date arithmetic;
            ' it is shown here and the output boxes keep their previous values.
            MsgBox("Fehler: " & ex.Message)

        End Try

    End Sub


#End Region

End Class
