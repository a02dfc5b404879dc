' Searches for the annuity amount whose present value, as computed by rechnenBewG into
' Barwert_Ergebnis, equals Betrag.Value, using a proportional first guess and then secant steps.
Partial Public Class BewGLeibrente
    Inherits System.Windows.Forms.Form

    Private Sub iterationen()
        Dim ex As Exception
        Try
            Leibrentenbetrag = 1000
            Call rechnenBewG()

            L1 = Leibrentenbetrag
            Ko1 = Barwert_Ergebnis

            ' Scales linearly: if 1000 yields a present value of 12000 and Betrag is 24000, the
            ' second guess is 2000.
            Leibrentenbetrag = ((Leibrentenbetrag * Betrag.Value) / Barwert_Ergebnis)
            Call runden(Leibrentenbetrag, 2)
            Call rechnenBewG()
            L2 = Leibrentenbetrag
            Ko2 = Barwert_Ergebnis
            it = 0
            Ko1 = Ko1 - Betrag.Value
            Ko2 = Ko2 - Betrag.Value
            Do
                it = it + 1
                ' Equal residuals would make the secant step below divide by zero.
                If Ko2 = Ko1 Then Exit Do
                Leibrentenbetrag = L1 - ((Ko1 * (L2 - L1)) / (Ko2 - Ko1))

                If Leibrentenbetrag < 0 Then Leibrentenbetrag = 0
                Call rechnenBewG()

                L1 = L2
                Ko1 = Ko2
                L2 = Leibrentenbetrag

                Ko2 = Barwert_Ergebnis - Betrag.Value

            Loop Until Math.Abs(Ko2 - Ko1) < 0.1 Or it = 10

            ' Accepts only a residual within 0.2 % of Betrag, e.g. 200 for 100000.
            If Math.Abs(Ko2) > Betrag.Value / 500 Then
                prompt = "Es wurde keine Lösung gefunden. Prüfen Sie die Eingabedaten."
                reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")
                Exit Sub
            End If

            Call runden(Leibrentenbetrag, 2)
        Catch ex
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

End Class
