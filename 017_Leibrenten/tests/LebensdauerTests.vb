Imports System.IO
Imports Leibrenten

' Trial mode: female, table 0 (BRD 1986/88, Tabelle 1 of sterbetafelDaten: women l70 = 81.459,
' l80 = 56.640). A woman born 01.01.1950 lives from 01.01.2020 to 01.01.2030 with
' 56.640 / 81.459 = 69,5319 %.
Public Class LebensdauerTests

    Private Shared Function Start() As Lebensdauer
        Dim f = Open(Of Lebensdauer)("Lebenserwartung und Sterbewahrscheinlichkeit")
        f.NeuToolStripMenuItem.PerformClick()
        f.Gebdatum1.Value = #1/1/1950#
        f.Stichtag.Value = #1/1/2020#
        f.Höchstdatum.Value = #1/1/2030#
        f.combo1.SelectedIndex = 0
        f.combo5.SelectedIndex = 3
        Ui.Reset()
        Return f
    End Function

    <Fact>
    Public Sub Probability_to_live_ten_more_years_in_trial_mode()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.Berechnen.PerformClick()
                   Assert.StartsWith(Trial, Ui.Messages.Single())
                   Assert.Equal(1, f.combo1.SelectedIndex)
                   Assert.Equal(0, f.combo5.SelectedIndex)
                   Assert.Equal(69.5319, CDbl(f.Proz2.Value), 4)
                   Assert.Equal(30.4681, CDbl(f.Proz1.Value), 4)
               End Sub)
    End Sub

End Class

' The mortality-table dialog, opened from a calculator's menu "Sterbetafeln".
Public Class SterbetafelTests

    <Fact>
    Public Sub View_built_in_and_generation_tables_copy_and_delete_a_user_table()
        Ui.Run(Sub()
                   Dim f = Open(Of Lebensdauer)("Lebenserwartung und Sterbewahrscheinlichkeit")
                   If File.Exists(StTafel_path.Replace("\", "/")) Then File.Delete(StTafel_path.Replace("\", "/"))
                   Dim shown = Ui.Shows(Of Sterbetafel_Anlegen)(
                       Sub() f.AnzeigenUndErstellenToolStripMenuItem.PerformClick(),
                       Sub(d)
                           d.Combo1.SelectedIndex = 0
                           ' row = age + 1; men in column 1, women in column 2 (BRD 1986/88: women l70 81.459)
                           Assert.Equal(81459.0, CDbl(d.fgSt(71, 2)))
                           Assert.False(d.fgSt.AllowEditing)
                           ' the 2004 generation table from G_Tafel_M.xls, column of birth year 1950
                           d.Combo1.SelectedIndex = 14
                           d.Geburtsjahr.Value = 1950
                           Assert.Equal(GTafel(1950, 70), CDbl(d.fgSt(71, 1)))
                           ' copy: a user table that can be edited, saved to StTafel_path
                           Ui.Answer = DialogResult.OK
                           d.ToolStripButton1_Kopieren.PerformClick()
                           Assert.True(d.fgSt.AllowEditing)
                           Assert.True(File.Exists(StTafel_path.Replace("\", "/")))
                           ' an edit that lets the survivors rise is refused
                           d.fgSt(72, 1) = 999999
                           d.ToolStripButtonSpeichern.PerformClick()
                           Assert.Equal("Die Zahl der Überlebenden muss größer sein als die nachfolgende Zahl der Überlebenden.", d.TTs.Text)
                           d.fgSt(72, 1) = d.fgSt(73, 1)
                           d.ToolStripButtonSpeichern.PerformClick()
                           Assert.Equal("", d.TTs.Text)
                           ' delete (two Yes answers)
                           Ui.Messages.Clear()
                           d.ToolStripButton_Löschen.PerformClick()
                           Assert.Equal(2, Ui.Messages.Count)
                           Assert.StartsWith("Wollen Sie die Sterbetafel", Ui.Messages(0))
                       End Sub,
                       Sub(d) d.Close())
                   Assert.True(shown)
                   ' the calculator's list: 16 built-in tables, the user table is gone again
                   Assert.Equal(16, f.combo5.Items.Count)
               End Sub)
    End Sub

    ''' <summary>Survivors at an age in the shipped G_Tafel_M.xls: row 1 birth years, row age + 2.</summary>
    Private Shared Function GTafel(jahr As Integer, alter As Integer) As Double
        Dim g = Ui.ReadExcel(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "G_Tafel_M.xls"))
        For c = 2 To g.Cols.Count - 1
            If CInt(g(1, c)) = jahr Then Return CDbl(g(alter + 2, c))
        Next
        Return -1
    End Function
End Class
