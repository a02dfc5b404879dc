''' <summary>
''' Dialog that asks for the fiscal year, one of two layouts (rA1/rA2) and an output mode (print, or
''' export chosen in combo1), then passes them on through the shared variables Berechnen_Index1,
''' Berechnen_Index2 and Berechnen_Index3. OK first runs export(), which only validates W_Jahr and
''' sets datok; the dialog closes only when that passes. Every close without a successful OK sets
''' Berechnenaktion to 0.
''' </summary>
Public Class AnlagenspiegelAbfrage
    Dim datok As Boolean
    Dim OKButton As Boolean


    Private Sub AnlagenspiegelAbfrage_formclosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' OKButton is set only after validation passes, so closing by the window button also
        ' counts as cancel.
        If OKButton = False Then

            Berechnenaktion = 0
        End If
    End Sub
   
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' export() writes no data; it only sets datok and shows any error in TTs.
        Call export()
        If datok = False Then
            Exit Sub
        End If
        ' This must be set before Me.Close(), or the FormClosing handler would reset
        ' Berechnenaktion.
        OKButton = True

        Berechnen_Index3 = CShort(W_Jahr.Value)

        If rA1.Checked = True Then
            Berechnen_Index2 = 1
        ElseIf rA2.Checked = True Then
            Berechnen_Index2 = 2          
        End If

        If rb1.Checked = True Then          ' 1 Drucken            
            Berechnen_Index1 = 1
        ElseIf rb2.Checked = True Then     ' 2 oder 3 Export - pdf oder Excel
            ' Index 0 gives 2 and any other index gives 3, matching the two export formats named
            ' above.
            If combo1.SelectedIndex = 0 Then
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

   
    Private Sub rA1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rA1.CheckedChanged
        Berechnen_Index2 = 1
    End Sub

    Private Sub rA2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rA2.CheckedChanged
        Berechnen_Index2 = 2
    End Sub
    Private Sub combo1_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo1.Click
        ' Clicking the format list also selects the export option, so the chosen format is used.
        rb2.Checked = True

    End Sub
    Private Sub export()

        ' W_Jahr wird überprüft
        datok = False
        ' This clears the highlight left by an earlier failed check.
        TTs.BackColor = Color.Empty
        TTs.Text = ""

        ' An empty text compares equal to Nothing here, so blank input is caught.
        If W_Jahr.Text = Nothing Then
            TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
            TTs.Text = "Geben Sie das Wirtschaftsjahr ein - Format (JJJJ)."
            W_Jahr.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
            W_Jahr.Focus()
            Exit Sub
        Else
            W_Jahr.BackColor = Color.Empty
        End If

        ' A year with fewer than four characters, such as "202", is rejected.
        If Len(W_Jahr.Text) < 4 Then
            TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
            TTs.Text = "Geben Sie das Wirtschaftsjahr ein - Format (JJJJ)."
            W_Jahr.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
            W_Jahr.Focus()
            Exit Sub
        Else
            W_Jahr.BackColor = Color.Empty
        End If
        Dim maxjahr As Integer
        maxjahr = Year(Today) + 150


        ' With current year Y, Y+150 passes and Y+151 fails; maxjahr is used only in the message.
        If W_Jahr.Value - Year(Today) > 150 Then

            TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
            TTs.Text = "Das maximale Bilanzjahr =" & maxjahr
            W_Jahr.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
            W_Jahr.Focus()
            Exit Sub
        Else
            W_Jahr.BackColor = Color.Empty

        End If
        datok = True
    End Sub

    Private Sub AnlagenspiegelAbfrage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        OKButton = False
        rA1.Checked = True
        rb1.Checked = True
        combo1.SelectedIndex = 0
        rA1.Checked = True
        ' These check box defaults are set here but not read elsewhere in this class.
        Check1.Checked = False
        Check2.Checked = True
        Check3.Checked = True
        ToolTip1.SetToolTip(rA1, "Buchwert Vorjahr/Zugänge/Abgänge/Umbuchungen/Zuschreibungen/Normal-Afa/Sonder-Afa/Abschreibungen(kumuliert)/Buchwert")
        ToolTip1.SetToolTip(rA2, "Anschaffungsdatum/Afa-Art/Nutzungsdauer/Anschaffungskosten/Buchwert Vorjahr/Zugänge/Abgänge/Abschreibung/Buchwert")

    End Sub
End Class
