''' <summary>
''' Dialog that collects the interest rate and tax treatment for a present-value calculation.
''' Loading sets defaults and clears abbrech. Abbrechen sets abbrech and closes. OK fills an empty
''' rate with 0, forces the rate to 12 when Vollversion is False, then closes.
''' </summary>
Public Class Barwert_Abfrage
    Dim prompt As String
    Dim reply As Object

    Private Sub Barwert_Abfrage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        KeyPreview = True
        rb1.Checked = True
        Barzins.Value = 10
        ' Reset on every load so a cancel from an earlier opening does not carry over.
        abbrech = False

        ToolTip1.SetToolTip(rb1, "Der Barwert der Investition wird ohne Berücksichtigung der Steuern berechnet.")
        ToolTip1.SetToolTip(rb2, "Es wird für jedes Jahr eine GuV mit Berechnung der Steuern vor und nach der Investiton ermittelt.")
        ToolTip1.SetToolTip(rb3, "Es wird für jedes Jahr eine GuV mit Berechnung der Steuern vor und nach der Investiton ermittelt." & Chr(13) & _
                                "Die Mehrsteuern aufgrund der Investition werden als Zahlungsvorgänge berücksichtigt.")

        ToolTip1.SetToolTip(GroupBox2, "Zinssatz für die Berechnung des Barwertes.")
        ToolTip1.SetToolTip(Barzins, "Zinssatz für die Berechnung des Barwertes.")
    End Sub

    Private Sub Abbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Abbrechen.Click
        abbrech = True
        Me.Close()
    End Sub

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        If Barzins.Text = "" Then Barzins.Text = "0"
        ' Without Vollversion, any entered rate is replaced by 12 and a notice is shown. The reply
        ' is never examined.
        If Vollversion = False Then
            Barzins.Value = 12
            prompt = "In der Testversion werden einige Eingabefelder überschrieben:" & Chr(13) & "Zins = 12%"
            reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")
        End If
        ' Closing here leaves abbrech False, which separates a confirmed dialog from a cancelled
        ' one.
        Me.Close()
    End Sub

End Class
