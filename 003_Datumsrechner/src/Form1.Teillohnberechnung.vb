#Region "Imports"

Imports System.IO.StringReader
Imports System
Imports System.Drawing
Imports System.Drawing.Printing   'Einbindung für die Printdocument-Funktionen

Imports C1.C1Excel                                              'Einbindung für Excel-Druck / Export
Imports C1.Win.C1FlexGrid                                       'Einbindung für Excel-Druck / Export
Imports System.IO                                               'Einbindung für Excel-Druck / Export - StreamReader (SR)

#End Region 'Imports

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Steuerelemente"

#End Region 'Steuerelemente

#Region "Globale Variablen"

#End Region 'Globale Variablen

#Region "Grundsätzliche allgemeine Prüfungen der Monats-Fehlzeiten"

    '------------------------------------------------------------------------------------------
    ' Überprüfung der Eingaben in der FLEX mit den Start- und Enddaten des Gesamtzeitraums
    ' Monat muß daselbe sein
    '------------------------------------------------------------------------------------------
    Private Sub Datenprüfung_1()

        ' The caller must read DatOK afterwards. A failed check sets it to False, shows a message,
        ' focuses the offending entry and stops at the first problem found. Text that is not a
        ' date makes CDate throw, and the catch below reports it.
        Try

            'Variable zu Beginn jeder Prüfroutine auf "OK" setzen
            DatOK = True

            'Prüfung ob Eingabe richtig war und keine fehlerhaften Daten drin stehen
            'wenn TRUE sind sie fehlerhaft
            If Year(CDate(StDatc.Text)) <> Year(CDate(EDatc.Text)) Then
                ' The year is checked before the month because the month check alone would accept
                ' the same month in two different years.
                MsgBox("Start- und Enddatum müssen im gleichen Jahr und Monat liegen. ", MsgBoxStyle.OkOnly, Nothing)
                EDatc.Focus()
                DatOK = False
                Exit Sub
            End If
            If Month(CDate(StDatc.Text)) <> Month(CDate(EDatc.Text)) Then
                MsgBox("Start- und Enddatum müssen im gleichen Jahr und Monat liegen. ", MsgBoxStyle.OkOnly, Nothing)
                EDatc.Focus()
                DatOK = False
                Exit Sub
            End If

            'Wenn man das Startdatum größer als das Enddatum eingegeben hat, werden die Datümer getauscht.
            If StDatc.Value > EDatc.Value Then
                ' The dates are swapped only after the same-month checks pass. From here on the
                ' pay methods can count start to end inclusively and get 1 up to the month length.
                Dim temp_Datum As Date
                temp_Datum = StDatc.Value
                StDatc.Value = EDatc.Value
                EDatc.Value = temp_Datum
            End If

            'FlexTest durchgehen / Datumseingaben auf Vollständigkeit prüfen
            '---------------------------------------------------------------
            For i = 1 To FGSTilg.Rows.Count - 1

                'DATUMSEINGABE Vergleich
                'Prüfung wenn ANfangsdatum eingegeben wurde aber NICHT das Enddatum
                'bzw. Enddatum kleiner als Startdatum

                If IsDate(FGSTilg(i, 1)) = True Then '----Wenn Start in der Flex-Zelle Datum drin hat
                    If IsDate(FGSTilg(i, 2)) = False Then '----Wenn Ende in der Flex-Zelle KEIN Datum drin hat
                        MsgBox("Eine Datumseingabe fehlt ", MsgBoxStyle.OkOnly, Nothing)         'Fehler wird angezeigt, dass eine Datumseingabe fehlt..

                        FGSTilg.Select(i, 2, i, 2)                              'Cursor an die richtige Stelle, in Spalte 2 der Monatstage
                        DatOK = False                                           'Prüfvariable auf "fehler" setzen weil eine Datumseingabe fehlt
                        Exit Sub                                                'Und sofortiges Ende der Prüfung
                    End If
                    ' This is reached only when both cells hold dates. A one-day absence with
                    ' equal dates passes.
                    If CDate(FGSTilg(i, 2)) < CDate(FGSTilg(i, 1)) Then         'wenn Enddatum kleiner als Anfangsdatum ist
                        MsgBox("Das Enddatum einer Fehlzeit muss größer als das Anfangsdatum sein ", MsgBoxStyle.OkOnly, Nothing)
                        ' The bad end date is cleared so that the user has to enter it again
                        ' before the check can pass.
                        FGSTilg(i, 2) = ""                                      'Enddatum löschen
                        FGSTilg.Select(i, 2, i, 2)                              'Cursor an die richtige Stelle, in Spalte 2 der Monatstage
                        DatOK = False                                           'Prüfvariable auf "fehler" setzen weil Enddatum kleiner war wie Startdatum
                        Exit Sub                                                'Und sofortiges ende der Eingabe nach der Lösch-Aktion
                    End If
                End If

                If IsDate(FGSTilg(i, 2)) = True Then                            'Wenn Ende in der Flex Zelle ein Datum drin hat...
                    If IsDate(FGSTilg(i, 1)) = False Then                       'Wenn NICHT in der Flex-Zelle ANFANGSDATUM drin hat
                        MsgBox("Eine Datumseingabe fehlt ", MsgBoxStyle.OkOnly, Nothing)         'Fehler wird angezeigt, dass eine Datumseingabe fehlt..

                        FGSTilg.Select(i, 1, i, 1)                              'Cursor an die richtige Stelle, in Spalte 1 der Monatstage
                        DatOK = False                                           'Prüfvariable auf "fehler" setzen weil eine Datumseingabe fehlt
                        Exit Sub                                                'Und sofortiges Ende der Prüfung
                    End If
                    If CDate(FGSTilg(i, 2)) < CDate(FGSTilg(i, 1)) Then         'wenn Enddatum kleiner als Anfangsdatum ist
                        MsgBox("Das Enddatum einer Fehlzeit muss größer als das Anfangsdatum sein ", MsgBoxStyle.OkOnly, Nothing)
                        FGSTilg(i, 2) = ""                                      'Enddatum löschen
                        FGSTilg.Select(i, 2, i, 2)                              'Cursor an die richtige Stelle, in Spalte 2 der Monatstage
                        DatOK = False                                           'Prüfvariable auf "fehler" setzen weil Enddatum kleiner war wie Startdatum
                        Exit Sub                                                'Und sofortiges ende der Eingabe nach der Lösch-Aktion
                    End If
                End If

            Next i
            'Anhand Prüfvariable DatOK kann ermittelt werden, ob die Eingabe mit Erfolg stattfand.


        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)

        End Try

    End Sub

