''' <summary>
''' Applies the stored tooltip setting to ToolTip1 on both Form1 and Firma. It reads the same
''' comma-text grid that Verwaltung1 saves, at Verw_Speicherort. An empty cell or 0 shows tooltips
''' after 500 ms for 32 seconds. A value of 1 shows them after 50 ms for 5 seconds. A value of 2
''' switches them off with all delays at zero. Any other number leaves both tooltips as they were.
''' If the file cannot be read or the cell cannot be compared, the inner Catch applies the same
''' values as 0. The outer Catch reports anything that fails even there in a message box.
''' </summary>
Module modul
    Public Sub verwaltungladen()
        Try
            Dim fgVerw As New C1.Win.C1FlexGrid.C1FlexGrid
            Try

                fgVerw.LoadGrid(Verw_Speicherort, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
                'Tool-Tips lesen
                If CStr(fgVerw(1, 1)) = "" Then
                    Form1.ToolTip1.Active = True
                    Form1.ToolTip1.AutomaticDelay = 0
                    Form1.ToolTip1.AutoPopDelay = 32000
                    Form1.ToolTip1.InitialDelay = 500
                    Form1.ToolTip1.ReshowDelay = 100

                    Firma.ToolTip1.Active = True
                    Firma.ToolTip1.AutomaticDelay = 0
                    Firma.ToolTip1.AutoPopDelay = 32000
                    Firma.ToolTip1.InitialDelay = 500
                    Firma.ToolTip1.ReshowDelay = 100
                ElseIf fgVerw(1, 1) = 0 Then
                    Form1.ToolTip1.Active = True
                    Form1.ToolTip1.AutomaticDelay = 0
                    Form1.ToolTip1.AutoPopDelay = 32000
                    Form1.ToolTip1.InitialDelay = 500
                    Form1.ToolTip1.ReshowDelay = 100

                    Firma.ToolTip1.Active = True
                    Firma.ToolTip1.AutomaticDelay = 0
                    Firma.ToolTip1.AutoPopDelay = 32000
                    Firma.ToolTip1.InitialDelay = 500
                    Firma.ToolTip1.ReshowDelay = 100
                ElseIf fgVerw(1, 1) = 1 Then
                    Form1.ToolTip1.Active = True
                    Form1.ToolTip1.AutomaticDelay = 0
                    Form1.ToolTip1.AutoPopDelay = 5000
                    Form1.ToolTip1.InitialDelay = 50
                    Form1.ToolTip1.ReshowDelay = 100

                    Firma.ToolTip1.Active = True
                    Firma.ToolTip1.AutomaticDelay = 0
                    Firma.ToolTip1.AutoPopDelay = 5000
                    Firma.ToolTip1.InitialDelay = 50
                    Firma.ToolTip1.ReshowDelay = 100
                ElseIf fgVerw(1, 1) = 2 Then
                    Form1.ToolTip1.Active = False
                    Form1.ToolTip1.AutomaticDelay = 0
                    Form1.ToolTip1.AutoPopDelay = 0
                    Form1.ToolTip1.InitialDelay = 0
                    Form1.ToolTip1.ReshowDelay = 0

                    Firma.ToolTip1.Active = False
                    Firma.ToolTip1.AutomaticDelay = 0
                    Firma.ToolTip1.AutoPopDelay = 0
                    Firma.ToolTip1.InitialDelay = 0
                    Firma.ToolTip1.ReshowDelay = 0
                End If
            Catch
                ' Falls back to the default timings when the settings grid cannot be loaded or
                ' read.
                Form1.ToolTip1.Active = True
                Form1.ToolTip1.AutomaticDelay = 0
                Form1.ToolTip1.AutoPopDelay = 32000
                Form1.ToolTip1.InitialDelay = 500
                Form1.ToolTip1.ReshowDelay = 100

                Firma.ToolTip1.Active = True
                Firma.ToolTip1.AutomaticDelay = 0
                Firma.ToolTip1.AutoPopDelay = 32000
                Firma.ToolTip1.InitialDelay = 500
                Firma.ToolTip1.ReshowDelay = 100
            End Try
        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message, MsgBoxStyle.OkOnly)
        End Try

    End Sub

End Module
