Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Rückstellungen_BilMoG.Form1
        End Sub
    End Class
End Namespace
