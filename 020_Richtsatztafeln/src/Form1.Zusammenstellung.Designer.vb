Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents fg6 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Combo1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents EG As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Mandant As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Combo2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents C1XLBook1 As C1.C1Excel.C1XLBook
    Friend WithEvents C1PdfDocument1 As C1.C1Pdf.C1PdfDocument
    Friend WithEvents Butt1 As System.Windows.Forms.Button
    Friend WithEvents Butt2 As System.Windows.Forms.Button
    Friend WithEvents Butt4 As System.Windows.Forms.Button
    Friend WithEvents Butt3 As System.Windows.Forms.Button
    Friend WithEvents Butt5 As System.Windows.Forms.Button
    Friend WithEvents Butt6 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Combo3 As System.Windows.Forms.ComboBox
    Friend WithEvents fg_RT As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents PBox As System.Windows.Forms.PictureBox
    Friend WithEvents UpdateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents check1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Combo4 As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HilfeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImpressumToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NutzungsbestimmungenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
