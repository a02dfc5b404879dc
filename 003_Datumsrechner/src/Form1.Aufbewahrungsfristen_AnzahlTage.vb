' Builds a two-column summary grid (fga) from the form's controls for the notice-period and
' date-difference views, and fills a retention table (fg) from a base year. The selection boxes
' show one group box at a time by moving the others off-screen to 10000,10000. The retention table
' is recalculated whenever rb1, rb2 or the year JahrV changes, then passed to fgwandeln once
' Tabellenname is set. The form-level counter i and the name Tabellenname are shared by several
' methods here.
Imports C1.C1Pdf
Imports C1.C1Excel
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills fga with 10 rows and 3 columns; row 0 and column 0 get zero size, so labels appear in
    ''' column 1, values in column 2, and row 1 stays empty.
    ''' </summary>
    Private Sub Tabelle_erstellen()
        Try
            Tabellenname = combo7.Text
            fga.Clear()
            fga.Rows.Count = 10
            fga.Cols.Count = 3

            fga.Rows(0).Height = 0
            fga.Cols(0).Width = 0
            fga.Cols(1).Width = 270
            fga.Cols(2).Width = 270
            fga.Cols(2).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter

            fga(2, 1) = Label27.Text
            fga(2, 2) = Ak_dat.Text
            fga(3, 1) = Label24.Text
            fga(3, 2) = Eintritt_dat.Text
            ' Rows 2 and 3 are fixed, so i starts at 3 and each checked option takes the next row;
            ' with Probezeit and Aushilfskraft checked they use rows 4 and 5, and the two
            ' notice-date rows land in 6 and 7.
            i = 3
            If Probezeit.Checked = True Then
                i = i + 1
                fga(i, 1) = Probezeit.Text
                fga(i, 2) = "Ja"
            End If
            If Aushilfskraft.Checked = True Then
                i = i + 1
                fga(i, 1) = Aushilfskraft.Text
                fga(i, 2) = "Ja"
            End If
            If Kleinunternehmer.Checked = True Then
                i = i + 1
                fga(i, 1) = Kleinunternehmer.Text
                fga(i, 2) = "Ja"
            End If
            If Individuelle_KFrist.Checked = True Then
                i = i + 1
                fga(i, 1) = Individuelle_KFrist.Text
                ' Both the individual and the tariff option show the same Anzahl, combo1 and
                ' Combo2 values.
                fga(i, 2) = Anzahl.Text & " " & combo1.Text & " zum " & Combo2.Text
            End If
            If Tarif_KFrist.Checked = True Then
                i = i + 1
                fga(i, 1) = Tarif_KFrist.Text
                fga(i, 2) = Anzahl.Text & " " & combo1.Text & " zum " & Combo2.Text
            End If
            i = i + 1
            fga(i, 1) = Label23.Text
            fga(i, 2) = Kündigung_FB_Datum.Text & " " & Kündigung_FB_Tag.Text
            i = i + 1
            fga(i, 1) = Label7.Text
            fga(i, 2) = Kündigung_FE_Datum.Text & " " & Kündigung_FE_Tag.Text
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub combo7_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo7.SelectedIndexChanged
        Try
            ' Indices 0 and 1 both show GroupBox9; any other index leaves every box where it is.
            If combo7.SelectedIndex = 0 Or combo7.SelectedIndex = 1 Then
                ' A hidden box is moved far outside the visible area rather than made invisible,
                ' so its controls keep their values.
                GroupBox9.Location = New Point(6, 70)
                Groupbox9a.Location = New Point(10000, 10000)
                GroupBox9b.Location = New Point(10000, 10000)
                GroupBox9c.Location = New Point(10000, 10000)
            ElseIf combo7.SelectedIndex = 2 Then
                GroupBox9.Location = New Point(10000, 10000)
                Groupbox9a.Location = New Point(6, 70)
                GroupBox9b.Location = New Point(10000, 10000)
                GroupBox9c.Location = New Point(10000, 10000)
            ElseIf combo7.SelectedIndex = 3 Then
                GroupBox9.Location = New Point(10000, 10000)
                Groupbox9a.Location = New Point(10000, 10000)
                GroupBox9b.Location = New Point(6, 70)
                GroupBox9c.Location = New Point(10000, 10000)
            ElseIf combo7.SelectedIndex = 4 Then
                GroupBox9.Location = New Point(10000, 10000)
                Groupbox9a.Location = New Point(10000, 10000)
                GroupBox9b.Location = New Point(10000, 10000)
                GroupBox9c.Location = New Point(6, 70)
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub rb1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb1.CheckedChanged
        Aufbewahrungsfrist_berechnen()
    End Sub

    Private Sub rb2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb2.CheckedChanged
        Aufbewahrungsfrist_berechnen()
    End Sub
    ''' <summary>
    ''' Column 1 of fg holds a number of years for each row from 1 down. With rb1 the result is
    ''' JahrV plus those years, so 2015 and 10 years gives 2025. With rb2 it is JahrV minus the
    ''' years minus 1, so records whose last entry was in 2004 can be destroyed in 2015. The loop
    ''' reuses the form-level i.
    ''' </summary>
    Private Sub Aufbewahrungsfrist_berechnen()
        Try
            If rb1.Checked = True Then
                Label26.Visible = True
                Label25.Visible = False
                JahrV.Location = New Point(311, 17)
                fg.Cols(2).Width = 250
                fg(0, 2) = "Aufbewahrung bis einschließlich"
                ' Row 0 is skipped because it holds the column headings written below.
                For i = 1 To fg.Rows.Count - 1
                    fg(i, 2) = JahrV.Value + fg(i, 1)
                Next
            ElseIf rb2.Checked = True Then
                Label26.Visible = False
                Label25.Visible = True
                JahrV.Location = New Point(311, 40)
                fg(0, 2) = "Jahr des letzten Eintrags"
                For i = 1 To fg.Rows.Count - 1
                    fg(i, 2) = JahrV.Value - fg(i, 1) - 1
                Next
            End If
            fga.Rows(0).Height = 25
            ' With no fixed rows or columns, row 0 is an ordinary cell, and the headings
            ' "Unterlage" and "Jahre" are written there as text.
            fg.Rows.Fixed = 0
            fg.Cols.Fixed = 0
            fg(0, 0) = "Unterlage"
            fg(0, 1) = "Jahre"
            If rb1.Checked = True Then
                ' The table name depends on the same radio button that chose the formula above.
                Tabellenname = "Aufbewahrungsfristen -    " & Label26.Text & " : " & JahrV.Text
            Else
                Tabellenname = "Vernichtung von Unterlagen in " & JahrV.Text
            End If
            fgwandeln(fg)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Handles both ValueChanged and TextChanged, so one edit can run it twice. Len of the numeric
    ''' value requires four digits before a year is rejected, so a partly typed year is not flagged.
    ''' Setting the value back to 2015 raises the event again, and that call takes the Else branch
    ''' and recalculates.
    ''' </summary>
    Private Sub JahrV_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JahrV.ValueChanged, JahrV.TextChanged
        If (JahrV.Value < 1993) And (Len(JahrV.Value) >= 4) Then
            JahrV.BackColor = Color.FromArgb(255, 160, 122)
            Dim ausgabe As String
            ausgabe = "Das Programm lässt Datumseingaben nur ab 1993 zu."
            Dim antwort
            antwort = MsgBox(ausgabe, , "Gültigkeit des Rechners")
            JahrV.Value = 2015
        Else
            JahrV.BackColor = Color.Empty
            ' Recalculation only happens once four characters have been typed.
            If Len(JahrV.Text) = 4 Then
                Aufbewahrungsfrist_berechnen()
            End If
        End If
    End Sub

    Private Sub combo12_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo12.SelectedIndexChanged
        Try
            ' Each index shows its own group box; indices 1 to 3 first reset their own date
            ' fields.
            If combo12.SelectedIndex = 0 Then
                GroupBox7.Location = New Point(6, 70)
                GroupBox7a.Location = New Point(10000, 10000)
                GroupBox7b.Location = New Point(10000, 10000)
                GroupBox7d.Location = New Point(10000, 10000)
            ElseIf combo12.SelectedIndex = 1 Then
                StDat.Value = Today()
                EDAt.Value = Today()
                GroupBox7.Location = New Point(10000, 10000)
                GroupBox7a.Location = New Point(6, 70)
                GroupBox7b.Location = New Point(10000, 10000)
                GroupBox7d.Location = New Point(10000, 10000)
            ElseIf combo12.SelectedIndex = 2 Then
                ' Day 0 of the next month is the last day of the current one; in December month 13
                ' rolls into January of the next year, so day 0 gives 31 December.
                StDAtb.Value = DateSerial(Year(Today), Today.Month, 1)
                EDAtb.Value = DateSerial(Year(Today), Today.Month + 1, 0)
                Combo13.SelectedIndex = 0
                GroupBox7.Location = New Point(10000, 10000)
                GroupBox7a.Location = New Point(10000, 10000)
                GroupBox7b.Location = New Point(6, 70)
                GroupBox7d.Location = New Point(10000, 10000)
                ' T1 to T5 are set to 8 and T6 and T7 to 0.
                T1.Value = 8
                T2.Value = 8
                T3.Value = 8
                T4.Value = 8
                T5.Value = 8
                T6.Value = 0
                T7.Value = 0
            ElseIf combo12.SelectedIndex = 3 Then
                Von_dat.Value = DateSerial(Year(Today), Today.Month, 1)
                Bis_dat.Value = DateSerial(Year(Today), Today.Month + 1, 0)
                Combo13.SelectedIndex = 0
                GroupBox7.Location = New Point(10000, 10000)
                GroupBox7a.Location = New Point(10000, 10000)
                GroupBox7b.Location = New Point(10000, 10000)
                GroupBox7d.Location = New Point(6, 70)
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            'in der Datumlaufliste muss immer das kleine Datum vorne stehen
            If StDat.Value > EDAt.Value Then
                Dim Hilfsdatum As Date
                Hilfsdatum = StDat.Value
                StDat.Value = EDAt.Value
                EDAt.Value = Hilfsdatum
            End If

            Dim a
            a = DateDiff("d", StDat.Value, EDAt.Value)
            If a < 0 Then
                a = -a
            End If
            GesamttageB.Text = a

            'Jahre berechnen
            Dim zu As Integer, Datum As Date
            ' DateDiff with "yyyy" counts calendar-year boundaries, not full years: from
            ' 31.12.2020 to 01.01.2021 it gives 1. Adding that year back gives 31.12.2021, which
            ' is after the end date, so zu drops to 0.
            zu = DateDiff("yyyy", StDat.Value, EDAt.Value)
            Datum = DateAdd("yyyy", zu, StDat.Value)
            If Datum > EDAt.Value Then
                zu = zu - 1
            End If
            JahreB.Text = zu
            Dim Datum1 As Date
            ' Datum1 is the start date moved forward by the full years, and the months are counted
            ' from there.
            Datum1 = DateAdd("yyyy", zu, StDat.Value)

            'Monate berechnen
            Dim zu1 As Integer, Datum2 As Date
            ' Months use the same correction: from 31.01.2021 to 01.02.2021 DateDiff gives 1.
            ' DateAdd gives 28.02.2021, which is after the end date, so zu1 becomes 0 and one day
            ' remains.
            zu1 = DateDiff("m", Datum1, EDAt.Value)
            Datum2 = DateAdd("m", zu1, Datum1)
            If Datum2 > EDAt.Value Then
                zu1 = zu1 - 1
            End If
            MonateB.Text = zu1
            Datum1 = DateAdd("m", zu1, Datum1)
            'Tage berechnen
            TageB.Text = DateDiff("d", Datum1, EDAt.Value)


            Tabellenname = combo12.Text
            fga.Clear()
            ' Same layout as Tabelle_erstellen, but with eight rows; rows 2 to 7 hold the two
            ' dates, the total days, and the years, months and days.
            fga.Rows.Count = 8
            fga.Cols.Count = 3
            fga.Rows(0).Height = 0
            fga.Cols(0).Width = 0
            fga.Cols(1).Width = 270
            fga.Cols(2).Width = 270
            fga.Cols(2).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter


            fga(2, 1) = Label40.Text
            fga(2, 2) = StDat.Text
            fga(3, 1) = Label36.Text
            fga(3, 2) = EDAt.Text
            fga(4, 1) = Label32.Text
            fga(4, 2) = GesamttageB.Text & " :"
            fga(5, 1) = Label34.Text
            fga(5, 2) = JahreB.Text
            fga(6, 1) = Label35.Text
            fga(6, 2) = MonateB.Text
            fga(7, 1) = Label37.Text
            fga(7, 2) = TageB.Text
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

End Class
