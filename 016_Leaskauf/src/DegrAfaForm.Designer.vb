<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DegrAfaForm
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DegrAfaForm))
        Me.fgAfaStufen = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.sst = New System.Windows.Forms.StatusStrip
        Me.TTs = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.Button1 = New System.Windows.Forms.Button
        CType(Me.fgAfaStufen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sst.SuspendLayout()
        Me.SuspendLayout()
        '
        'fgAfaStufen
        '
        Me.fgAfaStufen.ColumnInfo = resources.GetString("fgAfaStufen.ColumnInfo")
        Me.fgAfaStufen.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgAfaStufen.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgAfaStufen.Location = New System.Drawing.Point(12, 12)
        Me.fgAfaStufen.Name = "fgAfaStufen"
        Me.fgAfaStufen.Rows.Count = 6
        Me.fgAfaStufen.Rows.DefaultSize = 17
        Me.fgAfaStufen.Size = New System.Drawing.Size(229, 111)
        Me.fgAfaStufen.StyleInfo = resources.GetString("fgAfaStufen.StyleInfo")
        Me.fgAfaStufen.TabIndex = 10
        '
        'sst
        '
        Me.sst.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TTs, Me.ToolStripStatusLabel1})
        Me.sst.Location = New System.Drawing.Point(0, 158)
        Me.sst.Name = "sst"
        Me.sst.Size = New System.Drawing.Size(248, 22)
        Me.sst.TabIndex = 74
        Me.sst.Text = "StatusStrip1"
        '
        'TTs
        '
        Me.TTs.Name = "TTs"
        Me.TTs.Size = New System.Drawing.Size(0, 17)
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 129)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(77, 22)
        Me.Button1.TabIndex = 75
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'DegrAfaForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(248, 180)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.sst)
        Me.Controls.Add(Me.fgAfaStufen)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DegrAfaForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Degressive Gebäude-AfA"
        CType(Me.fgAfaStufen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sst.ResumeLayout(False)
        Me.sst.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents fgAfaStufen As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents sst As System.Windows.Forms.StatusStrip
    Friend WithEvents TTs As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
