<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AnlagenspiegelAbfrage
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AnlagenspiegelAbfrage))
        Me.rb1 = New System.Windows.Forms.RadioButton()
        Me.TTs = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rb2 = New System.Windows.Forms.RadioButton()
        Me.combo1 = New System.Windows.Forms.ComboBox()
        Me.sst = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Abbrechen_Button = New System.Windows.Forms.Button()
        Me.rA1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.check4 = New System.Windows.Forms.CheckBox()
        Me.Check3 = New System.Windows.Forms.CheckBox()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.W_Jahr = New C1.Win.C1Input.C1TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rA2 = New System.Windows.Forms.RadioButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox2.SuspendLayout()
        Me.sst.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.W_Jahr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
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
        'TTs
        '
        Me.TTs.Name = "TTs"
        Me.TTs.Size = New System.Drawing.Size(0, 17)
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rb1)
        Me.GroupBox2.Controls.Add(Me.rb2)
        Me.GroupBox2.Controls.Add(Me.combo1)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 50)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(228, 90)
        Me.GroupBox2.TabIndex = 23
        Me.GroupBox2.TabStop = False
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
        'combo1
        '
        Me.combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.combo1.FormattingEnabled = True
        Me.combo1.Items.AddRange(New Object() {"pdf - Datei", "MS - Excel"})
        Me.combo1.Location = New System.Drawing.Point(76, 38)
        Me.combo1.Name = "combo1"
        Me.combo1.Size = New System.Drawing.Size(98, 21)
        Me.combo1.TabIndex = 23
        '
        'sst
        '
        Me.sst.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TTs, Me.ToolStripStatusLabel1})
        Me.sst.Location = New System.Drawing.Point(0, 197)
        Me.sst.Name = "sst"
        Me.sst.Size = New System.Drawing.Size(572, 22)
        Me.sst.TabIndex = 59
        Me.sst.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(6, 146)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(84, 24)
        Me.OK_Button.TabIndex = 27
        Me.OK_Button.Text = "OK"
        Me.OK_Button.UseVisualStyleBackColor = True
        '
        'Abbrechen_Button
        '
        Me.Abbrechen_Button.Location = New System.Drawing.Point(96, 146)
        Me.Abbrechen_Button.Name = "Abbrechen_Button"
        Me.Abbrechen_Button.Size = New System.Drawing.Size(84, 24)
        Me.Abbrechen_Button.TabIndex = 28
        Me.Abbrechen_Button.Text = "Abbrechen"
        Me.Abbrechen_Button.UseVisualStyleBackColor = True
        '
        'rA1
        '
        Me.rA1.AutoSize = True
        Me.rA1.Location = New System.Drawing.Point(6, 19)
        Me.rA1.Name = "rA1"
        Me.rA1.Size = New System.Drawing.Size(124, 17)
        Me.rA1.TabIndex = 25
        Me.rA1.Text = "Anlagenspiegel Typ1"
        Me.rA1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.W_Jahr)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.Abbrechen_Button)
        Me.GroupBox1.Controls.Add(Me.OK_Button)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(556, 178)
        Me.GroupBox1.TabIndex = 58
        Me.GroupBox1.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.check4)
        Me.GroupBox4.Controls.Add(Me.Check3)
        Me.GroupBox4.Controls.Add(Me.Check2)
        Me.GroupBox4.Controls.Add(Me.Check1)
        Me.GroupBox4.Location = New System.Drawing.Point(392, 50)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(158, 120)
        Me.GroupBox4.TabIndex = 32
        Me.GroupBox4.TabStop = False
        '
        'check4
        '
        Me.check4.AutoSize = True
        Me.check4.Location = New System.Drawing.Point(6, 83)
        Me.check4.Name = "check4"
        Me.check4.Size = New System.Drawing.Size(152, 17)
        Me.check4.TabIndex = 3
        Me.check4.Text = "Nur Sachkonten darstellen"
        Me.ToolTip1.SetToolTip(Me.check4, "Die Bilanzpositionen werden nicht mit ausgedruckt - nur die Sachkonten")
        Me.check4.UseVisualStyleBackColor = True
        '
        'Check3
        '
        Me.Check3.AutoSize = True
        Me.Check3.Location = New System.Drawing.Point(6, 60)
        Me.Check3.Name = "Check3"
        Me.Check3.Size = New System.Drawing.Size(92, 17)
        Me.Check3.TabIndex = 2
        Me.Check3.Text = "Seite drucken"
        Me.ToolTip1.SetToolTip(Me.Check3, "In der Fußnote wird die Seite gedruckt")
        Me.Check3.UseVisualStyleBackColor = True
        '
        'Check2
        '
        Me.Check2.AutoSize = True
        Me.Check2.Location = New System.Drawing.Point(6, 37)
        Me.Check2.Name = "Check2"
        Me.Check2.Size = New System.Drawing.Size(99, 17)
        Me.Check2.TabIndex = 1
        Me.Check2.Text = "Datum drucken"
        Me.ToolTip1.SetToolTip(Me.Check2, "In der Fußnote wird das Datum gedruckt")
        Me.Check2.UseVisualStyleBackColor = True
        '
        'Check1
        '
        Me.Check1.AutoSize = True
        Me.Check1.Location = New System.Drawing.Point(6, 14)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(144, 17)
        Me.Check1.TabIndex = 0
        Me.Check1.Text = "Verdichtung Sachkonten"
        Me.ToolTip1.SetToolTip(Me.Check1, "Die einzelnen Anlagengüter, die zum Sachkonto gehören, werden nicht mit ausgedru" & _
                "ckt - nur die Summen der Sachkonten")
        Me.Check1.UseVisualStyleBackColor = True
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
        Me.W_Jahr.Location = New System.Drawing.Point(96, 23)
        Me.W_Jahr.MaxLength = 4
        Me.W_Jahr.Name = "W_Jahr"
        Me.W_Jahr.Size = New System.Drawing.Size(84, 21)
        Me.W_Jahr.TabIndex = 31
        Me.W_Jahr.Tag = Nothing
        Me.W_Jahr.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 13)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "Wirtschaftsjahr"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rA1)
        Me.GroupBox3.Controls.Add(Me.rA2)
        Me.GroupBox3.Location = New System.Drawing.Point(240, 50)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(145, 90)
        Me.GroupBox3.TabIndex = 29
        Me.GroupBox3.TabStop = False
        '
        'rA2
        '
        Me.rA2.AutoSize = True
        Me.rA2.Location = New System.Drawing.Point(6, 42)
        Me.rA2.Name = "rA2"
        Me.rA2.Size = New System.Drawing.Size(127, 17)
        Me.rA2.TabIndex = 24
        Me.rA2.Text = "Anlagenspiegel Typ 2"
        Me.rA2.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 0
        Me.ToolTip1.AutoPopDelay = 32000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'AnlagenspiegelAbfrage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(572, 219)
        Me.Controls.Add(Me.sst)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "AnlagenspiegelAbfrage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Drucken Anlagenspiegel"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.sst.ResumeLayout(False)
        Me.sst.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.W_Jahr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rb1 As System.Windows.Forms.RadioButton
    Friend WithEvents TTs As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rb2 As System.Windows.Forms.RadioButton
    Friend WithEvents combo1 As System.Windows.Forms.ComboBox
    Friend WithEvents sst As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Abbrechen_Button As System.Windows.Forms.Button
    Friend WithEvents rA1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rA2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents W_Jahr As C1.Win.C1Input.C1TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Check1 As System.Windows.Forms.CheckBox
    Friend WithEvents Check3 As System.Windows.Forms.CheckBox
    Friend WithEvents Check2 As System.Windows.Forms.CheckBox
    Friend WithEvents check4 As System.Windows.Forms.CheckBox
End Class
