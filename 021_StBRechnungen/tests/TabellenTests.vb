Imports C1.Win.C1FlexGrid
Imports Steuerberatertabellen_2013

''' <summary>
''' The fee tables of 008 (StBGebV until 2012, StBVV from 2013) against the figures of the
''' ordinance: the StBVV raised every fee of tables A to E by 5 % (rounded to whole euros).
''' </summary>
Public Class TabellenTests
    Private Delegate Sub Tabelle(wert As Double, ByRef gebühr As Double, ta As C1FlexGrid)

    Private Shared Function Gebühr(t As Tabelle, wert As Double) As Double
        Return Ui.Run(Function()
                          Dim ta As New C1FlexGrid
                          ta.Rows.Count = 100 : ta.Cols.Count = 3
                          Dim g As Double
                          t(wert, g, ta)
                          Return g
                      End Function)
    End Function

    <Fact>
    Public Sub A_value_takes_the_fee_of_the_first_limit_that_reaches_it()
        Assert.Equal(26, Gebühr(AddressOf StGebVTabA1_Neu, 0))
        Assert.Equal(510, Gebühr(AddressOf StGebVTabA1_Neu, 10000))
        Assert.Equal(552, Gebühr(AddressOf StGebVTabA1_Neu, 10001))
        Assert.Equal(2867, Gebühr(AddressOf StGebVTabA1_Neu, 600000))
    End Sub

    <Fact>
    Public Sub Above_the_table_each_started_step_adds_the_amount_of_its_tier()
        ' A: 2.867 € at 600.000 €, + 126 € per started 50.000 € to 5 Mio., then 95 €
        Assert.Equal(2867 + 126, Gebühr(AddressOf StGebVTabA1_Neu, 620000))
        Assert.Equal(2867 + 88 * 126 + 95, Gebühr(AddressOf StGebVTabA1_Neu, 5050000))
        ' E: 3.146 € at 500.000 €, + 158 € per started 50.000 € (old: 2.996 € and 150 €)
        Assert.Equal(3146 + 3 * 158, Gebühr(AddressOf StGebVTabE1_Neu, 620000))
        Assert.Equal(2996 + 3 * 150, Gebühr(AddressOf StGebVTabE1, 620000))
    End Sub

    <Fact>
    Public Sub Table_B_above_250_million_adds_573_per_started_25_million()
        ' B: 5.832 € at 50 Mio., + 15 · 230 € to 125 Mio., + 10 · 402 € to 250 Mio., then 573 €
        ' per started 25 Mio. (old: 546 €; 546 * 1,05 = 573,3)
        Assert.Equal(5554 + 15 * 219 + 10 * 383 + 546, Gebühr(AddressOf StGebVTabB1, 275000000))
        Assert.Equal(5832 + 15 * 230 + 10 * 402 + 573, Gebühr(AddressOf StGebVTabB1_Neu, 275000000))
    End Sub

    <Fact>
    Public Sub StBVV_fees_are_the_old_fees_raised_by_five_percent()
        Assert.Equal(486, Gebühr(AddressOf StGebVTabA1, 10000))
        Assert.Equal(510, Gebühr(AddressOf StGebVTabA1_Neu, 10000))       ' 486 * 1,05 = 510,3
        Assert.Equal(172, Gebühr(AddressOf StGebVTabB1, 30000))
        Assert.Equal(181, Gebühr(AddressOf StGebVTabB1_Neu, 30000))       ' 172 * 1,05 = 180,6
        Assert.Equal(58, Gebühr(AddressOf StGebVTabC1, 15000))
        Assert.Equal(61, Gebühr(AddressOf StGebVTabC1_Neu, 15000))        ' 58 * 1,05 = 60,9
        Assert.Equal(296, Gebühr(AddressOf StGebVTabDa1, 40))
        Assert.Equal(311, Gebühr(AddressOf StGebVTabDa1_Neu, 40))         ' 296 * 1,05 = 310,8
        Assert.Equal(970, Gebühr(AddressOf StGebVTabDb1, 160000))
        Assert.Equal(1019, Gebühr(AddressOf StGebVTabDb1_Neu, 160000))    ' 970 * 1,05 = 1.018,5
    End Sub
End Class
