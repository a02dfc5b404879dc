Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Leibrenten.Auswahl
        End Sub
    End Class
End Namespace
