Imports System.IO
Imports C1.Win.C1FlexGrid
Imports Leasing

''' <summary>
''' The solvers of Leasing_Anschaffungswert, Leasing_Restwert and Leasing_Sonderzahlung, each on the
''' short form's case (30.000 € asset, 3.000 € special payment, 48 × 500 €, 10.000 € residual value,
''' PAngV 9,51004 %) solved for one of its figures.
''' </summary>
Public Class SolverTests

    Private Shared Function Anschaffungswert() As Leasing_Anschaffungswert
        Form1Tests.Start()
        Dim f = Ui.Show(Of Leasing_Anschaffungswert)()
        f.NeuToolStripMenuItem.PerformClick()
        Ui.Reset()
        f.AK_Datum.Value = #1/1/2010#
        f.Sz.Value = 3000 : f.Sz_Datum.Value = #1/1/2010#
        f.Leasingrate.Value = 500 : f.Leasing_Datum.Value = #2/1/2010#
        f.EffzivorSteu.Value = 9.51004
        f.combo2.SelectedIndex = 0
        f.Ratenzahl.Value = 48
        f.check3.Checked = False
        f.Datum_letzteRate.Value = #1/1/2014# : f.RW_Datum.Value = #1/1/2014#
        f.restwert.Value = 10000
        f.Combo1.SelectedIndex = 3
        Return f
    End Function

    <Fact>
    Public Sub Anschaffungswert_solves_the_asset_value()
        Ui.Run(Sub()
                   Dim f = Anschaffungswert()
                   f.Berechnen.PerformClick()
                   Assert.Empty(Ui.Messages)
                   Assert.Equal(30000.0, CDbl(f.AK_Wert.Value), 0)
               End Sub)
    End Sub

    ''' <summary>Closing with a changed input, Yes to saving and the Save As dialog cancelled: the form stays open.</summary>
    <Fact>
    Public Sub Anschaffungswert_stays_open_when_the_save_on_closing_is_cancelled()
        Ui.Run(Sub()
                   Dim f = Anschaffungswert()
                   f.Sz.Focus() : f.Sz.Value = 4000 : f.Leasingrate.Focus() : Ui.Pump()
                   Ui.Answers.Enqueue(DialogResult.Yes)
                   f.Close()
                   Assert.True(f.Visible)
                   Assert.Equal(4000.0, CDbl(f.Sz.Value))
                   Ui.Answers.Enqueue(DialogResult.No)
                   f.Close()
               End Sub)
    End Sub

    Private Shared Function Restwert() As Leasing_Restwert
        Form1Tests.Start()
        Dim f = Ui.Show(Of Leasing_Restwert)()
        f.NeuToolStripMenuItem.PerformClick()
        Ui.Reset()
        f.AK.Value = 30000 : f.AK_Datum.Value = #1/1/2010#
        f.Sz.Value = 3000 : f.Sz_Datum.Value = #1/1/2010#
        f.Leasingrate.Value = 500 : f.Leasing_Datum.Value = #2/1/2010#
        f.EffzivorSteu.Value = 9.51004
        f.combo2.SelectedIndex = 0
        f.Ratenzahl.Value = 48
        f.check3.Checked = False
        f.Datum_letzteRate.Value = #1/1/2014# : f.RW_Datum.Value = #1/1/2014#
        f.Combo1.SelectedIndex = 3
        Return f
    End Function

    <Fact>
    Public Sub Restwert_solves_the_residual_value()
        Ui.Run(Sub()
                   Dim f = Restwert()
                   f.Berechnen.PerformClick()
                   Assert.Empty(Ui.Messages)
                   Assert.Equal(10000.0, CDbl(f.Leas_Restwert.Value), 0)
               End Sub)
    End Sub

    <Fact>
    Public Sub Restwert_rate_derivation_view_follows_a_new_method()
        Ui.Run(Sub()
                   Dim f = Restwert()
                   f.Berechnen.PerformClick()
                   f.Combo5.SelectedIndex = 1
                   f.Combo1.SelectedIndex = 0
                   Dim shown = Enumerable.Range(1, f.fgEffzins.Cols.Count - 1).Select(Function(j) CStr(f.fgEffzins(2, j))).ToArray()
                   ' the view shown again must equal the one shown at once after the change to PAngV-alt
                   f.Combo5.SelectedIndex = 0 : f.Combo5.SelectedIndex = 1
                   Assert.Equal(Enumerable.Range(1, f.fgEffzins.Cols.Count - 1).Select(Function(j) CStr(f.fgEffzins(2, j))).ToArray(), shown)
               End Sub)
    End Sub

    Private Shared Function Sonderzahlung() As Leasing_Sonderzahlung
        Form1Tests.Start()
        Dim f = Ui.Show(Of Leasing_Sonderzahlung)()
        f.NeuToolStripMenuItem.PerformClick()
        Ui.Reset()
        f.AK.Value = 30000 : f.AK_Datum.Value = #1/1/2010#
        f.Sz_Datum.Value = #1/1/2010#
        f.Leasingrate.Value = 500 : f.Leasing_Datum.Value = #2/1/2010#
        f.EffzivorSteu.Value = 9.51004
        f.combo2.SelectedIndex = 0
        f.Ratenzahl.Value = 48
        f.check3.Checked = False
        f.Datum_letzteRate.Value = #1/1/2014# : f.RW_Datum.Value = #1/1/2014#
        f.Restwert.Value = 10000
        f.Combo1.SelectedIndex = 3
        Return f
    End Function

    <Fact>
    Public Sub Sonderzahlung_solves_the_special_payment()
        Ui.Run(Sub()
                   Dim f = Sonderzahlung()
                   f.Berechnen.PerformClick()
                   Assert.Empty(Ui.Messages)
                   Assert.Equal(3000.0, CDbl(f.Leas_Sonderzahlung.Value), 0)
               End Sub)
    End Sub

    ''' <summary>
    ''' The control a mouse at the middle of c hits (the topmost visible one there), or Nothing
    ''' where c does not lie wholly inside each container's client area up to the form.
    ''' </summary>
    Private Shared Function Getroffen(c As Control) As Control
        Dim r = c.Parent.RectangleToScreen(c.Bounds)
        Dim p = c.Parent
        Do While p IsNot Nothing
            If Not p.RectangleToScreen(p.ClientRectangle).Contains(r) Then Return Nothing
            p = p.Parent
        Loop
        Dim mitte As New Drawing.Point(r.X + r.Width \ 2, r.Y + r.Height \ 2), at As Control = c.FindForm()
        Do
            Dim child = at.GetChildAtPoint(at.PointToClient(mitte), GetChildAtPointSkip.Invisible)
            If child Is Nothing Then Return at
            at = child
        Loop
    End Function

    ''' <summary>A left mouse click at the control's middle, through its own message handling.</summary>
    Private Shared Sub Klick(c As Control)
        Ui.Click(c, c.Width \ 2, c.Height \ 2)
    End Sub

    ''' <summary>
    ''' Computes, then asserts every control the boxes show in reach of the mouse (the code parks
    ''' the grids it does not show at 10000, 10000; an empty label shows nothing).
    ''' </summary>
    Private Shared Sub AlleInReichweite(berechnen As ToolStripItem, ParamArray boxes As Control())
        berechnen.PerformClick()
        For Each box In boxes
            Assert.True(box.Visible, box.Name)
            For Each c As Control In box.Controls
                If c.Visible AndAlso c.Left < 10000 AndAlso Not (TypeOf c Is Label AndAlso c.Text = "") Then Assert.True(Getroffen(c) Is c, box.FindForm().Name & "." & c.Name)
            Next
        Next
    End Sub

    ''' <summary>
    ''' The five forms whose layout was written here: the check boxes below the inputs and the
    ''' result box's last rows lay outside their group and tab. check3, clicked by mouse, then puts
    ''' the residual value on the last rate's date (40.000 €, 700 € × 48 from 15.01.2027, 12.000 €
    ''' residual value, 10,02868 % as Leasing_Detail gives for a 4.000 € special payment).
    ''' </summary>
    <Fact>
    Public Sub Five_forms_keep_every_box_in_reach_and_check3_clicked_dates_the_residual_value()
        Ui.Run(Sub()
                   Dim d = KurzformDetailRateTests.Detail()
                   KurzformDetailRateTests.DetailInput(d)
                   AlleInReichweite(d.Berechnen, d.GroupBox1, d.ErgBox, d.ErgBox2)
                   Dim r = Ui.Show(Of Leasing_Rate)()
                   KurzformDetailRateTests.RateInput(r)
                   AlleInReichweite(r.Berechnen, r.GroupBox1, r.ErgBox, r.ErgBox2)
                   Dim a = Anschaffungswert()
                   AlleInReichweite(a.Berechnen, a.GroupBox1, a.ErgBox, a.ErgBox2)
                   Dim w = Restwert()
                   AlleInReichweite(w.Berechnen, w.GroupBox1, w.ErgBox, w.ErgBox2)
                   Dim f = Sonderzahlung()
                   AlleInReichweite(f.Berechnen, f.GroupBox1, f.ErgBox, f.ErgBox2)
                   f.AK.Value = 40000 : f.AK_Datum.Value = #12/15/2026# : f.Sz_Datum.Value = #12/15/2026#
                   f.Leasingrate.Value = 700 : f.Leasing_Datum.Value = #1/15/2027#
                   f.EffzivorSteu.Value = 10.02868
                   f.Restwert.Value = 12000
                   Klick(Getroffen(f.check3))
                   Assert.Equal(#12/15/2030#, CDate(f.RW_Datum.Value))
                   f.Berechnen.PerformClick()
                   Assert.Empty(Ui.Messages)
                   Assert.Equal(4000.0, CDbl(f.Leas_Sonderzahlung.Value), 0)
               End Sub)
    End Sub

    <Fact>
    Public Sub Anschaffungswert_saves_opens_prints_and_exports()
        Ui.Run(Sub()
                   Dim f = Anschaffungswert()
                   f.Berechnen.PerformClick()
                   Dim file = Form1Tests.SpeichernNeuÖffnen(f.SpeichernUnterToolStripMenuItem1, f.NeuToolStripMenuItem, f.ÖffnenToolStripMenuItem, "asw.LRA")
                   Assert.Equal(3000.0, CDbl(f.Sz.Value))
                   f.Berechnen.PerformClick()
                   Form1Tests.DruckenExportieren(f.p, f.ToolStripExcel, f.PDF_Export)
                   IO.File.Delete(file)
               End Sub)
    End Sub

    <Fact>
    Public Sub Restwert_saves_opens_prints_and_exports()
        Ui.Run(Sub()
                   Dim f = Restwert()
                   f.Berechnen.PerformClick()
                   Dim file = Form1Tests.SpeichernNeuÖffnen(f.SpeichernUnterToolStripMenuItem1, f.NeuToolStripMenuItem, f.ÖffnenToolStripMenuItem, "rw.LRW")
                   Assert.Equal(30000.0, CDbl(f.AK.Value))
                   f.Berechnen.PerformClick()
                   Form1Tests.DruckenExportieren(f.p, f.ToolStripExcel, f.PDF_Export)
                   IO.File.Delete(file)
               End Sub)
    End Sub

    <Fact>
    Public Sub Sonderzahlung_saves_opens_prints_and_exports()
        Ui.Run(Sub()
                   Dim f = Sonderzahlung()
                   f.Berechnen.PerformClick()
                   Dim file = Form1Tests.SpeichernNeuÖffnen(f.SpeichernUnterToolStripMenuItem1, f.NeuToolStripMenuItem, f.ÖffnenToolStripMenuItem, "sz.LRS")
                   Assert.Equal(30000.0, CDbl(f.AK.Value))
                   f.Berechnen.PerformClick()
                   Form1Tests.DruckenExportieren(f.p, f.ToolStripExcel, f.PDF_Export)
                   IO.File.Delete(file)
               End Sub)
    End Sub
End Class
