' Computes working days and hours from weekdays and holiday data, keeps the export controls and
' menu entries in step with the selected tab, and exports the holiday grid as a PDF.
' FeiTagKalender loads the holidays for the year in JahrK into Ffg and FFFG. The counting routines
' pass FFFG to sub_Kalenderoperationen.FeiTagFrist and treat a returned flag of 1 as a holiday, so
' their results depend on what FeiTagKalender last loaded into FFFG. ein_ausblenden and the Combo4
' handler rebuild the year calendar and refresh the yearly working-day count in Label4. The range
' routines take hours per weekday in T1..T7 (Monday to Sunday) and return their results through
' ByRef parameters.
Imports System.Object
Imports System.Math
Imports C1.Win.C1FlexGrid
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports C1.Win.C1Input
Imports Microsoft.VisualBasic
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the plain export buttons only on tab 1 and the R variants on every tab except 1 and 5;
    ''' tab 5 hides both sets. On tab 1 it also rebuilds the year calendar and the yearly
    ''' working-day count before setting the menus.
    ''' </summary>
    Public Sub ein_ausblenden()

        Try
            If TabA.SelectedIndex = 1 Then
                PDF_Export.Visible = True
                ToolStripExcel.Visible = True
                p.Visible = True
                pdf_Export_R.Visible = False
                Excelexport_R.Visible = False
                Drucken_R.Visible = False
                Jahreskalender()
                Arbeitstage(ArbTage)
                Label4.Text = "Arbeitstage: " & ArbTage


                ' Combo5 chooses the extra list. Index 2 enables the tax-date button and menu
                ' entries and disables the special-anniversary entries. Index 1 does the reverse,
                ' and index 0 disables both. The calendar and holiday entries stay enabled in
                ' every case.
                If Combo5.SelectedIndex = 2 Then
                    ToolTip1.SetToolTip(Me.fgE, To3)
                    If TabA.SelectedIndex = 1 Then Steuertermine.Enabled = True
                    If TabA.SelectedIndex = 1 Then JahreskalenderToolStripMenuItem.Enabled = True
                    If TabA.SelectedIndex = 1 Then FeiertageToolStripMenuItem.Enabled = True
                    If TabA.SelectedIndex = 1 Then SteuertermineToolStripMenuItem.Enabled = True
                    If TabA.SelectedIndex = 1 Then SpezielleJahrestageToolStripMenuItem.Enabled = False
                    If TabA.SelectedIndex = 1 Then JahreskalenderToolStripMenuItem1.Enabled = True
                    If TabA.SelectedIndex = 1 Then FeiertageToolStripMenuItem1.Enabled = True
                    If TabA.SelectedIndex = 1 Then TermineSteuernUndSozialversicherungToolStripMenuItem.Enabled = True
                    If TabA.SelectedIndex = 1 Then SpezielleJahrestageToolStripMenuItem1.Enabled = False
                    If TabA.SelectedIndex = 1 Then JahreskalenderToolStripMenuItem2.Enabled = True
                    If TabA.SelectedIndex = 1 Then FeiertageToolStripMenuItem2.Enabled = True
                    If TabA.SelectedIndex = 1 Then TermineSteuernUndSozialabgabenToolStripMenuItem.Enabled = True
                    If TabA.SelectedIndex = 1 Then SpezielleJahrestageToolStripMenuItem2.Enabled = False
                ElseIf Combo5.SelectedIndex = 1 Then
                    ToolTip1.SetToolTip(Me.fgE, "")
                    If TabA.SelectedIndex = 1 Then Steuertermine.Enabled = False
                    If TabA.SelectedIndex = 1 Then JahreskalenderToolStripMenuItem.Enabled = True
                    If TabA.SelectedIndex = 1 Then FeiertageToolStripMenuItem.Enabled = True
                    If TabA.SelectedIndex = 1 Then SteuertermineToolStripMenuItem.Enabled = False
                    If TabA.SelectedIndex = 1 Then SpezielleJahrestageToolStripMenuItem.Enabled = True
                    If TabA.SelectedIndex = 1 Then JahreskalenderToolStripMenuItem1.Enabled = True
                    If TabA.SelectedIndex = 1 Then FeiertageToolStripMenuItem1.Enabled = True
                    If TabA.SelectedIndex = 1 Then TermineSteuernUndSozialversicherungToolStripMenuItem.Enabled = False
                    If TabA.SelectedIndex = 1 Then SpezielleJahrestageToolStripMenuItem1.Enabled = True
                    If TabA.SelectedIndex = 1 Then JahreskalenderToolStripMenuItem2.Enabled = True
                    If TabA.SelectedIndex = 1 Then FeiertageToolStripMenuItem2.Enabled = True
                    If TabA.SelectedIndex = 1 Then TermineSteuernUndSozialabgabenToolStripMenuItem.Enabled = False
                    If TabA.SelectedIndex = 1 Then SpezielleJahrestageToolStripMenuItem2.Enabled = True
                ElseIf Combo5.SelectedIndex = 0 Then
                    If TabA.SelectedIndex = 1 Then Steuertermine.Enabled = False
                    If TabA.SelectedIndex = 1 Then JahreskalenderToolStripMenuItem.Enabled = True
                    If TabA.SelectedIndex = 1 Then FeiertageToolStripMenuItem.Enabled = True
                    If TabA.SelectedIndex = 1 Then SteuertermineToolStripMenuItem.Enabled = False
                    If TabA.SelectedIndex = 1 Then SpezielleJahrestageToolStripMenuItem.Enabled = False
                    If TabA.SelectedIndex = 1 Then JahreskalenderToolStripMenuItem1.Enabled = True
                    If TabA.SelectedIndex = 1 Then FeiertageToolStripMenuItem1.Enabled = True
                    If TabA.SelectedIndex = 1 Then TermineSteuernUndSozialversicherungToolStripMenuItem.Enabled = False
                    If TabA.SelectedIndex = 1 Then SpezielleJahrestageToolStripMenuItem1.Enabled = False
                    If TabA.SelectedIndex = 1 Then JahreskalenderToolStripMenuItem2.Enabled = True
                    If TabA.SelectedIndex = 1 Then FeiertageToolStripMenuItem2.Enabled = True
                    If TabA.SelectedIndex = 1 Then TermineSteuernUndSozialabgabenToolStripMenuItem.Enabled = False
                    If TabA.SelectedIndex = 1 Then SpezielleJahrestageToolStripMenuItem2.Enabled = False
                End If

            End If


            ' Tab 1 set its controls above, so this block handles only the other tabs.
            If Not TabA.SelectedIndex = 1 And Not TabA.SelectedIndex = 5 Then
                PDF_Export.Visible = False
                ToolStripExcel.Visible = False
                p.Visible = False
                pdf_Export_R.Visible = True
                Excelexport_R.Visible = True
                Drucken_R.Visible = True
            ElseIf TabA.SelectedIndex = 5 Then
                PDF_Export.Visible = False
                ToolStripExcel.Visible = False
                p.Visible = False
                pdf_Export_R.Visible = False
                Excelexport_R.Visible = False
                Drucken_R.Visible = False
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Counts the year's Monday-to-Friday days that FeiTagFrist does not flag with 1. It returns
    ''' the total through the ByRef parameter and writes each month's count into column 38 of grid,
    ''' in the row matching the month number.
    ''' </summary>
    Public Sub Arbeitstage(ByRef Arbeitstage As Integer)
        Try
            Dim D1 As String, D2 As String, D3 As String, D4 As Integer, MM, alterMonat, neuerMonat As Integer, n, tage, Ffrist As Object
            Dim vorJahr$

            alterMonat = 0
            ' A year text shorter than four characters is replaced by the current year.
            If Len(JahrK.Text) < 4 Then JahrK.Text = Format(Year(Today))
            n = JahrK.Text
            vorJahr = Trim("01.01" & Str(JahrK.Text))
            ' D1 starts on the last day of the previous year because the loop advances the date
            ' before using it.
            vorJahr = DateAdd("d", -1, vorJahr)
            D3 = Trim("31.12." & Trim(JahrK.Text))
            D1 = vorJahr
            D2 = DateAdd("d", 1, vorJahr)
            Arbeitstage = 0
            tage = 0

            MM = Month(D2)
            neuerMonat = Month(D3)

            Do
                D1 = DateAdd("d", 1, D1)
                neuerMonat = Month(D1)
                ' A month's count is stored when the next month begins. On the 1st of month 2,
                ' neuerMonat 2 > alterMonat 1, so January's count goes to grid(1, 38). When the
                ' month drops from 12 to 1 at the year change, the Else branch stores December in
                ' grid(12, 38).
                If neuerMonat <> alterMonat Then
                    If alterMonat <> 0 Then
                        If neuerMonat > alterMonat Then
                            grid(neuerMonat - 1, 38) = tage
                        Else
                            grid(alterMonat, 38) = tage
                        End If
                    End If
                    tage = 0
                    alterMonat = neuerMonat
                    ' The end test runs only at a month change. The first change after 31 December
                    ' is 1 January of the next year, which exits here before it is counted, so the
                    ' last counted day is 31 December.
                    If CDate(D1) >= CDate(D3) Then Exit Do
                End If
                ' With Sunday as the first day, Weekday returns 1 for Sunday and 7 for Saturday,
                ' and the test below excludes both.
                Ffrist = Weekday(D1, FirstDayOfWeek.Sunday)
                sub_Kalenderoperationen.FeiTagFrist(n, D1, FFFG, D4)
                If Ffrist <> 1 And Ffrist <> 7 And Not D4 = 1 Then
                    Arbeitstage = Arbeitstage + 1
                    tage = tage + 1
                End If
            Loop
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Walks from BegDat to Enddat inclusive, one day at a time; a weekday with 0 hours is not
    ''' worked. It returns worked non-holiday days and their hours, all days, all holidays, holidays
    ''' on worked weekdays (F1_Tage, F1_Std) and holidays on non-worked weekdays (F2_Tage). Enddat
    ''' must not precede BegDat, because the loop stops only when the date equals Enddat.
    ''' </summary>
    Public Sub Arbeitstage_Zeitraum(ByVal BegDat As Date, ByVal Enddat As Date, ByVal T1 As Byte, ByVal T2 As Byte, ByVal T3 As Byte, ByVal T4 As Byte, ByVal T5 As Byte, ByVal T6 As Byte, ByVal T7 As Byte, ByRef Arbeitstage As Integer, ByRef Arbeitsstunden As Double, ByRef Gesamttage As Integer, ByRef Feiertage_Gesamt As Integer, ByRef F1_Tage As Integer, ByRef F2_Tage As Integer, ByRef F1_Std As Integer)
        Try
            Dim BTT(7) As Byte
            Dim D1 As String, F As Integer
            Dim n
            ' BTT is indexed by Weekday's Sunday-based number, so Sunday (1) takes T7 and Monday
            ' (2) takes T1.
            BTT(1) = T7
            BTT(2) = T1
            BTT(3) = T2
            BTT(4) = T3
            BTT(5) = T4
            BTT(6) = T5
            BTT(7) = T6
            D1 = DateAdd("d", -1, BegDat)
            ' The holiday year is read once from BegDat and used for every day of the range.
            n = Year(BegDat)
            Arbeitstage = 0
            Arbeitsstunden = 0
            Gesamttage = 0
            Feiertage_Gesamt = 0
            F1_Tage = 0
            F2_Tage = 0
            F1_Std = 0
            Do
                Gesamttage = Gesamttage + 1
                D1 = DateAdd("d", 1, D1)
                Dim Ffrist = Weekday(D1, FirstDayOfWeek.Sunday)
                sub_Kalenderoperationen.FeiTagFrist(n, D1, FFFG, F)
                If Not F = 1 And Not BTT(Ffrist) = 0 Then
                    Arbeitstage = Arbeitstage + 1
                    Arbeitsstunden = Arbeitsstunden + BTT(Ffrist)
                End If
                ' With 8 hours Monday to Friday and 0 at weekends, a holiday on a Monday adds 1 to
                ' F1_Tage and 8 to F1_Std, and a holiday on a Sunday adds 1 to F2_Tage. Neither
                ' counts as a working day.
                If F = 1 Then
                    Feiertage_Gesamt = Feiertage_Gesamt + 1
                    If BTT(Ffrist) > 0 Then
                        F1_Tage = F1_Tage + 1
                        F1_Std = F1_Std + BTT(Ffrist)
                    Else
                        F2_Tage = F2_Tage + 1
                    End If
                End If
            Loop Until D1 = Enddat
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Works on the calendar month of BegDat. Profiltage and Profilstunden count every weekday with
    ''' hours across the whole month, holidays included. Zähltage and Zählstunden count the same
    ''' only for days inside BegDat..Enddat that no fgstilg row covers, plus covered days that
    ''' FeiTagFrist flags as a holiday.
    ''' </summary>
    Public Sub Arbeitsprofil_Tage_Zeitraum(ByVal BegDat As Date, ByVal Enddat As Date, ByVal fgstilg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal T1 As Byte, ByVal T2 As Byte, ByVal T3 As Byte, ByVal T4 As Byte, ByVal T5 As Byte, ByVal T6 As Byte, ByVal T7 As Byte, ByRef Profiltage As Integer, ByRef Profilstunden As Integer, ByRef Zähltage As Integer, ByRef Zählstunden As Integer)
        Try
            Dim BTT(7) As Byte
            Dim D1 As Date, F As Integer
            BTT(1) = T7
            BTT(2) = T1
            BTT(3) = T2
            BTT(4) = T3
            BTT(5) = T4
            BTT(6) = T5
            BTT(7) = T6

            ' Tage is indexed by day of month (1..31); element 0 stays unused.
            Dim Tage(31) As Boolean
            Dim D_Beg As Date, D_Ende As Date
            D_Beg = DateSerial(Year(BegDat), Month(BegDat), 1)
            ' Day 0 of the following month is the last day of BegDat's month; for example, day 0
            ' of month 3 is the last day of February.
            D_Ende = DateSerial(Year(BegDat), Month(BegDat) + 1, 0)

            ' Reads rows from 1 onward, taking column 1 as the start and column 2 as the end, and
            ' skips any row with a non-date in either column. Only days that fall in BegDat's
            ' month are marked. Column 2 must not precede column 1, because the inner loop stops
            ' only on equality.
            For i = 1 To fgstilg.Rows.Count - 1
                If IsDate(fgstilg.Item(i, 1)) = True And IsDate(fgstilg.Item(i, 2)) = True Then
                    D1 = DateAdd("d", -1, fgstilg.Item(i, 1))
                    Do
                        D1 = DateAdd("d", 1, D1)
                        If Month(D1) = BegDat.Month And Year(D1) = BegDat.Year Then
                            Tage(D1.Day) = True
                        End If
                    Loop Until D1 = CDate(fgstilg.Item(i, 2))
                End If
            Next
            Profiltage = 0
            Profilstunden = 0
            Zähltage = 0
            Zählstunden = 0
            D1 = DateAdd("d", -1, D_Beg)
            Do
                D1 = DateAdd("d", 1, D1)
                Dim Ffrist = Weekday(D1, FirstDayOfWeek.Sunday)
                If BTT(Ffrist) > 0 Then
                    Profiltage = Profiltage + 1
                    Profilstunden = Profilstunden + BTT(Ffrist)
                End If
                ' With 8 hours on Mondays, an uncovered Monday adds 1 day and 8 hours. A covered
                ' Monday adds nothing unless FeiTagFrist returns 1 for it. Weekdays with 0 hours
                ' never count.
                If D1 >= BegDat And D1 <= Enddat Then
                    If BTT(Ffrist) > 0 Then
                        If Tage(D1.Day) = False Then
                            Zähltage = Zähltage + 1
                            Zählstunden = Zählstunden + BTT(Ffrist)
                        Else
                            sub_Kalenderoperationen.FeiTagFrist(Year(D1), D1, FFFG, F)
                            If F = 1 Then
                                Zähltage = Zähltage + 1
                                Zählstunden = Zählstunden + BTT(Ffrist)
                            End If
                        End If
                    End If
                End If

            Loop Until D1 = D_Ende

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Kürzungstage starts at 0 and returns the count. Weekday hours and holidays play no part;
    ''' only coverage by fgstilg rows matters.
    ''' </summary>
    Public Sub Dreizigstel_Kürzungstage(ByVal BegDat As Date, ByVal Enddat As Date, ByVal fgstilg As C1.Win.C1FlexGrid.C1FlexGrid, ByRef Kürzungstage As Int16)
        Try
            Dim D1 As Date
            Dim Tage(31) As Boolean
            Kürzungstage = 0
            Dim D_Beg As Date, D_Ende As Date
            D_Beg = DateSerial(Year(BegDat), Month(BegDat), 1)
            D_Ende = DateSerial(Year(BegDat), Month(BegDat) + 1, 0)
            ' Each day a row covers counts once if it lies in BegDat's month and inside
            ' BegDat..Enddat, so a day shared by overlapping rows is counted only once. Column 2 must not
            ' precede column 1.
            For i = 1 To fgstilg.Rows.Count - 1
                If IsDate(fgstilg.Item(i, 1)) = True And IsDate(fgstilg.Item(i, 2)) = True Then
                    ' Starts one day early because the loop advances the date before testing it.
                    D1 = DateAdd("d", -1, fgstilg.Item(i, 1))
                    Do
                        D1 = DateAdd("d", 1, D1)
                        If Month(D1) = BegDat.Month And Year(D1) = BegDat.Year And D1 >= BegDat And D1 <= Enddat AndAlso Not Tage(D1.Day) Then
                            Tage(D1.Day) = True
                            Kürzungstage = Kürzungstage + 1
                        End If
                    Loop Until D1 = CDate(fgstilg.Item(i, 2))
                End If
            Next

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing until gestartet is set. It fills Ffg and FFFG with the holidays of the year in
    ''' JahrK for the Combo4 selection. It then loads fgE by Combo5: empty for index 0, Extratage
    ''' for index 1, and Extratage plus USTVAFristen for index 2.
    ''' </summary>
    Public Sub FeiTagKalender()
        Try
            Dim JahrA As Integer
            If gestartet Then
                If Len(JahrK.Text) < 4 Then JahrK.Text = Format(Year(Today))
                JahrA = JahrK.Text
                sub_Kalenderoperationen.Feiertage(JahrA, Ffg, 1, Combo4.SelectedIndex, 0)
                sub_Kalenderoperationen.Feiertage(JahrK.Text, FFFG, 1, Combo4.SelectedIndex, 0)
                If Not Combo5.SelectedIndex = 0 Then
                    sub_Kalenderoperationen.Extratage(JahrK.Text, fgE, 1, Combo4.SelectedIndex)
                Else
                    fgE.Rows.Count = 0
                End If
                ' Index 2 shows five columns with both date headers. Index 1 hides columns 4 and 5
                ' with width 0 and clears the headers of columns 2 and 4, which index 2 may have
                ' set earlier on the same grid.
                If Combo5.SelectedIndex = 2 Then
                    sub_Kalenderoperationen.USTVAFristen(JahrK.Text, fgE, 0)
                    fgE.Select(0, 0, 0, 0)
                    With fgE
                        .Cols(1).Width = 190
                        .Cols(2).Width = 120
                        .Cols(3).Width = 30
                        .Cols(4).Width = 170
                        .Cols(5).Width = 30
                        .Width = 565
                    End With
                    fgE(0, 2) = "Meldedatum/Fälligkeit"
                    fgE(0, 4) = "Zahlungsdatum/Ende Schonfrist"
                ElseIf Combo5.SelectedIndex = 1 Then
                    fgE.Select(0, 0, 0, 0)
                    With fgE
                        .Cols(1).Width = 180
                        .Cols(2).Width = 90
                        .Cols(3).Width = 50
                        .Cols(4).Width = 0
                        .Cols(5).Width = 0
                        .Width = 345
                    End With
                    fgE(0, 2) = ""
                    fgE(0, 4) = ""
                End If
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the four ZMatrix cells (1..2, 1..2); the Combo4 handler runs this before rebuilding
    ''' the calendar.
    ''' </summary>
    Private Sub ZMatrix_löschen()
        ZMatrix(1, 1) = ""
        ZMatrix(2, 1) = ""
        ZMatrix(1, 2) = ""
        ZMatrix(2, 2) = ""
    End Sub

    ''' <summary>
    ''' A new Combo4 selection clears ZMatrix, rebuilds the year calendar and recounts the working
    ''' days shown in Label4.
    ''' </summary>
    Private Sub Combo4_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Combo4.SelectedIndexChanged 'Bundesland

        ZMatrix_löschen()
        Jahreskalender()
        Arbeitstage(ArbTage)
        Label4.Text = "Arbeitstage: " & ArbTage
    End Sub

    ''' <summary>
    ''' Exports Ffg as a PDF. It asks ÜbSchrift for an optional extra headline, builds a three-line
    ''' header, sets UserData markers on rows and columns, and hands the grid to FlexPdfCreator. Row
    ''' and column 0 are fixed only for the export and are set back to non-fixed afterwards.
    ''' </summary>
    Private Sub FeiertageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FeiertageToolStripMenuItem.Click
        Try
            Dim C As Integer
            Dim M As String
            M = Format(Date.Now, "d")
            Ffg.Rows.Fixed = 1
            Ffg.Cols.Fixed = 1
            Module1.Fußzeile = Module1.Fußtext
            Ffg.Select(0, 0, 0, 0)
            Kopfzeile = ""
            Module1.Extra_Headline = ""
            ÜbSchrift.ShowDialog()
            If ÜbSchrift.Plus_Headline.Text <> "" Then
                Module1.Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If
            ' Lines are separated by Chr(10): the extra headline (possibly empty), Modulname, then
            ' "Feiertage " followed by the Combo4 text.
            Kopfzeile = Extra_Headline & Chr(10) & Modulname & Chr(10) & "Feiertage " & Combo4.Text
            Me.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            Dim j As Integer, L As Integer
            L = 40
            C = Ffg.Cols.Count
            ' With L = 40, rows 40, 80 and 120 get "*" in UserData and every other row gets
            ' Nothing.
            For j = Ffg.Rows.Fixed To Ffg.Rows.Count - 1
                Ffg.Rows(j).UserData = IIf(j Mod L = 0, "*", Nothing)
            Next
            ' L always stays below C, the column count, so L Mod C is never 0 and every non-fixed
            ' column's UserData becomes Nothing.
            For L = Ffg.Cols.Fixed To Ffg.Cols.Count - 1
                Ffg.Cols(L).UserData = IIf(L Mod C = 0, "*", Nothing)
            Next

            With New FlexPdfCreator(Ffg, Kopfzeile, Fußzeile, False)
                .Save(0)
            End With

            Me.Cursor = Cursors.Default
            Ffg.Rows.Fixed = 0
            Ffg.Cols.Fixed = 0
        Catch ex As Exception
            ' Resets the cursor on failure, since the normal reset above is skipped.
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
End Class
