''' <summary>
''' Asks whether a payment that falls on the valuation date belongs to the present value; the
''' answer sets Einbeziehen (the callers set it to True before they show the dialog).
''' </summary>
Public Class Abfrage
    Inherits System.Windows.Forms.Form

    Friend WithEvents Frage As New Label With {.AutoSize = False, .Location = New Point(12, 12), .Size = New Size(330, 40),
        .Text = "Die Zahlung ist am Bewertungsstichtag fällig. Soll sie in den Barwert einbezogen werden?"}
    Friend WithEvents Ja As New Button With {.Text = "Ja", .Location = New Point(166, 60), .DialogResult = DialogResult.Yes}
    Friend WithEvents Nein As New Button With {.Text = "Nein", .Location = New Point(256, 60), .DialogResult = DialogResult.No}

    Public Sub New()
        Text = "Zahlung am Bewertungsstichtag"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(354, 96)
        Controls.AddRange(New Control() {Frage, Ja, Nein})
        AcceptButton = Ja
        CancelButton = Nein
    End Sub

    Private Sub Ja_Click(sender As Object, e As EventArgs) Handles Ja.Click
        Einbeziehen = True
    End Sub

    Private Sub Nein_Click(sender As Object, e As EventArgs) Handles Nein.Click
        Einbeziehen = False
    End Sub
End Class
