Imports C1.Win.C1FlexGrid
Namespace Global.Steuerberatertabellen_2013_dll
    ''' <summary>
    ''' Viewer of the fee tables A to E of this library: shows the chosen table of the chosen
    ''' ordinance and the full (10/10) fee for a Gegenstandswert.
    ''' </summary>
    Public Class Form1
        ''' <summary>
        ''' Set only through Datenübernahme_KreditEinfach and read once in Form1_Load, so it must be
        ''' set before the form is shown.
        ''' </summary>
        Private syvibex As Boolean

        ''' <summary>Takes the caller's edition flag before ShowDialog; it names the window.</summary>
        Public Sub Datenübernahme_KreditEinfach(ByVal syvibex As Boolean)
            Me.syvibex = syvibex
        End Sub

        Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            ' The title gets its suffix only when the flag is True.
            Me.Text = "Tabellen A-E" & If(syvibex, " - dalbera.example", "")
            ' The first assignment raises Auswahl_Changed while Combo2 is still unselected, so it
            ' returns early; the second assignment fills the grid.
            Combo1.SelectedIndex = 0
            Combo2.SelectedIndex = 0
        End Sub

        Private Sub Auswahl_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo1.SelectedIndexChanged, Combo2.SelectedIndexChanged, Gegwert.TextChanged
            If Combo1.SelectedIndex < 0 Or Combo2.SelectedIndex < 0 Then Exit Sub
            Dim wert, Gebühr As Double
            ' Text that does not parse counts as 0, and the shown table routines answer that with
            ' their lowest row's fee.
            If Not Double.TryParse(Gegwert.Text, wert) Then wert = 0
            fg.Clear()
            ' The routines write their rows into this grid and read them back, so it needs room
            ' for the longest table (85 rows in Db) before it is trimmed.
            fg.Rows.Count = 100
            fg.Item(0, 1) = "Gegenstandswert €"
            fg.Item(0, 2) = "Gebühr € (10/10)"
            ' Combo2 index 0 picks the _Neu routines, and any other index picks the older ones.
            Dim neu As Boolean = Combo2.SelectedIndex = 0
            ' Last table row for each Combo1 index, matching the shown _Neu routines: 61 for B, 23
            ' for C and 85 for Db.
            Dim zeilen() As Integer = {49, 61, 23, 59, 85, 47}
            Select Case Combo1.SelectedIndex
                Case 0 : If neu Then StGebVTabA1_Neu(wert, Gebühr, fg) Else StGebVTabA1(wert, Gebühr, fg)
                Case 1 : If neu Then StGebVTabB1_Neu(wert, Gebühr, fg) Else StGebVTabB1(wert, Gebühr, fg)
                Case 2 : If neu Then StGebVTabC1_Neu(wert, Gebühr, fg) Else StGebVTabC1(wert, Gebühr, fg)
                Case 3 : If neu Then StGebVTabDa1_Neu(wert, Gebühr, fg) Else StGebVTabDa1(wert, Gebühr, fg)
                Case 4 : If neu Then StGebVTabDb1_Neu(wert, Gebühr, fg) Else StGebVTabDb1(wert, Gebühr, fg)
                Case 5 : If neu Then StGebVTabE1_Neu(wert, Gebühr, fg) Else StGebVTabE1(wert, Gebühr, fg)
            End Select
            ' Row 0 is the header, so n table rows need n + 1 rows; the unused rows of the 100 are
            ' dropped.
            fg.Rows.Count = zeilen(Combo1.SelectedIndex) + 1
            ' Separators follow the current culture, so 2399 shows as 2.399,00 € under German
            ' settings.
            Ergebnis.Text = Format(Gebühr, "#,##0.00") & " €"
        End Sub

        Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
            Me.Close()
        End Sub
    End Class
End Namespace
