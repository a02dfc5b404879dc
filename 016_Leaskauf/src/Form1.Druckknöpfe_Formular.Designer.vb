Partial Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Button21.Location = New System.Drawing.Point(446, 27)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(52, 20)
        Me.Button21.TabIndex = 127
        Me.Button21.Text = "fgGuVL"
        Me.ToolTip1.SetToolTip(Me.Button21, "Barwerttableau der Kosten")
        Me.Button21.UseVisualStyleBackColor = True
        'Button23
        Me.Button23.Location = New System.Drawing.Point(562, 1)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(67, 25)
        Me.Button23.TabIndex = 129
        Me.Button23.Text = "fgSchAfA"
        Me.ToolTip1.SetToolTip(Me.Button23, "Afa-Tableau")
        Me.Button23.UseVisualStyleBackColor = True
        'Button24
        Me.Button24.Location = New System.Drawing.Point(626, 12)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(67, 25)
        Me.Button24.TabIndex = 130
        Me.Button24.Text = "fgBWGV"
        Me.ToolTip1.SetToolTip(Me.Button24, "Afa-Tableau")
        Me.Button24.UseVisualStyleBackColor = True
        'Button25
        Me.Button25.Location = New System.Drawing.Point(500, 23)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(67, 25)
        Me.Button25.TabIndex = 131
        Me.Button25.Text = "fgSchAfAL"
        Me.ToolTip1.SetToolTip(Me.Button25, "Afa-Tableau")
        Me.Button25.UseVisualStyleBackColor = True
        'Button26
        Me.Button26.Location = New System.Drawing.Point(573, 25)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(67, 25)
        Me.Button26.TabIndex = 132
        Me.Button26.Text = "fgBWGVL"
        Me.ToolTip1.SetToolTip(Me.Button26, "Afa-Tableau")
        Me.Button26.UseVisualStyleBackColor = True
        'Button27
        Me.Button27.Location = New System.Drawing.Point(227, 46)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(52, 25)
        Me.Button27.TabIndex = 133
        Me.Button27.Text = "fgRAPL"
        Me.ToolTip1.SetToolTip(Me.Button27, "Zins-und Disagioabgrenzug Kreditzahlungsreihe")
        Me.Button27.UseVisualStyleBackColor = True
        'Button1
        Me.Button1.Location = New System.Drawing.Point(770, 30)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(56, 21)
        Me.Button1.TabIndex = 106
        Me.Button1.Text = "fgD"
        Me.ToolTip1.SetToolTip(Me.Button1, "Kreditzahlungsreihe Jahresweise")
        Me.Button1.UseVisualStyleBackColor = True
        'Button6
        Me.Button6.Location = New System.Drawing.Point(359, 1)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(42, 20)
        Me.Button6.TabIndex = 111
        Me.Button6.Text = "fgKZ"
        Me.Button6.UseVisualStyleBackColor = True
        'Button18
        Me.Button18.Location = New System.Drawing.Point(814, 1)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(45, 22)
        Me.Button18.TabIndex = 124
        Me.Button18.Text = "fgKZL"
        Me.Button18.UseVisualStyleBackColor = True
        'EG
        Me.EG.ColumnInfo = "10,1,0,0,0,85,Columns:"
        Me.EG.Location = New System.Drawing.Point(10000, 10000)
        Me.EG.Name = "EG"
        Me.EG.Rows.Count = 160
        Me.EG.Rows.DefaultSize = 17
        Me.EG.Size = New System.Drawing.Size(65, 48)
        Me.EG.TabIndex = 128
        'Timer1
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 3500
        'Form1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(992, 693)
        Me.Controls.Add(Me.Button27)
        Me.Controls.Add(Me.Button26)
        Me.Controls.Add(Me.Button25)
        Me.Controls.Add(Me.Button24)
        Me.Controls.Add(Me.Button23)
        Me.Controls.Add(Me.EG)
        Me.Controls.Add(Me.Button21)
        Me.Controls.Add(Me.Button20)
        Me.Controls.Add(Me.Button19)
        Me.Controls.Add(Me.Button18)
        Me.Controls.Add(Me.Button17)
        Me.Controls.Add(Me.Button16)
        Me.Controls.Add(Me.Button15)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button14)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.sst)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.TabA)
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Vergleich Leasing versus Kauf"
        Me.TabA.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.Vergleichs_ND, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Marktwert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Kalk_Zins, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        CType(Me.Privat_Proz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.USt_Satz, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxSteuersätze.ResumeLayout(False)
        CType(Me.fgSteuSatz, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupKöst.ResumeLayout(False)
        CType(Me.fgKöst, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupEst.ResumeLayout(False)
        CType(Me.fgEst, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox15.ResumeLayout(False)
        CType(Me.fgSAfa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.keineBGL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ND, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Afa_Satz, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupGewSt.ResumeLayout(False)
        CType(Me.fgGewSt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.Groupbox20.ResumeLayout(False)
        Me.Groupbox20.PerformLayout()
        CType(Me.GrErSt_L, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        CType(Me.Disagio_L, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tilg_Restkredit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Kredit_L_Zi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Laufzeit_LKredit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        CType(Me.Miete, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox13.ResumeLayout(False)
        CType(Me.fgLKost, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        CType(Me.LLaufzeit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgLRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Sparkaution, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Kautionsdate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Einmalkaution, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Sz_Datum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.restwert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Sz, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Groupbox30.ResumeLayout(False)
        Me.Groupbox30.PerformLayout()
        CType(Me.GrErSt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nettpreis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InvZuschuss, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Kreditbedarf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Eigenkapital, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AK_Datum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InvZulDat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox14.ResumeLayout(False)
        CType(Me.fgKKost, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        CType(Me.fgRKredit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InvZulage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.Zinsdatum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tilgungsdatum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Zahlungsdatum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Kreditdatum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.RSchuld, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Rate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tzins, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        CType(Me.Zinsbindung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Darlehensbetrag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Disagio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.zins, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        CType(Me.Notiz, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ErgBox2.ResumeLayout(False)
        Me.ErgBox2.PerformLayout()
        CType(Me.fgD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgSteuK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgDisagio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgAfa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgEffnSt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgnSt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgSteu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgEffzins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.sst.ResumeLayout(False)
        Me.sst.PerformLayout()
        CType(Me.EG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
