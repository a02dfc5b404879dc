<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds and lays out all the controls declared below; nothing on the form exists before
    ''' InitializeComponent has run.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Disposes the designer container only when called from Dispose rather than from a finalizer.
    ''' The base call sits in Finally, so the form's own handle and controls are still released if
    ''' the container's Dispose throws.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' Container for non-control components created with the form. It may stay Nothing, which is
    ''' why Dispose checks it before use.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents fields let methods declared with Handles attach to these objects; assigning a new
    ''' instance moves those handlers to it. Friend makes them reachable from the rest of the
    ''' assembly.
    ''' </summary>
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents sst As System.Windows.Forms.StatusStrip
    ''' <summary>
    ''' Status-strip label the form can write short messages into.
    ''' </summary>
    Friend WithEvents TTs As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonNeu As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonSpeichern As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Toolbar buttons act only through their Click handlers.
    ''' </summary>
    Friend WithEvents Berechnen As System.Windows.Forms.ToolStripButton
    Friend WithEvents p As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents PDF_Export As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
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
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HilfeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImpressumToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NutzungsbestimmungenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ComponentOne Excel workbook and PDF document held as form components for export.
    ''' </summary>
    Friend WithEvents BookA As C1.C1Excel.C1XLBook
    Friend WithEvents C1PdfDocument1 As C1.C1Pdf.C1PdfDocument
    Friend WithEvents TabA As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Several C1FlexGrid grids share the form; each holds its own rows and columns.
    ''' </summary>
    Friend WithEvents EG As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Combo4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    ''' <summary>
    ''' A MaskedTextBox only accepts characters that fit its mask, so its Text can still hold
    ''' placeholders when the entry is incomplete.
    ''' </summary>
    Friend WithEvents Bilstichtag As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Combo3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Zins As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Combo2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents fgK As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents fgF As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Abzinsbetrag_Alt As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Bilanzwert As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' Date inputs from the C1Input library; their Value can differ from the text shown while
    ''' editing.
    ''' </summary>
    Friend WithEvents Stichtag_2 As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Combo1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Stichtag_1 As C1.Win.C1Input.C1DateEdit
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents Zurück As System.Windows.Forms.Button
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents fgT As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Notiz As C1.Win.C1Input.C1TextBox
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler may touch controls
    ''' directly.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Four due-date editors and two amount boxes are declared; they are numbered as pairs but kept
    ''' as separate fields.
    ''' </summary>
    Friend WithEvents Fälligkeit_4 As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Erfüllungsbetrag_2 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Fälligkeit_3 As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Fälligkeit_2 As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Erfüllungsbetrag_1 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Fälligkeit_1 As C1.Win.C1Input.C1DateEdit

    ''' <summary>
    ''' Form-level fields keep their values between calls, so any method may read what an earlier
    ''' one left, and they start at 0.
    ''' </summary>
    Private Lauftage, laufjahre, hi1 As Double
    ''' <summary>
    ''' Integer fields shared by all the form's methods, starting at 0 and not reset between
    ''' calculations by anything shown here.
    ''' </summary>
    Private xx, yy, i, j As Integer
End Class
