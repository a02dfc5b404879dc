Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Gewerbesteuer = New C1.Win.C1Input.C1TextBox
        Me.Gewmeßbetrag = New C1.Win.C1Input.C1TextBox
        Me.Progeinkommen = New C1.Win.C1Input.C1TextBox
        Me.Combo2 = New System.Windows.Forms.ComboBox
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButtonNeu = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButtonSpeichern = New System.Windows.Forms.ToolStripButton
        Me.Berechnen = New System.Windows.Forms.ToolStripButton
        Me.p = New System.Windows.Forms.ToolStripButton
        Me.ToolStripExcel = New System.Windows.Forms.ToolStripButton
        Me.Export = New System.Windows.Forms.ToolStripButton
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
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.sst = New System.Windows.Forms.StatusStrip
        Me.TTs = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.combo1 = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ComboW = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.combo6 = New System.Windows.Forms.ComboBox
        Me.Label87 = New System.Windows.Forms.Label
        Me.combo5 = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.combo4 = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.combo3 = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.SonstigeEinkünfte = New C1.Win.C1Input.C1TextBox
        Me.selbstArbeitLuF = New C1.Win.C1Input.C1TextBox
        Me.Gewko = New C1.Win.C1Input.C1TextBox
        Me.zve = New C1.Win.C1Input.C1TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Rate = New C1.Win.C1Input.C1TextBox
        Me.zins = New C1.Win.C1Input.C1TextBox
        Me.EG = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.C1PdfDocument1 = New C1.C1Pdf.C1PdfDocument
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.C1XLBook1 = New C1.C1Excel.C1XLBook
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.Gewerbesteuer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Gewmeßbetrag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Progeinkommen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sst.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.SonstigeEinkünfte, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.selbstArbeitLuF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Gewko, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.zve, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Rate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.zins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 0
        Me.ToolTip1.AutoPopDelay = 32000
        Me.ToolTip1.InitialDelay = 1
        Me.ToolTip1.ReshowDelay = 1
        '
        'Gewerbesteuer
        '
        Me.Gewerbesteuer.DataType = GetType(Double)
        Me.Gewerbesteuer.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.Gewerbesteuer.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Gewerbesteuer.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.Gewerbesteuer.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Gewerbesteuer.EmptyAsNull = True
        Me.Gewerbesteuer.ErrorInfo.ShowErrorMessage = False
        Me.Gewerbesteuer.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Gewerbesteuer.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.Gewerbesteuer.Location = New System.Drawing.Point(319, 338)
        Me.Gewerbesteuer.MaxLength = 12
        Me.Gewerbesteuer.Name = "Gewerbesteuer"
        Me.Gewerbesteuer.NumericInputKeys = CType((((C1.Win.C1Input.NumericInputKeyFlags.F9 _
                    Or C1.Win.C1Input.NumericInputKeyFlags.Plus) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.[Decimal]) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.X), C1.Win.C1Input.NumericInputKeyFlags)
        Me.Gewerbesteuer.Size = New System.Drawing.Size(85, 21)
        Me.Gewerbesteuer.TabIndex = 13
        Me.Gewerbesteuer.Tag = Nothing
        Me.Gewerbesteuer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Gewerbesteuer, "Die festzusetzende und Ihnen anteilige zuzurechnende Gewerbesteuer aus allen Einz" & _
                "elunternehmen und Mitunternehmerschaften")
        '
        'Gewmeßbetrag
        '
        Me.Gewmeßbetrag.DataType = GetType(Double)
        Me.Gewmeßbetrag.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.Gewmeßbetrag.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Gewmeßbetrag.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.Gewmeßbetrag.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Gewmeßbetrag.EmptyAsNull = True
        Me.Gewmeßbetrag.ErrorInfo.ShowErrorMessage = False
        Me.Gewmeßbetrag.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Gewmeßbetrag.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.Gewmeßbetrag.Location = New System.Drawing.Point(319, 311)
        Me.Gewmeßbetrag.MaxLength = 12
        Me.Gewmeßbetrag.Name = "Gewmeßbetrag"
        Me.Gewmeßbetrag.NumericInputKeys = CType((((C1.Win.C1Input.NumericInputKeyFlags.F9 _
                    Or C1.Win.C1Input.NumericInputKeyFlags.Plus) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.[Decimal]) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.X), C1.Win.C1Input.NumericInputKeyFlags)
        Me.Gewmeßbetrag.Size = New System.Drawing.Size(85, 21)
        Me.Gewmeßbetrag.TabIndex = 12
        Me.Gewmeßbetrag.Tag = Nothing
        Me.Gewmeßbetrag.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Gewmeßbetrag, "Die Summe aller Ihnen anteilig zuzurechnenden Gewerbesteuermessbeträge aus allen " & _
                "Einzelunternehmen und Mitunternehmerschaften")
        '
        'Progeinkommen
        '
        Me.Progeinkommen.DataType = GetType(Double)
        Me.Progeinkommen.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.Progeinkommen.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Progeinkommen.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.Progeinkommen.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Progeinkommen.EmptyAsNull = True
        Me.Progeinkommen.ErrorInfo.ShowErrorMessage = False
        Me.Progeinkommen.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Progeinkommen.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.Progeinkommen.Location = New System.Drawing.Point(319, 284)
        Me.Progeinkommen.MaxLength = 12
        Me.Progeinkommen.Name = "Progeinkommen"
        Me.Progeinkommen.Size = New System.Drawing.Size(85, 21)
        Me.Progeinkommen.TabIndex = 11
        Me.Progeinkommen.Tag = Nothing
        Me.Progeinkommen.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Progeinkommen, "z.B. Arbeitslosengeld")
        '
        'Combo2
        '
        Me.Combo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo2.FormattingEnabled = True
        Me.Combo2.Items.AddRange(New Object() {"Grundtabelle", "Splittingtabelle"})
        Me.Combo2.Location = New System.Drawing.Point(319, 41)
        Me.Combo2.Name = "Combo2"
        Me.Combo2.Size = New System.Drawing.Size(99, 21)
        Me.Combo2.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.Combo2, "Grundtabelle bei Einzelveranlagung ; Splittingtabelle bei Zusammenveranlagung")
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = CType(resources.GetObject("ToolStrip1.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonNeu, Me.ToolStripButtonSpeichern, Me.Berechnen, Me.p, Me.ToolStripExcel, Me.Export})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(869, 27)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 27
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
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.BearbeitenToolStripMenuItem, Me.ToolStripMenuItem2, Me.UpdateToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(869, 24)
        Me.MenuStrip1.TabIndex = 26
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
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = ""
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.fg)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.HelpProvider1.SetHelpNavigator(Me.GroupBox2, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.GroupBox2.Location = New System.Drawing.Point(480, 54)
        Me.GroupBox2.Name = "GroupBox2"
        Me.HelpProvider1.SetShowHelp(Me.GroupBox2, True)
        Me.GroupBox2.Size = New System.Drawing.Size(377, 224)
        Me.GroupBox2.TabIndex = 54
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Ergebnis"
        '
        'fg
        '
        Me.fg.ColumnInfo = "10,1,0,0,0,90,Columns:2{Style:""Margins:1, 0, 0, 0;TextAlign:RightCenter;TextEffec" & _
            "t:Flat;TextDirection:Normal;Trimming:None;"";}" & vbTab & "3{Style:""TextAlign:RightCenter;"";}" & vbTab & _
            "4{Style:""TextAlign:RightCenter;"";}" & vbTab
        Me.fg.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fg.Location = New System.Drawing.Point(12, 19)
        Me.fg.Name = "fg"
        Me.fg.Rows.DefaultSize = 18
        Me.fg.Size = New System.Drawing.Size(317, 200)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 28
        Me.fg.TabStop = False
        '
        'PrintDialog1
        '
        Me.PrintDialog1.AllowCurrentPage = True
        Me.PrintDialog1.UseEXDialog = True
        '
        'sst
        '
        Me.sst.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TTs, Me.ToolStripStatusLabel1})
        Me.sst.Location = New System.Drawing.Point(0, 434)
        Me.sst.Name = "sst"
        Me.sst.Size = New System.Drawing.Size(869, 22)
        Me.sst.TabIndex = 28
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(6, 314)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(143, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Gewerbesteuermessbeträge"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(6, 341)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Gewerbesteuer"
        '
        'combo1
        '
        Me.combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo1.FormattingEnabled = True
        Me.combo1.Items.AddRange(New Object() {"1998", "1999", "2000", "2001", "2002", "2003", "2004", "2005", "2006", "2007", "2008", "2009", "2010", "2011", "2012", "2013", "2014", "2015", "2016"})
        Me.combo1.Location = New System.Drawing.Point(319, 14)
        Me.combo1.Name = "combo1"
        Me.combo1.Size = New System.Drawing.Size(65, 21)
        Me.combo1.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ComboW)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.combo6)
        Me.GroupBox1.Controls.Add(Me.Label87)
        Me.GroupBox1.Controls.Add(Me.combo5)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.combo4)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.combo3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Combo2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Gewerbesteuer)
        Me.GroupBox1.Controls.Add(Me.Gewmeßbetrag)
        Me.GroupBox1.Controls.Add(Me.Progeinkommen)
        Me.GroupBox1.Controls.Add(Me.SonstigeEinkünfte)
        Me.GroupBox1.Controls.Add(Me.selbstArbeitLuF)
        Me.GroupBox1.Controls.Add(Me.Gewko)
        Me.GroupBox1.Controls.Add(Me.zve)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.combo1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 54)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(462, 367)
        Me.GroupBox1.TabIndex = 31
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Einkommen"
        '
        'ComboW
        '
        Me.ComboW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboW.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboW.FormattingEnabled = True
        Me.ComboW.Items.AddRange(New Object() {"DM", "€"})
        Me.ComboW.Location = New System.Drawing.Point(410, 176)
        Me.ComboW.Name = "ComboW"
        Me.ComboW.Size = New System.Drawing.Size(46, 21)
        Me.ComboW.TabIndex = 94
        Me.ComboW.TabStop = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(410, 341)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(13, 13)
        Me.Label19.TabIndex = 93
        Me.Label19.Text = "€"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(410, 314)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(13, 13)
        Me.Label18.TabIndex = 92
        Me.Label18.Text = "€"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(410, 287)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(13, 13)
        Me.Label17.TabIndex = 91
        Me.Label17.Text = "€"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(410, 260)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(13, 13)
        Me.Label16.TabIndex = 90
        Me.Label16.Text = "€"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(410, 233)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(13, 13)
        Me.Label15.TabIndex = 89
        Me.Label15.Text = "€"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(410, 206)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(13, 13)
        Me.Label14.TabIndex = 88
        Me.Label14.Text = "€"
        '
        'combo6
        '
        Me.combo6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo6.FormattingEnabled = True
        Me.combo6.Items.AddRange(New Object() {"Kein", "0,5  %", "1,0  %", "1,5  %", "2,0  %", "2,5  %", "3,0  %", "3,5  %", "4,0  %"})
        Me.combo6.Location = New System.Drawing.Point(319, 149)
        Me.combo6.Name = "combo6"
        Me.combo6.Size = New System.Drawing.Size(65, 21)
        Me.combo6.TabIndex = 6
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label87.Location = New System.Drawing.Point(6, 152)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(139, 13)
        Me.Label87.TabIndex = 86
        Me.Label87.Text = "Kappungskirchensteuersatz"
        '
        'combo5
        '
        Me.combo5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo5.FormattingEnabled = True
        Me.combo5.Items.AddRange(New Object() {"0  %", "8  %", "9  %"})
        Me.combo5.Location = New System.Drawing.Point(319, 122)
        Me.combo5.Name = "combo5"
        Me.combo5.Size = New System.Drawing.Size(53, 21)
        Me.combo5.TabIndex = 5
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(6, 125)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(73, 13)
        Me.Label12.TabIndex = 29
        Me.Label12.Text = "Kirchensteuer"
        '
        'combo4
        '
        Me.combo4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo4.FormattingEnabled = True
        Me.combo4.Items.AddRange(New Object() {"0,0", "0,5", "1,0", "1,5", "2,0", "2,5", "3,0", "3,5", "4,0", "4,5", "5,0", "5,5", "6,0", "6,5", "7,0", "7,5", "8,0", "8,5", "9,0", "9,5"})
        Me.combo4.Location = New System.Drawing.Point(319, 95)
        Me.combo4.Name = "combo4"
        Me.combo4.Size = New System.Drawing.Size(53, 21)
        Me.combo4.TabIndex = 4
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(6, 98)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(116, 13)
        Me.Label11.TabIndex = 27
        Me.Label11.Text = "Betreuungsfreibeträge"
        '
        'combo3
        '
        Me.combo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo3.FormattingEnabled = True
        Me.combo3.Items.AddRange(New Object() {"0,0", "0,5", "1,0", "1,5", "2,0", "2,5", "3,0", "3,5", "4,0", "4,5", "5,0", "5,5", "6,0", "6,5", "7,0", "7,5", "8,0", "8,5", "9,0", "9,5"})
        Me.combo3.Location = New System.Drawing.Point(319, 68)
        Me.combo3.Name = "combo3"
        Me.combo3.Size = New System.Drawing.Size(53, 21)
        Me.combo3.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(6, 71)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(91, 13)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "Kinderfreibeträge"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(6, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Tabelle"
        '
        'SonstigeEinkünfte
        '
        Me.SonstigeEinkünfte.DataType = GetType(Double)
        Me.SonstigeEinkünfte.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.SonstigeEinkünfte.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.SonstigeEinkünfte.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.SonstigeEinkünfte.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.SonstigeEinkünfte.EmptyAsNull = True
        Me.SonstigeEinkünfte.ErrorInfo.ShowErrorMessage = False
        Me.SonstigeEinkünfte.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SonstigeEinkünfte.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.SonstigeEinkünfte.Location = New System.Drawing.Point(319, 257)
        Me.SonstigeEinkünfte.MaxLength = 12
        Me.SonstigeEinkünfte.Name = "SonstigeEinkünfte"
        Me.SonstigeEinkünfte.Size = New System.Drawing.Size(85, 21)
        Me.SonstigeEinkünfte.TabIndex = 10
        Me.SonstigeEinkünfte.Tag = Nothing
        Me.SonstigeEinkünfte.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'selbstArbeitLuF
        '
        Me.selbstArbeitLuF.DataType = GetType(Double)
        Me.selbstArbeitLuF.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.selbstArbeitLuF.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.selbstArbeitLuF.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.selbstArbeitLuF.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.selbstArbeitLuF.EmptyAsNull = True
        Me.selbstArbeitLuF.ErrorInfo.ShowErrorMessage = False
        Me.selbstArbeitLuF.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.selbstArbeitLuF.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.selbstArbeitLuF.Location = New System.Drawing.Point(319, 230)
        Me.selbstArbeitLuF.MaxLength = 12
        Me.selbstArbeitLuF.Name = "selbstArbeitLuF"
        Me.selbstArbeitLuF.Size = New System.Drawing.Size(85, 21)
        Me.selbstArbeitLuF.TabIndex = 9
        Me.selbstArbeitLuF.Tag = Nothing
        Me.selbstArbeitLuF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Gewko
        '
        Me.Gewko.DataType = GetType(Double)
        Me.Gewko.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.Gewko.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Gewko.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.Gewko.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Gewko.EmptyAsNull = True
        Me.Gewko.ErrorInfo.ShowErrorMessage = False
        Me.Gewko.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Gewko.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.Gewko.Location = New System.Drawing.Point(319, 203)
        Me.Gewko.MaxLength = 12
        Me.Gewko.Name = "Gewko"
        Me.Gewko.Size = New System.Drawing.Size(85, 21)
        Me.Gewko.TabIndex = 8
        Me.Gewko.Tag = Nothing
        Me.Gewko.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'zve
        '
        Me.zve.DataType = GetType(Double)
        Me.zve.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.zve.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.zve.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.zve.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.zve.EmptyAsNull = True
        Me.zve.ErrorInfo.ShowErrorMessage = False
        Me.zve.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zve.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.zve.Location = New System.Drawing.Point(319, 176)
        Me.zve.MaxLength = 12
        Me.zve.Name = "zve"
        Me.zve.Size = New System.Drawing.Size(85, 21)
        Me.zve.TabIndex = 7
        Me.zve.Tag = Nothing
        Me.zve.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(6, 287)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(247, 13)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "steuerfreie Einkünfte unter Progressionsvorbehalt"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(6, 260)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(178, 13)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "~ darin enthaltene übrige Einkünfte"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(6, 233)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(297, 13)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "~ darin enthaltene Einkünfte aus selbständiger Arbeit u. LuF"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(6, 206)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(245, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "~ darin enthaltene Einkünfte aus Gewerbebetrieb"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(6, 179)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(147, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "zu versteuerndes Einkommen"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(6, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(91, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Veranlagungsjahr"
        '
        'Rate
        '
        Me.Rate.DataType = GetType(Double)
        Me.Rate.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.Rate.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Rate.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.Rate.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Rate.EmptyAsNull = True
        Me.Rate.ErrorInfo.ShowErrorMessage = False
        Me.Rate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rate.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.Rate.Location = New System.Drawing.Point(105, 192)
        Me.Rate.MaxLength = 3
        Me.Rate.Name = "Rate"
        Me.Rate.NumericInputKeys = CType((((C1.Win.C1Input.NumericInputKeyFlags.F9 _
                    Or C1.Win.C1Input.NumericInputKeyFlags.Plus) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.[Decimal]) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.X), C1.Win.C1Input.NumericInputKeyFlags)
        Me.Rate.Size = New System.Drawing.Size(85, 21)
        Me.Rate.TabIndex = 32
        Me.Rate.Tag = Nothing
        Me.Rate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'zins
        '
        Me.zins.DataType = GetType(Double)
        Me.zins.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.GeneralNumber
        Me.zins.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.zins.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.GeneralNumber
        Me.zins.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                        Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.zins.EmptyAsNull = True
        Me.zins.ErrorInfo.ShowErrorMessage = False
        Me.zins.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zins.Location = New System.Drawing.Point(104, 249)
        Me.zins.MaxLength = 8
        Me.zins.Name = "zins"
        Me.zins.Size = New System.Drawing.Size(47, 21)
        Me.zins.TabIndex = 33
        Me.zins.Tag = Nothing
        Me.zins.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'EG
        '
        Me.EG.ColumnInfo = "10,1,0,0,0,85,Columns:"
        Me.EG.Location = New System.Drawing.Point(10000, 10000)
        Me.EG.Name = "EG"
        Me.EG.Rows.DefaultSize = 17
        Me.EG.Size = New System.Drawing.Size(55, 43)
        Me.EG.TabIndex = 55
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(759, 1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(110, 20)
        Me.PictureBox1.TabIndex = 56
        Me.PictureBox1.TabStop = False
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
        Me.ClientSize = New System.Drawing.Size(869, 456)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.EG)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.sst)
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "Form1"
        CType(Me.Gewerbesteuer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Gewmeßbetrag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Progeinkommen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sst.ResumeLayout(False)
        Me.sst.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.SonstigeEinkünfte, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.selbstArbeitLuF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Gewko, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.zve, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Rate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.zins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
