Imports System.IO
Imports System.Reflection
Imports C1.Win.C1FlexGrid
Imports Leaskauf

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Form1Tests

    ''' <summary>
    ''' OnLostFocus is protected on Control, so it is fetched once by reflection and invoked with
    ''' EventArgs.Empty. A value set in code then passes through the same leave handling as a box
    ''' the user leaves, which the trial test relies on to get its messages.
    ''' </summary>
    Private Shared ReadOnly LostFocus As MethodInfo = GetType(Control).GetMethod("OnLostFocus", BindingFlags.Instance Or BindingFlags.NonPublic)

    ''' <summary>
    ''' The program after its start (behind the licence check), reset through Neu. Its first run
    ''' copies the icons from its own folder, which under the test host is the host's, so they are
    ''' placed where that copy would put them.
    ''' </summary>
    Private Shared Function Start() As Form1
        Ui.Seed(Module1.appdatapath, False, "Prideno2.ico", "ALLEVIO.ico")
        Ui.Reset()
        ' One No is queued ahead of Show for the question asked during start-up. The start test
        ' expects the program to end in trial mode after that answer.
        Ui.Answers.Enqueue(DialogResult.No)
        Dim f = Ui.Show(Of Form1)()
        ' Neu puts every input back to its start state, so each test begins from the same form
        ' whatever the start-up filled in.
        f.ToolStripButtonNeu.PerformClick()
        ' Reset runs again after Neu. The exact message asserts in the tests, such as the three
        ' trial messages, then count only what the test itself causes.
        Ui.Reset()
        Return f
    End Function

    ''' <summary>
    ''' Purchase on 01.01.2020 of 100.000 € gross (84.033,61 € net), 20.000 € own funds, the rest
    ''' an annuity loan at 3 % over 60 months paid monthly from 01.02.2020; depreciation over 60
    ''' months. Leasing 36 months at 2.000 € gross a month from 01.01.2020 with a special payment of
    ''' 10.000 € gross; flat tax rate 30 %, calculation rate 10 %, comparison period 60 months.
    ''' </summary>
    Private Shared Sub Beispiel(f As Form1)
        ' The purchase date comes first. The first lease rate must lie between this date and one
        ' month later, as the check message "zwischen dem 01.01.2020 und dem 01.02.2020" shows.
        f.AK_Datum.Value = #1/1/2020#
        ' The loan's first payment, interest and principal one month after purchase give 60
        ' monthly payments from 01.02.2020 to 01.01.2025. The loan plan assert reads 59 equal ones
        ' and a last one on 01.01.2025.
        f.Zahlungsdatum.Value = #2/1/2020# : f.Tilgungsdatum.Value = #2/1/2020# : f.Zinsdatum.Value = #2/1/2020#
        f.Sz_Datum.Value = #1/1/2020#
        ' The comparison period must lie between the lease term (36) and the depreciation period
        ' (60). Zinsbindung is kept equal to it, and the check test moves both together.
        f.Vergleichs_ND.Value = 60 : f.ND.Value = 60 : f.LLaufzeit.Value = 36 : f.Zinsbindung.Value = 60
        ' Grid cells take text in the program's German format: date "dd.MM.yyyy" and amount as a
        ' plain number. A second row with a later date starts a new rate.
        f.fgLRate(1, 1) = "01.01.2020" : f.fgLRate(1, 2) = "2000"
        ' A tax rate for the purchase year is required; without a 2020 row the calculation stops
        ' with "Es müssen Steuersätze für das Jahr 2020 vorhanden sein."
        f.fgSteuSatz(1, 1) = "2020" : f.fgSteuSatz(1, 2) = "30"
        ' Own funds of 20.000 € leave a loan of 84.033,61 − 20.000 = 64.033,61 €, the amount the
        ' loan asserts expect in the plan's first row.
        f.Eigenkapital.Value = 20000
    End Sub

    ''' <summary>Berechnen; the results window it opens is read by lesen and closed.</summary>
    Private Shared Sub Rechne(f As Form1, lesen As Action(Of Ergebniss_Form))
        ' The failure text carries TTs.Text, where the input checks put their message. A
        ' calculation that stops early therefore shows why no results window came up.
        Assert.True(Ui.Shows(Of Ergebniss_Form)(Sub() f.Berechnen.PerformClick(), lesen, Sub(d) d.Close()), "no results: " & f.TTs.Text)
    End Sub

    ''' <summary>
    ''' Tabelle sets Combo1.SelectedIndex before it returns the grid. The tests pick each table by
    ''' its index, such as 0 for the summary, 1 for the loan plan and 13 for the lease rates'
    ''' present values.
    ''' </summary>
    Private Shared Function Tabelle(d As Ergebniss_Form, index As Integer) As C1FlexGrid
        d.Combo1.SelectedIndex = index
        Return d.fg
    End Function

    ''' <summary>Present value at 01.01.2020 (ISMA: calendar days / 365) of equal payments.</summary>
    Private Shared Function Barwert(betrag As Double, zins As Double, ParamArray termine As Date()) As Double
        ' Each date is discounted by (t − 01.01.2020) in days / 365. A payment on 01.01.2020 has
        ' exponent 0 and counts in full. With 100 at 7 % on 01.01.2021 (366 days, 2020 being a
        ' leap year) it gives 100 / 1,07^(366/365) ≈ 93,44.
        Return termine.Sum(Function(t) betrag / (1 + zins / 100) ^ ((t - #1/1/2020#).TotalDays / 365))
    End Function

    Private Shared Function Monatlich(ab As Date, anzahl As Integer, Optional abstand As Integer = 1) As Date()
        ' The dates for k = 0 … anzahl−1 are ab + k·abstand months. Monatlich(01.01.2020, 36) runs
        ' to 01.12.2022, the last row of the lease present-value table. Every start date used here
        ' is the 1st, so AddMonths never has to cut a day to the month's end.
        Return Enumerable.Range(0, anzahl).Select(Function(k) ab.AddMonths(k * abstand)).ToArray()
    End Function

    ''' <summary>Answers the headline dialog the exports show first while the settings ask for it.</summary>
    Private Shared Function OhneUeberschrift() As Timer
        ' The returned Timer is used in a Using block around each export click. It is disposed
        ' right after the click, so the automatic OK answer reaches only that export.
        Return Ui.WhenShown(Of ÜbSchrift)(Sub(d) d.OK_Button.PerformClick())
    End Function

    <Fact>
    Public Sub Start_runs_the_licence_check_and_ends_in_trial_mode()
        Ui.Run(Sub()
                   Dim f = Start()
                   Assert.False(Module1.KZOT)
                   Assert.Equal("Testversion", f.ToolStripStatusLabel1.Text)
                   ' Start leaves behind the check file named in the code in CheckDateiPfad.
                   Assert.True(File.Exists(Path.Combine(Module1.CheckDateiPfad, "RTUGHI")))
                   ' the trial's fixed figures
                   Assert.Equal(100000.0, CDbl(f.AK.Value))
                   Assert.Equal(10000.0, CDbl(f.Sz.Value))
                   Assert.Equal(3.0, CDbl(f.zins.Value))
               End Sub)
    End Sub

    <Fact>
    Public Sub Trial_puts_cost_special_payment_and_rate_back_with_its_messages()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' Each box gets its value and then its leave handling in turn: cost, special
                   ' payment, interest. The messages are asserted in exactly that order.
                   f.AK.Value = 50000 : LostFocus.Invoke(f.AK, {EventArgs.Empty})
                   f.Sz.Value = 5000 : LostFocus.Invoke(f.Sz, {EventArgs.Empty})
                   f.zins.Value = 5 : LostFocus.Invoke(f.zins, {EventArgs.Empty})
                   ' Each leave raises one message, naming the fixed trial value, and the value is
                   ' then set back to that figure.
                   Assert.Equal({"Testversion: Anschaffungskosten = 100.000 €", "Testversion: Leasing-Sonderzahlung = 10.000 €", "Testversion: Zins = 3 %"}, Ui.Messages.ToArray())
                   Assert.Equal(100000.0, CDbl(f.AK.Value))
                   Assert.Equal(10000.0, CDbl(f.Sz.Value))
                   Assert.Equal(3.0, CDbl(f.zins.Value))
               End Sub)
    End Sub

    <Fact>
    Public Sub Typed_purchase_date_and_own_funds_count_once_their_box_is_left()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.AK_Datum.Focus()
                   f.AK_Datum.SelectAll()
                   ' The date is typed and then left with Tab, so the value takes effect by the
                   ' box's own key and leave handling, not by setting Value.
                   Ui.Type(f.AK_Datum, "01.03.2025")
                   Ui.Press(f.AK_Datum, Keys.Tab)
                   ' Leaving the purchase date moves the payment date to one month later:
                   ' 01.03.2025 gives 01.04.2025, the same one-month gap Beispiel sets by hand.
                   Assert.Equal(#4/1/2025#, CDate(f.Zahlungsdatum.Value))
                   f.Eigenkapital.Focus()
                   f.Eigenkapital.SelectAll()
                   ' Backspace first clears the selected old value, so the typed 20000 is not
                   ' joined to it.
                   Ui.Press(f.Eigenkapital, Keys.Back)
                   Ui.Type(f.Eigenkapital, "20000")
                   Ui.Press(f.Eigenkapital, Keys.Tab)
                   ' The value shows with German thousand separator and two decimals, and TTs
                   ' stays empty, so the typed amount passed the input check.
                   Assert.Equal("20.000,00", f.Eigenkapital.Text)
                   Assert.Equal("", f.TTs.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Lease_versus_purchase_by_loan_gives_present_values_and_tables()
        Ui.Run(Sub()
                   Dim f = Start()
                   Beispiel(f)
                   Rechne(f, Sub(d)
                                 Dim v = Tabelle(d, 0)
                                 Dim kreditraten = CDbl(v(4, 2))
                                 ' With the example figures the summary's verdict in row 16
                                 ' favours leasing.
                                 Assert.Equal("Vorteil Leasing", v(16, 1))
                                 ' calculation rate after tax 10 % × (1 − 30 %)
                                 Assert.Equal("7,0000 %", v(17, 2))
                                 ' 36 rates of 2.000 / 1,19 = 1.680,67 net (input tax deducted) from 01.01.2020
                                 Assert.Equal(Barwert(2000 / 1.19, 7, Monatlich(#1/1/2020#, 36)), CDbl(v(3, 5)), 4)
                                 ' The special payment is due on 01.01.2020, the discount date, so
                                 ' its present value is the net 10.000 / 1,19 ≈ 8.403,36 without
                                 ' discounting.
                                 Assert.Equal(10000 / 1.19, CDbl(v(4, 5)), 4)
                                 ' The own funds are paid on the purchase date and appear
                                 ' undiscounted as 20.000 €.
                                 Assert.Equal(20000.0, CDbl(v(3, 2)))
                                 ' loan 84.033,61 − 20.000 = 64.033,61 at 3 %: annuity K·q^60·(q−1)/(q^60−1), q = 1,0025
                                 Dim q = 1.0025, rate = 64033.61 * q ^ 60 * (q - 1) / (q ^ 60 - 1)
                                 Dim plan = Tabelle(d, 1)
                                 ' The plan's first row holds the loan amount in column 6; the
                                 ' payments start in row 2.
                                 Assert.Equal(64033.61, CDbl(plan(1, 6)), 2)
                                 Assert.Equal(rate, CDbl(plan(2, 5)), 2)
                                 ' The last row's column 19 is zero, so the loan is paid off by
                                 ' its last payment.
                                 Assert.Equal(0.0, CDbl(plan(plan.Rows.Count - 1, 19)))
                                 ' The summary's loan present value is 59 equal payments from
                                 ' 01.02.2020 plus the 60th on 01.01.2025. The 60th is taken from
                                 ' row 61 on its own because it may differ from the others.
                                 Assert.Equal(Barwert(CDbl(plan(2, 5)), 7, Monatlich(#2/1/2020#, 59)) + Barwert(CDbl(plan(61, 5)), 7, #1/1/2025#), kreditraten, 2)
                                 ' straight-line depreciation of the net price over 5 years
                                 Dim afa = Tabelle(d, 4)
                                 ' The purchase on 1 January gives a full first year: 84.033,61 /
                                 ' 5 ≈ 16.806,72 a year.
                                 Assert.Equal(84033.61 / 5, CDbl(afa(1, 3)), 2)
                                 ' After the five years 2020 to 2024 the book value in column 5
                                 ' reaches zero.
                                 Assert.Equal(0.0, CDbl(afa(5, 5)))
                                 ' leasing expense 2020: 12 rates plus a third of the special payment, 30 % tax saved
                                 Dim guv = Tabelle(d, 21)
                                 ' 12 × 1.680,67 = 20.168,07 plus a third of 8.403,36 = 2.801,12
                                 ' gives about 22.969,19 € expense in 2020. The special payment is
                                 ' spread over the three lease years.
                                 Assert.Equal(12 * 2000 / 1.19 + 10000 / 1.19 / 3, CDbl(guv(1, 2)), 4)
                                 ' The tax column holds the flat 30 % of the expense as a negative
                                 ' amount: about −6.890,76 €.
                                 Assert.Equal(-0.3 * (12 * 2000 / 1.19 + 10000 / 1.19 / 3), CDbl(guv(1, 26)), 4)
                                 ' flat rates: the leasing tax table shows the leasing saving, not the purchase one
                                 Assert.Equal(-0.3 * (12 * 2000 / 1.19 + 10000 / 1.19 / 3), CDbl(Tabelle(d, 22)(1, 26)), 4)
                                 ' purchase 2020: interest and depreciation, 30 % tax saved
                                 Dim guvK = Tabelle(d, 7)
                                 ' The purchase's tax saving is 30 % of the year's two expense
                                 ' columns, interest and depreciation, with the same sign
                                 ' convention as leasing.
                                 Assert.Equal(-0.3 * (CDbl(guvK(1, 2)) + CDbl(guvK(1, 3))), CDbl(guvK(1, 26)), 4)
                                 ' the lease rates' present values, row by row
                                 Dim bw = Tabelle(d, 13)
                                 ' The grid's row 0 is the header, so 36 rows below it means one
                                 ' row per lease rate.
                                 Assert.Equal(36, bw.Rows.Count - 1)
                                 Assert.Equal(#12/1/2022#, CDate(bw(36, 1)))
                                 Assert.Equal(Barwert(2000 / 1.19, 7, #12/1/2022#), CDbl(bw(36, 7)), 4)
                             End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub Loan_type_chooses_annuity_equal_principal_bullet_or_instalment_loan()
        Ui.Run(Sub()
                   Dim f = Start()
                   Beispiel(f)
                   ' Tilgungsdarlehen: 64.033,61 / 60 = 1.067,227 principal a month plus the interest
                   f.Co1.SelectedIndex = 1
                   Rechne(f, Sub(d)
                                 Dim plan = Tabelle(d, 1)
                                 ' The first month's interest is 64.033,61 × 0,25 % ≈ 160,084. In
                                 ' the second month it falls to (64.033,61 − 1.067,227) × 0,25 % ≈
                                 ' 157,416, while the principal stays the same.
                                 Assert.Equal(1067.227 + 160.084, CDbl(plan(2, 5)), 3)
                                 Assert.Equal(1067.227 + 157.416, CDbl(plan(3, 5)), 3)
                             End Sub)
                   ' Festdarlehen: interest only, 64.033,61 × 3 % / 12, the loan repaid at the end
                   f.Co1.SelectedIndex = 2
                   Rechne(f, Sub(d)
                                 Dim plan = Tabelle(d, 1)
                                 Assert.Equal(160.084, CDbl(plan(2, 5)), 3)
                                 ' Column 20 of the last row holds the whole loan as a single
                                 ' repayment.
                                 Assert.Equal(64033.61, CDbl(plan(plan.Rows.Count - 1, 20)), 2)
                             End Sub)
                   ' Ratenkredit: the payments of the table, the loan is the credit need
                   f.Co1.SelectedIndex = 3
                   ' The Ratenkredit row holds start date, amount, interval text and count: 48
                   ' payments of 1.500 € a month.
                   f.fgRKredit(1, 1) = "01.02.2020" : f.fgRKredit(1, 2) = "1500" : f.fgRKredit(1, 3) = "1 Monat" : f.fgRKredit(1, 4) = "48"
                   Rechne(f, Sub(d)
                                 Dim plan = Tabelle(d, 1)
                                 ' One row for the loan plus one for each of the 48 payments.
                                 Assert.Equal(49, plan.Rows.Count - 1)
                                 Assert.Equal(64033.61, CDbl(plan(1, 6)), 2)
                                 Assert.Equal(1500.0, CDbl(plan(49, 5)))
                                 ' The 48th payment falls 47 months after 01.02.2020, on
                                 ' 01.01.2024.
                                 Assert.Equal(#1/1/2024#, CDate(plan(49, 2)))
                             End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub Costs_rent_and_rate_changes_make_their_payment_series()
        Ui.Run(Sub()
                   Dim f = Start()
                   Beispiel(f)
                   ' purchase costs: 1.190 € gross once, 119 € gross a year until the end of the period
                   f.fgKKost(1, 1) = "01.01.2020" : f.fgKKost(1, 2) = "1190" : f.fgKKost(1, 3) = "Einmalig" : f.fgKKost(1, 4) = "1" : f.fgKKost(1, 5) = "Brutto"
                   ' With no count the yearly cost repeats until the end of the period.
                   ' Kostentermine treats an empty count that way, giving 01.01.2020 to
                   ' 01.01.2024, five times 100 € net.
                   f.fgKKost(2, 1) = "01.01.2020" : f.fgKKost(2, 2) = "119" : f.fgKKost(2, 3) = "12 Monate" : f.fgKKost(2, 5) = "Brutto"
                   ' leasing costs: 238 € net every 6 months, 3 times
                   f.fgLKost(1, 1) = "01.07.2020" : f.fgLKost(1, 2) = "238" : f.fgLKost(1, 3) = "6 Monate" : f.fgLKost(1, 4) = "3" : f.fgLKost(1, 5) = "Netto"
                   ' the rate rises to 2.380 € from 01.01.2022; after the lease the asset is rented for 595 € a month
                   f.fgLRate(2, 1) = "01.01.2022" : f.fgLRate(2, 2) = "2380"
                   ' Combo7 index 2 is renting after the lease. The 595 € gross rent is 500 € net
                   ' in the assert below.
                   f.Combo7.SelectedIndex = 2 : f.Miete.Value = 595 : f.Combo8.SelectedIndex = 0
                   Rechne(f, Sub(d)
                                 Dim v = Tabelle(d, 0)
                                 ' The one-off 1.000 € net falls on the discount date and is added
                                 ' undiscounted; the five yearly 100 € are discounted.
                                 Assert.Equal(1000 + Barwert(100, 7, #1/1/2020#, #1/1/2021#, #1/1/2022#, #1/1/2023#, #1/1/2024#), CDbl(v(5, 2)), 4)
                                 Assert.Equal(Barwert(238, 7, #7/1/2020#, #1/1/2021#, #7/1/2021#), CDbl(v(6, 5)), 4)
                                 ' 24 rates of 2.000 then 12 of 2.380, net
                                 Assert.Equal(Barwert(2000 / 1.19, 7, Monatlich(#1/1/2020#, 24)) + Barwert(2380 / 1.19, 7, Monatlich(#1/1/2022#, 12)), CDbl(v(3, 5)), 4)
                                 ' rent 500 € net from the lease end 01.01.2023 to the end of the period, at the rate after tax 7 % as
                                 ' its tax saving and every other series; the leasing total takes it
                                 Assert.Equal(Barwert(500, 7, Monatlich(#1/1/2023#, 24)), CDbl(v(9, 5)), 4)
                                 ' Enumerable.Range(3, 11) covers rows 3 to 13, so the leasing
                                 ' total in row 14 is the sum of every leasing line above it.
                                 Assert.Equal(Enumerable.Range(3, 11).Sum(Function(r) CDbl(v(r, 5))), CDbl(v(14, 5)), 4)
                                 ' Still 36 rows, not 37. Zahlungsreihe_Leasen lets a rate dated
                                 ' like the row above replace that row, so the change adds no row.
                                 Assert.Equal(36, Tabelle(d, 13).Rows.Count - 1)
                                 Dim miete = Tabelle(d, 15)
                                 Assert.Equal(24, miete.Rows.Count - 1)
                                 ' Rent runs 24 months from the lease end 01.01.2023; its last row
                                 ' is 01.12.2024, inside the 60-month period.
                                 Assert.Equal(#12/1/2024#, CDate(miete(24, 1)))
                             End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub Every_row_of_both_cost_grids_takes_a_cost()
        Ui.Run(Sub()
                   Dim f = Start()
                   Beispiel(f)
                   ' all 9 rows of each grid: 119 € gross (100 € net) once on 01.01.2020
                   For i = 1 To 9
                       ' All 9 rows are filled in both grids. Each row's 119 € gross is 100 € net
                       ' on the discount date, so each grid totals 900 € undiscounted.
                       f.fgKKost(i, 1) = "01.01.2020" : f.fgKKost(i, 2) = "119" : f.fgKKost(i, 3) = "Einmalig" : f.fgKKost(i, 5) = "Brutto"
                       f.fgLKost(i, 1) = "01.01.2020" : f.fgLKost(i, 2) = "119" : f.fgLKost(i, 3) = "Einmalig" : f.fgLKost(i, 5) = "Brutto"
                   Next
                   Rechne(f, Sub(d)
                                 Dim v = Tabelle(d, 0)
                                 Assert.Equal(900.0, CDbl(v(5, 2)), 4)
                                 Assert.Equal(900.0, CDbl(v(6, 5)), 4)
                             End Sub)
                   ' the summary holds every cost row and its last rows
                   Assert.Equal("", f.TTs.Text)
               End Sub)
    End Sub

    ''' <summary>Income tax 2016 by § 32a EStG (basic table) plus 5,5 % solidarity surcharge.</summary>
    Private Shared Function EStMitSoli2016(zvE As Double) As Double
        ' Income is cut to whole euros before the zones are applied. The first zone, up to 8.652
        ' €, pays no tax.
        Dim x = Math.Floor(zvE), st As Double
        If x <= 8652 Then
            st = 0
        ElseIf x <= 13669 Then
            Dim y = (x - 8652) / 10000 : st = (993.62 * y + 1400) * y
        ElseIf x <= 53665 Then
            ' At 50.000 €: z = 3,6331 and st = (225,4·z + 2.397)·z + 952,48 ≈ 12.636,17, floored
            ' to 12.636.
            Dim z = (x - 13669) / 10000 : st = (225.4 * z + 2397) * z + 952.48
        Else
            st = 0.42 * x - 8394.14
        End If
        st = Math.Floor(st)
        ' The surcharge applies only above 972 € tax and is the lower of 5,5 % and 20 % of the
        ' excess, cut to cents. For 12.636 that is min(694,98; 2.332,80) = 694,98, giving
        ' 13.330,98 in all.
        Return st + If(st > 972, Math.Floor(Math.Min(st * 0.055, (st - 972) * 0.2) * 100) / 100, 0)
    End Function

    <Fact>
    Public Sub Detailed_taxes_take_income_tax_before_and_after_the_purchase()
        Ui.Run(Sub()
                   Dim f = Start()
                   Beispiel(f)
                   ' The rate date moves with the purchase date because the first rate must lie
                   ' within a month of the purchase.
                   f.AK_Datum.Value = #1/1/2016# : f.fgLRate(1, 1) = "01.01.2016"
                   ' self-employed, detailed calculation: taxable income 50.000 € (basic table, no church tax)
                   f.rb3.Checked = True : f.Combo10.SelectedIndex = 1
                   ' The income-tax row holds year, taxable income, a third column set to 0, the
                   ' tariff and the church-tax rate.
                   f.fgEst(1, 1) = "2016" : f.fgEst(1, 2) = "50000" : f.fgEst(1, 3) = "0" : f.fgEst(1, 4) = "Grundtarif" : f.fgEst(1, 5) = "0 %"
                   Rechne(f, Sub(d)
                                 Dim guv = Tabelle(d, 7)
                                 ' The first row of the purchase's profit table is the purchase
                                 ' year 2016.
                                 Assert.Equal(2016, CInt(guv(1, 1)))
                                 ' the saving is the tax on 50.000 € less the tax on 50.000 € less the year's expense
                                 Dim ergebnis = CDbl(guv(1, 9))
                                 ' The year's result is the negative sum of interest and
                                 ' depreciation, so it lowers the taxable income.
                                 Assert.Equal(-(CDbl(guv(1, 2)) + CDbl(guv(1, 3))), ergebnis, 4)
                                 ' The saving is the tax on 50.000 € minus the tax on the lower
                                 ' income. The result is negative, so 50.000 + ergebnis is below
                                 ' 50.000.
                                 Assert.Equal(EStMitSoli2016(50000) - EStMitSoli2016(50000 + ergebnis), CDbl(guv(1, 26)), 2)
                             End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub Corporation_pays_trade_tax_without_allowance_and_corporate_tax()
        Ui.Run(Sub()
                   Dim f = Start()
                   Beispiel(f)
                   f.rb1.Checked = True : f.Combo10.SelectedIndex = 1
                   ' The trade-tax row holds year, multiplier 380 %, 0, and 100.000 in two
                   ' columns; the expected tax below is 100.000 × 3,5 % × 380 %.
                   f.fgGewSt(1, 1) = "2020" : f.fgGewSt(1, 2) = "380" : f.fgGewSt(1, 3) = "0" : f.fgGewSt(1, 4) = "100000" : f.fgGewSt(1, 5) = "100000"
                   f.fgKöst(1, 1) = "2020" : f.fgKöst(1, 2) = "15" : f.fgKöst(1, 3) = "5,5"
                   Rechne(f, Sub(d)
                                 ' 100.000 × 3,5 % × 380 %, no § 11 allowance for a corporation
                                 Assert.Equal(13300.0, CDbl(Tabelle(d, 9)(1, 17)), 2)
                                 ' 15 % corporate tax plus 5,5 % solidarity surcharge on it
                                 Dim kst = Tabelle(d, 8)
                                 ' The combined rate is 15 % × 1,055 = 15,825 %, so 100.000 €
                                 ' income gives 15.825 €.
                                 Assert.Equal(15825.0, CDbl(kst(1, 23)), 2)
                                 ' After the purchase the year's result (negative) is added to the
                                 ' 100.000 € before the 15,825 % is applied.
                                 Assert.Equal((100000 + CDbl(kst(1, 9))) * 0.15825, CDbl(kst(1, 20)), 2)
                             End Sub)
                   ' The detailed corporate calculation runs without any message box.
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Checks_stop_the_calculation_with_their_message()
        Ui.Run(Sub()
                   Dim f = Start()
                   Beispiel(f)
                   ' pruefe expects no results window and the given text in TTs. The steps below
                   ' each set back the value before the next check, so every check fires on its
                   ' own.
                   Dim pruefe = Sub(text As String)
                                    Assert.False(Ui.Shows(Of Ergebniss_Form)(Sub() f.Berechnen.PerformClick(), Sub(d)
                                                                                                                   End Sub, Sub(d) d.Close()))
                                    Assert.Equal(text, f.TTs.Text)
                                End Sub
                   f.Vergleichs_ND.Value = 0
                   pruefe("Geben Sie bitte den Vergleichszeitraum ein.")
                   f.Vergleichs_ND.Value = 72
                   pruefe("Der Vergleichszeitraum darf nicht größer sein, als der Abschreibungszeitraum (= 60 Monate)")
                   ' Zinsbindung is lowered together with the comparison period, so the check that
                   ' fires is the lease-term one.
                   f.Vergleichs_ND.Value = 30 : f.Zinsbindung.Value = 30
                   pruefe("Der Vergleichszeitraum darf nicht kleiner sein, als die Leasinglaufzeit (= 36 Monate)")
                   f.Vergleichs_ND.Value = 60 : f.Zinsbindung.Value = 60
                   f.fgLRate(1, 1) = "01.03.2020"
                   pruefe("Die erste Leasingrate muss zwischen dem 01.01.2020 und dem 01.02.2020 liegen.")
                   f.fgLRate(1, 1) = "01.01.2020"
                   f.fgSteuSatz(1, 1) = "2021"
                   pruefe("Es müssen Steuersätze für das Jahr 2020 vorhanden sein.")
                   f.fgSteuSatz(1, 1) = "2020"
                   ' A cost row with date and amount but no interval counts as incomplete and
                   ' stops the calculation.
                   f.fgKKost(1, 1) = "01.01.2020" : f.fgKKost(1, 2) = "100"
                   pruefe("Mindestens eine Zeile enthält unvollständige Eingaben")
                   ' The checks report only through TTs; no message box was shown.
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Save_opens_as_saved_and_New_clears()
        Ui.Run(Sub()
                   Dim f = Start()
                   Beispiel(f)
                   f.Co2.SelectedIndex = 1 : f.Co3.SelectedIndex = 2 : f.Co4.SelectedIndex = 3
                   f.RadioButton1.Checked = True
                   f.Notiz.Value = "Angebot A"
                   f.fgEst(1, 2) = "50000"
                   Dim datei = Ui.TestFile("Vergleich.LKV")
                   Ui.Files.Enqueue(datei)
                   f.SpeichernUnterToolStripMenuItem1.PerformClick()
                   Assert.True(File.Exists(datei))
                   ' Saving writes, next to the .LKV file, a second file with the name shown in
                   ' the same folder.
                   Assert.True(File.Exists(Path.Combine(Path.GetDirectoryName(datei), "Leasing_GewStKA_Vergleich")))

                   ' As at start, No is queued for the question Neu asks before it clears the
                   ' form.
                   Ui.Answers.Enqueue(DialogResult.No)
                   f.ToolStripButtonNeu.PerformClick()
                   Assert.Equal(0.0, CDbl(f.Vergleichs_ND.Value))
                   Assert.Equal("", CStr(f.fgLRate(1, 2)))
                   Assert.Equal(0, f.Co2.SelectedIndex)
                   ' the tax tables stay as they were where no settings are saved
                   f.fgEst(1, 2) = ""

                   Ui.Files.Enqueue(datei)
                   ' Opening restores fgEst's 50000 even though it was just cleared, so the
                   ' income-tax table travels with the saved file.
                   f.ÖffnenToolStripMenuItem.PerformClick()
                   ' The window title ends with the opened file's path.
                   Assert.EndsWith(datei, f.Text)
                   Assert.Equal(60.0, CDbl(f.Vergleichs_ND.Value))
                   Assert.Equal(#1/1/2020#, CDate(f.AK_Datum.Value))
                   Assert.Equal("2000", CStr(f.fgLRate(1, 2)))
                   Assert.Equal("30", CStr(f.fgSteuSatz(1, 2)))
                   Assert.Equal({1, 2, 3}, {f.Co2.SelectedIndex, f.Co3.SelectedIndex, f.Co4.SelectedIndex})
                   Assert.True(f.RadioButton1.Checked)
                   Assert.Equal("Angebot A", CStr(f.Notiz.Value))
                   Assert.Equal("50000", CStr(f.fgEst(1, 2)))
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Results_print_with_preview_and_export_to_Excel_and_pdf()
        Ui.Run(Sub()
                   Dim f = Start()
                   Beispiel(f)
                   Dim xls = Ui.Deleted(Path.Combine(Module1.appdatapath, "Leasen_oder_Kaufen.xls"))
                   Dim pdf = Ui.Deleted(Path.Combine(Module1.appdatapath, "Leasen_oder_Kaufen.pdf"))
                   Rechne(f, Sub(d)
                                 ' Reset after the results window opens, so the message asserts
                                 ' count only what printing and the exports cause.
                                 Ui.Reset()
                                 Using OhneUeberschrift()
                                     d.p.PerformClick()
                                 End Using
                                 ' The print preview produced at least one page.
                                 Assert.True(Ui.PreviewPages(0) >= 1)
                                 Assert.Empty(Ui.Messages)
                                 Using OhneUeberschrift()
                                     d.ToolStripExcel.PerformClick()
                                 End Using
                                 ' Mono hands no document to the desktop's opener (README): the program's own message
                                 Assert.Equal({"Fehler: Access denied"}, Ui.Messages.ToArray())
                                 Dim back = Ui.ReadExcel(xls)
                                 ' The Excel file read back contains the summary's verdict text in
                                 ' its first column.
                                 Assert.Contains("Vorteil Leasing", Enumerable.Range(0, back.Rows.Count).Select(Function(r) CStr(back(r, 0))))
                                 Ui.Reset()
                                 Using OhneUeberschrift()
                                     d.PDF_Export.PerformClick()
                                 End Using
                                 Assert.Equal({"Es ist bereits eine Datei mit gleichem Namen geöffnet !"}, Ui.Messages.ToArray())
                                 ' Every PDF file starts with the bytes "%PDF", so the export
                                 ' wrote a PDF even though a message was shown.
                                 Assert.StartsWith("%PDF", File.ReadAllText(pdf).Substring(0, 4))
                             End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub Settings_form_saves_the_settings_and_stages_dialog_keeps_100_percent()
        Ui.Run(Sub()
                   Dim f = Start()
                   Dim shown = Ui.Shows(Of Verwaltung)(Sub() f.VerwaltungToolStripMenuItem.PerformClick(),
                                                       Sub(d)
                                                           d.F1.Value = "Muster GmbH"
                                                           d.Check6.Checked = False
                                                           d.ToolStripButtonSpeichern.PerformClick()
                                                       End Sub, Sub(d) d.Close())
                   Assert.True(shown)
                   Assert.True(File.Exists(Module1.dateiVerwaltung))
                   ' The name entered in the settings is in the settings table's row 2, column 1
                   ' after saving.
                   Assert.Equal("Muster GmbH", CStr(Module1.fgVW(2, 1)))
                   Assert.Equal("", CStr(Module1.fgVW(22, 1)))
                   ' New takes the saved tax tables, as the trade-tax test shows, so the four
                   ' settings files are handed to Ui.Deleted.
                   For Each datei In {Module1.dateiVerwaltung, Module1.dateiVerwaltung_SteuernGewsT, Module1.dateiVerwaltung_SteuernEst, Module1.dateiVerwaltung_SteuernKöst}
                       Ui.Deleted(datei)
                   Next

                   ' building depreciation in stages: the defaults 5 % × 8, 2,5 % × 6, 1,25 % × 36 = 100 %
                   f.TabA.SelectedIndex = 0 : f.rb8.Checked = True
                   Dim texte As New List(Of String)
                   shown = Ui.Shows(Of DegrAfaForm)(Sub() f.Button22.PerformClick(),
                                                    Sub(d)
                                                        ' Third stage 30 years gives 5×8 + 2,5×6 + 1,25×30 =
                                                        ' 40 + 15 + 37,5 = 92,5 %, which Button1 reports as
                                                        ' not 100 %.
                                                        d.fgAfaStufen(3, 2) = "30"
                                                        d.Button1.PerformClick()
                                                        texte.Add(d.TTs.Text)
                                                        ' Setting it back to 36 gives 40 + 15 + 45 = 100 %,
                                                        ' and Button1 shows the sum.
                                                        d.fgAfaStufen(3, 2) = "36"
                                                        d.Button1.PerformClick()
                                                        texte.Add(d.TTs.Text)
                                                    End Sub, Sub(d) d.Close())
                   Assert.True(shown)
                   Assert.Equal({"Gesamt-AfA <> 100% / (Ist = 92,5%)", "Summe AfA % : 100"}, texte.ToArray())
                   ' After the dialog closes, the module's stage table holds the 100 % stages.
                   Assert.Equal({5.0, 8.0, 2.5, 6.0, 1.25, 36.0}, {CDbl(Module1.fgGebAfa(1, 1)), CDbl(Module1.fgGebAfa(1, 2)), CDbl(Module1.fgGebAfa(2, 1)), CDbl(Module1.fgGebAfa(2, 2)), CDbl(Module1.fgGebAfa(3, 1)), CDbl(Module1.fgGebAfa(3, 2))})
               End Sub)
    End Sub

    <Fact>
    Public Sub Purchase_after_the_lease_by_loan_gives_its_loan_and_depreciation()
        Ui.Run(Sub()
                   Dim f = Start()
                   Beispiel(f)
                   ' residual value 11.900 € gross (10.000 € net) bought on 01.01.2023 with an annuity loan at 3 % over 24 months
                   f.Combo7.SelectedIndex = 0 : f.restwert.Value = 11900
                   f.Laufzeit_LKredit.Value = 24 : f.Kredit_L_Zi.Value = 3
                   Rechne(f, Sub(d)
                                 Dim q = 1.0025
                                 Dim plan = Tabelle(d, 17)
                                 Assert.Equal(10000.0, CDbl(plan(1, 6)), 2)
                                 ' 24 months at q = 1,0025 give an annuity of about 429,81 €.
                                 Assert.Equal(10000 * q ^ 24 * (q - 1) / (q ^ 24 - 1), CDbl(plan(2, 5)), 2)
                                 Assert.Equal(0.0, CDbl(plan(plan.Rows.Count - 1, 19)), 2)
                                 ' the net price written off over the 24 months left of the 60
                                 Dim afa = Tabelle(d, 19)
                                 ' 10.000 € over the 24 months left of the 60 is 5.000 € a year
                                 ' for 2023 and 2024, reaching zero in the second row.
                                 Assert.Equal(5000.0, CDbl(afa(1, 3)), 2)
                                 Assert.Equal(0.0, CDbl(afa(2, 5)), 2)
                             End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub Building_depreciates_by_the_stages_set_in_the_dialog()
        Ui.Run(Sub()
                   Dim f = Start()
                   Beispiel(f)
                   ' ND 600 months is a 50-year life, long enough for the stage plan.
                   f.ND.Value = 600
                   f.TabA.SelectedIndex = 0 : f.rb8.Checked = True : f.rb10.Checked = True
                   ' stages 4 % × 10 years, 2,5 % × 6, 1,25 % × 36 = 100 %
                   Assert.True(Ui.Shows(Of DegrAfaForm)(Sub() f.Button22.PerformClick(),
                                                        Sub(d)
                                                            ' Stage 1 set to 4 % × 10 years keeps the sum at 40
                                                            ' + 15 + 45 = 100 %, so Button1 accepts it.
                                                            d.fgAfaStufen(1, 1) = "4" : d.fgAfaStufen(1, 2) = "10"
                                                            d.Button1.PerformClick()
                                                        End Sub, Sub(d) d.Close()))
                   Rechne(f, Sub(d)
                                 Dim afa = Tabelle(d, 4)
                                 ' the full year's rate from the first year, on the net price 84.033,61 €
                                 Assert.Equal(0.04 * 84033.61, CDbl(afa(1, 3)), 2)
                                 Assert.Equal(0.04 * 84033.61, CDbl(afa(5, 3)), 2)
                             End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub Trade_tax_rates_saved_in_the_settings_feed_the_detailed_comparison()
        Ui.Run(Sub()
                   Dim f = Start()
                   Assert.True(Ui.Shows(Of Verwaltung)(Sub() f.VerwaltungToolStripMenuItem.PerformClick(),
                                                       Sub(d)
                                                           ' The trade-tax row is entered in the settings form,
                                                           ' not in the main form; a later Neu brings it into
                                                           ' the main form.
                                                           d.fgGewSt(1, 1) = "2020" : d.fgGewSt(1, 2) = "380" : d.fgGewSt(1, 3) = "0" : d.fgGewSt(1, 4) = "100000"
                                                           d.ToolStripButtonSpeichern.PerformClick()
                                                       End Sub, Sub(d) d.Close()))
                   ' New takes the settings' tax tables
                   Ui.Answers.Enqueue(DialogResult.No)
                   f.ToolStripButtonNeu.PerformClick()
                   For Each datei In {Module1.dateiVerwaltung, Module1.dateiVerwaltung_SteuernGewsT, Module1.dateiVerwaltung_SteuernEst, Module1.dateiVerwaltung_SteuernKöst}
                       Ui.Deleted(datei)
                   Next
                   ' Beispiel runs only after Neu, since Neu clears the inputs it sets.
                   Beispiel(f)
                   ' trade business, detailed: trade income 100.000 € before the purchase, taxable income 50.000 €
                   f.rb2.Checked = True : f.Combo10.SelectedIndex = 1
                   f.fgEst(1, 1) = "2020" : f.fgEst(1, 2) = "50000" : f.fgEst(1, 3) = "0" : f.fgEst(1, 4) = "Grundtarif" : f.fgEst(1, 5) = "0 %"
                   Rechne(f, Sub(d)
                                 Dim gew = Tabelle(d, 9)
                                 ' (100.000 − 24.500 § 11 GewStG) × 3,5 % × 380 %
                                 Assert.Equal(75500 * 0.035 * 3.8, CDbl(gew(1, 17)), 2)
                                 ' after the purchase: the year's result added, cut to full 100 €
                                 Assert.Equal(Math.Floor((75500 + CDbl(gew(1, 9))) / 100) * 100 * 0.035 * 3.8, CDbl(gew(1, 15)), 2)
                             End Sub)
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Summary_lists_the_rate_from_the_default_first_date()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' No purchase or rate date is set here, so the first rate takes the default
                   ' date, which the assert expects to be today.
                   f.Vergleichs_ND.Value = 60 : f.ND.Value = 60 : f.LLaufzeit.Value = 36 : f.Zinsbindung.Value = 60
                   f.fgLRate(1, 2) = "2000"
                   ' The tax rate has to be for the current year, because the purchase year
                   ' defaults to today.
                   f.fgSteuSatz(1, 1) = CStr(Today.Year) : f.fgSteuSatz(1, 2) = "30"
                   f.Eigenkapital.Value = 20000
                   Rechne(f, Sub(d) Assert.Equal("ab " & Today.ToString("dd.MM.yyyy") & " Leasingrate (Brutto)", CStr(Tabelle(d, 0)(21, 4))))
                   Assert.Equal("", f.TTs.Text)
               End Sub)
    End Sub
    <Fact>
    Public Sub An_empty_deposit_counts_as_none()
        Ui.Run(Sub()
                   Dim f = Start()
                   Beispiel(f)
                   ' An empty deposit text gives zero in the summary's deposit line instead of
                   ' stopping the calculation.
                   f.Einmalkaution.Text = ""
                   Rechne(f, Sub(d) Assert.Equal(0.0, CDbl(Tabelle(d, 0)(5, 5))))
               End Sub)
    End Sub

    <Fact>
    Public Sub Lease_from_December_books_every_rate_as_expense()
        Ui.Run(Sub()
                   Dim f = Start()
                   Beispiel(f)
                   ' purchase and lease from 01.12.2019: the first year holds a single rate
                   f.AK_Datum.Value = #12/1/2019# : f.Sz_Datum.Value = #12/1/2019#
                   f.Zahlungsdatum.Value = #1/1/2020# : f.Tilgungsdatum.Value = #1/1/2020# : f.Zinsdatum.Value = #1/1/2020#
                   f.fgLRate(1, 1) = "01.12.2019" : f.fgSteuSatz(1, 1) = "2019"
                   Rechne(f, Sub(d)
                                 Dim aufwand = Tabelle(d, 14)
                                 ' The first year's expense is that single net rate of 2.000 /
                                 ' 1,19 ≈ 1.680,67.
                                 Assert.Equal(2000 / 1.19, CDbl(aufwand(1, 4)), 2)
                                 ' 36 rates and the special payment, net, spread over the years
                                 Assert.Equal(36 * 2000 / 1.19 + 10000 / 1.19, Enumerable.Range(1, aufwand.Rows.Count - 1).Sum(Function(r) CDbl(aufwand(r, 6))), 1.0)
                             End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub Closing_stays_open_when_the_save_it_asks_for_is_cancelled()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.Eigenkapital.Focus()
                   f.Eigenkapital.SelectAll()
                   ' Typing changes the data, so closing asks whether to save.
                   Ui.Type(f.Eigenkapital, "5000")
                   Ui.Press(f.Eigenkapital, Keys.Tab)
                   ' Ja to saving; the Save As dialog is cancelled
                   Ui.Answers.Enqueue(DialogResult.Yes)
                   f.Close()
                   Ui.Pump()
                   ' Cancelling the save leaves the form open and visible instead of closing it.
                   Assert.False(f.IsDisposed)
                   Assert.True(f.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub Yearly_loan_table_keeps_the_number_type_of_every_amount_column()
        Ui.Run(Sub()
                   Dim f = Start()
                   Beispiel(f)
                   ' the yearly table has 21 columns, the interest accrual table only 11
                   Rechne(f, Sub(d)
                                 ' Table index 2 is the yearly loan table.
                                 Dim jahre = Tabelle(d, 2)
                                 Assert.False(d.Label1.Visible)
                                 ' Range(5, Count − 5) covers every column from 5 to the last.
                                 ' Each of them must keep Double as its data type.
                                 Assert.All(Enumerable.Range(5, jahre.Cols.Count - 5), Sub(c) Assert.Equal(GetType(Double), jahre.Cols(c).DataType))
                             End Sub)
               End Sub)
    End Sub
End Class
