' Keeps the asset tabs in line with the inheritance or gift date by sending the user to the tab
' for the law in force at that date. It also records which law applies and enables inputs
' according to the chosen business-asset option.
Imports C1.C1Excel
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports System.Security.Permissions
Imports C1.C1Pdf
Imports C1.Win.C1FlexGrid


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Tab 1 is for dates from 01.01.2009 on and tab 2 for earlier dates. A mismatch shows the hint
    ''' in TTs and in a message box, then switches tabs.
    ''' </summary>
    Private Sub tabc1_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabC1.SelectedIndexChanged
        If TabC1.SelectedIndex = 1 Then
            If Erbdatum.Value < "01.01.2009" Then
                Me.TTs.BackColor = Color.Yellow
                Me.TTs.Text = "Hinweis: Bei dem Erbfall/Schenkungsdatum müssen Sie die Eingaben im Register ´Vermögen (Alte Rechtslage)´ vornehmen."
                Dim response1 As Object
                response1 = MsgBox("Hinweis: Bei dem Erbfall/Schenkungsdatum müssen Sie die Eingaben im Register ´Vermögen (Alte Rechtslage)´ vornehmen.", MsgBoxStyle.OkOnly, "OK")
                ' Setting SelectedIndex raises this handler again for tab 2; the date now fits
                ' that tab, so it does not switch back.
                TabC1.SelectedIndex = 2
            Else
            Me.TTs.BackColor = Color.Empty
            Me.TTs.Text = ""
            End If


        ElseIf TabC1.SelectedIndex = 2 Then
            If Erbdatum.Value >= "01.01.2009" Then
                TTs.BackColor = Color.Yellow
                TTs.Text = "Hinweis: Bei dem Erbfall/Schenkungsdatum müssen Sie die Eingaben im Register ´Vermögen (Neue Rechtslage)´ vornehmen."
                Dim response1 As Object
                response1 = MsgBox("Hinweis: Bei dem Erbfall/Schenkungsdatum müssen Sie die Eingaben im Register ´Vermögen (Neue Rechtslage)´ vornehmen.", MsgBoxStyle.OkOnly, "OK")
                TabC1.SelectedIndex = 1
            Else
                Me.TTs.BackColor = Color.Empty
                Me.TTs.Text = ""
            End If
        Else
            Me.TTs.BackColor = Color.Empty
            Me.TTs.Text = ""
        End If
    End Sub

    Private Sub Erbdatum_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Erbdatum.ValueChanged

        ' Uses the same cutoff as tabc1_click: 01.01.2009 itself counts as new law, and
        ' Rechtslage_Neu records this for other code.
        If Erbdatum.Value >= "01.01.2009" Then
            Rechtslage_Neu = True
        Else
            Rechtslage_Neu = False
        End If

    End Sub

    ''' <summary>
    ''' rb3 disables both inputs, rb4 enables only LohnProz, and rb5 enables only comboBV2. If none
    ''' is checked, the states stay as they were.
    ''' </summary>
    Private Sub rb_BV_check()
        If rb3.Checked Then
            LohnProz.Enabled = False
            comboBV2.Enabled = False
        ElseIf rb4.Checked Then
            LohnProz.Enabled = True
            comboBV2.Enabled = False
        ElseIf rb5.Checked Then
            LohnProz.Enabled = False
            comboBV2.Enabled = True
        End If
    End Sub



    ''' <summary>
    ''' CheckedChanged fires both for the button losing the check and for the one gaining it, so
    ''' each handler just re-evaluates all three.
    ''' </summary>
    Private Sub rb3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb3.CheckedChanged
        rb_BV_check()
    End Sub

    Private Sub rb4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb4.CheckedChanged
        rb_BV_check()
    End Sub

    Private Sub rb5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb5.CheckedChanged
        rb_BV_check()
    End Sub


    Private Sub DruckenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DruckenToolStripMenuItem.Click
        Druckformatierung()
        drucken()
    End Sub


End Class
