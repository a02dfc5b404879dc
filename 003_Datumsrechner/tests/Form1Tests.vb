Imports System.IO
Imports C1.Win.C1FlexGrid
Imports Datumsrechner

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test drives Form1 through its controls and button clicks, then compares the shown texts,
''' grid cells and recorded messages with values worked out by hand. With parallel runs switched off
''' for the assembly, the tests run one after another and may share the folder below and the
''' Kopfzeile of Module1.
''' </summary>
Public Class Form1Tests

    ''' <summary>
    ''' Every path the tests build with Path.Combine, such as the settings file EinstellungenB and
    ''' the export files Datumsrechner_ALLEVIO.pdf and .xls, starts from this value.
    ''' </summary>
    Private Shared ReadOnly AppData As String = Ui.AppData("Datumsrechner_ALLEVIO")
    ''' <summary>
    ''' Must match the first start-up message character for character, because the first test
    ''' compares the whole message list, in order, against it.
    ''' </summary>
    Private Const Expiry As String = "Die Programmversion ist ungültig. Prüfen Sie, ob ein Update existiert"

    ''' <summary>
    ''' The program's Form1 behind its start-up (the expiry message answered Yes). Its first run
    ''' copies the table and the icon from its own folder, which under the test host is the host's,
    ''' so they are placed where that copy would put them.
    ''' </summary>
    Private Shared Function Start() As Form1
        Ui.Seed(AppData, False, "Aufbewahrungsfristen.xls", "Prideno2.ico")
        Dim f = Ui.Fresh(Of Form1)()
        Ui.Reset()
        Return f
    End Function

    ''' <summary>
    ''' The lambda handed to Ui.WhenShown fills Plus_Headline and then picks the button. Cancel runs
    ''' the dialog's handler, which clears the text and returns Cancel. OK keeps the text for the
    ''' caller, which reads it as the extra headline.
    ''' </summary>
    Private Shared Sub Headline(text As String)
        Ui.WhenShown(Of ÜbSchrift)(Sub(d)
                                       d.Plus_Headline.Text = text
                                       If text = "" Then d.Cancel_Button.PerformClick() Else d.OK_Button.PerformClick()
                                   End Sub)
    End Sub

    ''' <summary>
    ''' Returns the first row, counted from row 0, whose cell in column col, converted with CStr,
    ''' starts with the given text. Rows are looked up by label, not by a fixed index. First throws
    ''' when no row matches, which fails the test.
    ''' </summary>
    Private Shared Function Row(g As C1FlexGrid, col As Integer, startsWith As String) As Integer
        Return Enumerable.Range(0, g.Rows.Count).First(Function(r) CStr(g(r, col)).StartsWith(startsWith))
    End Function

    ''' <summary>
    ''' The form returned by Start is dropped, and a second Form1 is created and shown, so the
    ''' assertions look at the start-up of that form. The expected list is the expiry text followed
    ''' by exactly one error message.
    ''' </summary>
    <Fact>
    Public Sub Start_shows_the_expiry_message_and_goes_on_in_trial()
        Ui.Run(Sub()
                   Start()
                   Dim f As New Form1()
                   f.Show()
                   Ui.Pump()
                   ' Yes tries to open the update page; Mono hands no URL to the desktop (README)
                   Assert.Equal({Expiry, "Fehler: Cannot find the specified file"}, Ui.Messages.ToArray())
                   Assert.Equal("Fristenrechner - Version 1.0 - syvibex-soft.example", f.Text)
                   Assert.Equal("Unterlage", f.fg(0, 0))
                   ' The form is closed and disposed here, so it does not outlive the test.
                   f.Close()
                   f.Dispose()
               End Sub)
    End Sub

    ''' <summary>
    ''' Informal service: 4 + 3 gives the 7th. One month on is Sunday 07.04., which moves to Monday
    ''' 08.04.
    ''' </summary>
    <Fact>
    Public Sub Appeal_deadline_counts_three_days_then_a_month_past_the_weekend()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.TabA.SelectedIndex = 0
                   f.combo7.SelectedIndex = 0
                   f.combo8.SelectedIndex = 0
                   f.combo9.SelectedIndex = 2
                   f.ZustDat.Value = #3/4/2024#
                   f.Button3.PerformClick()
                   ' § 122 (2) AO (until 2024): known on the 3rd day; § 355 AO one month, § 108 (3) AO
                   Assert.Equal("07.03.2024", f.FB_Datum.Text)
                   Assert.Equal("08.04.2024", f.FE_Datum.Text)
                   Assert.Equal("Montag", f.FE_Tag.Text)
                   ' formal service: the day of service starts the month
                   f.combo8.SelectedIndex = 1
                   f.Button3.PerformClick()
                   ' Formal service counts the month from the 4th itself. The 04.04. is a
                   ' Thursday, so it is not moved.
                   Assert.Equal("04.04.2024", f.FE_Datum.Text)
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    ''' <summary>
    ''' An impossible date is refused when the box is left, and the focus stays in it. The
    ''' calculation after the correction therefore sees only the valid date.
    ''' </summary>
    <Fact>
    Public Sub Appeal_deadline_date_box_keeps_the_focus_until_its_date_is_valid()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.TabA.SelectedIndex = 0
                   f.combo7.SelectedIndex = 0
                   ' The box is emptied first, so the typed text is the whole entry.
                   f.ZustDat.Value = Nothing
                   Ui.Type(f.ZustDat, "31.02.2024")
                   Ui.Press(f.ZustDat, Keys.Tab)
                   Assert.Equal({"31.02.2024 ist kein gültiges Datum."}, Ui.Messages.ToArray())
                   Assert.True(f.ZustDat.Focused)
                   ' the date, selected, is typed anew
                   Ui.Type(f.ZustDat, "04.03.2024")
                   Ui.Press(f.ZustDat, Keys.Tab)
                   Assert.False(f.ZustDat.Focused)
                   f.Button3.PerformClick()
                   Assert.Equal("08.04.2024", f.FE_Datum.Text)
                   ' Single confirms that the refusal stays the only message, so the corrected
                   ' entry and the calculation raise none.
                   Assert.Single(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Maternity_protection_and_parental_leave()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.TabA.SelectedIndex = 0
                   f.combo7.SelectedIndex = 2
                   f.CheckBox1.Checked = False
                   f.CheckBox2.Checked = False
                   ' The birth comes five days before the expected day, 10.06. against 15.06.
                   f.GebDat1.Value = #6/15/2024#
                   f.GebDat2.Value = #6/10/2024#
                   f.Button4.PerformClick()
                   ' § 3 MuSchG: 6 weeks before the expected day, 8 weeks after the birth plus the 5 days lost
                   Assert.Equal("04.05.2024", f.FB_Datuma.Text)
                   Assert.Equal("10.08.2024", f.FE_Datuma.Text)
                   Assert.Equal("11.08.2024", f.FBE_Datuma.Text)
                   ' § 15 (2) BEEG: up to the end of the day before the 3rd birthday
                   Assert.Equal("09.06.2027", f.FEE_Datuma.Text)
                   Assert.Equal("Mittwoch", f.FEE_Taga.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Notice_period_after_nine_years_is_three_months_to_the_month_end()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.TabA.SelectedIndex = 0
                   f.combo7.SelectedIndex = 3
                   f.Probezeit.Checked = False : f.Aushilfskraft.Checked = False : f.Kleinunternehmer.Checked = False
                   f.Individuelle_KFrist.Checked = False : f.Tarif_KFrist.Checked = False
                   ' Entry in January 2015 and notice on 10.03.2024 give more than nine years of
                   ' service, with every special checkbox cleared.
                   f.Eintritt_dat.Value = #1/1/2015#
                   f.Ak_dat.Value = #3/10/2024#
                   f.Button5.PerformClick()
                   ' § 622 (2) Nr. 3 BGB: 3 months to the end of a month; notice must arrive by 31.03.
                   Assert.Equal("30.06.2024", f.Kündigung_FE_Datum.Text)
                   Assert.Equal("31.03.2024", f.Kündigung_FB_Datum.Text)
                   Assert.Contains("3 Monate zum Ende eines Kalendermonats", f.TX.Text)
                   ' probation: two weeks from the day of notice (§ 622 (3) BGB)
                   f.Eintritt_dat.Value = #1/1/2024#
                   f.Probezeit.Checked = True
                   f.Button5.PerformClick()
                   Assert.Equal("24.03.2024", f.Kündigung_FE_Datum.Text)
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Notice_in_a_small_business_under_four_weeks_falls_back_to_the_statutory_date()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.TabA.SelectedIndex = 0
                   f.combo7.SelectedIndex = 3
                   f.Probezeit.Checked = False : f.Aushilfskraft.Checked = False : f.Tarif_KFrist.Checked = False
                   f.Kleinunternehmer.Checked = True : f.Individuelle_KFrist.Checked = True
                   f.Anzahl.Value = 1 : f.combo1.SelectedIndex = 1 : f.Combo2.SelectedIndex = 0
                   f.Eintritt_dat.Value = #1/1/2024#
                   f.Ak_dat.Value = #3/20/2024#
                   f.Button5.PerformClick()
                   ' § 622 (5) Nr. 2 BGB: one week is under four, so § 622 (1): 20.03. + 4 weeks = 17.04., to the month end
                   Assert.Equal("30.04.2024", f.Kündigung_FE_Datum.Text)
                   ' The latest arrival date is the end date less four weeks: 30.04. − 28 days =
                   ' 02.04.
                   Assert.Equal("02.04.2024", f.Kündigung_FB_Datum.Text)
                   ' to the quarter's end: 10.03. + 4 weeks = 07.04., so 15.04.
                   f.Combo2.SelectedIndex = 2
                   f.Ak_dat.Value = #3/10/2024#
                   f.Button5.PerformClick()
                   Assert.Equal("15.04.2024", f.Kündigung_FE_Datum.Text)
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Bgb_deadline_asks_about_the_local_holiday_and_moves_past_it()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.TabA.SelectedIndex = 0
                   ' an appeal for Berlin loads Berlin's holidays of 2024 first
                   f.combo8.SelectedIndex = 0
                   ' Setting combo9 to 0 and then to 2 makes index 2 a real change, so its handler
                   ' runs even if the box already stood at 2.
                   f.combo9.SelectedIndex = 0 : f.combo9.SelectedIndex = 2
                   f.ZustDat.Value = #3/4/2024#
                   f.Button3.PerformClick()
                   ' combo7 index 4 selects the general deadline part. Button8_Click runs
                   ' Fristen_BGB_berechnen on it before it fills fga.
                   f.combo7.SelectedIndex = 4
                   f.rba.Checked = True
                   f.rbc.Checked = True
                   f.combo16.SelectedIndex = 1
                   f.Frist_Beginn.Value = #7/15/2024#
                   ' Only MonateW1 is nonzero, so Button8_Click writes one duration row, row 6,
                   ' then the start in row 7 and the end in row 8. It ends at i = 8 with nine rows
                   ' in fga.
                   f.TagW1.Value = 0 : f.WochenW1.Value = 0 : f.MonateW1.Value = 1 : f.JahreW1.Value = 0
                   ' The answer is queued before the click, because the holiday question comes up
                   ' while the click runs.
                   Ui.Answers.Enqueue(DialogResult.Yes)
                   f.Button8.PerformClick()
                   ' § 187 (1), § 188 (2) BGB: 15.08.; Mariä Himmelfahrt in Bavaria only where the commune keeps it
                   Assert.Equal({"Liegt in Ihrer Gemeinde am 15.08.2024 ein Feiertag vor ?"}, Ui.Messages.ToArray())
                   ' The period begins the day after 15.07. One month later it ends on 15.08., and
                   ' the Yes moves the end to Friday 16.08.
                   Assert.Equal("16.07.2024", f.FBa_Datum.Text)
                   Assert.Equal("16.08.2024", f.FEa_Datum.Text)
                   ' the answer is kept until the state changes; No leaves the end on the Thursday
                   Ui.Reset()
                   ' Setting combo9 back to 0 counts as the state change that makes the program
                   ' ask again. Single then expects exactly that one question.
                   f.combo9.SelectedIndex = 0
                   Ui.Answers.Enqueue(DialogResult.No)
                   f.Button8.PerformClick()
                   Assert.Single(Ui.Messages)
                   Assert.Equal("15.08.2024", f.FEa_Datum.Text)
                   Assert.Equal("Donnerstag", f.FEa_Tag.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Date_arithmetic_adds_days_then_months()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.TabA.SelectedIndex = 2
                   f.combo12.SelectedIndex = 0
                   f.Startdatum.Value = #1/30/2024#
                   f.combo10.SelectedIndex = 0
                   f.TagW.Value = 1 : f.WochenW.Value = 0 : f.MonateW.Value = 1 : f.JahreW.Value = 0
                   f.Button1.PerformClick()
                   ' 31.01.2024 plus one month ends on the last day of February of the leap year
                   Assert.Equal("29.02.2024", f.Ergebnisdatum.Text)
                   ' combo10 index 1 counts backwards. 2023 has no 29.02., so one year before
                   ' 29.02.2024 gives 28.02.2023.
                   f.combo10.SelectedIndex = 1
                   f.Startdatum.Value = #2/29/2024#
                   f.TagW.Value = 0 : f.MonateW.Value = 0 : f.JahreW.Value = 1
                   f.Button1.PerformClick()
                   Assert.Equal("28.02.2023", f.Ergebnisdatum.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Days_between_two_dates_in_either_order()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.TabA.SelectedIndex = 2
                   f.combo12.SelectedIndex = 1
                   f.StDat.Value = #1/10/2024#
                   ' The end lies before the start. The assertions expect the two dates swapped
                   ' and a positive count.
                   f.EDAt.Value = #3/15/2020#
                   f.Button2.PerformClick()
                   Assert.Equal("15.03.2020", f.StDat.Text)
                   ' From 15.03.2020 it is 3 × 365 days to 15.03.2023, then 291 days to 31.12.2023
                   ' and 10 more: 1095 + 301 = 1396.
                   Assert.Equal("1396", f.GesamttageB.Text)
                   ' 3 years reach 15.03.2023, 9 months reach 15.12.2023, then 16 + 10 = 26 days.
                   Assert.Equal({"3", "9", "26"}, {f.JahreB.Text, f.MonateB.Text, f.TageB.Text})
               End Sub)
    End Sub

    <Fact>
    Public Sub Working_days_follow_the_state_holidays()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.TabA.SelectedIndex = 2
                   f.combo12.SelectedIndex = 2
                   f.StDAtb.Value = #5/1/2024#
                   f.EDAtb.Value = #5/31/2024#
                   f.Combo13.SelectedIndex = 1
                   ' May 2024: 23 weekdays; Bavaria: 1.5., Himmelfahrt 9.5., Pfingstmontag 20.5., Fronleichnam 30.5.
                   f.Button6.PerformClick()
                   ' 23 weekdays less 4 holidays give 19 days, and 152 = 19 × 8 hours. F_Tage
                   ' counts the four holidays that fall on weekdays.
                   Assert.Equal({"31", "19", "152", "4"}, {f.GesTage.Text, f.A_Tage.Text, f.A_Stunden.Text, f.F_Tage.Text})
                   ' Berlin keeps no Fronleichnam
                   f.Combo13.SelectedIndex = 2
                   f.Button6.PerformClick()
                   Assert.Equal("20", f.A_Tage.Text)
                   Assert.Empty(Ui.Messages)
                   ' An end date in the next year is refused with the same-year message.
                   f.EDAtb.Value = #1/10/2025#
                   f.Button6.PerformClick()
                   Assert.Equal({"Start- und Enddatum müssen im gleichen Jahr liegen. "}, Ui.Messages.ToArray())
               End Sub)
    End Sub

    <Fact>
    Public Sub Prepaid_expense_is_spread_by_30_360_days()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.TabA.SelectedIndex = 2
                   f.combo12.SelectedIndex = 3
                   f.Von_dat.Value = #6/30/2024#
                   f.Bis_dat.Value = #6/30/2025#
                   f.BetragB.Value = 1200
                   f.combo17.SelectedIndex = 0
                   f.combo18.SelectedIndex = 0
                   f.Button9.PerformClick()
                   ' 30.06.–31.12.2024 and 31.12.2024–30.06.2025: 180 days each of 360
                   Assert.Equal(4, f.fgT.Rows.Count)
                   Assert.Equal(#12/31/2024#, CDate(f.fgT(2, 1)))
                   ' Each part is 180 of 360 days: 1200 × 180 / 360 = 600. Column 4 shows what is
                   ' left after each part: 600, then 0.
                   Assert.Equal({180.0, 600.0, 600.0}, {CDbl(f.fgT(2, 2)), CDbl(f.fgT(2, 3)), CDbl(f.fgT(2, 4))})
                   Assert.Equal({180.0, 600.0, 0.0}, {CDbl(f.fgT(3, 2)), CDbl(f.fgT(3, 3)), CDbl(f.fgT(3, 4))})
               End Sub)
    End Sub

    <Fact>
    Public Sub Prepaid_expense_with_the_balance_rounded_still_sums_to_the_amount()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.TabA.SelectedIndex = 2
                   f.combo12.SelectedIndex = 3
                   f.Von_dat.Value = #1/15/2024#
                   f.Bis_dat.Value = #5/15/2024#
                   f.BetragB.Value = 1000
                   f.combo17.SelectedIndex = 1
                   f.combo18.SelectedIndex = 2
                   f.combo19.SelectedIndex = 1
                   f.Button9.PerformClick()
                   ' 15 + 30 + 30 + 30 + 15 of 120 days; each balance rounded to 10 €, the next one starts from it
                   Assert.Equal({880.0, 630.0, 380.0, 130.0, 0.0}, Enumerable.Range(2, 5).Select(Function(r) CDbl(f.fgT(r, 4))).ToArray())
                   Assert.Equal({120.0, 250.0, 250.0, 250.0, 130.0}, Enumerable.Range(2, 5).Select(Function(r) CDbl(f.fgT(r, 3))).ToArray())
               End Sub)
    End Sub

    <Fact>
    Public Sub Partial_month_pay_by_working_days_less_absence()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.TabA.SelectedIndex = 4
                   f.Betrag.Value = 3000
                   f.StDatc.Value = #4/15/2024#
                   f.EDatc.Value = #4/30/2024#
                   f.combo15.SelectedIndex = 1
                   f.combo14.SelectedIndex = 0
                   ' Five 8-hour weekdays and free weekends, the same profile the tab handler sets
                   ' for index 4.
                   f.T1c.Value = 8 : f.T2c.Value = 8 : f.T3c.Value = 8 : f.T4c.Value = 8 : f.T5c.Value = 8 : f.T6c.Value = 0 : f.T7c.Value = 0
                   ClearAbsences(f)
                   ' 22.–24.04. are Monday to Wednesday, three working days of 8 h each.
                   Absence(f, 1, "22.04.2024", "24.04.2024")
                   f.Button7.PerformClick()
                   ' April 2024: 22 weekdays x 8 h = 176 h; 15.–30.4.: 12 weekdays, less 3 absent = 72 h
                   Assert.Contains("9 Tage/ 72 Std", f.TTx.Text)
                   Assert.Contains("c) Gehalt = 3.000,00 x (72 / 176) = 1227,27 €", f.TTx.Text)
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Partial_month_pay_by_calendar_days_pays_a_whole_month_in_full()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.TabA.SelectedIndex = 4
                   f.Betrag.Value = 3000
                   f.StDatc.Value = #2/1/2024#
                   f.EDatc.Value = #2/29/2024#
                   ' combo14 index 2 yields the text in the form Teillohn_Kalendertage writes,
                   ' with the real month length as divisor.
                   f.combo14.SelectedIndex = 2
                   ClearAbsences(f)
                   f.Button7.PerformClick()
                   ' 01.02. to 29.02. is 1 + 28 = 29 days with no deductions: 3000 × (1/29) × 29 =
                   ' 3000.
                   Assert.Contains("c) Gehalt = 3.000,00 x (1/29) x (29 - 0) = 3000 €", f.TTx.Text)
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Partial_month_pay_checks_the_dates()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.TabA.SelectedIndex = 4
                   f.Betrag.Value = 3000
                   f.StDatc.Value = #4/15/2024#
                   ' An end date in May fails the same-year-and-month check of Datenprüfung_1
                   ' before any absence is looked at.
                   f.EDatc.Value = #5/3/2024#
                   ClearAbsences(f)
                   f.Button7.PerformClick()
                   f.EDatc.Value = #4/30/2024#
                   ' A start date with no end date in row 1 stops with the missing-date message
                   ' and selects that end cell.
                   Absence(f, 1, "22.04.2024", "")
                   f.Button7.PerformClick()
                   ' An end date before the start date shows the message, and Datenprüfung_1
                   ' clears the end cell, which the next assertion checks. fgSTilg and FGSTilg
                   ' name the same grid, as Visual Basic ignores case.
                   Absence(f, 1, "22.04.2024", "20.04.2024")
                   f.Button7.PerformClick()
                   Assert.Equal({"Start- und Enddatum müssen im gleichen Jahr und Monat liegen. ", "Eine Datumseingabe fehlt ",
                                 "Das Enddatum einer Fehlzeit muss größer als das Anfangsdatum sein "}, Ui.Messages.ToArray())
                   Assert.Equal("", CStr(f.fgSTilg(1, 2)))
                   ' An impossible day is refused on entry, not by Datenprüfung_1. TTs shows the
                   ' error and the start cell is cleared.
                   Absence(f, 2, "31.04.2024", "")
                   Assert.Equal("Das eingegebene Datum war fehlerhaft", f.TTs.Text)
                   Assert.Equal("", CStr(f.fgSTilg(2, 1)))
               End Sub)
    End Sub

    ''' <summary>Types an absence into the grid as a user does: the cursor on the cell, then the text.</summary>
    Private Shared Sub Absence(f As Form1, r As Integer, von As String, bis As String)
        f.fgSTilg.Select(r, 1) : f.fgSTilg(r, 1) = von
        f.fgSTilg.Select(r, 2) : f.fgSTilg(r, 2) = bis
    End Sub

    ''' <summary>
    ''' Clears both date columns from row 1 on, the same rows Datenprüfung_1 checks, so no entries
    ''' from earlier can trigger its messages.
    ''' </summary>
    Private Shared Sub ClearAbsences(f As Form1)
        For r = 1 To f.fgSTilg.Rows.Count - 1
            f.fgSTilg(r, 1) = Nothing : f.fgSTilg(r, 2) = Nothing
        Next
    End Sub

    <Fact>
    Public Sub Retention_periods_from_the_shipped_table()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.TabA.SelectedIndex = 3
                   ' With 2026 and rb1, the assertions expect 2026 + 10 = 2036, 2026 + 8 = 2034
                   ' and 2026 + 6 = 2032.
                   f.JahrV.Value = 2026
                   f.rb1.Checked = True
                   ' § 147 (3), (4) AO: books 10 years, vouchers 8 (since 2025), letters 6, from the year's end
                   Assert.Equal(2036, CInt(f.fg(Row(f.fg, 0, "Bücher"), 2)))
                   Assert.Equal(2034, CInt(f.fg(Row(f.fg, 0, "Buchungsbelege"), 2)))
                   Assert.Equal(2032, CInt(f.fg(Row(f.fg, 0, "Empfangene Handels"), 2)))
                   ' rb2 turns the question around: the heading changes, and for books the
                   ' asserted 2015 is 2026 − 11.
                   f.rb2.Checked = True
                   Assert.Equal("Jahr des letzten Eintrags", f.fg(0, 2))
                   Assert.Equal(2015, CInt(f.fg(Row(f.fg, 0, "Bücher"), 2)))
                   Assert.Empty(Ui.Messages)
                   ' 1990 is under the lower limit of 1993. The refused value does not stay in the
                   ' box, which shows 2015 afterwards.
                   f.JahrV.Value = 1990
                   Assert.Equal({"Das Programm lässt Datumseingaben nur ab 1993 zu."}, Ui.Messages.ToArray())
                   Assert.Equal("2015", f.JahrV.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Year_box_of_the_retention_periods_takes_no_letter()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.TabA.SelectedIndex = 3
                   f.JahrV.Value = 2026
                   f.JahrV.SelectAll()
                   ' With all text selected, a letter would replace it. The assertions expect it
                   ' to be dropped and no message shown.
                   Ui.Type(f.JahrV, "x")
                   Assert.Equal("2026", f.JahrV.Text)
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Year_typed_into_the_retention_periods_counts_once_the_box_is_left()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.TabA.SelectedIndex = 3
                   f.rb1.Checked = True
                   f.JahrV.Value = 2026
                   f.JahrV.Focus()
                   f.JahrV.SelectAll()
                   ' A typed year takes effect only when the box is left: 2020 + 10 = 2030 for
                   ' books.
                   Ui.Type(f.JahrV, "2020")
                   Ui.Press(f.JahrV, Keys.Tab)
                   Assert.Equal(2030, CInt(f.fg(Row(f.fg, 0, "Bücher"), 2)))
                   ' emptied and left: refused as no number, the focus kept, the table unchanged; then typed anew
                   f.JahrV.Focus()
                   f.JahrV.SelectAll()
                   Ui.Press(f.JahrV, Keys.Back)
                   Ui.Press(f.JahrV, Keys.Tab)
                   Assert.Equal({" ist keine gültige Zahl."}, Ui.Messages.ToArray())
                   Assert.True(f.JahrV.Focused)
                   Assert.Equal(2030, CInt(f.fg(Row(f.fg, 0, "Bücher"), 2)))
                   ' The new entry 2021 gives 2031, and the refusal stays the only message.
                   Ui.Type(f.JahrV, "2021")
                   Ui.Press(f.JahrV, Keys.Tab)
                   Assert.Equal(2031, CInt(f.fg(Row(f.fg, 0, "Bücher"), 2)))
                   Assert.Single(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Year_calendar_with_tax_dates_chosen_and_saved()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' settings is the path of EinstellungenB. The assertion after the tax dates
                   ' expects the file to exist there.
                   Dim settings = Ui.Deleted(Path.Combine(AppData, "EinstellungenB"))
                   f.TabA.SelectedIndex = 0
                   ' Going from tab 0 to tab 1 is a real tab change. The Selecting handler then
                   ' sets Combo5 and Combo4 while gestartet is False, and replaces a JahrK entry
                   ' that lacks four characters.
                   f.TabA.SelectedIndex = 1
                   f.JahrK.Value = 2026
                   f.Combo4.SelectedIndex = 0
                   ' 2026: 261 weekdays, 10 of the holidays (all states) fall on one
                   Assert.Equal("Arbeitstage: 251", f.Label4.Text)
                   Assert.Equal(1, CInt(f.grid(1, 4)))
                   ' In the dialog only Check1 stays on, with the extension CheckVA off and every
                   ' other tax type cleared. Button1 then takes that choice.
                   Ui.WhenShown(Of Steuerartenauswahl)(Sub(d)
                                                           d.Check1.Checked = True : d.Combo1.SelectedIndex = 0 : d.CheckVA.Checked = False
                                                           d.Check2.Checked = False : d.Combo2.SelectedIndex = 1
                                                           For Each c In {d.check3, d.check4, d.check5, d.check6, d.check7, d.Check8}
                                                               c.Checked = False
                                                           Next
                                                           d.Button1.PerformClick()
                                                       End Sub)
                   f.Steuertermine.PerformClick()
                   ' VAT return for December due 10.01.2026, a Saturday: Monday 12.01., 3 days' grace to 15.01.
                   Assert.Equal(13, f.fgE.Rows.Count)
                   Assert.Equal("Umsatzsteuer-VA  12", f.fgE(1, 1))
                   ' Column 2 holds the due date moved past the weekend, and column 4 the date
                   ' after three days' grace.
                   Assert.Equal({#1/12/2026#, #1/15/2026#}, {CDate(f.fgE(1, 2)), CDate(f.fgE(1, 4))})
                   Assert.True(File.Exists(settings))
                   ' a new start loads the saved choice
                   Dim s = Ui.DefaultInstance(Of Steuerartenauswahl)()
                   s.Check1.Checked = False : s.Combo2.SelectedIndex = 0
                   Dim again As New Form1()
                   again.Show()
                   Ui.Pump()
                   Assert.True(s.Check1.Checked)
                   Assert.False(s.Check2.Checked)
                   Assert.Equal(1, s.Combo2.SelectedIndex)
                   again.Close()
                   again.Dispose()
               End Sub)
    End Sub

    <Fact>
    Public Sub Quarterly_wage_tax_dates_stay_on_the_10th_when_the_vat_deadline_is_extended()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.TabA.SelectedIndex = 0
                   f.TabA.SelectedIndex = 1
                   f.JahrK.Value = 2026
                   f.Combo4.SelectedIndex = 0
                   Ui.WhenShown(Of Steuerartenauswahl)(Sub(d)
                                                           ' Here CheckVA is on for the extension, and Check2
                                                           ' adds the wage tax dates.
                                                           d.Check1.Checked = True : d.Combo1.SelectedIndex = 0 : d.CheckVA.Checked = True
                                                           d.Check2.Checked = True : d.Combo2.SelectedIndex = 1
                                                           For Each c In {d.check3, d.check4, d.check5, d.check6, d.check7, d.Check8}
                                                               c.Checked = False
                                                           Next
                                                           d.Button1.PerformClick()
                                                       End Sub)
                   f.Steuertermine.PerformClick()
                   ' the extension moves the VAT returns only; wage tax for the 4th quarter is due 10.01.2026, a Saturday: Monday 12.01.
                   Assert.Equal(#1/12/2026#, CDate(f.fgE(Row(f.fgE, 1, "Lohnsteuer-VA IV"), 2)))
               End Sub)
    End Sub

    <Fact>
    Public Sub Reformation_day_2017_is_a_holiday_in_every_state()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.TabA.SelectedIndex = 1
                   f.JahrK.Value = 2017
                   ' Combo4 index 1 lists the holidays in Ffg. The 2017 row is found by its label.
                   f.Combo4.SelectedIndex = 1
                   Assert.Equal(#10/31/2017#, CDate(f.Ffg(Row(f.Ffg, 1, "Reformationstag"), 2)))
                   ' The year and the list go back to the current year and index 0, the values the
                   ' tab handler sets.
                   f.JahrK.Value = Today.Year
                   f.Combo4.SelectedIndex = 0
               End Sub)
    End Sub

    <Fact>
    Public Sub Print_preview_of_the_calendar_and_of_a_result()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.TabA.SelectedIndex = 0
                   f.TabA.SelectedIndex = 1
                   ' The calendar print expects one dialog, at least one preview page, and
                   ' landscape pages.
                   f.JahreskalenderToolStripMenuItem2.PerformClick()
                   Assert.Single(Ui.Dialogs)
                   Assert.True(Ui.PreviewPages(0) >= 1)
                   Assert.True(f.grid.PrintParameters.PrintDocument.DefaultPageSettings.Landscape)
                   f.TabA.SelectedIndex = 2
                   f.combo12.SelectedIndex = 1
                   f.Button2.PerformClick()
                   ' Drucken_R on the day-count result records a second dialog with the caption
                   ' Anzahl Tage berechnen.
                   f.Drucken_R.PerformClick()
                   Assert.Equal("Anzahl Tage berechnen", Ui.Dialogs(1))
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Pdf_export_of_the_calendar_takes_the_headline()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.TabA.SelectedIndex = 0
                   f.TabA.SelectedIndex = 1
                   Dim file = Ui.Deleted(Path.Combine(AppData, "Datumsrechner_ALLEVIO.pdf"))
                   ' The headline is set up before the export opens ÜbSchrift. Kopfzeile then
                   ' starts with it and a line feed.
                   Headline("Mandant Muster")
                   f.JahreskalenderToolStripMenuItem.PerformClick()
                   Assert.StartsWith("Mandant Muster" & vbLf, Module1.Kopfzeile)
                   ' written, then the viewer cannot be opened here (README): the program's own message
                   Assert.Equal({"Es ist bereits eine Datei mit gleichem Namen geöffnet !"}, Ui.Messages.ToArray())
                   ' Reading the first four characters shows that a PDF was written even though
                   ' the message came.
                   Assert.StartsWith("%PDF", IO.File.ReadAllText(file).Substring(0, 4))
               End Sub)
    End Sub

    <Fact>
    Public Sub Pdf_of_a_grid_split_at_a_marked_column_gives_each_column_block_once()
        Ui.Run(Sub()
                   Start()
                   Dim g As New C1FlexGrid()
                   ' Five columns of width 100, with column 0 fixed. UserData "*" on column 2
                   ' marks where the columns split.
                   g.Rows.Count = 3 : g.Cols.Count = 5
                   g.Rows.Fixed = 1 : g.Cols.Fixed = 1
                   For c = 0 To 4 : g.Cols(c).Width = 100 : g(1, c) = "Spalte " & c : Next
                   g.Cols(2).UserData = "*"
                   Dim file = Ui.Deleted(Path.Combine(AppData, "Datumsrechner_ALLEVIO.pdf"))
                   Call New FlexPdfCreator(g, "", "", False).Save(0)
                   ' one page per block, each with the fixed column: columns 1-2, then 3-4
                   Assert.Equal({300, 300}, Ui.PdfImageWidths(file))
               End Sub)
    End Sub

    <Fact>
    Public Sub Excel_export_of_a_result_without_headline()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.TabA.SelectedIndex = 2
                   f.combo12.SelectedIndex = 1
                   f.StDat.Value = #3/15/2020#
                   f.EDAt.Value = #1/10/2024#
                   f.Button2.PerformClick()
                   Dim file = Ui.Deleted(Path.Combine(AppData, "Datumsrechner_ALLEVIO.xls"))
                   ' An empty headline presses Cancel, so Kopfzeile begins with an empty line
                   ' before the title.
                   Headline("")
                   f.Excelexport_R.PerformClick()
                   Assert.Equal(vbLf & "Anzahl Tage berechnen" & vbLf, Module1.Kopfzeile)
                   ' The export ends in its error message. Even so, the file reads back with 1396
                   ' in row 4, column 2.
                   Assert.Equal({"Fehler: Access denied"}, Ui.Messages.ToArray())
                   Dim back = Ui.ReadExcel(file)
                   Assert.Equal("1396 :", back(4, 2))
                   ' the calendar's export gives the grid back its fixed row and column
                   Ui.Reset()
                   f.TabA.SelectedIndex = 1
                   Headline("")
                   f.JahreskalenderToolStripMenuItem1.PerformClick()
                   Assert.Equal({"Fehler: Access denied"}, Ui.Messages.ToArray())
                   ' After the failed calendar export, both fixed counts of the grid must be back
                   ' at 1.
                   Assert.Equal({1, 1}, {f.grid.Rows.Fixed, f.grid.Cols.Fixed})
               End Sub)
    End Sub

    <Fact>
    Public Sub Failed_excel_export_of_the_holidays_gives_the_cursor_back()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.TabA.SelectedIndex = 1
                   Headline("")
                   f.FeiertageToolStripMenuItem1.PerformClick()
                   ' the file cannot be opened here (README), so the export ends in its Catch
                   Assert.Equal({"Fehler: Access denied"}, Ui.Messages.ToArray())
                   ' The form's cursor must be Default again after the failed export.
                   Assert.Equal(Cursors.Default, f.Cursor)
               End Sub)
    End Sub

    <Fact>
    Public Sub Invalid_inputs_show_the_program_messages()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.TabA.SelectedIndex = 0
                   f.combo7.SelectedIndex = 3
                   f.Kündigung_FE_Datum.Text = "x"
                   ' An empty entry date makes the notice calculation end in one Fehler message.
                   ' Kündigung_FE_Datum keeps its earlier text.
                   f.Eintritt_dat.Value = Nothing
                   f.Button5.PerformClick()
                   Assert.StartsWith("Fehler: ", Ui.Messages.Single())
                   Assert.Equal("x", f.Kündigung_FE_Datum.Text)
                   ' an empty start date counts as today
                   f.TabA.SelectedIndex = 2
                   f.combo12.SelectedIndex = 0
                   f.Startdatum.Value = Nothing
                   f.combo10.SelectedIndex = 0
                   f.TagW.Value = 1 : f.WochenW.Value = 0 : f.MonateW.Value = 0 : f.JahreW.Value = 0
                   f.Button1.PerformClick()
                   ' An empty Startdatum is taken as today, so one day later is today plus one.
                   Assert.Equal(Today.AddDays(1).ToString("dd.MM.yyyy"), f.Ergebnisdatum.Text)
               End Sub)
    End Sub
End Class
