' Declares the main window's controls as WithEvents fields, along with a few form-level state
' fields, and supplies its constructor and disposal logic. The state fields take their starting
' values from their initialisers before the constructor body runs. The constructor then calls
' InitializeComponent, so the control fields are only usable once New returns. Disposal releases
' the designer's component container and then hands off to the base Form.
Imports C1.C1Pdf
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is a WithEvents field, so Handles clauses elsewhere in the class bind to
    ''' whatever instance the field currently holds. Assigning a new instance moves those handlers
    ''' to it. Until assigned, each field is Nothing.
    ''' </summary>
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonNeu As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonSpeichern As System.Windows.Forms.ToolStripButton
    Friend WithEvents p As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents Export As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents sst As System.Windows.Forms.StatusStrip
    Friend WithEvents TTs As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NeuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ÖffnenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SpeichernUnterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpeichernUnterToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DruckenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BeendenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BearbeitenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RückgängigToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AusschneidenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KopierenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EinfügenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Übernehmen1 As System.Windows.Forms.Button
    Friend WithEvents fg1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabC As System.Windows.Forms.TabControl
    Friend WithEvents fg2 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Übernehmen2 As System.Windows.Forms.Button
    Friend WithEvents fg3 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Übernehmen3 As System.Windows.Forms.Button
    Friend WithEvents fg4 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents fg5 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Übernehmen5 As System.Windows.Forms.Button
    Friend WithEvents übernehmen4 As System.Windows.Forms.Button
    Friend WithEvents fg4b As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fg7 As C1.Win.C1FlexGrid.C1FlexGrid

    ''' <summary>
    ''' These class-level counters start at 0 and keep their values between method calls, so a
    ''' method using them sees whatever the previous one left behind.
    ''' </summary>
    Dim i, j, z As Integer

    ''' <summary>
    ''' Starts at 0 for every new form instance.
    ''' </summary>
    Private einmal As Integer = 0
    ''' <summary>
    ''' Both grids are created together with the form, before the constructor body runs. Nothing
    ''' here adds them to the form's controls, so they are never shown by this code.
    ''' </summary>
    Private fg_Datsatz As New C1.Win.C1FlexGrid.C1FlexGrid
    Private fg_Gewerbe As New C1.Win.C1FlexGrid.C1FlexGrid
    ''' <summary>
    ''' True from construction onward until some method sets it to False.
    ''' </summary>
    Private Programmstart As Boolean = True

    ' Global Vars
    Private Kopierpfad As String
    ''' <summary>
    ''' Both paths are Nothing until assigned, so code reading them must handle the unassigned case.
    ''' </summary>
    Private Zielpfad As String

    ''' <summary>
    ''' Starts False for every new form instance.
    ''' </summary>
    Private combo3_nothing As Boolean = False

    Private prompt As String

    ''' <summary>
    ''' InitializeComponent must run before any control field is touched, since the fields hold
    ''' Nothing until then.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components can be Nothing when the designer added no container-owned components, so the
        ' check avoids a NullReferenceException during disposal.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs whether or not disposing is True, so the base Form always releases its own window
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
