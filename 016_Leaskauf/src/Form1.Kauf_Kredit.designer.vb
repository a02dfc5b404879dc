Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        '
        'Sparkaution
        '
        Me.Sparkaution.Name = "Sparkaution"
        Me.Sparkaution.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.Sparkaution.Size = New System.Drawing.Size(94, 21)
        Me.Sparkaution.TabIndex = 43
        Me.Sparkaution.Tag = Nothing
        Me.Sparkaution.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(225, 182)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(13, 13)
        Me.Label20.TabIndex = 124
        Me.Label20.Text = "€"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label70.Location = New System.Drawing.Point(5, 181)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(101, 13)
        Me.Label70.TabIndex = 123
        Me.Label70.Text = "angesparte Kaution"
        '
        'Kautionsdate
        '
        Me.Kautionsdate.DisplayFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.Kautionsdate.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Kautionsdate.EditFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.Kautionsdate.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Kautionsdate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Kautionsdate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Kautionsdate.Location = New System.Drawing.Point(251, 150)
        Me.Kautionsdate.Name = "Kautionsdate"
        Me.Kautionsdate.Size = New System.Drawing.Size(102, 21)
        Me.Kautionsdate.TabIndex = 42
        Me.Kautionsdate.Tag = Nothing
        '
        'Einmalkaution
        '
        Me.Einmalkaution.DataType = GetType(Double)
        Me.Einmalkaution.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.Einmalkaution.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Einmalkaution.EmptyAsNull = True
        Me.Einmalkaution.ErrorInfo.ShowErrorMessage = False
        Me.Einmalkaution.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Einmalkaution.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Einmalkaution.Location = New System.Drawing.Point(127, 151)
        Me.Einmalkaution.MaxLength = 8
        Me.Einmalkaution.Name = "Einmalkaution"
        Me.Einmalkaution.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.Einmalkaution.Size = New System.Drawing.Size(94, 21)
        Me.Einmalkaution.TabIndex = 41
        Me.Einmalkaution.Tag = Nothing
        Me.Einmalkaution.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(224, 154)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(20, 13)
        Me.Label17.TabIndex = 121
        Me.Label17.Text = "€ /"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label69.Location = New System.Drawing.Point(5, 154)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(107, 13)
        Me.Label69.TabIndex = 120
        Me.Label69.Text = "Einmalkaution/Datum"
        '
        'Check2
        '
        Me.Check2.AutoSize = True
        Me.Check2.Location = New System.Drawing.Point(10000, 10000)
        Me.Check2.Name = "Check2"
        Me.Check2.Size = New System.Drawing.Size(185, 20)
        Me.Check2.TabIndex = 13
        Me.Check2.TabStop = False
        Me.Check2.Text = "Steuern berücksichtigen"
        Me.Check2.UseVisualStyleBackColor = True
        '
        'Sz_Datum
        '
        Me.Sz_Datum.DisplayFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.Sz_Datum.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Sz_Datum.EditFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.Sz_Datum.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Sz_Datum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sz_Datum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Sz_Datum.Location = New System.Drawing.Point(251, 123)
        Me.Sz_Datum.Name = "Sz_Datum"
        Me.Sz_Datum.Size = New System.Drawing.Size(102, 21)
        Me.Sz_Datum.TabIndex = 39
        Me.Sz_Datum.Tag = Nothing
        '
        'Combo1
        '
        Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo1.FormattingEnabled = True
        Me.Combo1.Items.AddRange(New Object() {"PangV(alt)", "AIDB (360)", "AIDB (ISMA)", "PangV(2000)"})
        Me.Combo1.Location = New System.Drawing.Point(10000, 10000)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.Size = New System.Drawing.Size(88, 21)
        Me.Combo1.TabIndex = 12
        Me.Combo1.TabStop = False
        '
        'restwert
        '
        Me.restwert.DataType = GetType(Double)
        Me.restwert.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.restwert.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.restwert.EmptyAsNull = True
        Me.restwert.ErrorInfo.ShowErrorMessage = False
        Me.restwert.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.restwert.ForeColor = System.Drawing.SystemColors.ControlText
        Me.restwert.Location = New System.Drawing.Point(127, 205)
        Me.restwert.MaxLength = 8
        Me.restwert.Name = "restwert"
        Me.restwert.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.restwert.Size = New System.Drawing.Size(94, 21)
        Me.restwert.TabIndex = 44
        Me.restwert.Tag = Nothing
        Me.restwert.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(226, 209)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 13)
        Me.Label6.TabIndex = 71
        Me.Label6.Text = "€"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(6, 208)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(114, 13)
        Me.Label7.TabIndex = 70
        Me.Label7.Text = "Vereinbarter Restwert"
        '
        'Sz
        '
        Me.Sz.DataType = GetType(Double)
        Me.Sz.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.Sz.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Sz.EmptyAsNull = True
        Me.Sz.ErrorInfo.ShowErrorMessage = False
        Me.Sz.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sz.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Sz.Location = New System.Drawing.Point(127, 124)
        Me.Sz.MaxLength = 8
        Me.Sz.Name = "Sz"
        Me.Sz.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.Sz.Size = New System.Drawing.Size(94, 21)
        Me.Sz.TabIndex = 38
        Me.Sz.Tag = Nothing
        Me.Sz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(225, 127)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 13)
        Me.Label1.TabIndex = 63
        Me.Label1.Text = "€ /"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(5, 127)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(113, 13)
        Me.Label2.TabIndex = 62
        Me.Label2.Text = "Sonderzahlung/Datum"
        '
        'Groupbox30
        '
        Me.Groupbox30.Controls.Add(Me.Label74)
        Me.Groupbox30.Controls.Add(Me.GrErSt)
        Me.Groupbox30.Controls.Add(Me.Label73)
        Me.Groupbox30.Controls.Add(Me.Nettpreis)
        Me.Groupbox30.Controls.Add(Me.Label62)
        Me.Groupbox30.Controls.Add(Me.Label67)
        Me.Groupbox30.Controls.Add(Me.combo16)
        Me.Groupbox30.Controls.Add(Me.combo6)
        Me.Groupbox30.Controls.Add(Me.InvZuschuss)
        Me.Groupbox30.Controls.Add(Me.Label54)
        Me.Groupbox30.Controls.Add(Me.Label57)
        Me.Groupbox30.Controls.Add(Me.Kreditbedarf)
        Me.Groupbox30.Controls.Add(Me.Label60)
        Me.Groupbox30.Controls.Add(Me.Label63)
        Me.Groupbox30.Controls.Add(Me.Eigenkapital)
        Me.Groupbox30.Controls.Add(Me.Label55)
        Me.Groupbox30.Controls.Add(Me.Label56)
        Me.Groupbox30.Controls.Add(Me.AK_Datum)
        Me.Groupbox30.Controls.Add(Me.AK)
        Me.Groupbox30.Controls.Add(Me.Label12)
        Me.Groupbox30.Controls.Add(Me.Label13)
        Me.Groupbox30.Controls.Add(Me.InvZulDat)
        Me.Groupbox30.Controls.Add(Me.GroupBox14)
        Me.Groupbox30.Controls.Add(Me.GroupBox9)
        Me.Groupbox30.Controls.Add(Me.InvZulage)
        Me.Groupbox30.Controls.Add(Me.Label34)
        Me.Groupbox30.Controls.Add(Me.Label36)
        Me.Groupbox30.Controls.Add(Me.GroupBox6)
        Me.Groupbox30.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Groupbox30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.Groupbox30.Location = New System.Drawing.Point(3, 3)
        Me.Groupbox30.Name = "Groupbox30"
        Me.Groupbox30.Size = New System.Drawing.Size(520, 578)
        Me.Groupbox30.TabIndex = 1
        Me.Groupbox30.TabStop = False
        Me.Groupbox30.Text = "Kauf"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label74.Location = New System.Drawing.Point(315, 73)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(13, 13)
        Me.Label74.TabIndex = 163
        Me.Label74.Text = "€"
        '
        'GrErSt
        '
        Me.GrErSt.DataType = GetType(Double)
        Me.GrErSt.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.GrErSt.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.GrErSt.EmptyAsNull = True
        Me.GrErSt.ErrorInfo.ShowErrorMessage = False
        Me.GrErSt.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrErSt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GrErSt.Location = New System.Drawing.Point(207, 70)
        Me.GrErSt.MaxLength = 8
        Me.GrErSt.Name = "GrErSt"
        Me.GrErSt.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.GrErSt.Size = New System.Drawing.Size(95, 21)
        Me.GrErSt.TabIndex = 4
        Me.GrErSt.Tag = Nothing
        Me.GrErSt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label73.Location = New System.Drawing.Point(5, 72)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(101, 13)
        Me.Label73.TabIndex = 162
        Me.Label73.Text = "Grunderwerbsteuer"
        '
        'Nettpreis
        '
        Me.Nettpreis.DataType = GetType(Double)
        Me.Nettpreis.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.Nettpreis.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Nettpreis.EmptyAsNull = True
        Me.Nettpreis.ErrorInfo.ShowErrorMessage = False
        Me.Nettpreis.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nettpreis.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Nettpreis.Location = New System.Drawing.Point(207, 43)
        Me.Nettpreis.MaxLength = 8
        Me.Nettpreis.Name = "Nettpreis"
        Me.Nettpreis.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.Nettpreis.ReadOnly = True
        Me.Nettpreis.Size = New System.Drawing.Size(95, 21)
        Me.Nettpreis.TabIndex = 160
        Me.Nettpreis.TabStop = False
        Me.Nettpreis.Tag = Nothing
        Me.Nettpreis.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label62.Location = New System.Drawing.Point(315, 47)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(13, 13)
        Me.Label62.TabIndex = 159
        Me.Label62.Text = "€"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label67.Location = New System.Drawing.Point(5, 46)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(170, 13)
        Me.Label67.TabIndex = 158
        Me.Label67.Text = "Bruttokaufpreis ./. abz. Vorsteuer"
        '
        'combo16
        '
        Me.combo16.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.combo16.FormattingEnabled = True
        Me.combo16.Items.AddRange(New Object() {"Brutto", "Netto", "ohne USt"})
        Me.combo16.Location = New System.Drawing.Point(442, 15)
        Me.combo16.Name = "combo16"
        Me.combo16.Size = New System.Drawing.Size(74, 21)
        Me.combo16.TabIndex = 3
        '
        'combo6
        '
        Me.combo6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.combo6.FormattingEnabled = True
        Me.combo6.Items.AddRange(New Object() {"Erfolgsneutral", "Erfolgswirksam"})
        Me.combo6.Location = New System.Drawing.Point(334, 97)
        Me.combo6.Name = "combo6"
        Me.combo6.Size = New System.Drawing.Size(98, 21)
        Me.combo6.TabIndex = 6
        '
        'InvZuschuss
        '
        Me.InvZuschuss.DataType = GetType(Double)
        Me.InvZuschuss.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.InvZuschuss.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.InvZuschuss.EmptyAsNull = True
        Me.InvZuschuss.ErrorInfo.ShowErrorMessage = False
        Me.InvZuschuss.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InvZuschuss.ForeColor = System.Drawing.SystemColors.ControlText
        Me.InvZuschuss.Location = New System.Drawing.Point(207, 97)
        Me.InvZuschuss.MaxLength = 8
        Me.InvZuschuss.Name = "InvZuschuss"
        Me.InvZuschuss.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.InvZuschuss.Size = New System.Drawing.Size(95, 21)
        Me.InvZuschuss.TabIndex = 5
        Me.InvZuschuss.Tag = Nothing
        Me.InvZuschuss.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label54.Location = New System.Drawing.Point(315, 100)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(13, 13)
        Me.Label54.TabIndex = 154
        Me.Label54.Text = "€"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label57.Location = New System.Drawing.Point(5, 99)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(111, 13)
        Me.Label57.TabIndex = 153
        Me.Label57.Text = "Investitions-Zuschuss"
        '
        'Kreditbedarf
        '
        Me.Kreditbedarf.DataType = GetType(Double)
        Me.Kreditbedarf.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.Kreditbedarf.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Kreditbedarf.EmptyAsNull = True
        Me.Kreditbedarf.ErrorInfo.ShowErrorMessage = False
        Me.Kreditbedarf.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Kreditbedarf.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Kreditbedarf.Location = New System.Drawing.Point(207, 151)
        Me.Kreditbedarf.MaxLength = 8
        Me.Kreditbedarf.Name = "Kreditbedarf"
        Me.Kreditbedarf.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.Kreditbedarf.ReadOnly = True
        Me.Kreditbedarf.Size = New System.Drawing.Size(95, 21)
        Me.Kreditbedarf.TabIndex = 149
        Me.Kreditbedarf.TabStop = False
        Me.Kreditbedarf.Tag = Nothing
        Me.Kreditbedarf.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label60.Location = New System.Drawing.Point(315, 154)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(13, 13)
        Me.Label60.TabIndex = 151
        Me.Label60.Text = "€"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label63.Location = New System.Drawing.Point(5, 153)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(67, 13)
        Me.Label63.TabIndex = 150
        Me.Label63.Text = "Kreditbetrag"
        '
        'Eigenkapital
        '
        Me.Eigenkapital.DataType = GetType(Double)
        Me.Eigenkapital.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.Eigenkapital.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Eigenkapital.EmptyAsNull = True
        Me.Eigenkapital.ErrorInfo.ShowErrorMessage = False
        Me.Eigenkapital.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Eigenkapital.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Eigenkapital.Location = New System.Drawing.Point(207, 124)
        Me.Eigenkapital.MaxLength = 8
        Me.Eigenkapital.Name = "Eigenkapital"
        Me.Eigenkapital.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.Eigenkapital.Size = New System.Drawing.Size(95, 21)
        Me.Eigenkapital.TabIndex = 7
        Me.Eigenkapital.Tag = Nothing
        Me.Eigenkapital.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label55.Location = New System.Drawing.Point(315, 127)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(13, 13)
        Me.Label55.TabIndex = 148
        Me.Label55.Text = "€"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label56.Location = New System.Drawing.Point(5, 126)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(59, 13)
        Me.Label56.TabIndex = 147
        Me.Label56.Text = "Eigenmittel"
        '
        'AK_Datum
        '
        Me.AK_Datum.DisplayFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.AK_Datum.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.AK_Datum.EditFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.AK_Datum.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.AK_Datum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AK_Datum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AK_Datum.Location = New System.Drawing.Point(334, 15)
        Me.AK_Datum.Name = "AK_Datum"
        Me.AK_Datum.Size = New System.Drawing.Size(102, 21)
        Me.AK_Datum.TabIndex = 2
        Me.AK_Datum.Tag = Nothing
        '
        'AK
        '
        Me.AK.DataType = GetType(Double)
        Me.AK.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.AK.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.AK.EmptyAsNull = True
        Me.AK.ErrorInfo.ShowErrorMessage = False
        Me.AK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AK.Location = New System.Drawing.Point(207, 15)
        Me.AK.MaxLength = 8
        Me.AK.Name = "AK"
        Me.AK.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.AK.Size = New System.Drawing.Size(95, 21)
        Me.AK.TabIndex = 1
        Me.AK.Tag = Nothing
        Me.AK.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(315, 18)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(20, 13)
        Me.Label12.TabIndex = 145
        Me.Label12.Text = "€ /"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(5, 23)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(87, 13)
        Me.Label13.TabIndex = 144
        Me.Label13.Text = "Kaufpreis/Datum"
        '
        'InvZulDat
        '
        Me.InvZulDat.DisplayFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.InvZulDat.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.InvZulDat.EditFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.InvZulDat.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.InvZulDat.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InvZulDat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.InvZulDat.Location = New System.Drawing.Point(247, 467)
        Me.InvZulDat.Name = "InvZulDat"
        Me.InvZulDat.Size = New System.Drawing.Size(102, 21)
        Me.InvZulDat.TabIndex = 29
        Me.InvZulDat.Tag = Nothing
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.fgKKost)
        Me.GroupBox14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox14.Location = New System.Drawing.Point(9, 494)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(502, 81)
        Me.GroupBox14.TabIndex = 30
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Sonstige Kosten"
        '
        'fgKKost
        '
        Me.fgKKost.ColumnInfo = resources.GetString("fgKKost.ColumnInfo")
        Me.fgKKost.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgKKost.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgKKost.Location = New System.Drawing.Point(6, 20)
        Me.fgKKost.Name = "fgKKost"
        Me.fgKKost.Rows.Count = 10
        Me.fgKKost.Rows.DefaultSize = 18
        Me.fgKKost.Size = New System.Drawing.Size(490, 55)
        Me.fgKKost.StyleInfo = resources.GetString("fgKKost.StyleInfo")
        Me.fgKKost.TabIndex = 31
        Me.fgKKost.TabStop = False
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.fgRKredit)
        Me.GroupBox9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox9.Location = New System.Drawing.Point(10000, 10000)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(495, 199)
        Me.GroupBox9.TabIndex = 114
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Kreditraten"
        '
        'fgRKredit
        '
        Me.fgRKredit.ColumnInfo = resources.GetString("fgRKredit.ColumnInfo")
        Me.fgRKredit.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgRKredit.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgRKredit.Location = New System.Drawing.Point(6, 21)
        Me.fgRKredit.Name = "fgRKredit"
        Me.fgRKredit.Rows.Count = 10
        Me.fgRKredit.Rows.DefaultSize = 20
        Me.fgRKredit.Size = New System.Drawing.Size(529, 156)
        Me.fgRKredit.StyleInfo = resources.GetString("fgRKredit.StyleInfo")
        Me.fgRKredit.TabIndex = 14
        '
        'InvZulage
        '
        Me.InvZulage.DataType = GetType(Double)
        Me.InvZulage.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.InvZulage.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.InvZulage.EmptyAsNull = True
        Me.InvZulage.ErrorInfo.ShowErrorMessage = False
        Me.InvZulage.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InvZulage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.InvZulage.Location = New System.Drawing.Point(110, 467)
        Me.InvZulage.MaxLength = 8
        Me.InvZulage.Name = "InvZulage"
        Me.InvZulage.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.InvZulage.Size = New System.Drawing.Size(103, 21)
        Me.InvZulage.TabIndex = 28
        Me.InvZulage.Tag = Nothing
        Me.InvZulage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(219, 470)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(17, 13)
        Me.Label34.TabIndex = 113
        Me.Label34.Text = "€/"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(14, 470)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(94, 13)
        Me.Label36.TabIndex = 112
        Me.Label36.Text = "Investitionszulage"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.GroupBox8)
        Me.GroupBox6.Controls.Add(Me.GroupBox10)
        Me.GroupBox6.Controls.Add(Me.GroupBox11)
        Me.GroupBox6.Controls.Add(Me.Co1)
        Me.GroupBox6.Controls.Add(Me.Label53)
        Me.GroupBox6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox6.Location = New System.Drawing.Point(8, 178)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(502, 283)
        Me.GroupBox6.TabIndex = 8
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Kredit"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Co2)
        Me.GroupBox8.Controls.Add(Me.Label35)
        Me.GroupBox8.Controls.Add(Me.Zinsdatum)
        Me.GroupBox8.Controls.Add(Me.Tilgungsdatum)
        Me.GroupBox8.Controls.Add(Me.Zahlungsdatum)
        Me.GroupBox8.Controls.Add(Me.Kreditdatum)
        Me.GroupBox8.Controls.Add(Me.Co4)
        Me.GroupBox8.Controls.Add(Me.Co3)
        Me.GroupBox8.Controls.Add(Me.Label37)
        Me.GroupBox8.Controls.Add(Me.Label38)
        Me.GroupBox8.Controls.Add(Me.Label39)
        Me.GroupBox8.Controls.Add(Me.Label40)
        Me.GroupBox8.Controls.Add(Me.Label41)
        Me.GroupBox8.Controls.Add(Me.Label42)
        Me.GroupBox8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox8.Location = New System.Drawing.Point(244, 42)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(250, 237)
        Me.GroupBox8.TabIndex = 21
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Verrechnungstermine"
        '
        'Co2
        '
        Me.Co2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Co2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Co2.FormattingEnabled = True
        Me.Co2.Items.AddRange(New Object() {"Monatlich", "Quartalsweise", "Halbjährlich", "Jährlich"})
        Me.Co2.Location = New System.Drawing.Point(142, 20)
        Me.Co2.Name = "Co2"
        Me.Co2.Size = New System.Drawing.Size(101, 21)
        Me.Co2.TabIndex = 17
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(6, 23)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(77, 13)
        Me.Label35.TabIndex = 23
        Me.Label35.Text = "Zahlungsweise"
        '
        'Zinsdatum
        '
        Me.Zinsdatum.DisplayFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.Zinsdatum.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Zinsdatum.EditFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.Zinsdatum.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Zinsdatum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Zinsdatum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Zinsdatum.Location = New System.Drawing.Point(142, 179)
        Me.Zinsdatum.Name = "Zinsdatum"
        Me.Zinsdatum.Size = New System.Drawing.Size(102, 21)
        Me.Zinsdatum.TabIndex = 27
        Me.Zinsdatum.Tag = Nothing
        '
        'Tilgungsdatum
        '
        Me.Tilgungsdatum.DisplayFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.Tilgungsdatum.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Tilgungsdatum.EditFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.Tilgungsdatum.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Tilgungsdatum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tilgungsdatum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Tilgungsdatum.Location = New System.Drawing.Point(142, 152)
        Me.Tilgungsdatum.Name = "Tilgungsdatum"
        Me.Tilgungsdatum.Size = New System.Drawing.Size(102, 21)
        Me.Tilgungsdatum.TabIndex = 26
        Me.Tilgungsdatum.Tag = Nothing
        '
        'Zahlungsdatum
        '
        Me.Zahlungsdatum.DisplayFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.Zahlungsdatum.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Zahlungsdatum.EditFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.Zahlungsdatum.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Zahlungsdatum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Zahlungsdatum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Zahlungsdatum.Location = New System.Drawing.Point(142, 127)
        Me.Zahlungsdatum.Name = "Zahlungsdatum"
        Me.Zahlungsdatum.Size = New System.Drawing.Size(102, 21)
        Me.Zahlungsdatum.TabIndex = 25
        Me.Zahlungsdatum.Tag = Nothing
        '
        'Kreditdatum
        '
        Me.Kreditdatum.DisplayFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.Kreditdatum.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Kreditdatum.EditFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.Kreditdatum.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Kreditdatum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Kreditdatum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Kreditdatum.Location = New System.Drawing.Point(142, 100)
        Me.Kreditdatum.Name = "Kreditdatum"
        Me.Kreditdatum.ReadOnly = True
        Me.Kreditdatum.Size = New System.Drawing.Size(102, 21)
        Me.Kreditdatum.TabIndex = 24
        Me.Kreditdatum.TabStop = False
        Me.Kreditdatum.Tag = Nothing
        '
        'Co4
        '
        Me.Co4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Co4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Co4.FormattingEnabled = True
        Me.Co4.Items.AddRange(New Object() {"Monatlich", "Quartalsweise", "Halbjährlich", "Jährlich"})
        Me.Co4.Location = New System.Drawing.Point(142, 74)
        Me.Co4.Name = "Co4"
        Me.Co4.Size = New System.Drawing.Size(101, 21)
        Me.Co4.TabIndex = 23
        '
        'Co3
        '
        Me.Co3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Co3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Co3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Co3.FormattingEnabled = True
        Me.Co3.Items.AddRange(New Object() {"Monatlich", "Quartalsweise", "Halbjährlich", "Jährlich"})
        Me.Co3.Location = New System.Drawing.Point(142, 47)
        Me.Co3.Name = "Co3"
        Me.Co3.Size = New System.Drawing.Size(101, 21)
        Me.Co3.TabIndex = 22
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(8, 182)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(100, 13)
        Me.Label37.TabIndex = 8
        Me.Label37.Text = "1. Zinsverrechnung"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(8, 156)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(120, 13)
        Me.Label38.TabIndex = 7
        Me.Label38.Text = "1. Tilgungsverrechnung"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(8, 130)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(83, 13)
        Me.Label39.TabIndex = 6
        Me.Label39.Text = "1. Zahlungsrate"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(8, 103)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(124, 13)
        Me.Label40.TabIndex = 5
        Me.Label40.Text = "Kreditauszahlungsdatum"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label41.Location = New System.Drawing.Point(6, 77)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(87, 13)
        Me.Label41.TabIndex = 4
        Me.Label41.Text = "Zinsverrechnung"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label42.Location = New System.Drawing.Point(6, 50)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(107, 13)
        Me.Label42.TabIndex = 3
        Me.Label42.Text = "Tilgungsverrechnung"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.RSchuld)
        Me.GroupBox10.Controls.Add(Me.Rate)
        Me.GroupBox10.Controls.Add(Me.Label43)
        Me.GroupBox10.Controls.Add(Me.Label44)
        Me.GroupBox10.Controls.Add(Me.Label45)
        Me.GroupBox10.Controls.Add(Me.RadioButton6)
        Me.GroupBox10.Controls.Add(Me.Tzins)
        Me.GroupBox10.Controls.Add(Me.RadioButton2)
        Me.GroupBox10.Controls.Add(Me.RadioButton1)
        Me.GroupBox10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox10.Location = New System.Drawing.Point(6, 179)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(229, 99)
        Me.GroupBox10.TabIndex = 14
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Tilgung"
        '
        'RSchuld
        '
        Me.RSchuld.DataType = GetType(Double)
        Me.RSchuld.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.RSchuld.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.RSchuld.EditFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.RSchuld.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.RSchuld.EmptyAsNull = True
        Me.RSchuld.ErrorInfo.ShowErrorMessage = False
        Me.RSchuld.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RSchuld.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RSchuld.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.RSchuld.Location = New System.Drawing.Point(92, 17)
        Me.RSchuld.MaxLength = 3
        Me.RSchuld.Name = "RSchuld"
        Me.RSchuld.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.RSchuld.Size = New System.Drawing.Size(77, 21)
        Me.RSchuld.TabIndex = 16
        Me.RSchuld.Tag = Nothing
    End Sub

End Class
