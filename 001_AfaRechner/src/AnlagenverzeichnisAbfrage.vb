''' <summary>
''' Dialog that asks for a fiscal year and a report variant, then passes them on through shared
''' variables. OK validates the year with export; only if export sets datok are the year and variant
''' stored, OKButton flagged and the form closed. Closing any other way leaves OKButton false, so
''' Berechnenaktion is set to 0.
''' </summary>
Public Class AnlagenverzeichnisAbfrage

    Dim datok As Boolean
    Dim OKButton As Boolean
    ''' <summary>
    ''' Runs on every close, including after OK, so the OKButton flag is what separates a confirmed
    ''' close from a cancelled one.
    ''' </summary>
    Private Sub AnlagenverzeichnisAbfrage_formclosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not OKButton Then
            Berechnenaktion = 0
        End If

    End Sub

    Private Sub AnlagenverzeichnisAbfrage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        OKButton = False
        rb1.Checked = True
        Combo1.SelectedIndex = 0
    End Sub

    Private Sub export()
        ' datok is only true when all three checks pass; each failure colours the field, shows a
        ' message in TTs and returns early.
        datok = False
        TTs.BackColor = Color.Empty
        TTs.Text = ""
        If W_Jahr.Text = Nothing Then
            TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
            TTs.Text = "Geben Sie das Wirtschaftsjahr ein - Format (JJJJ)."
            W_Jahr.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
            W_Jahr.Focus()
            Exit Sub
        Else
            W_Jahr.BackColor = Color.Empty
        End If
        If Len(W_Jahr.Text) < 4 Then
            TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
            TTs.Text = "Geben Sie das Wirtschaftsjahr ein - Format (JJJJ)."
            W_Jahr.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
            W_Jahr.Focus()
            Exit Sub
        Else
            W_Jahr.BackColor = Color.Empty
        End If
        Dim ni As Integer = Year(Today) + 150
        ' With the current year Y, Y+150 passes and Y+151 is rejected.
        If (W_Jahr.Value - (Year(Today))) > 150 Then
            TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
            TTs.Text = "Das maximale Bilanzjahr =" & ni
            W_Jahr.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
            W_Jahr.Focus()
            Exit Sub
        Else
            W_Jahr.BackColor = Color.Empty
        End If
        datok = True
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        export()
        If Not datok Then Exit Sub
        OKButton = True
        Berechnen_Index3 = W_Jahr.Value
        ' With rb2, Combo1's first entry gives 2 and any other entry gives 3; if neither button is
        ' checked, Berechnen_Index1 keeps its previous value.
        If rb1.Checked = True Then
            Berechnen_Index1 = 1
        ElseIf rb2.Checked = True Then
            If Combo1.SelectedIndex = 0 Then
                Berechnen_Index1 = 2
            Else
                Berechnen_Index1 = 3
            End If
        End If
        Me.Close()
    End Sub

    Private Sub Abbrechen_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Abbrechen_Button.Click
        Berechnenaktion = 0
        Me.Close()
    End Sub
End Class
