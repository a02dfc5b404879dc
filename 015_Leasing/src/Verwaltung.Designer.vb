<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Verwaltung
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Verwaltung))
        Me.TabVerwaltung = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.F14 = New C1.Win.C1Input.C1TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ComboV3 = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ComboV1 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.F10 = New C1.Win.C1Input.C1TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.F1 = New C1.Win.C1Input.C1TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.ComboV2 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Check6 = New System.Windows.Forms.CheckBox()
        Me.check5 = New System.Windows.Forms.CheckBox()
        Me.F13 = New C1.Win.C1Input.C1TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Check4 = New System.Windows.Forms.CheckBox()
        Me.F12 = New C1.Win.C1Input.C1TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.Check3 = New System.Windows.Forms.CheckBox()
        Me.F11 = New C1.Win.C1Input.C1TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GroupKöst = New System.Windows.Forms.GroupBox()
        Me.fgKöst = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.GroupEst = New System.Windows.Forms.GroupBox()
        Me.fgEst = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.GroupGewSt = New System.Windows.Forms.GroupBox()
        Me.fgGewSt = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonSpeichern = New System.Windows.Forms.ToolStripButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.sst = New System.Windows.Forms.StatusStrip()
        Me.TTs = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.TabVerwaltung.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.F14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.F10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.F1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.F13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.F12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.F11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.GroupKöst.SuspendLayout()
        CType(Me.fgKöst, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupEst.SuspendLayout()
        CType(Me.fgEst, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupGewSt.SuspendLayout()
        CType(Me.fgGewSt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.sst.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabVerwaltung
        '
        Me.TabVerwaltung.Controls.Add(Me.TabPage1)
        Me.TabVerwaltung.Controls.Add(Me.TabPage2)
        Me.TabVerwaltung.Controls.Add(Me.TabPage3)
        Me.TabVerwaltung.Controls.Add(Me.TabPage4)
        Me.TabVerwaltung.Controls.Add(Me.TabPage5)
        Me.TabVerwaltung.Location = New System.Drawing.Point(3, 30)
        Me.TabVerwaltung.Name = "TabVerwaltung"
        Me.TabVerwaltung.SelectedIndex = 0
        Me.TabVerwaltung.Size = New System.Drawing.Size(657, 391)
        Me.TabVerwaltung.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.ComboV1)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(649, 365)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Rechnen"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label28)
        Me.GroupBox3.Controls.Add(Me.F14)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.ComboV3)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox3.Location = New System.Drawing.Point(6, 36)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(319, 80)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Barwert"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(260, 44)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(18, 13)
        Me.Label28.TabIndex = 26
        Me.Label28.Text = "%"
        '
        'F14
        '
        Me.F14.DataType = GetType(Double)
        Me.F14.EmptyAsNull = True
        Me.F14.ErrorInfo.ShowErrorMessage = False
        Me.F14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.F14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.F14.Location = New System.Drawing.Point(193, 41)
        Me.F14.MaxLength = 8
        Me.F14.Name = "F14"
        Me.F14.Size = New System.Drawing.Size(61, 21)
        Me.F14.TabIndex = 4
        Me.F14.Tag = Nothing
        Me.F14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(6, 44)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(95, 13)
        Me.Label15.TabIndex = 24
        Me.Label15.Text = "Diskontierungszins"
        '
        'ComboV3
        '
        Me.ComboV3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboV3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboV3.FormattingEnabled = True
        Me.ComboV3.Items.AddRange(New Object() {"PAngV - alt", "AIDB 360", "AIDB ISMA", "PAngV 2000", "Barwert-Klassik"})
        Me.ComboV3.Location = New System.Drawing.Point(193, 14)
        Me.ComboV3.Name = "ComboV3"
        Me.ComboV3.Size = New System.Drawing.Size(116, 21)
        Me.ComboV3.TabIndex = 3
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(6, 17)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(45, 13)
        Me.Label14.TabIndex = 22
        Me.Label14.Text = "Barwert"
        '
        'ComboV1
        '
        Me.ComboV1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboV1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboV1.FormattingEnabled = True
        Me.ComboV1.Items.AddRange(New Object() {"PAngV - alt", "AIDB 360", "AIDB ISMA", "PAngV 2000"})
        Me.ComboV1.Location = New System.Drawing.Point(199, 9)
        Me.ComboV1.Name = "ComboV1"
        Me.ComboV1.Size = New System.Drawing.Size(116, 21)
        Me.ComboV1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Effektivzinssatz"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.F10)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.F1)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(649, 365)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Berater"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'F10
        '
        Me.F10.Location = New System.Drawing.Point(133, 36)
        Me.F10.Name = "F10"
        Me.F10.Size = New System.Drawing.Size(265, 20)
        Me.F10.TabIndex = 2
        Me.F10.Tag = Nothing
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 39)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(81, 13)
        Me.Label9.TabIndex = 29
        Me.Label9.Text = "Zusatzangaben"
        '
        'F1
        '
        Me.F1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.F1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.F1.Location = New System.Drawing.Point(133, 9)
        Me.F1.MaxLength = 20
        Me.F1.Name = "F1"
        Me.F1.Size = New System.Drawing.Size(265, 21)
        Me.F1.TabIndex = 1
        Me.F1.Tag = Nothing
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Firmenname"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.ComboV2)
        Me.TabPage3.Controls.Add(Me.Label10)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(649, 365)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Darstellung"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'ComboV2
        '
        Me.ComboV2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboV2.FormattingEnabled = True
        Me.ComboV2.Items.AddRange(New Object() {"Daueranzeige", "Kurze Anzeige", "Keine Anzeige"})
        Me.ComboV2.Location = New System.Drawing.Point(181, 6)
        Me.ComboV2.Name = "ComboV2"
        Me.ComboV2.Size = New System.Drawing.Size(150, 21)
        Me.ComboV2.TabIndex = 2
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(5, 9)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(140, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Anzeige Hilfetexte (Tool-Tip)"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.GroupBox2)
        Me.TabPage4.Controls.Add(Me.GroupBox1)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(649, 365)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Drucken"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Check6)
        Me.GroupBox2.Controls.Add(Me.check5)
        Me.GroupBox2.Controls.Add(Me.F13)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Check4)
        Me.GroupBox2.Controls.Add(Me.F12)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(5, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(313, 153)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Überschrift"
        '
        'Check6
        '
        Me.Check6.AutoSize = True
        Me.Check6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check6.Location = New System.Drawing.Point(6, 20)
        Me.Check6.Name = "Check6"
        Me.Check6.Size = New System.Drawing.Size(233, 17)
        Me.Check6.TabIndex = 6
        Me.Check6.Text = "Überschrift jeweils vor dem Druck abfragen"
        Me.ToolTip1.SetToolTip(Me.Check6, "Bei jedem Druck wird der Inhalt der Überschrift abgefragt. Alle übrigen, angekreu" & _
                "zten Optionen werden zusätzlich ausgeführt.")
        Me.Check6.UseVisualStyleBackColor = True
        '
        'check5
        '
        Me.check5.AutoSize = True
        Me.check5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.check5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.check5.Location = New System.Drawing.Point(6, 66)
        Me.check5.Name = "check5"
        Me.check5.Size = New System.Drawing.Size(73, 17)
        Me.check5.TabIndex = 2
        Me.check5.Text = "Dateipfad"
        Me.check5.UseVisualStyleBackColor = True
        '
        'F13
        '
        Me.F13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.F13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.F13.Location = New System.Drawing.Point(38, 119)
        Me.F13.MaxLength = 50
        Me.F13.Name = "F13"
        Me.F13.Size = New System.Drawing.Size(265, 21)
        Me.F13.TabIndex = 4
        Me.F13.Tag = Nothing
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(4, 122)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(29, 13)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = "Text"
        '
        'Check4
        '
        Me.Check4.AutoSize = True
        Me.Check4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check4.Location = New System.Drawing.Point(6, 43)
        Me.Check4.Name = "Check4"
        Me.Check4.Size = New System.Drawing.Size(88, 17)
        Me.Check4.TabIndex = 1
        Me.Check4.Text = "Beratername"
        Me.ToolTip1.SetToolTip(Me.Check4, "Der Firmenname, der im Register ´Firmendaten´eingegeben worden ist, wird gedruckt" & _
                ".")
        Me.Check4.UseVisualStyleBackColor = True
        '
        'F12
        '
        Me.F12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.F12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.F12.Location = New System.Drawing.Point(38, 92)
        Me.F12.MaxLength = 50
        Me.F12.Name = "F12"
        Me.F12.Size = New System.Drawing.Size(265, 21)
        Me.F12.TabIndex = 3
        Me.F12.Tag = Nothing
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(4, 95)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(29, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Text"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Check1)
        Me.GroupBox1.Controls.Add(Me.Check3)
        Me.GroupBox1.Controls.Add(Me.F11)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Check2)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(5, 162)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(315, 136)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Fußzeile"
        '
        'Check1
        '
        Me.Check1.AutoSize = True
        Me.Check1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.Location = New System.Drawing.Point(6, 66)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(100, 17)
        Me.Check1.TabIndex = 3
        Me.Check1.Text = "Zusatzangaben"
        Me.Check1.UseVisualStyleBackColor = True
        '
        'Check3
        '
        Me.Check3.AutoSize = True
        Me.Check3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check3.Location = New System.Drawing.Point(6, 43)
        Me.Check3.Name = "Check3"
        Me.Check3.Size = New System.Drawing.Size(88, 17)
        Me.Check3.TabIndex = 2
        Me.Check3.Text = "Beratername"
        Me.Check3.UseVisualStyleBackColor = True
        '
        'F11
        '
        Me.F11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.F11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.F11.Location = New System.Drawing.Point(40, 96)
        Me.F11.MaxLength = 20
        Me.F11.Name = "F11"
        Me.F11.Size = New System.Drawing.Size(265, 21)
        Me.F11.TabIndex = 4
        Me.F11.Tag = Nothing
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(6, 99)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(29, 13)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Text"
        '
        'Check2
        '
        Me.Check2.AutoSize = True
        Me.Check2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check2.Location = New System.Drawing.Point(6, 20)
        Me.Check2.Name = "Check2"
        Me.Check2.Size = New System.Drawing.Size(73, 17)
        Me.Check2.TabIndex = 1
        Me.Check2.Text = "Dateipfad"
        Me.Check2.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GroupKöst)
        Me.TabPage5.Controls.Add(Me.GroupEst)
        Me.TabPage5.Controls.Add(Me.GroupGewSt)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(649, 365)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Steuern"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GroupKöst
        '
        Me.GroupKöst.Controls.Add(Me.fgKöst)
        Me.GroupKöst.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupKöst.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupKöst.Location = New System.Drawing.Point(5, 247)
        Me.GroupKöst.Name = "GroupKöst"
        Me.GroupKöst.Size = New System.Drawing.Size(537, 115)
        Me.GroupKöst.TabIndex = 5
        Me.GroupKöst.TabStop = False
        Me.GroupKöst.Text = "Körperschaftsteuer"
        '
        'fgKöst
        '
        Me.fgKöst.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgKöst.ColumnInfo = resources.GetString("fgKöst.ColumnInfo")
        Me.fgKöst.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgKöst.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgKöst.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgKöst.Location = New System.Drawing.Point(6, 20)
        Me.fgKöst.Name = "fgKöst"
        Me.fgKöst.Rows.Count = 11
        Me.fgKöst.Rows.DefaultSize = 18
        Me.fgKöst.Size = New System.Drawing.Size(238, 81)
        Me.fgKöst.StyleInfo = resources.GetString("fgKöst.StyleInfo")
        Me.fgKöst.TabIndex = 5
        '
        'GroupEst
        '
        Me.GroupEst.Controls.Add(Me.fgEst)
        Me.GroupEst.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupEst.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupEst.Location = New System.Drawing.Point(5, 127)
        Me.GroupEst.Name = "GroupEst"
        Me.GroupEst.Size = New System.Drawing.Size(631, 114)
        Me.GroupEst.TabIndex = 4
        Me.GroupEst.TabStop = False
        Me.GroupEst.Text = "Einkommensteuer"
        '
        'fgEst
        '
        Me.fgEst.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgEst.ColumnInfo = resources.GetString("fgEst.ColumnInfo")
        Me.fgEst.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgEst.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgEst.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgEst.Location = New System.Drawing.Point(6, 20)
        Me.fgEst.Name = "fgEst"
        Me.fgEst.Rows.Count = 11
        Me.fgEst.Rows.DefaultSize = 18
        Me.fgEst.Size = New System.Drawing.Size(622, 83)
        Me.fgEst.StyleInfo = resources.GetString("fgEst.StyleInfo")
        Me.fgEst.TabIndex = 4
        '
        'GroupGewSt
        '
        Me.GroupGewSt.Controls.Add(Me.fgGewSt)
        Me.GroupGewSt.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupGewSt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupGewSt.Location = New System.Drawing.Point(5, 12)
        Me.GroupGewSt.Name = "GroupGewSt"
        Me.GroupGewSt.Size = New System.Drawing.Size(537, 109)
        Me.GroupGewSt.TabIndex = 3
        Me.GroupGewSt.TabStop = False
        Me.GroupGewSt.Text = "Gewerbesteuer"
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
        Me.fgGewSt.Size = New System.Drawing.Size(515, 83)
        Me.fgGewSt.StyleInfo = resources.GetString("fgGewSt.StyleInfo")
        Me.fgGewSt.TabIndex = 3
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = CType(resources.GetObject("ToolStrip1.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonSpeichern})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(674, 27)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 54
        Me.ToolStrip1.Text = "ToolStrip1"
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
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 0
        Me.ToolTip1.AutoPopDelay = 32000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'sst
        '
        Me.sst.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TTs, Me.ToolStripStatusLabel1})
        Me.sst.Location = New System.Drawing.Point(0, 425)
        Me.sst.Name = "sst"
        Me.sst.Size = New System.Drawing.Size(674, 22)
        Me.sst.TabIndex = 93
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
        'Verwaltung
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(674, 447)
        Me.Controls.Add(Me.sst)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.TabVerwaltung)
        Me.HelpProvider1.SetHelpKeyword(Me, "Optionen / Verwaltung")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.KeywordIndex)
        Me.HelpProvider1.SetHelpString(Me, "Optionen / Verwaltung")
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Verwaltung"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Verwaltung"
        Me.TabVerwaltung.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.F14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.F10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.F1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.F13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.F12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.F11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.GroupKöst.ResumeLayout(False)
        CType(Me.fgKöst, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupEst.ResumeLayout(False)
        CType(Me.fgEst, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupGewSt.ResumeLayout(False)
        CType(Me.fgGewSt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.sst.ResumeLayout(False)
        Me.sst.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabVerwaltung As System.Windows.Forms.TabControl
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonSpeichern As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents ComboV1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents F1 As C1.Win.C1Input.C1TextBox
    Friend WithEvents F10 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents ComboV2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents F11 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Check2 As System.Windows.Forms.CheckBox
    Friend WithEvents Check3 As System.Windows.Forms.CheckBox
    Friend WithEvents Check1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Check4 As System.Windows.Forms.CheckBox
    Friend WithEvents F12 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents F13 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents F14 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ComboV3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents check5 As System.Windows.Forms.CheckBox
    Friend WithEvents sst As System.Windows.Forms.StatusStrip
    Friend WithEvents TTs As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Check6 As System.Windows.Forms.CheckBox
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents GroupGewSt As System.Windows.Forms.GroupBox
    Friend WithEvents fgGewSt As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents GroupEst As System.Windows.Forms.GroupBox
    Friend WithEvents fgEst As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents GroupKöst As System.Windows.Forms.GroupBox
    Friend WithEvents fgKöst As C1.Win.C1FlexGrid.C1FlexGrid

End Class
