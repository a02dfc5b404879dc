Imports C1.Win.C1Input
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel


Imports C1.C1Pdf

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Paramenter zur Bestimmung des gerade vorliegenden Geschäftsjahres

#Region "Wenn der Benutzer das Zweitgrößte Datum in einem Geschäftsjahr verändert, wird das größte Datum angepasst..."

    Private Sub combo3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo3.SelectedIndexChanged
        Try
            ' Pulls combo2_Aktuell back to the selected index if it stands above it.
            If combo2_Aktuell > Combo2.SelectedIndex Then combo2_Aktuell = Combo2.SelectedIndex 'Fehler vermeiden, wenn gleichzeitig combo2SelectedIndex und combo3.Selected Index geändert wird

            z = combo2_Aktuell 'Z aktuell in Abhängigkeit von Combo2.Selectedindex ändern
            ' Each year owns a block of 30 rows in EG. Index 2 gives k = 60, so the rows read
            ' below are 53, 54 and 55.
            k = combo2_Aktuell * 30 'Werte für die Schleifen festlegen, die die gespeicherten Daten aus dem Datenblatt holen

            ' Only balance type 0 copies saved balances into rows 38, 36 and 34. Other types
            ' leave the grid as it is.
            If Combo3.SelectedIndex = "0" Then 'Sicherstellen, dass es sich um den alten BG handelt
                fg1(38, 11) = EG(23 + k - 30, 1)
                fg1(38, 13) = EG(23 + k - 30, 2)
                fg1(38, 15) = EG(23 + k - 30, 3)
                fg1(38, 17) = EG(23 + k - 30, 4)
                fg1(38, 19) = EG(23 + k - 30, 5)
                fg1(38, 21) = EG(23 + k - 30, 6)
                fg1(38, 23) = EG(23 + k - 30, 7)
                fg1(38, 25) = EG(23 + k - 30, 8)
                fg1(38, 27) = EG(23 + k - 30, 9)
                fg1(38, 29) = EG(23 + k - 30, 10)

                'Altes BG Ende
                fg1(36, 11) = EG(24 + k - 30, 1)
                fg1(36, 13) = EG(24 + k - 30, 2)
                fg1(36, 15) = EG(24 + k - 30, 3)
                fg1(36, 17) = EG(24 + k - 30, 4)
                fg1(36, 19) = EG(24 + k - 30, 5)
                fg1(36, 21) = EG(24 + k - 30, 6)
                fg1(36, 23) = EG(24 + k - 30, 7)
                fg1(36, 25) = EG(24 + k - 30, 8)
                fg1(36, 27) = EG(24 + k - 30, 9)
                fg1(36, 29) = EG(24 + k - 30, 10)

                'Neues BG Anfang
                fg1(34, 11) = EG(25 + k - 30, 1)
                fg1(34, 13) = EG(25 + k - 30, 2)
                fg1(34, 15) = EG(25 + k - 30, 3)
                fg1(34, 17) = EG(25 + k - 30, 4)
                fg1(34, 19) = EG(25 + k - 30, 5)
                fg1(34, 21) = EG(25 + k - 30, 6)
                fg1(34, 23) = EG(25 + k - 30, 7)
                fg1(34, 25) = EG(25 + k - 30, 8)
                fg1(34, 27) = EG(25 + k - 30, 9)
                fg1(34, 29) = EG(25 + k - 30, 10)

                'Wenn es sich direkt um das Geschäftsjahr 1999 handelt, erfolgt die Umrechnung mit dem fixen Kurs bereits während die Daten im Visual Basic-Formular in den CRL geschrieben sind => hier keine Umrechnung in €

                If combo2_Aktuell = 3 Then
                    ' For index 3 the values just copied are overwritten by the same EG cells
                    ' divided by the fixed mark rate, so 1955.83 becomes 1000.
                    fg1(38, 11) = EG(23 + k - 30, 1) / 1.95583
                    fg1(38, 13) = EG(23 + k - 30, 2) / 1.95583
                    fg1(38, 15) = EG(23 + k - 30, 3) / 1.95583
                    fg1(38, 17) = EG(23 + k - 30, 4) / 1.95583
                    fg1(38, 19) = EG(23 + k - 30, 5) / 1.95583
                    fg1(38, 21) = EG(23 + k - 30, 6) / 1.95583
                    fg1(38, 23) = EG(23 + k - 30, 7) / 1.95583
                    fg1(38, 25) = EG(23 + k - 30, 8) / 1.95583
                    fg1(38, 27) = EG(23 + k - 30, 9) / 1.95583
                    fg1(38, 29) = EG(23 + k - 30, 10) / 1.95583

                    'Altes BG Ende
                    fg1(36, 11) = EG(24 + k - 30, 1) / 1.95583
                    fg1(36, 13) = EG(24 + k - 30, 2) / 1.95583
                    fg1(36, 15) = EG(24 + k - 30, 3) / 1.95583
                    fg1(36, 17) = EG(24 + k - 30, 4) / 1.95583
                    fg1(36, 19) = EG(24 + k - 30, 5) / 1.95583
                    fg1(36, 21) = EG(24 + k - 30, 6) / 1.95583
                    fg1(36, 23) = EG(24 + k - 30, 7) / 1.95583
                    fg1(36, 25) = EG(24 + k - 30, 8) / 1.95583
                    fg1(36, 27) = EG(24 + k - 30, 9) / 1.95583
                    fg1(36, 29) = EG(24 + k - 30, 10) / 1.95583

                    'Neues BG Anfang
                    fg1(34, 11) = EG(25 + k - 30, 1) / 1.95583
                    fg1(34, 13) = EG(25 + k - 30, 2) / 1.95583
                    fg1(34, 15) = EG(25 + k - 30, 3) / 1.95583
                    fg1(34, 17) = EG(25 + k - 30, 4) / 1.95583
                    fg1(34, 19) = EG(25 + k - 30, 5) / 1.95583
                    fg1(34, 21) = EG(25 + k - 30, 6) / 1.95583
                    fg1(34, 23) = EG(25 + k - 30, 7) / 1.95583
                    fg1(34, 25) = EG(25 + k - 30, 8) / 1.95583
                    fg1(34, 27) = EG(25 + k - 30, 9) / 1.95583
                    fg1(34, 29) = EG(25 + k - 30, 10) / 1.95583

                End If


            End If


        Catch
        End Try

        ' Runs even when the copy above failed, because the empty Catch ends the Try quietly.
        formatierungen()  'für jede Zeile (Datum) in Euro formatieren
        rechnen_MU() 'summe aus Narkasse und Bankguthaben für alle neuen Bundesländer 
    End Sub


    Private Sub combo2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo2.SelectedIndexChanged
        Try
            ' This value is replaced straight away by the For loop below.
            combo2_Aktuell = Combo2.SelectedIndex

            ' The loop reuses combo2_Aktuell as its counter, so the year change runs once for
            ' every index from 0 up to the selection, in order. After the loop the counter
            ' stands one past Combo2.SelectedIndex, so it is set back to the selected year.
            For combo2_Aktuell = 0 To Combo2.SelectedIndex
                combo2_indexwechsel()
            Next
            combo2_Aktuell = Combo2.SelectedIndex
            'Eigenschaften des Formulars und Dateneinträge ändern
            Groupbox_Notizen.Text = "Notizen für " & Combo2.Text 'Groupboxbeschriftung "Notizen für Geschäftsjahr x" erstellen
            fg1.Focus()
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub


    Private Sub combo2_indexwechsel()
        Try
            ' The old year must be saved before the new one is loaded, or its edits are lost.
            ' During opening both steps are skipped.
            If öffnenstart = False Then Daten_AltesJahr_übergeben()    'speichern der alten Jahresdaten und sichern in der Datei Zinsabzug.crl

            formatierungen()

            If öffnenstart = False Then Daten_NeuesJahr_holen()    'öffnen und anzeigen der neuen Jahresdaten

            ' Set only after saving and loading, so both steps still see the previous year.
            combo2_Alt = combo2_Aktuell

            ' Setting Combo3 here can raise combo3_SelectedIndexChanged. With index 1 that
            ' handler copies nothing and only formats and recalculates.
            If combo2_Aktuell = 0 Then '1989 immer Westmark daher durch den BG-Typ gleich an Combo 3 übergeben
                Combo3.SelectedIndex = 1
                Combo3.Enabled = False
            Else
                Combo3.Enabled = True
            End If
            rechnen_MU()
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

#End Region


End Class
