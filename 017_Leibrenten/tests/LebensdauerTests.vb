Imports System.IO
Imports Leibrenten

' Trial mode: female, table 0 (BRD 1986/88, Tabelle 1 of sterbetafelDaten: women l70 = 81.459,
' l80 = 56.640). A woman born 01.01.1950 lives from 01.01.2020 to 01.01.2030 with
' 56.640 / 81.459 = 69,5319 %.
Public Class LebensdauerTests

    ''' <summary>
    ''' Sets the inputs every Lebensdauer test starts from. It is `Friend Shared` so the file tests
    ''' in the next class can reuse it.
    ''' </summary>
    Friend Shared Function Start() As Lebensdauer
        Dim f = Open(Of Lebensdauer)("Lebenserwartung und Sterbewahrscheinlichkeit")
        f.NeuToolStripMenuItem.PerformClick()
        f.Gebdatum1.Value = #1/1/1950#
        f.Stichtag.Value = #1/1/2020#
        f.Höchstdatum.Value = #1/1/2030#
        f.combo1.SelectedIndex = 0
        f.combo5.SelectedIndex = 3
        ' Set-up messages are cleared, so the trial message is the click's single message.
        Ui.Reset()
        Return f
    End Function

    <Fact>
    Public Sub Probability_to_live_ten_more_years_in_trial_mode()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.Berechnen.PerformClick()
                   Assert.StartsWith(Trial, Ui.Messages.Single())
                   ' Trial mode forces the woman and the first table, whatever was chosen before.
                   Assert.Equal(1, f.combo1.SelectedIndex)
                   Assert.Equal(0, f.combo5.SelectedIndex)
                   Assert.Equal(69.5319, CDbl(f.Proz2.Value), 4)
                   ' The death probability is the complement of the survival probability: 100 −
                   ' 69,5319 = 30,4681.
                   Assert.Equal(30.4681, CDbl(f.Proz1.Value), 4)
               End Sub)
    End Sub

    <Fact>
    Public Sub A_number_typed_into_an_empty_box_counts_as_a_change()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' The interest box and the New item go to the same shared check the other
                   ' calculators use.
                   Leeres_Zahlenfeld_geändert(f.Zins, f.NeuToolStripMenuItem)
               End Sub)
    End Sub

End Class

