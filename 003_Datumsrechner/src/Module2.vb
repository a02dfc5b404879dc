' Provides a 30/360 day count between two dates and a helper that formats day, month and year
' strings as tt.mm.jjjj. ZinstagePANGV splits each date with DatePart and normalizes it through
' Datumwandler. It then caps end-of-February and 31st days at 30 and returns the count through its
' ByRef Tage argument.
Imports System.Runtime.InteropServices

Module Module2

    'Soll die Tageanzahl eines Zeitraumes berechnen, wobei das Jahr mit 360 Tagen und der Monat mit 30 Tagen bewertet werden.
    Public Sub ZinstagePANGV(ByVal dat1 As Object, ByVal dat2 As Object, ByRef Tage As Object)
        Dim Datum1 As Date
        Dim Datum2 As Date
        ' Any error, such as a value that cannot become a Date, jumps to L0, which shows a message
        ' box and then ends the whole program with End.
        On Error GoTo L0
        Datum1 = dat1
        Datum2 = dat2

        Dim Test29_02_1 As String
        Dim Test29_02_2 As String
        Dim Sch_29_02_1 As Integer
        Dim Sch_29_02_2 As Integer

        Dim D_dat1 As Object
        Dim M_dat1 As Object
        Dim Y_dat1 As Object
        Dim D_dat2 As Object
        Dim M_dat2 As Object
        Dim Y_dat2 As Object

        Dim Tag1 As String
        Dim Tag2 As String
        Dim Monat1 As String
        Dim Monat2 As String
        Dim Jahr1 As String
        Dim Jahr2 As String

        Dim Fehler As Object
        Dim dat1Test As String
        Dim dat2Test As String

        dat1Test = Trim(dat1)
        dat2Test = Trim(dat2)

        D_dat1 = DatePart("d", Datum1)
        M_dat1 = DatePart("m", Datum1)
        Y_dat1 = DatePart("yyyy", Datum1)

        Datumwandler(Str(D_dat1), Str(M_dat1), Str(Y_dat1), dat1Test)

        D_dat2 = DatePart("d", Datum2)
        M_dat2 = DatePart("m", Datum2)
        Y_dat2 = DatePart("yyyy", Datum2)

        Datumwandler(Str(D_dat2), Str(M_dat2), Str(Y_dat2), dat2Test)

        ' The year is taken from the parsed date as four digits.
        ' IsDate on 29.02 of that year tests for a leap year.
        Test29_02_1 = "29.02." & Trim(Str(Y_dat1))
        If IsDate(Test29_02_1) Then
            Sch_29_02_1 = 1
        Else
            Sch_29_02_1 = 0
        End If

        Test29_02_2 = "29.02." & Trim(Str(Y_dat2))
        If IsDate(Test29_02_2) Then
            Sch_29_02_2 = 1
        Else
            Sch_29_02_2 = 0
        End If

        ' The last day of February counts as day 30, so 28.02 in a common year and 29.02 in a leap
        ' year both become 30.
        If M_dat1 = 2 Then
            If D_dat1 >= 28 And Sch_29_02_1 = 0 Then D_dat1 = 30
            If D_dat1 >= 29 And Sch_29_02_1 = 1 Then D_dat1 = 30
        End If

        If M_dat2 = 2 Then
            If D_dat2 >= 28 And Sch_29_02_2 = 0 Then D_dat2 = 30
            If D_dat2 >= 29 And Sch_29_02_2 = 1 Then D_dat2 = 30
        End If

        If D_dat1 = 31 Then D_dat1 = 30
        If D_dat2 = 31 Then D_dat2 = 30

        ' Example: 15.01.2023 to 28.02.2023 gives 0·360 + 1·30 + 30 − 15 = 45, and 31.03 to 30.04
        ' gives 30 + 30 − 30 = 30.
        Tage = (((Y_dat2 - Y_dat1) * 360) + ((M_dat2 - M_dat1) * 30) + D_dat2) - D_dat1

        dat1 = dat1Test
        dat2 = dat2Test

        Exit Sub

L0:     'FEHLER
        Fehler = "Ein Fehler ist aufgetreten. Prüfen Sie bitte die Einstellung der Systemzeit auf " & _
                 "Ihrem PC (Systemsteuerung/Ländereinstellungen/Datum)." & _
                 " Zulässig sind nur die Formate tt.mm.jj oder tt.mm.jjjj  bzw.  t.m.jj  und  t.m.jjjj." & _
                 " Achten Sie auch bitte darauf, dass der ´.´ als Trennzeichenvorgabe beim Datum eingestellt ist." & _
                 "  Das Programm wird an dieser Stelle beendet."

        MsgBox(Fehler, MsgBoxStyle.OkOnly, "OK")

        End


    End Sub

    'Setzt Tag, Monat und Jahr zu einem Datum im Format tt.mm.jjjj zusammen.
    Public Sub Datumwandler(ByVal Tag As String, ByVal Monat As String, ByVal Jahr As String, ByRef Datum As String)

        Dim Tag1 As String
        Dim Monat1 As String
        Dim Jahr1 As String


        ' Str on a number yields a leading space, hence the Trim before measuring; " 5" becomes
        ' "05".
        If Len(Trim(Tag)) = 1 Then
            Tag1 = "0" & Trim(Tag)
        Else
            Tag1 = Trim(Tag)
        End If

        If Len(Trim(Monat)) = 1 Then
            Monat1 = "0" & Trim(Monat)
        Else
            Monat1 = Trim(Monat)
        End If

        ' A two-digit year always gets "20" prefixed, so "98" becomes "2098"; four-digit years
        ' pass through unchanged.
        If Len(Trim(Jahr)) = 2 Then
            Jahr1 = Trim("20" & Trim(Jahr))
        Else
            Jahr1 = Trim(Jahr)
        End If

        Datum = Tag1 & "." & Monat1 & "." & Jahr1

    End Sub

End Module
