' Copies one saved year block from the table EG into fixed cells of the grid fg1, and then
' restores QE and the two combo boxes from that block. The block is chosen by combo2_Aktuell
' through the row offset k, with 30 EG rows per block, or the first block when öffnenstart is
' True. Within a block, row 1 holds the control settings, rows 2 to 20 fill the first payment
' series, and rows 21 and 22 fill the second. When the block's flag in column 3 is "0", rows 23 to
' 25 of the preceding block overwrite three result rows. The method only reads shared form fields
' and writes to the grid and controls, so the caller must load EG before calling it.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the selected block into the grid without computing anything: each value is copied as
    ''' it is, except in the combo2_Aktuell = 3 branch, which divides values. z is set here but not
    ''' read again in this method.
    ''' </summary>
    Private Sub Daten_NeuesJahr_holen()
        ' The outer Try has an empty Catch, so any exception, such as an EG index outside the
        ' array, silently ends the copying. Grid cells written before the failure keep their new
        ' values, and the cells after it keep their old ones.
        Try
            'hier wird z als Offset für das importieren der Officedatei bzw. Zinstabelle Tab 2 eingestellt
            'der Offset stellt die Mitglöeder des Panel/Frame 3 dar (Januar, Februar, ... 'Aktuell)
            If öffnenstart = False Then
                ' Each selection step moves 30 rows down in EG: combo2_Aktuell = 2 gives k = 60,
                ' so the first Datum value below is read from EG row 62.
                z = combo2_Aktuell
                'k stellt den Offset dar, um die richtige Zeile aus der OFFICEDATEI / Zinstabelle Tab 2 abzurufern
                'k=30 entspricht den Zins- bzw. Prämienzeilen Start und Ende 
                k = (combo2_Aktuell * 30)
            Else
                ' While öffnenstart is True, the first block (EG rows 1 to 30) is always used,
                ' whatever combo2_Aktuell holds.
                z = 0
                k = 0
            End If

            '1. EINZAHLUNGSSERIE

            '------------------
            '"eingelesenen" bzw. aktuell gespeicherten TAnlage-Tab aus der Zinstabelle bzw. OFFICEDATEI auslesen
            '------------------
            'Datum
            fg1(10, 11) = EG(2 + k, 1)
            ' EG columns 1 to 10 map to fg1 columns 11, 13, … 29, that is fg1 column 9 + 2 × EG
            ' column. The even grid columns between them are not written, and the same pattern
            ' repeats for every row below.
            fg1(10, 13) = EG(2 + k, 2)
            fg1(10, 15) = EG(2 + k, 3)
            fg1(10, 17) = EG(2 + k, 4)
            fg1(10, 19) = EG(2 + k, 5)
            fg1(10, 21) = EG(2 + k, 6)
            fg1(10, 23) = EG(2 + k, 7)
            fg1(10, 25) = EG(2 + k, 8)
            fg1(10, 27) = EG(2 + k, 9)
            fg1(10, 29) = EG(2 + k, 10)

            'AecherMZahlung
            fg1(11, 11) = EG(3 + k, 1)
            ' The grid rows are not consecutive. EG rows 2 to 20 of the block go to fg1 rows
            ' 10–12, 15–17, 20–21, 24–25, 28–29, 34, 36, 38, 46–47 and 49–50, so the gaps in fg1
            ' are left unchanged.
            fg1(11, 13) = EG(3 + k, 2)
            fg1(11, 15) = EG(3 + k, 3)
            fg1(11, 17) = EG(3 + k, 4)
            fg1(11, 19) = EG(3 + k, 5)
            fg1(11, 21) = EG(3 + k, 6)
            fg1(11, 23) = EG(3 + k, 7)
            fg1(11, 25) = EG(3 + k, 8)
            fg1(11, 27) = EG(3 + k, 9)
            fg1(11, 29) = EG(3 + k, 10)

            'EHundertstel
            fg1(12, 11) = EG(4 + k, 1)
            fg1(12, 13) = EG(4 + k, 2)
            fg1(12, 15) = EG(4 + k, 3)
            fg1(12, 17) = EG(4 + k, 4)
            fg1(12, 19) = EG(4 + k, 5)
            fg1(12, 21) = EG(4 + k, 6)
            fg1(12, 23) = EG(4 + k, 7)
            fg1(12, 25) = EG(4 + k, 8)
            fg1(12, 27) = EG(4 + k, 9)
            fg1(12, 29) = EG(4 + k, 10)

            'Monatszins
            fg1(15, 11) = EG(5 + k, 1)
            fg1(15, 13) = EG(5 + k, 2)
            fg1(15, 15) = EG(5 + k, 3)
            fg1(15, 17) = EG(5 + k, 4)
            fg1(15, 19) = EG(5 + k, 5)
            fg1(15, 21) = EG(5 + k, 6)
            fg1(15, 23) = EG(5 + k, 7)
            fg1(15, 25) = EG(5 + k, 8)
            fg1(15, 27) = EG(5 + k, 9)
            fg1(15, 29) = EG(5 + k, 10)

            'Monatszahl
            fg1(16, 11) = EG(6 + k, 1)
            fg1(16, 13) = EG(6 + k, 2)
            fg1(16, 15) = EG(6 + k, 3)
            fg1(16, 17) = EG(6 + k, 4)
            fg1(16, 19) = EG(6 + k, 5)
            fg1(16, 21) = EG(6 + k, 6)
            fg1(16, 23) = EG(6 + k, 7)
            fg1(16, 25) = EG(6 + k, 8)
            fg1(16, 27) = EG(6 + k, 9)
            fg1(16, 29) = EG(6 + k, 10)

            'Zinstage
            fg1(17, 11) = EG(7 + k, 1)
            fg1(17, 13) = EG(7 + k, 2)
            fg1(17, 15) = EG(7 + k, 3)
            fg1(17, 17) = EG(7 + k, 4)
            fg1(17, 19) = EG(7 + k, 5)
            fg1(17, 21) = EG(7 + k, 6)
            fg1(17, 23) = EG(7 + k, 7)
            fg1(17, 25) = EG(7 + k, 8)
            fg1(17, 27) = EG(7 + k, 9)
            fg1(17, 29) = EG(7 + k, 10)


            'Rendite Start vor Abzug Depotgebühr bzw. vor Zinsabzueg
            fg1(20, 11) = EG(8 + k, 1)
            ' EG row 8 + k and row 9 + k go to adjacent grid rows 20 and 21; with k = 0 these are
            ' EG rows 8 and 9.
            fg1(20, 13) = EG(8 + k, 2)
            fg1(20, 15) = EG(8 + k, 3)
            fg1(20, 17) = EG(8 + k, 4)
            fg1(20, 19) = EG(8 + k, 5)
            fg1(20, 21) = EG(8 + k, 6)
            fg1(20, 23) = EG(8 + k, 7)
            fg1(20, 25) = EG(8 + k, 8)
            fg1(20, 27) = EG(8 + k, 9)
            fg1(20, 29) = EG(8 + k, 10)

            'Rendite Ende vor Abzug Depotgebühr bzw. vor Zinsabzueg
            fg1(21, 11) = EG(9 + k, 1)
            fg1(21, 13) = EG(9 + k, 2)
            fg1(21, 15) = EG(9 + k, 3)
            fg1(21, 17) = EG(9 + k, 4)
            fg1(21, 19) = EG(9 + k, 5)
            fg1(21, 21) = EG(9 + k, 6)
            fg1(21, 23) = EG(9 + k, 7)
            fg1(21, 25) = EG(9 + k, 8)
            fg1(21, 27) = EG(9 + k, 9)
            fg1(21, 29) = EG(9 + k, 10)

            'Zinsabzug
            fg1(24, 11) = EG(10 + k, 1)
            fg1(24, 13) = EG(10 + k, 2)
            fg1(24, 15) = EG(10 + k, 3)
            fg1(24, 17) = EG(10 + k, 4)
            fg1(24, 19) = EG(10 + k, 5)
            fg1(24, 21) = EG(10 + k, 6)
            fg1(24, 23) = EG(10 + k, 7)
            fg1(24, 25) = EG(10 + k, 8)
            fg1(24, 27) = EG(10 + k, 9)
            fg1(24, 29) = EG(10 + k, 10)

            'ZinsabzugBa'
            fg1(25, 11) = EG(11 + k, 1)
            fg1(25, 13) = EG(11 + k, 2)
            fg1(25, 15) = EG(11 + k, 3)
            fg1(25, 17) = EG(11 + k, 4)
            fg1(25, 19) = EG(11 + k, 5)
            fg1(25, 21) = EG(11 + k, 6)
            fg1(25, 23) = EG(11 + k, 7)
            fg1(25, 25) = EG(11 + k, 8)
            fg1(25, 27) = EG(11 + k, 9)
            fg1(25, 29) = EG(11 + k, 10)

            'ZinsabzugLS
            fg1(28, 11) = EG(12 + k, 1)
            fg1(28, 13) = EG(12 + k, 2)
            fg1(28, 15) = EG(12 + k, 3)
            fg1(28, 17) = EG(12 + k, 4)
            fg1(28, 19) = EG(12 + k, 5)
            fg1(28, 21) = EG(12 + k, 6)
            fg1(28, 23) = EG(12 + k, 7)
            fg1(28, 25) = EG(12 + k, 8)
            fg1(28, 27) = EG(12 + k, 9)
            fg1(28, 29) = EG(12 + k, 10)

            'ZinsabzugForecast
            fg1(29, 11) = EG(13 + k, 1)
            fg1(29, 13) = EG(13 + k, 2)
            fg1(29, 15) = EG(13 + k, 3)
            fg1(29, 17) = EG(13 + k, 4)
            fg1(29, 19) = EG(13 + k, 5)
            fg1(29, 21) = EG(13 + k, 6)
            fg1(29, 23) = EG(13 + k, 7)
            fg1(29, 25) = EG(13 + k, 8)
            fg1(29, 27) = EG(13 + k, 9)
            fg1(29, 29) = EG(13 + k, 10)

            'Ende
            fg1(34, 11) = EG(14 + k, 1)
            fg1(34, 13) = EG(14 + k, 2)
            fg1(34, 15) = EG(14 + k, 3)
            fg1(34, 17) = EG(14 + k, 4)
            fg1(34, 19) = EG(14 + k, 5)
            fg1(34, 21) = EG(14 + k, 6)
            fg1(34, 23) = EG(14 + k, 7)
            fg1(34, 25) = EG(14 + k, 8)
            fg1(34, 27) = EG(14 + k, 9)
            fg1(34, 29) = EG(14 + k, 10)

            'Wechslerverlust
            fg1(36, 11) = EG(15 + k, 1)
            fg1(36, 13) = EG(15 + k, 2)
            fg1(36, 15) = EG(15 + k, 3)
            fg1(36, 17) = EG(15 + k, 4)
            fg1(36, 19) = EG(15 + k, 5)
            fg1(36, 21) = EG(15 + k, 6)
            fg1(36, 23) = EG(15 + k, 7)
            fg1(36, 25) = EG(15 + k, 8)
            fg1(36, 27) = EG(15 + k, 9)
            fg1(36, 29) = EG(15 + k, 10)

            'ApreisNeuDM
            fg1(38, 11) = EG(16 + k, 1)
            fg1(38, 13) = EG(16 + k, 2)
            fg1(38, 15) = EG(16 + k, 3)
            fg1(38, 17) = EG(16 + k, 4)
            fg1(38, 19) = EG(16 + k, 5)
            fg1(38, 21) = EG(16 + k, 6)
            fg1(38, 23) = EG(16 + k, 7)
            fg1(38, 25) = EG(16 + k, 8)
            fg1(38, 27) = EG(16 + k, 9)
            fg1(38, 29) = EG(16 + k, 10)

            'BrutoSparanteil
            fg1(46, 11) = EG(17 + k, 1)
            fg1(46, 13) = EG(17 + k, 2)
            fg1(46, 15) = EG(17 + k, 3)
            fg1(46, 17) = EG(17 + k, 4)
            fg1(46, 19) = EG(17 + k, 5)
            fg1(46, 21) = EG(17 + k, 6)
            fg1(46, 23) = EG(17 + k, 7)
            fg1(46, 25) = EG(17 + k, 8)
            fg1(46, 27) = EG(17 + k, 9)
            fg1(46, 29) = EG(17 + k, 10)

            'BruttoVkWert
            fg1(47, 11) = EG(18 + k, 1)
            fg1(47, 13) = EG(18 + k, 2)
            fg1(47, 15) = EG(18 + k, 3)
            fg1(47, 17) = EG(18 + k, 4)
            fg1(47, 19) = EG(18 + k, 5)
            fg1(47, 21) = EG(18 + k, 6)
            fg1(47, 23) = EG(18 + k, 7)
            fg1(47, 25) = EG(18 + k, 8)
            fg1(47, 27) = EG(18 + k, 9)
            fg1(47, 29) = EG(18 + k, 10)

            'Gewinn
            fg1(49, 11) = EG(19 + k, 1)
            fg1(49, 13) = EG(19 + k, 2)
            fg1(49, 15) = EG(19 + k, 3)
            fg1(49, 17) = EG(19 + k, 4)
            fg1(49, 19) = EG(19 + k, 5)
            fg1(49, 21) = EG(19 + k, 6)
            fg1(49, 23) = EG(19 + k, 7)
            fg1(49, 25) = EG(19 + k, 8)
            fg1(49, 27) = EG(19 + k, 9)
            fg1(49, 29) = EG(19 + k, 10)

            'RenditeEffektiv
            fg1(50, 11) = EG(20 + k, 1)
            fg1(50, 13) = EG(20 + k, 2)
            fg1(50, 15) = EG(20 + k, 3)
            fg1(50, 17) = EG(20 + k, 4)
            fg1(50, 19) = EG(20 + k, 5)
            fg1(50, 21) = EG(20 + k, 6)
            fg1(50, 23) = EG(20 + k, 7)
            fg1(50, 25) = EG(20 + k, 8)
            fg1(50, 27) = EG(20 + k, 9)
            fg1(50, 29) = EG(20 + k, 10)

            '2. EINZAHLUNGSSERIE

            '------------------
            '"eingelesenen" bzw. aktuell gespeicherten TAnlage-Tab aus der Zinstabelle bzw. OFFICEDATEI auslesen
            '------------------

            'Datum
            fg1(65, 11) = EG(21 + k, 1)
            ' The second series starts at block row 21 and maps to fg1 from row 65. Only Datum and
            ' AecherMZahlung are copied for it, so for k = 30 these come from EG rows 51 and 52.
            fg1(65, 13) = EG(21 + k, 2)
            fg1(65, 15) = EG(21 + k, 3)
            fg1(65, 17) = EG(21 + k, 4)
            fg1(65, 19) = EG(21 + k, 5)
            fg1(65, 21) = EG(21 + k, 6)
            fg1(65, 23) = EG(21 + k, 7)
            fg1(65, 25) = EG(21 + k, 8)
            fg1(65, 27) = EG(21 + k, 9)
            fg1(65, 29) = EG(21 + k, 10)

            'AecherMZahlung
            fg1(66, 11) = EG(22 + k, 1)
            fg1(66, 13) = EG(22 + k, 2)
            fg1(66, 15) = EG(22 + k, 3)
            fg1(66, 17) = EG(22 + k, 4)
            fg1(66, 19) = EG(22 + k, 5)
            fg1(66, 21) = EG(22 + k, 6)
            fg1(66, 23) = EG(22 + k, 7)
            fg1(66, 25) = EG(22 + k, 8)
            fg1(66, 27) = EG(22 + k, 9)
            fg1(66, 29) = EG(22 + k, 10)

            'EHundertstel
            '================================
            If EG(1 + k, 3) = Nothing Then EG(1 + k, 3) = "0"
            '================================
            If EG(1 + k, 3) = "0" AndAlso k >= 30 Then

                'Di.St.StartWert
                '   =================
                fg1(38, 11) = EG(23 + k - 30, 1)
                ' This branch runs only when column 3 of the block's first row is "0" and a preceding
                ' block exists (k >= 30). Nothing was
                ' turned into "0" just before, and that "0" is also written back into EG. The
                ' branch reads rows 23 to 25 of the preceding 30-row block, not the current one.
                ' With k = 90 those are EG rows 83 to 85. It overwrites fg1 rows 38, 36 and 34,
                ' which were filled from the current block further up.
                fg1(38, 13) = EG(23 + k - 30, 2)
                fg1(38, 15) = EG(23 + k - 30, 3)
                fg1(38, 17) = EG(23 + k - 30, 4)
                fg1(38, 19) = EG(23 + k - 30, 5)
                fg1(38, 21) = EG(23 + k - 30, 6)
                fg1(38, 23) = EG(23 + k - 30, 7)
                fg1(38, 25) = EG(23 + k - 30, 8)
                fg1(38, 27) = EG(23 + k - 30, 9)
                fg1(38, 29) = EG(23 + k - 30, 10)

                'Summe ZinFälligkeiten Start bis Ende
                '   =================
                fg1(36, 11) = EG(24 + k - 30, 1)
                fg1(36, 13) = EG(24 + k - 30, 2)
                fg1(36, 15) = EG(24 + k - 30, 3)
                fg1(36, 17) = EG(24 + k - 30, 4)
                fg1(36, 19) = EG(24 + k - 30, 5)
                fg1(36, 21) = EG(24 + k - 30, 6)
                fg1(36, 23) = EG(24 + k - 30, 7)
                fg1(36, 25) = EG(24 + k - 30, 8)
                fg1(36, 27) = EG(24 + k - 30, 9)
                fg1(36, 29) = EG(24 + k - 30, 10)

                'Ende ØDi.Stückzahl
                '   =================
                fg1(34, 11) = EG(25 + k - 30, 1)
                fg1(34, 13) = EG(25 + k - 30, 2)
                fg1(34, 15) = EG(25 + k - 30, 3)
                fg1(34, 17) = EG(25 + k - 30, 4)
                fg1(34, 19) = EG(25 + k - 30, 5)
                fg1(34, 21) = EG(25 + k - 30, 6)
                fg1(34, 23) = EG(25 + k - 30, 7)
                fg1(34, 25) = EG(25 + k - 30, 8)
                fg1(34, 27) = EG(25 + k - 30, 9)
                fg1(34, 29) = EG(25 + k - 30, 10)

                ' combo2_Aktuell = 3 means k = 90, so this branch overwrites the three rows it has
                ' just written with the same EG values from the preceding block divided by
                ' 1.95583.
                If combo2_Aktuell = 3 Then 'BITTE BEACHTEN, hier im Eurbereich keine Nachkommastelle
                    '-----------------
                    'Di.St.StartWert
                    fg1(38, 11) = EG(23 + k - 30, 1) / 1.95583
                    ' Every value is divided by the same constant, for example 100 / 1.95583 ≈
                    ' 51.13. The division runs on whatever EG holds, so a cell that cannot be
                    ' converted to a number throws, and the outer Catch then ends the method.
                    fg1(38, 13) = EG(23 + k - 30, 2) / 1.95583
                    fg1(38, 15) = EG(23 + k - 30, 3) / 1.95583
                    fg1(38, 17) = EG(23 + k - 30, 4) / 1.95583
                    fg1(38, 19) = EG(23 + k - 30, 5) / 1.95583
                    fg1(38, 21) = EG(23 + k - 30, 6) / 1.95583
                    fg1(38, 23) = EG(23 + k - 30, 7) / 1.95583
                    fg1(38, 25) = EG(23 + k - 30, 8) / 1.95583
                    fg1(38, 27) = EG(23 + k - 30, 9) / 1.95583
                    fg1(38, 29) = EG(23 + k - 30, 10) / 1.95583

                    'Summe ZinFälligkeiten Start bis Ende
                    fg1(36, 11) = EG(24 + k - 30, 1) / 1.95583
                    fg1(36, 13) = EG(24 + k - 30, 2) / 1.95583
                    fg1(36, 15) = EG(24 + k - 30, 3) / 1.95583
                    fg1(36, 17) = EG(24 + k - 30, 4) / 1.95583
                    fg1(36, 19) = EG(24 + k - 30, 5) / 1.95583
                    fg1(36, 21) = EG(24 + k - 30, 6) / 1.95583
                    fg1(36, 23) = EG(24 + k - 30, 7) / 1.95583
                    fg1(36, 25) = EG(24 + k - 30, 8) / 1.95583
                    fg1(36, 27) = EG(24 + k - 30, 9) / 1.95583
                    fg1(36, 29) = EG(24 + k - 30, 10) / 1.95583

                    'Ende ØDi.Stückzahl
                    fg1(34, 11) = EG(25 + k - 30, 1) / 1.95583
                    fg1(34, 13) = EG(25 + k - 30, 2) / 1.95583
                    fg1(34, 15) = EG(25 + k - 30, 3) / 1.95583
                    fg1(34, 17) = EG(25 + k - 30, 4) / 1.95583
                    fg1(34, 19) = EG(25 + k - 30, 5) / 1.95583
                    fg1(34, 21) = EG(25 + k - 30, 6) / 1.95583
                    fg1(34, 23) = EG(25 + k - 30, 7) / 1.95583
                    fg1(34, 25) = EG(25 + k - 30, 8) / 1.95583
                    fg1(34, 27) = EG(25 + k - 30, 9) / 1.95583
                    fg1(34, 29) = EG(25 + k - 30, 10) / 1.95583
                    '-----------------
                End If
                '================================
            End If
            '================================
            Try
                ' Column 4 of the block's first row supplies QE's text. If reading or assigning it
                ' throws, QE is cleared instead, and the method continues.
                QE.Text = EG(1 + k, 4)
            Catch ex As Exception
                QE.Text = ""
            End Try

            Try
                ' When Combo2 is not on its first entry and column 1 of this block's first row is
                ' empty, combo1 takes its index from the preceding block's first row instead: with
                ' k = 60 that is EG(31, 1). VB's And evaluates both sides, so EG(1 + k, 1) is read
                ' even when Combo2 is on index 0.
                If Not Combo2.SelectedIndex = 0 And EG(1 + k, 1) = Nothing Then 'Watzum Grund?? (Erfahrung: Die letzten 3 Abläufe des Jahres nicht forecasten)
                    ' With k = 0 the row index 1 + k − 30 is −29. The access then throws and falls
                    ' through to the Catch below, which sets both combos to 0.
                    combo1.SelectedIndex = EG(1 + k - 30, 1)
                Else
                    ' The value in EG column 1 is used directly as a list index, so it must be
                    ' within combo1's item range, or the assignment throws and the Catch resets
                    ' both combos.
                    combo1.SelectedIndex = EG(1 + k, 1)
                End If
                ' Column 3 doubles as the flag tested above, so a cell that was empty there was
                ' already set to "0" and selects Combo3's first entry.
                Combo3.SelectedIndex = EG(1 + k, 3)
            Catch ex As Exception
                'Daten_Ablauf fehlt, wenn Produkte durch neue ersetzt werden.
                combo1.SelectedIndex = 0
                ' Both combos are reset together, so combo1 also returns to 0 even when only the
                ' Combo3 assignment failed after combo1 was already set.
                Combo3.SelectedIndex = 0
            End Try

        Catch
        End Try
    End Sub


End Class
