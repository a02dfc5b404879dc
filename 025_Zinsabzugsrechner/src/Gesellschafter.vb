''' <summary>
''' Lets the user pick the partner count, saves it to Anzahl_Gesellschafter and to a file under
''' appdatapath, then closes.
''' </summary>
Public Class Gesellschafter


    Private Sub Gesellschafter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim tooltip As String = "Die maximale Anzahl der Gesellschafter kann nach einer Neuanlage eines Mandanten nicht mehr geändert werden."
        combo1.SelectedIndex = 9    'Anzahl Gesellschafter
        ToolTip1.SetToolTip(GroupBox1, tooltip)
        ToolTip1.SetToolTip(combo1, tooltip)

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Anzahl_Gesellschafter = CShort(combo1.SelectedIndex)
        Dim abfrage As Object = MsgBox("Die Einstellung wird erst beim Neustart oder Neuanlage eines Mandanten wirksam.", , "Anzahl Gesellschafter")
        FileOpen(1, appdatapath & "\Gesellschafter_Anzahl", OpenMode.Random)
        ' Writes the combo index as record 1 of a random-access file; Load defaults the selection
        ' to index 9.
        FilePutObject(1, combo1.SelectedIndex, 1)
        FileClose(1)
        Me.Close()
    End Sub


End Class
