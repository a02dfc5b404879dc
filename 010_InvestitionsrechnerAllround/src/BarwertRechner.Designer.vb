Partial Class BarwertRechner
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BarwertRechner))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButtonNeu = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButtonSpeichern = New System.Windows.Forms.ToolStripButton
        Me.Berechnen = New System.Windows.Forms.ToolStripButton
        Me.p = New System.Windows.Forms.ToolStripButton
        Me.ToolStripExcel = New System.Windows.Forms.ToolStripButton
        Me.PDF_Export = New System.Windows.Forms.ToolStripButton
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
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.HilfeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.sst = New System.Windows.Forms.StatusStrip
        Me.TTs = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.C1FlexGrid1 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.BookA = New C1.C1Excel.C1XLBook
        Me.TabA = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.combo1 = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Amort_DatnSt = New C1.Win.C1Input.C1TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.ErgEffnSt_ = New C1.Win.C1Input.C1TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.ErgnSt_ = New C1.Win.C1Input.C1TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.EG = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Amort_Dat = New C1.Win.C1Input.C1TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.ErgEff_ = New C1.Win.C1Input.C1TextBox
        Me.labelErgEff = New System.Windows.Forms.Label
        Me.Erg_ = New C1.Win.C1Input.C1TextBox
        Me.LabelErg = New System.Windows.Forms.Label
        Me.ErgBox = New System.Windows.Forms.GroupBox
        Me.fgGuV = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.fgG = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.fgEffzins = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.fgEff = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.fgB = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Label2 = New System.Windows.Forms.Label
        Me.Combo2 = New System.Windows.Forms.ComboBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rb4 = New System.Windows.Forms.RadioButton
        Me.rb3 = New System.Windows.Forms.RadioButton
        Me.rb2 = New System.Windows.Forms.RadioButton
        Me.rb1 = New System.Windows.Forms.RadioButton
        Me.GroupKöst = New System.Windows.Forms.GroupBox
        Me.fgKöst = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.GroupEst = New System.Windows.Forms.GroupBox
        Me.fgEst = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.GroupGewSt = New System.Windows.Forms.GroupBox
        Me.fgGewSt = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Notiz = New C1.Win.C1Input.C1TextBox
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.C1PdfDocument1 = New C1.C1Pdf.C1PdfDocument
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.sst.SuspendLayout()
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabA.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.Amort_DatnSt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErgEffnSt_, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErgnSt_, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.Amort_Dat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErgEff_, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Erg_, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ErgBox.SuspendLayout()
        CType(Me.fgGuV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgEffzins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgEff, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.fgB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupKöst.SuspendLayout()
        CType(Me.fgKöst, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupEst.SuspendLayout()
        CType(Me.fgEst, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupGewSt.SuspendLayout()
        CType(Me.fgGewSt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.Notiz, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = CType(resources.GetObject("ToolStrip1.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonNeu, Me.ToolStripButtonSpeichern, Me.Berechnen, Me.p, Me.ToolStripExcel, Me.PDF_Export})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1020, 27)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 92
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
        'PDF_Export
        '
        Me.PDF_Export.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.PDF_Export.Image = CType(resources.GetObject("PDF_Export.Image"), System.Drawing.Image)
        Me.PDF_Export.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.PDF_Export.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PDF_Export.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.PDF_Export.Name = "PDF_Export"
        Me.PDF_Export.Size = New System.Drawing.Size(83, 24)
        Me.PDF_Export.Text = "Pdf-Export"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1020, 24)
        Me.MenuStrip1.TabIndex = 91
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
        'sst
        '
        Me.sst.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TTs, Me.ToolStripStatusLabel1})
        Me.sst.Location = New System.Drawing.Point(0, 668)
        Me.sst.Name = "sst"
        Me.sst.Size = New System.Drawing.Size(1020, 22)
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
        'C1FlexGrid1
        '
        Me.C1FlexGrid1.ColumnInfo = "10,1,0,0,0,85,Columns:"
        Me.C1FlexGrid1.Location = New System.Drawing.Point(623, 402)
        Me.C1FlexGrid1.Name = "C1FlexGrid1"
        Me.C1FlexGrid1.Rows.DefaultSize = 17
        Me.C1FlexGrid1.Size = New System.Drawing.Size(18, 13)
        Me.C1FlexGrid1.TabIndex = 94
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'TabA
        '
        Me.TabA.Controls.Add(Me.TabPage1)
        Me.TabA.Controls.Add(Me.TabPage3)
        Me.TabA.Controls.Add(Me.TabPage2)
        Me.TabA.ImageList = Me.ImageList1
        Me.TabA.Location = New System.Drawing.Point(12, 54)
        Me.TabA.Name = "TabA"
        Me.TabA.SelectedIndex = 0
        Me.TabA.Size = New System.Drawing.Size(1008, 613)
        Me.TabA.TabIndex = 95
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.combo1)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.EG)
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        Me.TabPage1.Controls.Add(Me.ErgBox)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1000, 586)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Grunddaten"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'combo1
        '
        Me.combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo1.FormattingEnabled = True
        Me.combo1.Location = New System.Drawing.Point(109, 13)
        Me.combo1.Name = "combo1"
        Me.combo1.Size = New System.Drawing.Size(227, 21)
        Me.combo1.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(83, 13)
        Me.Label6.TabIndex = 118
        Me.Label6.Text = "Tabellenvorlage"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(342, 7)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(43, 30)
        Me.Button1.TabIndex = 117
        Me.Button1.TabStop = False
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Amort_DatnSt)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.ErgEffnSt_)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.ErgnSt_)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox3.Location = New System.Drawing.Point(781, 146)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(211, 123)
        Me.GroupBox3.TabIndex = 116
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Ergebnis nach Steuern"
        '
        'Amort_DatnSt
        '
        Me.Amort_DatnSt.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Amort_DatnSt.Location = New System.Drawing.Point(106, 74)
        Me.Amort_DatnSt.Name = "Amort_DatnSt"
        Me.Amort_DatnSt.ReadOnly = True
        Me.Amort_DatnSt.Size = New System.Drawing.Size(99, 21)
        Me.Amort_DatnSt.TabIndex = 6
        Me.Amort_DatnSt.Tag = Nothing
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(6, 77)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(67, 13)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Amortisation"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(245, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(13, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "€"
        '
        'ErgEffnSt_
        '
        Me.ErgEffnSt_.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErgEffnSt_.Location = New System.Drawing.Point(106, 47)
        Me.ErgEffnSt_.Name = "ErgEffnSt_"
        Me.ErgEffnSt_.ReadOnly = True
        Me.ErgEffnSt_.Size = New System.Drawing.Size(99, 21)
        Me.ErgEffnSt_.TabIndex = 3
        Me.ErgEffnSt_.Tag = Nothing
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(6, 50)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Rendite"
        '
        'ErgnSt_
        '
        Me.ErgnSt_.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErgnSt_.Location = New System.Drawing.Point(106, 20)
        Me.ErgnSt_.Name = "ErgnSt_"
        Me.ErgnSt_.ReadOnly = True
        Me.ErgnSt_.Size = New System.Drawing.Size(99, 21)
        Me.ErgnSt_.TabIndex = 1
        Me.ErgnSt_.Tag = Nothing
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(6, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Barwert"
        '
        'EG
        '
        Me.EG.ColumnInfo = "10,1,0,0,0,85,Columns:2{Style:""DataType:System.Boolean;TextAlign:LeftCenter;Ima" & _
            "geAlign:CenterCenter;"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.EG.Location = New System.Drawing.Point(10000, 10000)
        Me.EG.Name = "EG"
        Me.EG.Rows.DefaultSize = 17
        Me.EG.Size = New System.Drawing.Size(65, 48)
        Me.EG.TabIndex = 115
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Amort_Dat)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.Controls.Add(Me.ErgEff_)
        Me.GroupBox5.Controls.Add(Me.labelErgEff)
        Me.GroupBox5.Controls.Add(Me.Erg_)
        Me.GroupBox5.Controls.Add(Me.LabelErg)
        Me.GroupBox5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox5.Location = New System.Drawing.Point(781, 23)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(211, 117)
        Me.GroupBox5.TabIndex = 114
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Ergebnis vor Steuern"
        '
        'Amort_Dat
        '
        Me.Amort_Dat.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Amort_Dat.Location = New System.Drawing.Point(106, 74)
        Me.Amort_Dat.Name = "Amort_Dat"
        Me.Amort_Dat.ReadOnly = True
        Me.Amort_Dat.Size = New System.Drawing.Size(99, 21)
        Me.Amort_Dat.TabIndex = 6
        Me.Amort_Dat.Tag = Nothing
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(6, 77)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(67, 13)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Amortisation"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(245, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(13, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "€"
        '
        'ErgEff_
        '
        Me.ErgEff_.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErgEff_.Location = New System.Drawing.Point(106, 47)
        Me.ErgEff_.Name = "ErgEff_"
        Me.ErgEff_.ReadOnly = True
        Me.ErgEff_.Size = New System.Drawing.Size(99, 21)
        Me.ErgEff_.TabIndex = 3
        Me.ErgEff_.Tag = Nothing
        '
        'labelErgEff
        '
        Me.labelErgEff.AutoSize = True
        Me.labelErgEff.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelErgEff.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labelErgEff.Location = New System.Drawing.Point(6, 50)
        Me.labelErgEff.Name = "labelErgEff"
        Me.labelErgEff.Size = New System.Drawing.Size(44, 13)
        Me.labelErgEff.TabIndex = 2
        Me.labelErgEff.Text = "Rendite"
        '
        'Erg_
        '
        Me.Erg_.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Erg_.Location = New System.Drawing.Point(106, 20)
        Me.Erg_.Name = "Erg_"
        Me.Erg_.ReadOnly = True
        Me.Erg_.Size = New System.Drawing.Size(99, 21)
        Me.Erg_.TabIndex = 1
        Me.Erg_.Tag = Nothing
        '
        'LabelErg
        '
        Me.LabelErg.AutoSize = True
        Me.LabelErg.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelErg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelErg.Location = New System.Drawing.Point(6, 23)
        Me.LabelErg.Name = "LabelErg"
        Me.LabelErg.Size = New System.Drawing.Size(45, 13)
        Me.LabelErg.TabIndex = 0
        Me.LabelErg.Text = "Barwert"
        '
        'ErgBox
        '
        Me.ErgBox.Controls.Add(Me.fgGuV)
        Me.ErgBox.Controls.Add(Me.fgG)
        Me.ErgBox.Controls.Add(Me.fgEffzins)
        Me.ErgBox.Controls.Add(Me.fgEff)
        Me.ErgBox.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErgBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.ErgBox.Location = New System.Drawing.Point(6, 334)
        Me.ErgBox.Name = "ErgBox"
        Me.ErgBox.Size = New System.Drawing.Size(986, 248)
        Me.ErgBox.TabIndex = 99
        Me.ErgBox.TabStop = False
        Me.ErgBox.Text = "Barwertherleitung"
        '
        'fgGuV
        '
        Me.fgGuV.AllowEditing = False
        Me.fgGuV.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgGuV.ColumnInfo = "10,1,0,0,0,90,Columns:"
        Me.fgGuV.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgGuV.Location = New System.Drawing.Point(123, -23)
        Me.fgGuV.Name = "fgGuV"
        Me.fgGuV.Rows.DefaultSize = 18
        Me.fgGuV.Size = New System.Drawing.Size(646, 224)
        Me.fgGuV.StyleInfo = resources.GetString("fgGuV.StyleInfo")
        Me.fgGuV.TabIndex = 113
        '
        'fgG
        '
        Me.fgG.ColumnInfo = "10,1,0,0,0,90,Columns:"
        Me.fgG.Location = New System.Drawing.Point(10000, 10000)
        Me.fgG.Name = "fgG"
        Me.fgG.Rows.Count = 100
        Me.fgG.Rows.DefaultSize = 18
        Me.fgG.Rows.Fixed = 0
        Me.fgG.Size = New System.Drawing.Size(72, 47)
        Me.fgG.StyleInfo = resources.GetString("fgG.StyleInfo")
        Me.fgG.TabIndex = 112
        '
        'fgEffzins
        '
        Me.fgEffzins.AllowEditing = False
        Me.fgEffzins.ColumnInfo = "10,1,0,0,0,90,Columns:"
        Me.fgEffzins.Location = New System.Drawing.Point(10000, 10000)
        Me.fgEffzins.Name = "fgEffzins"
        Me.fgEffzins.Rows.DefaultSize = 18
        Me.fgEffzins.Size = New System.Drawing.Size(56, 47)
        Me.fgEffzins.StyleInfo = resources.GetString("fgEffzins.StyleInfo")
        Me.fgEffzins.TabIndex = 111
        '
        'fgEff
        '
        Me.fgEff.AllowEditing = False
        Me.fgEff.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgEff.ColumnInfo = "10,1,0,0,0,90,Columns:0{Width:1;}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.fgEff.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgEff.Location = New System.Drawing.Point(6, 19)
        Me.fgEff.Name = "fgEff"
        Me.fgEff.Rows.DefaultSize = 18
        Me.fgEff.Size = New System.Drawing.Size(646, 224)
        Me.fgEff.StyleInfo = resources.GetString("fgEff.StyleInfo")
        Me.fgEff.TabIndex = 97
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.fgB)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(6, 43)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(769, 277)
        Me.GroupBox1.TabIndex = 98
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Zahlungen"
        '
        'fgB
        '
        Me.fgB.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgB.ColumnInfo = resources.GetString("fgB.ColumnInfo")
        Me.fgB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgB.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgB.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgB.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgB.Location = New System.Drawing.Point(3, 17)
        Me.fgB.Name = "fgB"
        Me.fgB.Rows.Count = 15
        Me.fgB.Rows.DefaultSize = 18
        Me.fgB.Size = New System.Drawing.Size(763, 257)
        Me.fgB.StyleInfo = resources.GetString("fgB.StyleInfo")
        Me.fgB.TabIndex = 2
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label2)
        Me.TabPage3.Controls.Add(Me.Combo2)
        Me.TabPage3.Controls.Add(Me.GroupBox2)
        Me.TabPage3.Controls.Add(Me.GroupKöst)
        Me.TabPage3.Controls.Add(Me.GroupEst)
        Me.TabPage3.Controls.Add(Me.GroupGewSt)
        Me.TabPage3.Location = New System.Drawing.Point(4, 23)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1000, 586)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Steuern"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(180, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Gewinnermittlungsart"
        '
        'Combo2
        '
        Me.Combo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo2.FormattingEnabled = True
        Me.Combo2.Items.AddRange(New Object() {"Doppelte Buchführung", "Überschussrechnung"})
        Me.Combo2.Location = New System.Drawing.Point(321, 28)
        Me.Combo2.Name = "Combo2"
        Me.Combo2.Size = New System.Drawing.Size(155, 21)
        Me.Combo2.TabIndex = 14
        Me.Combo2.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rb4)
        Me.GroupBox2.Controls.Add(Me.rb3)
        Me.GroupBox2.Controls.Add(Me.rb2)
        Me.GroupBox2.Controls.Add(Me.rb1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 13)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(158, 116)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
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
        'GroupKöst
        '
        Me.GroupKöst.Controls.Add(Me.fgKöst)
        Me.GroupKöst.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupKöst.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupKöst.Location = New System.Drawing.Point(12, 370)
        Me.GroupKöst.Name = "GroupKöst"
        Me.GroupKöst.Size = New System.Drawing.Size(537, 115)
        Me.GroupKöst.TabIndex = 4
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
        Me.GroupEst.Location = New System.Drawing.Point(12, 250)
        Me.GroupEst.Name = "GroupEst"
        Me.GroupEst.Size = New System.Drawing.Size(631, 114)
        Me.GroupEst.TabIndex = 3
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
        Me.fgEst.Size = New System.Drawing.Size(532, 83)
        Me.fgEst.StyleInfo = resources.GetString("fgEst.StyleInfo")
        Me.fgEst.TabIndex = 4
        '
        'GroupGewSt
        '
        Me.GroupGewSt.Controls.Add(Me.fgGewSt)
        Me.GroupGewSt.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupGewSt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupGewSt.Location = New System.Drawing.Point(12, 135)
        Me.GroupGewSt.Name = "GroupGewSt"
        Me.GroupGewSt.Size = New System.Drawing.Size(361, 109)
        Me.GroupGewSt.TabIndex = 2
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
        Me.fgGewSt.Size = New System.Drawing.Size(345, 83)
        Me.fgGewSt.StyleInfo = resources.GetString("fgGewSt.StyleInfo")
        Me.fgGewSt.TabIndex = 3
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Notiz)
        Me.TabPage2.Location = New System.Drawing.Point(4, 23)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1000, 586)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Notizen"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Notiz
        '
        Me.Notiz.Location = New System.Drawing.Point(6, 6)
        Me.Notiz.Multiline = True
        Me.Notiz.Name = "Notiz"
        Me.Notiz.Size = New System.Drawing.Size(671, 433)
        Me.Notiz.TabIndex = 1
        Me.Notiz.Tag = Nothing
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "ARW02DN.ico")
        '
        'BarwertRechner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1020, 690)
        Me.Controls.Add(Me.TabA)
        Me.Controls.Add(Me.C1FlexGrid1)
        Me.Controls.Add(Me.sst)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.HelpProvider1.SetHelpKeyword(Me, "Investitionsrechner")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.HelpProvider1.SetHelpString(Me, "Investitionsrechner")
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "BarwertRechner"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Investitionsrechner"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.sst.ResumeLayout(False)
        Me.sst.PerformLayout()
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabA.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.Amort_DatnSt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErgEffnSt_, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErgnSt_, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.Amort_Dat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErgEff_, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Erg_, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ErgBox.ResumeLayout(False)
        CType(Me.fgGuV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgEffzins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgEff, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.fgB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupKöst.ResumeLayout(False)
        CType(Me.fgKöst, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupEst.ResumeLayout(False)
        CType(Me.fgEst, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupGewSt.ResumeLayout(False)
        CType(Me.fgGewSt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.Notiz, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
