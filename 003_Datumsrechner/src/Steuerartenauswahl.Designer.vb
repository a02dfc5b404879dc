<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Steuerartenauswahl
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.combo3 = New System.Windows.Forms.ComboBox()
        Me.Check8 = New System.Windows.Forms.CheckBox()
        Me.check7 = New System.Windows.Forms.CheckBox()
        Me.check6 = New System.Windows.Forms.CheckBox()
        Me.check5 = New System.Windows.Forms.CheckBox()
        Me.check4 = New System.Windows.Forms.CheckBox()
        Me.check3 = New System.Windows.Forms.CheckBox()
        Me.Combo2 = New System.Windows.Forms.ComboBox()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        Me.CheckVA = New System.Windows.Forms.CheckBox()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.combo3)
        Me.GroupBox1.Controls.Add(Me.Check8)
        Me.GroupBox1.Controls.Add(Me.check7)
        Me.GroupBox1.Controls.Add(Me.check6)
        Me.GroupBox1.Controls.Add(Me.check5)
        Me.GroupBox1.Controls.Add(Me.check4)
        Me.GroupBox1.Controls.Add(Me.check3)
        Me.GroupBox1.Controls.Add(Me.Combo2)
        Me.GroupBox1.Controls.Add(Me.Check2)
        Me.GroupBox1.Controls.Add(Me.CheckVA)
        Me.GroupBox1.Controls.Add(Me.Combo1)
        Me.GroupBox1.Controls.Add(Me.Check1)
        Me.GroupBox1.Location = New System.Drawing.Point(1, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(635, 231)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'combo3
        '
        Me.combo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.combo3.FormattingEnabled = True
        Me.combo3.Items.AddRange(New Object() {"monatlich", "Quartal"})
        Me.combo3.Location = New System.Drawing.Point(210, 186)
        Me.combo3.Name = "combo3"
        Me.combo3.Size = New System.Drawing.Size(146, 21)
        Me.combo3.TabIndex = 40
        '
        'Check8
        '
        Me.Check8.AutoSize = True
        Me.Check8.Location = New System.Drawing.Point(6, 188)
        Me.Check8.Name = "Check8"
        Me.Check8.Size = New System.Drawing.Size(165, 17)
        Me.Check8.TabIndex = 39
        Me.Check8.Text = "Zusammenfassende Meldung"
        Me.Check8.UseVisualStyleBackColor = True
        '
        'check7
        '
        Me.check7.AutoSize = True
        Me.check7.Location = New System.Drawing.Point(6, 165)
        Me.check7.Name = "check7"
        Me.check7.Size = New System.Drawing.Size(158, 17)
        Me.check7.TabIndex = 38
        Me.check7.Text = "Sozialversicherungsbeiträge"
        Me.check7.UseVisualStyleBackColor = True
        '
        'check6
        '
        Me.check6.AutoSize = True
        Me.check6.Location = New System.Drawing.Point(6, 142)
        Me.check6.Name = "check6"
        Me.check6.Size = New System.Drawing.Size(175, 17)
        Me.check6.TabIndex = 37
        Me.check6.Text = "Grundsteuer - Vorauszahlungen"
        Me.check6.UseVisualStyleBackColor = True
        '
        'check5
        '
        Me.check5.AutoSize = True
        Me.check5.Location = New System.Drawing.Point(6, 119)
        Me.check5.Name = "check5"
        Me.check5.Size = New System.Drawing.Size(201, 17)
        Me.check5.TabIndex = 36
        Me.check5.Text = "Einkommensteuer - Vorauszahlungen"
        Me.check5.UseVisualStyleBackColor = True
        '
        'check4
        '
        Me.check4.AutoSize = True
        Me.check4.Location = New System.Drawing.Point(6, 96)
        Me.check4.Name = "check4"
        Me.check4.Size = New System.Drawing.Size(206, 17)
        Me.check4.TabIndex = 35
        Me.check4.Text = "Körperschaftsteuer - Vorauszahlungen"
        Me.check4.UseVisualStyleBackColor = True
        '
        'check3
        '
        Me.check3.AutoSize = True
        Me.check3.Location = New System.Drawing.Point(6, 73)
        Me.check3.Name = "check3"
        Me.check3.Size = New System.Drawing.Size(189, 17)
        Me.check3.TabIndex = 34
        Me.check3.Text = "Gewerbesteuer - Vorauszahlungen"
        Me.check3.UseVisualStyleBackColor = True
        '
        'Combo2
        '
        Me.Combo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo2.FormattingEnabled = True
        Me.Combo2.Items.AddRange(New Object() {"monatlich", "Quartal"})
        Me.Combo2.Location = New System.Drawing.Point(210, 44)
        Me.Combo2.Name = "Combo2"
        Me.Combo2.Size = New System.Drawing.Size(146, 21)
        Me.Combo2.TabIndex = 33
        '
        'Check2
        '
        Me.Check2.AutoSize = True
        Me.Check2.Location = New System.Drawing.Point(6, 46)
        Me.Check2.Name = "Check2"
        Me.Check2.Size = New System.Drawing.Size(146, 17)
        Me.Check2.TabIndex = 32
        Me.Check2.Text = "Lohnsteuervoranmeldung"
        Me.Check2.UseVisualStyleBackColor = True
        '
        'CheckVA
        '
        Me.CheckVA.AutoSize = True
        Me.CheckVA.Location = New System.Drawing.Point(374, 21)
        Me.CheckVA.Name = "CheckVA"
        Me.CheckVA.Size = New System.Drawing.Size(133, 17)
        Me.CheckVA.TabIndex = 31
        Me.CheckVA.Text = "Dauerfristverlängerung"
        Me.CheckVA.UseVisualStyleBackColor = True
        '
        'Combo1
        '
        Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo1.FormattingEnabled = True
        Me.Combo1.Items.AddRange(New Object() {"monatlich", "Quartal"})
        Me.Combo1.Location = New System.Drawing.Point(210, 17)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.Size = New System.Drawing.Size(146, 21)
        Me.Combo1.TabIndex = 30
        '
        'Check1
        '
        Me.Check1.AutoSize = True
        Me.Check1.Location = New System.Drawing.Point(6, 19)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(157, 17)
        Me.Check1.TabIndex = 0
        Me.Check1.Text = "Umsatzsteuervoranmeldung"
        Me.Check1.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(268, 249)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(121, 24)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Übernehmen"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Steuerartenauswahl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(646, 285)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "Steuerartenauswahl"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Steuerartenauswahl"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Check1 As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Combo1 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckVA As System.Windows.Forms.CheckBox
    Friend WithEvents Combo2 As System.Windows.Forms.ComboBox
    Friend WithEvents Check2 As System.Windows.Forms.CheckBox
    Friend WithEvents check3 As System.Windows.Forms.CheckBox
    Friend WithEvents check4 As System.Windows.Forms.CheckBox
    Friend WithEvents check5 As System.Windows.Forms.CheckBox
    Friend WithEvents check6 As System.Windows.Forms.CheckBox
    Friend WithEvents check7 As System.Windows.Forms.CheckBox
    Friend WithEvents combo3 As System.Windows.Forms.ComboBox
    Friend WithEvents Check8 As System.Windows.Forms.CheckBox
End Class
