' Menu handlers on the main form route each menu choice to a calculator by selecting a tab of TabA
' and, for tabs 0 and 2, an entry of combo7 or combo12. A mouse-move routine builds a date from
' the hovered grid cell and shows the matching entries from fgE and Ffg as a tooltip. That routine
' has no Handles clause, so nothing in this file attaches it to an event.
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports C1.C1Pdf

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '*** FGS***
    Private Sub grid_MouseMove_veraltet(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim dat As Date
        Dim datstring, V_Text As String
        ' Any failure, such as a date cell CDate cannot convert, ends the routine silently and
        ' leaves the tooltip as it was.
        Try
            ' The hovered cell holds a day number, the mouse row is the month and cell (0,0) holds
            ' the year; cell "7" in row 3 under year 2024 gives "7.3.2024".
            Dim str As String = CStr(grid.Item(grid.MouseRow, grid.MouseCol))
            datstring = str & "." & grid.MouseRow & "." & grid.Item(0, 0)
            ' IsDate follows the current culture, so a day-first setting is needed for the string
            ' to read as day, month, year. When it is not a date, dat keeps its default value and
            ' the loops below still compare against it.
            If IsDate(datstring) And Len(str) > 0 Then
                dat = datstring
                datstring = CStr(dat)
            Else
                datstring = ""
            End If
            ' Column 2 of fgE and Ffg holds a date and column 1 the text to show. Starting at row
            ' 1, every row whose date matches adds a new line to the tooltip.
            For i = 1 To fgE.Rows.Count - 1
                If dat = CDate(fgE.Item(i, 2)) Then
                    V_Text = V_Text + vbCr + fgE.Item(i, 1)
                End If
            Next
            For i = 1 To Ffg.Rows.Count - 1
                If dat = CDate(Ffg.Item(i, 2)) Then
                    V_Text = V_Text + vbCr + Ffg.Item(i, 1)
                End If
            Next
            Me.ToolTip1.SetToolTip(Me.grid, V_Text)
        Catch : End Try
    End Sub

    '***Ratensparen***
    Private Sub RatensparenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RatensparenToolStripMenuItem.Click

    End Sub
    '*** Klage vor dem Finanzgericht ***
    Private Sub KlageVorDemFinanzgerichtToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    '*** Außergerichtliche Rechtsbehelfsfrist bei Verwaltungsakten des Finanzamtes ***
    Private Sub AußergerichtlicheRechtsbehelfsfristBeiVerwaltungsaktenDesFinanzamtesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AußergerichtlicheRechtsbehelfsfristBeiVerwaltungsaktenDesFinanzamtesToolStripMenuItem.Click
        ' combo7 positions 0 to 4 select the calculators of tab 0 in the order of these handlers.
        TabA.SelectedIndex = 0
        combo7.SelectedIndex = 0
    End Sub
    '*** Klage vor dem Finanzgericht ***
    Private Sub KlageVorDemFinanzgerichtToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KlageVorDemFinanzgerichtToolStripMenuItem1.Click
        TabA.SelectedIndex = 0
        combo7.SelectedIndex = 1
    End Sub
    '*** Mutterschutzfristen und Elternzeit ***
    Private Sub MutterschutzfristenUndElternzeitToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MutterschutzfristenUndElternzeitToolStripMenuItem1.Click
        TabA.SelectedIndex = 0
        combo7.SelectedIndex = 2
    End Sub
    '*** Kündigungsfristen ***
    Private Sub KündigungsfristenToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KündigungsfristenToolStripMenuItem1.Click
        TabA.SelectedIndex = 0
        combo7.SelectedIndex = 3
    End Sub
    '*** BGB-Fristen ***
    Private Sub BGBFristenToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BGBFristenToolStripMenuItem1.Click
        TabA.SelectedIndex = 0
        combo7.SelectedIndex = 4
    End Sub
    '*** Steuerliche und sozialversicherungsrechtliche Fristen ***
    Private Sub SteuerUndSVTermineToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SteuerUndSVTermineToolStripMenuItem.Click
        ' Tab 1 has no sub-selection, and tabs 3, 4 and 5 below are likewise chosen by tab index
        ' alone.
        TabA.SelectedIndex = 1
    End Sub
    '*** Datumsadditionen / -subtraktionen ***
    Private Sub DatumsAdditionSubtraktionToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DatumsAdditionSubtraktionToolStripMenuItem.Click
        ' Tab 2 menu items pick combo12 positions 0 to 3.
        TabA.SelectedIndex = 2 : combo12.SelectedIndex = 0
    End Sub
    '*** Anzahl der Tage berechnen ***
    Private Sub AnzahlTageBerechnenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AnzahlTageBerechnenToolStripMenuItem.Click
        TabA.SelectedIndex = 2 : combo12.SelectedIndex = 1
    End Sub
    '*** Anzahl der Arbeitstage in unterjährigen Zeiträumen ***
    Private Sub AnzahlArbeitstageunterjährigToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AnzahlArbeitstageunterjährigToolStripMenuItem.Click
        TabA.SelectedIndex = 2 : combo12.SelectedIndex = 2
    End Sub
    '*** Rechnungsabgrenzungsposten / Aufwandsverteilung ***
    Private Sub RechnungsabgrenzungspostenAufwandsverteilungToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RechnungsabgrenzungspostenAufwandsverteilungToolStripMenuItem.Click
        TabA.SelectedIndex = 2 : combo12.SelectedIndex = 3
    End Sub
    '*** Aufbewahrungsfristen ***
    Private Sub AufbewahrungsfristenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AufbewahrungsfristenToolStripMenuItem.Click
        TabA.SelectedIndex = 3
    End Sub
    '*** Teillohnzahlungszeiträume ***
    Private Sub TeillohnzahlungszeiträumeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TeillohnzahlungszeiträumeToolStripMenuItem.Click
        TabA.SelectedIndex = 4
    End Sub
    '*** Kalenderwochen ***
    Private Sub KalenderwochenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KalenderwochenToolStripMenuItem.Click
        TabA.SelectedIndex = 5
    End Sub

End Class
