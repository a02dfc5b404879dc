<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AnlagenkarteiAbfrage
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AnlagenkarteiAbfrage))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.SaKo2 = New C1.Win.C1Input.C1TextBox
        Me.SaKo1 = New C1.Win.C1Input.C1TextBox
        Me.rA3 = New System.Windows.Forms.RadioButton
        Me.rA1 = New System.Windows.Forms.RadioButton
        Me.rA2 = New System.Windows.Forms.RadioButton
        Me.Abbrechen_Button = New System.Windows.Forms.Button
        Me.OK_Button = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Combo1 = New System.Windows.Forms.ComboBox
        Me.rb1 = New System.Windows.Forms.RadioButton
        Me.rb2 = New System.Windows.Forms.RadioButton
        Me.sst = New System.Windows.Forms.StatusStrip
        Me.TTs = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.SaKo2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SaKo1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.sst.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.Abbrechen_Button)
        Me.GroupBox1.Controls.Add(Me.OK_Button)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(534, 157)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.SaKo2)
        Me.GroupBox3.Controls.Add(Me.SaKo1)
        Me.GroupBox3.Controls.Add(Me.rA3)
        Me.GroupBox3.Controls.Add(Me.rA1)
        Me.GroupBox3.Controls.Add(Me.rA2)
        Me.GroupBox3.Location = New System.Drawing.Point(229, 19)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(297, 101)
        Me.GroupBox3.TabIndex = 29
        Me.GroupBox3.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(220, 67)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 13)
        Me.Label1.TabIndex = 53
        Me.Label1.Text = "bis"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(139, 67)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(25, 13)
        Me.Label9.TabIndex = 52
        Me.Label9.Text = "von"
        '
        'SaKo2
        '
        Me.SaKo2.DataType = GetType(Double)
        Me.SaKo2.DisplayFormat.FormatType = CType(3, C1.Win.C1Input.FormatTypeEnum)
        Me.SaKo2.DisplayFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.SaKo2.EditFormat.FormatType = CType(10, C1.Win.C1Input.FormatTypeEnum)
        Me.SaKo2.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.SaKo2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaKo2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SaKo2.Location = New System.Drawing.Point(246, 64)
        Me.SaKo2.MaxLength = 4
        Me.SaKo2.Name = "SaKo2"
        Me.SaKo2.Size = New System.Drawing.Size(44, 21)
        Me.SaKo2.TabIndex = 51
        Me.SaKo2.Tag = Nothing
        Me.SaKo2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SaKo1
        '
        Me.SaKo1.DataType = GetType(Double)
        Me.SaKo1.DisplayFormat.FormatType = CType(3, C1.Win.C1Input.FormatTypeEnum)
        Me.SaKo1.DisplayFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.SaKo1.EditFormat.FormatType = CType(10, C1.Win.C1Input.FormatTypeEnum)
        Me.SaKo1.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.SaKo1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaKo1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SaKo1.Location = New System.Drawing.Point(170, 63)
        Me.SaKo1.MaxLength = 4
        Me.SaKo1.Name = "SaKo1"
        Me.SaKo1.Size = New System.Drawing.Size(44, 21)
        Me.SaKo1.TabIndex = 50
        Me.SaKo1.Tag = Nothing
        Me.SaKo1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rA3
        '
        Me.rA3.AutoSize = True
        Me.rA3.Location = New System.Drawing.Point(6, 65)
        Me.rA3.Name = "rA3"
        Me.rA3.Size = New System.Drawing.Size(118, 17)
        Me.rA3.TabIndex = 26
        Me.rA3.Text = "Sachkontenbereich"
        Me.rA3.UseVisualStyleBackColor = True
        '
        'rA1
        '
        Me.rA1.AutoSize = True
        Me.rA1.Location = New System.Drawing.Point(6, 19)
        Me.rA1.Name = "rA1"
        Me.rA1.Size = New System.Drawing.Size(108, 17)
        Me.rA1.TabIndex = 25
        Me.rA1.Text = "aktive Karteikarte"
        Me.rA1.UseVisualStyleBackColor = True
        '
        'rA2
        '
        Me.rA2.AutoSize = True
        Me.rA2.Location = New System.Drawing.Point(6, 42)
        Me.rA2.Name = "rA2"
        Me.rA2.Size = New System.Drawing.Size(102, 17)
        Me.rA2.TabIndex = 24
        Me.rA2.Text = "Alle Karteikarten"
        Me.rA2.UseVisualStyleBackColor = True
        '
        'Abbrechen_Button
        '
        Me.Abbrechen_Button.Location = New System.Drawing.Point(96, 126)
        Me.Abbrechen_Button.Name = "Abbrechen_Button"
        Me.Abbrechen_Button.Size = New System.Drawing.Size(84, 24)
        Me.Abbrechen_Button.TabIndex = 28
        Me.Abbrechen_Button.Text = "Abbrechen"
        Me.Abbrechen_Button.UseVisualStyleBackColor = True
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(6, 126)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(84, 24)
        Me.OK_Button.TabIndex = 27
        Me.OK_Button.Text = "OK"
        Me.OK_Button.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Combo1)
        Me.GroupBox2.Controls.Add(Me.rb1)
        Me.GroupBox2.Controls.Add(Me.rb2)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 19)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(216, 101)
        Me.GroupBox2.TabIndex = 23
        Me.GroupBox2.TabStop = False
        '
        'Combo1
        '
        Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo1.FormattingEnabled = True
        Me.Combo1.Items.AddRange(New Object() {"pdf - Datei", "MS - Excel"})
        Me.Combo1.Location = New System.Drawing.Point(67, 41)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.Size = New System.Drawing.Size(130, 21)
        Me.Combo1.TabIndex = 26
        '
        'rb1
        '
        Me.rb1.AutoSize = True
        Me.rb1.Location = New System.Drawing.Point(6, 19)
        Me.rb1.Name = "rb1"
        Me.rb1.Size = New System.Drawing.Size(63, 17)
        Me.rb1.TabIndex = 25
        Me.rb1.Text = "Drucker"
        Me.rb1.UseVisualStyleBackColor = True
        '
        'rb2
        '
        Me.rb2.AutoSize = True
        Me.rb2.Location = New System.Drawing.Point(6, 42)
        Me.rb2.Name = "rb2"
        Me.rb2.Size = New System.Drawing.Size(55, 17)
        Me.rb2.TabIndex = 24
        Me.rb2.Text = "Export"
        Me.rb2.UseVisualStyleBackColor = True
        '
        'sst
        '
        Me.sst.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TTs, Me.ToolStripStatusLabel1})
        Me.sst.Location = New System.Drawing.Point(0, 172)
        Me.sst.Name = "sst"
        Me.sst.Size = New System.Drawing.Size(547, 22)
        Me.sst.TabIndex = 60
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
        'AnlagenkarteiAbfrage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(547, 194)
        Me.Controls.Add(Me.sst)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "AnlagenkarteiAbfrage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Drucken Anlagenkartei"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.SaKo2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SaKo1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.sst.ResumeLayout(False)
        Me.sst.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rb1 As System.Windows.Forms.RadioButton
    Friend WithEvents rb2 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents SaKo2 As C1.Win.C1Input.C1TextBox
    Friend WithEvents SaKo1 As C1.Win.C1Input.C1TextBox
    Friend WithEvents rA3 As System.Windows.Forms.RadioButton
    Friend WithEvents rA1 As System.Windows.Forms.RadioButton
    Friend WithEvents rA2 As System.Windows.Forms.RadioButton
    Friend WithEvents Abbrechen_Button As System.Windows.Forms.Button
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Combo1 As System.Windows.Forms.ComboBox
    Friend WithEvents sst As System.Windows.Forms.StatusStrip
    Friend WithEvents TTs As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
End Class
