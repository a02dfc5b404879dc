' Finds the annuity payment whose cumulative present value equals the entered amount, using the
' secant method. It tries a payment of 1000, scales that to a second guess, then refines both
' guesses on their shortfalls from the target. It relies on zahlungsreihe updating kumBarwert for
' the current Leibrentenbetrag.
Partial Public Class Witwenrente
Inherits System.Windows.Forms.Form

    Private Sub iterationen()
        Try
            Leibrentenbetrag = 1000
            zahlungsreihe()
            L1 = Leibrentenbetrag
            Ko1 = kumBarwert
            'Sekantenverfahren anwenden
            Leibrentenbetrag = Leibrentenbetrag * Betrag.Value / kumBarwert
            runden(Leibrentenbetrag, 2)
            zahlungsreihe()
            L2 = Leibrentenbetrag
            Ko2 = kumBarwert
            it = 0
            Ko1 = Ko1 - Betrag.Value
            Ko2 = Ko2 - Betrag.Value
            Do
                it = it + 1
                ' Equal shortfalls would make the secant step divide by zero.
                If Ko2 = Ko1 Then Exit Do
                ' Takes the zero of the line through both guesses. Negative payments are clamped
                ' to 0.
                Leibrentenbetrag = L1 - Ko1 * (L2 - L1) / (Ko2 - Ko1)
                If Leibrentenbetrag < 0 Then Leibrentenbetrag = 0
                zahlungsreihe()
                L1 = L2
                Ko1 = Ko2
                L2 = Leibrentenbetrag
                Ko2 = kumBarwert - Betrag.Value
            Loop Until Math.Abs(Ko2 - Ko1) < 0.1 Or it = 10
            ' Accepts the result only if the remaining shortfall is within one thousandth of the
            ' target.
            If Math.Abs(Ko2) > Betrag.Value / 1000 Then
                prompt = "Es wurde keine Lösung gefunden. Prüfen Sie die Eingabedaten."
                reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")
                Exit Sub
            End If
            runden(Leibrentenbetrag, 2)
        Catch f As Exception
            TTs.Text = "Fehler: " & f.Message
        End Try
    End Sub
End Class
