<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AfaT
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AfaT))
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Label1 = New System.Windows.Forms.Label
        Me.fgZ = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.WG_Name = New C1.Win.C1Input.C1TextBox
        Me.Button2 = New System.Windows.Forms.Button
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgZ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WG_Name, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fg
        '
        Me.fg.AllowEditing = False
        Me.fg.ColumnInfo = "4,1,0,0,0,85,Columns:1{Caption:""ID"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "2{Caption:""Tabellen-Nr."";}" & Global.Microsoft.VisualBasic.ChrW(9) & "3{Caption:""Tabellenname"";}" & Global.Microsoft.VisualBasic.ChrW(9) & ""
        Me.fg.Location = New System.Drawing.Point(12, 36)
        Me.fg.Name = "fg"
        Me.fg.Rows.DefaultSize = 17
        Me.fg.Size = New System.Drawing.Size(871, 134)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(170, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Afa-Tabellen / Wirtschaftszweige :"
        '
        'fgZ
        '
        Me.fgZ.AllowEditing = False
        Me.fgZ.ColumnInfo = "10,1,0,0,0,85,Columns:1{Width:300;}" & Global.Microsoft.VisualBasic.ChrW(9) & "4{Width:100;}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.fgZ.Location = New System.Drawing.Point(12, 207)
        Me.fgZ.Name = "fgZ"
        Me.fgZ.Rows.DefaultSize = 17
        Me.fgZ.Size = New System.Drawing.Size(747, 205)
        Me.fgZ.StyleInfo = resources.GetString("fgZ.StyleInfo")
        Me.fgZ.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 182)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Anlagegenstände :"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 418)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(135, 39)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "Datenübernahme"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(269, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(122, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Anlagegenstand suchen"
        '
        'WG_Name
        '
        Me.WG_Name.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WG_Name.ForeColor = System.Drawing.SystemColors.ControlText
        Me.WG_Name.Location = New System.Drawing.Point(397, 6)
        Me.WG_Name.MaxLength = 40
        Me.WG_Name.Name = "WG_Name"
        Me.WG_Name.Size = New System.Drawing.Size(258, 21)
        Me.WG_Name.TabIndex = 1
        Me.WG_Name.Tag = Nothing
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(153, 418)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(238, 39)
        Me.Button2.TabIndex = 11
        Me.Button2.Text = "Datenumwandlung aus xls"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'AfaT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(878, 464)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.WG_Name)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.fgZ)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.fg)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "AfaT"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Afa-Tabellen"
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgZ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WG_Name, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents fgZ As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents WG_Name As C1.Win.C1Input.C1TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
