<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Verwaltung1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Verwaltung1))
        Me.fgGG = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonSpeichern = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonRunter = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonHoch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonVerwerfen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.fgGG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'fgGG
        '
        Me.fgGG.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgGG.ColumnInfo = "12,1,0,0,0,90,Columns:"
        Me.fgGG.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgGG.Location = New System.Drawing.Point(7, 74)
        Me.fgGG.Name = "fgGG"
        Me.fgGG.Rows.Count = 100
        Me.fgGG.Rows.DefaultSize = 18
        Me.fgGG.Size = New System.Drawing.Size(1004, 618)
        Me.fgGG.StyleInfo = resources.GetString("fgGG.StyleInfo")
        Me.fgGG.TabIndex = 27
        Me.fgGG.TabStop = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = CType(resources.GetObject("ToolStrip1.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonSpeichern, Me.ToolStripButtonRunter, Me.ToolStripButtonHoch, Me.ToolStripButtonVerwerfen, Me.ToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1028, 40)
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
        Me.ToolStripButtonSpeichern.Size = New System.Drawing.Size(78, 44)
        Me.ToolStripButtonSpeichern.Text = "Speichern"
        '
        'ToolStripButtonRunter
        '
        Me.ToolStripButtonRunter.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripButtonRunter.Image = CType(resources.GetObject("ToolStripButtonRunter.Image"), System.Drawing.Image)
        Me.ToolStripButtonRunter.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButtonRunter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonRunter.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButtonRunter.Name = "ToolStripButtonRunter"
        Me.ToolStripButtonRunter.Size = New System.Drawing.Size(122, 44)
        Me.ToolStripButtonRunter.Text = "Zeile nach unten"
        Me.ToolStripButtonRunter.ToolTipText = "Die markierte Zeile wird um eine Position nach unten verschoben"
        '
        'ToolStripButtonHoch
        '
        Me.ToolStripButtonHoch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripButtonHoch.Image = CType(resources.GetObject("ToolStripButtonHoch.Image"), System.Drawing.Image)
        Me.ToolStripButtonHoch.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButtonHoch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonHoch.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButtonHoch.Name = "ToolStripButtonHoch"
        Me.ToolStripButtonHoch.Size = New System.Drawing.Size(118, 44)
        Me.ToolStripButtonHoch.Text = "Zeile nach oben"
        Me.ToolStripButtonHoch.ToolTipText = "Die markierte Zeile wird um eine Position nach oben verschoben"
        '
        'ToolStripButtonVerwerfen
        '
        Me.ToolStripButtonVerwerfen.Image = CType(resources.GetObject("ToolStripButtonVerwerfen.Image"), System.Drawing.Image)
        Me.ToolStripButtonVerwerfen.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButtonVerwerfen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonVerwerfen.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButtonVerwerfen.Name = "ToolStripButtonVerwerfen"
        Me.ToolStripButtonVerwerfen.Size = New System.Drawing.Size(117, 44)
        Me.ToolStripButtonVerwerfen.Text = "Verwerfen/Zurück"
        Me.ToolStripButtonVerwerfen.ToolTipText = "Die markierte Rechnungsposition wird gelöscht."
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(116, 37)
        Me.ToolStripButton1.Text = "Standardwerte"
        Me.ToolStripButton1.ToolTipText = "Die Kanzleiwerte werden zurückgesetzt auf die Standardwerte"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(860, -5)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(201, 44)
        Me.Button5.TabIndex = 92
        Me.Button5.TabStop = False
        Me.Button5.Text = "Umwandeln Daten alt"
        Me.Button5.UseVisualStyleBackColor = True
        Me.Button5.Visible = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(668, -5)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(186, 44)
        Me.Button4.TabIndex = 91
        Me.Button4.TabStop = False
        Me.Button4.Text = "Umwandeln Daten neu"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 0
        Me.ToolTip1.AutoPopDelay = 32000
        Me.ToolTip1.InitialDelay = 1
        Me.ToolTip1.ReshowDelay = 1
        '
        'Verwaltung1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 745)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.fgGG)
        Me.Name = "Verwaltung1"
        Me.Text = "Angelegenheiten und Kanzleisätze"
        CType(Me.fgGG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents fgGG As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonSpeichern As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonVerwerfen As System.Windows.Forms.ToolStripButton
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents ToolStripButtonRunter As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonHoch As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
End Class
