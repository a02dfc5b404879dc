''' <summary>
''' Shared state and helpers for a Richtsatzrechner tool. Public fields hold program flags, version
''' numbers, file paths under the user's application-data folder, and a settings grid fgVW that
''' Verwaltungladen fills. Date helpers find month ends and count 30/360 interest days, and
''' Datumwandler formats day, month and year as TT.MM.JJJJ text. Two selection sorts reorder a
''' C1FlexGrid's rows by a date or number column. Zahlungsreihe writes a dated payment series into a
''' grid using runden and ultimo, and AufschubundLaufbeginn derives a term start and end from
''' periodic trigger dates; both build and cut date text by position, so they expect a day-first
''' "dd.MM.yyyy" format.
''' </summary>
Module Module1

    Public syvibex As Boolean = True            ' im Debugger verwendet, um bei syvibex-Anwendungen einige Änderungen vorzunehmen
    Public Einzelprogramm As Boolean = False ' für das Einzelprogarmm mit Festlegung des Datenpfades
    Public abbrech As Boolean
    Public existiert As Boolean
    Public mindate As Date
    Public maxdate As Date
    Public Kopfzeile As String
    Public docname, Extra_Headline, inhalt As String
    Public dateiname As String
    Public datenok, ergebnis_existiert As Boolean
    Public Einbeziehen As Boolean
    Public datenänderung As Boolean
    Public abbruch As Boolean
    Public allhilfe As Integer
    Public Vers As Integer = 238      'Programmversion 
    Public Einzel_Vers As Integer = 204      'Einzelprogramm-Version 
    Public Vollversion As Boolean = True 'in Vollversion steht im Editor das Zeichen ~~
    Public Reg(7) As Object
    Public prog As Integer = 0           ' Stat Modul Baustein Modul 1 Prog 22
    ''' <summary>
    ''' Path under the current user's roaming application-data folder, built once when the module is
    ''' first used.
    ''' </summary>
    Public CheckDateiPfad As String = System.IO.Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData), "FennoLio")
    Public toolname As String = "Richtsatzrechner"
    Public Programmname As String = " - syvibex-soft.com"
    ''' <summary>
    ''' Base folder for the module's data files; Excel_Speicherort, pdf_Speicherort and both
    ''' Verwaltung paths below are formed from it by string concatenation with a backslash.
    ''' </summary>
    Public appdatapath As String = System.IO.Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData), _
           "Richtsatzrechner_ALLEVIO")

    Public Excel_Speicherort As String = appdatapath & "\Richtsatzrechner"
    Public pdf_Speicherort = appdatapath & "\Richtsatzrechner_PDF"
    Public Fußzeile = "© www.syvibex-soft.com"
    Public Fußtext As String = "© www.syvibex-soft.com"
    Public EditorAn As Boolean = True
    ''' <summary>
    ''' Shared grid that Verwaltungladen fills from the dateiVerwaltung file; its values sit in
    ''' column 1, addressed by row number.
    ''' </summary>
    Public fgVW As New C1.Win.C1FlexGrid.C1FlexGrid
    Public dateiVerwaltung As String = appdatapath & "\VerwAQX"
    Public dateiVerwaltung_Steuern As String = appdatapath & "\VerwPKT"

    ''' <summary>
    ''' Loads the settings grid from dateiVerwaltung in Excel format. After a successful load, rows
    ''' 1, 20 and 21 of column 1 get defaults only if they are empty. If anything in the Try fails,
    ''' for example because the file is missing, the Catch writes defaults into rows 1, 2, 3, 20, 21
    ''' and 22 instead.
    ''' </summary>
    Public Sub Verwaltungladen()
        Try
            fgVW.LoadGrid(dateiVerwaltung, C1.Win.C1FlexGrid.FileFormatEnum.Excel, C1.Win.C1FlexGrid.FileFlags.AsDisplayed)
            ' CStr of an empty cell gives "", so this test catches both missing and blank entries.
            If CStr(fgVW(1, 1)) = "" Then fgVW(1, 1) = 3
            If CStr(fgVW(20, 1)) = "" Then fgVW(20, 1) = 3
            If CStr(fgVW(21, 1)) = "" Then fgVW(21, 1) = 10
        Catch
            fgVW(2, 1) = "Max Mustermann"
            fgVW(3, 1) = "Dipl.-Kfm. u. Steuerberater"
            fgVW(1, 1) = 3
            fgVW(20, 1) = 3
            fgVW(21, 1) = 10
            fgVW(22, 1) = 1
        End Try
    End Sub
    ''' <summary>
    ''' Rounds zahl in place to Kommastellen decimals by adding 0.5 and flooring. Example: 2.345
    ''' with two places gives 234.5 + 0.5 = 235, so 2.35. For -2.345 it gives Int(-234) = -234, so
    ''' -2.34; halves therefore round toward positive infinity.
    ''' </summary>
    Public Sub runden(ByRef zahl As Double, ByVal Kommastellen As Integer)
        ' The product is taken as Decimal, so a half that a Double stores just below it still
        ' rounds up. NaN and infinities stay as they are.
        If Double.IsNaN(zahl) Or Double.IsInfinity(zahl) Then Exit Sub
        Dim faktor As Decimal
        ' 10 ^ Kommastellen is a Double; CDec turns it into the Decimal factor, for example 100
        ' for two places.
        faktor = CDec(10 ^ Kommastellen)
        zahl = CDbl(Int(CDec(zahl) * faktor + 0.5D) / faktor)
    End Sub
    ''' <summary>
    ''' Moves Dat1 in place to the last day of its month. It steps forward one day at a time until
    ''' the month changes, then goes one day back. Example: 15.02.2024 reaches 01.03.2024 and
    ''' returns 29.02.2024. An error is shown in a message box and leaves Dat1 unchanged.
    ''' </summary>
    Public Sub ultimo(ByRef Dat1 As Date)
        Dim datum As Date
        Try
            datum = Dat1
            ' Do...Loop While runs at least once, so a date already on a month end moves into the
            ' next month and then back, ending on the same day.
            Do
            datum = DateAdd(DateInterval.Day, 1, datum)
            Loop While Month(datum) = Month(Dat1)
            Dat1 = DateAdd(DateInterval.Day, -1, datum)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Sets Monatsende to True only when the day after dat1 falls in another month. For example,
    ''' 28.02.2023 gives True, while 28.02.2024 gives False because 29.02.2024 follows.
    ''' </summary>
    Public Sub monatsletzter(ByVal dat1 As Date, ByRef Monatsende As Boolean)
        Dim datum As Date
        Try
            Monatsende = False
            datum = dat1
            datum = DateAdd(DateInterval.Day, 1, datum)
            If Month(dat1) <> Month(datum) Then Monatsende = True
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Counts days between dat1 and dat2 with the 30/360 method: each month counts as 30 days and
    ''' each year as 360, after the day adjustments below. Example: 31.01.2023 to 28.02.2023 turns
    ''' d1 from 31 into 30, and d2, the last February day of a non-leap year, into 30, giving 30
    ''' days. Any runtime error shows a message and ends the whole application via End.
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
        M1 = DatePart("m", Datum1)
        J1 = DatePart("yyyy", Datum1)
        Dim stage1 As String = Str(D1)
        Dim stmon As String = Str(M1)
        Dim styear As String = Str(J1)
        Datumwandler(stage1, stmon, styear, dat1str)

        'Datumsumwandlung dat2   TT.MM.JJJJ 
        d2 = DatePart("d", datum2)
        M2 = DatePart("m", datum2)
        J2 = DatePart("yyyy", datum2)
        Dim stage2 As String = Str(d2)
        Dim stmon2 As String = Str(M2)
        Dim styear2 As String = Str(J2)
        Datumwandler(stage2, stmon2, styear2, dat2str)

        ' Behandlung der Schalttage. 
        Dim strdat1 As String
        Dim strdat2 As String
        Dim JUL1 As Integer
        Dim JUL2 As Integer
        ' 29.02. of a year is a valid date only in a leap year. The year is taken from the parsed
        ' date (J1 and J2 hold the years here).
        strdat1 = "29.02." & Trim(Str(J1))
        If IsDate(strdat1) Then
            JUL1 = 1
        Else : JUL1 = 0
        End If
        strdat2 = "29.02." & Trim(Str(J2))
        If IsDate(strdat2) Then
            JUL2 = 1
        Else : JUL2 = 0
        End If

        '1. Reduktion des Angangsdatums
        If M1 = 2 Then
            If d1 >= 28 And JUL1 = 0 Then
                d1 = 30
            End If
            If d1 >= 29 And JUL1 = 1 Then
                d1 = 30
            End If

        End If
        '2. Reduktion des Enddatums
        If M2 = 2 Then
            If d2 >= 28 And JUL2 = 0 Then
                d2 = 30
            End If
            If d2 >= 29 And JUL2 = 1 Then
                d2 = 30
            End If
        End If
        ' With day 31 counted as 30, 31.03 to 30.04 gives 30 days.
        If d1 = 31 Then d1 = 30
        If d2 = 31 Then d2 = 30

        ' Anzahl der Zinstage nach der angloamerikanischen Zinsstaffelmethode
        Tage = ((J2 - J1) * 360) + ((M2 - M1) * 30) + d2 - d1
        dat1 = dat1str
        dat2 = dat2str

        Exit Sub
LError:
        Dim satz As String
        satz = "Ein Fehler ist aufgetreten. Prüfen Sie bitte die Einstellung der Systemzeit auf Ihrem PC (Systemsteuerung/Ländereinstellungen/Datum). Zulässig sind nur die Formate tt.mm.jj oder tt.mm.jjjj  bzw. " & _
            " t.m.jj  und  t.m.jjjj. Achten Sie auch bitte darauf, dass der ´.´ als Trennzeichenvorgabe beim Datum eingestellt ist." & _
            "  Das Programm wird an dieser Stelle beendet."
        Dim msg As Object = MsgBox(satz, MsgBoxStyle.OkOnly, "OK")
        End

    End Sub
    ''' <summary>
    ''' Builds TT.MM.JJJJ text into Datum. A one-digit day or month gets a leading zero, and a
    ''' two-digit year gets "20" in front. Example: "5", " 3", "24" gives "05.03.2024"; a four-digit
    ''' year passes unchanged.
    ''' </summary>
    Public Sub Datumwandler(ByVal Tag As String, ByVal Monat As String, ByVal Jahr As String, ByRef Datum As String)
        'Umwandlung des Datums in einen String in der Form TT.MM.JJJJ
        Dim t, M, J As String

        If Len(Trim(Tag)) = 1 Then t = "0" & Trim(Tag) Else t = Trim(Tag)
        If Len(Trim(Monat)) = 1 Then M = "0" & Trim(Monat) Else M = Trim(Monat)
        If Len(Trim(Jahr)) = 2 Then J = Trim("20" & Trim(Jahr)) Else J = Trim(Jahr)
        Datum = t & "." & M & "." & J
    End Sub
    ''' <summary>
    ''' Applies one typed character to inhalt in place. Character code 8 (Backspace) removes the
    ''' last character if there is one; any other character is appended. e must hold at least one
    ''' character, since Asc reads its first.
    ''' </summary>
    Public Sub zahl(ByRef inhalt As String, ByVal e As String)   'String
        If Asc(e) = 8 Then
            If Len(inhalt) > 0 Then inhalt = inhalt.Substring(0, Len(inhalt) - 1)
        Else
            inhalt = inhalt & e
        End If
    End Sub
    ''' <summary>
    ''' Sorts grid rows by the dates in column spalte, earliest first, using a selection sort. For
    ''' each row i it finds the earliest date in rows i to the last row and swaps the two rows'
    ''' cells in columns 1 onward; column 0 stays in place. Cells that are not dates count as
    ''' 31.12.9999 and so end up at the bottom. Afterwards the whole data area gets the "white"
    ''' style.
    ''' </summary>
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
        ' Row 0 is skipped as the header. The loop stops once the last row has been handled, so
        ' the grid needs at least one data row.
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
                ' Strict comparison leaves s at i when row i already holds the earliest date, so
                ' the swap below changes nothing.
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
    ''' <summary>
    ''' Same selection sort as sortiergrid, but by number. Empty cells count as 999999999999999 and
    ''' sink to the bottom, and every non-empty cell in column spalte must convert with CDbl.
    ''' </summary>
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
    ''' <summary>
    ''' Writes a payment series into fg, one row per date. Each row holds the date in column 1, the
    ''' Ausgabeaufschlag share Betrag·Ausgabeaufschlag/100 in column 2, the rest in column 3, the
    ''' full amount in column 4, Kennung in column 5, and Beschreibung in columns 7 and 8. Dates
    ''' advance by abstand months, years or days (einheit 1, 2 or 3). Every a-th row the amount
    ''' changes by Dynprozent percent plus Dynbetrag, up to Stufen times, and is rounded to cents
    ''' and clamped to minbetrag..maxbetrag.
    ''' </summary>
    Public Sub Zahlungsreihe(ByRef fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal DAtum1 As Date, ByVal Betrag As Double, ByVal Beschreibung As String, ByVal ant As String, ByVal abstand As Integer, ByVal einheit As Integer, _
    ByVal Stufen As Integer, ByVal Dynbetrag As Single, ByVal Dynprozent As Single, ByVal maxbetrag As Single, ByVal minbetrag As Single, _
    ByVal Enddatum As String, ByVal ulti As Byte, ByVal Tilgungsaussetzung As Boolean, ByVal startzeile As Integer, ByVal Kennung As Integer, ByVal Vorzeichen As Integer, ByVal Ausgabeaufschlag As Double)
        Dim a As Long
        Dim i, st, endzeile, hj As Integer
        Dim datum, d, dd, d1, d2 As Date
        Dim Datumstring As String
        Dim Monatsende As Boolean
        Dim anh As String
        If IsDate(Enddatum) Then
            If DAtum1 > Enddatum Then Exit Sub
        End If
        ' Vorzeichen flips the sign of the amount and its fixed step; for example, -1 turns a
        ' payment of 100 into -100.
        Betrag = Betrag * Vorzeichen
        Dynbetrag = Dynbetrag * Vorzeichen
        ' Zero steps means no limit on the number of amount changes.
        If Stufen = 0 Then
            Stufen = 9999999
        End If

        ' An empty or zero ant means the amount never changes; 99999999 marks that case further
        ' down.
        If ant = "" Or ant = "0" Then
            a = 99999999
        Else
            a = CInt(ant)
        End If
        If a = 0 Then
            a = 99999999
        End If
        ' Rows are written at i + startzeile with i starting at 1, so a startzeile of 1 puts the
        ' first row at grid row 1.
        startzeile = startzeile - 1
        If startzeile < 0 Then
            startzeile = 0
        End If
        ' The grid grows in blocks of 600 rows whenever writing comes within two rows of its end;
        ' the surplus is cut off when the series ends.
        If fg.Rows.Count - 2 <= startzeile Then
            fg.Rows.Count = startzeile + 600
        End If

        i = 1
        If IsDate(DAtum1) Then

            fg(i + startzeile, 1) = DAtum1
            fg(i + startzeile, 2) = Betrag * Ausgabeaufschlag / 100
            fg(i + startzeile, 3) = Betrag * (1 - Ausgabeaufschlag / 100)
            fg(i + startzeile, 4) = Betrag
            fg(i + startzeile, 5) = Kennung
            fg(i + startzeile, 7) = Beschreibung
            fg(i + startzeile, 8) = Beschreibung          'kompletter Text inclusive Klammern
            ' With a = 1 and Stufen = 1 only the start row is written, even when Enddatum is set;
            ' with no change interval (a = 99999999) and no Enddatum, too.
            If a = 1 And (Stufen = 1 Or Stufen = 0) Or a = 99999999 And Len(Enddatum) < 5 Then
                fg.Rows.Count = i + startzeile + 1
                Exit Sub
            End If
        End If
        ' anh keeps the first two characters of the start date's text, the day of month, so
        ' monthly steps return to that day after shorter months.
        anh = Trim(DAtum1)
        anh = Left(anh, 2)
        ' With ulti = 1 and a start date on a month's last day, every later date is moved to its
        ' month end by ultimo.
        If ulti = 1 Then
            d1 = DAtum1
            d2 = DateAdd(DateInterval.Day, 1, d1)
            If Month(d1) <> Month(d2) Then
                Monatsende = True
            Else : Monatsende = False
            End If
        Else : Monatsende = False
        End If
        i = 1
        st = 0
        Do
            i = i + 1
            st = st + 1
            ' Example: a = 12, Dynprozent = 2, Dynbetrag = 5 and Betrag = 100 give 100 · 1.02 + 5
            ' = 107 from row 13, then 107 · 1.02 + 5 = 114.14 from row 25, until Stufen changes
            ' are used up.
            If st = a Then
                endzeile = endzeile + 1
                If endzeile <= Stufen Then
                    Betrag = Betrag * (1 + Dynprozent / 100) + Dynbetrag
                    Betrag = Betrag
                    runden(Betrag, 2)
                    If Betrag > maxbetrag Then
                        Betrag = maxbetrag
                    ElseIf Betrag < minbetrag Then
                        Betrag = minbetrag
                    End If
                End If
                st = 0
            End If
            If fg.Rows.Count - 2 <= i + startzeile Then
                fg.Rows.Count = i + startzeile + 600
            End If
            Select Case einheit
                Case 1 ' Monat
                    ' Each date is derived from the row above, so rows must be written in order.
                    dd = DateAdd(DateInterval.Month, abstand, fg(i + startzeile - 1, 1))
                    ' The start day is placed in front of dd's text from its third character on
                    ' (".MM.yyyy"). If that date does not exist, the day drops by one until it
                    ' parses. Example: from 31.01.2023, "31.02.2023" fails, and so do 30 and 29,
                    ' so the row gets 28.02.2023; the next month gives 31.03.2023 again.
                    Datumstring = anh & (Right(dd, 8))
                    hj = CInt(anh)
                    Do While IsDate(Datumstring) = False
                        hj = hj - 1
                        Datumstring = CStr(hj) & (Right(dd, 8))
                    Loop
                    d = Datumstring

                Case 2 ' Jahre
                    d = DateAdd(DateInterval.Year, abstand, fg(i + startzeile - 1, 1))
                Case 3 ' Tage
                    d = DateAdd(DateInterval.Day, abstand, fg(i + startzeile - 1, 1))
            End Select
            If Monatsende = True Then
                'Berechnung jeweils immer Monatsende
                ultimo(d)
            End If
            ' A date past Enddatum is not written. Rows.Count is cut so that the previous row is
            ' the last one kept.
            If IsDate(Enddatum) Then
                If d > Enddatum Then
                    fg.Rows.Count = i + startzeile
                    Exit Sub
                End If
            End If
            fg(i + startzeile, 1) = d
            fg(i + startzeile, 2) = Betrag * Ausgabeaufschlag / 100
            fg(i + startzeile, 3) = Betrag * (1 - Ausgabeaufschlag / 100)
            fg(i + startzeile, 4) = Betrag
            fg(i + startzeile, 5) = Kennung
            fg(i + startzeile, 7) = Beschreibung
            fg(i + startzeile, 8) = Beschreibung   'kompletter Text inclusive Klammern 
            ' Without Enddatum the series stops after a·Stufen rows; for example, a = 12 and
            ' Stufen = 3 end at row 36 of the series.
            If i >= a * Stufen And Not IsDate(Enddatum) Then
                fg.Rows.Count = i + startzeile + 1
                Exit Sub
            End If
        Loop

    End Sub
    ''' <summary>
    ''' Finds the term limits for a schedule that repeats every sprung months on the day and month
    ''' of Datum1. Around the year of Zahldatanfang it builds trigger dates stutz(1) to stutz(2n+2),
    ''' with n = 12/sprung and the anniversary in stutz(n+1). Laufzeitstart becomes the trigger
    ''' before the first one later than Zahldatanfang. When modus is not 0, the same is done around
    ''' Zahldatende, and Laufzeitende becomes the day before the trigger that follows the last one
    ''' not later than Zahldatende.
    ''' </summary>
    Public Sub AufschubundLaufbeginn(modus As Integer, Datum1 As Date, _
                                Zahldatanfang As Date, _
                                sprung As Integer, Zahldatende As Date, _
                                ByRef Laufzeitstart As String, _
                                ByRef Laufzeitende As String)
        Try
            Dim stutz(0 To 28) As Date
            Dim i, hj As Integer
            Dim str1, anhang As String
            Dim d As Date
            'zunächst die Umblätterungsdaten vom Datum her ermitteln.
            'aus "Datum1" den Anfang herausgreifen
            anhang = Datum1
            anhang = Left(anhang, 2)
            hj = CInt(anhang)
            ' Example: sprung = 3 gives n = 4. Then stutz(1) to stutz(4) lie 12 to 3 months before
            ' the anniversary, and stutz(6) to stutz(10) lie 3 to 15 months after it.
            Dim n As Integer = 12 / sprung
            'Es wird von Datum1 und einem Jahr eine Reihe von Umblättertagen erstellt. 
            Dim jj As String = Mid(Zahldatanfang, 7, 4)  'Jahr aus dem Datum herauslesen
            Dim d1 As Date = Zahldatanfang
            Dim dd1 As String = (Mid(Datum1, 1, 6) & jj)
            Dim dat1 As Date = dd1
            Dim stutz1 As Date = dat1
            stutz(n + 1) = stutz1
            'Die Trigger-Termine VOR dem 31.Dezember werden ermittelt.
            For i = n To 1 Step -1
                stutz(i) = DateAdd("m", _
                     -sprung, stutz(i + 1))
                ' Same day correction as in Zahlungsreihe: the day from Datum1 is kept and lowered
                ' until the date exists, so 31 becomes 30 in a 30-day month.
                str1 = (anhang & (Right(stutz(i), 8)))
                hj = CInt(anhang)

                Do While IsDate(str1) = False
                    hj = hj - 1
                    str1 = CStr(hj) & (Right(stutz(i), 8))
                Loop

                stutz(i) = str1

            Next i

            'Die Trigger-Termine NACH dem 31.Dezember werden ermittelt.
            For i = n + 2 To 2 * n + 2
                stutz(i) = DateAdd("m", _
                        sprung, stutz(i - 1))
                str1 = (anhang & (Right(stutz(i), 8)))
                hj = CInt(anhang)
                Do While IsDate(str1) = False
                    hj = hj - 1
                    str1 = CStr(hj) & (Right(stutz(i), 8))
                Loop
                stutz(i) = str1
            Next i

            'Für das Datum d1 wird der nachfolgende Termin gesucht.
            For i = 1 To 2 * n + 2
                If d1 < stutz(i) Then
                    Laufzeitstart = stutz(i - 1)
                    Exit For
                End If
            Next i
            If modus = 0 Then Exit Sub
            jj = Mid(Zahldatende, 7, 4)  'Jahr aus dem Datum herauslesen
            d1 = Zahldatende
            dd1 = (Mid(Datum1, 1, 6) & jj)
            dat1 = dd1
            stutz1 = dat1
            ' Gleicher Programmteil wie oben, aber wegen Jahreswechsel (muss neu werden)
            stutz(n + 1) = stutz1
            'Die Trigger-Termine VOR dem 31.Dezember werden ermittelt.
            For i = n To 1 Step -1
                stutz(i) = DateAdd("m", _
                                -sprung, stutz(i + 1))
                str1 = (anhang & (Right(stutz(i), 8)))
                hj = CInt(anhang)

                Do While IsDate(str1) = False
                    hj = hj - 1
                    str1 = CStr(hj) & (Right(stutz(i), 8))
                Loop

                stutz(i) = str1

            Next i

            'Die Trigger-Termine NACH dem 31.Dezember werden ermittelt.
            For i = n + 2 To 2 * n + 2
                stutz(i) = DateAdd("m", _
                                   sprung, stutz(i - 1))
                str1 = (anhang & (Right(stutz(i), 8)))
                hj = CInt(anhang)
                Do While IsDate(str1) = False
                    hj = hj - 1
                    str1 = CStr(hj) & (Right(stutz(i), 8))
                Loop
                stutz(i) = str1
            Next i
            'Für das Datum d1 wird der nachfolgende Termin gesucht.

            For i = 2 * n + 2 To 1 Step -1
                If d1 >= stutz(i) Then
                    Laufzeitende = stutz(i + 1)
                    Exit For
                End If
            Next i
            d = DateAdd("d", -1, Laufzeitende)
            Laufzeitende = d

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
End Module
