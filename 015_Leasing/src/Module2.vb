Module Module2
    ''' <summary>
    ''' Rounds half up by adding 0.5 and flooring with Int. Example: 12.346 at 2 places gives
    ''' 1235.1, floored to 1235, so 12.35. Negative halves go up too: -0.125 gives -0.12.
    ''' </summary>
    Public Sub runden(ByRef zahl As Double, ByVal Kommastellen As Integer)
        Dim faktor As Single
        faktor = 10 ^ Kommastellen
        zahl = zahl * faktor
        zahl = zahl + 0.5
        zahl = Int(zahl)
        zahl = zahl / faktor
    End Sub
    ''' <summary>
    ''' A dat2 before dat1 gives a negative day count.
    ''' </summary>
    Public Sub ZinstagePANGV(ByVal dat1 As Object, ByVal dat2 As Object, ByRef Tage As Object)
        'Berechnung nach der Zinsstaffelmethode  (30/360)

        'D = Datum
        'T = Tag
        'M = Monat
        'Az = Anzahl Zinstage 
        'JUL_Anzahl der Schalttage zwischen den Daten(die nach dem 28.02. jeden vierten Jahres auftreten)
        'J = Jahr 
        'F = Februar
        'DERST = Datum einer Zinsstaffel

        'Ausgabe der Anzahl der Zinstage 
        On Error GoTo LError
        Dim Datum1 As Date = dat1
        Dim datum2 As Date = dat2
        Dim dat1str As String = Trim(dat1) 'trim kürzt vorne und hinten 
        Dim dat2str As String = Trim(dat2)

        Dim D1 As Object  ' angefangene Tage am Monatsanfang (siehe Zinsstaffelmethode) 
        Dim d2 As Object  ' angefangene Tage am Monatsende (siehe Zinsstaffelmethode)
        Dim tag1 As String
        Dim tag2 As String
        Dim M1 As Object
        Dim M2 As Object
        Dim J1 As Object
        Dim J2 As Object
        Dim jahr1 As String
        Dim jahr2 As String


        'Datumsumwandlung dat1   TT.MM.JJJJ 
        ' Datumszerlegung:
        D1 = DatePart("d", Datum1)
        J1 = DatePart("m", Datum1)
        M1 = DatePart("yyyy", Datum1)
        ' Str puts a leading space before positive numbers; Datumwandler trims it.
        Dim stage1 As String = Str(D1)
        Dim stmon As String = Str(J1)
        Dim styear As String = Str(M1)
        Datumwandler(stage1, stmon, styear, dat1str)

        'Datumsumwandlung dat2   TT.MM.JJJJ 
        d2 = DatePart("d", datum2)
        J2 = DatePart("m", datum2)
        M2 = DatePart("yyyy", datum2)
        Dim stage2 As String = Str(d2)
        Dim stmon2 As String = Str(J2)
        Dim styear2 As String = Str(M2)
        Datumwandler(stage2, stmon2, styear2, dat2str)

        ' Behandlung der Schalttage. 
        Dim strdat1 As String
        Dim strdat2 As String
        Dim JUL1 As Integer
        Dim JUL2 As Integer
        ' 29.02. of a year is a valid date only in a leap year. The year is read from characters 7
        ' to 10, so the text must be day.month.year with two-digit day and month.
        strdat1 = "29.02." & Trim(Mid(dat1str, 7, 4))
        If IsDate(strdat1) Then
            JUL1 = 1
        Else : JUL1 = 0
        End If
        strdat2 = "29.02." & Trim(Mid(dat2str, 7, 4))
        If IsDate(strdat2) Then
            JUL2 = 1
        Else : JUL2 = 0
        End If

        '1. Reduktion des Angangsdatums
        If J1 = 2 Then
            If d1 >= 28 And JUL1 = 0 Then
                d1 = 30
            End If
            If d1 >= 29 And JUL1 = 1 Then
                d1 = 30
            End If

        End If
        '2. Reduktion des Enddatums
        If J2 = 2 Then
            If d2 >= 28 And JUL2 = 0 Then
                d2 = 30
            End If
            If d2 >= 29 And JUL2 = 1 Then
                d2 = 30
            End If
        End If
        If d1 = 31 Then d1 = 30
        If d2 = 31 Then d2 = 30

        ' Anzahl der Zinstage nach der angloamerikanischen Zinsstaffelmethode
        Tage = ((M2 - M1) * 360) + ((J2 - J1) * 30) + d2 - d1
        dat1 = dat1str
        dat2 = dat2str

        Exit Sub
' End terminates the whole application, not only this routine.
LError:
        Dim satz As String
        satz = "Ein Fehler ist aufgetreten. Prüfen Sie bitte die Einstellung der Systemzeit auf Ihrem PC (Systemsteuerung/Ländereinstellungen/Datum). Zulässig sind nur die Formate tt.mm.jj oder tt.mm.jjjj  bzw. " & _
            " t.m.jj  und  t.m.jjjj. Achten Sie auch bitte darauf, dass der ´.´ als Trennzeichenvorgabe beim Datum eingestellt ist." & _
            "  Das Programm wird an dieser Stelle beendet."
        Dim msg As Object = MsgBox(satz, MsgBoxStyle.OkOnly, "OK")
        End

    End Sub
    Public Sub sortiergrid(ByRef fgsort As C1.Win.C1FlexGrid.C1FlexGrid, ByVal spalte As Integer)
        Dim i, j As Integer
        Dim datum As Date
        Dim s As Integer
        Dim datum1 As Date
        Dim Wert As Object
        Dim cellrange As C1.Win.C1FlexGrid.CellRange
        Dim stil1 As C1.Win.C1FlexGrid.CellStyle
        stil1 = fgsort.Styles.Add("white")
        stil1.BackColor = Color.White
        i = 0
        ' Selection sort over rows 1 to Rows.Count - 1: each pass finds the earliest date from row
        ' i down and swaps it into row i. Cells that are not dates count as 31.12.9999 and end up
        ' last.
        Do
            i = i + 1
            If IsDate(fgsort(i, spalte)) = False Then
                datum1 = "31.12.9999"
            Else
                datum1 = CDate(fgsort(i, spalte))
            End If
            datum = datum1
            s = i
            For j = i To -1 + fgsort.Rows.Count
                If IsDate(fgsort(j, spalte)) Then
                    datum1 = CDate(fgsort(j, spalte))
                Else
                    datum1 = "31.12.9999"
                End If
                If datum1 < datum Then
                    datum = datum1
                    s = j
                End If
            Next j
            ' Only columns from 1 on are swapped, so column 0 stays in place.
            For z = 1 To fgsort.Cols.Count - 1
                Wert = fgsort(i, z)
                fgsort(i, z) = fgsort(s, z)
                fgsort(s, z) = Wert
            Next z
        Loop Until i = fgsort.Rows.Count - 1
        ' The whole data area then gets the white style, replacing earlier cell styles.
        cellrange = fgsort.GetCellRange(1, 1, fgsort.Rows.Count - 1, fgsort.Cols.Count - 1)
        cellrange.Style = fgsort.Styles("white")
    End Sub
    Public Sub sortiergrid_Zahl(ByRef fgsort As C1.Win.C1FlexGrid.C1FlexGrid, ByVal spalte As Integer)
        Dim i, j As Integer
        Dim datum As Double
        Dim s As Integer
        Dim datum1 As Double
        Dim Wert As Object
        Dim cellrange As C1.Win.C1FlexGrid.CellRange
        Dim stil1 As C1.Win.C1FlexGrid.CellStyle
        stil1 = fgsort.Styles.Add("white")
        stil1.BackColor = Color.White
        i = 0
        ' Same sort by number: empty cells count as 999999999999999 and go last; a non-empty cell
        ' that is not a number makes CDbl raise an error.
        Do
            i = i + 1
            If Len(fgsort(i, spalte)) = 0 Then
                datum1 = 999999999999999
            Else
                datum1 = CDbl(fgsort(i, spalte))
            End If
            datum = datum1
            s = i
            For j = i To -1 + fgsort.Rows.Count
                If Len(fgsort(j, spalte)) > 0 Then
                    datum1 = CDbl(fgsort(j, spalte))
                Else
                    datum1 = 999999999999999
                End If
                If datum1 < datum Then
                    datum = datum1
                    s = j
                End If
            Next j
            For z = 1 To fgsort.Cols.Count - 1
                Wert = fgsort(i, z)
                fgsort(i, z) = fgsort(s, z)
                fgsort(s, z) = Wert
            Next z
        Loop Until i = fgsort.Rows.Count - 1
        cellrange = fgsort.GetCellRange(1, 1, fgsort.Rows.Count - 1, fgsort.Cols.Count - 1)
        cellrange.Style = fgsort.Styles("white")
    End Sub
End Module
