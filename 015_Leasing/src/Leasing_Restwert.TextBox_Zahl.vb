' Numeric text boxes Ratenzahl, EffzivorSteu, Sz and AK are checked on both Leave and LostFocus:
' empty becomes 0, and a value differing from wertalt sets datenänderung and calls ausblenden.
Imports C1.C1Excel
Imports C1.C1Excel.XLStyle
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports C1.C1Pdf

Partial Public Class Leasing_Restwert
    Inherits System.Windows.Forms.Form
#Region "Designer einfügen"
#End Region

    Private Sub TextBox_Leave_Zahl(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ratenzahl.Leave, EffzivorSteu.Leave, Sz.Leave, AK.Leave
        'leerfeld wird mit wert 0 gefuellt wenn man woanders klickt bzw tabed und dann 
        ' weiter mit buchen geht
        Try
            tb = CType(sender, System.Windows.Forms.TextBox)
            ' Empty text would make CDbl throw, so it becomes "0"; e.g. wertalt "12" and a cleared
            ' box compare 12 <> 0 and flag a change.
            If tb.Text = "" Then
                tb.Text = CStr(0)
            End If
            If CDbl(wertalt) <> CDbl(tb.Text) Then
                datenänderung = True ' eingabe wurde veraendert
                ausblenden()
            End If
        Catch ex As Exception
            ' Text CDbl cannot parse ends here, shown in TTs without flagging a change.
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub TextBox_lostfocus_Zahl(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ratenzahl.LostFocus, EffzivorSteu.LostFocus, Sz.LostFocus, AK.LostFocus
        'für alle Textboxfelder mit zahlen
        Try
            tb = CType(sender, System.Windows.Forms.TextBox)
            If tb.Text = "" Then
                tb.Text = CStr(0)
            End If
            ' Only the LostFocus handler also empties Notiz when it holds exactly "0".
            If Notiz.Text = "0" Then
                Notiz.Text = ""
            End If
            If CDbl(wertalt) <> CDbl(tb.Text) Then
                datenänderung = True ' eingabe wurde veraendert
                ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

End Class
