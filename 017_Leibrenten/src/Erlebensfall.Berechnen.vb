' Handles the calculate button of a form that computes annuity payments for two persons from
' mortality-table data, interest and dates. The click handler can first force fixed test inputs,
' then routes to either the professional or the simple path. The simple path copies its inputs and
' derived dates into the professional-tab controls, then runs the same validation and calculation
' sequence. Both paths load table data for P1 and P2, then either build the payment series for a
' given amount or solve for the amount with iterationen, and finish with einblenden. Form fields
' such as allhilfe, datok, Leibrentenbetrag and kumbarwert2 carry state between these calls.
Partial Public Class Erlebensfall
  Inherits System.Windows.Forms.Form


#Region "Berechnen"

  Private Sub Berechnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Berechnen.Click
    Try

      ' ab hier Einfacherkennung

      If Not Vollversion And geba = True Then
        Zins.Value = 10
        zinsb.Value = 10
        Betrag3.Value = 100000
        Betrag3b.Value = 100000
        If allhilfe = 0 Then
          prompt = "In der Testversion werden einige Eingabefelder überschrieben:" & vbCr _
          & "Zins = 10 %" & vbCr _
          & "Auszahlungsbetrag = 100.000 €"
        Else
          prompt = "In der Testversion werden einige Eingabefelder überschrieben:" & vbCr _
          & "Zins = 10 %" & vbCr _
          & "Anfangskapital am Bewertungsstichtag = 100.000 €"
        End If

        reply = MsgBox(prompt, 0, "OK")
      End If
      ' bis hier Einfacherkennung

      If TabC.SelectedIndex = 1 Then
        Berechnen_Profiversion()

      Else
        reply = MsgBox("Sie nutzen die 'Einfach-Version' des Programms." & vbCr & vbCr _
          & "Sofern Sie im Register 'Profi-Version' bereits Daten eingetragen haben," & vbCr _
          & "werden diese überschrieben." & vbCr & vbCr _
          & "Um dies zu vermeiden, gehen Sie bitte wie folgt vor:" & vbCr _
          & "1. Klicken Sie auf 'Abbrechen'." & vbCr & vbCr _
          & "2. Speichern Sie die Daten unter einem anderen Dateinamen." & vbCr & vbCr _
          & "3. Wechseln Sie dann in die Einfach-Version.", vbOKCancel, "Bitte beachten !")

        If reply = MsgBoxResult.Cancel Then
          ' Cancel restores the default cursor and leaves without calculating.
          Cursor = Cursors.Default
          Exit Sub
        Else
          Berechnen_Einfachversion()
        End If
      End If

    Catch ex As Exception
      ' Any exception ends up as text in TTs instead of propagating.
      TTs.Text = "Fehler: " & ex.Message
    End Try
  End Sub


  Private Sub Berechnen_Profiversion()
    EG.Focus()
    ' Index 0 to 3 becomes Abstand 1 to 4.
    Abstand = combo2.SelectedIndex + 1
    datencheck()

    '--- End Datencheck --------------------------------------------------


    If datok = False Then Exit Sub
    ' neu laden
    sterbetafelDaten(combo5.SelectedIndex + 1, combo1.SelectedIndex, Gebdatum1.Value, P1)
    ' Each person gets data from the same table selection, but with their own combo selection and
    ' birth date.
    sterbetafelDaten(combo5.SelectedIndex + 1, combo3.SelectedIndex, Gebdatum2.Value, P2)
    ' allhilfe 0 uses the entered amount as the payment and builds the series once; allhilfe 1
    ' solves for the payment; any other value skips both and only calls einblenden.
    If allhilfe = 0 Then
      Leibrentenbetrag = Betrag3.Value
      zahlungsreiheB()
    ElseIf allhilfe = 1 Then
      iterationen()

    End If
    einblenden()
  End Sub


  Private Sub Berechnen_Einfachversion()
    EG.Focus()
    Abstand = combo2b.SelectedIndex + 1

    datencheck_EinfachVersion()

    If datok = False Then Exit Sub

    ' For the last two tables the reference date is 1 January of the birth year plus age ALa,
    ' otherwise 1 January of the current year. For example, birth year 1950 and ALa 65 give
    ' 01.01.2015, so Gebdatum1 becomes 01.01.1950.
    Dim reserve As Date
    If combo5b.SelectedIndex = (AnzahlFix_Tafeln - 1) Or _
       combo5b.SelectedIndex = (AnzahlFix_Tafeln - 2) Then
      reserve = CType("01.01." & GebJahr.Text, Date)
      reserve = DateAdd(DateInterval.Year, ALa.Value, reserve)
    Else
      reserve = CType("01.01." & Year(Today), Date)
    End If

    combo1.SelectedIndex = combo1b.SelectedIndex
    ' Index 3 leads the change handler below to abst 12 and Kuda "31.12.".
    combo2.SelectedIndex = 3
    Gebdatum1.Value = DateAdd(DateInterval.Year, -ALa.Value, reserve)
    check1.Checked = check1b.Checked
    combo3.SelectedIndex = combo3b.SelectedIndex
    Gebdatum2.Value = DateAdd(DateInterval.Year, -ALb.Value, reserve)
    Anpassung.Value = Anpassungb.Value
    Anpassung2.Value = Anpassung2b.Value
    combo6.SelectedIndex = combo6neu.SelectedIndex
    combo6b.SelectedIndex = combo6bneu.SelectedIndex
    Stichtag.Value = reserve
    Zins.Value = zinsb.Value
    Betrag.Value = Betragb.Value
    Betrag3.Value = Betrag3b.Value
    combo5.SelectedIndex = combo5b.SelectedIndex

    ' Start, minimum, maximum and payout dates are whole-year offsets from reserve.
    Datum1.Value = DateAdd(DateInterval.Year, Aufschubjahre.Value, reserve)
    check2.Checked = check2b.Checked
    check3.Checked = check3b.Checked
    Mindestdatum.Value = DateAdd(DateInterval.Year, MinJahre.Value, reserve)
    Höchstdatum.Value = DateAdd(DateInterval.Year, MaxJahre.Value, reserve)
    Auszdatum.Value = DateAdd(DateInterval.Year, MaxJahre.Value, reserve)
    check4.Checked = False

    ' The copied values are checked again by the professional validation, so both paths share the
    ' same rules from here on.
    datencheck()

    '--- End Datencheck --------------------------------------------------


    If datok = False Then Exit Sub
    ' neu laden
    sterbetafelDaten(combo5.SelectedIndex + 1, combo1.SelectedIndex, Gebdatum1.Value, P1)
    sterbetafelDaten(combo5.SelectedIndex + 1, combo3.SelectedIndex, Gebdatum2.Value, P2)
    If allhilfe = 0 Then
      Leibrentenbetrag = Betrag3b.Value
      zahlungsreiheB()
    Else
      iterationen()

    End If

    einblenden()
  End Sub


  Private Sub iterationen()
    Try
      ' Secant search: a trial payment of 1000 is scaled so that its present value kumbarwert2
      ' matches Betrag3, then refined on the residual kumbarwert2 minus Betrag3.
      Leibrentenbetrag = 1000
      zahlungsreiheB()

      L1 = Leibrentenbetrag
      Ko1 = kumbarwert2
      ' neu R
      Leibrentenbetrag = Leibrentenbetrag * Betrag3.Value / kumbarwert2
      runden(Leibrentenbetrag, 2)
      zahlungsreiheB()


      L2 = Leibrentenbetrag
      Ko2 = kumbarwert2
      it = 0
      ' neuer Ansatz :
      Ko1 = Ko1 - Betrag3.Value
      Ko2 = Ko2 - Betrag3.Value
      Do
        it = it + 1
        ' Equal residuals would divide by zero, so the loop stops.
        If Ko2 = Ko1 Then Exit Do
        Leibrentenbetrag = L1 - ((Ko1 * (L2 - L1)) / (Ko2 - Ko1))
        ' Negative payments are clamped to zero.
        If Leibrentenbetrag < 0 Then
          Leibrentenbetrag = 0
        End If

        zahlungsreiheB()
        L1 = L2
        Ko1 = Ko2
        L2 = Leibrentenbetrag
        Ko2 = kumbarwert2 - Betrag3.Value

      Loop Until Math.Abs(Ko2 - Ko1) < 0.1 Or it = 10

      ' The loop ends when successive residuals differ by less than 0.1 or after 10 steps. A
      ' remaining residual above one thousandth of Betrag3 is reported, and the last value is left
      ' unrounded.
      If Math.Abs(Ko2) > (Betrag3.Value / 1000) Then
        prompt = "Es wurde keine Lösung gefunden. Prüfen Sie die Eingabedaten."
        reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")
        Exit Sub
      End If
      runden(Leibrentenbetrag, 2)
    Catch ex As Exception
      TTs.Text = "Fehler: " & ex.Message
    End Try
  End Sub

  Private Sub combo2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo2.SelectedIndexChanged
    ' Maps interval index 0 to 3 to abst 1, 3, 6 and 12, and to a day.month string in Kuda.
    Select Case combo2.SelectedIndex

      Case Is = 0
        abst = 1
        Kuda = "31.12."

      Case Is = 1
        abst = 3
        Kuda = "31.03."

      Case Is = 2
        abst = 6
        Kuda = "30.06."

      Case Is = 3
        abst = 12
        Kuda = "31.12."


    End Select
  End Sub

#End Region

End Class
