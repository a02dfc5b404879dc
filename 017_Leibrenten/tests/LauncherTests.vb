Imports System.IO
Imports Leibrenten

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Clicks every button of the launcher and checks that each one opens its calculator with the
''' matching title and no message. The assembly-wide setting above runs tests one after another,
''' since they all share the forms and the recorded messages.
''' </summary>
Public Class LauncherTests

    <Fact>
    Public Sub Launcher_opens_every_form_in_trial_mode()
        Ui.Run(Sub()
                   Ui.Reset()
                   Daten()
                   Dim a = Ui.Show(Of Auswahl)()
                   ' The status bar shows that the program runs as a trial version.
                   Assert.Equal("Testversion", a.ToolStripStatusLabel1.Text)
                   ' A form that an earlier test left open would not open anew: only the launcher stays
                   For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot a).ToList()
                       f.Dispose()
                   Next
                   ' Every button in the launcher's list is clicked, so a newly added button is
                   ' tested without changing this loop.
                   For Each b As Button In a.Liste.Controls
                       Dim before = Application.OpenForms.Count
                       b.PerformClick()
                       ' Pumping lets the opened form finish showing before `OpenForms` is read.
                       Ui.Pump()
                       ' The form opened last is the one this button just opened.
                       Dim f = Application.OpenForms.Cast(Of Form)().Last()
                       ' A button's caption equals its form's title once the program name is taken
                       ' out.
                       Assert.Equal(b.Text.Trim(), f.Text.Replace(Programmname, "").Trim())
                       Assert.Empty(Ui.Messages)
                       ' BewGZeitrente and BewGLeibrente compute by the Bewertungsgesetz only (modes 2, 3)
                       If TypeOf f Is BewGZeitrente OrElse TypeOf f Is BewGLeibrente Then Assert.Contains("Bewertungsgesetz", f.Text)
                   Next
               End Sub)
    End Sub
End Class
