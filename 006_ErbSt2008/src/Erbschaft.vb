''' <summary>
''' Computes inheritance tax from an acquisition amount and a tax class 1 to 3, and hands back the
''' tax and the rate through ByRef parameters. On every call each procedure fills a seven-row table.
''' Its first column holds each bracket's upper bound and columns 2 to 4 hold the percentages for
''' classes 1 to 3. The procedure takes the first row whose bound the amount does not exceed, then
''' lowers the tax to the previous bracket's full tax plus 50 or 75 percent of the excess whenever
''' that is smaller. The 2008 procedure picks one of two tables by the year of the date, and the
''' procedures share no state.
''' </summary>
Module Erbschaft
    ''' <summary>
    ''' A Steuerklasse other than 1, 2 or 3 matches no Case, so Steuersatz keeps the value the
    ''' caller passed in.
    ''' </summary>
    Public Sub Erbschaftsteuer2007(ByVal Erwerb As Double, ByVal Steuerklasse As Integer, ByRef Steuer As Double, ByRef Steuersatz As Double)
        'Diese Prozedur berechnet die Höhe der Erbschaftsteuer
        'nach dem Erwerb und der Steuerklasse.
        Dim i, Spalte As Integer
        ' Only rows 1 to 7 and columns 1 to 4 are filled, so row 0 stays Nothing and is read below
        ' when the amount falls in the first bracket.
        Dim Steuersaetze(7, 4) As Object
        ' Working grid for the relief check: row 1 is the previous bracket, row 2 the regular
        ' result, row 3 the excess and its percentage, row 4 the two competing taxes.
        Dim Erg(4, 4) As Object

        ' Any runtime error jumps to Ende, so the procedure returns without raising and the ByRef
        ' outputs keep whatever was assigned before the error.
        On Error GoTo Ende
        'Steuersatz ermitteln
        'TabellenSteuersätze festlegen
        Steuersaetze(1, 1) = 52000
        Steuersaetze(1, 2) = 7
        Steuersaetze(1, 3) = 12
        Steuersaetze(1, 4) = 17
        Steuersaetze(2, 1) = 256000
        Steuersaetze(2, 2) = 11
        Steuersaetze(2, 3) = 17
        Steuersaetze(2, 4) = 23
        Steuersaetze(3, 1) = 512000
        Steuersaetze(3, 2) = 15
        Steuersaetze(3, 3) = 22
        Steuersaetze(3, 4) = 29
        Steuersaetze(4, 1) = 5113000
        Steuersaetze(4, 2) = 19
        Steuersaetze(4, 3) = 27
        Steuersaetze(4, 4) = 35
        Steuersaetze(5, 1) = 12783000
        Steuersaetze(5, 2) = 23
        Steuersaetze(5, 3) = 32
        Steuersaetze(5, 4) = 41
        Steuersaetze(6, 1) = 25565000
        Steuersaetze(6, 2) = 27
        Steuersaetze(6, 3) = 37
        Steuersaetze(6, 4) = 47
        ' Sentinel bound; an amount above it never exits the loop, which leaves i at 8 and Steuer
        ' unchanged by the loop.
        Steuersaetze(7, 1) = 999999999999.0#
        Steuersaetze(7, 2) = 30
        Steuersaetze(7, 3) = 40
        Steuersaetze(7, 4) = 50

        Spalte = 1
        ' Bounds ascend, so the first match is the bracket, and the comparison is inclusive:
        ' exactly 52000 still falls in row 1.
        For i = 1 To 7
            If Erwerb <= Steuersaetze(i, Spalte) Then
                Select Case Steuerklasse
                    Case 1
                        Steuersatz = Steuersaetze(i, 2)
                    Case 2
                        Steuersatz = Steuersaetze(i, 3)
                    Case 3
                        Steuersatz = Steuersaetze(i, 4)

                End Select
                ' The rate applies to the whole amount, so class 1 and 53000 fall in row 2 at 11
                ' percent and give 5830. The clamp catches negative amounts.
                Steuer = Erwerb * Steuersatz / 100
                If Steuer < 0 Then Steuer = 0
                Exit For
            End If
        Next
        'Begründung der Steuerberechnung
        'Steuerstufe des Erwerbs
        Erg(1, 1) = Steuersaetze(i - 1, 1)
        Erg(2, 1) = Erwerb
        ' Uses the same class column one row up; a Steuerklasse above 3 makes this index out of
        ' range and control goes to Ende.
        Erg(1, 2) = Steuersaetze(i - 1, Steuerklasse + 1)
        ' Full tax at the previous upper bound; for 53000, 52000 at 7 percent gives 3640.
        Erg(1, 3) = Erg(1, 1) * Erg(1, 2) / 100
        Erg(1, 4) = Erg(1, 3)
        'Steuersatz des Erwerbs
        Erg(2, 2) = Steuersatz
        'Gesamtsteuer des Erwerbs
        Erg(2, 3) = Steuer
        'Differenz bis zur nächsten Steuerstufe
        Erg(3, 1) = Erg(2, 1) - Erg(1, 1)
        'Steuersatz der nächsten Stufe
        If Steuersatz <= 30 Then
            ' Half of the excess counts while the current rate is at most 30 percent, three
            ' quarters above that.
            Erg(3, 2) = 50
        Else
            Erg(3, 2) = 75
        End If
        ' For 53000 the excess of 1000 at 50 percent adds 500.
        Erg(3, 4) = Erg(3, 1) * Erg(3, 2) / 100
        'kleinere Steuer ist zu zahlen
        Erg(4, 3) = Erg(2, 3)
        Erg(4, 4) = Erg(1, 4) + Erg(3, 4)
        ' The smaller tax is charged: 5830 against 3640 plus 500 gives 4140, while for 60000 the
        ' regular 6600 stays below 3640 plus 4000.
        If Erg(4, 3) < Erg(4, 4) Then
            Steuer = Erg(4, 3)
        Else
            Steuer = Erg(4, 4)
        End If
        If Steuer < 0 Then Steuer = 0
        Exit Sub
Ende:
    End Sub

    ''' <summary>
    ''' Erbdatum only chooses the rate table; the amount and class are handled as in the 2007
    ''' procedure.
    ''' </summary>
    Public Sub Erbschaftsteuer2008(ByVal Erbdatum As Date, _
                                   ByVal Erwerb As Double, _
                                   ByVal Steuerklasse As Integer, _
                                   ByRef Steuer As Double, _
                                   ByRef Steuersatz As Double)
        'Diese Prozedur berechnet die Höhe der Erbschaftsteuer
        'nach dem Erwerb und der Steuerklasse.
        Dim i, Spalte As Integer
        Dim Steuersaetze(7, 4) As Object
        Dim Erg(4, 4) As Object

        On Error GoTo Ende
        'Steuersatz ermitteln
        'Tabellen-Steuersätze festlegen
        'unterschiedlich für Erbschaften die vor bzw. nach dem 31.12.2009
        'eröffnet wurden
        If Year(Erbdatum) < 2010 Then
            ' Before 2010 classes 2 and 3 share rates of 30 and 50 percent; the bounds are the
            ' same in both tables.
            Steuersaetze(1, 1) = 75000
            Steuersaetze(1, 2) = 7
            Steuersaetze(1, 3) = 30
            Steuersaetze(1, 4) = 30
            Steuersaetze(2, 1) = 300000
            Steuersaetze(2, 2) = 11
            Steuersaetze(2, 3) = 30
            Steuersaetze(2, 4) = 30
            Steuersaetze(3, 1) = 600000
            Steuersaetze(3, 2) = 15
            Steuersaetze(3, 3) = 30
            Steuersaetze(3, 4) = 30
            Steuersaetze(4, 1) = 6000000
            Steuersaetze(4, 2) = 19
            Steuersaetze(4, 3) = 30
            Steuersaetze(4, 4) = 30
            Steuersaetze(5, 1) = 13000000
            Steuersaetze(5, 2) = 23
            Steuersaetze(5, 3) = 50
            Steuersaetze(5, 4) = 50
            Steuersaetze(6, 1) = 26000000
            Steuersaetze(6, 2) = 27
            Steuersaetze(6, 3) = 50
            Steuersaetze(6, 4) = 50
            Steuersaetze(7, 1) = 999999999999.0#
            Steuersaetze(7, 2) = 30
            Steuersaetze(7, 3) = 50
            Steuersaetze(7, 4) = 50
        Else
            ' From 2010 class 2 gets graded rates from 15 to 43 percent, while classes 1 and 3
            ' keep the earlier rates.
            Steuersaetze(1, 1) = 75000
            Steuersaetze(1, 2) = 7
            Steuersaetze(1, 3) = 15
            Steuersaetze(1, 4) = 30
            Steuersaetze(2, 1) = 300000
            Steuersaetze(2, 2) = 11
            Steuersaetze(2, 3) = 20
            Steuersaetze(2, 4) = 30
            Steuersaetze(3, 1) = 600000
            Steuersaetze(3, 2) = 15
            Steuersaetze(3, 3) = 25
            Steuersaetze(3, 4) = 30
            Steuersaetze(4, 1) = 6000000
            Steuersaetze(4, 2) = 19
            Steuersaetze(4, 3) = 30
            Steuersaetze(4, 4) = 30
            Steuersaetze(5, 1) = 13000000
            Steuersaetze(5, 2) = 23
            Steuersaetze(5, 3) = 35
            Steuersaetze(5, 4) = 50
            Steuersaetze(6, 1) = 26000000
            Steuersaetze(6, 2) = 27
            Steuersaetze(6, 3) = 40
            Steuersaetze(6, 4) = 50
            Steuersaetze(7, 1) = 999999999999.0#
            Steuersaetze(7, 2) = 30
            Steuersaetze(7, 3) = 43
            Steuersaetze(7, 4) = 50
        End If

        Spalte = 1
        For i = 1 To 7
            ' For example, class 2 and 80000 with a 2010 date fall in row 2 at 20 percent, giving
            ' 16000.
            If Erwerb <= Steuersaetze(i, Spalte) Then
                Select Case Steuerklasse
                    Case 1
                        Steuersatz = Steuersaetze(i, 2)
                    Case 2
                        Steuersatz = Steuersaetze(i, 3)
                    Case 3
                        Steuersatz = Steuersaetze(i, 4)

                End Select
                Steuer = Erwerb * Steuersatz / 100
                If Steuer < 0 Then Steuer = 0
                Exit For
            End If
        Next
        'Begründung der Steuerberechnung
        'Steuerstufe des Erwerbs
        Erg(1, 1) = Steuersaetze(i - 1, 1)
        Erg(2, 1) = Erwerb
        Erg(1, 2) = Steuersaetze(i - 1, Steuerklasse + 1)
        ' For that example, 75000 at 15 percent gives 11250.
        Erg(1, 3) = Erg(1, 1) * Erg(1, 2) / 100
        Erg(1, 4) = Erg(1, 3)
        'Steuersatz des Erwerbs
        Erg(2, 2) = Steuersatz
        'Gesamtsteuer des Erwerbs
        Erg(2, 3) = Steuer
        'Differenz bis zur nächsten Steuerstufe
        Erg(3, 1) = Erg(2, 1) - Erg(1, 1)
        'Steuersatz der nächsten Stufe
        If Steuersatz <= 30 Then
            Erg(3, 2) = 50
        Else
            Erg(3, 2) = 75
        End If
        ' The rate of 20 is at most 30, so half of the 5000 excess adds 2500.
        Erg(3, 4) = Erg(3, 1) * Erg(3, 2) / 100
        'kleinere Steuer ist zu zahlen
        Erg(4, 3) = Erg(2, 3)
        Erg(4, 4) = Erg(1, 4) + Erg(3, 4)
        ' 16000 against 13750 yields 13750, yet Steuersatz still reports 20 because the relief
        ' changes only the tax.
        If Erg(4, 3) < Erg(4, 4) Then
            Steuer = Erg(4, 3)
        Else
            Steuer = Erg(4, 4)
        End If
        If Steuer < 0 Then Steuer = 0
        Exit Sub
Ende:
    End Sub

End Module
