<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AnlagenverzeichnisAbfrage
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

    'Hinweis: Die Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AnlagenverzeichnisAbfrage))
        Me.Abbrechen_Button = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.rb1 = New System.Windows.Forms.RadioButton()
        Me.rb2 = New System.Windows.Forms.RadioButton()
        Me.W_Jahr = New C1.Win.C1Input.C1TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.sst = New System.Windows.Forms.StatusStrip()
        Me.TTs = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Check3 = New System.Windows.Forms.CheckBox()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        Me.GroupBox2.SuspendLayout()
        CType(Me.W_Jahr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sst.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Abbrechen_Button
        '
        Me.Abbrechen_Button.Location = New System.Drawing.Point(105, 116)
        Me.Abbrechen_Button.Name = "Abbrechen_Button"
        Me.Abbrechen_Button.Size = New System.Drawing.Size(84, 24)
        Me.Abbrechen_Button.TabIndex = 31
        Me.Abbrechen_Button.Text = "Abbrechen"
        Me.Abbrechen_Button.UseVisualStyleBackColor = True
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(15, 116)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(84, 24)
        Me.OK_Button.TabIndex = 30
        Me.OK_Button.Text = "OK"
        Me.OK_Button.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Combo1)
        Me.GroupBox2.Controls.Add(Me.rb1)
        Me.GroupBox2.Controls.Add(Me.rb2)
        Me.GroupBox2.Location = New System.Drawing.Point(15, 33)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(216, 77)
        Me.GroupBox2.TabIndex = 29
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
        'W_Jahr
        '
        Me.W_Jahr.DataType = GetType(Short)
        Me.W_Jahr.DisplayFormat.EmptyAsNull = True
        Me.W_Jahr.DisplayFormat.FormatType = CType(10, C1.Win.C1Input.FormatTypeEnum)
        Me.W_Jahr.DisplayFormat.Inherit = CType(204, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.W_Jahr.EditFormat.EmptyAsNull = True
        Me.W_Jahr.EditFormat.FormatType = CType(10, C1.Win.C1Input.FormatTypeEnum)
        Me.W_Jahr.EditFormat.Inherit = CType(204, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.W_Jahr.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.W_Jahr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.W_Jahr.Location = New System.Drawing.Point(99, 6)
        Me.W_Jahr.MaxLength = 4
        Me.W_Jahr.Name = "W_Jahr"
        Me.W_Jahr.Size = New System.Drawing.Size(84, 21)
        Me.W_Jahr.TabIndex = 33
        Me.W_Jahr.Tag = Nothing
        Me.W_Jahr.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 13)
        Me.Label1.TabIndex = 32
        Me.Label1.Text = "Wirtschaftsjahr"
        '
        'sst
        '
        Me.sst.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TTs, Me.ToolStripStatusLabel1})
        Me.sst.Location = New System.Drawing.Point(0, 152)
        Me.sst.Name = "sst"
        Me.sst.Size = New System.Drawing.Size(352, 22)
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
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Check3)
        Me.GroupBox1.Controls.Add(Me.Check2)
        Me.GroupBox1.Location = New System.Drawing.Point(237, 33)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(109, 77)
        Me.GroupBox1.TabIndex = 63
        Me.GroupBox1.TabStop = False
        '
        'Check3
        '
        Me.Check3.AutoSize = True
        Me.Check3.Location = New System.Drawing.Point(6, 42)
        Me.Check3.Name = "Check3"
        Me.Check3.Size = New System.Drawing.Size(92, 17)
        Me.Check3.TabIndex = 64
        Me.Check3.Text = "Seite drucken"
        Me.Check3.UseVisualStyleBackColor = True
        '
        'Check2
        '
        Me.Check2.AutoSize = True
        Me.Check2.Location = New System.Drawing.Point(6, 19)
        Me.Check2.Name = "Check2"
        Me.Check2.Size = New System.Drawing.Size(99, 17)
        Me.Check2.TabIndex = 63
        Me.Check2.Text = "Datum drucken"
        Me.Check2.UseVisualStyleBackColor = True
        '
        'AnlagenverzeichnisAbfrage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(352, 174)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.sst)
        Me.Controls.Add(Me.W_Jahr)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Abbrechen_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.GroupBox2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "AnlagenverzeichnisAbfrage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Drucken Anlagenverzeichnis"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.W_Jahr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sst.ResumeLayout(False)
        Me.sst.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Abbrechen_Button As System.Windows.Forms.Button
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Combo1 As System.Windows.Forms.ComboBox
    Friend WithEvents rb1 As System.Windows.Forms.RadioButton
    Friend WithEvents rb2 As System.Windows.Forms.RadioButton
    Friend WithEvents W_Jahr As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents sst As System.Windows.Forms.StatusStrip
    Friend WithEvents TTs As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Check3 As System.Windows.Forms.CheckBox
    Friend WithEvents Check2 As System.Windows.Forms.CheckBox
End Class