''' <summary>
''' Saves and reopens a case. It is kept in its own class and reuses `LebensdauerTests.Start`.
''' </summary>
Public Class LebensdauerFileTests

    <Fact>
    Public Sub Save_and_open_restore_the_inputs()
        Ui.Run(Sub()
                   Dim f = LebensdauerTests.Start()
                   f.Notiz.Text = "Notiz, mit Komma"
                   ' `.L8R` is the ending the saved file gets here.
                   Dim file = Speichern_unter(f.SpeichernUnterToolStripMenuItem1, "fall.L8R")
                   f.NeuToolStripMenuItem.PerformClick()
                   ' New sets the birth date to today. The 1950 date read next can therefore only
                   ' come from the file.
                   Assert.Equal(Today, CDate(f.Gebdatum1.Value))
                   Datei_öffnen(f.ÖffnenToolStripMenuItem, file)
                   Assert.Equal(#1/1/1950#, CDate(f.Gebdatum1.Value))
                   Assert.Equal(#1/1/2020#, CDate(f.Stichtag.Value))
                   Assert.Equal(#1/1/2030#, CDate(f.Höchstdatum.Value))
                   ' No calculation ran before saving, so the file holds the choices as entered (0
                   ' and 3), not the trial replacements.
                   Assert.Equal(0, f.combo1.SelectedIndex)
                   Assert.Equal(3, f.combo5.SelectedIndex)
                   Assert.Equal("Notiz, mit Komma", f.Notiz.Text)
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub
End Class

' The mortality-table dialog, opened from a calculator's menu "Sterbetafeln".
Public Class SterbetafelTests

    <Fact>
    Public Sub View_built_in_and_generation_tables_copy_and_delete_a_user_table()
        Ui.Run(Sub()
                   ' The table dialog opens from the calculator's menu, so a calculator form is
                   ' opened first.
                   Dim f = Open(Of Lebensdauer)("Lebenserwartung und Sterbewahrscheinlichkeit")
                   ' Any saved user table is removed first. The dialog then starts with the
                   ' built-in tables only.
                   If File.Exists(StTafel_path.Replace("\", "/")) Then File.Delete(StTafel_path.Replace("\", "/"))
                   ' `Shows` runs the first action to open the dialog, then the checks on it, then
                   ' the closing action. It returns whether the dialog appeared.
                   Dim shown = Ui.Shows(Of Sterbetafel_Anlegen)(
                       Sub() f.AnzeigenUndErstellenToolStripMenuItem.PerformClick(),
                       Sub(d)
                           ' Index 0 is the first built-in table, the one the comment below
                           ' quotes.
                           d.Combo1.SelectedIndex = 0
                           ' row = age + 1; men in column 1, women in column 2 (BRD 1986/88: women l70 81.459)
                           Assert.Equal(81459.0, CDbl(d.fgSt(71, 2)))
                           ' Built-in tables are shown read-only. Only a copy can be edited.
                           Assert.False(d.fgSt.AllowEditing)
                           ' the 2004 generation table from G_Tafel_M.xls, column of birth year 1950
                           d.Combo1.SelectedIndex = 14
                           d.Geburtsjahr.Value = 1950
                           ' The expected value is read from the shipped workbook through
                           ' `GTafel`, not typed in.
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
                           ' An equal value passes. The check refuses only a survivor count that
                           ' rises above the one before it.
                           d.fgSt(72, 1) = d.fgSt(73, 1)
                           d.ToolStripButtonSpeichern.PerformClick()
                           ' An empty status line marks a save that was accepted.
                           Assert.Equal("", d.TTs.Text)
                           ' delete (two Yes answers)
                           Ui.Messages.Clear()
                           d.ToolStripButton_Löschen.PerformClick()
                           ' Deleting asks twice, and each question is recorded as a message.
                           Assert.Equal(2, Ui.Messages.Count)
                           Assert.StartsWith("Wollen Sie die Sterbetafel", Ui.Messages(0))
                       End Sub,
                       Sub(d) d.Close())
                   ' The dialog was shown, so the checks above really ran.
                   Assert.True(shown)
                   ' the calculator's list: 16 built-in tables, the user table is gone again
                   Assert.Equal(16, f.combo5.Items.Count)
               End Sub)
    End Sub

    ''' <summary>Opens the mortality-table dialog from the calculator's menu, with no user table yet.</summary>
    Private Shared Sub Dialog(act As Action(Of Sterbetafel_Anlegen))
        ' The file is deleted before and after. Each test starts without a user table and leaves
        ' none behind for the next.
        Dim f = Open(Of Lebensdauer)("Lebenserwartung und Sterbewahrscheinlichkeit")
        Dim tafel = StTafel_path.Replace("\", "/")
        If File.Exists(tafel) Then File.Delete(tafel)
        ' The checks are passed in as the dialog's action. The dialog is closed afterwards, and
        ' the assertion fails if it never appeared.
        Assert.True(Ui.Shows(Of Sterbetafel_Anlegen)(Sub() f.AnzeigenUndErstellenToolStripMenuItem.PerformClick(), act, Sub(d) d.Close()))
        If File.Exists(tafel) Then File.Delete(tafel)
    End Sub

    <Fact>
    Public Sub Create_and_edit_a_user_table()
        Ui.Run(Sub() Dialog(Sub(d)
                                ' "Neu": a blank slot after the 16 built-in tables, 100.000 alive at age 0
                                d.ToolStripButtonNeu.PerformClick()
                                ' The 16 built-in tables use indices 0 to 15, so a new table takes
                                ' index 16.
                                Assert.Equal(16, d.Combo1.SelectedIndex)
                                Assert.True(d.fgSt.AllowEditing)
                                ' Row 1 is age 0, which starts at 100.000 alive for men.
                                Assert.Equal(100000.0, CDbl(d.fgSt(1, 1)))
                                ' without a name nothing is saved
                                d.ToolStripButtonSpeichern.PerformClick()
                                ' A save without a name is refused with this message, and nothing
                                ' is written.
                                Assert.Equal("Sie müssen einen Namen für die Sterbetafel eingeben.", d.TTs.Text)
                                d.Combo1.Text = "Eigene Tafel"
                                ' Row 2 is age 1. Men and women each get their own value.
                                d.fgSt(2, 1) = 99000
                                d.fgSt(2, 2) = 99500
                                d.ToolStripButtonSpeichern.PerformClick()
                                Assert.Equal("", d.TTs.Text)
                                ' The user table is written as the file `Sterbetafeln` in the
                                ' program's data folder.
                                Assert.True(File.Exists(Path.Combine(appdatapath, "Sterbetafeln")))   ' in the data folder
                                ' shown again from the saved file
                                d.Combo1.SelectedIndex = 0
                                d.Combo1.SelectedIndex = 16
                                Assert.Equal("Eigene Tafel", d.Combo1.Text)
                                Assert.Equal(99000.0, CDbl(d.fgSt(2, 1)))
                                Assert.Equal(99500.0, CDbl(d.fgSt(2, 2)))
                                ' Ages never entered read back as 0.
                                Assert.Equal(0.0, CDbl(d.fgSt(3, 1)))
                                Assert.Empty(Ui.Messages)
                            End Sub))
    End Sub

    <Fact>
    Public Sub Beenden_closes_the_dialog_with_nothing_pending()
        Ui.Run(Sub() Dialog(Sub(d)
                                ' With nothing changed, Beenden closes the dialog without a save
                                ' prompt.
                                d.BeendenToolStripMenuItem.PerformClick()
                                Assert.False(d.Visible)
                                Assert.Empty(Ui.Messages)
                            End Sub))
    End Sub

    <Fact>
    Public Sub Excel_export_and_import_as_a_user_table()
        Ui.Run(Sub() Dialog(Sub(d)
                                d.Combo1.SelectedIndex = 0
                                Dim xls = Export(".xls")
                                d.ToolStripExcel.PerformClick()
                                ' Mono hands no document to the desktop's opener (README): the export's own message
                                Assert.Equal({"Fehler: Access denied"}, Ui.Messages.ToArray())
                                ' The grid keeps its single fixed column after the export.
                                Assert.Equal(1, d.fgSt.Cols.Fixed)
                                ' written whole: age in column A, BRD 1986/88 women l70 = 81.459 in column C
                                Dim back = Ui.ReadExcel(xls)
                                ' Sheet rows match grid rows: row 0 holds the headings and row 71
                                ' holds age 70.
                                Assert.Equal(70.0, CDbl(back(71, 0)))
                                Assert.Equal(81459.0, CDbl(back(71, 2)))
                                ' the sheet as the import's notice asks for it: men in column A, women in column B, no headings, age 0 first
                                Dim tafel = Ui.TestFile("Import.xls")
                                Dim wb As New C1.C1Excel.C1XLBook()
                                ' The loop starts at row 1 to skip the headings. Men go to column
                                ' A and women to column B, from sheet row 0 (age 0) down.
                                For r = 1 To back.Rows.Count - 1
                                    wb.Sheets(0)(r - 1, 0).Value = back(r, 1)
                                    wb.Sheets(0)(r - 1, 1).Value = back(r, 2)
                                Next
                                wb.Save(tafel)
                                ' the import (its notice answered OK) fills a new slot, which asks for a name
                                Ui.Messages.Clear()
                                ' OK answers the import's notice. The queued path answers the file
                                ' dialog that follows.
                                Ui.Answer = DialogResult.OK
                                Ui.Files.Enqueue(tafel)
                                d.ToolStripButton1.PerformClick()
                                Assert.StartsWith("Es muss eine Excel 97-2003- Arbeitsmappe importiert werden.", Ui.Messages.Single())
                                ' Like New, the import fills the free slot after the built-in
                                ' tables.
                                Assert.Equal(16, d.Combo1.SelectedIndex)
                                ' 116 rows of data cover the ages 0 to 115.
                                Assert.Equal({0, 115}, {CInt(d.fgSt(1, 0)), CInt(d.fgSt(116, 0))})   ' ages 0 to 115
                                Assert.Equal({100000.0, 100000.0}, {CDbl(d.fgSt(1, 1)), CDbl(d.fgSt(1, 2))})
                                ' The men's value is compared with the exported sheet rather than
                                ' a typed number.
                                Assert.Equal({CDbl(back(71, 1)), 81459.0}, {CDbl(d.fgSt(71, 1)), CDbl(d.fgSt(71, 2))})
                                ' The imported table has no name yet, so the save check's message
                                ' is already showing.
                                Assert.Equal("Sie müssen einen Namen für die Sterbetafel eingeben.", d.TTs.Text)
                                d.Combo1.Text = "Import"
                                d.ToolStripButtonSpeichern.PerformClick()
                                Assert.Equal("", d.TTs.Text)
                                ' Switching away and back again reads the saved import from the
                                ' file.
                                d.Combo1.SelectedIndex = 0
                                d.Combo1.SelectedIndex = 16
                                Assert.Equal("Import", d.Combo1.Text)
                                Assert.Equal(81459.0, CDbl(d.fgSt(71, 2)))
                            End Sub))
    End Sub

    <Fact>
    Public Sub Print_preview_and_Pdf_of_a_table()
        Ui.Run(Sub() Dialog(Sub(d)
                                d.Combo1.SelectedIndex = 0
                                ' The print button shows the table in the print preview.
                                d.p.PerformClick()
                                ' 116 ages do not fit on one page
                                Assert.True(Ui.PreviewPages.Single() >= 2)
                                ' The preview's title names the table that is showing.
                                Assert.Equal("Sterbetafel : " & d.Combo1.Text, Ui.Dialogs.Single())
                                Dim pdf = Export(".pdf")
                                d.PDF_Export.PerformClick()
                                Assert.True(New FileInfo(pdf).Length > 1000)
                            End Sub))
    End Sub

    ''' <summary>Survivors at an age in the shipped G_Tafel_M.xls: row 0 birth years, row age + 1.</summary>
    Private Shared Function GTafel(jahr As Integer, alter As Integer) As Double
        ' The workbook holds birth years in row 0, one per column, and the survivors at age n in
        ' row n + 1.
        Dim g = Ui.ReadExcel(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "G_Tafel_M.xls"))
        For c = 1 To g.Cols.Count - 1
            If CInt(g(0, c)) = jahr Then Return CDbl(g(alter + 1, c))
        Next
        ' −1 is returned for a year that is not in the sheet. Survivor counts are never negative,
        ' so the caller's assertion then fails.
        Return -1
    End Function

    <Fact>
    Public Sub Cancel_on_closing_after_a_refused_save_keeps_the_dialog_open()
        Ui.Run(Sub() Dialog(Sub(d)
                                ' A new table with one edit is left unsaved, because the save is
                                ' refused for lack of a name.
                                d.ToolStripButtonNeu.PerformClick()
                                d.fgSt(2, 1) = 99000
                                d.ToolStripButtonSpeichern.PerformClick()
                                Assert.Equal("Sie müssen einen Namen für die Sterbetafel eingeben.", d.TTs.Text)
                                ' closed as by the window's X, the save prompt answered Cancel
                                Ui.Answer = DialogResult.Cancel
                                ' Closing with unsaved data asks first. Cancel keeps the dialog
                                ' open with the edit intact.
                                d.Close()
                                Assert.StartsWith("Nicht gespeicherte Daten", Ui.Messages.Last())
                                Assert.True(d.Visible)
                                Assert.Equal(99000.0, CDbl(d.fgSt(2, 1)))
                                ' No answers the prompt that the Dialog helper's own closing call
                                ' raises, so the dialog can close at the end.
                                Ui.Answer = DialogResult.No
                            End Sub))
    End Sub
End Class
