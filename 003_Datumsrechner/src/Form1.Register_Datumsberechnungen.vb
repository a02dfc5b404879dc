Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        '
        'Combo4
        '
        Combo4.Location = New System.Drawing.Point(174, 9)
        Combo4.Name = "Combo4"
        Combo4.Size = New System.Drawing.Size(177, 21)
        Combo4.TabIndex = 29
        '
        'Label22
        '
        Label22.AutoSize = True
        Label22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Label22.Location = New System.Drawing.Point(7, 12)
        Label22.Name = "Label22"
        Label22.Size = New System.Drawing.Size(28, 13)
        Label22.TabIndex = 28
        Label22.Text = "Jahr"
        '
        'JahrK
        '
        JahrK.DataType = GetType(Double)
        JahrK.DisplayFormat.FormatType = CType(3, C1.Win.[C1Input].FormatTypeEnum)
        JahrK.DisplayFormat.Inherit = CType(220, C1.Win.[C1Input].FormatInfoInheritFlags)
        JahrK.EditFormat.FormatType = CType(10, C1.Win.[C1Input].FormatTypeEnum)
        JahrK.EditFormat.Inherit = CType(220, C1.Win.[C1Input].FormatInfoInheritFlags)
        JahrK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        JahrK.ForeColor = System.Drawing.SystemColors.ControlText
        JahrK.Location = New System.Drawing.Point(83, 9)
        JahrK.MaxLength = 4
        JahrK.Name = "JahrK"
        JahrK.Size = New System.Drawing.Size(85, 21)
        JahrK.TabIndex = 27
        JahrK.Tag = Nothing
        JahrK.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabPage2
        '
        TabPage2.Controls.Add(Me.GroupBox7d)
        TabPage2.Controls.Add(Me.GroupBox7b)
        TabPage2.Controls.Add(Me.GroupBox7a)
        TabPage2.Controls.Add(Me.GroupBox10)
        TabPage2.Controls.Add(Me.GroupBox7)
        TabPage2.Location = New System.Drawing.Point(4, 23)
        TabPage2.Name = "TabPage2"
        TabPage2.Padding = New System.Windows.Forms.Padding(3)
        TabPage2.Size = New System.Drawing.Size(1008, 633)
        TabPage2.TabIndex = 1
        TabPage2.Text = "Datums-Berechnungen"
        TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox7d
        '
        GroupBox7d.Controls.Add(Me.combo19)
        GroupBox7d.Controls.Add(Me.Label90)
        GroupBox7d.Controls.Add(Me.combo18)
        GroupBox7d.Controls.Add(Me.Label89)
        GroupBox7d.Controls.Add(Me.combo17)
        GroupBox7d.Controls.Add(Me.Button9)
        GroupBox7d.Controls.Add(Me.fgT)
        GroupBox7d.Controls.Add(Me.Label88)
        GroupBox7d.Controls.Add(Me.BetragB)
        GroupBox7d.Controls.Add(Me.Label86)
        GroupBox7d.Controls.Add(Me.Bis_dat)
        GroupBox7d.Controls.Add(Me.Label87)
        GroupBox7d.Controls.Add(Me.Von_dat)
        GroupBox7d.Location = New System.Drawing.Point(6, 71)
        GroupBox7d.Name = "GroupBox7d"
        GroupBox7d.Size = New System.Drawing.Size(492, 340)
        GroupBox7d.TabIndex = 100
        GroupBox7d.TabStop = False
        '
        'combo19
        '
        combo19.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        combo19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        combo19.ForeColor = System.Drawing.SystemColors.ControlText
        combo19.FormattingEnabled = True
        combo19.Items.AddRange(New Object() {"1 €", "10 €", "100 €", "1.000 €", "10.000 €", "100.000 €"})
        combo19.Location = New System.Drawing.Point(209, 127)
        combo19.Name = "combo19"
        combo19.Size = New System.Drawing.Size(84, 21)
        combo19.TabIndex = 36
        '
        'Label90
        '
        Label90.AutoSize = True
        Label90.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label90.ForeColor = System.Drawing.SystemColors.ControlText
        Label90.Location = New System.Drawing.Point(7, 130)
        Label90.Name = "Label90"
        Label90.Size = New System.Drawing.Size(44, 13)
        Label90.TabIndex = 96
        Label90.Text = "Runden"
        '
        'combo18
        '
        combo18.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        combo18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        combo18.ForeColor = System.Drawing.SystemColors.ControlText
        combo18.FormattingEnabled = True
        combo18.Items.AddRange(New Object() {"Nein", "Betrag", "Restbetrag"})
        combo18.Location = New System.Drawing.Point(101, 127)
        combo18.Name = "combo18"
        combo18.Size = New System.Drawing.Size(102, 21)
        combo18.TabIndex = 35
        '
        'Label89
        '
        Label89.AutoSize = True
        Label89.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label89.ForeColor = System.Drawing.SystemColors.ControlText
        Label89.Location = New System.Drawing.Point(7, 103)
        Label89.Name = "Label89"
        Label89.Size = New System.Drawing.Size(88, 13)
        Label89.TabIndex = 94
        Label89.Text = "Kostenverteilung"
        '
        'combo17
        '
        combo17.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        combo17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        combo17.ForeColor = System.Drawing.SystemColors.ControlText
        combo17.FormattingEnabled = True
        combo17.Items.AddRange(New Object() {"Jahresweise", "Monatsweise"})
        combo17.Location = New System.Drawing.Point(101, 100)
        combo17.Name = "combo17"
        combo17.Size = New System.Drawing.Size(102, 21)
        combo17.TabIndex = 34
        '
        'Button9
        '
        Button9.Location = New System.Drawing.Point(403, 280)
        Button9.Name = "Button9"
        Button9.Size = New System.Drawing.Size(83, 38)
        Button9.TabIndex = 37
        Button9.Text = "Berechnen"
        Button9.UseVisualStyleBackColor = True
        '
        'fgT
        '
        fgT.ColumnInfo = resources.GetString("fgT.ColumnInfo")
        fgT.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        fgT.Location = New System.Drawing.Point(10, 154)
        fgT.Name = "fgT"
        fgT.Rows.DefaultSize = 17
        fgT.Size = New System.Drawing.Size(391, 161)
        fgT.StyleInfo = resources.GetString("fgT.StyleInfo")
        fgT.TabIndex = 91
        fgT.TabStop = False
        '
        'Label88
        '
        Label88.AutoSize = True
        Label88.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label88.ForeColor = System.Drawing.SystemColors.ControlText
        Label88.Location = New System.Drawing.Point(6, 76)
        Label88.Name = "Label88"
        Label88.Size = New System.Drawing.Size(39, 13)
        Label88.TabIndex = 90
        Label88.Text = "Betrag"
        '
        'BetragB
        '
        BetragB.DataType = GetType(Double)
        BetragB.DisplayFormat.FormatType = CType(6, C1.Win.[C1Input].FormatTypeEnum)
        BetragB.DisplayFormat.Inherit = CType(220, C1.Win.[C1Input].FormatInfoInheritFlags)
        BetragB.EmptyAsNull = True
        BetragB.ErrorInfo.ShowErrorMessage = False
        BetragB.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        BetragB.ForeColor = System.Drawing.SystemColors.ControlText
        BetragB.Location = New System.Drawing.Point(101, 73)
        BetragB.MaxLength = 10000
        BetragB.Name = "BetragB"
        BetragB.NumericInputKeys = CType(232, C1.Win.[C1Input].NumericInputKeyFlags)
        BetragB.Size = New System.Drawing.Size(102, 21)
        BetragB.TabIndex = 33
        BetragB.Tag = Nothing
        BetragB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label86
        '
        Label86.AutoSize = True
        Label86.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label86.ForeColor = System.Drawing.SystemColors.ControlText
        Label86.Location = New System.Drawing.Point(6, 49)
        Label86.Name = "Label86"
        Label86.Size = New System.Drawing.Size(55, 13)
        Label86.TabIndex = 34
        Label86.Text = "Enddatum"
        '
        'Bis_dat
        '
        Bis_dat.Calendar.ShowWeekNumbers = True
        Bis_dat.Calendar.UIStrings.Content = New String() {"&Clear:&Löschen", "&Today:&Heute"}
        Bis_dat.DisplayFormat.FormatType = CType(18, C1.Win.[C1Input].FormatTypeEnum)
        Bis_dat.DisplayFormat.Inherit = CType(220, C1.Win.[C1Input].FormatInfoInheritFlags)
        Bis_dat.EditFormat.FormatType = CType(18, C1.Win.[C1Input].FormatTypeEnum)
        Bis_dat.EditFormat.Inherit = CType(220, C1.Win.[C1Input].FormatInfoInheritFlags)
        Bis_dat.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Bis_dat.ForeColor = System.Drawing.SystemColors.ControlText
        Bis_dat.Location = New System.Drawing.Point(101, 46)
        Bis_dat.Name = "Bis_dat"
        Bis_dat.Size = New System.Drawing.Size(102, 21)
        Bis_dat.TabIndex = 32
        Bis_dat.Tag = Nothing
        '
        'Label87
        '
        Label87.AutoSize = True
        Label87.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label87.ForeColor = System.Drawing.SystemColors.ControlText
        Label87.Location = New System.Drawing.Point(6, 22)
        Label87.Name = "Label87"
        Label87.Size = New System.Drawing.Size(61, 13)
        Label87.TabIndex = 33
        Label87.Text = "Startdatum"
        '
        'Von_dat
        '
        Von_dat.Calendar.ShowWeekNumbers = True
        Von_dat.Calendar.UIStrings.Content = New String() {"&Clear:&Löschen", "&Today:&Heute"}
        Von_dat.DisplayFormat.FormatType = CType(18, C1.Win.[C1Input].FormatTypeEnum)
        Von_dat.DisplayFormat.Inherit = CType(220, C1.Win.[C1Input].FormatInfoInheritFlags)
        Von_dat.EditFormat.FormatType = CType(18, C1.Win.[C1Input].FormatTypeEnum)
        Von_dat.EditFormat.Inherit = CType(220, C1.Win.[C1Input].FormatInfoInheritFlags)
        Von_dat.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Von_dat.ForeColor = System.Drawing.SystemColors.ControlText
        Von_dat.Location = New System.Drawing.Point(101, 19)
        Von_dat.Name = "Von_dat"
        Von_dat.Size = New System.Drawing.Size(102, 21)
        Von_dat.TabIndex = 31
        Von_dat.Tag = Nothing
        '
        'GroupBox7b
        '
        GroupBox7b.Controls.Add(Me.F1_Std)
        GroupBox7b.Controls.Add(Me.Label62)
        GroupBox7b.Controls.Add(Me.Label61)
        GroupBox7b.Controls.Add(Me.F2_Tage)
        GroupBox7b.Controls.Add(Me.Label60)
        GroupBox7b.Controls.Add(Me.F1_Tage)
        GroupBox7b.Controls.Add(Me.Label58)
        GroupBox7b.Controls.Add(Me.Label55)
        GroupBox7b.Controls.Add(Me.F_Tage)
        GroupBox7b.Controls.Add(Me.Label54)
        GroupBox7b.Controls.Add(Me.Combo13)
        GroupBox7b.Controls.Add(Me.Label53)
        GroupBox7b.Controls.Add(Me.A_Stunden)
        GroupBox7b.Controls.Add(Me.Label52)
        GroupBox7b.Controls.Add(Me.A_Tage)
        GroupBox7b.Controls.Add(Me.Label51)
        GroupBox7b.Controls.Add(Me.Label50)
        GroupBox7b.Controls.Add(Me.Label49)
        GroupBox7b.Controls.Add(Me.Label48)
        GroupBox7b.Controls.Add(Me.Label47)
        GroupBox7b.Controls.Add(Me.Label46)
        GroupBox7b.Controls.Add(Me.Label45)
        GroupBox7b.Controls.Add(Me.Label41)
        GroupBox7b.Controls.Add(Me.Label39)
        GroupBox7b.Controls.Add(Me.Label38)
        GroupBox7b.Controls.Add(Me.T7)
        GroupBox7b.Controls.Add(Me.T6)
        GroupBox7b.Controls.Add(Me.T5)
        GroupBox7b.Controls.Add(Me.T4)
        GroupBox7b.Controls.Add(Me.T3)
        GroupBox7b.Controls.Add(Me.T2)
        GroupBox7b.Controls.Add(Me.T1)
        GroupBox7b.Controls.Add(Me.Label42)
        GroupBox7b.Controls.Add(Me.GesTage)
        GroupBox7b.Controls.Add(Me.Button6)
        GroupBox7b.Controls.Add(Me.Label43)
        GroupBox7b.Controls.Add(Me.EDAtb)
        GroupBox7b.Controls.Add(Me.Label44)
        GroupBox7b.Controls.Add(Me.StDAtb)
        GroupBox7b.Location = New System.Drawing.Point(12000, 200)
        GroupBox7b.Name = "GroupBox7b"
        GroupBox7b.Size = New System.Drawing.Size(716, 286)
        GroupBox7b.TabIndex = 99
        GroupBox7b.TabStop = False
        '
        'F1_Std
        '
        F1_Std.Location = New System.Drawing.Point(266, 221)
        F1_Std.Name = "F1_Std"
        F1_Std.ReadOnly = True
        F1_Std.Size = New System.Drawing.Size(34, 20)
        F1_Std.TabIndex = 86
        F1_Std.TabStop = False
        F1_Std.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label62
        '
        Label62.AutoSize = True
        Label62.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label62.ForeColor = System.Drawing.SystemColors.ControlText
        Label62.Location = New System.Drawing.Point(251, 224)
        Label62.Name = "Label62"
        Label62.Size = New System.Drawing.Size(11, 13)
        Label62.TabIndex = 84
        Label62.Text = "/"
        '
        'Label61
        '
        Label61.AutoSize = True
        Label61.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label61.ForeColor = System.Drawing.SystemColors.ControlText
        Label61.Location = New System.Drawing.Point(306, 250)
        Label61.Name = "Label61"
        Label61.Size = New System.Drawing.Size(335, 13)
        Label61.TabIndex = 83
        Label61.Text = "Feiertage, die nicht auf einen Arbeitstag gem. Arbeistzeitprofil fallen"
        '
        'F2_Tage
        '
        F2_Tage.Location = New System.Drawing.Point(211, 247)
        F2_Tage.Name = "F2_Tage"
        F2_Tage.ReadOnly = True
        F2_Tage.Size = New System.Drawing.Size(34, 20)
        F2_Tage.TabIndex = 82
        F2_Tage.TabStop = False
        F2_Tage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label60
        '
        Label60.AutoSize = True
        Label60.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label60.ForeColor = System.Drawing.SystemColors.ControlText
        Label60.Location = New System.Drawing.Point(306, 224)
        Label60.Name = "Label60"
        Label60.Size = New System.Drawing.Size(364, 13)
        Label60.TabIndex = 81
        Label60.Text = "Tage/Arbeitsstunden, die auf einen Arbeitstag gem. Arbeistzeitprofil fallen"
        '
        'F1_Tage
        '
        F1_Tage.Location = New System.Drawing.Point(211, 221)
        F1_Tage.Name = "F1_Tage"
        F1_Tage.ReadOnly = True
        F1_Tage.Size = New System.Drawing.Size(34, 20)
        F1_Tage.TabIndex = 80
        F1_Tage.TabStop = False
        F1_Tage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label58
        '
        Label58.AutoSize = True
        Label58.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label58.ForeColor = System.Drawing.SystemColors.ControlText
        Label58.Location = New System.Drawing.Point(154, 224)
        Label58.Name = "Label58"
        Label58.Size = New System.Drawing.Size(44, 13)
        Label58.TabIndex = 79
        Label58.Text = ": davon"
        '
        'Label55
        '
        Label55.AutoSize = True
        Label55.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label55.ForeColor = System.Drawing.SystemColors.ControlText
        Label55.Location = New System.Drawing.Point(6, 224)
        Label55.Name = "Label55"
        Label55.Size = New System.Drawing.Size(53, 13)
        Label55.TabIndex = 76
        Label55.Text = "Feiertage"
        '
        'F_Tage
        '
        F_Tage.Location = New System.Drawing.Point(101, 221)
        F_Tage.Name = "F_Tage"
        F_Tage.ReadOnly = True
        F_Tage.Size = New System.Drawing.Size(36, 20)
        F_Tage.TabIndex = 75
        F_Tage.TabStop = False
        F_Tage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label54
        '
        Label54.AutoSize = True
        Label54.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label54.ForeColor = System.Drawing.SystemColors.ControlText
        Label54.Location = New System.Drawing.Point(6, 70)
        Label54.Name = "Label54"
        Label54.Size = New System.Drawing.Size(62, 13)
        Label54.TabIndex = 74
        Label54.Text = "Bundesland"
        '
        'Combo13
        '
        Combo13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Combo13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Combo13.ForeColor = System.Drawing.SystemColors.ControlText
        Combo13.FormattingEnabled = True
        Combo13.Items.AddRange(New Object() {"Baden-Württemberg", "Bayern", "Berlin, Bremen, Hamburg", "Brandenburg", "Hessen", "Mecklenburg-Vorpommern", "Niedersachsen", "Nordrhein-Westfalen", "Rheinland-Pfalz", "Saarland", "Sachsen", "Sachsen-Anhalt", "Schleswig-Holstein", "Thüringen"})
        Combo13.Location = New System.Drawing.Point(101, 67)
        Combo13.Name = "Combo13"
        Combo13.Size = New System.Drawing.Size(177, 21)
        Combo13.TabIndex = 3
        '
        'Label53
        '
        Label53.AutoSize = True
        Label53.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label53.ForeColor = System.Drawing.SystemColors.ControlText
        Label53.Location = New System.Drawing.Point(6, 198)
        Label53.Name = "Label53"
        Label53.Size = New System.Drawing.Size(80, 13)
        Label53.TabIndex = 72
        Label53.Text = "Arbeitsstunden"
        '
        'A_Stunden
        '
        A_Stunden.Location = New System.Drawing.Point(101, 195)
        A_Stunden.Name = "A_Stunden"
        A_Stunden.ReadOnly = True
        A_Stunden.Size = New System.Drawing.Size(36, 20)
        A_Stunden.TabIndex = 71
        A_Stunden.TabStop = False
        A_Stunden.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label52
        '
        Label52.AutoSize = True
        Label52.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label52.ForeColor = System.Drawing.SystemColors.ControlText
        Label52.Location = New System.Drawing.Point(6, 172)
        Label52.Name = "Label52"
        Label52.Size = New System.Drawing.Size(63, 13)
        Label52.TabIndex = 70
        Label52.Text = "Arbeitstage"
        '
        'A_Tage
        '
        A_Tage.Location = New System.Drawing.Point(101, 169)
        A_Tage.Name = "A_Tage"
        A_Tage.ReadOnly = True
        A_Tage.Size = New System.Drawing.Size(36, 20)
        A_Tage.TabIndex = 69
        A_Tage.TabStop = False
        A_Tage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label51
        '
        Label51.AutoSize = True
        Label51.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label51.ForeColor = System.Drawing.SystemColors.ControlText
        Label51.Location = New System.Drawing.Point(209, 43)
        Label51.Name = "Label51"
        Label51.Size = New System.Drawing.Size(76, 13)
        Label51.TabIndex = 68
        Label51.Text = "(einschließlich)"
        '
        'Label50
        '
        Label50.AutoSize = True
        Label50.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label50.ForeColor = System.Drawing.SystemColors.ControlText
        Label50.Location = New System.Drawing.Point(209, 16)
        Label50.Name = "Label50"
        Label50.Size = New System.Drawing.Size(76, 13)
        Label50.TabIndex = 67
        Label50.Text = "(einschließlich)"
        '
        'Label49
        '
        Label49.AutoSize = True
        Label49.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label49.ForeColor = System.Drawing.SystemColors.ControlText
        Label49.Location = New System.Drawing.Point(284, 100)
        Label49.Name = "Label49"
        Label49.Size = New System.Drawing.Size(19, 13)
        Label49.TabIndex = 66
        Label49.Text = "So"
        '
        'Label48
        '
        Label48.AutoSize = True
        Label48.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label48.ForeColor = System.Drawing.SystemColors.ControlText
        Label48.Location = New System.Drawing.Point(254, 100)
        Label48.Name = "Label48"
        Label48.Size = New System.Drawing.Size(19, 13)
        Label48.TabIndex = 65
        Label48.Text = "Sa"
        '
        'Label47
        '
        Label47.AutoSize = True
        Label47.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label47.ForeColor = System.Drawing.SystemColors.ControlText
        Label47.Location = New System.Drawing.Point(224, 100)
        Label47.Name = "Label47"
        Label47.Size = New System.Drawing.Size(17, 13)
        Label47.TabIndex = 64
        Label47.Text = "Fr"
        '
        'Label46
        '
        Label46.AutoSize = True
        Label46.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Label46.Location = New System.Drawing.Point(194, 100)
        Label46.Name = "Label46"
        Label46.Size = New System.Drawing.Size(20, 13)
        Label46.TabIndex = 63
        Label46.Text = "Do"
        '
        'Label45
        '
        Label45.AutoSize = True
        Label45.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label45.ForeColor = System.Drawing.SystemColors.ControlText
        Label45.Location = New System.Drawing.Point(164, 100)
        Label45.Name = "Label45"
        Label45.Size = New System.Drawing.Size(17, 13)
        Label45.TabIndex = 62
        Label45.Text = "Mi"
        '
        'Label41
        '
        Label41.AutoSize = True
        Label41.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label41.ForeColor = System.Drawing.SystemColors.ControlText
        Label41.Location = New System.Drawing.Point(134, 100)
        Label41.Name = "Label41"
        Label41.Size = New System.Drawing.Size(16, 13)
        Label41.TabIndex = 61
        Label41.Text = "Di"
        '
        'Label39
        '
        Label39.AutoSize = True
        Label39.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Label39.Location = New System.Drawing.Point(102, 100)
        Label39.Name = "Label39"
        Label39.Size = New System.Drawing.Size(21, 13)
        Label39.TabIndex = 60
        Label39.Text = "Mo"
        '
        'Label38
        '
        Label38.AutoSize = True
        Label38.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Label38.Location = New System.Drawing.Point(6, 119)
        Label38.Name = "Label38"
        Label38.Size = New System.Drawing.Size(80, 13)
        Label38.TabIndex = 59
        Label38.Text = "Arbeitsstunden"
        '
        'T7
        '
        T7.DataType = GetType(Double)
        T7.DisplayFormat.FormatType = CType(3, C1.Win.[C1Input].FormatTypeEnum)
        T7.DisplayFormat.Inherit = CType(220, C1.Win.[C1Input].FormatInfoInheritFlags)
        T7.EditFormat.FormatType = CType(10, C1.Win.[C1Input].FormatTypeEnum)
        T7.EditFormat.Inherit = CType(220, C1.Win.[C1Input].FormatInfoInheritFlags)
        T7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        T7.ForeColor = System.Drawing.SystemColors.ControlText
        T7.Location = New System.Drawing.Point(281, 116)
        T7.MaxLength = 2
        T7.Name = "T7"
        T7.NumericInputKeys = CType(232, C1.Win.[C1Input].NumericInputKeyFlags)
        T7.Size = New System.Drawing.Size(24, 21)
        T7.TabIndex = 10
        T7.Tag = Nothing
        T7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T6
        '
        T6.DataType = GetType(Double)
        T6.DisplayFormat.FormatType = CType(3, C1.Win.[C1Input].FormatTypeEnum)
        T6.DisplayFormat.Inherit = CType(220, C1.Win.[C1Input].FormatInfoInheritFlags)
        T6.EditFormat.FormatType = CType(10, C1.Win.[C1Input].FormatTypeEnum)
        T6.EditFormat.Inherit = CType(220, C1.Win.[C1Input].FormatInfoInheritFlags)
        T6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        T6.ForeColor = System.Drawing.SystemColors.ControlText
        T6.Location = New System.Drawing.Point(251, 116)
        T6.MaxLength = 2
        T6.Name = "T6"
        T6.NumericInputKeys = CType(232, C1.Win.[C1Input].NumericInputKeyFlags)
        T6.Size = New System.Drawing.Size(24, 21)
        T6.TabIndex = 9
        T6.Tag = Nothing
        T6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T5
        '
        T5.DataType = GetType(Double)
        T5.DisplayFormat.FormatType = CType(3, C1.Win.[C1Input].FormatTypeEnum)
        T5.DisplayFormat.Inherit = CType(220, C1.Win.[C1Input].FormatInfoInheritFlags)
        T5.EditFormat.FormatType = CType(10, C1.Win.[C1Input].FormatTypeEnum)
        T5.EditFormat.Inherit = CType(220, C1.Win.[C1Input].FormatInfoInheritFlags)
        T5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        T5.ForeColor = System.Drawing.SystemColors.ControlText
        T5.Location = New System.Drawing.Point(221, 116)
        T5.MaxLength = 2
        T5.Name = "T5"
        T5.NumericInputKeys = CType(232, C1.Win.[C1Input].NumericInputKeyFlags)
        T5.Size = New System.Drawing.Size(24, 21)
        T5.TabIndex = 8
        T5.Tag = Nothing
        T5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T4
        '
        T4.DataType = GetType(Double)
        T4.DisplayFormat.FormatType = CType(3, C1.Win.[C1Input].FormatTypeEnum)
        T4.DisplayFormat.Inherit = CType(220, C1.Win.[C1Input].FormatInfoInheritFlags)
        T4.EditFormat.FormatType = CType(10, C1.Win.[C1Input].FormatTypeEnum)
        T4.EditFormat.Inherit = CType(220, C1.Win.[C1Input].FormatInfoInheritFlags)
        T4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        T4.ForeColor = System.Drawing.SystemColors.ControlText
        T4.Location = New System.Drawing.Point(191, 116)
        T4.MaxLength = 2
        T4.Name = "T4"
        T4.NumericInputKeys = CType(232, C1.Win.[C1Input].NumericInputKeyFlags)
        T4.Size = New System.Drawing.Size(24, 21)
        T4.TabIndex = 7
        T4.Tag = Nothing
        T4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T3
        '
        T3.DataType = GetType(Double)
        T3.DisplayFormat.FormatType = CType(3, C1.Win.[C1Input].FormatTypeEnum)
        T3.DisplayFormat.Inherit = CType(220, C1.Win.[C1Input].FormatInfoInheritFlags)
        T3.EditFormat.FormatType = CType(10, C1.Win.[C1Input].FormatTypeEnum)
        T3.EditFormat.Inherit = CType(220, C1.Win.[C1Input].FormatInfoInheritFlags)
        T3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        T3.ForeColor = System.Drawing.SystemColors.ControlText
        T3.Location = New System.Drawing.Point(161, 116)
        T3.MaxLength = 2
        T3.Name = "T3"
        T3.NumericInputKeys = CType(232, C1.Win.[C1Input].NumericInputKeyFlags)
        T3.Size = New System.Drawing.Size(24, 21)
        T3.TabIndex = 6
        T3.Tag = Nothing
        T3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T2
        '
        T2.DataType = GetType(Double)
        T2.DisplayFormat.FormatType = CType(3, C1.Win.[C1Input].FormatTypeEnum)
        T2.DisplayFormat.Inherit = CType(220, C1.Win.[C1Input].FormatInfoInheritFlags)
        T2.EditFormat.FormatType = CType(10, C1.Win.[C1Input].FormatTypeEnum)
        T2.EditFormat.Inherit = CType(220, C1.Win.[C1Input].FormatInfoInheritFlags)
        T2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        T2.ForeColor = System.Drawing.SystemColors.ControlText
        T2.Location = New System.Drawing.Point(131, 116)
        T2.MaxLength = 2
        T2.Name = "T2"
        T2.NumericInputKeys = CType(232, C1.Win.[C1Input].NumericInputKeyFlags)
        T2.Size = New System.Drawing.Size(24, 21)
        T2.TabIndex = 5
        T2.Tag = Nothing
        T2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T1
        '
        T1.DataType = GetType(Double)
        T1.DisplayFormat.FormatType = CType(3, C1.Win.[C1Input].FormatTypeEnum)
        T1.DisplayFormat.Inherit = CType(220, C1.Win.[C1Input].FormatInfoInheritFlags)
        T1.EditFormat.FormatType = CType(10, C1.Win.[C1Input].FormatTypeEnum)
        T1.EditFormat.Inherit = CType(220, C1.Win.[C1Input].FormatInfoInheritFlags)
        T1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        T1.ForeColor = System.Drawing.SystemColors.ControlText
        T1.Location = New System.Drawing.Point(101, 116)
        T1.MaxLength = 2
        T1.Name = "T1"
        T1.NumericInputKeys = CType(232, C1.Win.[C1Input].NumericInputKeyFlags)
        T1.Size = New System.Drawing.Size(24, 21)
        T1.TabIndex = 4
        T1.Tag = Nothing
        T1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label42
        '
        Label42.AutoSize = True
        Label42.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label42.ForeColor = System.Drawing.SystemColors.ControlText
        Label42.Location = New System.Drawing.Point(6, 146)
        Label42.Name = "Label42"
        Label42.Size = New System.Drawing.Size(65, 13)
        Label42.TabIndex = 51
        Label42.Text = "Gesamttage"
        '
        'GesTage
        '
        GesTage.Location = New System.Drawing.Point(101, 143)
        GesTage.Name = "GesTage"
        GesTage.ReadOnly = True
        GesTage.Size = New System.Drawing.Size(36, 20)
        GesTage.TabIndex = 50
        GesTage.TabStop = False
        GesTage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button6
        '
        Button6.Location = New System.Drawing.Point(310, 177)
        Button6.Name = "Button6"
        Button6.Size = New System.Drawing.Size(119, 38)
        Button6.TabIndex = 11
        Button6.Text = "Berechnen"
        Button6.UseVisualStyleBackColor = True
        '
        'Label43
        '
        Label43.AutoSize = True
        Label43.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label43.ForeColor = System.Drawing.SystemColors.ControlText
        Label43.Location = New System.Drawing.Point(6, 43)
        Label43.Name = "Label43"
        Label43.Size = New System.Drawing.Size(55, 13)
        Label43.TabIndex = 30
        Label43.Text = "Enddatum"
        '
        'EDAtb
        '
        EDAtb.Calendar.ShowWeekNumbers = True
        EDAtb.Calendar.UIStrings.Content = New String() {"&Clear:&Löschen", "&Today:&Heute"}
        EDAtb.DisplayFormat.FormatType = CType(18, C1.Win.[C1Input].FormatTypeEnum)
        EDAtb.DisplayFormat.Inherit = CType(220, C1.Win.[C1Input].FormatInfoInheritFlags)
        EDAtb.EditFormat.FormatType = CType(18, C1.Win.[C1Input].FormatTypeEnum)
        EDAtb.EditFormat.Inherit = CType(220, C1.Win.[C1Input].FormatInfoInheritFlags)
        EDAtb.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        EDAtb.ForeColor = System.Drawing.SystemColors.ControlText
        EDAtb.Location = New System.Drawing.Point(101, 40)
        EDAtb.Name = "EDAtb"
        EDAtb.Size = New System.Drawing.Size(102, 21)
        EDAtb.TabIndex = 2
        EDAtb.Tag = Nothing
        '
        'Label44
        '
        Label44.AutoSize = True
        Label44.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label44.ForeColor = System.Drawing.SystemColors.ControlText
        Label44.Location = New System.Drawing.Point(6, 16)
        Label44.Name = "Label44"
        Label44.Size = New System.Drawing.Size(61, 13)
        Label44.TabIndex = 22
        Label44.Text = "Startdatum"
        '
        'StDAtb
        '
        StDAtb.Calendar.ShowWeekNumbers = True
        StDAtb.Calendar.UIStrings.Content = New String() {"&Clear:&Löschen", "&Today:&Heute"}
        StDAtb.DisplayFormat.FormatType = CType(18, C1.Win.[C1Input].FormatTypeEnum)
        StDAtb.DisplayFormat.Inherit = CType(220, C1.Win.[C1Input].FormatInfoInheritFlags)
        StDAtb.EditFormat.FormatType = CType(18, C1.Win.[C1Input].FormatTypeEnum)
        StDAtb.EditFormat.Inherit = CType(220, C1.Win.[C1Input].FormatInfoInheritFlags)
        StDAtb.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        StDAtb.ForeColor = System.Drawing.SystemColors.ControlText
        StDAtb.Location = New System.Drawing.Point(101, 13)
        StDAtb.Name = "StDAtb"
        StDAtb.Size = New System.Drawing.Size(102, 21)
        StDAtb.TabIndex = 1
        StDAtb.Tag = Nothing
        '
        'GroupBox7a
        '
        GroupBox7a.Controls.Add(Me.Label56)
        GroupBox7a.Controls.Add(Me.Label33)
        GroupBox7a.Controls.Add(Me.Label37)
        GroupBox7a.Controls.Add(Me.TageB)
        GroupBox7a.Controls.Add(Me.Label35)
        GroupBox7a.Controls.Add(Me.MonateB)
        GroupBox7a.Controls.Add(Me.Label34)
        GroupBox7a.Controls.Add(Me.JahreB)
        GroupBox7a.Controls.Add(Me.Label32)
        GroupBox7a.Controls.Add(Me.GesamttageB)
        GroupBox7a.Controls.Add(Me.Button2)
        GroupBox7a.Controls.Add(Me.Label36)
        GroupBox7a.Controls.Add(Me.EDAt)
        GroupBox7a.Controls.Add(Me.Label40)
        GroupBox7a.Controls.Add(Me.StDat)
        GroupBox7a.Location = New System.Drawing.Point(32767, 71)
        GroupBox7a.Name = "GroupBox7a"
        GroupBox7a.Size = New System.Drawing.Size(492, 183)
        GroupBox7a.TabIndex = 98
        GroupBox7a.TabStop = False
        '
        'Label56
        '
        Label56.AutoSize = True
        Label56.Location = New System.Drawing.Point(193, 70)
        Label56.Name = "Label56"
        Label56.Size = New System.Drawing.Size(13, 13)
        Label56.TabIndex = 59
        Label56.Text = "="
        '
        'Label33
        '
        Label33.AutoSize = True
        Label33.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Label33.Location = New System.Drawing.Point(209, 16)
        Label33.Name = "Label33"
        Label33.Size = New System.Drawing.Size(154, 13)
        Label33.TabIndex = 58
        Label33.Text = "(Der Tag wird nicht mitgezählt)"
        '
        'Label37
        '
        Label37.AutoSize = True
        Label37.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Label37.Location = New System.Drawing.Point(6, 148)
        Label37.Name = "Label37"
        Label37.Size = New System.Drawing.Size(31, 13)
        Label37.TabIndex = 57
        Label37.Text = "Tage"
        Label37.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TageB
        '
        TageB.Location = New System.Drawing.Point(101, 145)
        TageB.Name = "TageB"
        TageB.ReadOnly = True
        TageB.Size = New System.Drawing.Size(89, 20)
        TageB.TabIndex = 56
        TageB.TabStop = False
        TageB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label35
        '
        Label35.AutoSize = True
        Label35.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Label35.Location = New System.Drawing.Point(6, 122)
        Label35.Name = "Label35"
        Label35.Size = New System.Drawing.Size(43, 13)
        Label35.TabIndex = 55
        Label35.Text = "Monate"
        '
        'MonateB
        '
        MonateB.Location = New System.Drawing.Point(101, 119)
        MonateB.Name = "MonateB"
        MonateB.ReadOnly = True
        MonateB.Size = New System.Drawing.Size(89, 20)
        MonateB.TabIndex = 54
        MonateB.TabStop = False
        MonateB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label34
        '
        Label34.AutoSize = True
        Label34.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Label34.Location = New System.Drawing.Point(6, 96)
        Label34.Name = "Label34"
        Label34.Size = New System.Drawing.Size(34, 13)
        Label34.TabIndex = 53
        Label34.Text = "Jahre"
        '
        'JahreB
        '
        JahreB.Location = New System.Drawing.Point(101, 93)
        JahreB.Name = "JahreB"
        JahreB.ReadOnly = True
        JahreB.Size = New System.Drawing.Size(89, 20)
        JahreB.TabIndex = 52
        JahreB.TabStop = False
        JahreB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label32
        '
        Label32.AutoSize = True
        Label32.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Label32.Location = New System.Drawing.Point(6, 70)
        Label32.Name = "Label32"
        Label32.Size = New System.Drawing.Size(65, 13)
        Label32.TabIndex = 51
        Label32.Text = "Gesamttage"
        '
        'GesamttageB
        '
        GesamttageB.Location = New System.Drawing.Point(101, 67)
        GesamttageB.Name = "GesamttageB"
        GesamttageB.ReadOnly = True
        GesamttageB.Size = New System.Drawing.Size(89, 20)
        GesamttageB.TabIndex = 50
        GesamttageB.TabStop = False
        GesamttageB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button2
        '
        Button2.Location = New System.Drawing.Point(310, 127)
        Button2.Name = "Button2"
        Button2.Size = New System.Drawing.Size(119, 38)
        Button2.TabIndex = 3
        Button2.Text = "Berechnen"
        Button2.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Label36.AutoSize = True
        Label36.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Label36.Location = New System.Drawing.Point(6, 43)
        Label36.Name = "Label36"
        Label36.Size = New System.Drawing.Size(55, 13)
        Label36.TabIndex = 30
        Label36.Text = "Enddatum"
        '
        'EDAt
        '
        EDAt.Calendar.ShowWeekNumbers = True
        EDAt.Calendar.UIStrings.Content = New String() {"&Clear:&Löschen", "&Today:&Heute"}
        EDAt.DisplayFormat.FormatType = CType(18, C1.Win.[C1Input].FormatTypeEnum)
        EDAt.DisplayFormat.Inherit = CType(220, C1.Win.[C1Input].FormatInfoInheritFlags)
        EDAt.EditFormat.FormatType = CType(18, C1.Win.[C1Input].FormatTypeEnum)
        EDAt.EditFormat.Inherit = CType(220, C1.Win.[C1Input].FormatInfoInheritFlags)
        EDAt.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        EDAt.ForeColor = System.Drawing.SystemColors.ControlText
        EDAt.Location = New System.Drawing.Point(101, 40)
        EDAt.Name = "EDAt"
        EDAt.Size = New System.Drawing.Size(102, 21)
        EDAt.TabIndex = 2
        EDAt.Tag = Nothing
        '
        'Label40
        '
        Label40.AutoSize = True
        Label40.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Label40.Location = New System.Drawing.Point(6, 16)
        Label40.Name = "Label40"
        Label40.Size = New System.Drawing.Size(61, 13)
        Label40.TabIndex = 22
        Label40.Text = "Startdatum"
        '
        'StDat
        '
        StDat.Calendar.ShowWeekNumbers = True
        StDat.Calendar.UIStrings.Content = New String() {"&Clear:&Löschen", "&Today:&Heute"}
        StDat.DisplayFormat.FormatType = CType(18, C1.Win.[C1Input].FormatTypeEnum)
        StDat.DisplayFormat.Inherit = CType(220, C1.Win.[C1Input].FormatInfoInheritFlags)
        StDat.EditFormat.FormatType = CType(18, C1.Win.[C1Input].FormatTypeEnum)
        StDat.EditFormat.Inherit = CType(220, C1.Win.[C1Input].FormatInfoInheritFlags)
        StDat.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub

#End Region

End Class
