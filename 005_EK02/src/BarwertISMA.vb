Partial Module Barwertmodul1
    ''' <summary>
    ''' BarwertISMABar with the arguments of KlassikBarwert_Erweitert: calendar days over a 365-day
    ''' year, payments no more than RLZ days after the start date stay undiscounted, and
    ''' einbeziehen decides whether payments on the start date are counted.
    ''' </summary>
    Sub BarwertISMABar(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Abzins As Double, ByVal RLZ As Single, ByVal startdatum As String, ByVal rech As Byte, ByVal einbeziehen As Boolean, ByRef Barwert As Double, ByRef fg2 As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim Faktor, t1 As Double
        Dim i, I2 As Integer
        Dim bbbiskd As Double = 0
        ' The 6-argument routine lays out fg2 (columns, captions, formats) when rech is 1.
        BarwertISMABar(fg, Abzins, startdatum, rech, Barwert, fg2)
        If rech = 1 Then fg2.Rows.Count = fg.Rows.Count
        Barwert = 0
        If IsDate(startdatum) = False Then startdatum = CDate(fg(1, 1))
        I2 = 0
        For i = 1 To fg.Rows.Count - 1
            If fg(i, 1) >= startdatum Then
                t1 = DateDiff(DateInterval.Day, CDate(startdatum), CDate(fg(i, 1)))
                If t1 = 0 And einbeziehen = False Then Continue For
                If t1 > RLZ Then
                    Faktor = (1 + (Abzins / 100)) ^ (t1 / 365)
                Else
                    Faktor = 1
                End If
                Barwert = Barwert + fg(i, 4) / Faktor
                bbbiskd = bbbiskd + fg(i, 4)
                If rech = 1 And fg(i, 4) <> 0 Then
                    I2 = I2 + 1
                    fg2(I2, 1) = fg(i, 1)
                    fg2(I2, 2) = fg(i, 4)
                    fg2(I2, 3) = bbbiskd
                    fg2(I2, 5) = t1
                    fg2(I2, 6) = Faktor
                    fg2(I2, 7) = fg(i, 4) / Faktor
                    fg2(I2, 8) = Barwert
                End If
            End If
        Next
        If rech = 1 Then fg2.Rows.Count = I2 + 1
    End Sub
End Module
