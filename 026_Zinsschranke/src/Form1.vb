' Windows Forms designer half of Form1: declares the form's labels, ComponentOne input boxes and
' flex grids, a combo box, a timer, menu items, a picture box and form-level state fields. The
' constructor runs InitializeComponent first because the control fields stay Nothing until they
' are assigned. Dispose releases the designer's component container along with the form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only an explicit Dispose tears down the container; on the finalizer path (disposing
        ' False) managed objects must not be touched, and components is Nothing if no container
        ' was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths so the base Form still releases its own handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind event procedures to these controls; assigning a new
    ''' instance to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents AFA As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ZA As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ZE As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents EG As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Gewinn As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Combo4 As System.Windows.Forms.ComboBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents CopyrightToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NutzungsbestimmungenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Pbox As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents fgE As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Zinsvortrag As C1.Win.C1Input.C1TextBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents EBITDA_Vortrag As C1.Win.C1Input.C1TextBox

    Dim starten As Boolean = False
    Dim Zinssaldo As Double
    ''' <summary>
    ''' Declared without As, so wertalt, comboindexalt and checkindexalt are typed Object.
    ''' </summary>
    Dim wertalt
    Dim comboindexalt
    Dim checkindexalt
    Dim datenänderung As Boolean
    Dim tb As System.Windows.Forms.TextBox
    Dim tk As System.Windows.Forms.ComboBox
    Dim tc As System.Windows.Forms.CheckBox
    Dim dateiname As String = ""
    Dim step2 As Boolean = False
    Dim step3 As Boolean = False
    Dim step4 As Boolean = False
    Dim step5 As Boolean = False
    Dim Prüfwert As Double
End Class
