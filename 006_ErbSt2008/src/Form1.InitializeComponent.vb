Imports System.Drawing.Color
Imports C1.C1Excel
Imports C1.C1Pdf

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.C1PdfDocument1 = New C1.C1Pdf.C1PdfDocument
        Me.Combo1 = New System.Windows.Forms.ComboBox
        Me.combo3 = New System.Windows.Forms.ComboBox
        Me.BV1 = New C1.Win.C1Input.C1TextBox
        Me.BV2 = New C1.Win.C1Input.C1TextBox
        Me.BV2a = New C1.Win.C1Input.C1TextBox
        Me.BV1a = New C1.Win.C1Input.C1TextBox
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Label13 = New System.Windows.Forms.Label
        Me.Vorteil = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Label28 = New System.Windows.Forms.Label
        Me.fg2 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.TabC = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Bescheidmonate = New C1.Win.C1Input.C1TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.combo2 = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.DiZins = New C1.Win.C1Input.C1TextBox
        Me.label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.SAfaProz = New C1.Win.C1Input.C1TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.ND = New C1.Win.C1Input.C1TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.AKIst = New C1.Win.C1Input.C1TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ADatum = New System.Windows.Forms.MaskedTextBox
        Me.Anschaffungsdatum = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.RLSumme = New C1.Win.C1Input.C1TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.InvProz = New C1.Win.C1Input.C1TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.AKPlan = New C1.Win.C1Input.C1TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Planjahr = New C1.Win.C1Input.C1TextBox
        Me.label1 = New System.Windows.Forms.Label
        Me.TTs = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.sst = New System.Windows.Forms.StatusStrip
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.c5b = New System.Windows.Forms.ComboBox
        Me.comboBV1 = New System.Windows.Forms.ComboBox
        Me.comboBV2 = New System.Windows.Forms.ComboBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.Label69 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.NS4 = New C1.Win.C1Input.C1TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.NS3 = New C1.Win.C1Input.C1TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.NS2 = New C1.Win.C1Input.C1TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.NS1 = New C1.Win.C1Input.C1TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.SV3 = New C1.Win.C1Input.C1TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.SV2 = New C1.Win.C1Input.C1TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.SV1 = New C1.Win.C1Input.C1TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.IV3 = New C1.Win.C1Input.C1TextBox
        Me.check1 = New System.Windows.Forms.CheckBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.IV2 = New C1.Win.C1Input.C1TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.IV1 = New C1.Win.C1Input.C1TextBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.Label57 = New System.Windows.Forms.Label
        Me.LohnProz = New C1.Win.C1Input.C1TextBox
        Me.rb5 = New System.Windows.Forms.RadioButton
        Me.rb4 = New System.Windows.Forms.RadioButton
        Me.rb3 = New System.Windows.Forms.RadioButton
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.TabC1 = New System.Windows.Forms.TabControl
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Zugewinnausgleich = New C1.Win.C1Input.C1TextBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Erbdatum = New C1.Win.C1Input.C1DateEdit
        Me.Proz = New C1.Win.C1Input.C1TextBox
        Me.Versorgungsbezug = New C1.Win.C1Input.C1TextBox
        Me.c2b = New System.Windows.Forms.ComboBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.c1b = New System.Windows.Forms.ComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.Label79 = New System.Windows.Forms.Label
        Me.Label78 = New System.Windows.Forms.Label
        Me.Label77 = New System.Windows.Forms.Label
        Me.Label76 = New System.Windows.Forms.Label
        Me.NS2a = New C1.Win.C1Input.C1TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.NS4a = New C1.Win.C1Input.C1TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.NS3a = New C1.Win.C1Input.C1TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.NS1a = New C1.Win.C1Input.C1TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.Label75 = New System.Windows.Forms.Label
        Me.Label74 = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.SV3a = New C1.Win.C1Input.C1TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.SV2a = New C1.Win.C1Input.C1TextBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.SV1a = New C1.Win.C1Input.C1TextBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.Label72 = New System.Windows.Forms.Label
        Me.IV1a = New C1.Win.C1Input.C1TextBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.Label71 = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.Label80 = New System.Windows.Forms.Label
        Me.BSatz = New C1.Win.C1Input.C1TextBox
        Me.rb2 = New System.Windows.Forms.RadioButton
        Me.rb1 = New System.Windows.Forms.RadioButton
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.C1PdfDocument2 = New C1.C1Pdf.C1PdfDocument
        Me.C1FlexGrid2 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.C1FlexGrid3 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.fg3 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.EG = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.zins = New C1.Win.C1Input.C1TextBox
        Me.Rate = New C1.Win.C1Input.C1TextBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.NR = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.fgE = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.c6b = New System.Windows.Forms.ComboBox
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.NeuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ÖffnenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.SpeichernUnterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SpeichernUnterToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.DruckenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BeendenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BearbeitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RückgängigToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.AusschneidenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.EinfügenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.HilfeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButtonNeu = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButtonSpeichern = New System.Windows.Forms.ToolStripButton
        Me.Berechnen = New System.Windows.Forms.ToolStripButton
        Me.p = New System.Windows.Forms.ToolStripButton
        Me.ToolStripExcel = New System.Windows.Forms.ToolStripButton
        Me.Export = New System.Windows.Forms.ToolStripButton
        Me.C1XLBook1 = New C1.C1Excel.C1XLBook
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.BV1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BV2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BV2a, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BV1a, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.fg2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabC.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.Bescheidmonate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DiZins, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.SAfaProz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ND, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AKIst, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.RLSumme, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InvProz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AKPlan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Planjahr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sst.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        CType(Me.NS4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NS3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NS2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NS1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        CType(Me.SV3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SV2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SV1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        CType(Me.IV3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IV2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IV1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        CType(Me.LohnProz, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabC1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.Zugewinnausgleich, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Erbdatum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Proz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Versorgungsbezug, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        CType(Me.NS2a, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NS4a, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NS3a, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NS1a, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox12.SuspendLayout()
        CType(Me.SV3a, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SV2a, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SV1a, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox13.SuspendLayout()
        CType(Me.IV1a, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        CType(Me.BSatz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1FlexGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1FlexGrid3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fg3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.zins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Rate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox16.SuspendLayout()
        CType(Me.fgE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Combo1
        '
        Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo1.FormattingEnabled = True
        Me.Combo1.Items.AddRange(New Object() {"Kapitalgesellschaft", "Einzelunternehmen/Personengesellschaft"})
        Me.Combo1.Location = New System.Drawing.Point(196, 20)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.Size = New System.Drawing.Size(238, 21)
        Me.Combo1.TabIndex = 60
        '
        'combo3
        '
        Me.combo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo3.FormattingEnabled = True
        Me.combo3.Items.AddRange(New Object() {"im 3. Wirtschaftsjahr nach Bildung", "Im Investitionsjahr"})
        Me.combo3.Location = New System.Drawing.Point(196, 128)
        Me.combo3.Name = "combo3"
        Me.combo3.Size = New System.Drawing.Size(195, 21)
        Me.combo3.TabIndex = 68
        '
        'BV1
        '
        Me.BV1.DataType = GetType(Double)
        Me.BV1.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.BV1.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.BV1.EditFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.BV1.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.BV1.EmptyAsNull = True
        Me.BV1.ErrorInfo.ShowErrorMessage = False
        Me.BV1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BV1.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.BV1.Location = New System.Drawing.Point(225, 23)
        Me.BV1.MaxLength = 3
        Me.BV1.Name = "BV1"
        Me.BV1.Size = New System.Drawing.Size(103, 21)
        Me.BV1.TabIndex = 6
        Me.BV1.Tag = Nothing
        Me.BV1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BV2
        '
        Me.BV2.DataType = GetType(Double)
        Me.BV2.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.BV2.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.BV2.EditFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.BV2.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.BV2.EmptyAsNull = True
        Me.BV2.ErrorInfo.ShowErrorMessage = False
        Me.BV2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BV2.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.BV2.Location = New System.Drawing.Point(225, 50)
        Me.BV2.MaxLength = 3
        Me.BV2.Name = "BV2"
        Me.BV2.Size = New System.Drawing.Size(103, 21)
        Me.BV2.TabIndex = 7
        Me.BV2.Tag = Nothing
        Me.BV2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BV2a
        '
        Me.BV2a.DataType = GetType(Double)
        Me.BV2a.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.BV2a.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.BV2a.EditFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.BV2a.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.BV2a.EmptyAsNull = True
        Me.BV2a.ErrorInfo.ShowErrorMessage = False
        Me.BV2a.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BV2a.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.BV2a.Location = New System.Drawing.Point(225, 50)
        Me.BV2a.MaxLength = 3
        Me.BV2a.Name = "BV2a"
        Me.BV2a.Size = New System.Drawing.Size(103, 21)
        Me.BV2a.TabIndex = 18
        Me.BV2a.Tag = Nothing
        Me.BV2a.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BV1a
        '
        Me.BV1a.DataType = GetType(Double)
        Me.BV1a.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.BV1a.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.BV1a.EditFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.BV1a.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.BV1a.EmptyAsNull = True
        Me.BV1a.ErrorInfo.ShowErrorMessage = False
        Me.BV1a.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BV1a.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.BV1a.Location = New System.Drawing.Point(225, 23)
        Me.BV1a.MaxLength = 3
        Me.BV1a.Name = "BV1a"
        Me.BV1a.Size = New System.Drawing.Size(103, 21)
        Me.BV1a.TabIndex = 17
        Me.BV1a.Tag = Nothing
        Me.BV1a.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(22, 16)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(123, 13)
        Me.Label13.TabIndex = 27
        Me.Label13.Text = "Vorteil Rücklagenbildung"
        '
        'Vorteil
        '
        Me.Vorteil.AutoSize = True
        Me.Vorteil.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Vorteil.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Vorteil.Location = New System.Drawing.Point(205, 16)
        Me.Vorteil.Name = "Vorteil"
        Me.Vorteil.Size = New System.Drawing.Size(44, 13)
        Me.Vorteil.TabIndex = 43
        Me.Vorteil.Text = "Vorteil"
        Me.Vorteil.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Vorteil)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(-16431, -15755)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(471, 43)
        Me.GroupBox2.TabIndex = 68
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Ergebnis"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label28)
        Me.TabPage2.Controls.Add(Me.fg2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(906, 494)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Steuerdaten"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(8, 12)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(167, 13)
        Me.Label28.TabIndex = 15
        Me.Label28.Text = "Steuerliche Zusatzangaben :"
        '
        'fg2
        '
        Me.fg2.ColumnInfo = resources.GetString("fg2.ColumnInfo")
        Me.fg2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fg2.Location = New System.Drawing.Point(6, 28)
        Me.fg2.Name = "fg2"
        Me.fg2.Rows.DefaultSize = 18
        Me.fg2.Size = New System.Drawing.Size(894, 482)
        Me.fg2.StyleInfo = resources.GetString("fg2.StyleInfo")
        Me.fg2.TabIndex = 6
        '
        'TabC
        '
        Me.TabC.Controls.Add(Me.TabPage1)
        Me.TabC.Controls.Add(Me.TabPage2)
        Me.TabC.Location = New System.Drawing.Point(-16441, -16281)
        Me.TabC.Name = "TabC"
        Me.TabC.SelectedIndex = 0
        Me.TabC.Size = New System.Drawing.Size(914, 520)
        Me.TabC.TabIndex = 67
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(906, 494)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Grunddaten"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(462, 482)
        Me.GroupBox1.TabIndex = 55
        Me.GroupBox1.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label21)
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.Controls.Add(Me.combo3)
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.Controls.Add(Me.Bescheidmonate)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.combo2)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.DiZins)
        Me.GroupBox5.Controls.Add(Me.label5)
        Me.GroupBox5.Controls.Add(Me.Combo1)
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox5.Location = New System.Drawing.Point(12, 308)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(444, 168)
        Me.GroupBox5.TabIndex = 56
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Allgemein"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(240, 104)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(43, 13)
        Me.Label21.TabIndex = 73
        Me.Label21.Text = "Monate"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(256, 50)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(18, 13)
        Me.Label18.TabIndex = 72
        Me.Label18.Text = "%"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(10, 131)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(173, 13)
        Me.Label12.TabIndex = 71
        Me.Label12.Text = "Auflösung Rücklagen - Differenzen"
        '
        'Bescheidmonate
        '
        Me.Bescheidmonate.DataType = GetType(Short)
        Me.Bescheidmonate.EmptyAsNull = True
        Me.Bescheidmonate.ErrorInfo.ShowErrorMessage = False
        Me.Bescheidmonate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bescheidmonate.Location = New System.Drawing.Point(196, 101)
        Me.Bescheidmonate.MaxLength = 4
        Me.Bescheidmonate.Name = "Bescheidmonate"
        Me.Bescheidmonate.Size = New System.Drawing.Size(38, 21)
        Me.Bescheidmonate.TabIndex = 67
        Me.Bescheidmonate.Tag = Nothing
        Me.Bescheidmonate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(10, 104)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(112, 13)
        Me.Label11.TabIndex = 70
        Me.Label11.Text = "Erlass Steuerbescheid"
        '
        'combo2
        '
        Me.combo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo2.FormattingEnabled = True
        Me.combo2.Items.AddRange(New Object() {"Einzelveranlagung", "Zusammenveranlagung"})
        Me.combo2.Location = New System.Drawing.Point(196, 74)
        Me.combo2.Name = "combo2"
        Me.combo2.Size = New System.Drawing.Size(138, 21)
        Me.combo2.TabIndex = 66
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(10, 77)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(86, 13)
        Me.Label10.TabIndex = 69
        Me.Label10.Text = "Veranlagungsart"
        '
        'DiZins
        '
        Me.DiZins.DataType = GetType(Double)
        Me.DiZins.EmptyAsNull = True
        Me.DiZins.ErrorInfo.ShowErrorMessage = False
        Me.DiZins.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DiZins.Location = New System.Drawing.Point(196, 47)
        Me.DiZins.MaxLength = 3
        Me.DiZins.Name = "DiZins"
        Me.DiZins.Size = New System.Drawing.Size(54, 21)
        Me.DiZins.TabIndex = 62
        Me.DiZins.Tag = Nothing
        Me.DiZins.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'label5
        '
        Me.label5.AutoSize = True
        Me.label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.label5.Location = New System.Drawing.Point(10, 50)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(60, 13)
        Me.label5.TabIndex = 63
        Me.label5.Text = "Diskontzins"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(10, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 61
        Me.Label3.Text = "Rechtsform"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label20)
        Me.GroupBox4.Controls.Add(Me.Label17)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.SAfaProz)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.ND)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.AKIst)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.ADatum)
        Me.GroupBox4.Controls.Add(Me.Anschaffungsdatum)
        Me.GroupBox4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox4.Location = New System.Drawing.Point(12, 172)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(444, 130)
        Me.GroupBox4.TabIndex = 55
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Sonder-Afa"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(240, 77)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(43, 13)
        Me.Label20.TabIndex = 57
        Me.Label20.Text = "Monate"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(240, 104)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(18, 13)
        Me.Label17.TabIndex = 56
        Me.Label17.Text = "%"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(305, 50)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(13, 13)
        Me.Label16.TabIndex = 55
        Me.Label16.Text = "€"
        '
        'SAfaProz
        '
        Me.SAfaProz.DataType = GetType(Double)
        Me.SAfaProz.EmptyAsNull = True
        Me.SAfaProz.ErrorInfo.ShowErrorMessage = False
        Me.SAfaProz.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SAfaProz.Location = New System.Drawing.Point(196, 101)
        Me.SAfaProz.MaxLength = 5
        Me.SAfaProz.Name = "SAfaProz"
        Me.SAfaProz.Size = New System.Drawing.Size(38, 21)
        Me.SAfaProz.TabIndex = 46
        Me.SAfaProz.Tag = Nothing
        Me.SAfaProz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(10, 104)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(82, 13)
        Me.Label8.TabIndex = 51
        Me.Label8.Text = "Sonderafa in %"
        '
        'ND
        '
        Me.ND.DataType = GetType(Short)
        Me.ND.EmptyAsNull = True
        Me.ND.ErrorInfo.ShowErrorMessage = False
        Me.ND.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ND.Location = New System.Drawing.Point(196, 74)
        Me.ND.MaxLength = 4
        Me.ND.Name = "ND"
        Me.ND.Size = New System.Drawing.Size(38, 21)
        Me.ND.TabIndex = 45
        Me.ND.Tag = Nothing
        Me.ND.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(10, 77)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 13)
        Me.Label6.TabIndex = 50
        Me.Label6.Text = "Nutzungsdauer"
        '
        'AKIst
        '
        Me.AKIst.DataType = GetType(Double)
        Me.AKIst.EmptyAsNull = True
        Me.AKIst.ErrorInfo.ShowErrorMessage = False
        Me.AKIst.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AKIst.Location = New System.Drawing.Point(196, 47)
        Me.AKIst.MaxLength = 3
        Me.AKIst.Name = "AKIst"
        Me.AKIst.Size = New System.Drawing.Size(103, 21)
        Me.AKIst.TabIndex = 44
        Me.AKIst.Tag = Nothing
        Me.AKIst.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(10, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(165, 13)
        Me.Label2.TabIndex = 49
        Me.Label2.Text = "tatsächliche Anschaffungskosten"
        '
        'ADatum
        '
        Me.ADatum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ADatum.Location = New System.Drawing.Point(196, 20)
        Me.ADatum.Mask = "00/00/0000"
        Me.ADatum.Name = "ADatum"
        Me.ADatum.Size = New System.Drawing.Size(68, 21)
        Me.ADatum.TabIndex = 43
        Me.ADatum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ADatum.ValidatingType = GetType(Date)
        '
        'Anschaffungsdatum
        '
        Me.Anschaffungsdatum.AutoSize = True
        Me.Anschaffungsdatum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Anschaffungsdatum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Anschaffungsdatum.Location = New System.Drawing.Point(10, 23)
        Me.Anschaffungsdatum.Name = "Anschaffungsdatum"
        Me.Anschaffungsdatum.Size = New System.Drawing.Size(103, 13)
        Me.Anschaffungsdatum.TabIndex = 48
        Me.Anschaffungsdatum.Text = "Anschaffungsdatum"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.RLSumme)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.InvProz)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.AKPlan)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Planjahr)
        Me.GroupBox3.Controls.Add(Me.label1)
        Me.GroupBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox3.Location = New System.Drawing.Point(10, 19)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(446, 142)
        Me.GroupBox3.TabIndex = 54
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Investitionsabzugsbetrag"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(242, 77)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(18, 13)
        Me.Label19.TabIndex = 57
        Me.Label19.Text = "%"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(288, 104)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(13, 13)
        Me.Label15.TabIndex = 55
        Me.Label15.Text = "€"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(307, 50)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(13, 13)
        Me.Label14.TabIndex = 54
        Me.Label14.Text = "€"
        '
        'RLSumme
        '
        Me.RLSumme.DataType = GetType(Double)
        Me.RLSumme.EmptyAsNull = True
        Me.RLSumme.ErrorInfo.ShowErrorMessage = False
        Me.RLSumme.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RLSumme.Location = New System.Drawing.Point(198, 101)
        Me.RLSumme.MaxLength = 3
        Me.RLSumme.Name = "RLSumme"
        Me.RLSumme.Size = New System.Drawing.Size(85, 21)
        Me.RLSumme.TabIndex = 49
        Me.RLSumme.Tag = Nothing
        Me.RLSumme.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(12, 104)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(175, 13)
        Me.Label9.TabIndex = 53
        Me.Label9.Text = "Summe der übrigen Abzugsbeträge"
        '
        'InvProz
        '
        Me.InvProz.DataType = GetType(Double)
        Me.InvProz.EmptyAsNull = True
        Me.InvProz.ErrorInfo.ShowErrorMessage = False
        Me.InvProz.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InvProz.Location = New System.Drawing.Point(198, 74)
        Me.InvProz.MaxLength = 5
        Me.InvProz.Name = "InvProz"
        Me.InvProz.Size = New System.Drawing.Size(38, 21)
        Me.InvProz.TabIndex = 48
        Me.InvProz.Tag = Nothing
        Me.InvProz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(12, 77)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(129, 13)
        Me.Label7.TabIndex = 52
        Me.Label7.Text = "Investitionsabzugsbetrag"
        '
        'AKPlan
        '
        Me.AKPlan.DataType = GetType(Double)
        Me.AKPlan.EmptyAsNull = True
        Me.AKPlan.ErrorInfo.ShowErrorMessage = False
        Me.AKPlan.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AKPlan.Location = New System.Drawing.Point(198, 47)
        Me.AKPlan.MaxLength = 3
        Me.AKPlan.Name = "AKPlan"
        Me.AKPlan.Size = New System.Drawing.Size(103, 21)
        Me.AKPlan.TabIndex = 47
        Me.AKPlan.Tag = Nothing
        Me.AKPlan.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(12, 50)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(150, 13)
        Me.Label4.TabIndex = 51
        Me.Label4.Text = "geplante Anschaffungskosten"
        '
        'Planjahr
        '
        Me.Planjahr.DataType = GetType(Short)
        Me.Planjahr.EmptyAsNull = True
        Me.Planjahr.ErrorInfo.ShowErrorMessage = False
        Me.Planjahr.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Planjahr.Location = New System.Drawing.Point(198, 20)
        Me.Planjahr.MaxLength = 4
        Me.Planjahr.Name = "Planjahr"
        Me.Planjahr.Size = New System.Drawing.Size(38, 21)
        Me.Planjahr.TabIndex = 46
        Me.Planjahr.Tag = Nothing
        Me.Planjahr.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.label1.Location = New System.Drawing.Point(12, 23)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(69, 13)
        Me.label1.TabIndex = 50
        Me.label1.Text = "Planungsjahr"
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
        'sst
        '
        Me.sst.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TTs, Me.ToolStripStatusLabel1})
        Me.sst.Location = New System.Drawing.Point(0, 687)
        Me.sst.Name = "sst"
        Me.sst.Size = New System.Drawing.Size(958, 22)
        Me.sst.TabIndex = 62
        Me.sst.Text = "StatusStrip1"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(-15380, -16334)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(110, 20)
        Me.PictureBox1.TabIndex = 66
        Me.PictureBox1.TabStop = False
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = ""
        '
        'c5b
        '
        Me.c5b.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c5b.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c5b.FormattingEnabled = True
        Me.HelpProvider1.SetHelpNavigator(Me.c5b, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.c5b.Items.AddRange(New Object() {"Erbschaft", "Schenkung"})
        Me.c5b.Location = New System.Drawing.Point(245, 15)
        Me.c5b.Name = "c5b"
        Me.HelpProvider1.SetShowHelp(Me.c5b, True)
        Me.c5b.Size = New System.Drawing.Size(219, 21)
        Me.c5b.TabIndex = 1
        '
        'comboBV1
        '
        Me.comboBV1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBV1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboBV1.FormattingEnabled = True
        Me.HelpProvider1.SetHelpNavigator(Me.comboBV1, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.comboBV1.Items.AddRange(New Object() {"Verschonungsabschlag 85%", "Freistellung 100%"})
        Me.comboBV1.Location = New System.Drawing.Point(225, 77)
        Me.comboBV1.Name = "comboBV1"
        Me.HelpProvider1.SetShowHelp(Me.comboBV1, True)
        Me.comboBV1.Size = New System.Drawing.Size(164, 21)
        Me.comboBV1.TabIndex = 70
        '
        'comboBV2
        '
        Me.comboBV2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBV2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboBV2.FormattingEnabled = True
        Me.HelpProvider1.SetHelpNavigator(Me.comboBV2, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.comboBV2.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.comboBV2.Location = New System.Drawing.Point(216, 63)
        Me.comboBV2.Name = "comboBV2"
        Me.HelpProvider1.SetShowHelp(Me.comboBV2, True)
        Me.comboBV2.Size = New System.Drawing.Size(49, 21)
        Me.comboBV2.TabIndex = 138
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.InitialImage = Nothing
        Me.PictureBox2.Location = New System.Drawing.Point(1061, 1)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(110, 20)
        Me.PictureBox2.TabIndex = 76
        Me.PictureBox2.TabStop = False
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox11)
        Me.TabPage3.Controls.Add(Me.GroupBox9)
        Me.TabPage3.Controls.Add(Me.GroupBox7)
        Me.TabPage3.Controls.Add(Me.GroupBox8)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(483, 604)
        Me.TabPage3.TabIndex = 1
        Me.TabPage3.Text = "Vermögen (Neue Rechtslage)"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label69)
        Me.GroupBox11.Controls.Add(Me.Label68)
        Me.GroupBox11.Controls.Add(Me.Label67)
        Me.GroupBox11.Controls.Add(Me.Label66)
        Me.GroupBox11.Controls.Add(Me.NS4)
        Me.GroupBox11.Controls.Add(Me.Label40)
        Me.GroupBox11.Controls.Add(Me.NS3)
        Me.GroupBox11.Controls.Add(Me.Label37)
        Me.GroupBox11.Controls.Add(Me.NS2)
        Me.GroupBox11.Controls.Add(Me.Label38)
        Me.GroupBox11.Controls.Add(Me.NS1)
        Me.GroupBox11.Controls.Add(Me.Label39)
        Me.GroupBox11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox11.Location = New System.Drawing.Point(6, 469)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(470, 130)
        Me.GroupBox11.TabIndex = 58
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Nachlassverbindlichkeiten/Erbfallkosten (Privat)"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label69.Location = New System.Drawing.Point(334, 107)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(13, 13)
        Me.Label69.TabIndex = 138
        Me.Label69.Text = "€"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label68.Location = New System.Drawing.Point(334, 80)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(13, 13)
        Me.Label68.TabIndex = 137
        Me.Label68.Text = "€"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label67.Location = New System.Drawing.Point(334, 53)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(13, 13)
        Me.Label67.TabIndex = 136
        Me.Label67.Text = "€"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label66.Location = New System.Drawing.Point(334, 26)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(13, 13)
        Me.Label66.TabIndex = 135
        Me.Label66.Text = "€"
        '
        'NS4
        '
        Me.NS4.DataType = GetType(Double)
        Me.NS4.EmptyAsNull = True
        Me.NS4.ErrorInfo.ShowErrorMessage = False
        Me.NS4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NS4.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.NS4.Location = New System.Drawing.Point(225, 104)
        Me.NS4.MaxLength = 3
        Me.NS4.Name = "NS4"
        Me.NS4.Size = New System.Drawing.Size(103, 21)
        Me.NS4.TabIndex = 16
        Me.NS4.Tag = Nothing
        Me.NS4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(6, 107)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(69, 13)
        Me.Label40.TabIndex = 73
        Me.Label40.Text = "Erbfallkosten"
        '
        'NS3
        '
        Me.NS3.DataType = GetType(Double)
        Me.NS3.EmptyAsNull = True
        Me.NS3.ErrorInfo.ShowErrorMessage = False
        Me.NS3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NS3.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.NS3.Location = New System.Drawing.Point(225, 77)
        Me.NS3.MaxLength = 3
        Me.NS3.Name = "NS3"
        Me.NS3.Size = New System.Drawing.Size(103, 21)
        Me.NS3.TabIndex = 15
        Me.NS3.Tag = Nothing
        Me.NS3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(6, 53)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(217, 13)
        Me.Label37.TabIndex = 71
        Me.Label37.Text = "bezüglich begünstigtes Immobilienvermögen"
        '
        'NS2
        '
        Me.NS2.DataType = GetType(Double)
        Me.NS2.EmptyAsNull = True
        Me.NS2.ErrorInfo.ShowErrorMessage = False
        Me.NS2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NS2.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.NS2.Location = New System.Drawing.Point(225, 50)
        Me.NS2.MaxLength = 3
        Me.NS2.Name = "NS2"
        Me.NS2.Size = New System.Drawing.Size(103, 21)
        Me.NS2.TabIndex = 14
        Me.NS2.Tag = Nothing
        Me.NS2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(6, 26)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(206, 13)
        Me.Label38.TabIndex = 69
        Me.Label38.Text = "bezüglich begünstigtes Betriebsvermögen"
        '
        'NS1
        '
        Me.NS1.DataType = GetType(Double)
        Me.NS1.EmptyAsNull = True
        Me.NS1.ErrorInfo.ShowErrorMessage = False
        Me.NS1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NS1.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.NS1.Location = New System.Drawing.Point(225, 23)
        Me.NS1.MaxLength = 3
        Me.NS1.Name = "NS1"
        Me.NS1.Size = New System.Drawing.Size(103, 21)
        Me.NS1.TabIndex = 13
        Me.NS1.Tag = Nothing
        Me.NS1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(6, 80)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(137, 13)
        Me.Label39.TabIndex = 50
        Me.Label39.Text = "bezüglich übrigem Nachlass"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label65)
        Me.GroupBox9.Controls.Add(Me.Label64)
        Me.GroupBox9.Controls.Add(Me.Label63)
        Me.GroupBox9.Controls.Add(Me.SV3)
        Me.GroupBox9.Controls.Add(Me.Label34)
        Me.GroupBox9.Controls.Add(Me.SV2)
        Me.GroupBox9.Controls.Add(Me.Label35)
        Me.GroupBox9.Controls.Add(Me.SV1)
        Me.GroupBox9.Controls.Add(Me.Label36)
        Me.GroupBox9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox9.Location = New System.Drawing.Point(6, 359)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(470, 104)
        Me.GroupBox9.TabIndex = 57
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Sonstiges Vermögen"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label65.Location = New System.Drawing.Point(334, 80)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(13, 13)
        Me.Label65.TabIndex = 137
        Me.Label65.Text = "€"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label64.Location = New System.Drawing.Point(334, 53)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(13, 13)
        Me.Label64.TabIndex = 136
        Me.Label64.Text = "€"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label63.Location = New System.Drawing.Point(334, 26)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(13, 13)
        Me.Label63.TabIndex = 135
        Me.Label63.Text = "€"
        '
        'SV3
        '
        Me.SV3.DataType = GetType(Double)
        Me.SV3.EmptyAsNull = True
        Me.SV3.ErrorInfo.ShowErrorMessage = False
        Me.SV3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SV3.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.SV3.Location = New System.Drawing.Point(225, 77)
        Me.SV3.MaxLength = 3
        Me.SV3.Name = "SV3"
        Me.SV3.Size = New System.Drawing.Size(103, 21)
        Me.SV3.TabIndex = 12
        Me.SV3.Tag = Nothing
        Me.SV3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(6, 80)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(45, 13)
        Me.Label34.TabIndex = 71
        Me.Label34.Text = "Hausrat"
        '
        'SV2
        '
        Me.SV2.DataType = GetType(Double)
        Me.SV2.EmptyAsNull = True
        Me.SV2.ErrorInfo.ShowErrorMessage = False
        Me.SV2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SV2.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.SV2.Location = New System.Drawing.Point(225, 50)
        Me.SV2.MaxLength = 3
        Me.SV2.Name = "SV2"
        Me.SV2.Size = New System.Drawing.Size(103, 21)
        Me.SV2.TabIndex = 11
        Me.SV2.Tag = Nothing
        Me.SV2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(6, 53)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(188, 13)
        Me.Label35.TabIndex = 69
        Me.Label35.Text = "Sachwerte / bewegliche Gegenstände"
        '
        'SV1
        '
        Me.SV1.DataType = GetType(Double)
        Me.SV1.EmptyAsNull = True
        Me.SV1.ErrorInfo.ShowErrorMessage = False
        Me.SV1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SV1.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.SV1.Location = New System.Drawing.Point(225, 23)
        Me.SV1.MaxLength = 3
        Me.SV1.Name = "SV1"
        Me.SV1.Size = New System.Drawing.Size(103, 21)
        Me.SV1.TabIndex = 10
        Me.SV1.Tag = Nothing
        Me.SV1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(6, 26)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(166, 13)
        Me.Label36.TabIndex = 50
        Me.Label36.Text = "Wertpapiere/ Kapitalforderungen"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label62)
        Me.GroupBox7.Controls.Add(Me.Label61)
        Me.GroupBox7.Controls.Add(Me.Label60)
        Me.GroupBox7.Controls.Add(Me.IV3)
        Me.GroupBox7.Controls.Add(Me.check1)
        Me.GroupBox7.Controls.Add(Me.Label56)
        Me.GroupBox7.Controls.Add(Me.Label33)
        Me.GroupBox7.Controls.Add(Me.IV2)
        Me.GroupBox7.Controls.Add(Me.Label30)
        Me.GroupBox7.Controls.Add(Me.IV1)
        Me.GroupBox7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox7.Location = New System.Drawing.Point(6, 223)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(470, 130)
        Me.GroupBox7.TabIndex = 56
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Grundvermögen"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label62.Location = New System.Drawing.Point(334, 106)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(13, 13)
        Me.Label62.TabIndex = 148
        Me.Label62.Text = "€"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label61.Location = New System.Drawing.Point(334, 53)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(13, 13)
        Me.Label61.TabIndex = 147
        Me.Label61.Text = "€"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label60.Location = New System.Drawing.Point(334, 26)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(13, 13)
        Me.Label60.TabIndex = 146
        Me.Label60.Text = "€"
        '
        'IV3
        '
        Me.IV3.DataType = GetType(Double)
        Me.IV3.EmptyAsNull = True
        Me.IV3.ErrorInfo.ShowErrorMessage = False
        Me.IV3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IV3.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.IV3.Location = New System.Drawing.Point(225, 50)
        Me.IV3.MaxLength = 3
        Me.IV3.Name = "IV3"
        Me.IV3.Size = New System.Drawing.Size(103, 21)
        Me.IV3.TabIndex = 9
        Me.IV3.Tag = Nothing
        Me.IV3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'check1
        '
        Me.check1.AutoSize = True
        Me.check1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.check1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.check1.Location = New System.Drawing.Point(8, 77)
        Me.check1.Name = "check1"
        Me.check1.Size = New System.Drawing.Size(192, 17)
        Me.check1.TabIndex = 145
        Me.check1.TabStop = False
        Me.check1.Text = "Nichteinhaltung Eigennutzungsfrist"
        Me.check1.UseVisualStyleBackColor = True
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label56.Location = New System.Drawing.Point(5, 53)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(180, 13)
        Me.Label56.TabIndex = 144
        Me.Label56.Text = "Familienheim gem. §13 (1) Nr. 4a - c"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(7, 26)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(113, 13)
        Me.Label33.TabIndex = 142
        Me.Label33.Text = "Begünstigt nach § 13c"
        '
        'IV2
        '
        Me.IV2.DataType = GetType(Double)
        Me.IV2.EmptyAsNull = True
        Me.IV2.ErrorInfo.ShowErrorMessage = False
        Me.IV2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IV2.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.IV2.Location = New System.Drawing.Point(226, 103)
        Me.IV2.MaxLength = 3
        Me.IV2.Name = "IV2"
        Me.IV2.Size = New System.Drawing.Size(103, 21)
        Me.IV2.TabIndex = 10
        Me.IV2.Tag = Nothing
        Me.IV2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(7, 103)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(84, 13)
        Me.Label30.TabIndex = 69
        Me.Label30.Text = "nicht begünstigt"
        '
        'IV1
        '
        Me.IV1.DataType = GetType(Double)
        Me.IV1.EmptyAsNull = True
        Me.IV1.ErrorInfo.ShowErrorMessage = False
        Me.IV1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IV1.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.IV1.Location = New System.Drawing.Point(225, 23)
        Me.IV1.MaxLength = 3
        Me.IV1.Name = "IV1"
        Me.IV1.Size = New System.Drawing.Size(103, 21)
        Me.IV1.TabIndex = 8
        Me.IV1.Tag = Nothing
        Me.IV1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label59)
        Me.GroupBox8.Controls.Add(Me.Label58)
        Me.GroupBox8.Controls.Add(Me.GroupBox17)
        Me.GroupBox8.Controls.Add(Me.comboBV1)
        Me.GroupBox8.Controls.Add(Me.Label52)
        Me.GroupBox8.Controls.Add(Me.BV2)
        Me.GroupBox8.Controls.Add(Me.BV1)
        Me.GroupBox8.Controls.Add(Me.Label25)
        Me.GroupBox8.Controls.Add(Me.Label32)
        Me.GroupBox8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox8.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(470, 211)
        Me.GroupBox8.TabIndex = 55
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Betriebsvermögen"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label59.Location = New System.Drawing.Point(334, 53)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(13, 13)
        Me.Label59.TabIndex = 136
        Me.Label59.Text = "€"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label58.Location = New System.Drawing.Point(334, 26)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(13, 13)
        Me.Label58.TabIndex = 135
        Me.Label58.Text = "€"
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.comboBV2)
        Me.GroupBox17.Controls.Add(Me.Label57)
        Me.GroupBox17.Controls.Add(Me.LohnProz)
        Me.GroupBox17.Controls.Add(Me.rb5)
        Me.GroupBox17.Controls.Add(Me.rb4)
        Me.GroupBox17.Controls.Add(Me.rb3)
        Me.GroupBox17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox17.Location = New System.Drawing.Point(6, 109)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(418, 96)
        Me.GroupBox17.TabIndex = 72
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Begünstigungsvoraussetzungen"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label57.Location = New System.Drawing.Point(386, 43)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(18, 13)
        Me.Label57.TabIndex = 137
        Me.Label57.Text = "%"
        '
        'LohnProz
        '
        Me.LohnProz.DataType = GetType(Double)
        Me.LohnProz.EmptyAsNull = True
        Me.LohnProz.ErrorInfo.ShowErrorMessage = False
        Me.LohnProz.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LohnProz.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.LohnProz.Location = New System.Drawing.Point(322, 40)
        Me.LohnProz.MaxLength = 5
        Me.LohnProz.Name = "LohnProz"
        Me.LohnProz.Size = New System.Drawing.Size(58, 21)
        Me.LohnProz.TabIndex = 6
        Me.LohnProz.Tag = Nothing
        Me.LohnProz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rb5
        '
        Me.rb5.AutoSize = True
        Me.rb5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rb5.Location = New System.Drawing.Point(9, 64)
        Me.rb5.Name = "rb5"
        Me.rb5.Size = New System.Drawing.Size(190, 17)
        Me.rb5.TabIndex = 2
        Me.rb5.TabStop = True
        Me.rb5.Text = "Verstoß gegen Behaltefrist im Jahr"
        Me.rb5.UseVisualStyleBackColor = True
        '
        'rb4
        '
        Me.rb4.AutoSize = True
        Me.rb4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rb4.Location = New System.Drawing.Point(9, 41)
        Me.rb4.Name = "rb4"
        Me.rb4.Size = New System.Drawing.Size(307, 17)
        Me.rb4.TabIndex = 1
        Me.rb4.TabStop = True
        Me.rb4.Text = "Verstoß gegen Lohnsummenregelung: Tatsächlich bezahlt :"
        Me.rb4.UseVisualStyleBackColor = True
        '
        'rb3
        '
        Me.rb3.AutoSize = True
        Me.rb3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rb3.Location = New System.Drawing.Point(9, 18)
        Me.rb3.Name = "rb3"
        Me.rb3.Size = New System.Drawing.Size(175, 17)
        Me.rb3.TabIndex = 0
        Me.rb3.TabStop = True
        Me.rb3.Text = "Gesetzliche Bedingungen erfüllt"
        Me.rb3.UseVisualStyleBackColor = True
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label52.Location = New System.Drawing.Point(6, 80)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(117, 13)
        Me.Label52.TabIndex = 71
        Me.Label52.Text = "Begünstigungsvariante"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(6, 53)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(114, 13)
        Me.Label25.TabIndex = 69
        Me.Label25.Text = "Verwaltungsvermögen"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(6, 26)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(120, 13)
        Me.Label32.TabIndex = 50
        Me.Label32.Text = "Begünstigtes Vermögen"
        '
        'TabC1
        '
        Me.TabC1.Controls.Add(Me.TabPage4)
        Me.TabC1.Controls.Add(Me.TabPage3)
        Me.TabC1.Controls.Add(Me.TabPage5)
        Me.TabC1.Location = New System.Drawing.Point(0, 54)
        Me.TabC1.Name = "TabC1"
        Me.TabC1.SelectedIndex = 0
        Me.TabC1.Size = New System.Drawing.Size(491, 630)
        Me.TabC1.TabIndex = 81
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.GroupBox6)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(483, 604)
        Me.TabPage4.TabIndex = 0
        Me.TabPage4.Text = "Grunddaten"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label54)
        Me.GroupBox6.Controls.Add(Me.Label55)
        Me.GroupBox6.Controls.Add(Me.Label51)
        Me.GroupBox6.Controls.Add(Me.Zugewinnausgleich)
        Me.GroupBox6.Controls.Add(Me.Label53)
        Me.GroupBox6.Controls.Add(Me.Label50)
        Me.GroupBox6.Controls.Add(Me.Erbdatum)
        Me.GroupBox6.Controls.Add(Me.Proz)
        Me.GroupBox6.Controls.Add(Me.Versorgungsbezug)
        Me.GroupBox6.Controls.Add(Me.c2b)
        Me.GroupBox6.Controls.Add(Me.Label23)
        Me.GroupBox6.Controls.Add(Me.c1b)
        Me.GroupBox6.Controls.Add(Me.c5b)
        Me.GroupBox6.Controls.Add(Me.Label22)
        Me.GroupBox6.Controls.Add(Me.Label29)
        Me.GroupBox6.Controls.Add(Me.Label31)
        Me.GroupBox6.Controls.Add(Me.Label24)
        Me.GroupBox6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox6.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(470, 443)
        Me.GroupBox6.TabIndex = 55
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Grunddaten"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label54.Location = New System.Drawing.Point(309, 185)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(18, 13)
        Me.Label54.TabIndex = 136
        Me.Label54.Text = "%"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label55.Location = New System.Drawing.Point(326, 131)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(13, 13)
        Me.Label55.TabIndex = 135
        Me.Label55.Text = "€"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label51.Location = New System.Drawing.Point(353, 158)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(13, 13)
        Me.Label51.TabIndex = 134
        Me.Label51.Text = "€"
        '
        'Zugewinnausgleich
        '
        Me.Zugewinnausgleich.DataType = GetType(Double)
        Me.Zugewinnausgleich.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Zugewinnausgleich.EmptyAsNull = True
        Me.Zugewinnausgleich.ErrorInfo.ShowErrorMessage = False
        Me.Zugewinnausgleich.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Zugewinnausgleich.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Zugewinnausgleich.Location = New System.Drawing.Point(245, 155)
        Me.Zugewinnausgleich.MaxLength = 8
        Me.Zugewinnausgleich.Name = "Zugewinnausgleich"
        Me.Zugewinnausgleich.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.Zugewinnausgleich.Size = New System.Drawing.Size(102, 21)
        Me.Zugewinnausgleich.TabIndex = 6
        Me.Zugewinnausgleich.Tag = Nothing
        Me.Zugewinnausgleich.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label53.Location = New System.Drawing.Point(6, 158)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(158, 13)
        Me.Label53.TabIndex = 133
        Me.Label53.Text = "Steuerfreier Zugewinnausgleich"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label50.Location = New System.Drawing.Point(6, 45)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(162, 13)
        Me.Label50.TabIndex = 114
        Me.Label50.Text = "Datum der Erbschaft/Schenkung"
        '
        'Erbdatum
        '
        Me.Erbdatum.Calendar.UIStrings.Content = New String() {"&Clear:&Leer", "&Today:&Heute"}
        Me.Erbdatum.DisplayFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.Erbdatum.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Erbdatum.EditFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.Erbdatum.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Erbdatum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Erbdatum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Erbdatum.Location = New System.Drawing.Point(245, 42)
        Me.Erbdatum.Name = "Erbdatum"
        Me.Erbdatum.Size = New System.Drawing.Size(102, 21)
        Me.Erbdatum.TabIndex = 2
        Me.Erbdatum.Tag = Nothing
        '
        'Proz
        '
        Me.Proz.DataType = GetType(Double)
        Me.Proz.EmptyAsNull = True
        Me.Proz.ErrorInfo.ShowErrorMessage = False
        Me.Proz.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Proz.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.Proz.Location = New System.Drawing.Point(245, 182)
        Me.Proz.MaxLength = 5
        Me.Proz.Name = "Proz"
        Me.Proz.Size = New System.Drawing.Size(58, 21)
        Me.Proz.TabIndex = 7
        Me.Proz.Tag = Nothing
        Me.Proz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Versorgungsbezug
        '
        Me.Versorgungsbezug.DataType = GetType(Double)
        Me.Versorgungsbezug.EmptyAsNull = True
        Me.Versorgungsbezug.ErrorInfo.ShowErrorMessage = False
        Me.Versorgungsbezug.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Versorgungsbezug.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.Versorgungsbezug.Location = New System.Drawing.Point(245, 128)
        Me.Versorgungsbezug.MaxLength = 3
        Me.Versorgungsbezug.Name = "Versorgungsbezug"
        Me.Versorgungsbezug.Size = New System.Drawing.Size(75, 21)
        Me.Versorgungsbezug.TabIndex = 5
        Me.Versorgungsbezug.Tag = Nothing
        Me.Versorgungsbezug.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'c2b
        '
        Me.c2b.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c2b.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c2b.FormattingEnabled = True
        Me.c2b.Items.AddRange(New Object() {"0 bis einschließlich 5 Jahre", "älter als 5 bis einschließlich 10 Jahre", "älter als 10 bis einschließlich 15 Jahre", "älter als 15 bis einschließlich 20 Jahre", "älter als 20 bis einschließlich 27 Jahre", "älter als 27 Jahre"})
        Me.c2b.Location = New System.Drawing.Point(245, 101)
        Me.c2b.Name = "c2b"
        Me.c2b.Size = New System.Drawing.Size(219, 21)
        Me.c2b.TabIndex = 4
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(6, 104)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(81, 13)
        Me.Label23.TabIndex = 62
        Me.Label23.Text = "Alter des Erben"
        '
        'c1b
        '
        Me.c1b.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c1b.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c1b.FormattingEnabled = True
        Me.c1b.Items.AddRange(New Object() {"Ehegatte", "Kind/Stiefkind", "Enkel (Kind eines lebenden Kindes)", "Enkel (Kind eines verstorbenen Kindes)", "Urenkel", "Eltern/Voreltern", "Bruder/Schwester", "Nichte/Neffe", "Stiefvater/Stiefmutter", "Schwiegerkind", "Schwiegervater/Schwiegermutter", "geschiedener Ehegatte", "Tante/Onkel", "Pflegekind", "Pflegeeltern", "eingetragener Lebenspartner", "Verlobte(r)", "sonstige Personen"})
        Me.c1b.Location = New System.Drawing.Point(245, 74)
        Me.c1b.Name = "c1b"
        Me.c1b.Size = New System.Drawing.Size(219, 21)
        Me.c1b.TabIndex = 3
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(6, 131)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(219, 13)
        Me.Label22.TabIndex = 59
        Me.Label22.Text = "Kapitalwert steuerfreier Versorgungsbezüge"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(6, 77)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(171, 13)
        Me.Label29.TabIndex = 52
        Me.Label29.Text = "Verhältnis zum Erblasser/Schenker"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(6, 18)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(47, 13)
        Me.Label31.TabIndex = 50
        Me.Label31.Text = "Vorgang"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(6, 185)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(51, 13)
        Me.Label24.TabIndex = 66
        Me.Label24.Text = "Erbquote"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GroupBox10)
        Me.TabPage5.Controls.Add(Me.GroupBox12)
        Me.TabPage5.Controls.Add(Me.GroupBox13)
        Me.TabPage5.Controls.Add(Me.GroupBox14)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(483, 604)
        Me.TabPage5.TabIndex = 2
        Me.TabPage5.Text = "Vermögen (Alte Rechtslage)"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label79)
        Me.GroupBox10.Controls.Add(Me.Label78)
        Me.GroupBox10.Controls.Add(Me.Label77)
        Me.GroupBox10.Controls.Add(Me.Label76)
        Me.GroupBox10.Controls.Add(Me.NS2a)
        Me.GroupBox10.Controls.Add(Me.Label27)
        Me.GroupBox10.Controls.Add(Me.NS4a)
        Me.GroupBox10.Controls.Add(Me.Label26)
        Me.GroupBox10.Controls.Add(Me.NS3a)
        Me.GroupBox10.Controls.Add(Me.Label41)
        Me.GroupBox10.Controls.Add(Me.NS1a)
        Me.GroupBox10.Controls.Add(Me.Label42)
        Me.GroupBox10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox10.Location = New System.Drawing.Point(6, 362)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(470, 140)
        Me.GroupBox10.TabIndex = 62
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Nachlassverbindlichkeiten/Erbfallkosten (Privat)"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label79.Location = New System.Drawing.Point(334, 107)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(13, 13)
        Me.Label79.TabIndex = 138
        Me.Label79.Text = "€"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label78.Location = New System.Drawing.Point(334, 80)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(13, 13)
        Me.Label78.TabIndex = 137
        Me.Label78.Text = "€"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label77.Location = New System.Drawing.Point(334, 53)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(13, 13)
        Me.Label77.TabIndex = 136
        Me.Label77.Text = "€"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label76.Location = New System.Drawing.Point(334, 26)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(13, 13)
        Me.Label76.TabIndex = 135
        Me.Label76.Text = "€"
        '
        'NS2a
        '
        Me.NS2a.DataType = GetType(Double)
        Me.NS2a.EmptyAsNull = True
        Me.NS2a.ErrorInfo.ShowErrorMessage = False
        Me.NS2a.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NS2a.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.NS2a.Location = New System.Drawing.Point(225, 50)
        Me.NS2a.MaxLength = 3
        Me.NS2a.Name = "NS2a"
        Me.NS2a.Size = New System.Drawing.Size(103, 21)
        Me.NS2a.TabIndex = 25
        Me.NS2a.Tag = Nothing
        Me.NS2a.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(6, 26)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(141, 13)
        Me.Label27.TabIndex = 76
        Me.Label27.Text = "bezüglich Betriebsvermögen"
        '
        'NS4a
        '
        Me.NS4a.DataType = GetType(Double)
        Me.NS4a.EmptyAsNull = True
        Me.NS4a.ErrorInfo.ShowErrorMessage = False
        Me.NS4a.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NS4a.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.NS4a.Location = New System.Drawing.Point(225, 104)
        Me.NS4a.MaxLength = 3
        Me.NS4a.Name = "NS4a"
        Me.NS4a.Size = New System.Drawing.Size(103, 21)
        Me.NS4a.TabIndex = 27
        Me.NS4a.Tag = Nothing
        Me.NS4a.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(6, 107)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(69, 13)
        Me.Label26.TabIndex = 73
        Me.Label26.Text = "Erbfallkosten"
        '
        'NS3a
        '
        Me.NS3a.DataType = GetType(Double)
        Me.NS3a.EmptyAsNull = True
        Me.NS3a.ErrorInfo.ShowErrorMessage = False
        Me.NS3a.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NS3a.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.NS3a.Location = New System.Drawing.Point(225, 77)
        Me.NS3a.MaxLength = 3
        Me.NS3a.Name = "NS3a"
        Me.NS3a.Size = New System.Drawing.Size(103, 21)
        Me.NS3a.TabIndex = 26
        Me.NS3a.Tag = Nothing
        Me.NS3a.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label41.Location = New System.Drawing.Point(6, 53)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(157, 13)
        Me.Label41.TabIndex = 69
        Me.Label41.Text = "bezüglich LuF / Anteile KapGes."
        '
        'NS1a
        '
        Me.NS1a.DataType = GetType(Double)
        Me.NS1a.EmptyAsNull = True
        Me.NS1a.ErrorInfo.ShowErrorMessage = False
        Me.NS1a.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NS1a.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.NS1a.Location = New System.Drawing.Point(225, 23)
        Me.NS1a.MaxLength = 3
        Me.NS1a.Name = "NS1a"
        Me.NS1a.Size = New System.Drawing.Size(103, 21)
        Me.NS1a.TabIndex = 24
        Me.NS1a.Tag = Nothing
        Me.NS1a.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label42.Location = New System.Drawing.Point(6, 80)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(137, 13)
        Me.Label42.TabIndex = 50
        Me.Label42.Text = "bezüglich übrigem Nachlass"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Label75)
        Me.GroupBox12.Controls.Add(Me.Label74)
        Me.GroupBox12.Controls.Add(Me.Label73)
        Me.GroupBox12.Controls.Add(Me.SV3a)
        Me.GroupBox12.Controls.Add(Me.Label43)
        Me.GroupBox12.Controls.Add(Me.SV2a)
        Me.GroupBox12.Controls.Add(Me.Label44)
        Me.GroupBox12.Controls.Add(Me.SV1a)
        Me.GroupBox12.Controls.Add(Me.Label45)
        Me.GroupBox12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox12.Location = New System.Drawing.Point(6, 244)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(470, 112)
        Me.GroupBox12.TabIndex = 61
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Sonstiges Vermögen"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label75.Location = New System.Drawing.Point(334, 80)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(13, 13)
        Me.Label75.TabIndex = 137
        Me.Label75.Text = "€"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label74.Location = New System.Drawing.Point(334, 53)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(13, 13)
        Me.Label74.TabIndex = 136
        Me.Label74.Text = "€"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label73.Location = New System.Drawing.Point(334, 26)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(13, 13)
        Me.Label73.TabIndex = 135
        Me.Label73.Text = "€"
        '
        'SV3a
        '
        Me.SV3a.DataType = GetType(Double)
        Me.SV3a.EmptyAsNull = True
        Me.SV3a.ErrorInfo.ShowErrorMessage = False
        Me.SV3a.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SV3a.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.SV3a.Location = New System.Drawing.Point(225, 77)
        Me.SV3a.MaxLength = 3
        Me.SV3a.Name = "SV3a"
        Me.SV3a.Size = New System.Drawing.Size(103, 21)
        Me.SV3a.TabIndex = 23
        Me.SV3a.Tag = Nothing
        Me.SV3a.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label43.Location = New System.Drawing.Point(6, 80)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(45, 13)
        Me.Label43.TabIndex = 71
        Me.Label43.Text = "Hausrat"
        '
        'SV2a
        '
        Me.SV2a.DataType = GetType(Double)
        Me.SV2a.EmptyAsNull = True
        Me.SV2a.ErrorInfo.ShowErrorMessage = False
        Me.SV2a.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SV2a.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.SV2a.Location = New System.Drawing.Point(225, 50)
        Me.SV2a.MaxLength = 3
        Me.SV2a.Name = "SV2a"
        Me.SV2a.Size = New System.Drawing.Size(103, 21)
        Me.SV2a.TabIndex = 22
        Me.SV2a.Tag = Nothing
        Me.SV2a.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label44.Location = New System.Drawing.Point(6, 53)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(188, 13)
        Me.Label44.TabIndex = 69
        Me.Label44.Text = "Sachwerte / bewegliche Gegenstände"
        '
        'SV1a
        '
        Me.SV1a.DataType = GetType(Double)
        Me.SV1a.EmptyAsNull = True
        Me.SV1a.ErrorInfo.ShowErrorMessage = False
        Me.SV1a.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SV1a.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.SV1a.Location = New System.Drawing.Point(225, 23)
        Me.SV1a.MaxLength = 3
        Me.SV1a.Name = "SV1a"
        Me.SV1a.Size = New System.Drawing.Size(103, 21)
        Me.SV1a.TabIndex = 21
        Me.SV1a.Tag = Nothing
        Me.SV1a.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label45.Location = New System.Drawing.Point(6, 26)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(166, 13)
        Me.Label45.TabIndex = 50
        Me.Label45.Text = "Wertpapiere/ Kapitalforderungen"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Label72)
        Me.GroupBox13.Controls.Add(Me.IV1a)
        Me.GroupBox13.Controls.Add(Me.Label47)
        Me.GroupBox13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox13.Location = New System.Drawing.Point(6, 180)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(470, 58)
        Me.GroupBox13.TabIndex = 60
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Grundvermögen"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label72.Location = New System.Drawing.Point(334, 26)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(13, 13)
        Me.Label72.TabIndex = 135
        Me.Label72.Text = "€"
        '
        'IV1a
        '
        Me.IV1a.DataType = GetType(Double)
        Me.IV1a.EmptyAsNull = True
        Me.IV1a.ErrorInfo.ShowErrorMessage = False
        Me.IV1a.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IV1a.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.IV1a.Location = New System.Drawing.Point(225, 23)
        Me.IV1a.MaxLength = 3
        Me.IV1a.Name = "IV1a"
        Me.IV1a.Size = New System.Drawing.Size(103, 21)
        Me.IV1a.TabIndex = 20
        Me.IV1a.Tag = Nothing
        Me.IV1a.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label47.Location = New System.Drawing.Point(6, 26)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(105, 13)
        Me.Label47.TabIndex = 50
        Me.Label47.Text = "Immobilienvermögen"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Label71)
        Me.GroupBox14.Controls.Add(Me.Label70)
        Me.GroupBox14.Controls.Add(Me.GroupBox15)
        Me.GroupBox14.Controls.Add(Me.BV2a)
        Me.GroupBox14.Controls.Add(Me.BV1a)
        Me.GroupBox14.Controls.Add(Me.Label48)
        Me.GroupBox14.Controls.Add(Me.Label49)
        Me.GroupBox14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox14.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(470, 168)
        Me.GroupBox14.TabIndex = 59
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Betriebsvermögen"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label71.Location = New System.Drawing.Point(334, 53)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(13, 13)
        Me.Label71.TabIndex = 136
        Me.Label71.Text = "€"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label70.Location = New System.Drawing.Point(334, 26)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(13, 13)
        Me.Label70.TabIndex = 135
        Me.Label70.Text = "€"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Label80)
        Me.GroupBox15.Controls.Add(Me.BSatz)
        Me.GroupBox15.Controls.Add(Me.rb2)
        Me.GroupBox15.Controls.Add(Me.rb1)
        Me.GroupBox15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox15.Location = New System.Drawing.Point(6, 84)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(458, 78)
        Me.GroupBox15.TabIndex = 74
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Freibetrag nach § 13a (1)"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label80.Location = New System.Drawing.Point(328, 45)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(18, 13)
        Me.Label80.TabIndex = 138
        Me.Label80.Text = "%"
        '
        'BSatz
        '
        Me.BSatz.DataType = GetType(Double)
        Me.BSatz.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.BSatz.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.BSatz.EditFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.BSatz.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.BSatz.EmptyAsNull = True
        Me.BSatz.ErrorInfo.ShowErrorMessage = False
        Me.BSatz.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BSatz.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.BSatz.Location = New System.Drawing.Point(219, 42)
        Me.BSatz.MaxLength = 3
        Me.BSatz.Name = "BSatz"
        Me.BSatz.Size = New System.Drawing.Size(103, 21)
        Me.BSatz.TabIndex = 15
        Me.BSatz.Tag = Nothing
        Me.BSatz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rb2
        '
        Me.rb2.AutoSize = True
        Me.rb2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rb2.Location = New System.Drawing.Point(6, 43)
        Me.rb2.Name = "rb2"
        Me.rb2.Size = New System.Drawing.Size(141, 17)
        Me.rb2.TabIndex = 14
        Me.rb2.Text = "individueller Prozentsatz"
        Me.rb2.UseVisualStyleBackColor = True
        '
        'rb1
        '
        Me.rb1.AutoSize = True
        Me.rb1.Checked = True
        Me.rb1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rb1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rb1.Location = New System.Drawing.Point(6, 20)
        Me.rb1.Name = "rb1"
        Me.rb1.Size = New System.Drawing.Size(132, 17)
        Me.rb1.TabIndex = 13
        Me.rb1.TabStop = True
        Me.rb1.Text = "anteilig nach Erbquote"
        Me.rb1.UseVisualStyleBackColor = True
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label48.Location = New System.Drawing.Point(6, 53)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(157, 13)
        Me.Label48.TabIndex = 69
        Me.Label48.Text = "LuF, KapGes. i.s. von § 13a (4)"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label49.Location = New System.Drawing.Point(6, 26)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(94, 13)
        Me.Label49.TabIndex = 50
        Me.Label49.Text = "Betriebsvermögen"
        '
        'C1FlexGrid2
        '
        Me.C1FlexGrid2.ColumnInfo = resources.GetString("C1FlexGrid2.ColumnInfo")
        Me.C1FlexGrid2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1FlexGrid2.Location = New System.Drawing.Point(32767, 32767)
        Me.C1FlexGrid2.Name = "C1FlexGrid2"
        Me.C1FlexGrid2.Rows.DefaultSize = 18
        Me.C1FlexGrid2.Size = New System.Drawing.Size(894, 493)
        Me.C1FlexGrid2.StyleInfo = resources.GetString("C1FlexGrid2.StyleInfo")
        Me.C1FlexGrid2.TabIndex = 79
        '
        'C1FlexGrid3
        '
        Me.C1FlexGrid3.ColumnInfo = "102,1,0,0,0,85,Columns:"
        Me.C1FlexGrid3.Location = New System.Drawing.Point(10000, 10000)
        Me.C1FlexGrid3.Name = "C1FlexGrid3"
        Me.C1FlexGrid3.Rows.Count = 30
        Me.C1FlexGrid3.Rows.DefaultSize = 17
        Me.C1FlexGrid3.Size = New System.Drawing.Size(55, 43)
        Me.C1FlexGrid3.TabIndex = 75
        '
        'fg3
        '
        Me.fg3.ColumnInfo = resources.GetString("fg3.ColumnInfo")
        Me.fg3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fg3.Location = New System.Drawing.Point(16326, 16432)
        Me.fg3.Name = "fg3"
        Me.fg3.Rows.DefaultSize = 18
        Me.fg3.Size = New System.Drawing.Size(894, 493)
        Me.fg3.StyleInfo = resources.GetString("fg3.StyleInfo")
        Me.fg3.TabIndex = 69
        '
        'EG
        '
        Me.EG.ColumnInfo = "102,1,0,0,0,85,Columns:"
        Me.EG.Location = New System.Drawing.Point(-6441, -6335)
        Me.EG.Name = "EG"
        Me.EG.Rows.Count = 45
        Me.EG.Rows.DefaultSize = 17
        Me.EG.Size = New System.Drawing.Size(55, 43)
        Me.EG.TabIndex = 65
        '
        'zins
        '
        Me.zins.DataType = GetType(Double)
        Me.zins.EmptyAsNull = True
        Me.zins.ErrorInfo.ShowErrorMessage = False
        Me.zins.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zins.Location = New System.Drawing.Point(-16337, -16086)
        Me.zins.MaxLength = 8
        Me.zins.Name = "zins"
        Me.zins.Size = New System.Drawing.Size(200, 21)
        Me.zins.TabIndex = 64
        Me.zins.Tag = Nothing
        Me.zins.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Rate
        '
        Me.Rate.DataType = GetType(Double)
        Me.Rate.EmptyAsNull = True
        Me.Rate.ErrorInfo.ShowErrorMessage = False
        Me.Rate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rate.Location = New System.Drawing.Point(-16336, -16143)
        Me.Rate.MaxLength = 3
        Me.Rate.Name = "Rate"
        Me.Rate.Size = New System.Drawing.Size(85, 21)
        Me.Rate.TabIndex = 63
        Me.Rate.Tag = Nothing
        Me.Rate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PictureBox3
        '
        Me.PictureBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.InitialImage = Nothing
        Me.PictureBox3.Location = New System.Drawing.Point(848, 3)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(110, 20)
        Me.PictureBox3.TabIndex = 83
        Me.PictureBox3.TabStop = False
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.NR)
        Me.GroupBox16.Controls.Add(Me.Label46)
        Me.GroupBox16.Controls.Add(Me.fgE)
        Me.GroupBox16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox16.Location = New System.Drawing.Point(497, 82)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(449, 599)
        Me.GroupBox16.TabIndex = 84
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Ergebnisherleitung"
        '
        'NR
        '
        Me.NR.AutoSize = True
        Me.NR.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NR.Location = New System.Drawing.Point(255, 23)
        Me.NR.Name = "NR"
        Me.NR.Size = New System.Drawing.Size(0, 13)
        Me.NR.TabIndex = 85
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Location = New System.Drawing.Point(6, 23)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(0, 13)
        Me.Label46.TabIndex = 84
        '
        'fgE
        '
        Me.fgE.AllowEditing = False
        Me.fgE.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.fgE.ColumnInfo = "9,1,0,0,0,90,Columns:"
        Me.fgE.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgE.Location = New System.Drawing.Point(6, 42)
        Me.fgE.Name = "fgE"
        Me.fgE.Rows.Count = 56
        Me.fgE.Rows.DefaultSize = 18
        Me.fgE.Size = New System.Drawing.Size(355, 551)
        Me.fgE.StyleInfo = resources.GetString("fgE.StyleInfo")
        Me.fgE.TabIndex = 83
        '
        'c6b
        '
        Me.c6b.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c6b.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.c6b.FormattingEnabled = True
        Me.c6b.Items.AddRange(New Object() {"Neues Recht", "Altes Recht"})
        Me.c6b.Location = New System.Drawing.Point(10000, 10000)
        Me.c6b.Name = "c6b"
        Me.c6b.Size = New System.Drawing.Size(219, 21)
        Me.c6b.TabIndex = 84
        Me.c6b.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.BearbeitenToolStripMenuItem, Me.ToolStripMenuItem2})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(958, 24)
        Me.MenuStrip1.TabIndex = 86
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NeuToolStripMenuItem, Me.ÖffnenToolStripMenuItem, Me.ToolStripSeparator1, Me.SpeichernUnterToolStripMenuItem, Me.SpeichernUnterToolStripMenuItem1, Me.ToolStripSeparator2, Me.DruckenToolStripMenuItem, Me.BeendenToolStripMenuItem})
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
        'DruckenToolStripMenuItem
        '
        Me.DruckenToolStripMenuItem.Name = "DruckenToolStripMenuItem"
        Me.DruckenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.DruckenToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.DruckenToolStripMenuItem.Text = "Drucken"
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
        Me.ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HilfeToolStripMenuItem})
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(24, 20)
        Me.ToolStripMenuItem2.Text = "?"
        '
        'HilfeToolStripMenuItem
        '
        Me.HilfeToolStripMenuItem.Name = "HilfeToolStripMenuItem"
        Me.HilfeToolStripMenuItem.ShortcutKeyDisplayString = "F1"
        Me.HilfeToolStripMenuItem.Size = New System.Drawing.Size(125, 22)
        Me.HilfeToolStripMenuItem.Text = "Hilfe"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = CType(resources.GetObject("ToolStrip1.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonNeu, Me.ToolStripButtonSpeichern, Me.Berechnen, Me.p, Me.ToolStripExcel, Me.Export})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(958, 27)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 87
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
        'p
        '
        Me.p.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.p.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.p.Image = CType(resources.GetObject("p.Image"), System.Drawing.Image)
        Me.p.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.p.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.p.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.p.Name = "p"
        Me.p.Size = New System.Drawing.Size(70, 24)
        Me.p.Text = "Drucken"
        '
        'ToolStripExcel
        '
        Me.ToolStripExcel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripExcel.Image = CType(resources.GetObject("ToolStripExcel.Image"), System.Drawing.Image)
        Me.ToolStripExcel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripExcel.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripExcel.Name = "ToolStripExcel"
        Me.ToolStripExcel.Size = New System.Drawing.Size(88, 24)
        Me.ToolStripExcel.Text = "Excel-Export"
        '
        'Export
        '
        Me.Export.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Export.Image = CType(resources.GetObject("Export.Image"), System.Drawing.Image)
        Me.Export.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Export.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Export.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.Export.Name = "Export"
        Me.Export.Size = New System.Drawing.Size(83, 24)
        Me.Export.Text = "Pdf-Export"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 0
        Me.ToolTip1.AutoPopDelay = 32000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.ReshowDelay = 100
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(958, 709)
        Me.Controls.Add(Me.c6b)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.GroupBox16)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.TabC1)
        Me.Controls.Add(Me.C1FlexGrid2)
        Me.Controls.Add(Me.C1FlexGrid3)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.fg3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.EG)
        Me.Controls.Add(Me.zins)
        Me.Controls.Add(Me.Rate)
        Me.Controls.Add(Me.TabC)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.sst)
        Me.HelpProvider1.SetHelpKeyword(Me, "Funktionsweise")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.HelpProvider1.SetHelpString(Me, "Funktionsweise")
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        CType(Me.BV1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BV2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BV2a, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BV1a, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.fg2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabC.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.Bescheidmonate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DiZins, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.SAfaProz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ND, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AKIst, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.RLSumme, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InvProz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AKPlan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Planjahr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sst.ResumeLayout(False)
        Me.sst.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        CType(Me.NS4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NS3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NS2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NS1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.SV3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SV2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SV1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.IV3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IV2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IV1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        CType(Me.LohnProz, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabC1.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.Zugewinnausgleich, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Erbdatum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Proz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Versorgungsbezug, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.NS2a, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NS4a, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NS3a, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NS1a, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        CType(Me.SV3a, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SV2a, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SV1a, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        CType(Me.IV1a, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        CType(Me.BSatz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1FlexGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1FlexGrid3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fg3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.zins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Rate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        CType(Me.fgE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
