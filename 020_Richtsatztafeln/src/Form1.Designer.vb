Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButtonNeu = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButtonSpeichern = New System.Windows.Forms.ToolStripButton
        Me.p = New System.Windows.Forms.ToolStripButton
        Me.ToolStripExcel = New System.Windows.Forms.ToolStripButton
        Me.Export = New System.Windows.Forms.ToolStripButton
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.sst = New System.Windows.Forms.StatusStrip
        Me.TTs = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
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
        Me.KopierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EinfügenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.HilfeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImpressumToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NutzungsbestimmungenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UpdateToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Combo4 = New System.Windows.Forms.ComboBox
        Me.check1 = New System.Windows.Forms.CheckBox
        Me.Butt6 = New System.Windows.Forms.Button
        Me.fg7 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.fg4b = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.übernehmen4 = New System.Windows.Forms.Button
        Me.fg4 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Übernehmen3 = New System.Windows.Forms.Button
        Me.fg3 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Übernehmen2 = New System.Windows.Forms.Button
        Me.fg2 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Übernehmen1 = New System.Windows.Forms.Button
        Me.fg1 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.fg_RT = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Label4 = New System.Windows.Forms.Label
        Me.Combo3 = New System.Windows.Forms.ComboBox
        Me.Butt5 = New System.Windows.Forms.Button
        Me.Butt4 = New System.Windows.Forms.Button
        Me.Butt3 = New System.Windows.Forms.Button
        Me.Butt2 = New System.Windows.Forms.Button
        Me.Butt1 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Combo2 = New System.Windows.Forms.ComboBox
        Me.Mandant = New C1.Win.C1Input.C1TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.EG = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Label1 = New System.Windows.Forms.Label
        Me.Combo1 = New System.Windows.Forms.ComboBox
        Me.fg6 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.TabC = New System.Windows.Forms.TabControl
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.Übernehmen5 = New System.Windows.Forms.Button
        Me.fg5 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.C1XLBook1 = New C1.C1Excel.C1XLBook
        Me.C1PdfDocument1 = New C1.C1Pdf.C1PdfDocument
        Me.PBox = New System.Windows.Forms.PictureBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStrip1.SuspendLayout()
        Me.sst.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.fg7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fg4b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fg4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.fg3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.fg2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.fg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        CType(Me.fg_RT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Mandant, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fg6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabC.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        CType(Me.fg5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = ""
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = CType(resources.GetObject("ToolStrip1.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonNeu, Me.ToolStripButtonSpeichern, Me.p, Me.ToolStripExcel, Me.Export})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1026, 27)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 30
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
        'PrintDialog1
        '
        Me.PrintDialog1.AllowCurrentPage = True
        Me.PrintDialog1.UseEXDialog = True
        '
        'sst
        '
        Me.sst.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TTs, Me.ToolStripStatusLabel1})
        Me.sst.Location = New System.Drawing.Point(0, 612)
        Me.sst.Name = "sst"
        Me.sst.Size = New System.Drawing.Size(1026, 22)
        Me.sst.TabIndex = 31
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
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 1000000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.ReshowDelay = 100
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.BearbeitenToolStripMenuItem, Me.ToolStripMenuItem2, Me.UpdateToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1026, 24)
        Me.MenuStrip1.TabIndex = 29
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
        Me.BearbeitenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RückgängigToolStripMenuItem, Me.ToolStripSeparator3, Me.AusschneidenToolStripMenuItem, Me.KopierenToolStripMenuItem, Me.EinfügenToolStripMenuItem})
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
        'KopierenToolStripMenuItem
        '
        Me.KopierenToolStripMenuItem.Name = "KopierenToolStripMenuItem"
        Me.KopierenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.KopierenToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.KopierenToolStripMenuItem.Text = "Kopieren"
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
        Me.ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HilfeToolStripMenuItem, Me.ImpressumToolStripMenuItem, Me.NutzungsbestimmungenToolStripMenuItem})
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(24, 20)
        Me.ToolStripMenuItem2.Text = "?"
        '
        'HilfeToolStripMenuItem
        '
        Me.HilfeToolStripMenuItem.Name = "HilfeToolStripMenuItem"
        Me.HilfeToolStripMenuItem.ShortcutKeyDisplayString = "F1"
        Me.HilfeToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.HilfeToolStripMenuItem.Text = "Hilfe"
        '
        'ImpressumToolStripMenuItem
        '
        Me.ImpressumToolStripMenuItem.Name = "ImpressumToolStripMenuItem"
        Me.ImpressumToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.ImpressumToolStripMenuItem.Text = "Impressum"
        '
        'NutzungsbestimmungenToolStripMenuItem
        '
        Me.NutzungsbestimmungenToolStripMenuItem.Name = "NutzungsbestimmungenToolStripMenuItem"
        Me.NutzungsbestimmungenToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.NutzungsbestimmungenToolStripMenuItem.Text = "Nutzungsbedingungen"
        '
        'UpdateToolStripMenuItem
        '
        Me.UpdateToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UpdateToolStripMenuItem1})
        Me.UpdateToolStripMenuItem.Name = "UpdateToolStripMenuItem"
        Me.UpdateToolStripMenuItem.Size = New System.Drawing.Size(96, 20)
        Me.UpdateToolStripMenuItem.Text = "Update-Prüfung"
        '
        'UpdateToolStripMenuItem1
        '
        Me.UpdateToolStripMenuItem1.Name = "UpdateToolStripMenuItem1"
        Me.UpdateToolStripMenuItem1.Size = New System.Drawing.Size(622, 22)
        Me.UpdateToolStripMenuItem1.Text = "Dieses Programm wird regelmäßig überarbeit. Prüfen Sie hier durch anklicken, ob S" & _
            "ie die aktuelle Version nutzen."
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GroupBox1)
        Me.TabPage5.Controls.Add(Me.check1)
        Me.TabPage5.Controls.Add(Me.Butt6)
        Me.TabPage5.Controls.Add(Me.fg7)
        Me.TabPage5.Controls.Add(Me.fg4b)
        Me.TabPage5.Controls.Add(Me.übernehmen4)
        Me.TabPage5.Controls.Add(Me.fg4)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(994, 522)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Besondere sachliche u. personelle Aufwendungen"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Combo4)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 195)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(266, 64)
        Me.GroupBox1.TabIndex = 111
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Rechtsform"
        '
        'Combo4
        '
        Me.Combo4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo4.FormattingEnabled = True
        Me.Combo4.Items.AddRange(New Object() {"Einzel-/Personenunternehmen", "Kapitalgesellschaft"})
        Me.Combo4.Location = New System.Drawing.Point(13, 29)
        Me.Combo4.Name = "Combo4"
        Me.Combo4.Size = New System.Drawing.Size(172, 21)
        Me.Combo4.TabIndex = 0
        '
        'check1
        '
        Me.check1.AutoSize = True
        Me.check1.Location = New System.Drawing.Point(12, 172)
        Me.check1.Name = "check1"
        Me.check1.Size = New System.Drawing.Size(266, 17)
        Me.check1.TabIndex = 110
        Me.check1.Text = "Gewerbesteuermessbetrag automatisch berechnen"
        Me.check1.UseVisualStyleBackColor = True
        '
        'Butt6
        '
        Me.Butt6.Location = New System.Drawing.Point(697, 204)
        Me.Butt6.Name = "Butt6"
        Me.Butt6.Size = New System.Drawing.Size(41, 22)
        Me.Butt6.TabIndex = 109
        Me.Butt6.Text = "..."
        Me.Butt6.UseVisualStyleBackColor = True
        '
        'fg7
        '
        Me.fg7.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg7.ColumnInfo = resources.GetString("fg7.ColumnInfo")
        Me.fg7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fg7.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveDown
        Me.fg7.Location = New System.Drawing.Point(12, 265)
        Me.fg7.Name = "fg7"
        Me.fg7.Rows.DefaultSize = 18
        Me.fg7.Size = New System.Drawing.Size(665, 250)
        Me.fg7.StyleInfo = resources.GetString("fg7.StyleInfo")
        Me.fg7.TabIndex = 11
        '
        'fg4b
        '
        Me.fg4b.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg4b.ColumnInfo = resources.GetString("fg4b.ColumnInfo")
        Me.fg4b.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fg4b.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveDown
        Me.fg4b.Location = New System.Drawing.Point(663, 43)
        Me.fg4b.Name = "fg4b"
        Me.fg4b.Rows.DefaultSize = 18
        Me.fg4b.Size = New System.Drawing.Size(623, 155)
        Me.fg4b.StyleInfo = resources.GetString("fg4b.StyleInfo")
        Me.fg4b.TabIndex = 12
        '
        'übernehmen4
        '
        Me.übernehmen4.Location = New System.Drawing.Point(663, 13)
        Me.übernehmen4.Name = "übernehmen4"
        Me.übernehmen4.Size = New System.Drawing.Size(102, 24)
        Me.übernehmen4.TabIndex = 39
        Me.übernehmen4.Text = "Übernehmen"
        Me.übernehmen4.UseVisualStyleBackColor = True
        '
        'fg4
        '
        Me.fg4.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg4.ColumnInfo = resources.GetString("fg4.ColumnInfo")
        Me.fg4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fg4.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveDown
        Me.fg4.Location = New System.Drawing.Point(12, 13)
        Me.fg4.Name = "fg4"
        Me.fg4.Rows.DefaultSize = 18
        Me.fg4.Size = New System.Drawing.Size(623, 143)
        Me.fg4.StyleInfo = resources.GetString("fg4.StyleInfo")
        Me.fg4.TabIndex = 10
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Übernehmen3)
        Me.TabPage4.Controls.Add(Me.fg3)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(994, 522)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Allgemeine sachliche Betriebsaufwendungen"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Übernehmen3
        '
        Me.Übernehmen3.Location = New System.Drawing.Point(643, 12)
        Me.Übernehmen3.Name = "Übernehmen3"
        Me.Übernehmen3.Size = New System.Drawing.Size(102, 24)
        Me.Übernehmen3.TabIndex = 38
        Me.Übernehmen3.Text = "Übernehmen"
        Me.Übernehmen3.UseVisualStyleBackColor = True
        '
        'fg3
        '
        Me.fg3.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg3.ColumnInfo = resources.GetString("fg3.ColumnInfo")
        Me.fg3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fg3.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveDown
        Me.fg3.Location = New System.Drawing.Point(12, 12)
        Me.fg3.Name = "fg3"
        Me.fg3.Rows.DefaultSize = 18
        Me.fg3.Size = New System.Drawing.Size(625, 538)
        Me.fg3.StyleInfo = resources.GetString("fg3.StyleInfo")
        Me.fg3.TabIndex = 9
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Übernehmen2)
        Me.TabPage3.Controls.Add(Me.fg2)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(994, 522)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Wirtschaftlicher Aufwand"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Übernehmen2
        '
        Me.Übernehmen2.Location = New System.Drawing.Point(733, 12)
        Me.Übernehmen2.Name = "Übernehmen2"
        Me.Übernehmen2.Size = New System.Drawing.Size(102, 24)
        Me.Übernehmen2.TabIndex = 38
        Me.Übernehmen2.Text = "Übernehmen"
        Me.Übernehmen2.UseVisualStyleBackColor = True
        '
        'fg2
        '
        Me.fg2.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg2.ColumnInfo = resources.GetString("fg2.ColumnInfo")
        Me.fg2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fg2.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveDown
        Me.fg2.Location = New System.Drawing.Point(12, 12)
        Me.fg2.Name = "fg2"
        Me.fg2.Rows.DefaultSize = 18
        Me.fg2.Size = New System.Drawing.Size(715, 538)
        Me.fg2.StyleInfo = resources.GetString("fg2.StyleInfo")
        Me.fg2.TabIndex = 8
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Übernehmen1)
        Me.TabPage2.Controls.Add(Me.fg1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(994, 522)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Wirtschaftlicher Umsatz"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Übernehmen1
        '
        Me.Übernehmen1.Location = New System.Drawing.Point(725, 13)
        Me.Übernehmen1.Name = "Übernehmen1"
        Me.Übernehmen1.Size = New System.Drawing.Size(102, 24)
        Me.Übernehmen1.TabIndex = 37
        Me.Übernehmen1.Text = "Übernehmen"
        Me.Übernehmen1.UseVisualStyleBackColor = True
        '
        'fg1
        '
        Me.fg1.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg1.ColumnInfo = resources.GetString("fg1.ColumnInfo")
        Me.fg1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fg1.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveDown
        Me.fg1.Location = New System.Drawing.Point(12, 12)
        Me.fg1.Name = "fg1"
        Me.fg1.Rows.DefaultSize = 18
        Me.fg1.Size = New System.Drawing.Size(705, 538)
        Me.fg1.StyleInfo = resources.GetString("fg1.StyleInfo")
        Me.fg1.TabIndex = 7
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.fg_RT)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Combo3)
        Me.TabPage1.Controls.Add(Me.Butt5)
        Me.TabPage1.Controls.Add(Me.Butt4)
        Me.TabPage1.Controls.Add(Me.Butt3)
        Me.TabPage1.Controls.Add(Me.Butt2)
        Me.TabPage1.Controls.Add(Me.Butt1)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Combo2)
        Me.TabPage1.Controls.Add(Me.Mandant)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.EG)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Combo1)
        Me.TabPage1.Controls.Add(Me.fg6)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(994, 522)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Zusammenstellung"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'fg_RT
        '
        Me.fg_RT.ColumnInfo = "10,1,0,0,0,85,Columns:"
        Me.fg_RT.Location = New System.Drawing.Point(10000, 10000)
        Me.fg_RT.Name = "fg_RT"
        Me.fg_RT.Rows.DefaultSize = 17
        Me.fg_RT.Size = New System.Drawing.Size(902, 337)
        Me.fg_RT.TabIndex = 111
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(19, 65)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 13)
        Me.Label4.TabIndex = 110
        Me.Label4.Text = "Gewerbeart"
        '
        'Combo3
        '
        Me.Combo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo3.FormattingEnabled = True
        Me.Combo3.Items.AddRange(New Object() {"Anstreicher", "Anstrichbedarf, Eh.", "Apotheken", "Asia-Imbiss", "Autoreparatur", "Bäckerei", "Bau- und Heimwerkerbedarf, Anstrichmittel, Eh.", "Baugeschäft", "Baumaler und -lackierer", "Bauschlosser", "Bauschreiner", "Bauspenglerei", "Bausteinmetz", "Bautischler", "Bauunternehmen", "Beamer", "Beerdigungsinstitut", "Beherbergungsunternehmen", "Bekleidung, Eh.", "Bekleidungszubehör, Eh.", "Bestattungsunternehmen", "Bierwirtschaft", "Blechner", "Blumen, Eh.", "Bräunungsstudio", "Brennstoffe, Eh.", "Brotbäckerei", "Buchdruckerei", "Bücher, Eh.", "Büglerei", "Büroartikel, Eh.", "Büromaschinen", "Busunternehmen", "Café", "Campingartikel, Eh.", "CDs (Musik), Eh.", "Chemische Reinigung", "Computer und Software, Eh.", "Dachdeckerei und Bauspenglerei", "Damen- und Herrenfrisör", "Damenbekleidung, Eh.", "Damenfrisör", "Datenverarbeitungsgeräte", "Dekorateur", "Diktiergeräte", "Döner-Imbiss", "Drogerie und Parfümerien", "Drucker, Eh.", "Druckerei", "Edelmetallwaren, Eh.", "Einrichtungsgegenstände, Eh.", "Eiscafé", "Eisdiele", "Eisenwaren, Eh.", "Elektrogeräte, Eh.", "Elektroinstallation", "Elektrotechnische Erzeugnisse, Eh.", "Estrichlegerei", "Fahrräder, Eh.", "Fahrschule", "Farben", "Feinbäckerei", "Feinkeramikwaren, Eh.", "Feinkostwaren, Eh.", "Fernsehgeräte, Eh.", "Fingernagelstudio", "Fische, Eh.", "Fitnesszentren", "Flaschnerei", "Fleischerei", "Fliesenleger", "Flipperautomaten", "Fotografen", "Frisör", "Fuhrgewerbe", "Fußboden-, Fliesen- und Plattenlegerei", "Fußbodenbelag, Eh.", "Fußpflege", "Garten- u. Landschaftsbau", "Gasinstallation", "Gasthof", "Gastwirtschaft", "Gebäudereinigung", "Geldspielautomaten", "Gemüse, Eh.", "Genussmittel, Eh.", "Geschenkartikel, Eh.", "Gesichtsmassage", "Getränke, Eh.", "Gipser", "Glas- und Gebäudereinigung", "Glaserei", "Glaswaren, Eh.", "Goldschmiedewaren, Eh.", "Grabsteingeschäft", "Güterbeförderung mit Kraftfahrzeugen", "Güternahverkehr", "Handarbeiten", "Handarbeitsbedarf, Eh.", "Handyshop", "Haushaltsgegenstände, Eh.", "Hausrat, Eh.", "Heißmangel", "Heizöl, Eh.", "Heizungs-, Gas- und Wasserinstallation, Klempnerei, Lüftungs- und Klimatechnik", "Herrenbekleidung, Eh.", "Herrenfrisör", "Hobelwerk", "Holzbau", "Holzhausrat, Eh.", "Hotel", "Hüte, Eh.", "Imbissbetriebe", "Imbissbetriebe mit asiatischem Speiseangebot", "Installation von Gas- und Flüssigkeitsleitungen", "Kartoffeln, Eh.", "Keramik, Eh.", "Kinderbekleidung, Eh.", "Kiosk", "Klempnerei", "Klimatechnik", "Kohlen, Eh.", "Konditorei", "Kopiergeräte, Eh.", "Körperpflegemittel, Eh.", "Kosmetik", "Kosmetiksalons", "Kraftfahrschule", "Kraftfahrzeughandel", "Kraftfahrzeuglackierer", "Kraftfahrzeugreparatur", "Kraftfahrzeugzubehör, Eh.", "Kraftwagenverkehr", "Küchengeräte, Eh.", "Kunstgewerbliche Erzeugnisse, Eh.", "Kunstschlosserei", "Kunststoffhausrat, Eh.", "Kurzwaren, Eh.", "Lacke, Eh.", "Lackierer", "Lackierung von Straßenfahrzeugen", "Landschaftsgärtner, -gestaltung", "Lebensmittel, Eh.", "Lederwaren und Reisegepäck, Eh.", "Leuchten, Eh.", "Lüftungstechnik", "Maler- und Lackierergewerbe", "Maniküre", "Massagesalons", "Metallwaren, Eh.", "Meterwaren, Eh.", "Metzgerei", "Mietwagen mit Fahrer", "Möbel und sonstige Einrichtungsgegenstände, Eh.", "Möbelschreinerei", "Möbeltischlerei", "Mobiltelefone", "Mosaikleger", "Musikkassetten, Eh.", "Mützen, Eh.", "Nahrungsmittel verschiedener Art, Eh.", "Naturkost, Eh.", "Oberbekleidung, Eh.", "Obst, Eh.", "Omnibusunternehmen", "Optiker", "Papierwaren, Eh.", "Parfümerie", "Pediküre", "Pension", "Personenbeförderung mit Kraftfahrzeugen", "Pflanzen, Eh.", "Pizzeria", "Plattenleger", "Polsterer", "Polsterwaren, Eh.", "Portraitfotograf", "Porzellanwaren, Eh.", "Radiogeräte, Eh.", "Raumausstatter", "Reformwaren, Eh.", "Restaurant", "Restaurant mit asiatischem Speiseangebot", "Rundfunkgeräte, Eh.", "Säge- und Hobelwerk", "Säuglingsbekleidung, Eh.", "Scanner, Eh.", "Schallplatten, Eh.", "Schankwirtschaft", "Schirme, Eh.", "Schlachterei", "Schlosserei", "Schmied", "Schmuckwaren, Eh.", "Schneidereibedarf, Eh.", "Schnellimbiss", "Schnellreinigung", "Schreibwaren, Eh.", "Schreinerei, Tischlerei", "Schuhe, Eh.", "Schuhwaren, Eh.", "Schulartikel, Eh.", "Silberwaren, Eh.", "Software", "Solarien", "Speiseeis", "Speisewirtschaft", "Spenglerei", "Spielautomaten", "Spielhallen", "Spielwaren, Eh.", "Spirituosen, Eh.", "Sportartikel, Eh.", "Steinbildhauer", "Steinmetz", "Strickwaren, Eh.", "Stuckateur", "Südfrüchte, Eh.", "Tabakwaren, Eh.", "Tapeten, Eh.", "Tapezierer", "Täschnerwaren, Eh.", "Taxigewerbe", "Telekommunikationsgeräte, Eh.", "Textilwaren verschiedener Art, Eh.", "Tischlerei", "Tüncher", "Uhren, Eh.", "Unterhaltungselektronik, Eh.", "Unterhaltungszeitschriften, Eh.", "Verkaufsstand", "Verputzer", "Versicherungsmakler", "Versicherungsvertreter", "Video…", "Wäsche, Eh.", "Wäscherei", "Wasserinstallation", "Wein, Eh.", "Weinwirtschaft", "Weißbinder", "Weißwaren, Eh.", "Werbefotograf", "Wirkwaren, Eh.", "Wirtschaft", "Wollwaren, Eh.", "Zeitschriften, Eh.", "Zigarren und Zigaretten, Eh.", "Zimmerei", ""})
        Me.Combo3.Location = New System.Drawing.Point(202, 62)
        Me.Combo3.Name = "Combo3"
        Me.Combo3.Size = New System.Drawing.Size(636, 21)
        Me.Combo3.TabIndex = 3
        '
        'Butt5
        '
        Me.Butt5.Location = New System.Drawing.Point(712, 374)
        Me.Butt5.Name = "Butt5"
        Me.Butt5.Size = New System.Drawing.Size(41, 22)
        Me.Butt5.TabIndex = 108
        Me.Butt5.Text = "..."
        Me.Butt5.UseVisualStyleBackColor = True
        '
        'Butt4
        '
        Me.Butt4.Location = New System.Drawing.Point(712, 346)
        Me.Butt4.Name = "Butt4"
        Me.Butt4.Size = New System.Drawing.Size(41, 22)
        Me.Butt4.TabIndex = 107
        Me.Butt4.Text = "..."
        Me.Butt4.UseVisualStyleBackColor = True
        '
        'Butt3
        '
        Me.Butt3.Location = New System.Drawing.Point(712, 318)
        Me.Butt3.Name = "Butt3"
        Me.Butt3.Size = New System.Drawing.Size(41, 22)
        Me.Butt3.TabIndex = 106
        Me.Butt3.Text = "..."
        Me.Butt3.UseVisualStyleBackColor = True
        '
        'Butt2
        '
        Me.Butt2.Location = New System.Drawing.Point(712, 290)
        Me.Butt2.Name = "Butt2"
        Me.Butt2.Size = New System.Drawing.Size(41, 22)
        Me.Butt2.TabIndex = 105
        Me.Butt2.Text = "..."
        Me.Butt2.UseVisualStyleBackColor = True
        '
        'Butt1
        '
        Me.Butt1.Location = New System.Drawing.Point(712, 262)
        Me.Butt1.Name = "Butt1"
        Me.Butt1.Size = New System.Drawing.Size(41, 22)
        Me.Butt1.TabIndex = 104
        Me.Butt1.Text = "..."
        Me.Butt1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(19, 94)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 13)
        Me.Label3.TabIndex = 103
        Me.Label3.Text = "Gewerbeklasse"
        '
        'Combo2
        '
        Me.Combo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo2.FormattingEnabled = True
        Me.Combo2.Items.AddRange(New Object() {"Ambulante und soziale Dienste", "Apotheken", "Bäckerei, Konditorei", "Bau- und Heimwerkerbedarf", "Bauunternehmen (mit Materiallieferung)", "Beherbergungsgewerbe : Hotels, Gasthöfe und Pensionen mit Halb-  und Vollpension", "Beherbergungsgewerbe: Hotels garnis, Gasthöfe und Pensionen mit Frühstück", "Bestattungsunternehmen", "Blumen und Pflanzen, Eh. (ohne Gärtnerei) ", "Brennstoffe, Eh. ", "Bücher, Eh. (auch in Verbindung mit Schreibwaren)", "Büromaschinen u. Telekommunikationsgeräte und Mobiltelefone, Eh.", "Chemische Reinigung und Wäscherei", "Computer und Software, Eh.", "Dachdeckerei und Bauspenglerei", "Drogerien", "Druckereien", "Eisdielen", "Elektroinstallation (auch mit Einzelhandel)", "Elektrotechnische Erzeugnisse, Eh. (auch mit Reparatur- und Installationsarbeiten)", "Estrichlegerei (mit Materiallieferung)", "Fahrräder, Eh. mit Reparaturen (auch Einzelhandel mit Ersatzteilen und Zubehör)", "Fahrschulen", "Fische, Fischerzeugnisse,Eh.", "Fitnesszentren", "Fleischerei, Metzgerei, Schlachterei (auch mit Fleisch- und Handelswarenzukauf) ", "Fußboden-, Fliesen-, Platten- und Mosaiklegerei (mit Materiallieferung)", "Fotografisches Gewerbe : Foto- und optische Erzeugnisse, Eh.", "Fotografisches Gewerbe : Portrait- und Werbefotografen", "Fotografisches Gewerbe : Portrait- und Werbefotografen (Handeslwarenanteil 25% -50%)", "Frisörgewerbe (auch mit Einzelhandel)", "Fuhrgewerbe (Straßenverkehr) : Güterbeförderung mit Kraftfahrzeugen", "Fuhrgewerbe: Personenbeförderung mit Personenkraftfahrzeugen (Taxigewerbe und Mietwagen mit Fahrer)", "Fuhrgewerbe (Busunternehmen)", "Garten- und Landschaftsbau", "Gast-, Speise- und Schankwirtschaften", "Pizzerien", "Cafés", "Gerüstbau", "Getränke, Eh. (auch Wein und Spirituosen)", "Glasergewerbe", "Glas- und Gebäudereinigung", "Haushaltsgegenstände, Eh. (einschl. Leuchten)", "Heizungs-, Gas- und Wasserinstallation, Klempnerei, Lüftung- und Klimatechnik", "Imbisbetriebe", "Kfz-Einzelhandel", "Kfz-Lackiererei", "Kfz-Reparatur (ohne Tankstelle, Garagenvermietung und Fahrschule)", "Kfz-Zubehörhandel Einzelhandel mit Kraftwagenteilen und -zubehör", "Kosmetiksalons", "Kunstgewerbliche Erzeugnisse,Geschenkartikel, Eh.", "Lacke, Farben und sonstiger Anstrichbedarf sowie Tapeten, Fußbodenbelag, Eh.", "Lederwaren und Reisegepäck, Eh.", "Maler- und Lackierergewerbe, Tapezierer", "Möbel und sonstige Einrichtungsgegenstände, Eh.", "Nahrungs- und Genussmittel versch. Art, Eh.", "Obst, Gemüse, Südfrüchte und Kartoffeln, Eh.", "Optiker", "Parfümerien Eh. mit kosmetischen Erzeugnissen, Körperpflegemitteln", "Raumausstatter (Dekorateure und Polsterer)", "Reformwaren (Naturkost) Eh.", "Rundfunk-,Fernseh- u. Phonogeräte, Ton- u. Bildträger", "Säge- und Hobelwerke", "Schlosserei", "Schneiderei", "Schreib- und Papierwaren, Schul- und Büroartikel, Eh.", "Schreinerei, Tischlerei", "Schuhe und Schuhwaren, Eh. (auch mit Reparaturen)", "Schuhmacherei (auch orthopädische)", "Solarien", "Spielhallen und Betrieb von Spielautomaten", "Spielwaren, Eh.", "Sport- und Campingartikel, Eh.", "Steinbildhauerei und Steinmetzerei", "Stuckateurgewerbe, Gipserei und Verputzerei", "Tabakwaren und Zeitschriften, Eh.", "Textilwaren verschiedener Art und Oberbekleidung, Eh.", "Uhren, Edelmetall- und Schmuckwaren, Eh. (auch mit Reparaturen)", "Unterhaltungselektronik, Eh. (auch mit Reparaturen und Eh. mit sonstigen elektrotechnischen Erzeugnissen in geringem Umfang)", "Versicherungsmakler (inkl. Versicherungsvertreter)", "Wäscherei, Heißmangel", "Zimmerei (mit Materiallieferung)", "Zoologischer Bedarf, lebende Tiere, Eh."})
        Me.Combo2.Location = New System.Drawing.Point(202, 91)
        Me.Combo2.Name = "Combo2"
        Me.Combo2.Size = New System.Drawing.Size(636, 21)
        Me.Combo2.TabIndex = 4
        '
        'Mandant
        '
        Me.Mandant.Location = New System.Drawing.Point(202, 36)
        Me.Mandant.Name = "Mandant"
        Me.Mandant.Size = New System.Drawing.Size(194, 20)
        Me.Mandant.TabIndex = 2
        Me.Mandant.Tag = Nothing
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 13)
        Me.Label2.TabIndex = 100
        Me.Label2.Text = "Mandant"
        '
        'EG
        '
        Me.EG.ColumnInfo = "10,1,0,0,0,85,Columns:"
        Me.EG.Location = New System.Drawing.Point(10000, 10000)
        Me.EG.Name = "EG"
        Me.EG.Rows.Count = 10
        Me.EG.Rows.DefaultSize = 17
        Me.EG.Size = New System.Drawing.Size(65, 48)
        Me.EG.TabIndex = 99
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(27, 13)
        Me.Label1.TabIndex = 44
        Me.Label1.Text = "Jahr"
        '
        'Combo1
        '
        Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo1.FormattingEnabled = True
        Me.Combo1.Items.AddRange(New Object() {"2012", "2011", "2010", "2009", "2008", "2007", "2006", "2005", "2004", "2003", "2002"})
        Me.Combo1.Location = New System.Drawing.Point(202, 9)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.Size = New System.Drawing.Size(121, 21)
        Me.Combo1.TabIndex = 1
        '
        'fg6
        '
        Me.fg6.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg6.ColumnInfo = resources.GetString("fg6.ColumnInfo")
        Me.fg6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fg6.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveDown
        Me.fg6.Location = New System.Drawing.Point(6, 118)
        Me.fg6.Name = "fg6"
        Me.fg6.Rows.DefaultSize = 18
        Me.fg6.Size = New System.Drawing.Size(700, 455)
        Me.fg6.StyleInfo = resources.GetString("fg6.StyleInfo")
        Me.fg6.TabIndex = 5
        '
        'TabC
        '
        Me.TabC.Controls.Add(Me.TabPage1)
        Me.TabC.Controls.Add(Me.TabPage6)
        Me.TabC.Controls.Add(Me.TabPage2)
        Me.TabC.Controls.Add(Me.TabPage3)
        Me.TabC.Controls.Add(Me.TabPage4)
        Me.TabC.Controls.Add(Me.TabPage5)
        Me.TabC.Location = New System.Drawing.Point(12, 61)
        Me.TabC.Name = "TabC"
        Me.TabC.SelectedIndex = 0
        Me.TabC.Size = New System.Drawing.Size(1002, 548)
        Me.TabC.TabIndex = 37
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Übernehmen5)
        Me.TabPage6.Controls.Add(Me.fg5)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(994, 522)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Löhne u. Gehälter"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'Übernehmen5
        '
        Me.Übernehmen5.Location = New System.Drawing.Point(837, 13)
        Me.Übernehmen5.Name = "Übernehmen5"
        Me.Übernehmen5.Size = New System.Drawing.Size(102, 24)
        Me.Übernehmen5.TabIndex = 39
        Me.Übernehmen5.Text = "Übernehmen"
        Me.Übernehmen5.UseVisualStyleBackColor = True
        '
        'fg5
        '
        Me.fg5.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg5.ColumnInfo = resources.GetString("fg5.ColumnInfo")
        Me.fg5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fg5.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveDown
        Me.fg5.Location = New System.Drawing.Point(12, 12)
        Me.fg5.Name = "fg5"
        Me.fg5.Rows.DefaultSize = 18
        Me.fg5.Size = New System.Drawing.Size(723, 538)
        Me.fg5.StyleInfo = resources.GetString("fg5.StyleInfo")
        Me.fg5.TabIndex = 6
        '
        'PBox
        '
        Me.PBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PBox.BackColor = System.Drawing.Color.Transparent
        Me.PBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PBox.Image = CType(resources.GetObject("PBox.Image"), System.Drawing.Image)
        Me.PBox.InitialImage = Nothing
        Me.PBox.Location = New System.Drawing.Point(916, 0)
        Me.PBox.Name = "PBox"
        Me.PBox.Size = New System.Drawing.Size(110, 21)
        Me.PBox.TabIndex = 127
        Me.PBox.TabStop = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 3500
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1026, 634)
        Me.Controls.Add(Me.PBox)
        Me.Controls.Add(Me.TabC)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.sst)
        Me.Controls.Add(Me.MenuStrip1)
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.Name = "Form1"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.sst.ResumeLayout(False)
        Me.sst.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.fg7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fg4b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fg4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        CType(Me.fg3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.fg2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.fg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.fg_RT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Mandant, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fg6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabC.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        CType(Me.fg5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