#End Region 'Grundsätzliche allgemeine Prüfungen der Monats-Fehlzeiten

#Region "Teillohnberechnung nach 30-zigstel-Methode"

    '---------------------------------------------------------------------------------------------------
    'Teillohnberechnung nach 3 0ter - Methode
    '---------------------------------------------------------------------------------------------------

    Private Sub Teillohn_30zigstel_Methode()
        ' This pays the salary in thirtieths: Betrag × (days in period − Kürzungstage) / 30,
        ' whatever the real length of the month.
        Try
            Dim Arbeitszeitpro_30stel As Double
            Dim Kürzungstage As Integer
            Dim Tage_Gesamt As Object
            Dim Monatsende As Date

            Dim Ende_Zahlungszeitraum As Date = CDate(EDatc.Value)            'Enddatum des Teillohn-Zahlungszeitraums
            ' DateDiff counts day boundaries, so 1 is added to include both ends. For example, the
            ' 1st to the 15th gives 14 + 1 = 15 days.
            Tage_Gesamt = 1 + DateDiff("d", StDatc.Value, Ende_Zahlungszeitraum)


            ' BasisMethode um die Kürzungstage auszurechnen
            Dreizigstel_Kürzungstage(CDate(StDatc.Value), CDate(EDatc.Value), FGSTilg, Kürzungstage)

            ' Variablen initialisieren
            Dim Start_Zahlung As Date = CDate(StDatc.Value)
            Dim End_Zahlung As Date = CDate(EDatc.Value)

            ' Anzahl aller Tage im Monat ausrechnen für die 3.0er Methode
            Monatsende = DateSerial(Year(StDatc.Value), Month(StDatc.Value) + 1, 0)

            ' Wenn Endet auf Monatsletzten Tag und keine Kürzungstage dann 30
            If (Tage_Gesamt = Monatsende.Day) And (Kürzungstage = 0) Then
                ' A period from the 1st to the last day with no deductions counts as a full 30.
                ' For example, 1–28 February with Betrag 3000 gives 3000 × 30/30 = 3000.
                Tage_Gesamt = 30
            End If

            'Berechnung: 
            Arbeitszeitpro_30stel = Betrag.Value * (1 / 30) * (Tage_Gesamt - Kürzungstage)
            runden(Arbeitszeitpro_30stel, 2)


            'Anzeige im RichTextBox
            TTx.Text = "a) Tage im Teillohnzahlungszeitraum " & StDatc.Text & " - " & Ende_Zahlungszeitraum & "  : " & Tage_Gesamt & vbCr _
            & "b) Kürzungstage : " & Kürzungstage & vbCr _
            & "c) Gehalt = " & Betrag.Text & " x (1/30) x (" & Tage_Gesamt & " - " & Kürzungstage & ") = " & Arbeitszeitpro_30stel & " €"

            'Anzeige im Textfeld für späteren Ausdruck
            TTX_Text(1) = "a) Tage im Teillohnzahlungszeitraum " & StDatc.Text & " - " & Ende_Zahlungszeitraum & "  : " & Tage_Gesamt
            TTX_Text(2) = "b) Kürzungstage : " & Kürzungstage
            TTX_Text(3) = "c) Gehalt = " & Betrag.Text & " x (1/30)  x (" & Tage_Gesamt & " - " & Kürzungstage & ") = " & Arbeitszeitpro_30stel & " €"


            'Fehlerbehandlung
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

