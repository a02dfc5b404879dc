<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Kontenverwaltung1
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Kontenverwaltung1))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButtonSpeichern = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.TabA = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.fgKonten = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.fgBilanz = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip1.SuspendLayout()
        Me.TabA.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.fgKonten, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.fgBilanz, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = CType(resources.GetObject("ToolStrip1.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonSpeichern, Me.ToolStripButton3, Me.ToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(991, 27)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 67
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButtonSpeichern
        '
        Me.ToolStripButtonSpeichern.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripButtonSpeichern.Image = CType(resources.GetObject("ToolStripButtonSpeichern.Image"), System.Drawing.Image)
        Me.ToolStripButtonSpeichern.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButtonSpeichern.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonSpeichern.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButtonSpeichern.Name = "ToolStripButtonSpeichern"
        Me.ToolStripButtonSpeichern.Size = New System.Drawing.Size(78, 24)
        Me.ToolStripButtonSpeichern.Text = "Speichern"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(151, 24)
        Me.ToolStripButton3.Text = "SKR04 aus xls umwandeln"
        Me.ToolStripButton3.Visible = False
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(151, 24)
        Me.ToolStripButton1.Text = "SKR03 aus xls umwandeln"
        Me.ToolStripButton1.Visible = False
        '
        'TabA
        '
        Me.TabA.Controls.Add(Me.TabPage1)
        Me.TabA.Controls.Add(Me.TabPage2)
        Me.TabA.Location = New System.Drawing.Point(13, 42)
        Me.TabA.Name = "TabA"
        Me.TabA.SelectedIndex = 0
        Me.TabA.Size = New System.Drawing.Size(966, 531)
        Me.TabA.TabIndex = 68
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.fgKonten)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(958, 505)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Sachkonten"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'fgKonten
        '
        Me.fgKonten.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.fgKonten.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgKonten.ColumnInfo = resources.GetString("fgKonten.ColumnInfo")
        Me.fgKonten.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgKonten.Location = New System.Drawing.Point(8, 6)
        Me.fgKonten.Name = "fgKonten"
        Me.fgKonten.Rows.Count = 100
        Me.fgKonten.Rows.DefaultSize = 18
        Me.fgKonten.Size = New System.Drawing.Size(943, 468)
        Me.fgKonten.StyleInfo = resources.GetString("fgKonten.StyleInfo")
        Me.fgKonten.TabIndex = 45
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.fgBilanz)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(958, 505)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Bilanzpositionen"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'fgBilanz
        '
        Me.fgBilanz.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.fgBilanz.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgBilanz.ColumnInfo = resources.GetString("fgBilanz.ColumnInfo")
        Me.fgBilanz.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgBilanz.Location = New System.Drawing.Point(6, 6)
        Me.fgBilanz.Name = "fgBilanz"
        Me.fgBilanz.Rows.Count = 17
        Me.fgBilanz.Rows.DefaultSize = 18
        Me.fgBilanz.Size = New System.Drawing.Size(849, 413)
        Me.fgBilanz.StyleInfo = resources.GetString("fgBilanz.StyleInfo")
        Me.fgBilanz.TabIndex = 44
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 0
        Me.ToolTip1.AutoPopDelay = 32000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'Kontenverwaltung1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(991, 585)
        Me.Controls.Add(Me.TabA)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Kontenverwaltung1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sachkontenverwaltung"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabA.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.fgKonten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.fgBilanz, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonSpeichern As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabA As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents fgKonten As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fgBilanz As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
End Class
