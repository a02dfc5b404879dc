''' <summary>
''' A settings dialog that keeps a single choice, the ComboV2 index, in cell (1,1) of a grid. The
''' grid is stored as comma text at Verw_Speicherort. Loading restores the choice, falling back to
''' index 0. Saving writes it back and calls verwaltungladen so the tooltips change at once.
''' </summary>
Public Class Verwaltung1
    Dim fgVerw As New C1.Win.C1FlexGrid.C1FlexGrid
    Private Sub Verwaltung1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            fgVerw.LoadGrid(Verw_Speicherort, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
            If CStr(fgVerw(1, 1)) = "" Then
                ComboV2.SelectedIndex = 0
            Else
                ' CByte throws on a non-numeric cell, and an index outside the list also throws;
                ' both land in the Catch.
                ComboV2.SelectedIndex = CByte(fgVerw(1, 1))
            End If
        Catch
            ComboV2.SelectedIndex = 0
        End Try

    End Sub

    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click

        fgVerw(1, 1) = ComboV2.SelectedIndex
        fgVerw.SaveGrid(Verw_Speicherort, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)

        'Übergabe an Form1
        verwaltungladen()

    End Sub
End Class
