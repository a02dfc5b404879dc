Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButtonNeu = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButtonSpeichern = New System.Windows.Forms.ToolStripButton
        Me.Berechnen = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton_Löschen = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton_AfaTabellen = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ND = New C1.Win.C1Input.C1TextBox
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.sst = New System.Windows.Forms.StatusStrip
        Me.TTs = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.TabA = New System.Windows.Forms.TabControl
        Me.InventarNr = New System.Windows.Forms.TabPage
        Me.groupbox = New System.Windows.Forms.GroupBox
        Me.Button6 = New System.Windows.Forms.Button
        Me.KoStelle = New C1.Win.C1Input.C1TextBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.combo6 = New System.Windows.Forms.ComboBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.WG_Name = New C1.Win.C1Input.C1TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Umb_Datum = New C1.Win.C1Input.C1DateEdit
        Me.check2 = New System.Windows.Forms.CheckBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.ÜJahr = New C1.Win.C1Input.C1TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.ÜWert = New C1.Win.C1Input.C1TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.rabo7 = New System.Windows.Forms.RadioButton
        Me.rabo6 = New System.Windows.Forms.RadioButton
        Me.Label12 = New System.Windows.Forms.Label
        Me.AK = New C1.Win.C1Input.C1TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.AD_Datum = New C1.Win.C1Input.C1DateEdit
        Me.Label11 = New System.Windows.Forms.Label
        Me.Memo = New C1.Win.C1Input.C1TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.combo1 = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.InvNr = New C1.Win.C1Input.C1TextBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Button7 = New System.Windows.Forms.Button
        Me.Label30 = New System.Windows.Forms.Label
        Me.Erinnerungswert = New C1.Win.C1Input.C1TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Info_AD = New C1.Win.C1Input.C1TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Restwert = New C1.Win.C1Input.C1TextBox
        Me.Combo3 = New System.Windows.Forms.ComboBox
        Me.AB_Datum = New C1.Win.C1Input.C1DateEdit
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.rb8 = New System.Windows.Forms.RadioButton
        Me.rb7 = New System.Windows.Forms.RadioButton
        Me.rb6 = New System.Windows.Forms.RadioButton
        Me.Button3 = New System.Windows.Forms.Button
        Me.Combo5 = New System.Windows.Forms.ComboBox
        Me.Check1 = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.degr_AfaSatz = New C1.Win.C1Input.C1TextBox
        Me.rb5 = New System.Windows.Forms.RadioButton
        Me.rb4 = New System.Windows.Forms.RadioButton
        Me.rb3 = New System.Windows.Forms.RadioButton
        Me.rb2 = New System.Windows.Forms.RadioButton
        Me.rb1 = New System.Windows.Forms.RadioButton
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Info_Jahre = New C1.Win.C1Input.C1TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Info_maxbetrag = New C1.Win.C1Input.C1TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Info_AK = New C1.Win.C1Input.C1TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Info_maxSAtz = New C1.Win.C1Input.C1TextBox
        Me.fgSAfa = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Label19 = New System.Windows.Forms.Label
        Me.Combo4 = New System.Windows.Forms.ComboBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.fgLAfa = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.LEinheit = New C1.Win.C1Input.C1TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Gesleistung = New C1.Win.C1Input.C1TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.fgMAFA = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.Button5 = New System.Windows.Forms.Button
        Me.Label47 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Groupbox10 = New System.Windows.Forms.GroupBox
        Me.BewJahr = New C1.Win.C1Input.C1TextBox
        Me.BewBeschreibung_C = New C1.Win.C1Input.C1TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.BewBetrag_D = New C1.Win.C1Input.C1TextBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.BewBeschreibung = New C1.Win.C1Input.C1TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.BewBetrag = New C1.Win.C1Input.C1TextBox
        Me.BewDate = New C1.Win.C1Input.C1DateEdit
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.BewBetrag_C = New C1.Win.C1Input.C1TextBox
        Me.BewBetrag_B = New C1.Win.C1Input.C1TextBox
        Me.BewBetrag_A = New C1.Win.C1Input.C1TextBox
        Me.Rab3 = New System.Windows.Forms.RadioButton
        Me.Rab2 = New System.Windows.Forms.RadioButton
        Me.Rab1 = New System.Windows.Forms.RadioButton
        Me.BewBeschreibung_B = New C1.Win.C1Input.C1TextBox
        Me.BewDate_B = New C1.Win.C1Input.C1DateEdit
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.fgBew = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Book = New C1.C1Excel.C1XLBook
        Me.C1PdfDocument1 = New C1.C1Pdf.C1PdfDocument
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.NeuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ÖffnenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Firma_LöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SpeichernUnterToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.DatensicherungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DatenrücksicherungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.BeendenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripTextBox1 = New System.Windows.Forms.ToolStripMenuItem
        Me.VerwaltungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SonderAfaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StandorteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SachkontenverwaltungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OptionenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ExtrasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.KalenderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TaschenrechnerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LöschenFirmenRückgängigMachenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HilfeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HilfeToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.BearbeitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RückgängigToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AusschneidenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.KopierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EinfügenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.AnlagegutNeuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FB = New System.Windows.Forms.FolderBrowserDialog
        Me.Button8 = New System.Windows.Forms.Button
        Me.ToolStrip1.SuspendLayout()
        CType(Me.ND, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sst.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabA.SuspendLayout()
        Me.InventarNr.SuspendLayout()
        Me.groupbox.SuspendLayout()
        CType(Me.KoStelle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WG_Name, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.Umb_Datum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ÜJahr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ÜWert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AD_Datum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Memo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InvNr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.Erinnerungswert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Info_AD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Restwert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AB_Datum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.degr_AfaSatz, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.Info_Jahre, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Info_maxbetrag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Info_AK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Info_maxSAtz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgSAfa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.fgLAfa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LEinheit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Gesleistung, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.fgMAFA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Groupbox10.SuspendLayout()
        CType(Me.BewJahr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BewBeschreibung_C, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BewBetrag_D, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.BewBeschreibung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BewBetrag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BewDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        CType(Me.BewBetrag_C, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BewBetrag_B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BewBetrag_A, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BewBeschreibung_B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BewDate_B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgBew, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = CType(resources.GetObject("ToolStrip1.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonNeu, Me.ToolStripButtonSpeichern, Me.Berechnen, Me.ToolStripButton_Löschen, Me.ToolStripButton_AfaTabellen, Me.ToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(971, 27)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 55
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
        Me.ToolStripButtonNeu.ToolTipText = "Neues Anlagegut"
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
        Me.ToolStripButtonSpeichern.ToolTipText = "Speichern Anlagegegenstand"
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
        'ToolStripButton_Löschen
        '
        Me.ToolStripButton_Löschen.Image = CType(resources.GetObject("ToolStripButton_Löschen.Image"), System.Drawing.Image)
        Me.ToolStripButton_Löschen.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton_Löschen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Löschen.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButton_Löschen.Name = "ToolStripButton_Löschen"
        Me.ToolStripButton_Löschen.Size = New System.Drawing.Size(70, 24)
        Me.ToolStripButton_Löschen.Text = "Löschen"
        Me.ToolStripButton_Löschen.ToolTipText = "Löschen markierten Anlagegegenstand"
        '
        'ToolStripButton_AfaTabellen
        '
        Me.ToolStripButton_AfaTabellen.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton_AfaTabellen.Image = CType(resources.GetObject("ToolStripButton_AfaTabellen.Image"), System.Drawing.Image)
        Me.ToolStripButton_AfaTabellen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_AfaTabellen.Name = "ToolStripButton_AfaTabellen"
        Me.ToolStripButton_AfaTabellen.Size = New System.Drawing.Size(88, 24)
        Me.ToolStripButton_AfaTabellen.Text = "Afa-Tabellen"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(172, 24)
        Me.ToolStripButton1.Text = "Test-Rechnen(Anlagenkartei)"
        Me.ToolStripButton1.Visible = False
        '
        'PrintDialog1
        '
        Me.PrintDialog1.AllowCurrentPage = True
        Me.PrintDialog1.UseEXDialog = True
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = ""
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 0
        Me.ToolTip1.AutoPopDelay = 32000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'ND
        '
        Me.ND.DataType = GetType(Double)
        Me.ND.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.GeneralNumber
        Me.ND.DisplayFormat.Inherit = CType((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.ND.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.[Integer]
        Me.ND.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.ND.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ND.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ND.Location = New System.Drawing.Point(130, 18)
        Me.ND.Name = "ND"
        Me.ND.Size = New System.Drawing.Size(44, 21)
        Me.ND.TabIndex = 25
        Me.ND.Tag = Nothing
        Me.ND.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.ND, "Die Nutzungsdauer beginnt ab dem Datum des Afa-Beginns")
        '
        'SaveFileDialog1
        '
        '
        'sst
        '
        Me.sst.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TTs, Me.ToolStripStatusLabel1})
        Me.sst.Location = New System.Drawing.Point(0, 674)
        Me.sst.Name = "sst"
        Me.sst.Size = New System.Drawing.Size(971, 22)
        Me.sst.TabIndex = 56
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
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.fg)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 54)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(937, 189)
        Me.GroupBox1.TabIndex = 57
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Anlagegüter"
        '
        'fg
        '
        Me.fg.AllowEditing = False
        Me.fg.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg.ColumnInfo = resources.GetString("fg.ColumnInfo")
        Me.fg.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fg.Location = New System.Drawing.Point(6, 16)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 1
        Me.fg.Rows.DefaultSize = 18
        Me.fg.Size = New System.Drawing.Size(925, 167)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 1
        '
        'TabA
        '
        Me.TabA.Controls.Add(Me.InventarNr)
        Me.TabA.Controls.Add(Me.TabPage2)
        Me.TabA.Controls.Add(Me.TabPage3)
        Me.TabA.Controls.Add(Me.TabPage4)
        Me.TabA.Controls.Add(Me.TabPage5)
        Me.TabA.Controls.Add(Me.TabPage6)
        Me.TabA.Location = New System.Drawing.Point(12, 249)
        Me.TabA.Name = "TabA"
        Me.TabA.SelectedIndex = 0
        Me.TabA.Size = New System.Drawing.Size(941, 422)
        Me.TabA.TabIndex = 58
        '
        'InventarNr
        '
        Me.InventarNr.Controls.Add(Me.groupbox)
        Me.InventarNr.Location = New System.Drawing.Point(4, 22)
        Me.InventarNr.Name = "InventarNr"
        Me.InventarNr.Padding = New System.Windows.Forms.Padding(3)
        Me.InventarNr.Size = New System.Drawing.Size(933, 396)
        Me.InventarNr.TabIndex = 0
        Me.InventarNr.Text = "Stammdaten"
        Me.InventarNr.UseVisualStyleBackColor = True
        '
        'groupbox
        '
        Me.groupbox.Controls.Add(Me.Button6)
        Me.groupbox.Controls.Add(Me.KoStelle)
        Me.groupbox.Controls.Add(Me.Button4)
        Me.groupbox.Controls.Add(Me.combo6)
        Me.groupbox.Controls.Add(Me.Label33)
        Me.groupbox.Controls.Add(Me.WG_Name)
        Me.groupbox.Controls.Add(Me.Label17)
        Me.groupbox.Controls.Add(Me.GroupBox5)
        Me.groupbox.Controls.Add(Me.Label12)
        Me.groupbox.Controls.Add(Me.AK)
        Me.groupbox.Controls.Add(Me.Label13)
        Me.groupbox.Controls.Add(Me.AD_Datum)
        Me.groupbox.Controls.Add(Me.Label11)
        Me.groupbox.Controls.Add(Me.Memo)
        Me.groupbox.Controls.Add(Me.Label3)
        Me.groupbox.Controls.Add(Me.Label2)
        Me.groupbox.Controls.Add(Me.Button1)
        Me.groupbox.Controls.Add(Me.combo1)
        Me.groupbox.Controls.Add(Me.Label1)
        Me.groupbox.Controls.Add(Me.Label4)
        Me.groupbox.Controls.Add(Me.InvNr)
        Me.groupbox.Location = New System.Drawing.Point(6, 6)
        Me.groupbox.Name = "groupbox"
        Me.groupbox.Size = New System.Drawing.Size(921, 356)
        Me.groupbox.TabIndex = 0
        Me.groupbox.TabStop = False
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(80, 19)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(78, 21)
        Me.Button6.TabIndex = 1
        Me.Button6.Text = "Afa-Tabelle"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'KoStelle
        '
        Me.KoStelle.Location = New System.Drawing.Point(475, 101)
        Me.KoStelle.Name = "KoStelle"
        Me.KoStelle.Size = New System.Drawing.Size(132, 20)
        Me.KoStelle.TabIndex = 14
        Me.KoStelle.Tag = Nothing
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(761, 18)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(23, 21)
        Me.Button4.TabIndex = 42
        Me.Button4.TabStop = False
        Me.Button4.Text = "..."
        Me.Button4.UseVisualStyleBackColor = True
        '
        'combo6
        '
        Me.combo6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.combo6.FormattingEnabled = True
        Me.combo6.Items.AddRange(New Object() {"Annuitätendarlehen", "Tilgungsdarlehen", "Festdarlehen"})
        Me.combo6.Location = New System.Drawing.Point(475, 19)
        Me.combo6.Name = "combo6"
        Me.combo6.Size = New System.Drawing.Size(280, 21)
        Me.combo6.TabIndex = 11
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(402, 22)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(35, 13)
        Me.Label33.TabIndex = 40
        Me.Label33.Text = "Konto"
        '
        'WG_Name
        '
        Me.WG_Name.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WG_Name.ForeColor = System.Drawing.SystemColors.ControlText
        Me.WG_Name.Location = New System.Drawing.Point(185, 19)
        Me.WG_Name.MaxLength = 40
        Me.WG_Name.Name = "WG_Name"
        Me.WG_Name.Size = New System.Drawing.Size(211, 21)
        Me.WG_Name.TabIndex = 2
        Me.WG_Name.Tag = Nothing
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(7, 22)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(67, 13)
        Me.Label17.TabIndex = 38
        Me.Label17.Text = "Bezeichnung"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.GroupBox6)
        Me.GroupBox5.Controls.Add(Me.rabo7)
        Me.GroupBox5.Controls.Add(Me.rabo6)
        Me.GroupBox5.Location = New System.Drawing.Point(9, 100)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(343, 187)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Umb_Datum)
        Me.GroupBox6.Controls.Add(Me.check2)
        Me.GroupBox6.Controls.Add(Me.Label29)
        Me.GroupBox6.Controls.Add(Me.ÜJahr)
        Me.GroupBox6.Controls.Add(Me.Label16)
        Me.GroupBox6.Controls.Add(Me.Label14)
        Me.GroupBox6.Controls.Add(Me.ÜWert)
        Me.GroupBox6.Controls.Add(Me.Label15)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 67)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(327, 108)
        Me.GroupBox6.TabIndex = 7
        Me.GroupBox6.TabStop = False
        '
        'Umb_Datum
        '
        Me.Umb_Datum.Calendar.UIStrings.Content = New String() {"&Clear:&Leer", "&Today:&Heute"}
        Me.Umb_Datum.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.Umb_Datum.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Umb_Datum.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.Umb_Datum.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Umb_Datum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Umb_Datum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Umb_Datum.Location = New System.Drawing.Point(2500, 77)
        Me.Umb_Datum.Name = "Umb_Datum"
        Me.Umb_Datum.Size = New System.Drawing.Size(102, 21)
        Me.Umb_Datum.TabIndex = 51
        Me.Umb_Datum.Tag = Nothing
        '
        'check2
        '
        Me.check2.AutoSize = True
        Me.check2.Location = New System.Drawing.Point(6, 19)
        Me.check2.Name = "check2"
        Me.check2.Size = New System.Drawing.Size(154, 17)
        Me.check2.TabIndex = 8
        Me.check2.Text = "Zugang durch Umbuchung"
        Me.check2.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(127, 80)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(37, 13)
        Me.Label29.TabIndex = 49
        Me.Label29.Text = "01.01."
        '
        'ÜJahr
        '
        Me.ÜJahr.DataType = GetType(Double)
        Me.ÜJahr.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.GeneralNumber
        Me.ÜJahr.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.ÜJahr.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.[Integer]
        Me.ÜJahr.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.ÜJahr.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ÜJahr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ÜJahr.Location = New System.Drawing.Point(170, 77)
        Me.ÜJahr.MaxLength = 4
        Me.ÜJahr.Name = "ÜJahr"
        Me.ÜJahr.Size = New System.Drawing.Size(40, 21)
        Me.ÜJahr.TabIndex = 10
        Me.ÜJahr.Tag = Nothing
        Me.ÜJahr.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(6, 80)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(81, 13)
        Me.Label16.TabIndex = 46
        Me.Label16.Text = "Übernahmejahr"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(278, 53)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(13, 13)
        Me.Label14.TabIndex = 44
        Me.Label14.Text = "€"
        '
        'ÜWert
        '
        Me.ÜWert.DataType = GetType(Double)
        Me.ÜWert.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.ÜWert.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.ÜWert.EmptyAsNull = True
        Me.ÜWert.ErrorInfo.ShowErrorMessage = False
        Me.ÜWert.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ÜWert.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ÜWert.Location = New System.Drawing.Point(170, 50)
        Me.ÜWert.MaxLength = 8
        Me.ÜWert.Name = "ÜWert"
        Me.ÜWert.Size = New System.Drawing.Size(102, 21)
        Me.ÜWert.TabIndex = 9
        Me.ÜWert.Tag = Nothing
        Me.ÜWert.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(6, 53)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(74, 13)
        Me.Label15.TabIndex = 42
        Me.Label15.Text = "Restbuchwert"
        '
        'rabo7
        '
        Me.rabo7.AutoSize = True
        Me.rabo7.Location = New System.Drawing.Point(6, 44)
        Me.rabo7.Name = "rabo7"
        Me.rabo7.Size = New System.Drawing.Size(192, 17)
        Me.rabo7.TabIndex = 6
        Me.rabo7.TabStop = True
        Me.rabo7.Text = "Bereits bestehendes Wirtschaftsgut"
        Me.rabo7.UseVisualStyleBackColor = True
        '
        'rabo6
        '
        Me.rabo6.AutoSize = True
        Me.rabo6.Location = New System.Drawing.Point(6, 19)
        Me.rabo6.Name = "rabo6"
        Me.rabo6.Size = New System.Drawing.Size(174, 17)
        Me.rabo6.TabIndex = 5
        Me.rabo6.TabStop = True
        Me.rabo6.Text = "Neu erworbenes Wirtschaftsgut"
        Me.rabo6.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(293, 76)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(13, 13)
        Me.Label12.TabIndex = 36
        Me.Label12.Text = "€"
        '
        'AK
        '
        Me.AK.DataType = GetType(Double)
        Me.AK.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.AK.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.AK.EmptyAsNull = True
        Me.AK.ErrorInfo.ShowErrorMessage = False
        Me.AK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AK.Location = New System.Drawing.Point(185, 73)
        Me.AK.MaxLength = 8
        Me.AK.Name = "AK"
        Me.AK.Size = New System.Drawing.Size(102, 21)
        Me.AK.TabIndex = 3
        Me.AK.Tag = Nothing
        Me.AK.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(7, 76)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(172, 13)
        Me.Label13.TabIndex = 34
        Me.Label13.Text = "Anschaffungs-/Herstellungskosten"
        '
        'AD_Datum
        '
        Me.AD_Datum.Calendar.UIStrings.Content = New String() {"&Clear:&Leer", "&Today:&Heute"}
        Me.AD_Datum.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.AD_Datum.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.AD_Datum.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.AD_Datum.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.AD_Datum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AD_Datum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AD_Datum.Location = New System.Drawing.Point(185, 46)
        Me.AD_Datum.Name = "AD_Datum"
        Me.AD_Datum.Size = New System.Drawing.Size(102, 21)
        Me.AD_Datum.TabIndex = 2
        Me.AD_Datum.Tag = Nothing
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(6, 49)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(103, 13)
        Me.Label11.TabIndex = 31
        Me.Label11.Text = "Anschaffungsdatum"
        '
        'Memo
        '
        Me.Memo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Memo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Memo.Location = New System.Drawing.Point(475, 127)
        Me.Memo.MaxLength = 500
        Me.Memo.Name = "Memo"
        Me.Memo.Size = New System.Drawing.Size(407, 21)
        Me.Memo.TabIndex = 15
        Me.Memo.Tag = Nothing
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(402, 129)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 13)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "Notiz:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(402, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Kostenstelle"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(611, 73)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(23, 21)
        Me.Button1.TabIndex = 19
        Me.Button1.TabStop = False
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'combo1
        '
        Me.combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.combo1.FormattingEnabled = True
        Me.combo1.Location = New System.Drawing.Point(475, 73)
        Me.combo1.Name = "combo1"
        Me.combo1.Size = New System.Drawing.Size(130, 21)
        Me.combo1.TabIndex = 13
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(402, 77)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Standort"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(402, 49)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 13)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Inventar-Nr."
        '
        'InvNr
        '
        Me.InvNr.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InvNr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.InvNr.Location = New System.Drawing.Point(475, 46)
        Me.InvNr.Name = "InvNr"
        Me.InvNr.Size = New System.Drawing.Size(102, 21)
        Me.InvNr.TabIndex = 12
        Me.InvNr.Tag = Nothing
        Me.InvNr.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(933, 396)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Afa-Angaben"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CheckBox2)
        Me.GroupBox3.Controls.Add(Me.GroupBox7)
        Me.GroupBox3.Controls.Add(Me.GroupBox4)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(742, 356)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(12, 233)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(79, 17)
        Me.CheckBox2.TabIndex = 24
        Me.CheckBox2.Text = "Sonder-Afa"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Button7)
        Me.GroupBox7.Controls.Add(Me.Label30)
        Me.GroupBox7.Controls.Add(Me.Erinnerungswert)
        Me.GroupBox7.Controls.Add(Me.Label31)
        Me.GroupBox7.Controls.Add(Me.ND)
        Me.GroupBox7.Controls.Add(Me.Info_AD)
        Me.GroupBox7.Controls.Add(Me.Label26)
        Me.GroupBox7.Controls.Add(Me.Restwert)
        Me.GroupBox7.Controls.Add(Me.Combo3)
        Me.GroupBox7.Controls.Add(Me.AB_Datum)
        Me.GroupBox7.Controls.Add(Me.Label7)
        Me.GroupBox7.Controls.Add(Me.Label10)
        Me.GroupBox7.Controls.Add(Me.Label6)
        Me.GroupBox7.Controls.Add(Me.Label8)
        Me.GroupBox7.Controls.Add(Me.Label9)
        Me.GroupBox7.Location = New System.Drawing.Point(362, 19)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(374, 208)
        Me.GroupBox7.TabIndex = 39
        Me.GroupBox7.TabStop = False
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(239, 18)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(78, 21)
        Me.Button7.TabIndex = 53
        Me.Button7.TabStop = False
        Me.Button7.Text = "Afa-Tabelle"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(239, 102)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(13, 13)
        Me.Label30.TabIndex = 52
        Me.Label30.Text = "€"
        '
        'Erinnerungswert
        '
        Me.Erinnerungswert.DataType = GetType(Double)
        Me.Erinnerungswert.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.Erinnerungswert.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Erinnerungswert.EmptyAsNull = True
        Me.Erinnerungswert.ErrorInfo.ShowErrorMessage = False
        Me.Erinnerungswert.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Erinnerungswert.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Erinnerungswert.Location = New System.Drawing.Point(131, 99)
        Me.Erinnerungswert.MaxLength = 8
        Me.Erinnerungswert.Name = "Erinnerungswert"
        Me.Erinnerungswert.Size = New System.Drawing.Size(102, 21)
        Me.Erinnerungswert.TabIndex = 28
        Me.Erinnerungswert.Tag = Nothing
        Me.Erinnerungswert.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(6, 102)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(86, 13)
        Me.Label31.TabIndex = 50
        Me.Label31.Text = "Erinnerungswert"
        '
        'Info_AD
        '
        Me.Info_AD.DataType = GetType(Date)
        Me.Info_AD.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.Info_AD.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Info_AD.EmptyAsNull = True
        Me.Info_AD.ErrorInfo.ShowErrorMessage = False
        Me.Info_AD.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Info_AD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Info_AD.Location = New System.Drawing.Point(130, 45)
        Me.Info_AD.MaxLength = 8
        Me.Info_AD.Name = "Info_AD"
        Me.Info_AD.ReadOnly = True
        Me.Info_AD.Size = New System.Drawing.Size(102, 21)
        Me.Info_AD.TabIndex = 48
        Me.Info_AD.Tag = Nothing
        Me.Info_AD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(239, 129)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(13, 13)
        Me.Label26.TabIndex = 47
        Me.Label26.Text = "€"
        '
        'Restwert
        '
        Me.Restwert.DataType = GetType(Double)
        Me.Restwert.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.Restwert.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Restwert.EmptyAsNull = True
        Me.Restwert.ErrorInfo.ShowErrorMessage = False
        Me.Restwert.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Restwert.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Restwert.Location = New System.Drawing.Point(131, 126)
        Me.Restwert.MaxLength = 8
        Me.Restwert.Name = "Restwert"
        Me.Restwert.Size = New System.Drawing.Size(102, 21)
        Me.Restwert.TabIndex = 29
        Me.Restwert.Tag = Nothing
        Me.Restwert.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Combo3
        '
        Me.Combo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo3.FormattingEnabled = True
        Me.Combo3.Items.AddRange(New Object() {"Zeitanteilig", "Vereinfachungsregel"})
        Me.Combo3.Location = New System.Drawing.Point(239, 72)
        Me.Combo3.Name = "Combo3"
        Me.Combo3.Size = New System.Drawing.Size(129, 21)
        Me.Combo3.TabIndex = 27
        '
        'AB_Datum
        '
        Me.AB_Datum.AccessibleName = ""
        Me.AB_Datum.Calendar.AccessibleName = ""
        Me.AB_Datum.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.AB_Datum.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.AB_Datum.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.AB_Datum.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.AB_Datum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AB_Datum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AB_Datum.Location = New System.Drawing.Point(131, 72)
        Me.AB_Datum.Name = "AB_Datum"
        Me.AB_Datum.Size = New System.Drawing.Size(102, 21)
        Me.AB_Datum.TabIndex = 26
        Me.AB_Datum.Tag = Nothing
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(6, 75)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 13)
        Me.Label7.TabIndex = 43
        Me.Label7.Text = "Afa-Beginn"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(180, 21)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(43, 13)
        Me.Label10.TabIndex = 42
        Me.Label10.Text = "Monate"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(6, 129)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 13)
        Me.Label6.TabIndex = 41
        Me.Label6.Text = "Schrottwert"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(6, 48)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(103, 13)
        Me.Label8.TabIndex = 40
        Me.Label8.Text = "Anschaffungsdatum"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(6, 21)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 13)
        Me.Label9.TabIndex = 39
        Me.Label9.Text = "Nutzungsdauer"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.rb8)
        Me.GroupBox4.Controls.Add(Me.rb7)
        Me.GroupBox4.Controls.Add(Me.rb6)
        Me.GroupBox4.Controls.Add(Me.Button3)
        Me.GroupBox4.Controls.Add(Me.Combo5)
        Me.GroupBox4.Controls.Add(Me.Check1)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.degr_AfaSatz)
        Me.GroupBox4.Controls.Add(Me.rb5)
        Me.GroupBox4.Controls.Add(Me.rb4)
        Me.GroupBox4.Controls.Add(Me.rb3)
        Me.GroupBox4.Controls.Add(Me.rb2)
        Me.GroupBox4.Controls.Add(Me.rb1)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(6, 19)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(350, 208)
        Me.GroupBox4.TabIndex = 16
        Me.GroupBox4.TabStop = False
        '
        'rb8
        '
        Me.rb8.AutoSize = True
        Me.rb8.Location = New System.Drawing.Point(6, 42)
        Me.rb8.Name = "rb8"
        Me.rb8.Size = New System.Drawing.Size(135, 17)
        Me.rb8.TabIndex = 14
        Me.rb8.TabStop = True
        Me.rb8.Text = "linear (immaterielle WG)"
        Me.rb8.UseVisualStyleBackColor = True
        '
        'rb7
        '
        Me.rb7.AutoSize = True
        Me.rb7.Location = New System.Drawing.Point(6, 180)
        Me.rb7.Name = "rb7"
        Me.rb7.Size = New System.Drawing.Size(70, 17)
        Me.rb7.TabIndex = 23
        Me.rb7.TabStop = True
        Me.rb7.Text = "keine Afa"
        Me.rb7.UseVisualStyleBackColor = True
        '
        'rb6
        '
        Me.rb6.AutoSize = True
        Me.rb6.Location = New System.Drawing.Point(6, 134)
        Me.rb6.Name = "rb6"
        Me.rb6.Size = New System.Drawing.Size(145, 17)
        Me.rb6.TabIndex = 20
        Me.rb6.TabStop = True
        Me.rb6.Text = "GWG (>150 € <= 1000 €)"
        Me.rb6.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(320, 156)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(23, 21)
        Me.Button3.TabIndex = 37
        Me.Button3.TabStop = False
        Me.Button3.Text = "..."
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Combo5
        '
        Me.Combo5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo5.FormattingEnabled = True
        Me.Combo5.Location = New System.Drawing.Point(100, 156)
        Me.Combo5.Name = "Combo5"
        Me.Combo5.Size = New System.Drawing.Size(214, 21)
        Me.Combo5.TabIndex = 22
        '
        'Check1
        '
        Me.Check1.AutoSize = True
        Me.Check1.Location = New System.Drawing.Point(168, 68)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(146, 17)
        Me.Check1.TabIndex = 17
        Me.Check1.Text = "Wechsel degressiv/linear"
        Me.Check1.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(144, 69)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(18, 13)
        Me.Label5.TabIndex = 34
        Me.Label5.Text = "%"
        '
        'degr_AfaSatz
        '
        Me.degr_AfaSatz.DataType = GetType(Double)
        Me.degr_AfaSatz.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.degr_AfaSatz.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.degr_AfaSatz.EmptyAsNull = True
        Me.degr_AfaSatz.ErrorInfo.ShowErrorMessage = False
        Me.degr_AfaSatz.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.degr_AfaSatz.ForeColor = System.Drawing.SystemColors.ControlText
        Me.degr_AfaSatz.Location = New System.Drawing.Point(100, 64)
        Me.degr_AfaSatz.MaxLength = 4
        Me.degr_AfaSatz.Name = "degr_AfaSatz"
        Me.degr_AfaSatz.Size = New System.Drawing.Size(38, 21)
        Me.degr_AfaSatz.TabIndex = 16
        Me.degr_AfaSatz.Tag = Nothing
        Me.degr_AfaSatz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rb5
        '
        Me.rb5.AutoSize = True
        Me.rb5.Location = New System.Drawing.Point(6, 157)
        Me.rb5.Name = "rb5"
        Me.rb5.Size = New System.Drawing.Size(88, 17)
        Me.rb5.TabIndex = 21
        Me.rb5.TabStop = True
        Me.rb5.Text = "Gebäude-Afa"
        Me.rb5.UseVisualStyleBackColor = True
        '
        'rb4
        '
        Me.rb4.AutoSize = True
        Me.rb4.Location = New System.Drawing.Point(6, 111)
        Me.rb4.Name = "rb4"
        Me.rb4.Size = New System.Drawing.Size(52, 17)
        Me.rb4.TabIndex = 19
        Me.rb4.TabStop = True
        Me.rb4.Text = "GWG"
        Me.rb4.UseVisualStyleBackColor = True
        '
        'rb3
        '
        Me.rb3.AutoSize = True
        Me.rb3.Location = New System.Drawing.Point(6, 88)
        Me.rb3.Name = "rb3"
        Me.rb3.Size = New System.Drawing.Size(65, 17)
        Me.rb3.TabIndex = 18
        Me.rb3.TabStop = True
        Me.rb3.Text = "Leistung"
        Me.rb3.UseVisualStyleBackColor = True
        '
        'rb2
        '
        Me.rb2.AutoSize = True
        Me.rb2.Location = New System.Drawing.Point(6, 65)
        Me.rb2.Name = "rb2"
        Me.rb2.Size = New System.Drawing.Size(70, 17)
        Me.rb2.TabIndex = 15
        Me.rb2.TabStop = True
        Me.rb2.Text = "degressiv"
        Me.rb2.UseVisualStyleBackColor = True
        '
        'rb1
        '
        Me.rb1.AutoSize = True
        Me.rb1.Location = New System.Drawing.Point(6, 19)
        Me.rb1.Name = "rb1"
        Me.rb1.Size = New System.Drawing.Size(135, 17)
        Me.rb1.TabIndex = 13
        Me.rb1.TabStop = True
        Me.rb1.Text = "linear (bewegliche WG)"
        Me.rb1.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Info_Jahre)
        Me.TabPage3.Controls.Add(Me.Label32)
        Me.TabPage3.Controls.Add(Me.Label24)
        Me.TabPage3.Controls.Add(Me.Info_maxbetrag)
        Me.TabPage3.Controls.Add(Me.Label25)
        Me.TabPage3.Controls.Add(Me.Label22)
        Me.TabPage3.Controls.Add(Me.Info_AK)
        Me.TabPage3.Controls.Add(Me.Label23)
        Me.TabPage3.Controls.Add(Me.Label21)
        Me.TabPage3.Controls.Add(Me.Label20)
        Me.TabPage3.Controls.Add(Me.Info_maxSAtz)
        Me.TabPage3.Controls.Add(Me.fgSAfa)
        Me.TabPage3.Controls.Add(Me.Label19)
        Me.TabPage3.Controls.Add(Me.Combo4)
        Me.TabPage3.Controls.Add(Me.Label18)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(933, 396)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Sonder-Afa"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Info_Jahre
        '
        Me.Info_Jahre.DataType = GetType(Short)
        Me.Info_Jahre.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.[Integer]
        Me.Info_Jahre.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Info_Jahre.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.[Integer]
        Me.Info_Jahre.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Info_Jahre.EmptyAsNull = True
        Me.Info_Jahre.ErrorInfo.ShowErrorMessage = False
        Me.Info_Jahre.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Info_Jahre.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Info_Jahre.Location = New System.Drawing.Point(325, 96)
        Me.Info_Jahre.MaxLength = 2
        Me.Info_Jahre.Name = "Info_Jahre"
        Me.Info_Jahre.NumericInputKeys = CType(((C1.Win.C1Input.NumericInputKeyFlags.F9 Or C1.Win.C1Input.NumericInputKeyFlags.Plus) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.X), C1.Win.C1Input.NumericInputKeyFlags)
        Me.Info_Jahre.ReadOnly = True
        Me.Info_Jahre.Size = New System.Drawing.Size(38, 21)
        Me.Info_Jahre.TabIndex = 45
        Me.Info_Jahre.Tag = Nothing
        Me.Info_Jahre.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(215, 99)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(102, 13)
        Me.Label32.TabIndex = 44
        Me.Label32.Text = "Begünstigungsjahre"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(433, 72)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(13, 13)
        Me.Label24.TabIndex = 43
        Me.Label24.Text = "€"
        '
        'Info_maxbetrag
        '
        Me.Info_maxbetrag.DataType = GetType(Double)
        Me.Info_maxbetrag.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.Info_maxbetrag.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Info_maxbetrag.EmptyAsNull = True
        Me.Info_maxbetrag.ErrorInfo.ShowErrorMessage = False
        Me.Info_maxbetrag.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Info_maxbetrag.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Info_maxbetrag.Location = New System.Drawing.Point(325, 69)
        Me.Info_maxbetrag.MaxLength = 8
        Me.Info_maxbetrag.Name = "Info_maxbetrag"
        Me.Info_maxbetrag.ReadOnly = True
        Me.Info_maxbetrag.Size = New System.Drawing.Size(102, 21)
        Me.Info_maxbetrag.TabIndex = 42
        Me.Info_maxbetrag.Tag = Nothing
        Me.Info_maxbetrag.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(215, 72)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(66, 13)
        Me.Label25.TabIndex = 41
        Me.Label25.Text = "max. Betrag"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(433, 45)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(13, 13)
        Me.Label22.TabIndex = 40
        Me.Label22.Text = "€"
        '
        'Info_AK
        '
        Me.Info_AK.DataType = GetType(Double)
        Me.Info_AK.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.Info_AK.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Info_AK.EmptyAsNull = True
        Me.Info_AK.ErrorInfo.ShowErrorMessage = False
        Me.Info_AK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Info_AK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Info_AK.Location = New System.Drawing.Point(325, 42)
        Me.Info_AK.MaxLength = 8
        Me.Info_AK.Name = "Info_AK"
        Me.Info_AK.ReadOnly = True
        Me.Info_AK.Size = New System.Drawing.Size(102, 21)
        Me.Info_AK.TabIndex = 39
        Me.Info_AK.Tag = Nothing
        Me.Info_AK.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(215, 45)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(105, 13)
        Me.Label23.TabIndex = 38
        Me.Label23.Text = "Anschaffungskosten"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(215, 18)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(55, 13)
        Me.Label21.TabIndex = 37
        Me.Label21.Text = "max. Satz"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(369, 20)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(18, 13)
        Me.Label20.TabIndex = 36
        Me.Label20.Text = "%"
        '
        'Info_maxSAtz
        '
        Me.Info_maxSAtz.DataType = GetType(Double)
        Me.Info_maxSAtz.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.Info_maxSAtz.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Info_maxSAtz.EmptyAsNull = True
        Me.Info_maxSAtz.ErrorInfo.ShowErrorMessage = False
        Me.Info_maxSAtz.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Info_maxSAtz.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Info_maxSAtz.Location = New System.Drawing.Point(325, 15)
        Me.Info_maxSAtz.MaxLength = 8
        Me.Info_maxSAtz.Name = "Info_maxSAtz"
        Me.Info_maxSAtz.ReadOnly = True
        Me.Info_maxSAtz.Size = New System.Drawing.Size(38, 21)
        Me.Info_maxSAtz.TabIndex = 35
        Me.Info_maxSAtz.Tag = Nothing
        Me.Info_maxSAtz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'fgSAfa
        '
        Me.fgSAfa.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.fgSAfa.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgSAfa.ColumnInfo = resources.GetString("fgSAfa.ColumnInfo")
        Me.fgSAfa.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgSAfa.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgSAfa.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgSAfa.Location = New System.Drawing.Point(6, 139)
        Me.fgSAfa.Name = "fgSAfa"
        Me.fgSAfa.Rows.Count = 3
        Me.fgSAfa.Rows.DefaultSize = 18
        Me.fgSAfa.Size = New System.Drawing.Size(847, 84)
        Me.fgSAfa.StyleInfo = resources.GetString("fgSAfa.StyleInfo")
        Me.fgSAfa.TabIndex = 31
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(6, 114)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(80, 13)
        Me.Label19.TabIndex = 21
        Me.Label19.Text = "Afa-Verteilung:"
        '
        'Combo4
        '
        Me.Combo4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo4.FormattingEnabled = True
        Me.Combo4.Location = New System.Drawing.Point(55, 15)
        Me.Combo4.Name = "Combo4"
        Me.Combo4.Size = New System.Drawing.Size(130, 21)
        Me.Combo4.TabIndex = 30
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(6, 18)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(43, 13)
        Me.Label18.TabIndex = 19
        Me.Label18.Text = "Afa-Art"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.fgLAfa)
        Me.TabPage4.Controls.Add(Me.LEinheit)
        Me.TabPage4.Controls.Add(Me.Label28)
        Me.TabPage4.Controls.Add(Me.Gesleistung)
        Me.TabPage4.Controls.Add(Me.Label27)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(933, 396)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Leistungs-Afa"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'fgLAfa
        '
        Me.fgLAfa.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.fgLAfa.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgLAfa.ColumnInfo = resources.GetString("fgLAfa.ColumnInfo")
        Me.fgLAfa.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgLAfa.Location = New System.Drawing.Point(9, 78)
        Me.fgLAfa.Name = "fgLAfa"
        Me.fgLAfa.Rows.Count = 101
        Me.fgLAfa.Rows.DefaultSize = 18
        Me.fgLAfa.Size = New System.Drawing.Size(595, 295)
        Me.fgLAfa.StyleInfo = resources.GetString("fgLAfa.StyleInfo")
        Me.fgLAfa.TabIndex = 34
        '
        'LEinheit
        '
        Me.LEinheit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LEinheit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LEinheit.Location = New System.Drawing.Point(131, 39)
        Me.LEinheit.MaxLength = 20
        Me.LEinheit.Name = "LEinheit"
        Me.LEinheit.Size = New System.Drawing.Size(65, 21)
        Me.LEinheit.TabIndex = 33
        Me.LEinheit.Tag = Nothing
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(6, 42)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(84, 13)
        Me.Label28.TabIndex = 40
        Me.Label28.Text = "Leistungseinheit"
        '
        'Gesleistung
        '
        Me.Gesleistung.DataType = GetType(Double)
        Me.Gesleistung.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.Gesleistung.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Gesleistung.EmptyAsNull = True
        Me.Gesleistung.ErrorInfo.ShowErrorMessage = False
        Me.Gesleistung.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Gesleistung.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Gesleistung.Location = New System.Drawing.Point(131, 12)
        Me.Gesleistung.MaxLength = 8
        Me.Gesleistung.Name = "Gesleistung"
        Me.Gesleistung.Size = New System.Drawing.Size(102, 21)
        Me.Gesleistung.TabIndex = 32
        Me.Gesleistung.Tag = Nothing
        Me.Gesleistung.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(6, 15)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(80, 13)
        Me.Label27.TabIndex = 33
        Me.Label27.Text = "Gesamtleistung"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.fgMAFA)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(933, 396)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Manuelle-Afa"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'fgMAFA
        '
        Me.fgMAFA.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.fgMAFA.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgMAFA.ColumnInfo = resources.GetString("fgMAFA.ColumnInfo")
        Me.fgMAFA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgMAFA.Location = New System.Drawing.Point(3, 3)
        Me.fgMAFA.Name = "fgMAFA"
        Me.fgMAFA.Rows.DefaultSize = 18
        Me.fgMAFA.Size = New System.Drawing.Size(752, 333)
        Me.fgMAFA.StyleInfo = resources.GetString("fgMAFA.StyleInfo")
        Me.fgMAFA.TabIndex = 35
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Button5)
        Me.TabPage6.Controls.Add(Me.Label47)
        Me.TabPage6.Controls.Add(Me.Button2)
        Me.TabPage6.Controls.Add(Me.TabControl1)
        Me.TabPage6.Controls.Add(Me.ListBox1)
        Me.TabPage6.Controls.Add(Me.fgBew)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(933, 396)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Bewegungen"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Enabled = False
        Me.Button5.Location = New System.Drawing.Point(162, 357)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(150, 31)
        Me.Button5.TabIndex = 44
        Me.Button5.Text = "Löschen"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(3, 132)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(93, 13)
        Me.Label47.TabIndex = 43
        Me.Label47.Text = "Bewegungsarten :"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(3, 357)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(150, 31)
        Me.Button2.TabIndex = 42
        Me.Button2.Text = "OK"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(162, 128)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(277, 219)
        Me.TabControl1.TabIndex = 41
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Groupbox10)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox8)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(269, 193)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Groupbox10
        '
        Me.Groupbox10.Controls.Add(Me.BewJahr)
        Me.Groupbox10.Controls.Add(Me.BewBeschreibung_C)
        Me.Groupbox10.Controls.Add(Me.Label43)
        Me.Groupbox10.Controls.Add(Me.BewBetrag_D)
        Me.Groupbox10.Controls.Add(Me.Label44)
        Me.Groupbox10.Controls.Add(Me.Label45)
        Me.Groupbox10.Controls.Add(Me.Label46)
        Me.Groupbox10.Location = New System.Drawing.Point(5000, 6)
        Me.Groupbox10.Name = "Groupbox10"
        Me.Groupbox10.Size = New System.Drawing.Size(260, 181)
        Me.Groupbox10.TabIndex = 3
        Me.Groupbox10.TabStop = False
        '
        'BewJahr
        '
        Me.BewJahr.DataType = GetType(Short)
        Me.BewJahr.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.[Integer]
        Me.BewJahr.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.BewJahr.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.[Integer]
        Me.BewJahr.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.BewJahr.EmptyAsNull = True
        Me.BewJahr.ErrorInfo.ShowErrorMessage = False
        Me.BewJahr.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BewJahr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BewJahr.Location = New System.Drawing.Point(110, 14)
        Me.BewJahr.MaxLength = 8
        Me.BewJahr.Name = "BewJahr"
        Me.BewJahr.Size = New System.Drawing.Size(85, 21)
        Me.BewJahr.TabIndex = 1
        Me.BewJahr.Tag = Nothing
        Me.BewJahr.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BewBeschreibung_C
        '
        Me.BewBeschreibung_C.Location = New System.Drawing.Point(110, 68)
        Me.BewBeschreibung_C.Name = "BewBeschreibung_C"
        Me.BewBeschreibung_C.Size = New System.Drawing.Size(132, 20)
        Me.BewBeschreibung_C.TabIndex = 3
        Me.BewBeschreibung_C.Tag = Nothing
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label43.Location = New System.Drawing.Point(201, 44)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(13, 13)
        Me.Label43.TabIndex = 38
        Me.Label43.Text = "€"
        '
        'BewBetrag_D
        '
        Me.BewBetrag_D.DataType = GetType(Double)
        Me.BewBetrag_D.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.BewBetrag_D.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.BewBetrag_D.EmptyAsNull = True
        Me.BewBetrag_D.ErrorInfo.ShowErrorMessage = False
        Me.BewBetrag_D.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BewBetrag_D.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BewBetrag_D.Location = New System.Drawing.Point(110, 41)
        Me.BewBetrag_D.MaxLength = 8
        Me.BewBetrag_D.Name = "BewBetrag_D"
        Me.BewBetrag_D.Size = New System.Drawing.Size(85, 21)
        Me.BewBetrag_D.TabIndex = 2
        Me.BewBetrag_D.Tag = Nothing
        Me.BewBetrag_D.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(10, 71)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(72, 13)
        Me.Label44.TabIndex = 2
        Me.Label44.Text = "Beschreibung"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(10, 44)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(38, 13)
        Me.Label45.TabIndex = 1
        Me.Label45.Text = "Betrag"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(10, 17)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(56, 13)
        Me.Label46.TabIndex = 0
        Me.Label46.Text = "Jahr (yyyy)"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.BewBeschreibung)
        Me.GroupBox2.Controls.Add(Me.Label37)
        Me.GroupBox2.Controls.Add(Me.BewBetrag)
        Me.GroupBox2.Controls.Add(Me.BewDate)
        Me.GroupBox2.Controls.Add(Me.Label36)
        Me.GroupBox2.Controls.Add(Me.Label35)
        Me.GroupBox2.Controls.Add(Me.Label34)
        Me.GroupBox2.Location = New System.Drawing.Point(5, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(260, 181)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'BewBeschreibung
        '
        Me.BewBeschreibung.Location = New System.Drawing.Point(110, 68)
        Me.BewBeschreibung.Name = "BewBeschreibung"
        Me.BewBeschreibung.Size = New System.Drawing.Size(132, 20)
        Me.BewBeschreibung.TabIndex = 3
        Me.BewBeschreibung.Tag = Nothing
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(201, 44)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(13, 13)
        Me.Label37.TabIndex = 38
        Me.Label37.Text = "€"
        '
        'BewBetrag
        '
        Me.BewBetrag.DataType = GetType(Double)
        Me.BewBetrag.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.BewBetrag.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.BewBetrag.EmptyAsNull = True
        Me.BewBetrag.ErrorInfo.ShowErrorMessage = False
        Me.BewBetrag.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BewBetrag.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BewBetrag.Location = New System.Drawing.Point(110, 41)
        Me.BewBetrag.MaxLength = 8
        Me.BewBetrag.Name = "BewBetrag"
        Me.BewBetrag.Size = New System.Drawing.Size(85, 21)
        Me.BewBetrag.TabIndex = 2
        Me.BewBetrag.Tag = Nothing
        Me.BewBetrag.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BewDate
        '
        Me.BewDate.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.BewDate.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.BewDate.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.BewDate.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.BewDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BewDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BewDate.Location = New System.Drawing.Point(110, 14)
        Me.BewDate.Name = "BewDate"
        Me.BewDate.Size = New System.Drawing.Size(102, 21)
        Me.BewDate.TabIndex = 1
        Me.BewDate.Tag = Nothing
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(10, 71)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(72, 13)
        Me.Label36.TabIndex = 2
        Me.Label36.Text = "Beschreibung"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(10, 44)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(38, 13)
        Me.Label35.TabIndex = 1
        Me.Label35.Text = "Betrag"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(10, 17)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(38, 13)
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "Datum"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.GroupBox9)
        Me.GroupBox8.Controls.Add(Me.BewBeschreibung_B)
        Me.GroupBox8.Controls.Add(Me.BewDate_B)
        Me.GroupBox8.Controls.Add(Me.Label39)
        Me.GroupBox8.Controls.Add(Me.Label41)
        Me.GroupBox8.Location = New System.Drawing.Point(5000, 5)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(260, 181)
        Me.GroupBox8.TabIndex = 1
        Me.GroupBox8.TabStop = False
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label42)
        Me.GroupBox9.Controls.Add(Me.Label40)
        Me.GroupBox9.Controls.Add(Me.Label38)
        Me.GroupBox9.Controls.Add(Me.BewBetrag_C)
        Me.GroupBox9.Controls.Add(Me.BewBetrag_B)
        Me.GroupBox9.Controls.Add(Me.BewBetrag_A)
        Me.GroupBox9.Controls.Add(Me.Rab3)
        Me.GroupBox9.Controls.Add(Me.Rab2)
        Me.GroupBox9.Controls.Add(Me.Rab1)
        Me.GroupBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox9.Location = New System.Drawing.Point(10, 70)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(243, 105)
        Me.GroupBox9.TabIndex = 3
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Teilabgang"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label42.Location = New System.Drawing.Point(222, 76)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(18, 13)
        Me.Label42.TabIndex = 43
        Me.Label42.Text = "%"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(222, 49)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(13, 13)
        Me.Label40.TabIndex = 42
        Me.Label40.Text = "€"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(222, 22)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(13, 13)
        Me.Label38.TabIndex = 41
        Me.Label38.Text = "€"
        '
        'BewBetrag_C
        '
        Me.BewBetrag_C.DataType = GetType(Double)
        Me.BewBetrag_C.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.BewBetrag_C.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.BewBetrag_C.EmptyAsNull = True
        Me.BewBetrag_C.ErrorInfo.ShowErrorMessage = False
        Me.BewBetrag_C.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BewBetrag_C.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BewBetrag_C.Location = New System.Drawing.Point(114, 73)
        Me.BewBetrag_C.MaxLength = 8
        Me.BewBetrag_C.Name = "BewBetrag_C"
        Me.BewBetrag_C.Size = New System.Drawing.Size(102, 20)
        Me.BewBetrag_C.TabIndex = 6
        Me.BewBetrag_C.Tag = Nothing
        Me.BewBetrag_C.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BewBetrag_B
        '
        Me.BewBetrag_B.DataType = GetType(Double)
        Me.BewBetrag_B.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.BewBetrag_B.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.BewBetrag_B.EmptyAsNull = True
        Me.BewBetrag_B.ErrorInfo.ShowErrorMessage = False
        Me.BewBetrag_B.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BewBetrag_B.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BewBetrag_B.Location = New System.Drawing.Point(114, 46)
        Me.BewBetrag_B.MaxLength = 8
        Me.BewBetrag_B.Name = "BewBetrag_B"
        Me.BewBetrag_B.Size = New System.Drawing.Size(102, 20)
        Me.BewBetrag_B.TabIndex = 5
        Me.BewBetrag_B.Tag = Nothing
        Me.BewBetrag_B.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BewBetrag_A
        '
        Me.BewBetrag_A.DataType = GetType(Double)
        Me.BewBetrag_A.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.BewBetrag_A.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.BewBetrag_A.EmptyAsNull = True
        Me.BewBetrag_A.ErrorInfo.ShowErrorMessage = False
        Me.BewBetrag_A.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BewBetrag_A.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BewBetrag_A.Location = New System.Drawing.Point(114, 19)
        Me.BewBetrag_A.MaxLength = 8
        Me.BewBetrag_A.Name = "BewBetrag_A"
        Me.BewBetrag_A.Size = New System.Drawing.Size(102, 20)
        Me.BewBetrag_A.TabIndex = 4
        Me.BewBetrag_A.Tag = Nothing
        Me.BewBetrag_A.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Rab3
        '
        Me.Rab3.AutoSize = True
        Me.Rab3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rab3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Rab3.Location = New System.Drawing.Point(10, 74)
        Me.Rab3.Name = "Rab3"
        Me.Rab3.Size = New System.Drawing.Size(88, 17)
        Me.Rab3.TabIndex = 2
        Me.Rab3.Text = "In % der AHK"
        Me.Rab3.UseVisualStyleBackColor = True
        '
        'Rab2
        '
        Me.Rab2.AutoSize = True
        Me.Rab2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rab2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Rab2.Location = New System.Drawing.Point(10, 47)
        Me.Rab2.Name = "Rab2"
        Me.Rab2.Size = New System.Drawing.Size(87, 17)
        Me.Rab2.TabIndex = 1
        Me.Rab2.Text = "Als Buchwert"
        Me.Rab2.UseVisualStyleBackColor = True
        '
        'Rab1
        '
        Me.Rab1.AutoSize = True
        Me.Rab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rab1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Rab1.Location = New System.Drawing.Point(10, 20)
        Me.Rab1.Name = "Rab1"
        Me.Rab1.Size = New System.Drawing.Size(98, 17)
        Me.Rab1.TabIndex = 0
        Me.Rab1.Text = "Als AHK-Betrag"
        Me.Rab1.UseVisualStyleBackColor = True
        '
        'BewBeschreibung_B
        '
        Me.BewBeschreibung_B.Location = New System.Drawing.Point(121, 41)
        Me.BewBeschreibung_B.Name = "BewBeschreibung_B"
        Me.BewBeschreibung_B.Size = New System.Drawing.Size(132, 20)
        Me.BewBeschreibung_B.TabIndex = 2
        Me.BewBeschreibung_B.Tag = Nothing
        '
        'BewDate_B
        '
        Me.BewDate_B.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.BewDate_B.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.BewDate_B.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.BewDate_B.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.BewDate_B.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BewDate_B.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BewDate_B.Location = New System.Drawing.Point(121, 14)
        Me.BewDate_B.Name = "BewDate_B"
        Me.BewDate_B.Size = New System.Drawing.Size(102, 21)
        Me.BewDate_B.TabIndex = 1
        Me.BewDate_B.Tag = Nothing
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(10, 44)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(72, 13)
        Me.Label39.TabIndex = 2
        Me.Label39.Text = "Beschreibung"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(10, 17)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(38, 13)
        Me.Label41.TabIndex = 0
        Me.Label41.Text = "Datum"
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Items.AddRange(New Object() {"Zugang/Teilzugang", "Nachtr.AHK", "AHK-Minderung", "Investitionsabzugsbetrag", "Zuschuss", "Teilabgang", "Vollabgang", "Zuschreibung", "Teilwert-Afa", "Restnutzungsdauer (Monate)", "aAfa", "Umbuchung (Abgang)"})
        Me.ListBox1.Location = New System.Drawing.Point(2, 148)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(154, 199)
        Me.ListBox1.TabIndex = 40
        '
        'fgBew
        '
        Me.fgBew.AllowEditing = False
        Me.fgBew.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgBew.ColumnInfo = resources.GetString("fgBew.ColumnInfo")
        Me.fgBew.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgBew.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgBew.Location = New System.Drawing.Point(3, 3)
        Me.fgBew.Name = "fgBew"
        Me.fgBew.Rows.Count = 10
        Me.fgBew.Rows.DefaultSize = 17
        Me.fgBew.Size = New System.Drawing.Size(631, 123)
        Me.fgBew.StyleInfo = resources.GetString("fgBew.StyleInfo")
        Me.fgBew.TabIndex = 36
        '
        'ToolTip2
        '
        Me.ToolTip2.AutomaticDelay = 0
        Me.ToolTip2.AutoPopDelay = 32000
        Me.ToolTip2.InitialDelay = 500
        Me.ToolTip2.IsBalloon = True
        Me.ToolTip2.ReshowDelay = 100
        '
        'Book
        '
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NeuToolStripMenuItem, Me.ÖffnenToolStripMenuItem, Me.Firma_LöschenToolStripMenuItem, Me.SpeichernUnterToolStripMenuItem1, Me.ToolStripSeparator2, Me.DatensicherungToolStripMenuItem, Me.DatenrücksicherungToolStripMenuItem, Me.ToolStripSeparator5, Me.BeendenToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(44, 20)
        Me.ToolStripMenuItem1.Text = "Datei"
        '
        'NeuToolStripMenuItem
        '
        Me.NeuToolStripMenuItem.Name = "NeuToolStripMenuItem"
        Me.NeuToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.NeuToolStripMenuItem.Text = "Firma neu"
        '
        'ÖffnenToolStripMenuItem
        '
        Me.ÖffnenToolStripMenuItem.Name = "ÖffnenToolStripMenuItem"
        Me.ÖffnenToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ÖffnenToolStripMenuItem.Text = "Firma wechseln"
        '
        'Firma_LöschenToolStripMenuItem
        '
        Me.Firma_LöschenToolStripMenuItem.Name = "Firma_LöschenToolStripMenuItem"
        Me.Firma_LöschenToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.Firma_LöschenToolStripMenuItem.Text = "Firma löschen"
        '
        'SpeichernUnterToolStripMenuItem1
        '
        Me.SpeichernUnterToolStripMenuItem1.Name = "SpeichernUnterToolStripMenuItem1"
        Me.SpeichernUnterToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.SpeichernUnterToolStripMenuItem1.Text = "Firma bearbeiten"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(177, 6)
        '
        'DatensicherungToolStripMenuItem
        '
        Me.DatensicherungToolStripMenuItem.Name = "DatensicherungToolStripMenuItem"
        Me.DatensicherungToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DatensicherungToolStripMenuItem.Text = "Datensicherung"
        '
        'DatenrücksicherungToolStripMenuItem
        '
        Me.DatenrücksicherungToolStripMenuItem.Name = "DatenrücksicherungToolStripMenuItem"
        Me.DatenrücksicherungToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DatenrücksicherungToolStripMenuItem.Text = "Datenrücksicherung"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(177, 6)
        '
        'BeendenToolStripMenuItem
        '
        Me.BeendenToolStripMenuItem.Name = "BeendenToolStripMenuItem"
        Me.BeendenToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.BeendenToolStripMenuItem.Text = "Beenden"
        '
        'ToolStripTextBox1
        '
        Me.ToolStripTextBox1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VerwaltungToolStripMenuItem, Me.SonderAfaToolStripMenuItem, Me.StandorteToolStripMenuItem, Me.SachkontenverwaltungToolStripMenuItem, Me.OptionenToolStripMenuItem1})
        Me.ToolStripTextBox1.Name = "ToolStripTextBox1"
        Me.ToolStripTextBox1.Size = New System.Drawing.Size(73, 20)
        Me.ToolStripTextBox1.Text = "Verwaltung"
        '
        'VerwaltungToolStripMenuItem
        '
        Me.VerwaltungToolStripMenuItem.Name = "VerwaltungToolStripMenuItem"
        Me.VerwaltungToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.VerwaltungToolStripMenuItem.Text = "Gebäude-Afa"
        '
        'SonderAfaToolStripMenuItem
        '
        Me.SonderAfaToolStripMenuItem.Name = "SonderAfaToolStripMenuItem"
        Me.SonderAfaToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.SonderAfaToolStripMenuItem.Text = "Sonder-Afa"
        '
        'StandorteToolStripMenuItem
        '
        Me.StandorteToolStripMenuItem.Name = "StandorteToolStripMenuItem"
        Me.StandorteToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.StandorteToolStripMenuItem.Text = "Standorte"
        '
        'SachkontenverwaltungToolStripMenuItem
        '
        Me.SachkontenverwaltungToolStripMenuItem.Name = "SachkontenverwaltungToolStripMenuItem"
        Me.SachkontenverwaltungToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.SachkontenverwaltungToolStripMenuItem.Text = "Sachkontenverwaltung"
        '
        'OptionenToolStripMenuItem1
        '
        Me.OptionenToolStripMenuItem1.Name = "OptionenToolStripMenuItem1"
        Me.OptionenToolStripMenuItem1.Size = New System.Drawing.Size(195, 22)
        Me.OptionenToolStripMenuItem1.Text = "Optionen"
        '
        'ExtrasToolStripMenuItem
        '
        Me.ExtrasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KalenderToolStripMenuItem, Me.TaschenrechnerToolStripMenuItem, Me.LöschenFirmenRückgängigMachenToolStripMenuItem})
        Me.ExtrasToolStripMenuItem.Name = "ExtrasToolStripMenuItem"
        Me.ExtrasToolStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.ExtrasToolStripMenuItem.Text = "Extras"
        '
        'KalenderToolStripMenuItem
        '
        Me.KalenderToolStripMenuItem.Name = "KalenderToolStripMenuItem"
        Me.KalenderToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.KalenderToolStripMenuItem.Text = "Kalender"
        '
        'TaschenrechnerToolStripMenuItem
        '
        Me.TaschenrechnerToolStripMenuItem.Name = "TaschenrechnerToolStripMenuItem"
        Me.TaschenrechnerToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.TaschenrechnerToolStripMenuItem.Text = "Taschenrechner"
        '
        'LöschenFirmenRückgängigMachenToolStripMenuItem
        '
        Me.LöschenFirmenRückgängigMachenToolStripMenuItem.Name = "LöschenFirmenRückgängigMachenToolStripMenuItem"
        Me.LöschenFirmenRückgängigMachenToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.LöschenFirmenRückgängigMachenToolStripMenuItem.Text = "Gelöschte Firmen reaktivieren"
        '
        'HilfeToolStripMenuItem
        '
        Me.HilfeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HilfeToolStripMenuItem1})
        Me.HilfeToolStripMenuItem.Name = "HilfeToolStripMenuItem"
        Me.HilfeToolStripMenuItem.Size = New System.Drawing.Size(24, 20)
        Me.HilfeToolStripMenuItem.Text = "?"
        '
        'HilfeToolStripMenuItem1
        '
        Me.HilfeToolStripMenuItem1.Name = "HilfeToolStripMenuItem1"
        Me.HilfeToolStripMenuItem1.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.HilfeToolStripMenuItem1.Size = New System.Drawing.Size(125, 22)
        Me.HilfeToolStripMenuItem1.Text = "Hilfe"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.BearbeitenToolStripMenuItem, Me.ToolStripTextBox1, Me.ExtrasToolStripMenuItem, Me.HilfeToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(971, 24)
        Me.MenuStrip1.TabIndex = 54
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'BearbeitenToolStripMenuItem
        '
        Me.BearbeitenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RückgängigToolStripMenuItem, Me.AusschneidenToolStripMenuItem, Me.KopierenToolStripMenuItem, Me.EinfügenToolStripMenuItem, Me.ToolStripSeparator4, Me.AnlagegutNeuToolStripMenuItem})
        Me.BearbeitenToolStripMenuItem.Name = "BearbeitenToolStripMenuItem"
        Me.BearbeitenToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.None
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
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(189, 6)
        '
        'AnlagegutNeuToolStripMenuItem
        '
        Me.AnlagegutNeuToolStripMenuItem.Name = "AnlagegutNeuToolStripMenuItem"
        Me.AnlagegutNeuToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.AnlagegutNeuToolStripMenuItem.Text = "Anlagegut neu"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(387, 1)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(186, 23)
        Me.Button8.TabIndex = 75
        Me.Button8.Text = "Vorschau"
        Me.Button8.UseVisualStyleBackColor = True
        Me.Button8.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(971, 696)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.TabA)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.sst)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "Abschreibung und Anlagevermögen"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.ND, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sst.ResumeLayout(False)
        Me.sst.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabA.ResumeLayout(False)
        Me.InventarNr.ResumeLayout(False)
        Me.groupbox.ResumeLayout(False)
        Me.groupbox.PerformLayout()
        CType(Me.KoStelle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WG_Name, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.Umb_Datum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ÜJahr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ÜWert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AD_Datum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Memo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InvNr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.Erinnerungswert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Info_AD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Restwert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AB_Datum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.degr_AfaSatz, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.Info_Jahre, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Info_maxbetrag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Info_AK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Info_maxSAtz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgSAfa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.fgLAfa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LEinheit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Gesleistung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        CType(Me.fgMAFA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Groupbox10.ResumeLayout(False)
        Me.Groupbox10.PerformLayout()
        CType(Me.BewJahr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BewBeschreibung_C, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BewBetrag_D, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.BewBeschreibung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BewBetrag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BewDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.BewBetrag_C, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BewBetrag_B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BewBetrag_A, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BewBeschreibung_B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BewDate_B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgBew, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
