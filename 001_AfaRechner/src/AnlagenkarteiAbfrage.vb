' Collects print or export options for the asset card register and hands them to the calculation
' through shared fields in Module1. Berechnen_Index2 holds the scope (0 for rA1, 1 for rA2, 2 for
' the SaKo1 to SaKo2 range) and Berechnen_Index1 holds the output (1 for rb1, otherwise 2 or 3 by
' combo index). Closing the dialog in any way other than a validated OK sets Berechnenaktion to 0.
Imports VB = Microsoft.VisualBasic
Public Class AnlagenkarteiAbfrage
    ''' <summary>
    ''' Set only by ExportCheck; True only when both account fields hold text.
    ''' </summary>
    Dim datok As Boolean
    ''' <summary>
    ''' True only while an OK click is being completed, so the closing handler can tell OK apart
    ''' from cancel or the window's close box.
    ''' </summary>
    Dim OKButton As Boolean

    Private Sub AnlagenkarteiAbfrage_formclosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Me.Close in OK_Button_Click also raises this event, so the flag keeps a confirmed choice
        ' from being cancelled here.
        If OKButton = False Then
            Module1.Berechnenaktion = 0
        End If
    End Sub

    Private Sub AnlagenkarteiAbfrage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        OKButton = False
        rb1.Checked = True 'Drucker
        Combo1.SelectedIndex = 0 'pdf
        rA1.Checked = True 'aktive Karteikarte
    End Sub

    Private Sub combo1_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo1.Click
        rb2.Checked = True 'Export
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        OKButton = True
        If rA2.Checked = True Then
            Module1.Berechnen_Index2 = 1
        ElseIf rA1.Checked = True Then
            Module1.Berechnen_Index2 = 0
        ElseIf rA3.Checked = True Then
            Module1.Berechnen_Index2 = 2
            ExportCheck()
            If datok = False Then
                ' The form stays open after a failed check, so the flag is reset; a later close by
                ' the close box then still counts as a cancel.
                OKButton = False
                Exit Sub
            End If
            Module1.Berechnen_Sako1 = CShort(SaKo1.Value)
            Module1.Berechnen_Sako2 = CShort(SaKo2.Value)
        End If

        If rb1.Checked = True Then
            Module1.Berechnen_Index1 = 1
        ElseIf rb2.Checked = True Then
            ' Combo index 0 gives output 2; any other index gives 3.
            If Combo1.SelectedIndex = 0 Then
                Module1.Berechnen_Index1 = 2


            Else
                Module1.Berechnen_Index1 = 3

            End If
        End If
        Me.Close()
    End Sub
    ''' <summary>
    ''' Checks SaKo1 before SaKo2 and stops at the first empty field, marking it and focusing it.
    ''' </summary>
    Private Sub ExportCheck()
        datok = False
        If SaKo1.Text = "" Then
            TTs.BackColor = Color.LightSalmon
            TTs.Text = "Bitte geben Sie das Sachkonto ein."
            SaKo1.BackColor = Color.LightSalmon
            SaKo1.Focus()
            Exit Sub
        Else
            SaKo1.BackColor = Color.Empty
        End If
        If SaKo2.Text = "" Then
            TTs.BackColor = Color.LightSalmon
            TTs.Text = "Bitte geben Sie das Sachkonto ein."
            SaKo2.BackColor = Color.LightSalmon
            SaKo2.Focus()
            Exit Sub
        Else
            SaKo2.BackColor = Color.Empty
        End If

        datok = True
    End Sub

    Private Sub Abbrechen_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Abbrechen_Button.Click
        Module1.Berechnenaktion = 0
        Me.Close()
    End Sub

    ''' <summary>
    ''' Typing an account number switches the scope to the range, which in turn forces printer
    ''' output.
    ''' </summary>
    Private Sub SaKo1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaKo1.TextChanged
        rA3.Checked = True 'Bereich
    End Sub

    Private Sub SaKo2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaKo2.TextChanged
        rA3.Checked = True 'Bereich
    End Sub

    Private Sub rA2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rA2.CheckedChanged
        If rA2.Checked Then
            rb1.Checked = True 'Drucker
            rb2.Enabled = False
            Combo1.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The range scope, like rA2, allows printer output only; rA1 enables the export controls
    ''' again.
    ''' </summary>
    Private Sub rA3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rA3.CheckedChanged
        If rA3.Checked Then
            rb1.Checked = True 'Drucker
            rb2.Enabled = False
            Combo1.Enabled = False
        End If

    End Sub

    Private Sub rA1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rA1.CheckedChanged
        rb2.Enabled = True
        Combo1.Enabled = True
    End Sub
End Class
