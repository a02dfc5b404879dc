' Checks three required inputs of Form1 when each loses focus. Blank or "0" input brings a TabA
' page forward, colours the field and the shared message control TTs salmon, shows a prompt and
' puts focus back in the field. Valid input clears the field colour, the message and its colour. A
' menu item opens Verwaltung1 as a modal dialog.
Option Explicit On

Imports Microsoft.Win32
Imports System.Windows.Forms
Imports System.Drawing
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Allgemeine Funktionen"

    Private Sub ÜWert_lostfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÜWert.LostFocus
        Try
            If ÜWert.Text = "" Or ÜWert.Text = "0" Then
                ' Brings the first tab page forward so the highlighted field is visible when focus
                ' returns to it.
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte geben Sie den Übernahmewert ein."
                ÜWert.BackColor = Color.FromArgb(255, 160, 122)
                ÜWert.Focus()
            Else
                ÜWert.BackColor = Color.Empty
                ' All three checks share TTs, so valid input here also clears a prompt left by
                ' another field.
                TTs.Text = ""
                TTs.BackColor = Color.Empty
            End If

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub ND_lostfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ND.LostFocus
        Try
            If ND.Text = "" Or ND.Text = "0" Then
                TabA.SelectedIndex = 1
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte geben Sie die Nutzungsdauer ein."
                ND.BackColor = Color.FromArgb(255, 160, 122)
                ' Returning focus means each attempt to leave ND re-runs this check until a
                ' nonzero value is entered.
                ND.Focus()
            Else
                ND.BackColor = Color.Empty
                TTs.Text = ""
                TTs.BackColor = Color.Empty
            End If

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub Gesleistung_lostfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Gesleistung.LostFocus
        Try
            ' Blank text is turned into Value 0, so the single test below handles both blank and
            ' zero input.
            If Gesleistung.Text = "" Or Gesleistung.Text = "0" Then
                Gesleistung.Value = 0
            End If
            If Gesleistung.Value = 0 Then
                TabA.SelectedIndex = 3
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte geben Sie die Gesamtleistung."
                Gesleistung.BackColor = Color.FromArgb(255, 160, 122)
                Gesleistung.Focus()
            Else
                Gesleistung.BackColor = Color.Empty
                TTs.Text = ""
                TTs.BackColor = Color.Empty
            End If

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub OptionenToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionenToolStripMenuItem1.Click
        ' ShowDialog blocks until Verwaltung1 is closed, and only then does this handler return.
        Verwaltung1.ShowDialog()
    End Sub

#End Region

End Class
