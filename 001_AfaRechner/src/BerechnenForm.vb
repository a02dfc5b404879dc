''' <summary>
''' Dialog zur Auswahl der Berechnungstypen
''' Klasse: BerechnenForm
''' </summary>
Public Class BerechnenForm
    ''' <summary>
    ''' Checking rb1 here fires rb1_CheckedChanged, so Berechnenaktion is 1 before the user touches
    ''' anything.
    ''' </summary>
    Private Sub Berechnen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        rb1.Checked = True
    End Sub


    Private Sub rb1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb1.CheckedChanged
        Aktion()
    End Sub

    Private Sub rb2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb2.CheckedChanged
        Aktion()
    End Sub
    ''' <summary>
    ''' Maps the checked radio button to Berechnenaktion 1 to 3; if none is checked, the previous
    ''' value is kept.
    ''' </summary>
    Private Sub Aktion()
        If rb1.Checked Then
            Berechnenaktion = 1
        ElseIf rb2.Checked Then
            Berechnenaktion = 2
        ElseIf rb3.Checked Then
            Berechnenaktion = 3
        End If
    End Sub

    ''' <summary>
    ''' A value of 0 tells callers that the dialog was cancelled and no calculation was chosen.
    ''' </summary>
    Private Sub Abbrechen_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Abbrechen_Button.Click
        Berechnenaktion = 0
        Me.Close()
    End Sub

    ''' <summary>
    ''' The value is read from the radio buttons again so it matches the current choice. This dialog
    ''' is closed before the matching query dialog is shown modally.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Call Aktion()
        Me.Cursor = Cursors.WaitCursor
        Me.Close()
        If Berechnenaktion = 1 Then
            AnlagenkarteiAbfrage.ShowDialog()
        ElseIf Berechnenaktion = 2 Then
            AnlagenspiegelAbfrage.ShowDialog()
        ElseIf Berechnenaktion = 3 Then
            AnlagenverzeichnisAbfrage.ShowDialog()
        End If
        ' If the sub-dialog set Berechnenaktion to 0, it stays 0. Otherwise it is rebuilt from
        ' the radio buttons.
        If Berechnenaktion <> 0 Then
            Call Aktion()
        End If
        Me.Cursor = Cursors.Default
    End Sub
End Class
