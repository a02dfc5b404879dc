' Finds the annuity amount whose cumulative present value, as computed by zahlungsreihe into
' kumBarwert, matches Betrag.Value, starting with a proportional second guess and then refining it
' with secant steps.
Imports System.Math
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports C1.C1Pdf

Partial Public Class Leibrente
    Inherits System.Windows.Forms.Form

    Private Sub iterationen()
        Try
            ' Nährungslösung
            Leibrentenbetrag = 1000
            Call zahlungsreihe()
            L1 = Leibrentenbetrag
            Ko1 = kumBarwert
            ' Present value grows with the amount, so if 1000 gives 50,000 against a target of
            ' 100,000, the next guess is 2000.
            Leibrentenbetrag = (Leibrentenbetrag * Betrag.Value) / kumBarwert
            runden(Leibrentenbetrag, 2)
            Call zahlungsreihe()
            L2 = Leibrentenbetrag
            Ko2 = kumBarwert
            it = 0
            Ko1 -= Betrag.Value : Ko2 -= Betrag.Value
            Do
                it += 1
                ' Equal residuals would divide by zero in the secant step.
                If Ko2 = Ko1 Then Exit Do
                Leibrentenbetrag = L1 - ((Ko1 * (L2 - L1)) / (Ko2 - Ko1))
                If Leibrentenbetrag < 0 Then Leibrentenbetrag = 0
                Call zahlungsreihe()
                L1 = L2 : Ko1 = Ko2
                L2 = Leibrentenbetrag
                Ko2 = kumBarwert - Betrag.Value
            Loop Until Abs(Ko2 - Ko1) < 0.1 Or it = 10
            ' Only a residual within a thousandth of the target counts as a solution.
            If Abs(Ko2) > Betrag.Value / 1000 Then
                prompt = "Es wurde keine Lösung gefunden. Prüfen Sie die Eingabedaten."
                reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")
                Exit Sub
            End If
            runden(Leibrentenbetrag, 2)
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub
End Class
