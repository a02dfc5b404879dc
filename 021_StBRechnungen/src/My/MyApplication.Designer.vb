Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.StBRechnungen.form3
        End Sub
    End Class
End Namespace
