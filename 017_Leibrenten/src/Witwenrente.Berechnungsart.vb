' Handles the calculation-mode selector, the two note fields and two print menu items of the
' widow's pension form. The mode is kept in the shared field allhilfe: 2 and 3 compute a present
' value from a pension amount, and 4 and 5 compute an initial pension from capital. Within each
' pair, 2 and 4 are the widow's pension and 3 and 5 the widower's. After a mode switch, the
' selector handler relabels the window title, group boxes and input labels and resets the sex
' combos to match. The print handlers call the class routines drucken_Kurzergebnis and
' drucken_Berechnungsherleitung.
Partial Public Class Witwenrente
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Index 0 maps mode 4 to 2 and 5 to 3, and index 1 maps 2 to 4 and 3 to 5. This keeps the
    ''' widow/widower side and changes only the calculation kind. Any other allhilfe value is left
    ''' as it is and gets no relabelling below. For example, allhilfe 3 with index 1 selected
    ''' becomes 5, so the labels then read "zu verrentendes Kapital".
    ''' </summary>
    Private Sub combo11_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo11.SelectedIndexChanged
        Select Case combo11.SelectedIndex
            Case 0
                If allhilfe = 4 Then
                    allhilfe = 2
                ElseIf allhilfe = 5 Then
                    allhilfe = 3
                End If
            Case 1
                If allhilfe = 2 Then
                    allhilfe = 4
                ElseIf allhilfe = 3 Then
                    allhilfe = 5
                End If
        End Select
        tooltip_Texte()
        ' In each branch the combo1 and combo3 pairs get opposite indices, swapped together with
        ' the Mann/Frau captions of the group boxes.
        If allhilfe = 2 Then
            toolname = "Barwert einer Witwenrente (Versicherungsmathematisch) "
            Me.Text = toolname + Programmname
            GroupBox2.Text = "Mann"
            GroupBox2b.Text = "Mann"
            GroupBox3.Text = "Frau"
            GroupBox3b.Text = "Frau"
            combo1.SelectedIndex = 0
            combo1b.SelectedIndex = 0
            combo3.SelectedIndex = 1
            combo3b.SelectedIndex = 1
            Label42.Text = "Rentenbetrag"
            Label10.Text = "Rentenbetrag"
            Label25.Text = "Rentenbarwert"
            ' The index written here equals the one that led to this branch, so the selection
            ' stays the same.
            combo11.SelectedIndex = 0
        ElseIf allhilfe = 4 Then
            toolname = "Höhe einer Witwenrente (Versicherungsmathematisch) "
            Me.Text = toolname + Programmname
            GroupBox2.Text = "Mann"
            GroupBox2b.Text = "Mann"
            GroupBox3.Text = "Frau"
            GroupBox3b.Text = "Frau"
            combo1.SelectedIndex = 0
            combo1b.SelectedIndex = 0
            combo3.SelectedIndex = 1
            combo3b.SelectedIndex = 1
            Label42.Text = "zu verrentendes Kapital"
            Label10.Text = "zu verrentendes Kapital"
            Label25.Text = "anfängliche Witwenrente"
            combo11.SelectedIndex = 1
        ElseIf allhilfe = 3 Then
            toolname = "Barwert einer Witwerrente (Versicherungsmathematisch) "
            Me.Text = toolname + Programmname
            GroupBox2.Text = "Frau"
            GroupBox2b.Text = "Frau"
            GroupBox3.Text = "Mann"
            GroupBox3b.Text = "Mann"
            combo1.SelectedIndex = 1
            combo1b.SelectedIndex = 1
            combo3.SelectedIndex = 0
            combo3b.SelectedIndex = 0
            Label42.Text = "Rentenbetrag"
            Label10.Text = "Rentenbetrag"
            Label25.Text = "Rentenbarwert"
            combo11.SelectedIndex = 0
        ElseIf allhilfe = 5 Then
            toolname = "Höhe einer Witwerrente (Versicherungsmathematisch) "
            Me.Text = toolname + Programmname
            GroupBox2.Text = "Frau"
            GroupBox2b.Text = "Frau"
            GroupBox3.Text = "Mann"
            GroupBox3b.Text = "Mann"
            combo1.SelectedIndex = 1
            combo1b.SelectedIndex = 1
            combo3.SelectedIndex = 0
            combo3b.SelectedIndex = 0
            Label42.Text = "zu verrentendes Kapital"
            Label10.Text = "zu verrentendes Kapital"
            Label25.Text = "anfängliche Witwerrente"
            combo11.SelectedIndex = 1
        End If
        Me.Text = toolname + Programmname
    End Sub
    ''' <summary>
    ''' KeyPreview is off while either note box has focus, so typed keys reach the text box without
    ''' first passing through the form's key handlers. The LostFocus handler below turns it back on.
    ''' </summary>
    Private Sub Notiz_Gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Notiz.GotFocus, Notizb.GotFocus
        Me.KeyPreview = False
    End Sub

    Private Sub Notiz_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Notiz.LostFocus, Notizb.LostFocus
        Me.KeyPreview = True
    End Sub

    Private Sub KurzergebnisToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KurzergebnisToolStripMenuItem3.Click
        drucken_Kurzergebnis()
    End Sub

    Private Sub BerechnungstableauToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauToolStripMenuItem3.Click
        ' Table_Zoom runs before printing only when Fak_zoom is 1, and it runs once more after
        ' printing in every case.
        If Me.Fak_zoom = 1 Then
            Call Table_Zoom()
        End If
        Call drucken_Berechnungsherleitung()
        Call Table_Zoom()
    End Sub

End Class
