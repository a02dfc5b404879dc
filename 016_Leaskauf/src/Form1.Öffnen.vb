' Restores a saved leasing-versus-financing calculation from a user-chosen .LKV file into the
' form. The main file is loaded into EG in binary format, and fixed cells of EG are then copied
' into the input controls and the smaller grids. After that, three comma-separated tax grids are
' loaded from companion files in the same folder. The flag öffnenstart is True while loading runs
' and is cleared on both success and failure, and datenänderung is reset once the values are in
' place.
Imports System.IO
Imports System.Text
Imports System.Math

Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports C1.Win.C1Input

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any exception raised during loading is caught at the end and shown in TTs, so a bad file
    ''' leaves the form partly filled instead of crashing the program.
    ''' </summary>
    Private Sub öffnen()
        Try
            Me.KeyPreview = True

            ' The filter only limits what the dialog lists, since a typed-in name can still bypass
            ' it, so the extension is checked again below.
            OpenFileDialog1.Filter = "(*.LKV)|*.LKV"

            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim test As Object = OpenFileDialog1.FileName
                ' Takes the last four characters, so "D:\Daten\Plan.lkv" (17 characters) gives
                ' Mid(…, 14, 4) = ".lkv", which UCase turns into ".LKV" so the check passes
                ' regardless of case.
                test = Mid(test, Len(test) - 3, 4)
                If UCase(test) <> ".LKV" Then
                    TTs.Text = "Kein zulässiger Dateityp. Nur Dateien mit der Endung .LKV sind zulässig."
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    Exit Sub
                End If

                öffnenstart = True

                TTs.BackColor = Color.Empty
                ' Row and column positions in EG are fixed by the save format, so every read below
                ' depends on the file having been written with the same layout.
                EG.LoadGrid(OpenFileDialog1.FileName, FileFormatEnum.Binary, FileFlags.VisualStyles)

                ' The reads below go up to row 157, so the row count is raised to at least 160 to
                ' keep shorter files from going out of range.
                If EG.Rows.Count < 160 Then
                    EG.Rows.Count = 160
                End If

                Dateiname = OpenFileDialog1.FileName

                Me.Text = "Finanzierung vs. Leasing " & Programmname & "     " & Dateiname
                TTs.Text = Dateiname
                TabA.SelectedIndex = 1
                ' From here each control takes its value from one EG cell, with column 2 holding
                ' single values for the rows up to 28.
                AK.Value = EG(1, 2)
                AK_Datum.Value = EG(2, 2)
                Sz.Value = EG(3, 2)
                Sz_Datum.Value = EG(4, 2)
                ' CByte throws on a value outside 0–255 or a non-numeric cell, which jumps to the
                ' Catch and leaves every later control unfilled.
                combo2.SelectedIndex = CByte(EG(7, 2))
                restwert.Value = EG(9, 2)
                Combo1.SelectedIndex = CByte(EG(11, 2))

                ' These cells hold Boolean flags for the radio buttons.
                rb1.Checked = EG(13, 2) ' Immobilienleasing, LL bei Einmalkaution fällig
                rb2.Checked = EG(14, 2) ' Immobilienleasing, LL bei laufenden Raten fällig
                rb3.Checked = EG(15, 2) ' Kfz-Leasing, LL bei laufenden Raten fällig
                rb4.Checked = EG(16, 2) ' Kfz-Leasing, LL bei Einmalkaution fällig
                rb5.Checked = EG(17, 2) ' Kfz-Leasing, Abschreibung §7 Abs. 1, 2 oder 5
                rb6.Checked = EG(18, 2) ' Immobilienleasing, §70 EStDV
                rb7.Checked = EG(21, 2) ' über Anschaffungskosten, Mietpreis incl. Einzelbeachtung
                rb8.Checked = EG(22, 2) ' über Anschaffungskosten, Miete=Afa+Entgelt+Minderung
                rb9.Checked = EG(24, 2) ' behaltenes oder hinzueworbenes Vermögen als Sicherheit
                rb10.Checked = EG(25, 2) ' Kredit Kfz


                Afa_Satz.Value = EG(26, 2)
                ' Check2 is always set to True here, whatever the file contains.
                Check2.Checked = True
                Check3.Checked = EG(27, 2)
                Eigenkapital.Value = EG(28, 2)

                ' From row 30 to row 53 the single values are read from column 1 instead of column
                ' 2.
                Co1.SelectedIndex = CByte(EG(30, 1))
                Darlehensbetrag.Value = EG(31, 1)
                Disagio.Value = EG(32, 1) '% oder Euro
                zins.Value = EG(33, 1)
                Zinsbindung.Value = EG(34, 1)

                RadioButton1.Checked = EG(35, 1) 'Zinsbindung True= Jahre, False = Monate
                RadioButton2.Checked = EG(36, 1) ' 0 = bis Restschuld, 1= auf Laufzeit umschalten'
                RadioButton6.Checked = EG(37, 1) 'Disgio in % oder Euro

                Tzins.Value = EG(38, 1)

                Rate.Value = EG(39, 1)
                Co2.SelectedIndex = CByte(EG(40, 1)) 'Kredit Raten
                Co3.SelectedIndex = CByte(EG(41, 1)) 'Tilgung ND in % / Rate
                Co4.SelectedIndex = CByte(EG(42, 1)) 'Priologie

                Kreditdatum.Value = EG(43, 1)
                Zahlungsdatum.Value = EG(44, 1)
                Tilgungsdatum.Value = EG(45, 1)
                Zinsdatum.Value = EG(46, 1)
                RSchuld.Value = EG(48, 1)
                ND.Value = EG(49, 1)

                Marktwert.Value = EG(52, 1)
                Kalk_Zins.Value = EG(53, 1)
                InvZuschuss.Value = EG(54, 2) ' Investorenzuschuss
                InvZulage.Value = EG(55, 2)
                combo6.SelectedIndex = CByte(EG(56, 2))
                Privat_Proz.Value = EG(67, 2) ' Privat-Anteil Kfz
                ' j is a row offset, so the loop copies EG rows 57 to 65, columns 1 to 5, into
                ' fgRKredit rows 1 to 9.
                j = 56

                For i = 1 To 9
                    fgRKredit(i, 1) = EG(i + j, 1)
                    fgRKredit(i, 2) = EG(i + j, 2)
                    fgRKredit(i, 3) = EG(i + j, 3)
                    fgRKredit(i, 4) = EG(i + j, 4)
                    fgRKredit(i, 5) = EG(i + j, 5)
                Next

                Einmalkaution.Value = EG(68, 2)
                Kautionsdate.Value = EG(69, 2)
                Sparkaution.Value = EG(70, 2)
                Combo7.SelectedIndex = CByte(EG(71, 2))
                Miete.Value = EG(72, 2)
                j = 72

                ' With j = 72 this copies EG rows 73 to 81, columns 1 and 2.
                For i = 1 To 9
                    fgLRate(i, 1) = EG(i + j, 1)
                    fgLRate(i, 2) = EG(i + j, 2)

                Next
                j = 82

                ' With j = 82 the block is EG rows 83 to 91, columns 1 to 5.
                For i = 1 To 9
                    fgLKost(i, 1) = EG(i + j, 1)
                    fgLKost(i, 2) = EG(i + j, 2)
                    fgLKost(i, 3) = EG(i + j, 3)
                    fgLKost(i, 4) = EG(i + j, 4)
                    fgLKost(i, 5) = EG(i + j, 5)
                Next

                j = 92

                For i = 1 To 9
                    fgKKost(i, 1) = EG(i + j, 1)
                    fgKKost(i, 2) = EG(i + j, 2)
                    fgKKost(i, 3) = EG(i + j, 3)
                    fgKKost(i, 4) = EG(i + j, 4)
                    fgKKost(i, 5) = EG(i + j, 5)
                Next

                j = 102

                ' Only column 2 of EG rows 103 to 107 is copied into fgSAfa.
                For i = 1 To 5
                    fgSAfa(i, 2) = EG(i + j, 2)
                Next

                check4.Checked = EG(109, 2)
                Vergleichs_ND.Value = EG(110, 2)
                InvZulDat.Value = EG(111, 2)
                Laufzeit_LKredit.Value = EG(112, 2)
                Kredit_L_Zi.Value = EG(113, 2)
                Combo9.SelectedIndex = CByte(EG(114, 2))
                Miete.Value = EG(115, 2)
                Combo8.SelectedIndex = CByte(EG(116, 2))
                Combo7.SelectedIndex = CByte(EG(117, 2))
                LLaufzeit.Value = EG(118, 2)
                Combo10.SelectedIndex = CByte(EG(119, 2))

                j = 119

                ' With j = 119 this copies EG rows 120 to 128 into fgSteuSatz.
                For i = 1 To 9
                    fgSteuSatz(i, 1) = EG(i + j, 1)
                    fgSteuSatz(i, 2) = EG(i + j, 2)
                Next

                Notiz.Value = EG(130, 2)
                combo11.SelectedIndex = CByte(EG(131, 2))
                Combo12.SelectedIndex = CByte(EG(132, 2))
                Combo13.SelectedIndex = CByte(EG(133, 2))
                Tilg_Restkredit.Value = EG(134, 2)
                Combo14.SelectedIndex = CByte(EG(135, 2))

                j = 135

                ' With j = 135 this copies EG rows 136 to 140, columns 1 and 2.
                For i = 1 To 5
                    fgGebAfa(i, 1) = EG(i + j, 1)
                    fgGebAfa(i, 2) = EG(i + j, 2)
                Next
                Combo15.SelectedIndex = CByte(EG(141, 2))
                rb4b.Checked = EG(142, 2)
                USt_Satz.Value = EG(143, 2)
                check5.Checked = EG(144, 2)
                combo16.SelectedIndex = CByte(EG(145, 2))
                Combo17.SelectedIndex = CByte(EG(146, 2))
                combo18.SelectedIndex = CByte(EG(147, 2))
                combo19.SelectedIndex = CByte(EG(148, 2))
                Combo20.SelectedIndex = CByte(EG(149, 2))
                GrErSt.Value = EG(150, 2)
                keineBGL.Value = EG(151, 2)
                Combo22.SelectedIndex = CByte(EG(153, 2))
                Combo23.SelectedIndex = CByte(EG(154, 2))
                Combo24.SelectedIndex = CByte(EG(155, 2))
                GrErSt_L.Value = EG(156, 2)
                Disagio_L.Value = EG(157, 2)
                ' Called only after all controls above have their loaded values.
                Monatsletzter()

                ' Cleared after loading, so the values just restored start out counted as
                ' unchanged.
                datenänderung = False

                Dim fnamegvsav, fnameestsav, fnameköstsav, dateinamefgStilgl, dateinamefgzinsl, dateinamefggebl, dateinamefgratel As String
                Dim verzeichnis As String = Path.GetDirectoryName(OpenFileDialog1.FileName)
                Dim basisname As String = Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)
                ' Companion names have no extension; for "D:\Daten\Plan.LKV" this gives
                ' "D:\Daten\Leasing_GewStKA_Plan".
                fnamegvsav = verzeichnis & "\" & "Leasing_GewStKA_" & basisname
                fnameestsav = verzeichnis & "\" & "Leasing_EstKA_" & basisname
                fnameköstsav = verzeichnis & "\" & "Leasing_KöstKA_" & basisname

                dateinamefgStilgl = verzeichnis & "\" & "Leasing_fgStilg_" & basisname
                dateinamefgzinsl = verzeichnis & "\" & "Leasing_fgzins_" & basisname
                dateinamefggebl = verzeichnis & "\" & "Leasing_fggebühr_" & basisname
                dateinamefgratel = verzeichnis & "\" & "Leasing_fgrate_" & basisname

                ' These files are read as comma-separated text in the system default encoding. If
                ' one is missing, the exception reaches the Catch after EG and the controls have
                ' already been filled.
                fgGewSt.LoadGrid(fnamegvsav, FileFormatEnum.TextComma, FileFlags.VisualStyles, Encoding.Default)
                fgEst.LoadGrid(fnameestsav, FileFormatEnum.TextComma, FileFlags.VisualStyles, Encoding.Default)
                fgKöst.LoadGrid(fnameköstsav, FileFormatEnum.TextComma, FileFlags.VisualStyles, Encoding.Default)
            End If
            öffnenstart = False

        Catch ex As Exception
            öffnenstart = False
            ' Only the exception message is shown; öffnenstart is reset just above so later code
            ' does not act as if loading were still running.
            TTs.Text = "Fehler: " & ex.Message
        End Try
        ' Set again after the Try block, so KeyPreview is True on every exit path, including a
        ' cancelled dialog or an error.
        Me.KeyPreview = True
    End Sub

End Class
