<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.LeasingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LeasingKurzformToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LeasingGesamtkostenUndEffektivzinsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LeasingRateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnschaffungswertToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SonderzahlungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestwertToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AbgrenzungSonderzahlungRAPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutokaufToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MindestRabattToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KfzFinanzierungVersusBarkaufToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerwaltungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HilfeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EndeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EndeToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonA3 = New System.Windows.Forms.Button()
        Me.ButtonA2 = New System.Windows.Forms.Button()
        Me.ButtonA1 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.sst = New System.Windows.Forms.StatusStrip()
        Me.TTs = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.sst.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LeasingToolStripMenuItem, Me.AutokaufToolStripMenuItem, Me.OptionenToolStripMenuItem, Me.ToolStripMenuItem1, Me.EndeToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(737, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'LeasingToolStripMenuItem
        '
        Me.LeasingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LeasingKurzformToolStripMenuItem, Me.LeasingGesamtkostenUndEffektivzinsToolStripMenuItem, Me.LeasingRateToolStripMenuItem, Me.AnschaffungswertToolStripMenuItem, Me.SonderzahlungToolStripMenuItem, Me.RestwertToolStripMenuItem, Me.AbgrenzungSonderzahlungRAPToolStripMenuItem})
        Me.LeasingToolStripMenuItem.Name = "LeasingToolStripMenuItem"
        Me.LeasingToolStripMenuItem.Size = New System.Drawing.Size(55, 20)
        Me.LeasingToolStripMenuItem.Text = "Leasing"
        '
        'LeasingKurzformToolStripMenuItem
        '
        Me.LeasingKurzformToolStripMenuItem.Name = "LeasingKurzformToolStripMenuItem"
        Me.LeasingKurzformToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.LeasingKurzformToolStripMenuItem.Text = "Kurzform"
        '
        'LeasingGesamtkostenUndEffektivzinsToolStripMenuItem
        '
        Me.LeasingGesamtkostenUndEffektivzinsToolStripMenuItem.Name = "LeasingGesamtkostenUndEffektivzinsToolStripMenuItem"
        Me.LeasingGesamtkostenUndEffektivzinsToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.LeasingGesamtkostenUndEffektivzinsToolStripMenuItem.Text = "Gesamtkosten und Effektivzins"
        '
        'LeasingRateToolStripMenuItem
        '
        Me.LeasingRateToolStripMenuItem.Name = "LeasingRateToolStripMenuItem"
        Me.LeasingRateToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.LeasingRateToolStripMenuItem.Text = "Rate"
        '
        'AnschaffungswertToolStripMenuItem
        '
        Me.AnschaffungswertToolStripMenuItem.Name = "AnschaffungswertToolStripMenuItem"
        Me.AnschaffungswertToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.AnschaffungswertToolStripMenuItem.Text = "Anschaffungswert"
        '
        'SonderzahlungToolStripMenuItem
        '
        Me.SonderzahlungToolStripMenuItem.Name = "SonderzahlungToolStripMenuItem"
        Me.SonderzahlungToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.SonderzahlungToolStripMenuItem.Text = "Sonderzahlung"
        '
        'RestwertToolStripMenuItem
        '
        Me.RestwertToolStripMenuItem.Name = "RestwertToolStripMenuItem"
        Me.RestwertToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.RestwertToolStripMenuItem.Text = "Restwert"
        '
        'AbgrenzungSonderzahlungRAPToolStripMenuItem
        '
        Me.AbgrenzungSonderzahlungRAPToolStripMenuItem.Name = "AbgrenzungSonderzahlungRAPToolStripMenuItem"
        Me.AbgrenzungSonderzahlungRAPToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.AbgrenzungSonderzahlungRAPToolStripMenuItem.Text = "Abgrenzung Sonderzahlung (RAP)"
        '
        'AutokaufToolStripMenuItem
        '
        Me.AutokaufToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MindestRabattToolStripMenuItem, Me.KfzFinanzierungVersusBarkaufToolStripMenuItem})
        Me.AutokaufToolStripMenuItem.Name = "AutokaufToolStripMenuItem"
        Me.AutokaufToolStripMenuItem.Size = New System.Drawing.Size(63, 20)
        Me.AutokaufToolStripMenuItem.Text = "Autokauf"
        '
        'MindestRabattToolStripMenuItem
        '
        Me.MindestRabattToolStripMenuItem.Name = "MindestRabattToolStripMenuItem"
        Me.MindestRabattToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.MindestRabattToolStripMenuItem.Text = "Mindest-Rabatt"
        '
        'KfzFinanzierungVersusBarkaufToolStripMenuItem
        '
        Me.KfzFinanzierungVersusBarkaufToolStripMenuItem.Name = "KfzFinanzierungVersusBarkaufToolStripMenuItem"
        Me.KfzFinanzierungVersusBarkaufToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.KfzFinanzierungVersusBarkaufToolStripMenuItem.Text = "Kfz-Finanzierung versus Barkauf"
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
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HilfeToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(24, 20)
        Me.ToolStripMenuItem1.Text = "?"
        '
        'HilfeToolStripMenuItem
        '
        Me.HilfeToolStripMenuItem.Name = "HilfeToolStripMenuItem"
        Me.HilfeToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.HilfeToolStripMenuItem.Size = New System.Drawing.Size(125, 22)
        Me.HilfeToolStripMenuItem.Text = "Hilfe"
        '
        'EndeToolStripMenuItem
        '
        Me.EndeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EndeToolStripMenuItem1})
        Me.EndeToolStripMenuItem.Name = "EndeToolStripMenuItem"
        Me.EndeToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.EndeToolStripMenuItem.Text = "Beenden"
        '
        'EndeToolStripMenuItem1
        '
        Me.EndeToolStripMenuItem1.Name = "EndeToolStripMenuItem1"
        Me.EndeToolStripMenuItem1.Size = New System.Drawing.Size(127, 22)
        Me.EndeToolStripMenuItem1.Text = "Beenden"
        '
        'ButtonA3
        '
        Me.ButtonA3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonA3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonA3.Location = New System.Drawing.Point(281, 20)
        Me.ButtonA3.Name = "ButtonA3"
        Me.ButtonA3.Size = New System.Drawing.Size(115, 45)
        Me.ButtonA3.TabIndex = 115
        Me.ButtonA3.Text = "Ende"
        Me.ToolTip1.SetToolTip(Me.ButtonA3, "Beendet das Programm")
        Me.ButtonA3.UseVisualStyleBackColor = True
        '
        'ButtonA2
        '
        Me.ButtonA2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonA2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonA2.Location = New System.Drawing.Point(142, 20)
        Me.ButtonA2.Name = "ButtonA2"
        Me.ButtonA2.Size = New System.Drawing.Size(115, 45)
        Me.ButtonA2.TabIndex = 114
        Me.ButtonA2.Text = "Hilfe"
        Me.ToolTip1.SetToolTip(Me.ButtonA2, "Aufruf der Hilfe")
        Me.ButtonA2.UseVisualStyleBackColor = True
        '
        'ButtonA1
        '
        Me.ButtonA1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonA1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonA1.Location = New System.Drawing.Point(6, 20)
        Me.ButtonA1.Name = "ButtonA1"
        Me.ButtonA1.Size = New System.Drawing.Size(115, 45)
        Me.ButtonA1.TabIndex = 110
        Me.ButtonA1.Text = "Verwaltung"
        Me.ToolTip1.SetToolTip(Me.ButtonA1, "Druckeinstellungen, Steuersätze etc. werden Rechnerübergreifend verwaltet.")
        Me.ButtonA1.UseVisualStyleBackColor = True
        '
        'Button22
        '
        Me.Button22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button22.Location = New System.Drawing.Point(6, 19)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(115, 45)
        Me.Button22.TabIndex = 115
        Me.Button22.Text = "Mindestrabatt"
        Me.ToolTip1.SetToolTip(Me.Button22, "Errechnet beim Autokauf den Mindestrabatt, der dazu führt, daß das Finanzierungsa" & _
                "ngebot der Bank genauso gut ist, wie das Finanzierungsangebot des Autohändlers. " & _
                "")
        Me.Button22.UseVisualStyleBackColor = True
        '
        'Button21
        '
        Me.Button21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button21.Location = New System.Drawing.Point(6, 70)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(115, 45)
        Me.Button21.TabIndex = 114
        Me.Button21.Text = "Kfz- Finanzierung versus Barkauf"
        Me.ToolTip1.SetToolTip(Me.Button21, "Vergleicht beim Autokauf das Finanzierungsangebot des Händlers mit dem Finanzieru" & _
                "ngsangebot der Hausbank unter Berücksichtung eines Barzahlungsrabatts.")
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button15.Location = New System.Drawing.Point(6, 223)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(115, 45)
        Me.Button15.TabIndex = 113
        Me.Button15.Text = "Sonderzahlung"
        Me.ToolTip1.SetToolTip(Me.Button15, "Errechnet bei vorgegebenen Leasingraten und einem vorgegebenen Effektivzinssatz d" & _
                "ie Leasingsonderzahlung.")
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button14.Location = New System.Drawing.Point(6, 172)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(115, 45)
        Me.Button14.TabIndex = 112
        Me.Button14.Text = "Anschaffungswert"
        Me.ToolTip1.SetToolTip(Me.Button14, "Errechnet bei vorgegebenen Leasingraten und einem vorgegebenen Effektvizinssatz d" & _
                "en Anschaffungswert des Leasinggegenstandes")
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button13.Location = New System.Drawing.Point(6, 121)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(115, 45)
        Me.Button13.TabIndex = 111
        Me.Button13.Text = "Rate"
        Me.ToolTip1.SetToolTip(Me.Button13, "Berechnet bei einem vorgegebenen Effektivzinssatz die Leasingraten sowie die Steu" & _
                "erersparnis")
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button12.Location = New System.Drawing.Point(6, 70)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(115, 45)
        Me.Button12.TabIndex = 110
        Me.Button12.Text = "Gesamtkosten und Effektivzins"
        Me.ToolTip1.SetToolTip(Me.Button12, "Berechnet die Leasingzahlungen, die Steuerersparnis sowie den Effektivzins vor un" & _
                "d nach Steuern")
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button11.Location = New System.Drawing.Point(6, 19)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(115, 45)
        Me.Button11.TabIndex = 109
        Me.Button11.Text = "Kurzform"
        Me.ToolTip1.SetToolTip(Me.Button11, "Berechnet die Gesamtzahlungen und den Effektivzinssatz")
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(6, 274)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(115, 45)
        Me.Button1.TabIndex = 114
        Me.Button1.Text = "Restwert"
        Me.ToolTip1.SetToolTip(Me.Button1, "Errechnet bei vorgegebenen Leasingraten und einem vorgegebenen Effektivzinssatz d" & _
                "en Leasingrestwert.")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button16.Location = New System.Drawing.Point(6, 325)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(115, 45)
        Me.Button16.TabIndex = 116
        Me.Button16.Text = "Abgrenzung (RAP) Sonderzahlung"
        Me.ToolTip1.SetToolTip(Me.Button16, "Errechnet bei vorgegebenen Leasingraten und einem vorgegebenen Effektivzinssatz d" & _
                "en Leasingrestwert.")
        Me.Button16.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.ButtonA3)
        Me.GroupBox6.Controls.Add(Me.ButtonA2)
        Me.GroupBox6.Controls.Add(Me.ButtonA1)
        Me.GroupBox6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox6.Location = New System.Drawing.Point(18, 444)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(769, 85)
        Me.GroupBox6.TabIndex = 117
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Allgemein"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button22)
        Me.GroupBox2.Controls.Add(Me.Button21)
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(148, 55)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(139, 383)
        Me.GroupBox2.TabIndex = 116
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Autokauf"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button16)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Button15)
        Me.GroupBox1.Controls.Add(Me.Button14)
        Me.GroupBox1.Controls.Add(Me.Button13)
        Me.GroupBox1.Controls.Add(Me.Button12)
        Me.GroupBox1.Controls.Add(Me.Button11)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 55)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(130, 383)
        Me.GroupBox1.TabIndex = 115
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Leasing"
        '
        'sst
        '
        Me.sst.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TTs, Me.ToolStripStatusLabel1})
        Me.sst.Location = New System.Drawing.Point(0, 532)
        Me.sst.Name = "sst"
        Me.sst.Size = New System.Drawing.Size(737, 22)
        Me.sst.TabIndex = 118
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
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(737, 554)
        Me.Controls.Add(Me.sst)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.HelpProvider1.SetHelpKeyword(Me, "")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.HelpProvider1.SetHelpString(Me, "")
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Leasing"
        Me.ToolTip1.SetToolTip(Me, "www.rechner-software.example")
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.sst.ResumeLayout(False)
        Me.sst.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents LeasingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LeasingKurzformToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerwaltungToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents LeasingGesamtkostenUndEffektivzinsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LeasingRateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnschaffungswertToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SonderzahlungToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RestwertToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutokaufToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KfzFinanzierungVersusBarkaufToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MindestRabattToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonA3 As System.Windows.Forms.Button
    Friend WithEvents ButtonA2 As System.Windows.Forms.Button
    Friend WithEvents ButtonA1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents sst As System.Windows.Forms.StatusStrip
    Friend WithEvents TTs As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HilfeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EndeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EndeToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents AbgrenzungSonderzahlungRAPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
