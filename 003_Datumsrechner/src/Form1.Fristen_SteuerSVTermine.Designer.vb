Partial Class Form1
    Inherits System.Windows.Forms.Form

#Region "Vom Windows Form-Designer generierter Code"

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        '
        'TagW1
        '
        Me.TagW1.EditFormat.FormatType = CType(10, C1.Win.C1Input.FormatTypeEnum)
        Me.TagW1.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.TagW1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TagW1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TagW1.Location = New System.Drawing.Point(234, 22)
        Me.TagW1.MaxLength = 1000
        Me.TagW1.Name = "TagW1"
        Me.TagW1.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.TagW1.Size = New System.Drawing.Size(59, 21)
        Me.TagW1.TabIndex = 7
        Me.TagW1.Tag = Nothing
        Me.TagW1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.rbd)
        Me.GroupBox15.Controls.Add(Me.rbc)
        Me.GroupBox15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox15.Location = New System.Drawing.Point(9, 146)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(537, 79)
        Me.GroupBox15.TabIndex = 53
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Ist am Ende der Frist eine Leistung zu bewirken oder eine Willenserklärung abzuge" & _
            "ben ?"
        '
        'rbd
        '
        Me.rbd.AutoSize = True
        Me.rbd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbd.Location = New System.Drawing.Point(6, 55)
        Me.rbd.Name = "rbd"
        Me.rbd.Size = New System.Drawing.Size(47, 17)
        Me.rbd.TabIndex = 6
        Me.rbd.TabStop = True
        Me.rbd.Text = "Nein"
        Me.rbd.UseVisualStyleBackColor = True
        '
        'rbc
        '
        Me.rbc.AutoSize = True
        Me.rbc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbc.Location = New System.Drawing.Point(6, 30)
        Me.rbc.Name = "rbc"
        Me.rbc.Size = New System.Drawing.Size(36, 17)
        Me.rbc.TabIndex = 5
        Me.rbc.TabStop = True
        Me.rbc.Text = "Ja"
        Me.rbc.UseVisualStyleBackColor = True
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(12, 107)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(63, 13)
        Me.Label63.TabIndex = 52
        Me.Label63.Text = "Bundesland"
        '
        'combo16
        '
        Me.combo16.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.combo16.FormattingEnabled = True
        Me.combo16.Items.AddRange(New Object() {" Baden-Württemberg", " Bayern", " Berlin, Bremen, Hamburg", " Brandenburg", " Hessen", " Mecklenburg-Vorpommern", " Niedersachsen", " Nordrhein-Westfalen", " Rheinland-Pfalz", " Saarland", " Sachsen", " Sachsen-Anhalt", " Schleswig-Holstein", " Thüringen"})
        Me.combo16.Location = New System.Drawing.Point(245, 104)
        Me.combo16.Name = "combo16"
        Me.combo16.Size = New System.Drawing.Size(177, 21)
        Me.combo16.TabIndex = 4
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Frist_Beginn)
        Me.GroupBox14.Controls.Add(Me.rbb)
        Me.GroupBox14.Controls.Add(Me.rba)
        Me.GroupBox14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox14.Location = New System.Drawing.Point(9, 19)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(537, 79)
        Me.GroupBox14.TabIndex = 51
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Fristenart"
        '
        'Frist_Beginn
        '
        Me.Frist_Beginn.Calendar.ShowWeekNumbers = True
        Me.Frist_Beginn.Calendar.UIStrings.Content = New String() {"&Clear:&Löschen", "&Today:&Heute"}
        Me.Frist_Beginn.DisplayFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.Frist_Beginn.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Frist_Beginn.EditFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.Frist_Beginn.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Frist_Beginn.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frist_Beginn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frist_Beginn.Location = New System.Drawing.Point(236, 29)
        Me.Frist_Beginn.Name = "Frist_Beginn"
        Me.Frist_Beginn.Size = New System.Drawing.Size(102, 21)
        Me.Frist_Beginn.TabIndex = 2
        Me.Frist_Beginn.Tag = Nothing
        '
        'rbb
        '
        Me.rbb.AutoSize = True
        Me.rbb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbb.Location = New System.Drawing.Point(6, 55)
        Me.rbb.Name = "rbb"
        Me.rbb.Size = New System.Drawing.Size(73, 17)
        Me.rbb.TabIndex = 3
        Me.rbb.TabStop = True
        Me.rbb.Text = "Terminfrist"
        Me.rbb.UseVisualStyleBackColor = True
        '
        'rba
        '
        Me.rba.AutoSize = True
        Me.rba.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rba.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rba.Location = New System.Drawing.Point(6, 30)
        Me.rba.Name = "rba"
        Me.rba.Size = New System.Drawing.Size(78, 17)
        Me.rba.TabIndex = 1
        Me.rba.TabStop = True
        Me.rba.Text = "Ereignisfrist"
        Me.rba.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.FE_Datum)
        Me.GroupBox9.Controls.Add(Me.FE_Tag)
        Me.GroupBox9.Controls.Add(Me.FB_Datum)
        Me.GroupBox9.Controls.Add(Me.FB_Tag)
        Me.GroupBox9.Controls.Add(Me.combo9)
        Me.GroupBox9.Controls.Add(Me.ZustDat)
        Me.GroupBox9.Controls.Add(Me.combo8)
        Me.GroupBox9.Controls.Add(Me.Button3)
        Me.GroupBox9.Controls.Add(Me.Label14)
        Me.GroupBox9.Controls.Add(Me.Label13)
        Me.GroupBox9.Controls.Add(Me.Label12)
        Me.GroupBox9.Controls.Add(Me.Label20)
        Me.GroupBox9.Controls.Add(Me.Label11)
        Me.GroupBox9.Location = New System.Drawing.Point(6, 87)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(659, 160)
        Me.GroupBox9.TabIndex = 1
        Me.GroupBox9.TabStop = False
        '
        'FE_Datum
        '
        Me.FE_Datum.Location = New System.Drawing.Point(337, 128)
        Me.FE_Datum.Name = "FE_Datum"
        Me.FE_Datum.ReadOnly = True
        Me.FE_Datum.Size = New System.Drawing.Size(89, 20)
        Me.FE_Datum.TabIndex = 126
        Me.FE_Datum.TabStop = False
        '
        'FE_Tag
        '
        Me.FE_Tag.Location = New System.Drawing.Point(242, 127)
        Me.FE_Tag.Name = "FE_Tag"
        Me.FE_Tag.ReadOnly = True
        Me.FE_Tag.Size = New System.Drawing.Size(89, 20)
        Me.FE_Tag.TabIndex = 125
        Me.FE_Tag.TabStop = False
        '
        'FB_Datum
        '
        Me.FB_Datum.Location = New System.Drawing.Point(337, 102)
        Me.FB_Datum.Name = "FB_Datum"
        Me.FB_Datum.ReadOnly = True
        Me.FB_Datum.Size = New System.Drawing.Size(89, 20)
        Me.FB_Datum.TabIndex = 124
        Me.FB_Datum.TabStop = False
        '
        'FB_Tag
        '
        Me.FB_Tag.Location = New System.Drawing.Point(242, 101)
        Me.FB_Tag.Name = "FB_Tag"
        Me.FB_Tag.ReadOnly = True
        Me.FB_Tag.Size = New System.Drawing.Size(89, 20)
        Me.FB_Tag.TabIndex = 123
        Me.FB_Tag.TabStop = False
        '
        'combo9
        '
        Me.combo9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.combo9.FormattingEnabled = True
        Me.combo9.Items.AddRange(New Object() {"Baden-Württemberg", "Bayern", "Berlin, Bremen, Hamburg", "Brandenburg", "Hessen", "Mecklenburg-Vorpommern", "Niedersachsen", "Nordrhein-Westfalen", "Rheinland-Pfalz", "Saarland", "Sachsen", "Sachsen-Anhalt", "Schleswig-Holstein", "Thüringen"})
        Me.combo9.Location = New System.Drawing.Point(242, 76)
        Me.combo9.Name = "combo9"
        Me.combo9.Size = New System.Drawing.Size(177, 21)
        Me.combo9.TabIndex = 4
        '
        'ZustDat
        '
        Me.ZustDat.Calendar.AccessibleName = ""
        Me.ZustDat.Calendar.UIStrings.Content = New String() {"&Clear:Clear", "&Today:Today"}
        Me.ZustDat.DisplayFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.ZustDat.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.ZustDat.EditFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.ZustDat.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.ZustDat.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZustDat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ZustDat.Location = New System.Drawing.Point(242, 50)
        Me.ZustDat.Name = "ZustDat"
        Me.ZustDat.Size = New System.Drawing.Size(102, 21)
        Me.ZustDat.TabIndex = 3
        Me.ZustDat.Tag = Nothing
        '
        'combo8
        '
        Me.combo8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.combo8.FormattingEnabled = True
        Me.combo8.Items.AddRange(New Object() {"Einfacher Brief oder elektronisch", "Förmlich (Verwaltungszustellungsgesetz)"})
        Me.combo8.Location = New System.Drawing.Point(242, 23)
        Me.combo8.Name = "combo8"
        Me.combo8.Size = New System.Drawing.Size(274, 21)
        Me.combo8.TabIndex = 2
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(552, 113)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(97, 37)
        Me.Button3.TabIndex = 5
        Me.Button3.Text = "Berechnen"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 130)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(50, 13)
        Me.Label14.TabIndex = 118
        Me.Label14.Text = "Fristende"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 104)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(58, 13)
        Me.Label13.TabIndex = 117
        Me.Label13.Text = "Fristbeginn"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 79)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(63, 13)
        Me.Label12.TabIndex = 116
        Me.Label12.Text = "Bundesland"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(6, 53)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(212, 13)
        Me.Label20.TabIndex = 115
        Me.Label20.Text = "Art der Bekanntgabe des Verwaltungsaktes"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 26)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(212, 13)
        Me.Label11.TabIndex = 114
        Me.Label11.Text = "Art der Bekanntgabe des Verwaltungsaktes"
        '
        'GroupBox9b
        '
        Me.GroupBox9b.Controls.Add(Me.TX)
        Me.GroupBox9b.Controls.Add(Me.Kündigung_FE_Tag)
        Me.GroupBox9b.Controls.Add(Me.Kündigung_FE_Datum)
        Me.GroupBox9b.Controls.Add(Me.Kündigung_FB_Tag)
        Me.GroupBox9b.Controls.Add(Me.Kündigung_FB_Datum)
        Me.GroupBox9b.Controls.Add(Me.Label7)
        Me.GroupBox9b.Controls.Add(Me.Label23)
        Me.GroupBox9b.Controls.Add(Me.GroupBox2)
        Me.GroupBox9b.Controls.Add(Me.Aushilfskraft)
        Me.GroupBox9b.Controls.Add(Me.Kleinunternehmer)
        Me.GroupBox9b.Controls.Add(Me.Probezeit)
        Me.GroupBox9b.Controls.Add(Me.Eintritt_dat)
        Me.GroupBox9b.Controls.Add(Me.Label24)
        Me.GroupBox9b.Controls.Add(Me.Button5)
        Me.GroupBox9b.Controls.Add(Me.Ak_dat)
        Me.GroupBox9b.Controls.Add(Me.Label27)
        Me.GroupBox9b.Location = New System.Drawing.Point(12000, 75)
        Me.GroupBox9b.Name = "GroupBox9b"
        Me.GroupBox9b.Size = New System.Drawing.Size(659, 552)
        Me.GroupBox9b.TabIndex = 1
        Me.GroupBox9b.TabStop = False
        '
        'TX
        '
        Me.TX.Location = New System.Drawing.Point(12, 312)
        Me.TX.Name = "TX"
        Me.TX.Size = New System.Drawing.Size(504, 234)
        Me.TX.TabIndex = 82
        Me.TX.TabStop = False
        Me.TX.Text = ""
        '
        'Kündigung_FE_Tag
        '
        Me.Kündigung_FE_Tag.Location = New System.Drawing.Point(337, 285)
        Me.Kündigung_FE_Tag.Name = "Kündigung_FE_Tag"
        Me.Kündigung_FE_Tag.ReadOnly = True
        Me.Kündigung_FE_Tag.Size = New System.Drawing.Size(89, 20)
        Me.Kündigung_FE_Tag.TabIndex = 80
        Me.Kündigung_FE_Tag.TabStop = False
        '
        'Kündigung_FE_Datum
        '
        Me.Kündigung_FE_Datum.Location = New System.Drawing.Point(242, 285)
        Me.Kündigung_FE_Datum.Name = "Kündigung_FE_Datum"
        Me.Kündigung_FE_Datum.ReadOnly = True
        Me.Kündigung_FE_Datum.Size = New System.Drawing.Size(89, 20)
        Me.Kündigung_FE_Datum.TabIndex = 79
        Me.Kündigung_FE_Datum.TabStop = False
        '
        'Kündigung_FB_Tag
        '
        Me.Kündigung_FB_Tag.Location = New System.Drawing.Point(337, 259)
        Me.Kündigung_FB_Tag.Name = "Kündigung_FB_Tag"
        Me.Kündigung_FB_Tag.ReadOnly = True
        Me.Kündigung_FB_Tag.Size = New System.Drawing.Size(89, 20)
        Me.Kündigung_FB_Tag.TabIndex = 78
        Me.Kündigung_FB_Tag.TabStop = False
        '
        'Kündigung_FB_Datum
        '
        Me.Kündigung_FB_Datum.Location = New System.Drawing.Point(242, 259)
        Me.Kündigung_FB_Datum.Name = "Kündigung_FB_Datum"
        Me.Kündigung_FB_Datum.ReadOnly = True
        Me.Kündigung_FB_Datum.Size = New System.Drawing.Size(89, 20)
        Me.Kündigung_FB_Datum.TabIndex = 77
        Me.Kündigung_FB_Datum.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 285)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 13)
        Me.Label7.TabIndex = 76
        Me.Label7.Text = "Kündigung zum"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(9, 259)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(158, 13)
        Me.Label23.TabIndex = 75
        Me.Label23.Text = "Zugang Kündigung (spätestens)"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Tarif_KFrist)
        Me.GroupBox2.Controls.Add(Me.Combo2)
        Me.GroupBox2.Controls.Add(Me.Label29)
        Me.GroupBox2.Controls.Add(Me.combo1)
        Me.GroupBox2.Controls.Add(Me.Anzahl)
        Me.GroupBox2.Controls.Add(Me.Individuelle_KFrist)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 142)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(510, 97)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        '
        'Tarif_KFrist
        '
        Me.Tarif_KFrist.AutoSize = True
        Me.Tarif_KFrist.Location = New System.Drawing.Point(6, 42)
        Me.Tarif_KFrist.Name = "Tarif_KFrist"
        Me.Tarif_KFrist.Size = New System.Drawing.Size(177, 17)
        Me.Tarif_KFrist.TabIndex = 77
        Me.Tarif_KFrist.TabStop = False
        Me.Tarif_KFrist.Text = "Tarifvertragliche Kündigungsfrist"
        Me.Tarif_KFrist.UseVisualStyleBackColor = True
        '
        'Combo2
        '
        Me.Combo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo2.FormattingEnabled = True
        Me.Combo2.Items.AddRange(New Object() {"Ende des Kalendermonats", "15. des Kalendermonats", "Ende des Quartals", "Taggenau"})
        Me.Combo2.Location = New System.Drawing.Point(191, 65)
        Me.Combo2.Name = "Combo2"
        Me.Combo2.Size = New System.Drawing.Size(210, 21)
        Me.Combo2.TabIndex = 5
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(159, 68)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(26, 13)
        Me.Label29.TabIndex = 75
        Me.Label29.Text = "zum"
        '
        'combo1
        '
        Me.combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.combo1.FormattingEnabled = True
        Me.combo1.Items.AddRange(New Object() {"Tage", "Wochen", "Monate", "Jahre"})
        Me.combo1.Location = New System.Drawing.Point(50, 65)
        Me.combo1.Name = "combo1"
        Me.combo1.Size = New System.Drawing.Size(103, 21)
        Me.combo1.TabIndex = 4
        '
        'Anzahl
        '
        Me.Anzahl.DataType = GetType(Double)
        Me.Anzahl.DisplayFormat.FormatType = CType(3, C1.Win.C1Input.FormatTypeEnum)
        Me.Anzahl.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Anzahl.EditFormat.FormatType = CType(10, C1.Win.C1Input.FormatTypeEnum)
        Me.Anzahl.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Anzahl.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Anzahl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Anzahl.Location = New System.Drawing.Point(4, 65)
        Me.Anzahl.MaxLength = 3
        Me.Anzahl.Name = "Anzahl"
        Me.Anzahl.Size = New System.Drawing.Size(40, 21)
        Me.Anzahl.TabIndex = 3
        Me.Anzahl.Tag = Nothing
        Me.Anzahl.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Individuelle_KFrist
        '
        Me.Individuelle_KFrist.AutoSize = True
        Me.Individuelle_KFrist.Location = New System.Drawing.Point(6, 19)
        Me.Individuelle_KFrist.Name = "Individuelle_KFrist"
        Me.Individuelle_KFrist.Size = New System.Drawing.Size(201, 17)
        Me.Individuelle_KFrist.TabIndex = 72
        Me.Individuelle_KFrist.TabStop = False
        Me.Individuelle_KFrist.Text = "Individualvertragliche Kündigungsfrist"
        Me.Individuelle_KFrist.UseVisualStyleBackColor = True
        '
        'Aushilfskraft
        '
        Me.Aushilfskraft.AutoSize = True
        Me.Aushilfskraft.Location = New System.Drawing.Point(12, 96)
        Me.Aushilfskraft.Name = "Aushilfskraft"
        Me.Aushilfskraft.Size = New System.Drawing.Size(258, 17)
        Me.Aushilfskraft.TabIndex = 73
        Me.Aushilfskraft.TabStop = False
        Me.Aushilfskraft.Text = "Aushilfskraft (maximal 3 Monate ab Eintrittsdatum)"
        Me.Aushilfskraft.UseVisualStyleBackColor = True
        '
        'Kleinunternehmer
        '
        Me.Kleinunternehmer.AutoSize = True
        Me.Kleinunternehmer.Location = New System.Drawing.Point(12, 119)
        Me.Kleinunternehmer.Name = "Kleinunternehmer"
        Me.Kleinunternehmer.Size = New System.Drawing.Size(108, 17)
        Me.Kleinunternehmer.TabIndex = 72
        Me.Kleinunternehmer.TabStop = False
        Me.Kleinunternehmer.Text = "Kleinunternehmer"
        Me.Kleinunternehmer.UseVisualStyleBackColor = True
        '
        'Probezeit
        '
        Me.Probezeit.AutoSize = True
        Me.Probezeit.Location = New System.Drawing.Point(12, 73)
        Me.Probezeit.Name = "Probezeit"
        Me.Probezeit.Size = New System.Drawing.Size(279, 17)
        Me.Probezeit.TabIndex = 999
        Me.Probezeit.TabStop = False
        Me.Probezeit.Text = "Arbeitnehmer befindet sich in Probezeit (bis 6 Monate)"
        Me.Probezeit.UseVisualStyleBackColor = True
        '
        'Eintritt_dat
        '
        Me.Eintritt_dat.Calendar.AccessibleName = ""
        Me.Eintritt_dat.Calendar.UIStrings.Content = New String() {"&Clear:&Löschen", "&Today:&Heute"}
        Me.Eintritt_dat.DisplayFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.Eintritt_dat.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Eintritt_dat.EditFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.Eintritt_dat.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Eintritt_dat.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Eintritt_dat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Eintritt_dat.Location = New System.Drawing.Point(242, 46)
        Me.Eintritt_dat.Name = "Eintritt_dat"
        Me.Eintritt_dat.Size = New System.Drawing.Size(102, 21)
        Me.Eintritt_dat.TabIndex = 2
        Me.Eintritt_dat.Tag = Nothing
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(9, 49)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(159, 13)
        Me.Label24.TabIndex = 54
        Me.Label24.Text = "Eintrittstermin des Arbeitnehmers"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(552, 268)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(97, 37)
        Me.Button5.TabIndex = 6
        Me.Button5.Text = "Berechnen"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Ak_dat
        '
        Me.Ak_dat.Calendar.AccessibleName = ""
        Me.Ak_dat.Calendar.UIStrings.Content = New String() {"&Clear:&Löschen", "&Today:&Heute"}
        Me.Ak_dat.DisplayFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.Ak_dat.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Ak_dat.EditFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.Ak_dat.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Ak_dat.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ak_dat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Ak_dat.Location = New System.Drawing.Point(242, 19)
        Me.Ak_dat.Name = "Ak_dat"
        Me.Ak_dat.Size = New System.Drawing.Size(102, 21)
        Me.Ak_dat.TabIndex = 1
        Me.Ak_dat.Tag = Nothing
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(9, 22)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(83, 13)
        Me.Label27.TabIndex = 34
        Me.Label27.Text = "aktuelles Datum"
        '
        'Groupbox9a
        '
        Me.Groupbox9a.Controls.Add(Me.FEE_Datuma)
        Me.Groupbox9a.Controls.Add(Me.FEE_Taga)
        Me.Groupbox9a.Controls.Add(Me.FBE_Datuma)
        Me.Groupbox9a.Controls.Add(Me.FBE_Taga)
        Me.Groupbox9a.Controls.Add(Me.FE_Datuma)
        Me.Groupbox9a.Controls.Add(Me.FE_Taga)
        Me.Groupbox9a.Controls.Add(Me.FB_Datuma)
        Me.Groupbox9a.Controls.Add(Me.FB_Taga)
        Me.Groupbox9a.Controls.Add(Me.CheckBox2)
        Me.Groupbox9a.Controls.Add(Me.CheckBox1)
        Me.Groupbox9a.Controls.Add(Me.GebDat2)
        Me.Groupbox9a.Controls.Add(Me.GebDat1)
        Me.Groupbox9a.Controls.Add(Me.Label15)
        Me.Groupbox9a.Controls.Add(Me.Label16)
        Me.Groupbox9a.Controls.Add(Me.Label9)
        Me.Groupbox9a.Controls.Add(Me.Button4)
        Me.Groupbox9a.Controls.Add(Me.Label5)
        Me.Groupbox9a.Controls.Add(Me.Label6)
        Me.Groupbox9a.Controls.Add(Me.Label8)
        Me.Groupbox9a.Location = New System.Drawing.Point(12000, 109)
        Me.Groupbox9a.Name = "Groupbox9a"
        Me.Groupbox9a.Size = New System.Drawing.Size(659, 262)
        Me.Groupbox9a.TabIndex = 98
        Me.Groupbox9a.TabStop = False
        '
        'FEE_Datuma
        '
        Me.FEE_Datuma.Location = New System.Drawing.Point(337, 210)
        Me.FEE_Datuma.Name = "FEE_Datuma"
        Me.FEE_Datuma.ReadOnly = True
        Me.FEE_Datuma.Size = New System.Drawing.Size(89, 20)
        Me.FEE_Datuma.TabIndex = 94
        Me.FEE_Datuma.TabStop = False
        '
        'FEE_Taga
        '
        Me.FEE_Taga.Location = New System.Drawing.Point(242, 209)
        Me.FEE_Taga.Name = "FEE_Taga"
        Me.FEE_Taga.ReadOnly = True
        Me.FEE_Taga.Size = New System.Drawing.Size(89, 20)
        Me.FEE_Taga.TabIndex = 93
        Me.FEE_Taga.TabStop = False
        '
        'FBE_Datuma
        '
        Me.FBE_Datuma.Location = New System.Drawing.Point(337, 184)
        Me.FBE_Datuma.Name = "FBE_Datuma"
        Me.FBE_Datuma.ReadOnly = True
        Me.FBE_Datuma.Size = New System.Drawing.Size(89, 20)
        Me.FBE_Datuma.TabIndex = 92
        Me.FBE_Datuma.TabStop = False
        '
        'FBE_Taga
        '
        Me.FBE_Taga.Location = New System.Drawing.Point(242, 183)
        Me.FBE_Taga.Name = "FBE_Taga"
        Me.FBE_Taga.ReadOnly = True
        Me.FBE_Taga.Size = New System.Drawing.Size(89, 20)
        Me.FBE_Taga.TabIndex = 91
        Me.FBE_Taga.TabStop = False
        '
        'FE_Datuma
        '
        Me.FE_Datuma.Location = New System.Drawing.Point(337, 158)
        Me.FE_Datuma.Name = "FE_Datuma"
        Me.FE_Datuma.ReadOnly = True
        Me.FE_Datuma.Size = New System.Drawing.Size(89, 20)
        Me.FE_Datuma.TabIndex = 90
        Me.FE_Datuma.TabStop = False
        '
        'FE_Taga
        '
        Me.FE_Taga.Location = New System.Drawing.Point(242, 157)
        Me.FE_Taga.Name = "FE_Taga"
        Me.FE_Taga.ReadOnly = True
        Me.FE_Taga.Size = New System.Drawing.Size(89, 20)
        Me.FE_Taga.TabIndex = 89
        Me.FE_Taga.TabStop = False
        '
        'FB_Datuma
        '
        Me.FB_Datuma.Location = New System.Drawing.Point(337, 132)
        Me.FB_Datuma.Name = "FB_Datuma"
        Me.FB_Datuma.ReadOnly = True
        Me.FB_Datuma.Size = New System.Drawing.Size(89, 20)
        Me.FB_Datuma.TabIndex = 88
        Me.FB_Datuma.TabStop = False
        '
        'FB_Taga
        '
        Me.FB_Taga.Location = New System.Drawing.Point(242, 131)
        Me.FB_Taga.Name = "FB_Taga"
        Me.FB_Taga.ReadOnly = True
        Me.FB_Taga.Size = New System.Drawing.Size(89, 20)
        Me.FB_Taga.TabIndex = 87
        Me.FB_Taga.TabStop = False
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(9, 99)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(190, 17)
        Me.CheckBox2.TabIndex = 86
        Me.CheckBox2.TabStop = False
        Me.CheckBox2.Text = "Frühgeburt i.S. Mutterschutzgesetz"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(9, 76)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(101, 17)
        Me.CheckBox1.TabIndex = 85
        Me.CheckBox1.TabStop = False
        Me.CheckBox1.Text = "Mehrlingsgeburt"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'GebDat2
        '
        Me.GebDat2.Calendar.AccessibleName = ""
        Me.GebDat2.Calendar.UIStrings.Content = New String() {"&Clear:&Löschen", "&Today:&Heute"}
        Me.GebDat2.DisplayFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.GebDat2.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.GebDat2.EditFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.GebDat2.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.GebDat2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GebDat2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GebDat2.Location = New System.Drawing.Point(242, 52)
        Me.GebDat2.Name = "GebDat2"
        Me.GebDat2.Size = New System.Drawing.Size(102, 21)
        Me.GebDat2.TabIndex = 2
        Me.GebDat2.Tag = Nothing
        '
        'GebDat1
        '
        Me.GebDat1.Calendar.AccessibleName = ""
        Me.GebDat1.Calendar.UIStrings.Content = New String() {"&Clear:&Löschen", "&Today:&Heute"}
        Me.GebDat1.DisplayFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.GebDat1.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.GebDat1.EditFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.GebDat1.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.GebDat1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GebDat1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GebDat1.Location = New System.Drawing.Point(242, 25)
        Me.GebDat1.Name = "GebDat1"
        Me.GebDat1.Size = New System.Drawing.Size(102, 21)
        Me.GebDat1.TabIndex = 1
        Me.GebDat1.Tag = Nothing
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 212)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(74, 13)
        Me.Label15.TabIndex = 76
        Me.Label15.Text = "Elternzeitende"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 186)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(82, 13)
        Me.Label16.TabIndex = 75
        Me.Label16.Text = "Elternzeitbeginn"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 55)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(139, 13)
        Me.Label9.TabIndex = 74
        Me.Label9.Text = "Tatsächlicher Geburtstermin"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(552, 195)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(97, 37)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "Berechnen"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 160)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(92, 13)
        Me.Label5.TabIndex = 69
        Me.Label5.Text = "Mutterschutzende"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 134)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 13)
        Me.Label6.TabIndex = 68
        Me.Label6.Text = "Mutterschutzbeginn"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 28)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(130, 13)
        Me.Label8.TabIndex = 67
        Me.Label8.Text = "Errechneter Geburtstermin"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.combo7)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(659, 59)
        Me.GroupBox4.TabIndex = 96
        Me.GroupBox4.TabStop = False
        '
        'combo7
        '
        Me.combo7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.combo7.FormattingEnabled = True
        Me.combo7.Items.AddRange(New Object() {"außergerichtliche Rechtsbehelfsfrist bei Verwaltungsakten des Finanzamtes", "Klage vor dem Finanzgericht", "Mutterschutzfristen und Elternzeit", "Kündigungsfristen", "BGB-Fristen"})
        Me.combo7.Location = New System.Drawing.Point(242, 13)
        Me.combo7.Name = "combo7"
        Me.combo7.Size = New System.Drawing.Size(407, 21)
        Me.combo7.TabIndex = 32
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(26, 13)
        Me.Label10.TabIndex = 31
        Me.Label10.Text = "Frist"
        '
        'EG
        '
        Me.EG.ColumnInfo = "6,1,0,0,0,85,Columns:"
        Me.EG.Location = New System.Drawing.Point(10000, 10000)
        Me.EG.Name = "EG"
        Me.EG.Rows.Count = 150
        Me.EG.Rows.DefaultSize = 17
        Me.EG.Size = New System.Drawing.Size(65, 48)
        Me.EG.TabIndex = 94
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Label85)
        Me.TabPage5.Controls.Add(Me.Steuertermine)
        Me.TabPage5.Controls.Add(Me.Label84)
        Me.TabPage5.Controls.Add(Me.Label1)
        Me.TabPage5.Controls.Add(Me.Label4)
        Me.TabPage5.Controls.Add(Me.Label3)
        Me.TabPage5.Controls.Add(Me.Combo5)
        Me.TabPage5.Controls.Add(Me.Label2)
        Me.TabPage5.Controls.Add(Me.GroupBox1)
        Me.TabPage5.Controls.Add(Me.GroupBox8)
        Me.TabPage5.Controls.Add(Me.Combo4)
        Me.TabPage5.Controls.Add(Me.Label22)
        Me.TabPage5.Controls.Add(Me.JahrK)
        Me.TabPage5.Location = New System.Drawing.Point(4, 23)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(1008, 633)
        Me.TabPage5.TabIndex = 5
        Me.TabPage5.Text = "Steuer- und SV-Termine"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.BackColor = System.Drawing.Color.LimeGreen
        Me.Label85.Location = New System.Drawing.Point(139, 261)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(37, 13)
        Me.Label85.TabIndex = 34
        Me.Label85.Text = "          "
        '
        'Steuertermine
        '
        Me.Steuertermine.Location = New System.Drawing.Point(686, 9)
        Me.Steuertermine.Name = "Steuertermine"
        Me.Steuertermine.Size = New System.Drawing.Size(34, 23)
        Me.Steuertermine.TabIndex = 32
        Me.Steuertermine.Text = "..."
        Me.Steuertermine.UseVisualStyleBackColor = True
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.BackColor = System.Drawing.Color.Red
        Me.Label84.Location = New System.Drawing.Point(16, 261)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(34, 13)
        Me.Label84.TabIndex = 33
        Me.Label84.Text = "         "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(358, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 13)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "Zusatzanzeige"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Beige
        Me.Label4.Location = New System.Drawing.Point(909, 261)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 13)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "Arbeitstage :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Window
        Me.Label3.Location = New System.Drawing.Point(182, 261)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "Label3"
        '
        'Combo5
        '
        Me.Combo5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo5.FormattingEnabled = True
        Me.Combo5.Items.AddRange(New Object() {"keine", "Spezielle Jahrestage", "Termine Steuern und Sozialversicherung"})
        Me.Combo5.Location = New System.Drawing.Point(440, 9)
        Me.Combo5.Name = "Combo5"
        Me.Combo5.Size = New System.Drawing.Size(240, 21)
        Me.Combo5.TabIndex = 30
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Window
        Me.Label2.Location = New System.Drawing.Point(56, 261)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "= Feiertage"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.fgE)
        Me.GroupBox1.Controls.Add(Me.Ffg)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 36)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(997, 217)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        '
        'fgE
        '
        Me.fgE.AllowEditing = False
        Me.fgE.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgE.ColumnInfo = resources.GetString("fgE.ColumnInfo")
        Me.fgE.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgE.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgE.Location = New System.Drawing.Point(7, 19)
        Me.fgE.Name = "fgE"
        Me.fgE.Rows.DefaultSize = 17
        Me.fgE.Size = New System.Drawing.Size(482, 192)
        Me.fgE.StyleInfo = resources.GetString("fgE.StyleInfo")
        Me.fgE.TabIndex = 5
        '
        'Ffg
        '
        Me.Ffg.AllowEditing = False
        Me.Ffg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.Ffg.ColumnInfo = resources.GetString("Ffg.ColumnInfo")
        Me.Ffg.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.Ffg.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.Ffg.Location = New System.Drawing.Point(576, 19)
        Me.Ffg.Name = "Ffg"
        Me.Ffg.Rows.DefaultSize = 17
        Me.Ffg.Rows.Fixed = 0
        Me.Ffg.Size = New System.Drawing.Size(433, 192)
        Me.Ffg.StyleInfo = resources.GetString("Ffg.StyleInfo")
        Me.Ffg.TabIndex = 4
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.grid)
        Me.GroupBox8.Location = New System.Drawing.Point(3, 283)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(997, 339)
        Me.GroupBox8.TabIndex = 3
        Me.GroupBox8.TabStop = False
        '
        'grid
        '
        Me.grid.AllowEditing = False
        Me.grid.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.grid.ColumnInfo = resources.GetString("grid.ColumnInfo")
        Me.grid.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.grid.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.grid.Location = New System.Drawing.Point(6, 7)
        Me.grid.Name = "grid"
        Me.grid.Rows.Count = 13
        Me.grid.Rows.DefaultSize = 17
        Me.grid.Size = New System.Drawing.Size(985, 312)
        Me.grid.StyleInfo = resources.GetString("grid.StyleInfo")
        Me.grid.TabIndex = 3
        '
        'Combo4
        '
        Me.Combo4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo4.FormattingEnabled = True
        Me.Combo4.Items.AddRange(New Object() {"Deutschland-Gesamt", "Baden-Württemberg", "Bayern", "Berlin, Bremen, Hamburg", "Brandenburg", "Hessen", "Mecklenburg-Vorpommern", "Niedersachsen", "Nordrhein-Westfalen", "Rheinland-Pfalz", "Saarland", "Sachsen", "Sachsen-Anhalt", "Schleswig-Holstein", "Thüringen"})
    End Sub

#End Region
End Class
