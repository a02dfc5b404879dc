Namespace Global.Steuerberatertabellen_2013_dll
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class Form1
        Inherits System.Windows.Forms.Form

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        Private components As System.ComponentModel.IContainer

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.Combo1 = New System.Windows.Forms.ComboBox()
            Me.Combo2 = New System.Windows.Forms.ComboBox()
            Me.Label1 = New System.Windows.Forms.Label()
            Me.Gegwert = New System.Windows.Forms.TextBox()
            Me.Ergebnis = New System.Windows.Forms.Label()
            Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
            Me.Button1 = New System.Windows.Forms.Button()
            CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.Combo1.Items.AddRange(New Object() {"Tabelle A (Beratung)", "Tabelle B (Abschluss)", "Tabelle C (Buchführung)", "Tabelle D Teil a (Land- u. Forstwirtschaft)", "Tabelle D Teil b (Land- u. Forstwirtschaft)", "Tabelle E (Rechtsbehelf)"})
            Me.Combo1.Location = New System.Drawing.Point(12, 12)
            Me.Combo1.Name = "Combo1"
            Me.Combo1.Size = New System.Drawing.Size(265, 21)
            Me.Combo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.Combo2.Items.AddRange(New Object() {"StBVV (ab 2013)", "StBGebV (bis 2012)"})
            Me.Combo2.Location = New System.Drawing.Point(12, 39)
            Me.Combo2.Name = "Combo2"
            Me.Combo2.Size = New System.Drawing.Size(265, 21)
            Me.Label1.Location = New System.Drawing.Point(12, 69)
            Me.Label1.Name = "Label1"
            Me.Label1.Size = New System.Drawing.Size(110, 20)
            Me.Label1.Text = "Gegenstandswert €"
            Me.Gegwert.Location = New System.Drawing.Point(127, 66)
            Me.Gegwert.Name = "Gegwert"
            Me.Gegwert.Size = New System.Drawing.Size(150, 20)
            Me.Gegwert.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
            Me.Ergebnis.Location = New System.Drawing.Point(12, 94)
            Me.Ergebnis.Name = "Ergebnis"
            Me.Ergebnis.Size = New System.Drawing.Size(265, 20)
            Me.Ergebnis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            Me.fg.AllowEditing = False
            Me.fg.Location = New System.Drawing.Point(12, 120)
            Me.fg.Name = "fg"
            Me.fg.Size = New System.Drawing.Size(265, 330)
            Me.Button1.Location = New System.Drawing.Point(177, 458)
            Me.Button1.Name = "Button1"
            Me.Button1.Size = New System.Drawing.Size(100, 23)
            Me.Button1.Text = "Schließen"
            Me.ClientSize = New System.Drawing.Size(289, 491)
            Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Combo1, Me.Combo2, Me.Label1, Me.Gegwert, Me.Ergebnis, Me.fg, Me.Button1})
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.Name = "Form1"
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)
            Me.PerformLayout()
        End Sub
        Friend WithEvents Combo1 As System.Windows.Forms.ComboBox
        Friend WithEvents Combo2 As System.Windows.Forms.ComboBox
        Friend WithEvents Label1 As System.Windows.Forms.Label
        Friend WithEvents Gegwert As System.Windows.Forms.TextBox
        Friend WithEvents Ergebnis As System.Windows.Forms.Label
        Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
        Friend WithEvents Button1 As System.Windows.Forms.Button
    End Class
End Namespace