#End Region 'Teillohnberechnung nach 30-zigstel-Methode

#Region "Teillohnberechnung nach Kalendertagemethode"

    Private Sub Teillohn_Kalendertage()
        ' This pays by calendar days: Betrag × (days in period − Kürzungstage) / actual days in
        ' the month.
        Try
            Dim Arbeitszeitpro_1stel As Double
            Dim Kürzungstage As Integer
            Dim Monatsende As Date
            Dim Tage_im_Monat As Integer
            Dim Tage_Gesamt As Object

            Dim Ende_Zahlungszeitraum As Date = CDate(EDatc.Value)            'Enddatum des Teillohn-Zahlungszeitraums
            Tage_Gesamt = 1 + DateDiff("d", StDatc.Value, Ende_Zahlungszeitraum)

            'Sonderfall Subroutine geändert auf Datenübergabe FGSTilg
            ' BasisMethode um die Kürzungstage auszurechnen
            Dreizigstel_Kürzungstage(CDate(StDatc.Value), CDate(EDatc.Value), FGSTilg, Kürzungstage)

            ' Variablen initialisieren
            Dim Start_Zahlung As Date = CDate(StDatc.Value)
            Dim End_Zahlung As Date = CDate(EDatc.Value)

            ' Letzten Tag im Monat ausrechnen
            Monatsende = DateSerial(Year(StDatc.Value), Month(StDatc.Value) + 1, 0)

            ' Wenn Endet auf Monatsletzten Tag und keine Kürzungstage dann alle Tage des Monats
            If (Tage_Gesamt = Monatsende.Day) And (Kürzungstage = 0) Then
                Tage_Gesamt = Monatsende.Day
            End If

            ' The divisor comes from the real month length, so a complete month with no
            ' deductions pays the full amount.
            Tage_im_Monat = Monatsende.Day

            'Berechnung: 
            Arbeitszeitpro_1stel = Betrag.Value * (1 / Tage_im_Monat) * (Tage_Gesamt - Kürzungstage)
            runden(Arbeitszeitpro_1stel, 2)


            'Anzeige im RichTextBox
            TTx.Text = "a) Tage im Teillohnzahlungszeitraum " & StDatc.Text & " - " & Ende_Zahlungszeitraum & "  : " & Tage_Gesamt & vbCr _
            & "b) Kürzungstage : " & Kürzungstage & vbCr _
            & "c) Gehalt = " & Betrag.Text & " x (1/" & Tage_im_Monat & ") x (" & Tage_Gesamt & " - " & Kürzungstage & ") = " & Arbeitszeitpro_1stel & " €"

            'Anzeige im Textfeld für späteren Ausdruck
            TTX_Text(1) = "a) Tage im Teillohnzahlungszeitraum " & StDatc.Text & " - " & Ende_Zahlungszeitraum & "  : " & Tage_Gesamt
            TTX_Text(2) = "b) Kürzungstage : " & Kürzungstage
            TTX_Text(3) = "c) Gehalt = " & Betrag.Text & " x (1/" & Tage_im_Monat & ") x (" & Tage_Gesamt & " - " & Kürzungstage & ") = " & Arbeitszeitpro_1stel & " €"


        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

