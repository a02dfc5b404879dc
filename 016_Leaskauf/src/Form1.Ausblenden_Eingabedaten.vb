' Partial form class with three helpers for the input screen. Buttons_ausblenden and ausblenden
' hide controls. Eingabedaten copies the current input values into the shared table EG, where the
' row number identifies the field and the column separates values. Single values go in column 2,
' main-loan values in column 1, and grid rows fill columns 1 to 5. Each helper catches its own
' exceptions: Buttons_ausblenden and Eingabedaten write the message to TTs, and ausblenden shows a
' message box.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hides the listed buttons one after another; if one assignment throws, the buttons after it
    ''' stay visible and the message goes to TTs.
    ''' </summary>
    Private Sub Buttons_ausblenden()
        Try
            Button1.Visible = False
            Button2.Visible = False
            Button3.Visible = False
            Button4.Visible = False
            Button5.Visible = False
            Button6.Visible = False
            Button7.Visible = False
            Button8.Visible = False
            Button9.Visible = False
            Button10.Visible = False
            Button11.Visible = False
            Button12.Visible = False
            Button13.Visible = False
            Button14.Visible = False
            Button15.Visible = False
            Button16.Visible = False
            Button17.Visible = False
            Button18.Visible = False
            Button19.Visible = False
            Button20.Visible = False
            Button21.Visible = False
            Button23.Visible = False
            Button24.Visible = False
            Button25.Visible = False
            Button26.Visible = False
            Button27.Visible = False
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Unlike the other helpers here, reports a failure in a modal message box rather than in TTs.
    ''' </summary>
    Private Sub ausblenden()
        Try
            ErgBox2.Visible = False
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Takes a snapshot of the form into EG, assigning in ascending row order; an exception stops
    ''' the copy, so earlier rows hold the new values and later rows keep whatever they held before.
    ''' </summary>
    Private Sub Eingabedaten()
        Try


            ' Date fields are stored as their display text and combo boxes as SelectedIndex, so
            ' any code reading EG must parse the text and map the index back to the list entry.
            EG(1, 2) = AK.Value
            EG(2, 2) = AK_Datum.Text
            EG(3, 2) = Sz.Value
            EG(4, 2) = Sz_Datum.Text
            EG(7, 2) = combo2.SelectedIndex
            EG(9, 2) = restwert.Value
            EG(11, 2) = Combo1.SelectedIndex
            EG(13, 2) = rb1.Checked
            EG(14, 2) = rb2.Checked
            EG(15, 2) = rb3.Checked
            EG(16, 2) = rb4.Checked
            EG(17, 2) = rb5.Checked
            EG(18, 2) = rb6.Checked

            EG(21, 2) = rb7.Checked
            EG(22, 2) = rb8.Checked
            ' Row 23 is set to True on every call, whatever the form shows.
            EG(23, 2) = True

            EG(24, 2) = rb9.Checked
            EG(25, 2) = rb10.Checked
            EG(26, 2) = Afa_Satz.Value
            EG(27, 2) = Check3.Checked
            EG(28, 2) = Eigenkapital.Value

            'Kredite:
            'Hauptkredit
            EG(30, 1) = Co1.SelectedIndex
            ' The main-loan rows 30 to 53 use column 1, while the surrounding single values use
            ' column 2.
            EG(31, 1) = Darlehensbetrag.Value
            EG(32, 1) = Disagio.Value
            EG(33, 1) = zins.Value
            EG(34, 1) = Zinsbindung.Value
            EG(35, 1) = RadioButton1.Checked
            EG(36, 1) = RadioButton2.Checked
            EG(37, 1) = RadioButton6.Checked
            EG(38, 1) = Tzins.Value
            EG(39, 1) = Rate.Value
            EG(40, 1) = Co2.SelectedIndex
            EG(41, 1) = Co3.SelectedIndex
            EG(42, 1) = Co4.SelectedIndex
            EG(43, 1) = Kreditdatum.Text
            EG(44, 1) = Zahlungsdatum.Text
            EG(45, 1) = Tilgungsdatum.Text
            EG(46, 1) = Zinsdatum.Text
            EG(48, 1) = RSchuld.Value
            EG(49, 1) = ND.Value
            EG(52, 1) = Marktwert.Value
            EG(53, 1) = Kalk_Zins.Value
            EG(54, 2) = InvZuschuss.Value
            EG(55, 2) = InvZulage.Value
            EG(56, 2) = combo6.SelectedIndex


            ' Grid row i goes to EG row i + j, so grid rows 1 to 9 fill EG rows 57 to 65, columns
            ' 1 to 5; grid row 0 is not read.
            j = 56
            fgRKredit.Select(0, 0, 0, 0)
            For i = 1 To 9
                EG(i + j, 1) = fgRKredit(i, 1)
                EG(i + j, 2) = fgRKredit(i, 2)
                EG(i + j, 3) = fgRKredit(i, 3)
                EG(i + j, 4) = fgRKredit(i, 4)
                EG(i + j, 5) = fgRKredit(i, 5)
            Next

            'Leasing:
            EG(67, 2) = Privat_Proz.Value
            EG(68, 2) = Einmalkaution.Value
            EG(69, 2) = Kautionsdate.Text
            EG(70, 2) = Sparkaution.Value
            EG(71, 2) = Combo7.SelectedIndex
            EG(72, 2) = Miete.Value


            ' Leasing-rate grid rows 1 to 9 go to EG rows 73 to 81, columns 1 and 2 only.
            j = 72
            fgLRate.Select(0, 0, 0, 0)

            For i = 1 To 9
                EG(i + j, 1) = fgLRate(i, 1)
                EG(i + j, 2) = fgLRate(i, 2)

            Next

            ' Offsets step by 10 per grid (82, then 92), giving rows 83 to 91 for fgLKost and 93
            ' to 101 for fgKKost, so each block stays clear of its neighbours.
            j = 82
            For i = 1 To 9

                EG(i + j, 1) = fgLKost(i, 1)
                EG(i + j, 2) = fgLKost(i, 2)
                EG(i + j, 3) = fgLKost(i, 3)
                EG(i + j, 4) = fgLKost(i, 4)
                EG(i + j, 5) = fgLKost(i, 5)
            Next
            'Kaufnebenkosten:
            j = 92
            For i = 1 To 9
                EG(i + j, 1) = fgKKost(i, 1)
                EG(i + j, 2) = fgKKost(i, 2)
                EG(i + j, 3) = fgKKost(i, 3)
                EG(i + j, 4) = fgKKost(i, 4)
                EG(i + j, 5) = fgKKost(i, 5)

            Next
            ' Only column 2 of grid rows 1 to 5 is copied, giving EG rows 103 to 107.
            j = 102
            For i = 1 To 5
                EG(i + j, 2) = fgSAfa(i, 2)
            Next

            EG(109, 2) = check4.Checked
            EG(110, 2) = Vergleichs_ND.Value
            EG(111, 2) = InvZulDat.Text
            EG(112, 2) = Laufzeit_LKredit.Value
            EG(113, 2) = Kredit_L_Zi.Value
            EG(114, 2) = Combo9.SelectedIndex
            ' Miete and Combo7 are written here a second time (rows 72 and 71 hold them too), so
            ' code reading either row sees the same input.
            EG(115, 2) = Miete.Value
            EG(116, 2) = Combo8.SelectedIndex
            EG(117, 2) = Combo7.SelectedIndex
            EG(118, 2) = LLaufzeit.Value
            EG(119, 2) = Combo10.SelectedIndex

            ' Tax-rate grid rows 1 to 9 map to EG rows 120 to 128, columns 1 and 2.
            j = 119
            fgSteuSatz.Select(0, 0, 0, 0)
            For i = 1 To 9
                EG(i + j, 1) = fgSteuSatz(i, 1)
                EG(i + j, 2) = fgSteuSatz(i, 2)
            Next
            EG(130, 2) = Notiz.Value
            EG(131, 2) = combo11.SelectedIndex
            EG(132, 2) = Combo12.SelectedIndex
            EG(133, 2) = Combo13.SelectedIndex
            EG(134, 2) = Tilg_Restkredit.Value
            EG(135, 2) = Combo14.SelectedIndex
            ' Rows 1 to 5 of fgGebAfa go to EG rows 136 to 140, which ends right before row 141.
            j = 135
            For i = 1 To 5
                EG(i + j, 1) = fgGebAfa(i, 1)
                EG(i + j, 2) = fgGebAfa(i, 2)
            Next
            EG(141, 2) = Combo15.SelectedIndex
            EG(142, 2) = rb4b.Checked
            EG(143, 2) = USt_Satz.Value
            EG(144, 2) = check5.Checked
            EG(145, 2) = combo16.SelectedIndex
            EG(146, 2) = Combo17.SelectedIndex
            EG(147, 2) = combo18.SelectedIndex
            EG(148, 2) = combo19.SelectedIndex
            EG(149, 2) = Combo20.SelectedIndex
            EG(150, 2) = GrErSt.Value
            EG(151, 2) = keineBGL.Value
            EG(153, 2) = Combo22.SelectedIndex
            EG(154, 2) = Combo23.SelectedIndex
            EG(155, 2) = Combo24.SelectedIndex
            EG(156, 2) = GrErSt_L.Value
            EG(157, 2) = Disagio_L.Value
        Catch ex As Exception
            ' Once this message is set, the method returns normally, so callers cannot tell from
            ' the return value that the snapshot is incomplete.
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub
End Class
