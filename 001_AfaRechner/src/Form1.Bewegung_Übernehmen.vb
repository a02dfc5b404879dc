' Takes the movement entered in the input fields into the grid fgBew, either as a new row or over
' the row being edited. The entry type chosen in ListBox1 decides which input fields are read and
' which of DatcheckA, DatcheckB or DatcheckC checks them first. Each check sets the shared flag
' datok and marks the faulty field and the TTs message box in a salmon colour. Button2_Click reads
' datok right after the check and stops if it is False. After each store the grid is sorted
' through sortiergrid and the fields are reset. The three radio buttons, through einaus, keep only
' one partial-disposal amount field active.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes one movement into fgBew. Columns 1 to 5 receive the type text, date, amount,
    ''' description and ListBox1 index, in that order. Bew_Bearbeiten chooses between filling a free
    ''' row and overwriting the current row.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click 'Übernehmen
        Dim n As Integer
        ' The index groups share input fields. Indices 3 and 8 use a year, 5 uses the three
        ' partial-disposal amounts, and every other listed index uses a plain date. Any index not
        ' listed stores nothing.
        Select Case ListBox1.SelectedIndex
            Case 0, 1, 2, 4, 6, 7, 9, 10, 11
                ' When not editing, the first row whose column 1 is empty is filled. Row 0 is
                ' skipped, and if no row has an empty column 1, the loop ends without storing
                ' anything.
                If Bew_Bearbeiten = False Then
                    For n = 1 To fgBew.Rows.Count - 1
                        If fgBew(n, 1) = "" Then
                            ' The check runs only once a free row has been found. On failure the
                            ' sub exits with the input fields untouched so the user can correct
                            ' them.
                            DatcheckA()
                            If Not datok Then
                                Exit Sub
                            End If
                            fgBew(n, 1) = ListBox1.Text
                            fgBew(n, 2) = BewDate.Text
                            fgBew(n, 3) = BewBetrag.Text
                            fgBew(n, 4) = BewBeschreibung.Text
                            fgBew(n, 5) = ListBox1.SelectedIndex
                            ' Column 2, the date column, is passed to sortiergrid after every
                            ' store.
                            sortiergrid(fgBew, 2)
                            ' Resetting the fields here means a second click cannot store the same
                            ' entry again without new input, because the amount is back at 0 and
                            ' DatcheckA rejects it for most indices.
                            BewDate.Value = Today
                            BewBetrag.Value = 0
                            BewBeschreibung.Text = ""
                            ' Keeps spare rows available. With Rows.Count = 10, filling row 8
                            ' raises the count to 12, so rows 9 to 11 stay available for later
                            ' entries.
                            If n = fgBew.Rows.Count - 2 Then
                                fgBew.Rows.Count = fgBew.Rows.Count + 2
                            End If
                            Exit For
                        End If
                    Next
                Else
                    ' In edit mode fgBew.Row, the grid's current row, is overwritten in place. The
                    ' check still runs first, so a failed check leaves both the row and the edit
                    ' state unchanged.
                    DatcheckA()
                    If Not datok Then
                        Exit Sub
                    End If
                    fgBew(fgBew.Row, 1) = ListBox1.Text
                    fgBew(fgBew.Row, 2) = BewDate.Text
                    fgBew(fgBew.Row, 3) = BewBetrag.Text
                    fgBew(fgBew.Row, 4) = BewBeschreibung.Text
                    fgBew(fgBew.Row, 5) = ListBox1.SelectedIndex
                    sortiergrid(fgBew, 2)
                    BewDate.Value = Today
                    BewBetrag.Value = 0
                    BewBeschreibung.Text = ""
                    ' Clearing the flag returns the next click to append mode, and Button5 is
                    ' switched off together with it.
                    Bew_Bearbeiten = False
                    Button5.Enabled = False
                End If
            Case 3
                If Bew_Bearbeiten = False Then
                    For n = 1 To fgBew.Rows.Count - 1
                        If fgBew(n, 1) = "" Then
                            DatcheckC()
                            If Not datok Then
                                Exit Sub
                            End If
                            fgBew(n, 1) = ListBox1.Text
                            ' The stored date is built as text from the four-digit year, for
                            ' example "01.01.2015". It relies on a date format that CDate can read
                            ' in the next step.
                            fgBew(n, 2) = "01.01." & BewJahr.Text
                            ' When the year gives a date before AD_Datum, AD_Datum's date is
                            ' stored instead. For example, year 2010 with AD_Datum 15.03.2012
                            ' stores 15.03.2012. The edit path below makes the same comparison.
                            If CDate(fgBew(n, 2)) < AD_Datum.Value Then fgBew(n, 2) = AD_Datum.Value
                            fgBew(n, 3) = BewBetrag_D.Text
                            fgBew(n, 4) = BewBeschreibung_C.Text
                            fgBew(n, 5) = ListBox1.SelectedIndex
                            sortiergrid(fgBew, 2)
                            BewJahr.Text = ""
                            BewBetrag_D.Value = 0
                            BewBeschreibung_C.Text = ""
                            If n = fgBew.Rows.Count - 2 Then
                                fgBew.Rows.Count = fgBew.Rows.Count + 2
                            End If
                            Exit For
                        End If
                    Next
                Else
                    DatcheckC()
                    If Not datok Then
                        Exit Sub
                    End If
                    fgBew(fgBew.Row, 1) = ListBox1.Text
                    fgBew(fgBew.Row, 2) = "01.01." & BewJahr.Text
                    If CDate(fgBew(fgBew.Row, 2)) < AD_Datum.Value Then fgBew(fgBew.Row, 2) = AD_Datum.Value
                    fgBew(fgBew.Row, 3) = BewBetrag_D.Text
                    fgBew(fgBew.Row, 4) = BewBeschreibung_C.Text
                    fgBew(fgBew.Row, 5) = ListBox1.SelectedIndex
                    sortiergrid(fgBew, 2)
                    BewJahr.Text = ""
                    BewBetrag_D.Value = 0
                    BewBeschreibung_C.Text = ""
                    Bew_Bearbeiten = False
                    Button5.Enabled = False
                End If
            Case 5
                If Bew_Bearbeiten = False Then
                    For n = 1 To fgBew.Rows.Count - 1
                        If fgBew(n, 1) = "" Then
                            DatcheckB()
                            If Not datok Then
                                Exit Sub
                            End If

                            ' Column 1 is not ListBox1.Text here. Both the type text and the
                            ' amount come from whichever of Rab1, Rab2 or Rab3 is checked.
                            fgBew(n, 2) = BewDate_B.Text
                            fgBew(n, 4) = BewBeschreibung_B.Text
                            If Rab1.Checked Then
                                fgBew(n, 1) = "Teilabgang (zu AHK)"
                                fgBew(n, 3) = BewBetrag_A.Text
                            ElseIf Rab2.Checked Then
                                fgBew(n, 1) = "Teilabgang (zu Buchwert)"
                                fgBew(n, 3) = BewBetrag_B.Text
                            ElseIf Rab3.Checked Then
                                fgBew(n, 1) = "Teilabgang (in % AHK)"
                                fgBew(n, 3) = BewBetrag_C.Text
                            End If
                            fgBew(n, 5) = ListBox1.SelectedIndex
                            sortiergrid(fgBew, 2)
                            BewDate_B.Value = Today
                            BewBetrag_A.Value = 0
                            BewBetrag_B.Value = 0
                            BewBetrag_C.Value = 0
                            ' Setting Rab1 back raises its CheckedChanged, so einaus runs and
                            ' re-enables only BewBetrag_A.
                            Rab1.Checked = True
                            BewBeschreibung_B.Text = ""
                            If n = fgBew.Rows.Count - 2 Then
                                fgBew.Rows.Count = fgBew.Rows.Count + 2
                            End If
                            Exit For
                        End If
                    Next
                Else
                    DatcheckB()
                    If Not datok Then
                        Exit Sub
                    End If
                    fgBew(fgBew.Row, 2) = BewDate_B.Text
                    fgBew(fgBew.Row, 4) = BewBeschreibung_B.Text
                    If Rab1.Checked Then
                        fgBew(fgBew.Row, 1) = "Teilabgang (zu AHK)"
                        fgBew(fgBew.Row, 3) = BewBetrag_A.Text
                    ElseIf Rab2.Checked Then
                        fgBew(fgBew.Row, 1) = "Teilabgang (zu Buchwert)"
                        fgBew(fgBew.Row, 3) = BewBetrag_B.Text
                    ElseIf Rab3.Checked Then
                        fgBew(fgBew.Row, 1) = "Teilabgang (in % AHK)"
                        fgBew(fgBew.Row, 3) = BewBetrag_C.Text
                    End If
                    fgBew(fgBew.Row, 5) = ListBox1.SelectedIndex
                    sortiergrid(fgBew, 2)
                    BewDate_B.Value = Today
                    BewBetrag_A.Value = 0
                    BewBetrag_B.Value = 0
                    BewBetrag_C.Value = 0
                    Rab1.Checked = True
                    BewBeschreibung_B.Text = ""
                    Bew_Bearbeiten = False
                    Button5.Enabled = False
                End If
            Case 8
                If Bew_Bearbeiten = False Then
                    For n = 1 To fgBew.Rows.Count - 1
                        If fgBew(n, 1) = "" Then
                            DatcheckC()
                            If Not datok Then
                                Exit Sub
                            End If
                            fgBew(n, 1) = ListBox1.Text
                            ' Year-end movements are dated 31.12. of the given year, for example
                            ' "31.12.2015". Unlike index 3, this date is not compared with
                            ' AD_Datum.
                            fgBew(n, 2) = "31.12." & BewJahr.Text
                            fgBew(n, 3) = BewBetrag_D.Text
                            fgBew(n, 4) = BewBeschreibung_C.Text
                            fgBew(n, 5) = ListBox1.SelectedIndex
                            sortiergrid(fgBew, 2)
                            BewJahr.Text = ""
                            BewBetrag_D.Value = 0
                            BewBeschreibung_C.Text = ""
                            If n = fgBew.Rows.Count - 2 Then
                                fgBew.Rows.Count = fgBew.Rows.Count + 2
                            End If
                            Exit For
                        End If
                    Next
                Else
                    DatcheckC()
                    If Not datok Then
                        Exit Sub
                    End If
                    fgBew(fgBew.Row, 1) = ListBox1.Text
                    fgBew(fgBew.Row, 2) = "31.12." & BewJahr.Text
                    fgBew(fgBew.Row, 3) = BewBetrag_D.Text
                    fgBew(fgBew.Row, 4) = BewBeschreibung_C.Text
                    fgBew(fgBew.Row, 5) = ListBox1.SelectedIndex
                    sortiergrid(fgBew, 2)
                    BewJahr.Text = ""
                    BewBetrag_D.Value = 0
                    BewBeschreibung_C.Text = ""
                    Bew_Bearbeiten = False
                    Button5.Enabled = False
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Puts every movement input field back to its default and removes any error colouring and
    ''' message left by the Datcheck routines.
    ''' </summary>
    Private Sub Leer()
        BewDate.Value = Today
        BewDate_B.Value = Today
        ' The year field gets the current year here, while Button2_Click clears it to an empty
        ' text after a store.
        BewJahr.Value = Year(Today)
        BewBeschreibung.Value = ""
        BewBeschreibung_B.Value = ""
        BewBeschreibung_C.Value = ""
        BewBetrag.Value = 0
        BewBetrag_A.Value = 0
        BewBetrag_B.Value = 0
        BewBetrag_C.Value = 0
        BewBetrag_D.Value = 0
        Rab1.Checked = True
        ' Color.Empty removes the salmon marking the checks may have set, so each field shows its
        ' normal colour again.
        BewDate.BackColor = System.Drawing.Color.Empty
        BewDate_B.BackColor = System.Drawing.Color.Empty
        BewJahr.BackColor = System.Drawing.Color.Empty
        BewBetrag.BackColor = System.Drawing.Color.Empty
        BewBetrag_A.BackColor = System.Drawing.Color.Empty
        BewBetrag_B.BackColor = System.Drawing.Color.Empty
        BewBetrag_C.BackColor = System.Drawing.Color.Empty
        BewBetrag_D.BackColor = System.Drawing.Color.Empty
        TTs.BackColor = System.Drawing.Color.Empty
        TTs.Text = ""
    End Sub

    ''' <summary>
    ''' Checks the date and amount fields used by the plain-date entry types. It leaves datok True
    ''' only if every test passes.
    ''' </summary>
    Private Sub DatcheckA()
        ' datok starts as False so that every early Exit Sub below reports failure to the caller.
        datok = False
        ' An empty amount becomes 0, so the zero test below treats an empty field as a missing
        ' amount.
        If BewBetrag.Text = "" Then
            BewBetrag.Value = 0
        End If
        If Not IsDate(BewDate.Value) Then
            TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
            TTs.Text = "Bitte geben Sie ein Datum ein."
            BewDate.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
            BewDate.Focus()
            Exit Sub
        Else
            BewDate.BackColor = System.Drawing.Color.Empty
        End If
        ' A zero amount is accepted only for indices 6 and 11. For example, index 0 with amount 0
        ' is rejected and focus moves to BewBetrag.
        If BewBetrag.Value = 0 And Not ListBox1.SelectedIndex = 6 And Not ListBox1.SelectedIndex = 11 Then
            TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
            TTs.Text = "Bitte geben Sie einen Betrag ein."
            BewBetrag.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
            BewBetrag.Focus()
            Exit Sub
        Else
            BewBetrag.BackColor = System.Drawing.Color.Empty
        End If
        datok = True
    End Sub

    ''' <summary>
    ''' Checks the year and amount fields used by indices 3 and 8. It sets datok the same way
    ''' DatcheckA does.
    ''' </summary>
    Private Sub DatcheckC()
        datok = False
        If BewBetrag_D.Text = "" Then
            BewBetrag_D.Value = 0
        End If

        ' Only the length of the text is tested. "15" fails, while "2015" passes on to the next
        ' tests.
        If Len(BewJahr.Text) <> 4 Then
            TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
            TTs.Text = "Bitte geben Sie das Jahr 4-Stellig ein."
            BewJahr.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
            BewJahr.Focus()
            Exit Sub
        Else
            BewJahr.BackColor = System.Drawing.Color.Empty
        End If

        ' The lower bound applies only to index 3. Year 2007 is rejected for index 3 but accepted
        ' for index 8.
        If BewJahr.Value < 2008 And ListBox1.SelectedIndex = 3 Then
            TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
            TTs.Text = "Der Investitionsabzugsbetrag ist erst ab 2008 möglich."
            BewJahr.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
            BewJahr.Focus()
            Exit Sub
        Else
            BewJahr.BackColor = System.Drawing.Color.Empty
        End If

        ' For indices 3 and 8, the only callers of this check, a zero amount is always rejected.
        If BewBetrag_D.Value = 0 And Not ListBox1.SelectedIndex = 6 Then
            TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
            TTs.Text = "Bitte geben Sie einen Betrag ein."
            BewBetrag_D.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
            BewBetrag_D.Focus()
            Exit Sub
        Else
            BewBetrag_D.BackColor = System.Drawing.Color.Empty
        End If
        datok = True
    End Sub

    ''' <summary>
    ''' Checks the date and the amount belonging to the checked partial-disposal variant. The other
    ''' two amounts are not examined.
    ''' </summary>
    Private Sub DatcheckB()
        datok = False
        If BewBetrag_A.Text = "" Then
            BewBetrag_A.Value = 0
        End If
        If BewBetrag_B.Text = "" Then
            BewBetrag_B.Value = 0
        End If
        If BewBetrag_C.Text = "" Then
            BewBetrag_C.Value = 0
        End If
        If Not IsDate(BewDate_B.Value) Then
            TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
            TTs.Text = "Bitte geben Sie ein Datum ein."
            BewDate_B.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
            BewDate_B.Focus()
            Exit Sub
        Else
            BewDate_B.BackColor = System.Drawing.Color.Empty
        End If
        ' Each radio button guards only its own amount field. Because einaus zeroes the inactive
        ' fields, their zero values never cause a rejection.
        If Rab1.Checked Then
            If BewBetrag_A.Value = 0 Then
                TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte geben Sie einen Betrag ein."
                BewBetrag_A.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                BewBetrag_A.Focus()
                Exit Sub
            Else
                BewBetrag_A.BackColor = System.Drawing.Color.Empty
            End If
        End If
        If Rab2.Checked Then
            If BewBetrag_B.Value = 0 Then
                TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte geben Sie einen Betrag ein."
                BewBetrag_B.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                BewBetrag_B.Focus()
                Exit Sub
            Else
                BewBetrag_B.BackColor = System.Drawing.Color.Empty
            End If
        End If
        ' The message names the upper limit of 100. That limit is enforced in
        ' BewBetrag_C_TextChanged, so only zero and negative rates are caught here.
        If Rab3.Checked Then
            If BewBetrag_C.Value <= 0 Then
                TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                TTs.Text = "Bitte geben Sie einen Betrag <= 100 ein."
                BewBetrag_C.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                BewBetrag_C.Focus()
                Exit Sub
            Else
                BewBetrag_C.BackColor = System.Drawing.Color.Empty
            End If
        End If
        datok = True
    End Sub


    ''' <summary>
    ''' All three radio buttons share einaus. Switching from one to another raises CheckedChanged on
    ''' both buttons, and each call leaves the same state.
    ''' </summary>
    Private Sub Rab1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rab1.CheckedChanged
        einaus()
    End Sub
    Private Sub Rab2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rab2.CheckedChanged
        einaus()
    End Sub
    Private Sub Rab3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rab3.CheckedChanged
        einaus()
    End Sub

    ''' <summary>
    ''' Enables only the amount field that matches the checked variant and zeroes the other two.
    ''' This way the field that Button2_Click reads is the only one that can hold a value.
    ''' </summary>
    Private Sub einaus()
        If Rab1.Checked Then
            BewBetrag_A.Enabled = True
            BewBetrag_B.Enabled = False
            BewBetrag_C.Enabled = False
            BewBetrag_B.Value = 0
            BewBetrag_C.Value = 0
        ElseIf Rab2.Checked Then
            BewBetrag_A.Enabled = False
            BewBetrag_B.Enabled = True
            BewBetrag_C.Enabled = False
            BewBetrag_A.Value = 0
            BewBetrag_C.Value = 0
        ElseIf Rab3.Checked Then
            BewBetrag_A.Enabled = False
            BewBetrag_B.Enabled = False
            BewBetrag_C.Enabled = True
            BewBetrag_A.Value = 0
            BewBetrag_B.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' The text is compared with 100 as a number through Visual Basic's implicit conversion. Typing
    ''' "150" empties the field, while "100" is kept.
    ''' </summary>
    Private Sub BewBetrag_C_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BewBetrag_C.TextChanged
        If Len(BewBetrag_C.Text) > 0 Then
            If BewBetrag_C.Text > 100 Then
                BewBetrag_C.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Single clicks and double clicks on the grid both go through fgBew_Klicken, so both lead to
    ''' the same reaction.
    ''' </summary>
    Private Sub fgBew_DBLClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fgBew.DoubleClick
        fgBew_Klicken()
    End Sub
    Private Sub fgBew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fgBew.Click
        fgBew_Klicken()
    End Sub
End Class
