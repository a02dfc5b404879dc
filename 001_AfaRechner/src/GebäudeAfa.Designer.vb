<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GebäudeAfa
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GebäudeAfa))
        Me.Label12 = New System.Windows.Forms.Label
        Me.AfaSatz = New C1.Win.C1Input.C1TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.fgGebAfa = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Label7 = New System.Windows.Forms.Label
        Me.t2_Datum = New C1.Win.C1Input.C1DateEdit
        Me.Label3 = New System.Windows.Forms.Label
        Me.t1_Datum = New C1.Win.C1Input.C1DateEdit
        Me.Label10 = New System.Windows.Forms.Label
        Me.Bezeichnung = New C1.Win.C1Input.C1TextBox
        Me.ToolStripButtonVerwerfen = New System.Windows.Forms.ToolStripButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.ToolStripButtonLöschen = New System.Windows.Forms.ToolStripButton
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripButtonSpeichern = New System.Windows.Forms.ToolStripButton
        Me.TTs = New System.Windows.Forms.ToolStripStatusLabel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Memo2 = New C1.Win.C1Input.C1TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Memo = New C1.Win.C1Input.C1TextBox
        Me.Check1 = New System.Windows.Forms.CheckBox
        Me.NDInfo = New C1.Win.C1Input.C1TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.fgAfaStufen = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.combo1 = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.sst = New System.Windows.Forms.StatusStrip
        Me.ToolStripButtonNeu = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.AfaSatz, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.fgGebAfa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.t2_Datum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.t1_Datum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bezeichnung, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Memo2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Memo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NDInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgAfaStufen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sst.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(252, 130)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(18, 13)
        Me.Label12.TabIndex = 38
        Me.Label12.Text = "%"
        '
        'AfaSatz
        '
        Me.AfaSatz.DataType = GetType(Double)
        Me.AfaSatz.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.AfaSatz.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.AfaSatz.EmptyAsNull = True
        Me.AfaSatz.ErrorInfo.ShowErrorMessage = False
        Me.AfaSatz.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AfaSatz.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AfaSatz.Location = New System.Drawing.Point(144, 127)
        Me.AfaSatz.MaxLength = 8
        Me.AfaSatz.Name = "AfaSatz"
        Me.AfaSatz.Size = New System.Drawing.Size(102, 21)
        Me.AfaSatz.TabIndex = 6
        Me.AfaSatz.Tag = Nothing
        Me.AfaSatz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(10, 130)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(105, 13)
        Me.Label13.TabIndex = 36
        Me.Label13.Text = "Konstanter Afa-Satz"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.fgGebAfa)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 45)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(396, 178)
        Me.GroupBox2.TabIndex = 64
        Me.GroupBox2.TabStop = False
        '
        'fgGebAfa
        '
        Me.fgGebAfa.AllowEditing = False
        Me.fgGebAfa.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgGebAfa.ColumnInfo = resources.GetString("fgGebAfa.ColumnInfo")
        Me.fgGebAfa.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.fgGebAfa.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgGebAfa.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgGebAfa.Location = New System.Drawing.Point(13, 19)
        Me.fgGebAfa.Name = "fgGebAfa"
        Me.fgGebAfa.Rows.Count = 1
        Me.fgGebAfa.Rows.DefaultSize = 17
        Me.fgGebAfa.Size = New System.Drawing.Size(362, 150)
        Me.fgGebAfa.StyleInfo = resources.GetString("fgGebAfa.StyleInfo")
        Me.fgGebAfa.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(10, 184)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(91, 13)
        Me.Label7.TabIndex = 34
        Me.Label7.Text = "Zusatzangabe 1 :"
        '
        't2_Datum
        '
        Me.t2_Datum.DisplayFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.t2_Datum.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.t2_Datum.EditFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.t2_Datum.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.t2_Datum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t2_Datum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.t2_Datum.Location = New System.Drawing.Point(144, 100)
        Me.t2_Datum.Name = "t2_Datum"
        Me.t2_Datum.Size = New System.Drawing.Size(102, 21)
        Me.t2_Datum.TabIndex = 5
        Me.t2_Datum.Tag = Nothing
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(10, 103)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "Gültig bis"
        '
        't1_Datum
        '
        Me.t1_Datum.DisplayFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.t1_Datum.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.t1_Datum.EditFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.t1_Datum.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.t1_Datum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t1_Datum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.t1_Datum.Location = New System.Drawing.Point(144, 73)
        Me.t1_Datum.Name = "t1_Datum"
        Me.t1_Datum.Size = New System.Drawing.Size(102, 21)
        Me.t1_Datum.TabIndex = 4
        Me.t1_Datum.Tag = Nothing
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(10, 76)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(55, 13)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "Gültig von"
        '
        'Bezeichnung
        '
        Me.Bezeichnung.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bezeichnung.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Bezeichnung.Location = New System.Drawing.Point(144, 19)
        Me.Bezeichnung.MaxLength = 35
        Me.Bezeichnung.Name = "Bezeichnung"
        Me.Bezeichnung.Size = New System.Drawing.Size(238, 21)
        Me.Bezeichnung.TabIndex = 2
        Me.Bezeichnung.Tag = Nothing
        '
        'ToolStripButtonVerwerfen
        '
        Me.ToolStripButtonVerwerfen.Image = CType(resources.GetObject("ToolStripButtonVerwerfen.Image"), System.Drawing.Image)
        Me.ToolStripButtonVerwerfen.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButtonVerwerfen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonVerwerfen.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButtonVerwerfen.Name = "ToolStripButtonVerwerfen"
        Me.ToolStripButtonVerwerfen.Size = New System.Drawing.Size(117, 24)
        Me.ToolStripButtonVerwerfen.Text = "Verwerfen/Zurück"
        Me.ToolStripButtonVerwerfen.ToolTipText = "Die markierte Rechnungsposition wird gelöscht."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(10, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 13)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Bezeichnung"
        '
        'ToolStripButtonLöschen
        '
        Me.ToolStripButtonLöschen.Image = CType(resources.GetObject("ToolStripButtonLöschen.Image"), System.Drawing.Image)
        Me.ToolStripButtonLöschen.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButtonLöschen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonLöschen.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButtonLöschen.Name = "ToolStripButtonLöschen"
        Me.ToolStripButtonLöschen.Size = New System.Drawing.Size(70, 24)
        Me.ToolStripButtonLöschen.Text = "Löschen"
        Me.ToolStripButtonLöschen.ToolTipText = "Die markierte Rechnungsposition wird gelöscht."
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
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
        'TTs
        '
        Me.TTs.Name = "TTs"
        Me.TTs.Size = New System.Drawing.Size(0, 17)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Memo2)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Memo)
        Me.GroupBox1.Controls.Add(Me.Check1)
        Me.GroupBox1.Controls.Add(Me.NDInfo)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.fgAfaStufen)
        Me.GroupBox1.Controls.Add(Me.combo1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.AfaSatz)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.t2_Datum)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.t1_Datum)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Bezeichnung)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 229)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(640, 259)
        Me.GroupBox1.TabIndex = 65
        Me.GroupBox1.TabStop = False
        '
        'Memo2
        '
        Me.Memo2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Memo2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Memo2.Location = New System.Drawing.Point(144, 208)
        Me.Memo2.MaxLength = 500
        Me.Memo2.Name = "Memo2"
        Me.Memo2.Size = New System.Drawing.Size(238, 21)
        Me.Memo2.TabIndex = 8
        Me.Memo2.Tag = Nothing
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(10, 211)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(91, 13)
        Me.Label5.TabIndex = 46
        Me.Label5.Text = "Zusatzangabe 2 :"
        '
        'Memo
        '
        Me.Memo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Memo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Memo.Location = New System.Drawing.Point(144, 181)
        Me.Memo.MaxLength = 500
        Me.Memo.Name = "Memo"
        Me.Memo.Size = New System.Drawing.Size(238, 21)
        Me.Memo.TabIndex = 7
        Me.Memo.Tag = Nothing
        '
        'Check1
        '
        Me.Check1.AutoSize = True
        Me.Check1.Location = New System.Drawing.Point(13, 235)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(309, 17)
        Me.Check1.TabIndex = 44
        Me.Check1.TabStop = False
        Me.Check1.Text = "Die Afa-Art kann nicht mehr geändert oder gelöscht werden."
        Me.Check1.UseVisualStyleBackColor = True
        '
        'NDInfo
        '
        Me.NDInfo.BackColor = System.Drawing.SystemColors.MenuBar
        Me.NDInfo.DataType = GetType(Double)
        Me.NDInfo.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.NDInfo.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.NDInfo.EmptyAsNull = True
        Me.NDInfo.Enabled = False
        Me.NDInfo.ErrorInfo.ShowErrorMessage = False
        Me.NDInfo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NDInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NDInfo.Location = New System.Drawing.Point(144, 154)
        Me.NDInfo.MaxLength = 8
        Me.NDInfo.Name = "NDInfo"
        Me.NDInfo.Size = New System.Drawing.Size(102, 21)
        Me.NDInfo.TabIndex = 43
        Me.NDInfo.Tag = Nothing
        Me.NDInfo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(10, 155)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(127, 13)
        Me.Label4.TabIndex = 42
        Me.Label4.Text = "Nutzungsdauer (Monate)"
        '
        'fgAfaStufen
        '
        Me.fgAfaStufen.ColumnInfo = resources.GetString("fgAfaStufen.ColumnInfo")
        Me.fgAfaStufen.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgAfaStufen.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgAfaStufen.Location = New System.Drawing.Point(388, 19)
        Me.fgAfaStufen.Name = "fgAfaStufen"
        Me.fgAfaStufen.Rows.Count = 11
        Me.fgAfaStufen.Rows.DefaultSize = 17
        Me.fgAfaStufen.Size = New System.Drawing.Size(244, 195)
        Me.fgAfaStufen.StyleInfo = resources.GetString("fgAfaStufen.StyleInfo")
        Me.fgAfaStufen.TabIndex = 9
        '
        'combo1
        '
        Me.combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.combo1.FormattingEnabled = True
        Me.combo1.Items.AddRange(New Object() {"linear", "degressiv"})
        Me.combo1.Location = New System.Drawing.Point(144, 46)
        Me.combo1.Name = "combo1"
        Me.combo1.Size = New System.Drawing.Size(130, 21)
        Me.combo1.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(11, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 39
        Me.Label1.Text = "Afa-Art"
        '
        'sst
        '
        Me.sst.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TTs, Me.ToolStripStatusLabel1})
        Me.sst.Location = New System.Drawing.Point(0, 305)
        Me.sst.Name = "sst"
        Me.sst.Size = New System.Drawing.Size(661, 22)
        Me.sst.TabIndex = 67
        Me.sst.Text = "StatusStrip1"
        '
        'ToolStripButtonNeu
        '
        Me.ToolStripButtonNeu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripButtonNeu.Image = CType(resources.GetObject("ToolStripButtonNeu.Image"), System.Drawing.Image)
        Me.ToolStripButtonNeu.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButtonNeu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonNeu.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButtonNeu.Name = "ToolStripButtonNeu"
        Me.ToolStripButtonNeu.Size = New System.Drawing.Size(50, 24)
        Me.ToolStripButtonNeu.Text = "Neu"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = CType(resources.GetObject("ToolStrip1.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonNeu, Me.ToolStripButtonSpeichern, Me.ToolStripButtonLöschen, Me.ToolStripButtonVerwerfen})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(661, 27)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 66
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'GebäudeAfa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(661, 327)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.sst)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "GebäudeAfa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gebäude-Afa"
        CType(Me.AfaSatz, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.fgGebAfa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.t2_Datum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.t1_Datum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bezeichnung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Memo2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Memo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NDInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgAfaStufen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sst.ResumeLayout(False)
        Me.sst.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents AfaSatz As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents fgGebAfa As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents t2_Datum As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents t1_Datum As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Bezeichnung As C1.Win.C1Input.C1TextBox
    Friend WithEvents ToolStripButtonVerwerfen As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolStripButtonLöschen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripButtonSpeichern As System.Windows.Forms.ToolStripButton
    Friend WithEvents TTs As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents sst As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripButtonNeu As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents combo1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents fgAfaStufen As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents NDInfo As C1.Win.C1Input.C1TextBox
    Friend WithEvents Check1 As System.Windows.Forms.CheckBox
    Friend WithEvents Memo As C1.Win.C1Input.C1TextBox
    Friend WithEvents Memo2 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