#End Region 'Teillohnberechnung nach Kalendertagemethode

#Region "Teillohnberechnung nach Konkrete Arbeitstage"

    Private Sub Teillohn_Konkrete_Arbeitstage()
        Try

            'Datumsauswahl im richtigen Bereich, pro Durchlauf 1x
            StDAtb.Value = DateSerial(Year(Today()), Today().Month(), 1)
            ' With the line above, this sets the two dates to the first and last day of the
            ' current month by the system clock. It does not depend on StDatc or EDatc.
            EDAtb.Value = DateSerial(Year(Today()), Today().Month() + 1, 0)

            Dim Wochentage_of_Monat As Integer                      ' Arbeitsstunden des Gesamtmonats laut Arbeitszeitprofil
            Dim Wochentage_Arbeitszeitprofil As Integer             ' Arbeitstage des Gesamtmonats laut Arbeitszeitprofil
            Dim Tage_Anzurechnen As Integer                         ' Anzurechnende Arbeitstage
            Dim Wochentage_Ausgefallen As Integer                   ' Anzurechnende Arbeitsstunden

            ' Only combo14 index 0 computes anything. Any other selection leaves the four counts
            ' and this result at 0, and TTx and TTX_Text keep their earlier text.
            Dim Arbeitszeitpro_T_8stel As Double

            ' BasisMethode um die Zahl der Arbeitstage(Arbeitsstunden) den Zahl der (abzurechnenden) Fehltage(Fehlstunden) auszurechnen
            If combo14.SelectedIndex = 0 Then                       'Wenn Auswahl "Anzurechnenden Arbeitstage/Arbeitsstunden" entspricht.
                '-----------------------------------------------------------------------------------------------------------------------    

                Arbeitsprofil_Tage_Zeitraum(CDate(StDatc.Value), CDate(EDatc.Value), FGSTilg, CType(T1c.Value, Byte), CType(T2c.Value, Byte), CType(T3c.Value, Byte), CType(T4c.Value, Byte), CType(T5c.Value, Byte), CType(T6c.Value, Byte), CType(T7c.Value, Byte), Wochentage_Arbeitszeitprofil, Wochentage_of_Monat, Tage_Anzurechnen, Wochentage_Ausgefallen)
                ' The seven profile values are converted to Byte when passed above. Fractions are
                ' rounded, and values outside 0–255 throw, which the catch reports. The / operator
                ' divides in floating point, so for example 3000 × (80 / 160) = 1500 with no
                ' integer truncation.
                Arbeitszeitpro_T_8stel = Betrag.Value * (Wochentage_Ausgefallen / Wochentage_of_Monat)        'Und hier die Berechnungsgrundlage:
                runden(Arbeitszeitpro_T_8stel, 2)


                'Anzeige im richTextBox
                TTx.Text = "a) Arbeitstage / Arbeitsstunden des Gesamtmonats gem. Arbeitszeitprofil ohne Kürzung von Feiertagen : " & Wochentage_Arbeitszeitprofil & " Tage / " & Wochentage_of_Monat & " Std " & vbCr _
                & "b) Anzurechnende Arbeitstage / Arbeitsstunden : " & Tage_Anzurechnen & " Tage/ " & Wochentage_Ausgefallen & " Std " & vbCr _
                & "c) Gehalt = " & Betrag.Text & " x (" & Wochentage_Ausgefallen & " / " & Wochentage_of_Monat & ") = " & Arbeitszeitpro_T_8stel & " €"

                TTx.Text = TTx.Text & vbCr & vbCr & "zu b)= Die Tage im Teillohnzahlungszeitraum, an denen gearbeitet wurde"
                TTx.Text = TTx.Text & vbCr & "zuzüglich der Fehltage, die auf einem Feiertag liegen, an dem sonst gem. Arbeitszeitprofil gearbeitet werden müsste"


                'Anzeige im Textfeld für späteren Ausdruck
                TTX_Text(1) = "a) Arbeitstage / Arbeitsstunden des Gesamtmonats gem. Arbeitszeitprofil ohne Kürzung von Feiertagen : " & Wochentage_Arbeitszeitprofil & " Tage / " & Wochentage_of_Monat & " Std "
                TTX_Text(2) = "b) Anzurechnende Arbeitstage / Arbeitsstunden : " & Tage_Anzurechnen & " Tage/ " & Wochentage_Ausgefallen & " Std "
                TTX_Text(3) = "c) Gehalt = " & Betrag.Text & " x (" & Wochentage_Ausgefallen & " / " & Wochentage_of_Monat & ") = " & Arbeitszeitpro_T_8stel & " €"
                TTX_Text(4) = ""
                TTX_Text(5) = "zu b)= Die Tage im Teillohnzahlungszeitraum, an denen gearbeitet wurde"
                TTX_Text(6) = "zuzüglich der Fehltage, die auf einem Feiertag liegen, an dem sonst gem. Arbeitszeitprofil gearbeitet werden müsste"

            End If


        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)

        End Try

    End Sub

