' Resets the input controls of a tabbed date calculator when a tab is being selected, copies one
' C1FlexGrid's content into the grid fga, and hides the splash screen on a timer tick. The
' Selecting handler first calls ZMatrix_löschen, then sets defaults chosen by TabA.SelectedIndex,
' and finally resets the fg font and calls ein_ausblenden. Errors in both handlers are shown in a
' message box.
Option Explicit On

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Events"
    Private Sub tabA_deselecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles TabA.Selecting
        Try
            ZMatrix_löschen()
            If TabA.SelectedIndex = 2 Then
                Startdatum.Value = Today
                combo10.SelectedIndex = 0
                TagW.Value = 0 : WochenW.Value = 0 : MonateW.Value = 0 : JahreW.Value = 0

            ElseIf TabA.SelectedIndex = 1 Then
                gestartet = False
                Combo5.SelectedIndex = 2 : Combo4.SelectedIndex = 0
                gestartet = True
                ' A year text that is not exactly four characters long, for example an empty one,
                ' is replaced by the current year.
                If Len(JahrK.Text) <> 4 Then
                    JahrK.Value = Year(Today)
                End If

            ElseIf TabA.SelectedIndex = 4 Then
                Betrag.Value = 0

                'Lohnzahlung
                StDatc.Value = DateSerial(Year(Today), Today.Month, 1)
                ' Day 0 of the next month gives the last day of the current month. In December,
                ' Month+1 is 13, which rolls into January of the following year, so day 0 gives 31
                ' December.
                EDatc.Value = DateSerial(Year(Today), Today.Month + 1, 0)
                combo15.SelectedIndex = 0 : combo14.SelectedIndex = 0
                T1c.Value = 8 : T2c.Value = 8 : T3c.Value = 8
                T4c.Value = 8 : T5c.Value = 8 : T6c.Value = 0 : T7c.Value = 0

            ElseIf TabA.SelectedIndex = 3 Then
                Aufbewahrungsfrist_berechnen()
            End If

            fg.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, System.Byte))
            ein_ausblenden()
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub fgwandeln(ByVal fgÜ As C1.Win.C1FlexGrid.C1FlexGrid)
        Try
            ' The target is sized to match the source and has no fixed rows or columns, so every
            ' copied cell becomes ordinary data.
            fga.Rows.Count = fgÜ.Rows.Count
            fga.Cols.Count = fgÜ.Cols.Count
            fga.Cols.Fixed = 0 : fga.Rows.Fixed = 0

            ' This also clears the fixed rows and columns of the source grid for the copy, so every
            ' source cell is copied as ordinary data. They are restored after the copy.
            Dim fixedCols As Integer = fgÜ.Cols.Fixed
            Dim fixedRows As Integer = fgÜ.Rows.Fixed
            fgÜ.Cols.Fixed = 0 : fgÜ.Rows.Fixed = 0

            For i = 0 To fgÜ.Cols.Count - 1
                fga.Cols(i).Width = fgÜ.Cols(i).Width
            Next

            For i = 0 To fgÜ.Rows.Count - 1
                For j = 0 To fgÜ.Cols.Count - 1
                    fga.Item(i, j) = fgÜ.Item(i, j)
                Next
            Next
            fgÜ.Cols.Fixed = fixedCols : fgÜ.Rows.Fixed = fixedRows

            ' The alignment is set only when column 2 exists.
            If fga.Cols.Count > 2 Then
                fga.Cols(2).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
#End Region

#Region "Split Menü"
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            ' Any exception while hiding the splash screen is ignored.
            My.Forms.SplashScreen1.Hide()
        Catch
        End Try
    End Sub

#End Region

End Class
