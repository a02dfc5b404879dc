Module Gewsteuer1


    ''' <summary>
    ''' Writes Gewerbsteuer, Meßbetrag, Gewverlustvortrag and Nutzbarerverlustvortrag back to the
    ''' caller. Einko and HSatz are read with Val, which takes "." as the decimal point and stops at
    ''' the first character it cannot read.
    ''' </summary>
    Sub Gewsteuer(ByVal Veranljahr As Integer, ByVal EURO As Integer, ByVal Einko As String, ByVal HSatz As String, ByVal Gesellschaftsform As Integer, ByRef Gewerbsteuer As Double, ByRef Gewverlustvortrag As Double, ByRef Meßbetrag As Double, ByVal Gewerbeertrag As Double, ByVal Berechnungsmethode As Integer, ByVal EÜR As Integer, ByRef Nutzbarerverlustvortrag As Double, Optional ByVal verbrauchter_FB As Double = 0)
        'Gewerbsteuer bezahlungsrechnung pro Jahr
        ' Einheit EURO/ DM     -    100 - 1 EURO =1,95583 DM = 2 DM

        ' 22.02.04 Einkünfte geändert
        '01.08.05 _ Verlustvortrag für Personenges vermindern
        '02.05.06 _ Uhrsprüngliche Variante Die Neue wird auskommentirt und durch 2005 ersetzt


        Dim Z As Object
        Dim GewSteuer_Leiste(10) As Object
        Dim Gewerbeertrag_Leiste(10) As Object
        Dim b_Einko As Object
        Dim HSatzWert As Object
        Dim zahler As Integer
        Dim GewStzeil1, gewerbeertrag1, gewerbeertrag2, gewerbeertrag3 As Object
        Dim z2 As Integer
        Dim Messbetrag_Leiste(10) As Object
        b_Einko = Val(Einko)
        Gewerbsteuer = 0
        HSatzWert = Val(Str(HSatz))
        ' Before 2008, with Berechnungsmethode 0 and EÜR 0, the tax reduces the income it is based
        ' on. Up to 10 passes run until the result settles; otherwise only one pass runs.
        If Berechnungsmethode = 0 And EÜR = 0 And Veranljahr < 2008 Then 'Bis 2007 wird immer bei Gewinnermittlung nach § 4/3 EstG und Istversteuerung die Formel zweimal durchgerechnet , da von der GewErtrag = NetoGewErtrag + Gezahlte GewSt ist!!!! àNur bei Gmttlung nach Bestandsvergleich nach § 5 Estg werden die Aufwendungen sofort ohne Rechenschleife berücksichtigt.
            zahler = 10 'Durch 2 teilbar weil immer zwei Werte gleichzeitig verglichen werden
        Else
            zahler = 1
        End If
        GewStzeil1 = 1
        Gewverlustvortrag = Val(Str(Gewverlustvortrag))
        Z = Val(Einko)        'Z= Zuvrsteuerndes Einko

        For z2 = 1 To zahler 'nur wenn in Jahren vor 2008

            'z = 4.630.000 alle Werte in EURo wobei 1 EURo = 100 Punkte

            Z = Val(Einko) - Gewerbsteuer 'Vom ZuversteuerndesEinko wird zuerst die Gewerbsteuer abgezogen gem. R 21 (3) des Geänderten Projektes zum UStStG

            'Verlustvortrag erst ab 2004 abziehbar
            If Veranljahr < 2004 Then
                ' Before 2004, or below the threshold, the whole carry-forward is used, even if it
                ' exceeds income.
                Nutzbarerverlustvortrag = Gewverlustvortrag
            ElseIf Gewverlustvortrag < 1000000 Or Z < 1000000 Then
                Nutzbarerverlustvortrag = Gewverlustvortrag
            Else
                ' From 2004, when loss and income both reach 1,000,000, the usable loss is
                ' 1,000,000 plus the smaller of 60% of income above that and the loss above that.
                ' E.g. income 3,000,000 and loss 2,500,000 give 1,200,000 against 1,500,000, so
                ' 2,200,000 is usable.
                gewerbeertrag1 = Z - 1000000
                gewerbeertrag2 = 0.6 * gewerbeertrag1
                gewerbeertrag3 = Gewverlustvortrag - 1000000
                If gewerbeertrag2 < gewerbeertrag3 Then
                    Nutzbarerverlustvortrag = 1000000 + gewerbeertrag2
                Else
                    Nutzbarerverlustvortrag = 1000000 + gewerbeertrag3
                End If
            End If
            Z = Z - Nutzbarerverlustvortrag
            ' Int rounds down to whole hundreds: 12,345 becomes 12,300, and -50 becomes -100.
            Z = 100 * Int(Z / 100)

            'Finden des Meßbetrages

            If Veranljahr < 2008 Then

                ' Forms 1 and 3 pay a flat 5%. For any form other than 1, 2 or 3, Meßbetrag keeps
                ' the value passed in.
                If Gesellschaftsform = 1 Or Gesellschaftsform = 3 Then 'brauche ich das =3 überhaupt? Ich glaube GformX sagt mir nur Kap od. PersG und keine Einzelheiten 8.11.04
                    'Messabetrag für Eummerbenutzersetzung mit Gewerbeertragrn ändert
                    Meßbetrag = 0.05 * Z

                    If Meßbetrag < 0 Then
                        Meßbetrag = 0
                    End If
                ElseIf Gesellschaftsform = 2 Then

                    '' Freibetrag 24500 Euro
                    Dim FB As Double '28.10.04
                    ' The 24,500 allowance is reduced by what is already used and never drops
                    ' below 0.
                    FB = 24500 - verbrauchter_FB '28.10.04 Analog 28.7.05 _Neue Version
                    If FB < 0 Then FB = 0 '28.10.04 Analog
                    Z = Z - FB '28.10.04 Analog 28.7.05 _Neue Version

                    ' Graded rates from 1% to 5% in steps of 12,000. E.g. Z = 40,000 gives 720 +
                    ' 4,000 × 4% = 880.
                    If Z >= 48000 Then
                        Meßbetrag = 1200 + (Z - 48000) * 0.05
                    ElseIf Z < 48000 And Z >= 36000 Then
                        Meßbetrag = 720 + (Z - 36000) * 0.04
                    ElseIf Z < 36000 And Z >= 24000 Then
                        Meßbetrag = 360 + (Z - 24000) * 0.03
                    ElseIf Z < 24000 And Z >= 12000 Then
                        Meßbetrag = 120 + (Z - 12000) * 0.02
                    ElseIf Z < 12000 And Z >= 0 Then
                        Meßbetrag = Z * 0.01
                    ElseIf Z < 0 Then
                        Meßbetrag = 0
                    End If '28.10.04 Meßbetrag Analog 28.7.05 _Neue Version


                End If
            ElseIf Veranljahr >= 2008 Then
                If Gesellschaftsform = 2 Then
                    Dim FB As Double '28.10.04
                    FB = 24500 - verbrauchter_FB '28.10.04 Analog 28.7.05 _Neue Version
                    If FB < 0 Then FB = 0 '28.10.04 Analog 28.7.05 _Neue Version
                    Z = Z - FB '28.10.04 Analog 28.7.05 _Neue Version
                End If
                ' From 2008 every form uses 3.5%, with the allowance deducted first for form 2
                ' only.
                Meßbetrag = Z * 0.035 'Für die PersonengesUnternehmer 24.500 vom Einko nachträglich absetzbar  Siehe Unternehmersteuerreformgesetz vom 16.08.2007 § 35 (1)

                If Meßbetrag < 0 Then
                    Meßbetrag = 0
                End If

                ' E.g. Meßbetrag 1,000 at a Hebesatz of 400 gives 4,000.
                Gewerbsteuer = (Meßbetrag * HSatzWert) / 100

                If Gewerbsteuer < 0 Then
                    Gewerbsteuer = 0
                End If

                Runden(Gewerbsteuer, 0)

                Gewerbeertrag = Z

                ' From 2008 only one pass runs.
                Exit For

            End If

            Gewerbsteuer = ((Meßbetrag * HSatzWert) / 100) / GewStzeil1 'kürzen um das Jahr 199 5 um 1DM vom Gewewrbeertrag bei einer Kapitalgesellschaft

            ' Kürzung wegen 1999 Anf. eGewSt Gewestz
            If Berechnungsmethode = 1 Then
                If Val(Str(Veranljahr)) >= 1996 Then
                    Gewerbsteuer = Gewerbsteuer * 5 / 6
                Else
                    Gewerbsteuer = Gewerbsteuer * 5 / 6
                End If
            End If


            Runden(Gewerbsteuer, 0)

            If Gewerbsteuer < 0 Then Gewerbsteuer = 0
            GewSteuer_Leiste(z2) = Gewerbsteuer
            Messbetrag_Leiste(z2) = Meßbetrag
            Gewerbeertrag = Z
            Gewerbeertrag_Leiste(z2) = Z
            ' A result equal to the one two passes earlier means the values swing between two
            ' states. The previous pass is taken and the loop ends. If that never happens in 10
            ' passes, the last pass stands.
            If z2 >= 3 Then
                If Math.Abs(Gewerbsteuer) = Math.Abs(GewSteuer_Leiste(z2 - 2)) Then
                    Gewerbsteuer = GewSteuer_Leiste(z2 - 1)
                    Meßbetrag = Messbetrag_Leiste(z2 - 1)
                    Gewerbeertrag = Gewerbeertrag_Leiste(z2 - 1)
                    Exit For
                End If
            End If

        Next


        Einko = Str(b_Einko)

        'Korrektur wenn GewVerlustvortrag > Einkommen dann GewVerlustvortrag = Einkommen
        'Wird benutzt bei der vorl Kö in KStrsg

        If Nutzbarerverlustvortrag > 0 Then
            If Nutzbarerverlustvortrag > Val(Str(b_Einko)) Then
                Nutzbarerverlustvortrag = Val(Str(b_Einko))
            End If
            If Val(Str(b_Einko)) < 0 Then
                Nutzbarerverlustvortrag = 0
            End If
        End If

    End Sub

End Module