#End Region 'Teillohnberechnung nach Konkrete Arbeitstage

#Region "unfertige Reste vom Programmieren und Auswerten von Radiobuttons"

    Private Sub rba_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rba.CheckedChanged
        Frist_Beginn.Location = New Point(236, 30)
    End Sub

    Private Sub rbb_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbb.CheckedChanged
        Frist_Beginn.Location = New Point(236, 55)
    End Sub

#End Region 'unfertige Reste vom Programmieren und Auswerten von Radiobuttons

#Region "Übergabe der Fristenrechnung an die Fristenberechnung im FLEX-fga und Druckaufbereitung"

    ''' <summary>
    ''' The deadline routine runs before the Try, so its exceptions are not caught here.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click

        Fristen_BGB_berechnen()                                 'Führt die FRISTEN-Routine aus
        Try

            TabellenName = combo7.Text

            'Vorbereitung des Flex

            FGA.Clear()
            With fga
                .Rows.Count = 15
                .Cols.Count = 3
                ' The zero-height row 0 and zero-width column 0 leave only the label column 1 and
                ' the value column 2 visible. Row 1 is left empty and prints as a blank line.
                .Rows(0).Height = 0
                .Cols(0).Width = 0
                .Cols(1).Width = 500
                .Cols(2).Width = 150
                .Cols(2).TextAlign = TextAlignEnum.LeftCenter   'Das ist die AUSRICHTUNG innerhalb der Zellen.

                If rba.Checked Then
                    .Item(2, 1) = rba.Text
                    .Item(2, 2) = Frist_Beginn.Text
                Else
                    .Item(2, 1) = rbb.Text
                    .Item(2, 2) = Frist_Beginn.Text
                End If
                .Item(3, 1) = Label63.Text
                .Item(3, 2) = combo16.Text

                If rbc.Checked Then
                    .Item(4, 1) = GroupBox15.Text
                    .Item(4, 2) = rbc.Text
                Else
                    .Item(4, 1) = GroupBox15.Text
                    .Item(4, 2) = rbd.Text
                End If

                ' Row 5 holds the heading for the notice period. Only the nonzero parts (days,
                ' weeks, months, years) get their own row below it, so the number of rows varies.
                i = 5

                .Item(i, 1) = GroupBox16.Text
                If TagW1.Value <> 0 Then
                    i = i + 1
                    .Item(i, 1) = Label67.Text
                    .Item(i, 2) = TagW1.Text
                End If
                If WochenW1.Value <> 0 Then
                    i = i + 1
                    .Item(i, 1) = Label65.Text
                    .Item(i, 2) = WochenW1.Text
                End If
                If MonateW1.Value <> 0 Then
                    i = i + 1
                    .Item(i, 1) = Label64.Text
                    .Item(i, 2) = MonateW1.Text
                End If
                If JahreW1.Value <> 0 Then
                    i = i + 1
                    .Item(i, 1) = Label57.Text
                    .Item(i, 2) = JahreW1.Text
                End If

                ' The start and end of the notice period always follow the duration parts,
                ' whichever of them were written.
                i = i + 1
                .Item(i, 1) = Label79.Text
                .Item(i, 2) = FBa_Tag.Text & " " & FBa_Datum.Text

                i = i + 1
                .Item(i, 1) = Label68.Text                      'Gibt den "Endtermin des Arbeitsverhältnisses" aus
                .Item(i, 2) = FEa_Tag.Text & " " & FEa_Datum.Text


                ' For example, with all duration parts at 0, i ends at 7 and the grid keeps 8
                ' rows.
                .Rows.Count = i + 1
            End With

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)

        End Try

    End Sub

#End Region 'Übergabe der Fristenrechnung an die Fristenberechnung im FLEX-fga und Druckaufbereitung

End Class 'Form1
