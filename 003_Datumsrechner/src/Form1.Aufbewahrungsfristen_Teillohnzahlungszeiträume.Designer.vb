Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.StDat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StDat.Location = New System.Drawing.Point(101, 13)
        Me.StDat.Name = "StDat"
        Me.StDat.Size = New System.Drawing.Size(102, 21)
        Me.StDat.TabIndex = 1
        Me.StDat.Tag = Nothing
        Me.GroupBox10.Controls.Add(Me.combo12)
        Me.GroupBox10.Controls.Add(Me.Label31)
        Me.GroupBox10.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(492, 59)
        Me.GroupBox10.TabIndex = 97
        Me.GroupBox10.TabStop = False
        '
        'combo12
        '
        Me.combo12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.combo12.FormattingEnabled = True
        Me.combo12.Items.AddRange(New Object() {"Datums-Addition/-Subtraktion", "Anzahl Tage berechnen", "Anzahl Arbeitstage (unterjährig)", "Rechnungsabgrenzungsposten / Aufwandsverteilung"})
        Me.combo12.Location = New System.Drawing.Point(101, 13)
        Me.combo12.Name = "combo12"
        Me.combo12.Size = New System.Drawing.Size(328, 21)
        Me.combo12.TabIndex = 32
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(6, 16)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(59, 13)
        Me.Label31.TabIndex = 31
        Me.Label31.Text = "Berechnen"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.label59)
        Me.GroupBox7.Controls.Add(Me.JahreW)
        Me.GroupBox7.Controls.Add(Me.Label30)
        Me.GroupBox7.Controls.Add(Me.MonateW)
        Me.GroupBox7.Controls.Add(Me.Label28)
        Me.GroupBox7.Controls.Add(Me.WochenW)
        Me.GroupBox7.Controls.Add(Me.Button1)
        Me.GroupBox7.Controls.Add(Me.Label21)
        Me.GroupBox7.Controls.Add(Me.Ergebnisdatum)
        Me.GroupBox7.Controls.Add(Me.Label19)
        Me.GroupBox7.Controls.Add(Me.Label18)
        Me.GroupBox7.Controls.Add(Me.TagW)
        Me.GroupBox7.Controls.Add(Me.combo10)
        Me.GroupBox7.Controls.Add(Me.Label17)
        Me.GroupBox7.Controls.Add(Me.Startdatum)
        Me.GroupBox7.Location = New System.Drawing.Point(12000, 71)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(492, 219)
        Me.GroupBox7.TabIndex = 0
        Me.GroupBox7.TabStop = False
        '
        'label59
        '
        Me.label59.AutoSize = True
        Me.label59.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label59.ForeColor = System.Drawing.SystemColors.ControlText
        Me.label59.Location = New System.Drawing.Point(6, 151)
        Me.label59.Name = "label59"
        Me.label59.Size = New System.Drawing.Size(34, 13)
        Me.label59.TabIndex = 37
        Me.label59.Text = "Jahre"
        '
        'JahreW
        '
        Me.JahreW.DataType = GetType(Double)
        Me.JahreW.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.GeneralNumber
        Me.JahreW.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.JahreW.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.[Integer]
        Me.JahreW.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.JahreW.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JahreW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.JahreW.Location = New System.Drawing.Point(101, 148)
        Me.JahreW.MaxLength = 100
        Me.JahreW.Name = "JahreW"
        Me.JahreW.NumericInputKeys = CType((((C1.Win.C1Input.NumericInputKeyFlags.F9 Or C1.Win.C1Input.NumericInputKeyFlags.Minus) _
            Or C1.Win.C1Input.NumericInputKeyFlags.Plus) _
            Or C1.Win.C1Input.NumericInputKeyFlags.X), C1.Win.C1Input.NumericInputKeyFlags)
        Me.JahreW.Size = New System.Drawing.Size(102, 21)
        Me.JahreW.TabIndex = 6
        Me.JahreW.Tag = Nothing
        Me.JahreW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(6, 124)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(43, 13)
        Me.Label30.TabIndex = 35
        Me.Label30.Text = "Monate"
        '
        'MonateW
        '
        Me.MonateW.DataType = GetType(Double)
        Me.MonateW.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.GeneralNumber
        Me.MonateW.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.MonateW.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.[Integer]
        Me.MonateW.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.MonateW.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MonateW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MonateW.Location = New System.Drawing.Point(101, 121)
        Me.MonateW.MaxLength = 100
        Me.MonateW.Name = "MonateW"
        Me.MonateW.NumericInputKeys = CType((((C1.Win.C1Input.NumericInputKeyFlags.F9 Or C1.Win.C1Input.NumericInputKeyFlags.Minus) _
            Or C1.Win.C1Input.NumericInputKeyFlags.Plus) _
            Or C1.Win.C1Input.NumericInputKeyFlags.X), C1.Win.C1Input.NumericInputKeyFlags)
        Me.MonateW.Size = New System.Drawing.Size(102, 21)
        Me.MonateW.TabIndex = 5
        Me.MonateW.Tag = Nothing
        Me.MonateW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(6, 97)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(46, 13)
        Me.Label28.TabIndex = 33
        Me.Label28.Text = "Wochen"
        '
        'WochenW
        '
        Me.WochenW.DataType = GetType(Double)
        Me.WochenW.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.GeneralNumber
        Me.WochenW.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.WochenW.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.[Integer]
        Me.WochenW.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.WochenW.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WochenW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.WochenW.Location = New System.Drawing.Point(101, 94)
        Me.WochenW.MaxLength = 100
        Me.WochenW.Name = "WochenW"
        Me.WochenW.NumericInputKeys = CType((((C1.Win.C1Input.NumericInputKeyFlags.F9 Or C1.Win.C1Input.NumericInputKeyFlags.Minus) _
            Or C1.Win.C1Input.NumericInputKeyFlags.Plus) _
            Or C1.Win.C1Input.NumericInputKeyFlags.X), C1.Win.C1Input.NumericInputKeyFlags)
        Me.WochenW.Size = New System.Drawing.Size(102, 21)
        Me.WochenW.TabIndex = 4
        Me.WochenW.Tag = Nothing
        Me.WochenW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(310, 158)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(119, 38)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Berechnen"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(6, 178)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(78, 13)
        Me.Label21.TabIndex = 30
        Me.Label21.Text = "Ergebnisdatum"
        '
        'Ergebnisdatum
        '
        Me.Ergebnisdatum.Calendar.ShowWeekNumbers = True
        Me.Ergebnisdatum.Calendar.UIStrings.Content = New String() {"&Clear:&Löschen", "&Today:&Heute"}
        Me.Ergebnisdatum.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.Ergebnisdatum.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Ergebnisdatum.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.Ergebnisdatum.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Ergebnisdatum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ergebnisdatum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Ergebnisdatum.Location = New System.Drawing.Point(101, 175)
        Me.Ergebnisdatum.Name = "Ergebnisdatum"
        Me.Ergebnisdatum.Size = New System.Drawing.Size(102, 21)
        Me.Ergebnisdatum.TabIndex = 8
        Me.Ergebnisdatum.TabStop = False
        Me.Ergebnisdatum.Tag = Nothing
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(6, 43)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(51, 13)
        Me.Label19.TabIndex = 27
        Me.Label19.Text = "Operator"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(6, 70)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(31, 13)
        Me.Label18.TabIndex = 26
        Me.Label18.Text = "Tage"
        '
        'TagW
        '
        Me.TagW.DataType = GetType(Double)
        Me.TagW.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.GeneralNumber
        Me.TagW.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.TagW.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.[Integer]
        Me.TagW.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.TagW.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TagW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TagW.Location = New System.Drawing.Point(101, 67)
        Me.TagW.MaxLength = 100
        Me.TagW.Name = "TagW"
        Me.TagW.NumericInputKeys = CType((((C1.Win.C1Input.NumericInputKeyFlags.F9 Or C1.Win.C1Input.NumericInputKeyFlags.Minus) _
            Or C1.Win.C1Input.NumericInputKeyFlags.Plus) _
            Or C1.Win.C1Input.NumericInputKeyFlags.X), C1.Win.C1Input.NumericInputKeyFlags)
        Me.TagW.Size = New System.Drawing.Size(102, 21)
        Me.TagW.TabIndex = 3
        Me.TagW.Tag = Nothing
        Me.TagW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'combo10
        '
        Me.combo10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.combo10.FormattingEnabled = True
        Me.combo10.Items.AddRange(New Object() {" +  (Plus)", " ./. (Minus)"})
        Me.combo10.Location = New System.Drawing.Point(101, 40)
        Me.combo10.Name = "combo10"
        Me.combo10.Size = New System.Drawing.Size(102, 21)
        Me.combo10.TabIndex = 2
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(6, 16)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(61, 13)
        Me.Label17.TabIndex = 22
        Me.Label17.Text = "Startdatum"
        '
        'Startdatum
        '
        Me.Startdatum.Calendar.ShowWeekNumbers = True
        Me.Startdatum.Calendar.UIStrings.Content = New String() {"&Clear:&Löschen", "&Today:&Heute"}
        Me.Startdatum.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.Startdatum.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Startdatum.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.Startdatum.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Startdatum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Startdatum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Startdatum.Location = New System.Drawing.Point(101, 13)
        Me.Startdatum.Name = "Startdatum"
        Me.Startdatum.Size = New System.Drawing.Size(102, 21)
        Me.Startdatum.TabIndex = 1
        Me.Startdatum.Tag = Nothing
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.GroupBox3)
        Me.TabPage7.Location = New System.Drawing.Point(4, 23)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(1008, 633)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Aufbewahrungsfristen"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.GroupBox5)
        Me.GroupBox3.Controls.Add(Me.fg)
        Me.GroupBox3.Location = New System.Drawing.Point(9, 9)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(991, 601)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.JahrV)
        Me.GroupBox5.Controls.Add(Me.Label25)
        Me.GroupBox5.Controls.Add(Me.Label26)
        Me.GroupBox5.Controls.Add(Me.rb2)
        Me.GroupBox5.Controls.Add(Me.rb1)
        Me.GroupBox5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox5.Location = New System.Drawing.Point(6, 19)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(470, 77)
        Me.GroupBox5.TabIndex = 99
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Berechnen"
        '
        'JahrV
        '
        Me.JahrV.DataType = GetType(Double)
        Me.JahrV.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.GeneralNumber
        Me.JahrV.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.JahrV.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.[Integer]
        Me.JahrV.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.JahrV.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JahrV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.JahrV.Location = New System.Drawing.Point(311, 17)
        Me.JahrV.MaxLength = 4
        Me.JahrV.Name = "JahrV"
        Me.JahrV.Size = New System.Drawing.Size(67, 21)
        Me.JahrV.TabIndex = 78
        Me.JahrV.Tag = Nothing
        Me.JahrV.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(154, 43)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(133, 13)
        Me.Label25.TabIndex = 77
        Me.Label25.Text = "Jahr in dem vernichtet wird"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(154, 20)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(122, 13)
        Me.Label26.TabIndex = 76
        Me.Label26.Text = "Jahr des letzten Eintrags"
        '
        'rb2
        '
        Me.rb2.AutoSize = True
        Me.rb2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rb2.Location = New System.Drawing.Point(13, 41)
        Me.rb2.Name = "rb2"
        Me.rb2.Size = New System.Drawing.Size(76, 17)
        Me.rb2.TabIndex = 1
        Me.rb2.TabStop = True
        Me.rb2.Text = "Vernichten"
        Me.rb2.UseVisualStyleBackColor = True
        '
        'rb1
        '
        Me.rb1.AutoSize = True
        Me.rb1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rb1.Location = New System.Drawing.Point(13, 18)
        Me.rb1.Name = "rb1"
        Me.rb1.Size = New System.Drawing.Size(88, 17)
        Me.rb1.TabIndex = 0
        Me.rb1.TabStop = True
        Me.rb1.Text = "Aufbewahren"
        Me.rb1.UseVisualStyleBackColor = True
        '
        'fg
        '
        Me.fg.AllowEditing = False
        Me.fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg.ColumnInfo = "10,0,0,0,0,85,Columns:0{Style:""Font:Tahoma, 8pt;"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.fg.Location = New System.Drawing.Point(6, 102)
        Me.fg.Name = "fg"
        Me.fg.Rows.DefaultSize = 17
        Me.fg.Size = New System.Drawing.Size(985, 490)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 98
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox7c)
        Me.TabPage3.Location = New System.Drawing.Point(4, 23)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1008, 633)
        Me.TabPage3.TabIndex = 7
        Me.TabPage3.Text = "Teillohnzahlungszeiträume"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox7c
        '
        Me.GroupBox7c.Controls.Add(Me.GroupBox13)
        Me.GroupBox7c.Controls.Add(Me.TTx)
        Me.GroupBox7c.Controls.Add(Me.Label83)
        Me.GroupBox7c.Controls.Add(Me.combo14)
        Me.GroupBox7c.Controls.Add(Me.GroupBox12)
        Me.GroupBox7c.Controls.Add(Me.GroupBox11)
        Me.GroupBox7c.Controls.Add(Me.Label82)
        Me.GroupBox7c.Controls.Add(Me.Betrag)
        Me.GroupBox7c.Controls.Add(Me.Label66)
        Me.GroupBox7c.Controls.Add(Me.combo15)
        Me.GroupBox7c.Controls.Add(Me.Button7)
        Me.GroupBox7c.Location = New System.Drawing.Point(6, 3)
        Me.GroupBox7c.Name = "GroupBox7c"
        Me.GroupBox7c.Size = New System.Drawing.Size(716, 557)
        Me.GroupBox7c.TabIndex = 101
        Me.GroupBox7c.TabStop = False
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Label71)
        Me.GroupBox13.Controls.Add(Me.Label72)
        Me.GroupBox13.Controls.Add(Me.Label73)
        Me.GroupBox13.Controls.Add(Me.Label74)
        Me.GroupBox13.Controls.Add(Me.Label75)
        Me.GroupBox13.Controls.Add(Me.Label76)
        Me.GroupBox13.Controls.Add(Me.Label77)
        Me.GroupBox13.Controls.Add(Me.Label78)
        Me.GroupBox13.Controls.Add(Me.T7c)
        Me.GroupBox13.Controls.Add(Me.T6c)
        Me.GroupBox13.Controls.Add(Me.T5c)
        Me.GroupBox13.Controls.Add(Me.T4c)
        Me.GroupBox13.Controls.Add(Me.T3c)
        Me.GroupBox13.Controls.Add(Me.T2c)
        Me.GroupBox13.Controls.Add(Me.T1c)
        Me.GroupBox13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox13.Location = New System.Drawing.Point(9, 188)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(483, 72)
        Me.GroupBox13.TabIndex = 5
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Arbeitszeitprofil"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label71.Location = New System.Drawing.Point(306, 17)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(19, 13)
        Me.Label71.TabIndex = 81
        Me.Label71.Text = "So"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label72.Location = New System.Drawing.Point(276, 17)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(19, 13)
        Me.Label72.TabIndex = 80
        Me.Label72.Text = "Sa"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label73.Location = New System.Drawing.Point(246, 17)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(17, 13)
        Me.Label73.TabIndex = 79
        Me.Label73.Text = "Fr"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label74.Location = New System.Drawing.Point(216, 17)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(20, 13)
        Me.Label74.TabIndex = 78
        Me.Label74.Text = "Do"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label75.Location = New System.Drawing.Point(186, 17)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(17, 13)
        Me.Label75.TabIndex = 77
        Me.Label75.Text = "Mi"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label76.Location = New System.Drawing.Point(156, 17)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(16, 13)
        Me.Label76.TabIndex = 76
        Me.Label76.Text = "Di"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label77.Location = New System.Drawing.Point(127, 17)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(21, 13)
        Me.Label77.TabIndex = 75
        Me.Label77.Text = "Mo"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label78.Location = New System.Drawing.Point(9, 36)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(80, 13)
        Me.Label78.TabIndex = 74
        Me.Label78.Text = "Arbeitsstunden"
        '
        'T7c
        '
        Me.T7c.DataType = GetType(Double)
        Me.T7c.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.GeneralNumber
        Me.T7c.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.T7c.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.[Integer]
        Me.T7c.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.T7c.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T7c.ForeColor = System.Drawing.SystemColors.ControlText
        Me.T7c.Location = New System.Drawing.Point(306, 33)
        Me.T7c.MaxLength = 2
        Me.T7c.Name = "T7c"
        Me.T7c.NumericInputKeys = CType((((C1.Win.C1Input.NumericInputKeyFlags.F9 Or C1.Win.C1Input.NumericInputKeyFlags.Minus) _
            Or C1.Win.C1Input.NumericInputKeyFlags.Plus) _
            Or C1.Win.C1Input.NumericInputKeyFlags.X), C1.Win.C1Input.NumericInputKeyFlags)
        Me.T7c.Size = New System.Drawing.Size(24, 21)
        Me.T7c.TabIndex = 12
        Me.T7c.Tag = Nothing
        Me.T7c.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T6c
        '
        Me.T6c.DataType = GetType(Double)
        Me.T6c.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.GeneralNumber
        Me.T6c.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.T6c.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.[Integer]
        Me.T6c.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.T6c.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T6c.ForeColor = System.Drawing.SystemColors.ControlText
        Me.T6c.Location = New System.Drawing.Point(276, 33)
        Me.T6c.MaxLength = 2
        Me.T6c.Name = "T6c"
        Me.T6c.NumericInputKeys = CType((((C1.Win.C1Input.NumericInputKeyFlags.F9 Or C1.Win.C1Input.NumericInputKeyFlags.Minus) _
            Or C1.Win.C1Input.NumericInputKeyFlags.Plus) _
            Or C1.Win.C1Input.NumericInputKeyFlags.X), C1.Win.C1Input.NumericInputKeyFlags)
        Me.T6c.Size = New System.Drawing.Size(24, 21)
        Me.T6c.TabIndex = 11
        Me.T6c.Tag = Nothing
        Me.T6c.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T5c
        '
        Me.T5c.DataType = GetType(Double)
        Me.T5c.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.GeneralNumber
        Me.T5c.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.T5c.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.[Integer]
        Me.T5c.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.T5c.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T5c.ForeColor = System.Drawing.SystemColors.ControlText
        Me.T5c.Location = New System.Drawing.Point(246, 33)
        Me.T5c.MaxLength = 2
        Me.T5c.Name = "T5c"
        Me.T5c.NumericInputKeys = CType((((C1.Win.C1Input.NumericInputKeyFlags.F9 Or C1.Win.C1Input.NumericInputKeyFlags.Minus) _
            Or C1.Win.C1Input.NumericInputKeyFlags.Plus) _
            Or C1.Win.C1Input.NumericInputKeyFlags.X), C1.Win.C1Input.NumericInputKeyFlags)
        Me.T5c.Size = New System.Drawing.Size(24, 21)
        Me.T5c.TabIndex = 10
        Me.T5c.Tag = Nothing
        Me.T5c.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T4c
        '
        Me.T4c.DataType = GetType(Double)
        Me.T4c.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.GeneralNumber
        Me.T4c.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.T4c.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.[Integer]
        Me.T4c.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.T4c.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T4c.ForeColor = System.Drawing.SystemColors.ControlText
        Me.T4c.Location = New System.Drawing.Point(216, 33)
        Me.T4c.MaxLength = 2
        Me.T4c.Name = "T4c"
        Me.T4c.NumericInputKeys = CType((((C1.Win.C1Input.NumericInputKeyFlags.F9 Or C1.Win.C1Input.NumericInputKeyFlags.Minus) _
            Or C1.Win.C1Input.NumericInputKeyFlags.Plus) _
            Or C1.Win.C1Input.NumericInputKeyFlags.X), C1.Win.C1Input.NumericInputKeyFlags)
        Me.T4c.Size = New System.Drawing.Size(24, 21)
        Me.T4c.TabIndex = 9
        Me.T4c.Tag = Nothing
        Me.T4c.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T3c
        '
        Me.T3c.DataType = GetType(Double)
        Me.T3c.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.GeneralNumber
        Me.T3c.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.T3c.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.[Integer]
        Me.T3c.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.T3c.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T3c.ForeColor = System.Drawing.SystemColors.ControlText
        Me.T3c.Location = New System.Drawing.Point(186, 33)
        Me.T3c.MaxLength = 2
        Me.T3c.Name = "T3c"
        Me.T3c.NumericInputKeys = CType((((C1.Win.C1Input.NumericInputKeyFlags.F9 Or C1.Win.C1Input.NumericInputKeyFlags.Minus) _
            Or C1.Win.C1Input.NumericInputKeyFlags.Plus) _
            Or C1.Win.C1Input.NumericInputKeyFlags.X), C1.Win.C1Input.NumericInputKeyFlags)
        Me.T3c.Size = New System.Drawing.Size(24, 21)
        Me.T3c.TabIndex = 8
        Me.T3c.Tag = Nothing
        Me.T3c.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T2c
        '
        Me.T2c.DataType = GetType(Double)
        Me.T2c.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.GeneralNumber
        Me.T2c.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.T2c.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.[Integer]
        Me.T2c.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.T2c.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T2c.ForeColor = System.Drawing.SystemColors.ControlText
        Me.T2c.Location = New System.Drawing.Point(156, 33)
        Me.T2c.MaxLength = 2
        Me.T2c.Name = "T2c"
        Me.T2c.NumericInputKeys = CType((((C1.Win.C1Input.NumericInputKeyFlags.F9 Or C1.Win.C1Input.NumericInputKeyFlags.Minus) _
            Or C1.Win.C1Input.NumericInputKeyFlags.Plus) _
            Or C1.Win.C1Input.NumericInputKeyFlags.X), C1.Win.C1Input.NumericInputKeyFlags)
        Me.T2c.Size = New System.Drawing.Size(24, 21)
        Me.T2c.TabIndex = 7
        Me.T2c.Tag = Nothing
        Me.T2c.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T1c
        '
        Me.T1c.DataType = GetType(Double)
        Me.T1c.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.GeneralNumber
        Me.T1c.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.T1c.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.[Integer]
        Me.T1c.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.T1c.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T1c.ForeColor = System.Drawing.SystemColors.ControlText
        Me.T1c.Location = New System.Drawing.Point(126, 33)
        Me.T1c.MaxLength = 2
        Me.T1c.Name = "T1c"
        Me.T1c.NumericInputKeys = CType((((C1.Win.C1Input.NumericInputKeyFlags.F9 Or C1.Win.C1Input.NumericInputKeyFlags.Minus) _
            Or C1.Win.C1Input.NumericInputKeyFlags.Plus) _
            Or C1.Win.C1Input.NumericInputKeyFlags.X), C1.Win.C1Input.NumericInputKeyFlags)
        Me.T1c.Size = New System.Drawing.Size(24, 21)
        Me.T1c.TabIndex = 6
        Me.T1c.Tag = Nothing
        Me.T1c.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TTx
        '
        Me.TTx.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TTx.Location = New System.Drawing.Point(9, 408)
        Me.TTx.Name = "TTx"
        Me.TTx.Size = New System.Drawing.Size(629, 102)
        Me.TTx.TabIndex = 93
        Me.TTx.TabStop = False
        Me.TTx.Text = ""
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label83.Location = New System.Drawing.Point(18, 164)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(111, 13)
        Me.Label83.TabIndex = 92
        Me.Label83.Text = "Berechnungsmethode"
        '
        'combo14
        '
        Me.combo14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.combo14.FormattingEnabled = True
        Me.combo14.Items.AddRange(New Object() {"konkrete Arbeitstage/Arbeitsstunden", "1/30 : abstrakte Kalendertage", "konkrete Kalendertage"})
        Me.combo14.Location = New System.Drawing.Point(135, 161)
        Me.combo14.Name = "combo14"
        Me.combo14.Size = New System.Drawing.Size(204, 21)
        Me.combo14.TabIndex = 4
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.fgSTilg)
        Me.GroupBox12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox12.Location = New System.Drawing.Point(9, 268)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(483, 134)
        Me.GroupBox12.TabIndex = 6
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Fehlzeiten im Teillohnzahlungszeitraum (z.B. Krankheit)"
        '
        'fgSTilg
        '
        Me.fgSTilg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgSTilg.ColumnInfo = resources.GetString("fgSTilg.ColumnInfo")
        Me.fgSTilg.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgSTilg.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgSTilg.Location = New System.Drawing.Point(6, 21)
        Me.fgSTilg.Name = "fgSTilg"
        Me.fgSTilg.Rows.DefaultSize = 18
        Me.fgSTilg.Size = New System.Drawing.Size(185, 95)
        Me.fgSTilg.StyleInfo = resources.GetString("fgSTilg.StyleInfo")
        Me.fgSTilg.TabIndex = 13
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label69)
        Me.GroupBox11.Controls.Add(Me.Label70)
        Me.GroupBox11.Controls.Add(Me.Label80)
        Me.GroupBox11.Controls.Add(Me.EDatc)
        Me.GroupBox11.Controls.Add(Me.Label81)
        Me.GroupBox11.Controls.Add(Me.StDatc)
        Me.GroupBox11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox11.Location = New System.Drawing.Point(9, 46)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(483, 82)
        Me.GroupBox11.TabIndex = 2
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Teillohnzahlungszeitraum"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label69.Location = New System.Drawing.Point(240, 49)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(76, 13)
        Me.Label69.TabIndex = 74
        Me.Label69.Text = "(einschließlich)"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label70.Location = New System.Drawing.Point(240, 22)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(76, 13)
        Me.Label70.TabIndex = 73
        Me.Label70.Text = "(einschließlich)"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label80.Location = New System.Drawing.Point(9, 49)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(20, 13)
        Me.Label80.TabIndex = 72
        Me.Label80.Text = "Bis"
        '
        'EDatc
        '
        Me.EDatc.Calendar.ShowWeekNumbers = True
        Me.EDatc.Calendar.UIStrings.Content = New String() {"&Clear:&Löschen", "&Today:&Heute"}
        Me.EDatc.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.EDatc.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.EDatc.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.EDatc.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.EDatc.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EDatc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EDatc.Location = New System.Drawing.Point(126, 44)
        Me.EDatc.Name = "EDatc"
        Me.EDatc.Size = New System.Drawing.Size(102, 21)
        Me.EDatc.TabIndex = 3
        Me.EDatc.Tag = Nothing
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label81.Location = New System.Drawing.Point(9, 22)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(25, 13)
        Me.Label81.TabIndex = 71
        Me.Label81.Text = "Von"
        '
        'StDatc
        '
        Me.StDatc.Calendar.ShowWeekNumbers = True
        Me.StDatc.Calendar.UIStrings.Content = New String() {"&Clear:&Löschen", "&Today:&Heute"}
        Me.StDatc.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.StDatc.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.StDatc.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.StDatc.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.StDatc.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StDatc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StDatc.Location = New System.Drawing.Point(126, 19)
        Me.StDatc.Name = "StDatc"
    End Sub

End Class
