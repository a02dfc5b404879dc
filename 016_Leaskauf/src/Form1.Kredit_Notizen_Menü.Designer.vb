Partial Class Form1
    Inherits System.Windows.Forms.Form

    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.RSchuld.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Rate.DataType = GetType(Double)
        Me.Rate.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.Rate.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.FormatType Or C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Rate.EditFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.Rate.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.FormatType Or C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Rate.EmptyAsNull = True
        Me.Rate.ErrorInfo.ShowErrorMessage = False
        Me.Rate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Rate.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.Rate.Location = New System.Drawing.Point(92, 71)
        Me.Rate.MaxLength = 8
        Me.Rate.Name = "Rate"
        Me.Rate.NumericInputKeys = CType((((C1.Win.C1Input.NumericInputKeyFlags.F9 Or C1.Win.C1Input.NumericInputKeyFlags.Plus) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.[Decimal]) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.X), C1.Win.C1Input.NumericInputKeyFlags)
        Me.Rate.Size = New System.Drawing.Size(77, 21)
        Me.Rate.TabIndex = 20
        Me.Rate.Tag = Nothing
        Me.Rate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label43.Location = New System.Drawing.Point(175, 22)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(13, 13)
        Me.Label43.TabIndex = 18
        Me.Label43.Text = "€"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label44.Location = New System.Drawing.Point(174, 75)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(13, 13)
        Me.Label44.TabIndex = 17
        Me.Label44.Text = "€"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label45.Location = New System.Drawing.Point(159, 48)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(18, 13)
        Me.Label45.TabIndex = 16
        Me.Label45.Text = "%"
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioButton6.Location = New System.Drawing.Point(11, 18)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(77, 17)
        Me.RadioButton6.TabIndex = 15
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "Restschuld"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'Tzins
        '
        Me.Tzins.DataType = GetType(Double)
        Me.Tzins.EmptyAsNull = True
        Me.Tzins.ErrorInfo.ShowErrorMessage = False
        Me.Tzins.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tzins.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Tzins.Location = New System.Drawing.Point(92, 44)
        Me.Tzins.MaxLength = 8
        Me.Tzins.Name = "Tzins"
        Me.Tzins.Size = New System.Drawing.Size(61, 21)
        Me.Tzins.TabIndex = 18
        Me.Tzins.Tag = Nothing
        Me.Tzins.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioButton2.Location = New System.Drawing.Point(10, 71)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(48, 17)
        Me.RadioButton2.TabIndex = 19
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Rate"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioButton1.Location = New System.Drawing.Point(10, 44)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(59, 17)
        Me.RadioButton1.TabIndex = 17
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Tilgung"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label58)
        Me.GroupBox11.Controls.Add(Me.Label59)
        Me.GroupBox11.Controls.Add(Me.Zinsbindung)
        Me.GroupBox11.Controls.Add(Me.Label46)
        Me.GroupBox11.Controls.Add(Me.Label47)
        Me.GroupBox11.Controls.Add(Me.Label48)
        Me.GroupBox11.Controls.Add(Me.Darlehensbetrag)
        Me.GroupBox11.Controls.Add(Me.Disagio)
        Me.GroupBox11.Controls.Add(Me.zins)
        Me.GroupBox11.Controls.Add(Me.Label49)
        Me.GroupBox11.Controls.Add(Me.Label50)
        Me.GroupBox11.Controls.Add(Me.Label51)
        Me.GroupBox11.Controls.Add(Me.Label52)
        Me.GroupBox11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox11.Location = New System.Drawing.Point(9, 42)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(229, 131)
        Me.GroupBox11.TabIndex = 10
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Grunddaten"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label58.Location = New System.Drawing.Point(2, 103)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(45, 13)
        Me.Label58.TabIndex = 34
        Me.Label58.Text = "Laufzeit"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label59.Location = New System.Drawing.Point(130, 105)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(43, 13)
        Me.Label59.TabIndex = 33
        Me.Label59.Text = "Monate"
        '
        'Zinsbindung
        '
        Me.Zinsbindung.DataType = GetType(Double)
        Me.Zinsbindung.DisplayFormat.FormatType = CType(3, C1.Win.C1Input.FormatTypeEnum)
        Me.Zinsbindung.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.FormatType Or C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Zinsbindung.EditFormat.FormatType = CType(10, C1.Win.C1Input.FormatTypeEnum)
        Me.Zinsbindung.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.FormatType Or C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Zinsbindung.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Zinsbindung.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Zinsbindung.Location = New System.Drawing.Point(90, 100)
        Me.Zinsbindung.MaxLength = 3
        Me.Zinsbindung.Name = "Zinsbindung"
        Me.Zinsbindung.Size = New System.Drawing.Size(34, 21)
        Me.Zinsbindung.TabIndex = 13
        Me.Zinsbindung.Tag = Nothing
        Me.Zinsbindung.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Location = New System.Drawing.Point(158, 76)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(18, 13)
        Me.Label46.TabIndex = 19
        Me.Label46.Text = "%"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label47.Location = New System.Drawing.Point(152, 50)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(18, 13)
        Me.Label47.TabIndex = 18
        Me.Label47.Text = "%"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label48.Location = New System.Drawing.Point(198, 23)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(13, 13)
        Me.Label48.TabIndex = 17
        Me.Label48.Text = "€"
        '
        'Darlehensbetrag
        '
        Me.Darlehensbetrag.DataType = GetType(Double)
        Me.Darlehensbetrag.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.Darlehensbetrag.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.FormatType Or C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Darlehensbetrag.EmptyAsNull = True
        Me.Darlehensbetrag.ErrorInfo.ShowErrorMessage = False
        Me.Darlehensbetrag.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Darlehensbetrag.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Darlehensbetrag.Location = New System.Drawing.Point(90, 20)
        Me.Darlehensbetrag.MaxLength = 8
        Me.Darlehensbetrag.Name = "Darlehensbetrag"
        Me.Darlehensbetrag.ReadOnly = True
        Me.Darlehensbetrag.Size = New System.Drawing.Size(102, 21)
        Me.Darlehensbetrag.TabIndex = 2
        Me.Darlehensbetrag.TabStop = False
        Me.Darlehensbetrag.Tag = Nothing
        Me.Darlehensbetrag.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Disagio
        '
        Me.Disagio.DataType = GetType(Double)
        Me.Disagio.EmptyAsNull = True
        Me.Disagio.ErrorInfo.ShowErrorMessage = False
        Me.Disagio.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Disagio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Disagio.Location = New System.Drawing.Point(90, 46)
        Me.Disagio.MaxLength = 8
        Me.Disagio.Name = "Disagio"
        Me.Disagio.Size = New System.Drawing.Size(52, 21)
        Me.Disagio.TabIndex = 11
        Me.Disagio.Tag = Nothing
        Me.Disagio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'zins
        '
        Me.zins.DataType = GetType(Double)
        Me.zins.EmptyAsNull = True
        Me.zins.ErrorInfo.ShowErrorMessage = False
        Me.zins.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zins.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zins.Location = New System.Drawing.Point(90, 73)
        Me.zins.MaxLength = 8
        Me.zins.Name = "zins"
        Me.zins.Size = New System.Drawing.Size(64, 21)
        Me.zins.TabIndex = 12
        Me.zins.Tag = Nothing
        Me.zins.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(6, 158)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(0, 13)
        Me.Label49.TabIndex = 5
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label50.Location = New System.Drawing.Point(2, 76)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(26, 13)
        Me.Label50.TabIndex = 3
        Me.Label50.Text = "Zins"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label51.Location = New System.Drawing.Point(1, 50)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(41, 13)
        Me.Label51.TabIndex = 2
        Me.Label51.Text = "Disagio"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label52.Location = New System.Drawing.Point(1, 23)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(67, 13)
        Me.Label52.TabIndex = 1
        Me.Label52.Text = "Kreditbetrag"
        '
        'Co1
        '
        Me.Co1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Co1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Co1.FormattingEnabled = True
        Me.Co1.Items.AddRange(New Object() {"Annuitätendarlehen", "Tilgungsdarlehen", "Festdarlehen", "Ratenkredit"})
        Me.Co1.Location = New System.Drawing.Point(94, 15)
        Me.Co1.Name = "Co1"
        Me.Co1.Size = New System.Drawing.Size(130, 21)
        Me.Co1.TabIndex = 9
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label53.Location = New System.Drawing.Point(6, 18)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(69, 13)
        Me.Label53.TabIndex = 2
        Me.Label53.Text = "Darlehensart"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Notiz)
        Me.TabPage1.Controls.Add(Me.ErgBox2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(972, 587)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Notizen"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Notiz
        '
        Me.Notiz.Location = New System.Drawing.Point(8, 6)
        Me.Notiz.Multiline = True
        Me.Notiz.Name = "Notiz"
        Me.Notiz.Size = New System.Drawing.Size(723, 433)
        Me.Notiz.TabIndex = 104
        Me.Notiz.Tag = Nothing
        '
        'ErgBox2
        '
        Me.ErgBox2.Controls.Add(Me.fgD)
        Me.ErgBox2.Controls.Add(Me.fgSteuK)
        Me.ErgBox2.Controls.Add(Me.fgDisagio)
        Me.ErgBox2.Controls.Add(Me.fgAfa)
        Me.ErgBox2.Controls.Add(Me.fgK)
        Me.ErgBox2.Controls.Add(Me.fgEffnSt)
        Me.ErgBox2.Controls.Add(Me.fgnSt)
        Me.ErgBox2.Controls.Add(Me.fgSteu)
        Me.ErgBox2.Controls.Add(Me.fgG)
        Me.ErgBox2.Controls.Add(Me.Combo5)
        Me.ErgBox2.Controls.Add(Me.Label18)
        Me.ErgBox2.Controls.Add(Me.fgEffzins)
        Me.ErgBox2.Controls.Add(Me.fg)
        Me.ErgBox2.Location = New System.Drawing.Point(6, 356)
        Me.ErgBox2.Name = "ErgBox2"
        Me.ErgBox2.Size = New System.Drawing.Size(893, 226)
        Me.ErgBox2.TabIndex = 103
        Me.ErgBox2.TabStop = False
        '
        'fgD
        '
        Me.fgD.AllowEditing = False
        Me.fgD.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgD.ColumnInfo = "10,1,0,0,0,85,Columns:"
        Me.fgD.Location = New System.Drawing.Point(10000, 10000)
        Me.fgD.Name = "fgD"
        Me.fgD.Rows.DefaultSize = 17
        Me.fgD.Size = New System.Drawing.Size(50, 50)
        Me.fgD.StyleInfo = resources.GetString("fgD.StyleInfo")
        Me.fgD.TabIndex = 124
        '
        'fgSteuK
        '
        Me.fgSteuK.AllowEditing = False
        Me.fgSteuK.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgSteuK.ColumnInfo = "14,1,0,0,0,85,Columns:"
        Me.fgSteuK.Location = New System.Drawing.Point(10000, 10000)
        Me.fgSteuK.Name = "fgSteuK"
        Me.fgSteuK.Rows.DefaultSize = 17
        Me.fgSteuK.Size = New System.Drawing.Size(647, 180)
        Me.fgSteuK.StyleInfo = resources.GetString("fgSteuK.StyleInfo")
        Me.fgSteuK.TabIndex = 123
        '
        'fgDisagio
        '
        Me.fgDisagio.AllowEditing = False
        Me.fgDisagio.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgDisagio.ColumnInfo = "8,1,0,0,0,85,Columns:"
        Me.fgDisagio.Location = New System.Drawing.Point(10000, 10000)
        Me.fgDisagio.Name = "fgDisagio"
        Me.fgDisagio.Rows.DefaultSize = 17
        Me.fgDisagio.Size = New System.Drawing.Size(100, 100)
        Me.fgDisagio.StyleInfo = resources.GetString("fgDisagio.StyleInfo")
        Me.fgDisagio.TabIndex = 122
        '
        'fgAfa
        '
        Me.fgAfa.AllowEditing = False
        Me.fgAfa.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgAfa.ColumnInfo = "8,1,0,0,0,85,Columns:"
        Me.fgAfa.Location = New System.Drawing.Point(10000, 10000)
        Me.fgAfa.Name = "fgAfa"
        Me.fgAfa.Rows.Count = 101
        Me.fgAfa.Rows.DefaultSize = 17
        Me.fgAfa.Size = New System.Drawing.Size(100, 100)
        Me.fgAfa.StyleInfo = resources.GetString("fgAfa.StyleInfo")
        Me.fgAfa.TabIndex = 121
        '
        'fgK
        '
        Me.fgK.AllowEditing = False
        Me.fgK.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgK.ColumnInfo = "10,1,0,0,0,85,Columns:"
        Me.fgK.Location = New System.Drawing.Point(10000, 10000)
        Me.fgK.Name = "fgK"
        Me.fgK.Rows.DefaultSize = 17
        Me.fgK.Size = New System.Drawing.Size(50, 50)
        Me.fgK.StyleInfo = resources.GetString("fgK.StyleInfo")
        Me.fgK.TabIndex = 120
        '
        'fgEffnSt
        '
        Me.fgEffnSt.AllowEditing = False
        Me.fgEffnSt.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgEffnSt.ColumnInfo = "10,1,0,0,0,85,Columns:"
        Me.fgEffnSt.Location = New System.Drawing.Point(10000, 10000)
        Me.fgEffnSt.Name = "fgEffnSt"
        Me.fgEffnSt.Rows.DefaultSize = 17
        Me.fgEffnSt.Size = New System.Drawing.Size(56, 47)
        Me.fgEffnSt.StyleInfo = resources.GetString("fgEffnSt.StyleInfo")
        Me.fgEffnSt.TabIndex = 119
        '
        'fgnSt
        '
        Me.fgnSt.AllowEditing = False
        Me.fgnSt.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgnSt.ColumnInfo = "10,1,0,0,0,85,Columns:"
        Me.fgnSt.Location = New System.Drawing.Point(10000, 10000)
        Me.fgnSt.Name = "fgnSt"
        Me.fgnSt.Rows.DefaultSize = 17
        Me.fgnSt.Size = New System.Drawing.Size(779, 180)
        Me.fgnSt.StyleInfo = resources.GetString("fgnSt.StyleInfo")
        Me.fgnSt.TabIndex = 118
        '
        'fgSteu
        '
        Me.fgSteu.AllowEditing = False
        Me.fgSteu.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgSteu.ColumnInfo = "13,1,0,0,0,85,Columns:"
        Me.fgSteu.Location = New System.Drawing.Point(10000, 10000)
        Me.fgSteu.Name = "fgSteu"
        Me.fgSteu.Rows.DefaultSize = 17
        Me.fgSteu.Size = New System.Drawing.Size(647, 180)
        Me.fgSteu.StyleInfo = resources.GetString("fgSteu.StyleInfo")
        Me.fgSteu.TabIndex = 117
        '
        'fgG
        '
        Me.fgG.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgG.ColumnInfo = "10,1,0,0,0,85,Columns:"
        Me.fgG.Location = New System.Drawing.Point(10000, 10000)
        Me.fgG.Name = "fgG"
        Me.fgG.Rows.Count = 100
        Me.fgG.Rows.DefaultSize = 17
        Me.fgG.Rows.Fixed = 0
        Me.fgG.Size = New System.Drawing.Size(72, 47)
        Me.fgG.StyleInfo = resources.GetString("fgG.StyleInfo")
        Me.fgG.TabIndex = 116
        '
        'Combo5
        '
        Me.Combo5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo5.FormattingEnabled = True
        Me.Combo5.Items.AddRange(New Object() {"Leasing-Zahlungsreihe (vor Steuern)", "Leasing-Effektivzinssatzherleitung (vor Steuern)", "Leasing-Eingaben + Ergebnis", "Leasing-Steuerliche Auswirkungen (Steuerersparnis)", "Leasing-Zahlungsreihe (nach Steuern)", "Leasing-Effektivzinssatzherleitung (nach Steuern)", "Kredit-Zahlungsreihe (vor Steuern)", "Afa-Tabelle", "Zinsen  und Disagio-Verteilung"})
        Me.Combo5.Location = New System.Drawing.Point(156, 13)
        Me.Combo5.Name = "Combo5"
        Me.Combo5.Size = New System.Drawing.Size(277, 21)
        Me.Combo5.TabIndex = 13
        Me.Combo5.TabStop = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(6, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(85, 13)
        Me.Label18.TabIndex = 115
        Me.Label18.Text = "Ergebnisanzeige"
        '
        'fgEffzins
        '
        Me.fgEffzins.AllowEditing = False
        Me.fgEffzins.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgEffzins.ColumnInfo = "10,1,0,0,0,85,Columns:"
        Me.fgEffzins.Location = New System.Drawing.Point(10000, 10000)
        Me.fgEffzins.Name = "fgEffzins"
        Me.fgEffzins.Rows.DefaultSize = 17
        Me.fgEffzins.Size = New System.Drawing.Size(56, 47)
        Me.fgEffzins.StyleInfo = resources.GetString("fgEffzins.StyleInfo")
        Me.fgEffzins.TabIndex = 113
        '
        'fg
        '
        Me.fg.AllowEditing = False
        Me.fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg.ColumnInfo = "10,1,0,0,0,85,Columns:"
        Me.fg.Location = New System.Drawing.Point(6, 40)
        Me.fg.Name = "fg"
        Me.fg.Rows.DefaultSize = 17
        Me.fg.Size = New System.Drawing.Size(2000, 2000)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 101
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "ARW02DN.ico")
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = CType(resources.GetObject("ToolStrip1.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonNeu, Me.ToolStripButtonSpeichern, Me.Berechnen})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(992, 27)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 104
        Me.ToolStrip1.Text = "ToolStrip1"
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
        'Berechnen
        '
        Me.Berechnen.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Berechnen.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Berechnen.Image = CType(resources.GetObject("Berechnen.Image"), System.Drawing.Image)
        Me.Berechnen.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Berechnen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Berechnen.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.Berechnen.Name = "Berechnen"
        Me.Berechnen.Size = New System.Drawing.Size(82, 24)
        Me.Berechnen.Text = "Berechnen"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.BearbeitenToolStripMenuItem, Me.ToolStripMenuItem2, Me.OptionenToolStripMenuItem, Me.UpdateToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(992, 24)
        Me.MenuStrip1.TabIndex = 103
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NeuToolStripMenuItem, Me.ÖffnenToolStripMenuItem, Me.ToolStripSeparator1, Me.SpeichernUnterToolStripMenuItem, Me.SpeichernUnterToolStripMenuItem1, Me.ToolStripSeparator2, Me.BeendenToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(44, 20)
        Me.ToolStripMenuItem1.Text = "Datei"
        '
        'NeuToolStripMenuItem
        '
        Me.NeuToolStripMenuItem.Name = "NeuToolStripMenuItem"
        Me.NeuToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NeuToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.NeuToolStripMenuItem.Text = "Neu"
        '
        'ÖffnenToolStripMenuItem
        '
        Me.ÖffnenToolStripMenuItem.Name = "ÖffnenToolStripMenuItem"
        Me.ÖffnenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.ÖffnenToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.ÖffnenToolStripMenuItem.Text = "Öffnen"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(229, 6)
        '
        'SpeichernUnterToolStripMenuItem
        '
        Me.SpeichernUnterToolStripMenuItem.Name = "SpeichernUnterToolStripMenuItem"
        Me.SpeichernUnterToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SpeichernUnterToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.SpeichernUnterToolStripMenuItem.Text = "Speichern"
        '
        'SpeichernUnterToolStripMenuItem1
        '
        Me.SpeichernUnterToolStripMenuItem1.Name = "SpeichernUnterToolStripMenuItem1"
        Me.SpeichernUnterToolStripMenuItem1.ShortcutKeyDisplayString = "Strg+S+Shift"
        Me.SpeichernUnterToolStripMenuItem1.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SpeichernUnterToolStripMenuItem1.Size = New System.Drawing.Size(232, 22)
        Me.SpeichernUnterToolStripMenuItem1.Text = "Speichern unter"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(229, 6)
        '
        'BeendenToolStripMenuItem
        '
        Me.BeendenToolStripMenuItem.Name = "BeendenToolStripMenuItem"
        Me.BeendenToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.BeendenToolStripMenuItem.Text = "Beenden"
        '
        'BearbeitenToolStripMenuItem
        '
        Me.BearbeitenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RückgängigToolStripMenuItem, Me.ToolStripSeparator3, Me.AusschneidenToolStripMenuItem, Me.ToolStripMenuItem4, Me.EinfügenToolStripMenuItem})
        Me.BearbeitenToolStripMenuItem.Name = "BearbeitenToolStripMenuItem"
        Me.BearbeitenToolStripMenuItem.Size = New System.Drawing.Size(71, 20)
        Me.BearbeitenToolStripMenuItem.Text = "Bearbeiten"
        '
        'RückgängigToolStripMenuItem
        '
        Me.RückgängigToolStripMenuItem.Name = "RückgängigToolStripMenuItem"
        Me.RückgängigToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.RückgängigToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.RückgängigToolStripMenuItem.Text = "Rückgängig"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(189, 6)
        '
        'AusschneidenToolStripMenuItem
        '
        Me.AusschneidenToolStripMenuItem.Name = "AusschneidenToolStripMenuItem"
        Me.AusschneidenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.AusschneidenToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.AusschneidenToolStripMenuItem.Text = "Ausschneiden"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(192, 22)
        Me.ToolStripMenuItem4.Text = "Kopieren"
        '
        'EinfügenToolStripMenuItem
        '
        Me.EinfügenToolStripMenuItem.Name = "EinfügenToolStripMenuItem"
        Me.EinfügenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.EinfügenToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.EinfügenToolStripMenuItem.Text = "Einfügen"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HilfeToolStripMenuItem, Me.ImpressumToolStripMenuItem, Me.NutzungsbestimmungenToolStripMenuItem})
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(24, 20)
        Me.ToolStripMenuItem2.Text = "?"
        '
        'HilfeToolStripMenuItem
        '
        Me.HilfeToolStripMenuItem.Name = "HilfeToolStripMenuItem"
        Me.HilfeToolStripMenuItem.ShortcutKeyDisplayString = "F1"
        Me.HilfeToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.HilfeToolStripMenuItem.Text = "Hilfe"
        '
        'ImpressumToolStripMenuItem
        '
        Me.ImpressumToolStripMenuItem.Name = "ImpressumToolStripMenuItem"
        Me.ImpressumToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.ImpressumToolStripMenuItem.Text = "Impressum"
        '
        'NutzungsbestimmungenToolStripMenuItem
        '
        Me.NutzungsbestimmungenToolStripMenuItem.Name = "NutzungsbestimmungenToolStripMenuItem"
        Me.NutzungsbestimmungenToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.NutzungsbestimmungenToolStripMenuItem.Text = "Nutzungsbedingungen"
        '
        'OptionenToolStripMenuItem
        '
        Me.OptionenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VerwaltungToolStripMenuItem})
        Me.OptionenToolStripMenuItem.Name = "OptionenToolStripMenuItem"
        Me.OptionenToolStripMenuItem.Size = New System.Drawing.Size(63, 20)
        Me.OptionenToolStripMenuItem.Text = "Optionen"
        '
        'VerwaltungToolStripMenuItem
        '
        Me.VerwaltungToolStripMenuItem.Name = "VerwaltungToolStripMenuItem"
        Me.VerwaltungToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.VerwaltungToolStripMenuItem.Text = "Verwaltung"
        '
        'UpdateToolStripMenuItem
        '
        Me.UpdateToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UpdateToolStripMenuItem1})
        Me.UpdateToolStripMenuItem.Name = "UpdateToolStripMenuItem"
        Me.UpdateToolStripMenuItem.Size = New System.Drawing.Size(96, 20)
        Me.UpdateToolStripMenuItem.Text = "Update-Prüfung"
        '
        'UpdateToolStripMenuItem1
        '
        Me.UpdateToolStripMenuItem1.Name = "UpdateToolStripMenuItem1"
        Me.UpdateToolStripMenuItem1.Size = New System.Drawing.Size(622, 22)
        Me.UpdateToolStripMenuItem1.Text = "Dieses Programm wird regelmäßig überarbeit. Prüfen Sie hier durch anklicken, ob S" & _
            "ie die aktuelle Version nutzen."
        '
        'sst
        '
        Me.sst.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TTs, Me.ToolStripStatusLabel1})
        Me.sst.Location = New System.Drawing.Point(0, 671)
        Me.sst.Name = "sst"
        Me.sst.Size = New System.Drawing.Size(992, 22)
        Me.sst.TabIndex = 105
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
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(827, 25)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(32, 25)
        Me.Button2.TabIndex = 107
        Me.Button2.Text = "fgÜ"
        Me.ToolTip1.SetToolTip(Me.Button2, "Kreditzahlungsreihe detailliert")
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(261, -4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(52, 25)
        Me.Button4.TabIndex = 109
        Me.Button4.Text = "fgRAP"
        Me.ToolTip1.SetToolTip(Me.Button4, "Zins-und Disagioabgrenzug Kreditzahlungsreihe")
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(312, -4)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(48, 25)
        Me.Button5.TabIndex = 110
        Me.Button5.Text = "fgAfA"
        Me.ToolTip1.SetToolTip(Me.Button5, "Afa-Tableau")
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(220, -4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(42, 25)
        Me.Button3.TabIndex = 112
        Me.Button3.Text = "fgBW"
        Me.ToolTip1.SetToolTip(Me.Button3, "Barwert Kreditzeahlungsreihe")
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(401, 1)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(52, 20)
        Me.Button7.TabIndex = 113
        Me.Button7.Text = "fgKBW"
        Me.ToolTip1.SetToolTip(Me.Button7, "Barwerttableau der Kosten")
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(453, 1)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(52, 20)
        Me.Button8.TabIndex = 114
        Me.Button8.Text = "fgKJahr"
        Me.ToolTip1.SetToolTip(Me.Button8, "Barwerttableau der Kosten")
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(504, 2)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(52, 20)
        Me.Button9.TabIndex = 115
        Me.Button9.Text = "fgGuV"
        Me.ToolTip1.SetToolTip(Me.Button9, "Barwerttableau der Kosten")
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(200, 27)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(48, 21)
        Me.Button10.TabIndex = 116
        Me.Button10.Text = "fgLBW"
        Me.ToolTip1.SetToolTip(Me.Button10, "Barwert Kreditzeahlungsreihe")
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(149, 27)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(52, 21)
        Me.Button11.TabIndex = 117
        Me.Button11.Text = "fgLJahr"
        Me.ToolTip1.SetToolTip(Me.Button11, "Barwert Kreditzeahlungsreihe")
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(247, 27)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(63, 21)
        Me.Button12.TabIndex = 118
        Me.Button12.Text = "fgMietBW"
        Me.ToolTip1.SetToolTip(Me.Button12, "Barwert Kreditzeahlungsreihe")
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(310, 27)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(75, 21)
        Me.Button13.TabIndex = 119
        Me.Button13.Text = "fgMietJahr"
        Me.ToolTip1.SetToolTip(Me.Button13, "Barwert Kreditzeahlungsreihe")
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(388, 27)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(52, 21)
        Me.Button14.TabIndex = 120
        Me.Button14.Text = "fgLAfA"
        Me.ToolTip1.SetToolTip(Me.Button14, "Afa-Tableau")
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(677, 0)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(41, 25)
        Me.Button15.TabIndex = 121
        Me.Button15.Text = "fgÜL"
        Me.ToolTip1.SetToolTip(Me.Button15, "Kreditzahlungsreihe detailliert")
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(719, 1)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(43, 24)
        Me.Button16.TabIndex = 122
        Me.Button16.Text = "fgDL"
        Me.ToolTip1.SetToolTip(Me.Button16, "Kreditzahlungsreihe Jahresweise")
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(764, 1)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(48, 24)
        Me.Button17.TabIndex = 123
        Me.Button17.Text = "fgBWL"
        Me.ToolTip1.SetToolTip(Me.Button17, "Barwert Kreditzeahlungsreihe")
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(861, 0)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(67, 24)
        Me.Button19.TabIndex = 125
        Me.Button19.Text = "fgKLJahr"
        Me.ToolTip1.SetToolTip(Me.Button19, "Barwerttableau der Kosten")
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(929, 1)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(62, 24)
        Me.Button20.TabIndex = 126
        Me.Button20.Text = "fgKBWL"
        Me.ToolTip1.SetToolTip(Me.Button20, "Barwerttableau der Kosten")
        Me.Button20.UseVisualStyleBackColor = True
        '
    End Sub
End Class
