Partial Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.check4.Name = "check4"
        Me.check4.Size = New System.Drawing.Size(130, 17)
        Me.check4.TabIndex = 5
        Me.check4.Text = "Übergang degr./linear"
        Me.check4.UseVisualStyleBackColor = True
        '
        'Check3
        '
        Me.Check3.AutoSize = True
        Me.Check3.Location = New System.Drawing.Point(6, 88)
        Me.Check3.Name = "Check3"
        Me.Check3.Size = New System.Drawing.Size(123, 17)
        Me.Check3.TabIndex = 6
        Me.Check3.Text = "Vereinfachungsregel"
        Me.Check3.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(153, 44)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(18, 13)
        Me.Label33.TabIndex = 111
        Me.Label33.Text = "%"
        '
        'Afa_Satz
        '
        Me.Afa_Satz.DataType = GetType(Double)
        Me.Afa_Satz.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.Afa_Satz.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Afa_Satz.EmptyAsNull = True
        Me.Afa_Satz.ErrorInfo.ShowErrorMessage = False
        Me.Afa_Satz.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Afa_Satz.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Afa_Satz.Location = New System.Drawing.Point(109, 41)
        Me.Afa_Satz.MaxLength = 8
        Me.Afa_Satz.Name = "Afa_Satz"
        Me.Afa_Satz.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.Afa_Satz.Size = New System.Drawing.Size(38, 21)
        Me.Afa_Satz.TabIndex = 3
        Me.Afa_Satz.Tag = Nothing
        Me.Afa_Satz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rb10
        '
        Me.rb10.AutoSize = True
        Me.rb10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rb10.Location = New System.Drawing.Point(6, 42)
        Me.rb10.Name = "rb10"
        Me.rb10.Size = New System.Drawing.Size(97, 17)
        Me.rb10.TabIndex = 2
        Me.rb10.TabStop = True
        Me.rb10.Text = "degressive Afa"
        Me.rb10.UseVisualStyleBackColor = True
        '
        'rb9
        '
        Me.rb9.AutoSize = True
        Me.rb9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rb9.Location = New System.Drawing.Point(6, 19)
        Me.rb9.Name = "rb9"
        Me.rb9.Size = New System.Drawing.Size(77, 17)
        Me.rb9.TabIndex = 1
        Me.rb9.TabStop = True
        Me.rb9.Text = "lineare Afa"
        Me.rb9.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.rb8)
        Me.GroupBox7.Controls.Add(Me.rb7)
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox7.Location = New System.Drawing.Point(358, 13)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(125, 166)
        Me.GroupBox7.TabIndex = 2
        Me.GroupBox7.TabStop = False
        '
        'rb8
        '
        Me.rb8.AutoSize = True
        Me.rb8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rb8.Location = New System.Drawing.Point(6, 42)
        Me.rb8.Name = "rb8"
        Me.rb8.Size = New System.Drawing.Size(68, 17)
        Me.rb8.TabIndex = 2
        Me.rb8.TabStop = True
        Me.rb8.Text = "Gebäude"
        Me.rb8.UseVisualStyleBackColor = True
        '
        'rb7
        '
        Me.rb7.AutoSize = True
        Me.rb7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rb7.Location = New System.Drawing.Point(6, 19)
        Me.rb7.Name = "rb7"
        Me.rb7.Size = New System.Drawing.Size(90, 17)
        Me.rb7.TabIndex = 1
        Me.rb7.TabStop = True
        Me.rb7.Text = "kein Gebäude"
        Me.rb7.UseVisualStyleBackColor = True
        '
        'GroupGewSt
        '
        Me.GroupGewSt.Controls.Add(Me.fgGewSt)
        Me.GroupGewSt.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupGewSt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupGewSt.Location = New System.Drawing.Point(8, 400)
        Me.GroupGewSt.Name = "GroupGewSt"
        Me.GroupGewSt.Size = New System.Drawing.Size(660, 100)
        Me.GroupGewSt.TabIndex = 9
        Me.GroupGewSt.TabStop = False
        Me.GroupGewSt.Text = "Gewerbesteuer vor Investition"
        '
        'fgGewSt
        '
        Me.fgGewSt.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgGewSt.ColumnInfo = resources.GetString("fgGewSt.ColumnInfo")
        Me.fgGewSt.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgGewSt.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgGewSt.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgGewSt.Location = New System.Drawing.Point(6, 20)
        Me.fgGewSt.Name = "fgGewSt"
        Me.fgGewSt.Rows.Count = 11
        Me.fgGewSt.Rows.DefaultSize = 18
        Me.fgGewSt.Size = New System.Drawing.Size(650, 73)
        Me.fgGewSt.StyleInfo = resources.GetString("fgGewSt.StyleInfo")
        Me.fgGewSt.TabIndex = 3
        Me.fgGewSt.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rb6)
        Me.GroupBox3.Controls.Add(Me.rb5)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox3.Location = New System.Drawing.Point(176, 13)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(176, 166)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'rb6
        '
        Me.rb6.AutoSize = True
        Me.rb6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rb6.Location = New System.Drawing.Point(6, 42)
        Me.rb6.Name = "rb6"
        Me.rb6.Size = New System.Drawing.Size(166, 17)
        Me.rb6.TabIndex = 2
        Me.rb6.TabStop = True
        Me.rb6.Text = "§ 4 (3)   Überschussrechnung"
        Me.rb6.UseVisualStyleBackColor = True
        '
        'rb5
        '
        Me.rb5.AutoSize = True
        Me.rb5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rb5.Location = New System.Drawing.Point(6, 19)
        Me.rb5.Name = "rb5"
        Me.rb5.Size = New System.Drawing.Size(93, 17)
        Me.rb5.TabIndex = 1
        Me.rb5.TabStop = True
        Me.rb5.Text = "§ 5 (1)   Bilanz"
        Me.rb5.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rb4b)
        Me.GroupBox2.Controls.Add(Me.rb4)
        Me.GroupBox2.Controls.Add(Me.rb3)
        Me.GroupBox2.Controls.Add(Me.rb2)
        Me.GroupBox2.Controls.Add(Me.rb1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 13)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(158, 166)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'rb4b
        '
        Me.rb4b.AutoSize = True
        Me.rb4b.Location = New System.Drawing.Point(6, 111)
        Me.rb4b.Name = "rb4b"
        Me.rb4b.Size = New System.Drawing.Size(125, 17)
        Me.rb4b.TabIndex = 4
        Me.rb4b.TabStop = True
        Me.rb4b.Text = "Privatnutzung (100%)"
        Me.rb4b.UseVisualStyleBackColor = True
        '
        'rb4
        '
        Me.rb4.AutoSize = True
        Me.rb4.Location = New System.Drawing.Point(6, 88)
        Me.rb4.Name = "rb4"
        Me.rb4.Size = New System.Drawing.Size(135, 17)
        Me.rb4.TabIndex = 3
        Me.rb4.TabStop = True
        Me.rb4.Text = "Überschuss - Einkünfte"
        Me.rb4.UseVisualStyleBackColor = True
        '
        'rb3
        '
        Me.rb3.AutoSize = True
        Me.rb3.Location = New System.Drawing.Point(6, 65)
        Me.rb3.Name = "rb3"
        Me.rb3.Size = New System.Drawing.Size(77, 17)
        Me.rb3.TabIndex = 2
        Me.rb3.TabStop = True
        Me.rb3.Text = "Freiberufler"
        Me.rb3.UseVisualStyleBackColor = True
        '
        'rb2
        '
        Me.rb2.AutoSize = True
        Me.rb2.Location = New System.Drawing.Point(6, 42)
        Me.rb2.Name = "rb2"
        Me.rb2.Size = New System.Drawing.Size(100, 17)
        Me.rb2.TabIndex = 1
        Me.rb2.TabStop = True
        Me.rb2.Text = "Gewerbebetrieb"
        Me.rb2.UseVisualStyleBackColor = True
        '
        'rb1
        '
        Me.rb1.AutoSize = True
        Me.rb1.Location = New System.Drawing.Point(6, 19)
        Me.rb1.Name = "rb1"
        Me.rb1.Size = New System.Drawing.Size(113, 17)
        Me.rb1.TabIndex = 0
        Me.rb1.TabStop = True
        Me.rb1.Text = "Kapitalgesellschaft"
        Me.rb1.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GroupBox1)
        Me.TabPage5.Controls.Add(Me.Groupbox30)
        Me.TabPage5.Location = New System.Drawing.Point(4, 23)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(972, 587)
        Me.TabPage5.TabIndex = 5
        Me.TabPage5.Text = "Grunddaten"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Combo23)
        Me.GroupBox1.Controls.Add(Me.combo19)
        Me.GroupBox1.Controls.Add(Me.GroupBox16)
        Me.GroupBox1.Controls.Add(Me.GroupBox13)
        Me.GroupBox1.Controls.Add(Me.GroupBox12)
        Me.GroupBox1.Controls.Add(Me.Sparkaution)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Label70)
        Me.GroupBox1.Controls.Add(Me.Kautionsdate)
        Me.GroupBox1.Controls.Add(Me.Einmalkaution)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label69)
        Me.GroupBox1.Controls.Add(Me.Check2)
        Me.GroupBox1.Controls.Add(Me.Sz_Datum)
        Me.GroupBox1.Controls.Add(Me.Combo1)
        Me.GroupBox1.Controls.Add(Me.restwert)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Sz)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(534, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(442, 578)
        Me.GroupBox1.TabIndex = 32
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Leasing"
        '
        'Combo23
        '
        Me.Combo23.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo23.FormattingEnabled = True
        Me.Combo23.Items.AddRange(New Object() {"Brutto", "Netto", "ohne USt"})
        Me.Combo23.Location = New System.Drawing.Point(359, 123)
        Me.Combo23.Name = "Combo23"
        Me.Combo23.Size = New System.Drawing.Size(74, 21)
        Me.Combo23.TabIndex = 40
        '
        'combo19
        '
        Me.combo19.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.combo19.FormattingEnabled = True
        Me.combo19.Items.AddRange(New Object() {"Brutto", "Netto", "ohne USt"})
        Me.combo19.Location = New System.Drawing.Point(251, 202)
        Me.combo19.Name = "combo19"
        Me.combo19.Size = New System.Drawing.Size(74, 21)
        Me.combo19.TabIndex = 45
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.Groupbox20)
        Me.GroupBox16.Controls.Add(Me.GroupBox18)
        Me.GroupBox16.Controls.Add(Me.GroupBox17)
        Me.GroupBox16.Controls.Add(Me.Combo7)
        Me.GroupBox16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox16.Location = New System.Drawing.Point(6, 232)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(424, 251)
        Me.GroupBox16.TabIndex = 46
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "nach Leasingende"
        '
        'Groupbox20
        '
        Me.Groupbox20.Controls.Add(Me.Label78)
        Me.Groupbox20.Controls.Add(Me.GrErSt_L)
        Me.Groupbox20.Controls.Add(Me.Label79)
        Me.Groupbox20.Location = New System.Drawing.Point(133, 0)
        Me.Groupbox20.Name = "Groupbox20"
        Me.Groupbox20.Size = New System.Drawing.Size(291, 51)
        Me.Groupbox20.TabIndex = 48
        Me.Groupbox20.TabStop = False
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label78.Location = New System.Drawing.Point(220, 23)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(13, 13)
        Me.Label78.TabIndex = 166
        Me.Label78.Text = "€"
        '
        'GrErSt_L
        '
        Me.GrErSt_L.DataType = GetType(Double)
        Me.GrErSt_L.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.GrErSt_L.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.GrErSt_L.EmptyAsNull = True
        Me.GrErSt_L.ErrorInfo.ShowErrorMessage = False
        Me.GrErSt_L.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrErSt_L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GrErSt_L.Location = New System.Drawing.Point(111, 20)
        Me.GrErSt_L.MaxLength = 8
        Me.GrErSt_L.Name = "GrErSt_L"
        Me.GrErSt_L.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.GrErSt_L.Size = New System.Drawing.Size(95, 21)
        Me.GrErSt_L.TabIndex = 49
        Me.GrErSt_L.Tag = Nothing
        Me.GrErSt_L.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label79.Location = New System.Drawing.Point(4, 23)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(101, 13)
        Me.Label79.TabIndex = 165
        Me.Label79.Text = "Grunderwerbsteuer"
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.Label80)
        Me.GroupBox18.Controls.Add(Me.Disagio_L)
        Me.GroupBox18.Controls.Add(Me.Label81)
        Me.GroupBox18.Controls.Add(Me.Combo24)
        Me.GroupBox18.Controls.Add(Me.Label76)
        Me.GroupBox18.Controls.Add(Me.Label75)
        Me.GroupBox18.Controls.Add(Me.combo11)
        Me.GroupBox18.Controls.Add(Me.Combo14)
        Me.GroupBox18.Controls.Add(Me.Label29)
        Me.GroupBox18.Controls.Add(Me.Tilg_Restkredit)
        Me.GroupBox18.Controls.Add(Me.Combo13)
        Me.GroupBox18.Controls.Add(Me.Label28)
        Me.GroupBox18.Controls.Add(Me.Combo9)
        Me.GroupBox18.Controls.Add(Me.Label26)
        Me.GroupBox18.Controls.Add(Me.Combo12)
        Me.GroupBox18.Controls.Add(Me.Label27)
        Me.GroupBox18.Controls.Add(Me.Label19)
        Me.GroupBox18.Controls.Add(Me.Kredit_L_Zi)
        Me.GroupBox18.Controls.Add(Me.Label24)
        Me.GroupBox18.Controls.Add(Me.Label14)
        Me.GroupBox18.Controls.Add(Me.Laufzeit_LKredit)
        Me.GroupBox18.Controls.Add(Me.Label3)
        Me.GroupBox18.Location = New System.Drawing.Point(0, 43)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(424, 208)
        Me.GroupBox18.TabIndex = 50
        Me.GroupBox18.TabStop = False
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label80.Location = New System.Drawing.Point(144, 75)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(18, 13)
        Me.Label80.TabIndex = 167
        Me.Label80.Text = "%"
        '
        'Disagio_L
        '
        Me.Disagio_L.DataType = GetType(Double)
        Me.Disagio_L.EmptyAsNull = True
        Me.Disagio_L.ErrorInfo.ShowErrorMessage = False
        Me.Disagio_L.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Disagio_L.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Disagio_L.Location = New System.Drawing.Point(82, 71)
        Me.Disagio_L.MaxLength = 8
        Me.Disagio_L.Name = "Disagio_L"
        Me.Disagio_L.Size = New System.Drawing.Size(52, 21)
        Me.Disagio_L.TabIndex = 166
        Me.Disagio_L.Tag = Nothing
        Me.Disagio_L.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label81.Location = New System.Drawing.Point(3, 74)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(41, 13)
        Me.Label81.TabIndex = 165
        Me.Label81.Text = "Disagio"
        '
        'Combo24
        '
        Me.Combo24.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo24.FormattingEnabled = True
        Me.Combo24.Items.AddRange(New Object() {"Monatlich", "Quartalsweise", "Halbjährlich", "Jährlich"})
        Me.Combo24.Location = New System.Drawing.Point(181, 151)
        Me.Combo24.Name = "Combo24"
        Me.Combo24.Size = New System.Drawing.Size(101, 21)
        Me.Combo24.TabIndex = 57
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label76.Location = New System.Drawing.Point(3, 154)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(87, 13)
        Me.Label76.TabIndex = 164
        Me.Label76.Text = "Zinsverrechnung"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label75.Location = New System.Drawing.Point(3, 18)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(69, 13)
        Me.Label75.TabIndex = 163
        Me.Label75.Text = "Darlehensart"
        '
        'combo11
        '
        Me.combo11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.combo11.FormattingEnabled = True
        Me.combo11.Items.AddRange(New Object() {"Annuitätendarlehen", "Tilgungsdarlehen", "Festdarlehen"})
        Me.combo11.Location = New System.Drawing.Point(83, 15)
        Me.combo11.Name = "combo11"
        Me.combo11.Size = New System.Drawing.Size(121, 21)
        Me.combo11.TabIndex = 51
        '
        'Combo14
        '
        Me.Combo14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo14.FormattingEnabled = True
        Me.Combo14.Items.AddRange(New Object() {"nachschüssig", "vorschüssig"})
        Me.Combo14.Location = New System.Drawing.Point(83, 98)
        Me.Combo14.Name = "Combo14"
        Me.Combo14.Size = New System.Drawing.Size(92, 21)
        Me.Combo14.TabIndex = 54
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(269, 181)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(13, 13)
        Me.Label29.TabIndex = 160
        Me.Label29.Text = "€"
        '
        'Tilg_Restkredit
        '
        Me.Tilg_Restkredit.DataType = GetType(Double)
        Me.Tilg_Restkredit.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.Tilg_Restkredit.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Tilg_Restkredit.EditFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.Tilg_Restkredit.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Tilg_Restkredit.EmptyAsNull = True
        Me.Tilg_Restkredit.ErrorInfo.ShowErrorMessage = False
        Me.Tilg_Restkredit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tilg_Restkredit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Tilg_Restkredit.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.Tilg_Restkredit.Location = New System.Drawing.Point(180, 178)
        Me.Tilg_Restkredit.MaxLength = 3
        Me.Tilg_Restkredit.Name = "Tilg_Restkredit"
        Me.Tilg_Restkredit.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.Tilg_Restkredit.Size = New System.Drawing.Size(86, 21)
        Me.Tilg_Restkredit.TabIndex = 59
        Me.Tilg_Restkredit.Tag = Nothing
        Me.Tilg_Restkredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Combo13
        '
        Me.Combo13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo13.FormattingEnabled = True
        Me.Combo13.Items.AddRange(New Object() {"Restschuld", "Tilgungszins", "Rate"})
        Me.Combo13.Location = New System.Drawing.Point(82, 179)
        Me.Combo13.Name = "Combo13"
        Me.Combo13.Size = New System.Drawing.Size(92, 21)
        Me.Combo13.TabIndex = 58
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(3, 181)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(41, 13)
        Me.Label28.TabIndex = 157
        Me.Label28.Text = "Tilgung"
        '
        'Combo9
        '
        Me.Combo9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo9.FormattingEnabled = True
        Me.Combo9.Items.AddRange(New Object() {"Monatlich", "Quartalsweise", "Halbjährlich", "Jährlich"})
        Me.Combo9.Location = New System.Drawing.Point(181, 98)
        Me.Combo9.Name = "Combo9"
        Me.Combo9.Size = New System.Drawing.Size(101, 21)
        Me.Combo9.TabIndex = 55
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(3, 101)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(77, 13)
        Me.Label26.TabIndex = 156
        Me.Label26.Text = "Zahlungsweise"
        '
        'Combo12
        '
        Me.Combo12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo12.FormattingEnabled = True
        Me.Combo12.Items.AddRange(New Object() {"Monatlich", "Quartalsweise", "Halbjährlich", "Jährlich"})
        Me.Combo12.Location = New System.Drawing.Point(181, 125)
        Me.Combo12.Name = "Combo12"
        Me.Combo12.Size = New System.Drawing.Size(101, 21)
        Me.Combo12.TabIndex = 56
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(3, 127)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(107, 13)
        Me.Label27.TabIndex = 153
        Me.Label27.Text = "Tilgungsverrechnung"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(268, 45)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(18, 13)
        Me.Label19.TabIndex = 152
        Me.Label19.Text = "%"
        '
        'Kredit_L_Zi
        '
        Me.Kredit_L_Zi.DataType = GetType(Double)
        Me.Kredit_L_Zi.EmptyAsNull = True
        Me.Kredit_L_Zi.ErrorInfo.ShowErrorMessage = False
        Me.Kredit_L_Zi.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Kredit_L_Zi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Kredit_L_Zi.Location = New System.Drawing.Point(227, 44)
        Me.Kredit_L_Zi.MaxLength = 8
        Me.Kredit_L_Zi.Name = "Kredit_L_Zi"
        Me.Kredit_L_Zi.Size = New System.Drawing.Size(40, 21)
        Me.Kredit_L_Zi.TabIndex = 53
        Me.Kredit_L_Zi.Tag = Nothing
        Me.Kredit_L_Zi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(178, 47)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(26, 13)
        Me.Label24.TabIndex = 150
        Me.Label24.Text = "Zins"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(122, 47)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(43, 13)
        Me.Label14.TabIndex = 148
        Me.Label14.Text = "Monate"
        '
        'Laufzeit_LKredit
        '
        Me.Laufzeit_LKredit.DataType = GetType(Double)
        Me.Laufzeit_LKredit.DisplayFormat.FormatType = CType(3, C1.Win.C1Input.FormatTypeEnum)
        Me.Laufzeit_LKredit.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Laufzeit_LKredit.EditFormat.FormatType = CType(10, C1.Win.C1Input.FormatTypeEnum)
        Me.Laufzeit_LKredit.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Laufzeit_LKredit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Laufzeit_LKredit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Laufzeit_LKredit.Location = New System.Drawing.Point(82, 44)
        Me.Laufzeit_LKredit.MaxLength = 3
        Me.Laufzeit_LKredit.Name = "Laufzeit_LKredit"
        Me.Laufzeit_LKredit.Size = New System.Drawing.Size(34, 21)
        Me.Laufzeit_LKredit.TabIndex = 52
        Me.Laufzeit_LKredit.Tag = Nothing
        Me.Laufzeit_LKredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(3, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 13)
        Me.Label3.TabIndex = 145
        Me.Label3.Text = "Laufzeit"
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.Combo20)
        Me.GroupBox17.Controls.Add(Me.Label71)
        Me.GroupBox17.Controls.Add(Me.Combo8)
        Me.GroupBox17.Controls.Add(Me.Label4)
        Me.GroupBox17.Controls.Add(Me.Miete)
        Me.GroupBox17.Location = New System.Drawing.Point(10000, 107)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(424, 251)
        Me.GroupBox17.TabIndex = 60
        Me.GroupBox17.TabStop = False
        '
        'Combo20
        '
        Me.Combo20.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo20.FormattingEnabled = True
        Me.Combo20.Items.AddRange(New Object() {"Brutto", "Netto", "ohne USt"})
        Me.Combo20.Location = New System.Drawing.Point(176, 21)
        Me.Combo20.Name = "Combo20"
        Me.Combo20.Size = New System.Drawing.Size(74, 21)
        Me.Combo20.TabIndex = 54
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label71.Location = New System.Drawing.Point(3, 51)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(77, 13)
        Me.Label71.TabIndex = 147
        Me.Label71.Text = "Zahlungsweise"
        '
        'Combo8
        '
        Me.Combo8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo8.FormattingEnabled = True
        Me.Combo8.Items.AddRange(New Object() {"Monatlich", "Quartalsweise", "Halbjährlich", "Jährlich"})
        Me.Combo8.Location = New System.Drawing.Point(89, 48)
        Me.Combo8.Name = "Combo8"
        Me.Combo8.Size = New System.Drawing.Size(101, 21)
        Me.Combo8.TabIndex = 55
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(3, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 13)
        Me.Label4.TabIndex = 145
        Me.Label4.Text = "Miete"
        '
        'Miete
        '
        Me.Miete.DataType = GetType(Double)
        Me.Miete.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.Miete.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Miete.EmptyAsNull = True
        Me.Miete.ErrorInfo.ShowErrorMessage = False
        Me.Miete.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Miete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Miete.Location = New System.Drawing.Point(89, 21)
        Me.Miete.MaxLength = 8
        Me.Miete.Name = "Miete"
        Me.Miete.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.Miete.Size = New System.Drawing.Size(81, 21)
        Me.Miete.TabIndex = 53
        Me.Miete.Tag = Nothing
        Me.Miete.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Combo7
        '
        Me.Combo7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo7.FormattingEnabled = True
        Me.Combo7.Items.AddRange(New Object() {"Kauf (Kredit)", "Kauf (Bar)", "Mieten"})
        Me.Combo7.Location = New System.Drawing.Point(8, 20)
        Me.Combo7.Name = "Combo7"
        Me.Combo7.Size = New System.Drawing.Size(89, 21)
        Me.Combo7.TabIndex = 47
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.fgLKost)
        Me.GroupBox13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox13.Location = New System.Drawing.Point(6, 494)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(420, 81)
        Me.GroupBox13.TabIndex = 64
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Sonstige Kosten"
        '
        'fgLKost
        '
        Me.fgLKost.ColumnInfo = resources.GetString("fgLKost.ColumnInfo")
        Me.fgLKost.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgLKost.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgLKost.Location = New System.Drawing.Point(4, 19)
        Me.fgLKost.Name = "fgLKost"
        Me.fgLKost.Rows.Count = 10
        Me.fgLKost.Rows.DefaultSize = 18
        Me.fgLKost.Size = New System.Drawing.Size(422, 55)
        Me.fgLKost.StyleInfo = resources.GetString("fgLKost.StyleInfo")
        Me.fgLKost.TabIndex = 129
        Me.fgLKost.TabStop = False
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Combo17)
        Me.GroupBox12.Controls.Add(Me.Label22)
        Me.GroupBox12.Controls.Add(Me.Label25)
        Me.GroupBox12.Controls.Add(Me.LLaufzeit)
        Me.GroupBox12.Controls.Add(Me.Label15)
        Me.GroupBox12.Controls.Add(Me.fgLRate)
        Me.GroupBox12.Controls.Add(Me.Label21)
        Me.GroupBox12.Controls.Add(Me.combo2)
        Me.GroupBox12.Controls.Add(Me.Label16)
        Me.GroupBox12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox12.Location = New System.Drawing.Point(8, 17)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(420, 102)
        Me.GroupBox12.TabIndex = 33
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Leasingrate"
        '
        'Combo17
        '
        Me.Combo17.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo17.FormattingEnabled = True
        Me.Combo17.Items.AddRange(New Object() {"Brutto", "Netto", "ohne USt"})
        Me.Combo17.Location = New System.Drawing.Point(317, 70)
        Me.Combo17.Name = "Combo17"
        Me.Combo17.Size = New System.Drawing.Size(74, 21)
        Me.Combo17.TabIndex = 37
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(204, 73)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(102, 13)
        Me.Label22.TabIndex = 138
        Me.Label22.Text = "Werte Leasingraten"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(367, 17)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(43, 13)
        Me.Label25.TabIndex = 137
        Me.Label25.Text = "Monate"
        '
        'LLaufzeit
        '
        Me.LLaufzeit.DataType = GetType(Short)
        Me.LLaufzeit.DisplayFormat.FormatType = CType(10, C1.Win.C1Input.FormatTypeEnum)
        Me.LLaufzeit.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.LLaufzeit.EditFormat.FormatType = CType(10, C1.Win.C1Input.FormatTypeEnum)
        Me.LLaufzeit.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.LLaufzeit.EmptyAsNull = True
        Me.LLaufzeit.ErrorInfo.ShowErrorMessage = False
        Me.LLaufzeit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LLaufzeit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LLaufzeit.Location = New System.Drawing.Point(317, 14)
        Me.LLaufzeit.MaxLength = 8
        Me.LLaufzeit.Name = "LLaufzeit"
        Me.LLaufzeit.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.LLaufzeit.Size = New System.Drawing.Size(41, 21)
        Me.LLaufzeit.TabIndex = 35
        Me.LLaufzeit.Tag = Nothing
        Me.LLaufzeit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(204, 20)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(83, 13)
        Me.Label15.TabIndex = 136
        Me.Label15.Text = "Vertragslaufzeit"
        '
        'fgLRate
        '
        Me.fgLRate.ColumnInfo = resources.GetString("fgLRate.ColumnInfo")
        Me.fgLRate.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgLRate.Location = New System.Drawing.Point(6, 20)
        Me.fgLRate.Name = "fgLRate"
        Me.fgLRate.Rows.Count = 10
        Me.fgLRate.Rows.DefaultSize = 18
        Me.fgLRate.Size = New System.Drawing.Size(192, 75)
        Me.fgLRate.StyleInfo = resources.GetString("fgLRate.StyleInfo")
        Me.fgLRate.TabIndex = 34
        Me.fgLRate.TabStop = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(367, 45)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(43, 13)
        Me.Label21.TabIndex = 129
        Me.Label21.Text = "Monate"
        '
        'combo2
        '
        Me.combo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.combo2.FormattingEnabled = True
        Me.combo2.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12"})
        Me.combo2.Location = New System.Drawing.Point(317, 42)
        Me.combo2.Name = "combo2"
        Me.combo2.Size = New System.Drawing.Size(45, 21)
        Me.combo2.TabIndex = 36
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(204, 45)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(89, 13)
        Me.Label16.TabIndex = 128
        Me.Label16.Text = "Zahlungsabstand"
        '
        'Sparkaution
        '
        Me.Sparkaution.DataType = GetType(Double)
        Me.Sparkaution.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.Sparkaution.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Sparkaution.EmptyAsNull = True
        Me.Sparkaution.ErrorInfo.ShowErrorMessage = False
        Me.Sparkaution.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sparkaution.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Sparkaution.Location = New System.Drawing.Point(127, 178)
        Me.Sparkaution.MaxLength = 8
    End Sub
End Class
