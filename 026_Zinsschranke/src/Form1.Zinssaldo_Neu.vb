' Resets the form for a new case and checks whether net interest expense plus the interest
' carryforward reaches 3,000,000, the test that decides whether steps 2 to 5 are needed. neu
' clears every input, lays out the result grid fg and its row labels, and sets starten last. From
' then on, any edit to expense, income or carryforward reruns Zinssaldo_Berechnen, which updates
' QE and the shared step flags. A carryforward entry also sets whether the EBITDA carryforward
' field can be used.
Imports System.Resources
Imports C1.Win.C1Input
Imports C1.Win.C1FlexGrid
Imports VB = Microsoft.VisualBasic

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Deklaration öffentlicher Variablen und Objekte"
    ''' <summary>
    ''' Only runs once neu has set starten. Net interest is expense minus income, and the interest
    ''' carryforward is added before the test. For example, expense 3,500,000, income 600,000 and
    ''' carryforward 200,000 give 3,100,000, so the check goes on to step 2. Any exception clears
    ''' the result message and the step flags.
    ''' </summary>
    Private Sub Zinssaldo_Berechnen()
        Try
            If starten = True Then
                ' Str turns the entered text into a number written with a period as decimal point,
                ' which Val can read; text that is not a number raises an exception, which the
                ' Catch handles.
                Zinssaldo = Val(Str(Me.Zinsaufwand.Text)) - Val(Str(Me.Zinsertrag.Text))
                Prüfwert = Zinssaldo + Val(Str(Me.Zinsvortrag.Text))
                ' The limit counts as reached when the value equals it, so exactly 3,000,000 still
                ' goes on to step 2.
                If Prüfwert >= 3000000 Then
                    Me.QE.Text = "Weiter mit Schritt 2"
                    ' Clears the colour and text of TTs so an earlier result no longer shows once
                    ' step 2 is needed again.
                    Me.TTs.BackColor = System.Drawing.Color.Empty
                    Me.TTs.Text = ""
                    step2 = True
                Else
                    Me.QE.Text = "Der Zinsaufwand ist voll abzugsfähig. Weitere Prüfschritte sind nicht erforderlich."
                    step2 = False
                    step3 = False
                    step4 = False
                    step5 = False
                End If
            End If
        Catch ex As Exception
            Me.QE.Text = ""
            step2 = False
            step3 = False
            step4 = False
            step5 = False
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves all three amounts, so an edit to any of them recalculates the check.
    ''' </summary>
    Private Sub Zinsen_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zinsertrag.TextChanged, Zinsaufwand.TextChanged, Zinsvortrag.TextChanged
        Zinssaldo_Berechnen()
    End Sub


    ''' <summary>
    ''' Lets only one of the two carryforwards be entered: a carryforward above 0 sets the EBITDA
    ''' carryforward to 0 and locks it.
    ''' </summary>
    Private Sub Zinsvortrag_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zinsvortrag.TextChanged
        Try
            ' Empty text changes nothing, so the EBITDA field keeps its current state.
            If Len(Me.Zinsvortrag.Text) > 0 Then
                If Val(Str(Me.Zinsvortrag.Text)) > 0 Then
                    Me.EBITDA_Vortrag.Value = 0
                    Me.EBITDA_Vortrag.Enabled = False
                Else
                    ' A value of 0 or below is reset to 0, for example -5 becomes 0, and the
                    ' EBITDA carryforward field becomes editable again.
                    Me.EBITDA_Vortrag.Enabled = True
                    Me.Zinsvortrag.Value = 0
                End If
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub neu()
        Try
            ausblenden()
            datenänderung = False
            dateiname = ""
            Me.Text = Programmname
            Me.Zinsaufwand.Value = 0
            Me.Zinsertrag.Value = 0
            Me.Zinsvortrag.Value = 0
            Me.Combo1.SelectedIndex = 0
            Me.Combo2.SelectedIndex = 0
            Me.Combo3.SelectedIndex = 0
            Me.Combo4.SelectedIndex = 2
            Me.Check1.Checked = False
            Me.Check2.Checked = False
            Me.Check3.Checked = False
            Me.Gewinn.Value = 0
            Me.ZE.Value = 0
            Me.ZA.Value = 0
            Me.AFA.Value = 0
            Me.EBITDA_Vortrag.Value = 0

            ' Column 0 gets zero width, so only the label column 1 and the amount column 2 show.
            Me.fg.Cols.Count = 3
            Me.fg.Cols(0).Width = 0
            Me.fg.Cols(1).Width = 200
            Me.fg.Cols(2).Width = 100
            ' Shows amounts in column 2 with thousands separators and two decimals, for example
            ' 3100000 as 3,100,000.00.
            Me.fg.Cols(2).Format = "##,##0.00"
            Me.fg.Select(0, 0, 0, 0)

            Dim s As CellStyle
            s = fg.Styles.Add("rechts")
            s.TextAlign = TextAlignEnum.RightCenter
            Dim r As CellRange
            r = fg.GetCellRange(0, 2, 0, 2)
            r.Style = fg.Styles("rechts")

            ' Rows 9, 16 and 21 get no label and stay empty, which splits the grid into four
            ' blocks.
            fg(0, 1) = "Jahr"
            fg(1, 1) = "Gewinn vor Anwendung §4 h EStG"
            fg(2, 1) = "./. Zinserträge"
            fg(3, 1) = "+ Zinsaufwendungen"
            fg(4, 1) = "+ AfA"
            fg(5, 1) = "= EBITDA"
            fg(6, 1) = "30% EBITDA"
            fg(7, 1) = "+ EBITDA-Vortrag (ab 2010)"
            fg(8, 1) = "= EBITDA-Summe"
            fg(10, 1) = "Nettozinsaufwand"
            fg(11, 1) = "+ Zinsvortrag"
            fg(12, 1) = "= Zinssumme"
            fg(13, 1) = "abzugsfähiger Zinssaldo"
            fg(14, 1) = "Nichtabzugsfähiger Zinsaufwand"
            fg(15, 1) = "Gewinn nach §4 h EStG"
            fg(17, 1) = "Zinsvortrag t-1"
            fg(18, 1) = "Zuführung"
            fg(19, 1) = "Verbrauch"
            fg(20, 1) = "Zinsvortrag t"
            fg(22, 1) = "EBITDA-Vortrag t-1"
            fg(23, 1) = "Zuführung"
            fg(24, 1) = "Verbrauch"
            fg(25, 1) = "EBITDA-Vortrag t"
            ' Set last, so the recalculation on text changes starts only on the first call after
            ' every field has been reset.
            starten = True
        Catch ex As Exception

        End Try
    End Sub

#End Region


End Class
