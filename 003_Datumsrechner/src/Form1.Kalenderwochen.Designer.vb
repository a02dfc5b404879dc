Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        '
        'StDatc
        '
        Me.StDatc.Size = New System.Drawing.Size(102, 21)
        Me.StDatc.TabIndex = 2
        Me.StDatc.Tag = Nothing
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label82.Location = New System.Drawing.Point(19, 17)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(102, 13)
        Me.Label82.TabIndex = 88
        Me.Label82.Text = "Volles Monatsgehalt"
        '
        'Betrag
        '
        Me.Betrag.DataType = GetType(Double)
        Me.Betrag.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.Betrag.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Betrag.EmptyAsNull = True
        Me.Betrag.ErrorInfo.ShowErrorMessage = False
        Me.Betrag.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Betrag.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Betrag.Location = New System.Drawing.Point(135, 14)
        Me.Betrag.MaxLength = 10000
        Me.Betrag.Name = "Betrag"
        Me.Betrag.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.Betrag.Size = New System.Drawing.Size(102, 21)
        Me.Betrag.TabIndex = 1
        Me.Betrag.Tag = Nothing
        Me.Betrag.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label66.Location = New System.Drawing.Point(18, 137)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(62, 13)
        Me.Label66.TabIndex = 74
        Me.Label66.Text = "Bundesland"
        '
        'combo15
        '
        Me.combo15.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.combo15.FormattingEnabled = True
        Me.combo15.Items.AddRange(New Object() {"Baden-Württemberg", "Bayern", "Berlin, Bremen, Hamburg", "Brandenburg", "Hessen", "Mecklenburg-Vorpommern", "Niedersachsen", "Nordrhein-Westfalen", "Rheinland-Pfalz", "Saarland", "Sachsen", "Sachsen-Anhalt", "Schleswig-Holstein", "Thüringen"})
        Me.combo15.Location = New System.Drawing.Point(135, 134)
        Me.combo15.Name = "combo15"
        Me.combo15.Size = New System.Drawing.Size(204, 21)
        Me.combo15.TabIndex = 3
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(519, 359)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(119, 38)
        Me.Button7.TabIndex = 7
        Me.Button7.Text = "Berechnen"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.GroupBox6)
        Me.TabPage6.Controls.Add(Me.Zurück)
        Me.TabPage6.Location = New System.Drawing.Point(4, 23)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(1008, 633)
        Me.TabPage6.TabIndex = 3
        Me.TabPage6.Text = "Kalenderwochen"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.MonthCalendar1)
        Me.GroupBox6.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(979, 608)
        Me.GroupBox6.TabIndex = 100
        Me.GroupBox6.TabStop = False
        '
        'MonthCalendar1
        '
        Me.MonthCalendar1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MonthCalendar1.CalendarDimensions = New System.Drawing.Size(3, 4)
        Me.MonthCalendar1.Location = New System.Drawing.Point(6, 15)
        Me.MonthCalendar1.Name = "MonthCalendar1"
        Me.MonthCalendar1.ShowWeekNumbers = True
        Me.MonthCalendar1.TabIndex = 1
        '
        'Zurück
        '
        Me.Zurück.Location = New System.Drawing.Point(849, 24)
        Me.Zurück.Name = "Zurück"
        Me.Zurück.Size = New System.Drawing.Size(84, 31)
        Me.Zurück.TabIndex = 99
        Me.Zurück.Text = "Zurück"
        Me.Zurück.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 3500
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(909, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(110, 20)
        Me.PictureBox1.TabIndex = 97
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(945, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(66, 18)
        Me.PictureBox2.TabIndex = 98
        Me.PictureBox2.TabStop = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 746)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.TabA)
        Me.Controls.Add(Me.sst)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.Name = "Form1"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me.sst.ResumeLayout(False)
        Me.sst.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabA.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox9c.ResumeLayout(False)
        Me.GroupBox9c.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        CType(Me.JahreW1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MonateW1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WochenW1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TagW1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        CType(Me.Frist_Beginn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.ZustDat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9b.ResumeLayout(False)
        Me.GroupBox9b.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.Anzahl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Eintritt_dat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ak_dat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Groupbox9a.ResumeLayout(False)
        Me.Groupbox9a.PerformLayout()
        CType(Me.GebDat2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GebDat1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.EG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.fgE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ffg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JahrK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox7d.ResumeLayout(False)
        Me.GroupBox7d.PerformLayout()
        CType(Me.fgT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BetragB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bis_dat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Von_dat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7b.ResumeLayout(False)
        Me.GroupBox7b.PerformLayout()
        CType(Me.T7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.T6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.T5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.T4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.T3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.T2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.T1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EDAtb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StDAtb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7a.ResumeLayout(False)
        Me.GroupBox7a.PerformLayout()
        CType(Me.EDAt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StDat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.JahreW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MonateW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WochenW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ergebnisdatum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TagW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Startdatum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage7.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.JahrV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox7c.ResumeLayout(False)
        Me.GroupBox7c.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        CType(Me.T7c, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.T6c, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.T5c, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.T4c, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.T3c, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.T2c, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.T1c, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox12.ResumeLayout(False)
        CType(Me.fgSTilg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        CType(Me.EDatc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StDatc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Betrag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
