Partial Class BewGZeitrente
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BewGZeitrente))
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1PdfDocument1 = New C1.C1Pdf.C1PdfDocument
        Me.C1XLBook1 = New C1.C1Excel.C1XLBook
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButtonNeu = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButtonSpeichern = New System.Windows.Forms.ToolStripButton
        Me.Berechnen = New System.Windows.Forms.ToolStripSplitButton
        Me.BarwertZumBewertungsstichtagToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BarwerttabelleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.p = New System.Windows.Forms.ToolStripSplitButton
        Me.KurzergebnisToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.BerechnungstableauToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripExcel = New System.Windows.Forms.ToolStripSplitButton
        Me.KurzergebnisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BerechnungstableauToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PDF_Export = New System.Windows.Forms.ToolStripSplitButton
        Me.KurzergebnisToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.BerechnungstableauERlebensfallversicherungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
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
        Me.SterbetafelnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AnzeigenUndErstellenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.sst = New System.Windows.Forms.StatusStrip
        Me.TTs = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.EG = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.TabC = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Notiz = New System.Windows.Forms.RichTextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Zins = New C1.Win.C1Input.C1TextBox
        Me.Stichtag = New C1.Win.C1Input.C1DateEdit
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.check8 = New System.Windows.Forms.CheckBox
        Me.Combo10 = New System.Windows.Forms.ComboBox
        Me.Höchstdatum = New C1.Win.C1Input.C1DateEdit
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.W3 = New System.Windows.Forms.Label
        Me.W2 = New System.Windows.Forms.Label
        Me.Minsparrate = New C1.Win.C1Input.C1TextBox
        Me.Maxsparrate = New C1.Win.C1Input.C1TextBox
        Me.DynAnz = New C1.Win.C1Input.C1TextBox
        Me.check5 = New System.Windows.Forms.CheckBox
        Me.check6 = New System.Windows.Forms.CheckBox
        Me.check7 = New System.Windows.Forms.CheckBox
        Me.W1 = New System.Windows.Forms.Label
        Me.Delta2 = New C1.Win.C1Input.C1TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Delta = New C1.Win.C1Input.C1TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Anzahl = New C1.Win.C1Input.C1TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.check4 = New System.Windows.Forms.CheckBox
        Me.Betrag = New C1.Win.C1Input.C1TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.combo2 = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Datum1 = New C1.Win.C1Input.C1DateEdit
        Me.Label8 = New System.Windows.Forms.Label
        Me.Ergbox1 = New System.Windows.Forms.GroupBox
        Me.fgT = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.fgB = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Matrix = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Ergbox2 = New System.Windows.Forms.GroupBox
        Me.fgG = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.L_Barwert = New System.Windows.Forms.TextBox
        Me.W4 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.combo11 = New System.Windows.Forms.ComboBox
        Me.PBox = New System.Windows.Forms.PictureBox
        Me.KurzergebnisToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.BerechnungstableauToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.sst.SuspendLayout()
        CType(Me.EG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabC.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.Zins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Stichtag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Höchstdatum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.Minsparrate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Maxsparrate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DynAnz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Delta2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Delta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Anzahl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Betrag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Datum1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Ergbox1.SuspendLayout()
        CType(Me.fgT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Matrix, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Ergbox2.SuspendLayout()
        CType(Me.fgG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "ARW02DN.ico")
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = CType(resources.GetObject("ToolStrip1.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonNeu, Me.ToolStripButtonSpeichern, Me.Berechnen, Me.p, Me.ToolStripExcel, Me.PDF_Export})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(937, 27)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 96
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
        Me.Berechnen.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BarwertZumBewertungsstichtagToolStripMenuItem, Me.BarwerttabelleToolStripMenuItem})
        Me.Berechnen.Image = CType(resources.GetObject("Berechnen.Image"), System.Drawing.Image)
        Me.Berechnen.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Berechnen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Berechnen.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.Berechnen.Name = "Berechnen"
        Me.Berechnen.Size = New System.Drawing.Size(94, 24)
        Me.Berechnen.Text = "Berechnen"
        '
        'BarwertZumBewertungsstichtagToolStripMenuItem
        '
        Me.BarwertZumBewertungsstichtagToolStripMenuItem.Name = "BarwertZumBewertungsstichtagToolStripMenuItem"
        Me.BarwertZumBewertungsstichtagToolStripMenuItem.Size = New System.Drawing.Size(243, 22)
        Me.BarwertZumBewertungsstichtagToolStripMenuItem.Text = "Barwert zum Bewertungsstichtag"
        '
        'BarwerttabelleToolStripMenuItem
        '
        Me.BarwerttabelleToolStripMenuItem.Name = "BarwerttabelleToolStripMenuItem"
        Me.BarwerttabelleToolStripMenuItem.Size = New System.Drawing.Size(243, 22)
        Me.BarwerttabelleToolStripMenuItem.Text = "Barwerttabelle"
        '
        'p
        '
        Me.p.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.p.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.p.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KurzergebnisToolStripMenuItem1, Me.BerechnungstableauToolStripMenuItem1})
        Me.p.Image = CType(resources.GetObject("p.Image"), System.Drawing.Image)
        Me.p.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.p.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.p.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.p.Name = "p"
        Me.p.Size = New System.Drawing.Size(82, 24)
        Me.p.Text = "Drucken"
        '
        'KurzergebnisToolStripMenuItem1
        '
        Me.KurzergebnisToolStripMenuItem1.Name = "KurzergebnisToolStripMenuItem1"
        Me.KurzergebnisToolStripMenuItem1.Size = New System.Drawing.Size(183, 22)
        Me.KurzergebnisToolStripMenuItem1.Text = "Kurzergebnis"
        '
        'BerechnungstableauToolStripMenuItem1
        '
        Me.BerechnungstableauToolStripMenuItem1.Name = "BerechnungstableauToolStripMenuItem1"
        Me.BerechnungstableauToolStripMenuItem1.Size = New System.Drawing.Size(183, 22)
        Me.BerechnungstableauToolStripMenuItem1.Text = "Berechnungstableau"
        '
        'ToolStripExcel
        '
        Me.ToolStripExcel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripExcel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KurzergebnisToolStripMenuItem, Me.BerechnungstableauToolStripMenuItem})
        Me.ToolStripExcel.Image = CType(resources.GetObject("ToolStripExcel.Image"), System.Drawing.Image)
        Me.ToolStripExcel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripExcel.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripExcel.Name = "ToolStripExcel"
        Me.ToolStripExcel.Size = New System.Drawing.Size(100, 24)
        Me.ToolStripExcel.Text = "Excel-Export"
        '
        'KurzergebnisToolStripMenuItem
        '
        Me.KurzergebnisToolStripMenuItem.Name = "KurzergebnisToolStripMenuItem"
        Me.KurzergebnisToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.KurzergebnisToolStripMenuItem.Text = "Kurzergebnis"
        '
        'BerechnungstableauToolStripMenuItem
        '
        Me.BerechnungstableauToolStripMenuItem.Name = "BerechnungstableauToolStripMenuItem"
        Me.BerechnungstableauToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.BerechnungstableauToolStripMenuItem.Text = "Berechnungstableau"
        '
        'PDF_Export
        '
        Me.PDF_Export.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.PDF_Export.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KurzergebnisToolStripMenuItem2, Me.BerechnungstableauERlebensfallversicherungToolStripMenuItem})
        Me.PDF_Export.Image = CType(resources.GetObject("PDF_Export.Image"), System.Drawing.Image)
        Me.PDF_Export.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.PDF_Export.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PDF_Export.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.PDF_Export.Name = "PDF_Export"
        Me.PDF_Export.Size = New System.Drawing.Size(95, 24)
        Me.PDF_Export.Text = "Pdf-Export"
        '
        'KurzergebnisToolStripMenuItem2
        '
        Me.KurzergebnisToolStripMenuItem2.Name = "KurzergebnisToolStripMenuItem2"
        Me.KurzergebnisToolStripMenuItem2.Size = New System.Drawing.Size(183, 22)
        Me.KurzergebnisToolStripMenuItem2.Text = "Kurzergebnis"
        '
        'BerechnungstableauERlebensfallversicherungToolStripMenuItem
        '
        Me.BerechnungstableauERlebensfallversicherungToolStripMenuItem.Name = "BerechnungstableauERlebensfallversicherungToolStripMenuItem"
        Me.BerechnungstableauERlebensfallversicherungToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.BerechnungstableauERlebensfallversicherungToolStripMenuItem.Text = "Berechnungstableau"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.BearbeitenToolStripMenuItem, Me.ToolStripMenuItem2, Me.SterbetafelnToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(937, 24)
        Me.MenuStrip1.TabIndex = 95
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
        Me.DruckenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KurzergebnisToolStripMenuItem3, Me.BerechnungstableauToolStripMenuItem2})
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
        'SterbetafelnToolStripMenuItem
        '
        Me.SterbetafelnToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AnzeigenUndErstellenToolStripMenuItem})
        Me.SterbetafelnToolStripMenuItem.Name = "SterbetafelnToolStripMenuItem"
        Me.SterbetafelnToolStripMenuItem.Size = New System.Drawing.Size(79, 20)
        Me.SterbetafelnToolStripMenuItem.Text = "Sterbetafeln"
        '
        'AnzeigenUndErstellenToolStripMenuItem
        '
        Me.AnzeigenUndErstellenToolStripMenuItem.Name = "AnzeigenUndErstellenToolStripMenuItem"
        Me.AnzeigenUndErstellenToolStripMenuItem.Size = New System.Drawing.Size(301, 22)
        Me.AnzeigenUndErstellenToolStripMenuItem.Text = "Sterbetafeln anzeigen / anlegen / bearbeiten"
        '
        'sst
        '
        Me.sst.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TTs, Me.ToolStripStatusLabel1})
        Me.sst.Location = New System.Drawing.Point(0, 679)
        Me.sst.Name = "sst"
        Me.sst.Size = New System.Drawing.Size(937, 22)
        Me.sst.TabIndex = 97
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
        'EG
        '
        Me.EG.ColumnInfo = "10,1,0,0,0,85,Columns:"
        Me.EG.Location = New System.Drawing.Point(10000, 10000)
        Me.EG.Name = "EG"
        Me.EG.Rows.Count = 60
        Me.EG.Rows.DefaultSize = 17
        Me.EG.Size = New System.Drawing.Size(65, 48)
        Me.EG.TabIndex = 98
        '
        'TabC
        '
        Me.TabC.Controls.Add(Me.TabPage1)
        Me.TabC.Location = New System.Drawing.Point(12, 54)
        Me.TabC.Name = "TabC"
        Me.TabC.SelectedIndex = 0
        Me.TabC.Size = New System.Drawing.Size(654, 418)
        Me.TabC.TabIndex = 99
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(646, 392)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Grunddaten"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Notiz)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(338, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(291, 161)
        Me.GroupBox1.TabIndex = 41
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Notizen"
        '
        'Notiz
        '
        Me.Notiz.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Notiz.Location = New System.Drawing.Point(6, 19)
        Me.Notiz.Name = "Notiz"
        Me.Notiz.Size = New System.Drawing.Size(276, 125)
        Me.Notiz.TabIndex = 42
        Me.Notiz.Text = ""
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.GroupBox6)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.check8)
        Me.GroupBox4.Controls.Add(Me.Combo10)
        Me.GroupBox4.Controls.Add(Me.Höchstdatum)
        Me.GroupBox4.Controls.Add(Me.GroupBox5)
        Me.GroupBox4.Controls.Add(Me.check4)
        Me.GroupBox4.Controls.Add(Me.Betrag)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Controls.Add(Me.combo2)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.Datum1)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox4.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(326, 375)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Rentenbetrag"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Zins)
        Me.GroupBox6.Controls.Add(Me.Stichtag)
        Me.GroupBox6.Controls.Add(Me.Label18)
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox6.Location = New System.Drawing.Point(6, 321)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(307, 43)
        Me.GroupBox6.TabIndex = 39
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Bewertung"
        '
        'Zins
        '
        Me.Zins.DataType = GetType(Double)
        Me.Zins.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Zins.EmptyAsNull = True
        Me.Zins.ErrorInfo.ShowErrorMessage = False
        Me.Zins.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Zins.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Zins.Location = New System.Drawing.Point(10000, 10000)
        Me.Zins.MaxLength = 8
        Me.Zins.Name = "Zins"
        Me.Zins.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.Zins.Size = New System.Drawing.Size(42, 21)
        Me.Zins.TabIndex = 16
        Me.Zins.TabStop = False
        Me.Zins.Tag = Nothing
        Me.Zins.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Stichtag
        '
        Me.Stichtag.Calendar.AccessibleName = ""
        CType(Me.Stichtag, C1.Win.C1Input.C1TextBox).DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        CType(Me.Stichtag, C1.Win.C1Input.C1TextBox).DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        CType(Me.Stichtag, C1.Win.C1Input.C1TextBox).EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        CType(Me.Stichtag, C1.Win.C1Input.C1TextBox).EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Stichtag.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CType(Me.Stichtag, C1.Win.C1Input.C1TextBox).ForeColor = System.Drawing.SystemColors.ControlText
        Me.Stichtag.Location = New System.Drawing.Point(175, 12)
        Me.Stichtag.Name = "Stichtag"
        Me.Stichtag.Size = New System.Drawing.Size(102, 21)
        Me.Stichtag.TabIndex = 40
        CType(Me.Stichtag, C1.Win.C1Input.C1TextBox).Tag = Nothing
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(5, 15)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(102, 13)
        Me.Label18.TabIndex = 45
        Me.Label18.Text = "Bewertungsstichtag"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 103)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 13)
        Me.Label1.TabIndex = 64
        Me.Label1.Text = "Rentenzahlungen bis"
        '
        'check8
        '
        Me.check8.AutoSize = True
        Me.check8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.check8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.check8.Location = New System.Drawing.Point(269, 21)
        Me.check8.Name = "check8"
        Me.check8.Size = New System.Drawing.Size(55, 17)
        Me.check8.TabIndex = 20
        Me.check8.TabStop = False
        Me.check8.Text = "Ultimo"
        Me.check8.UseVisualStyleBackColor = True
        '
        'Combo10
        '
        Me.Combo10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo10.FormattingEnabled = True
        Me.Combo10.Items.AddRange(New Object() {"€", "$", "£", "kr", "¥", "₤", "₱", "₪", "R", "руб", "Rp", "元"})
        Me.Combo10.Location = New System.Drawing.Point(271, 73)
        Me.Combo10.Name = "Combo10"
        Me.Combo10.Size = New System.Drawing.Size(49, 21)
        Me.Combo10.TabIndex = 23
        '
        'Höchstdatum
        '
        Me.Höchstdatum.Calendar.AccessibleName = ""
        CType(Me.Höchstdatum, C1.Win.C1Input.C1TextBox).DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        CType(Me.Höchstdatum, C1.Win.C1Input.C1TextBox).DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        CType(Me.Höchstdatum, C1.Win.C1Input.C1TextBox).EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        CType(Me.Höchstdatum, C1.Win.C1Input.C1TextBox).EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Höchstdatum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CType(Me.Höchstdatum, C1.Win.C1Input.C1TextBox).ForeColor = System.Drawing.SystemColors.ControlText
        Me.Höchstdatum.Location = New System.Drawing.Point(161, 100)
        Me.Höchstdatum.Name = "Höchstdatum"
        Me.Höchstdatum.Size = New System.Drawing.Size(102, 21)
        Me.Höchstdatum.TabIndex = 24
        CType(Me.Höchstdatum, C1.Win.C1Input.C1TextBox).Tag = Nothing
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.W3)
        Me.GroupBox5.Controls.Add(Me.W2)
        Me.GroupBox5.Controls.Add(Me.Minsparrate)
        Me.GroupBox5.Controls.Add(Me.Maxsparrate)
        Me.GroupBox5.Controls.Add(Me.DynAnz)
        Me.GroupBox5.Controls.Add(Me.check5)
        Me.GroupBox5.Controls.Add(Me.check6)
        Me.GroupBox5.Controls.Add(Me.check7)
        Me.GroupBox5.Controls.Add(Me.W1)
        Me.GroupBox5.Controls.Add(Me.Delta2)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.Delta)
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.GroupBox5.Controls.Add(Me.Anzahl)
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 150)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(307, 165)
        Me.GroupBox5.TabIndex = 26
        Me.GroupBox5.TabStop = False
        '
        'W3
        '
        Me.W3.AutoSize = True
        Me.W3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.W3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.W3.Location = New System.Drawing.Point(273, 141)
        Me.W3.Name = "W3"
        Me.W3.Size = New System.Drawing.Size(13, 13)
        Me.W3.TabIndex = 54
        Me.W3.Text = "€"
        '
        'W2
        '
        Me.W2.AutoSize = True
        Me.W2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.W2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.W2.Location = New System.Drawing.Point(273, 118)
        Me.W2.Name = "W2"
        Me.W2.Size = New System.Drawing.Size(13, 13)
        Me.W2.TabIndex = 53
        Me.W2.Text = "€"
        '
        'Minsparrate
        '
        Me.Minsparrate.DataType = GetType(Double)
        Me.Minsparrate.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.Minsparrate.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Minsparrate.EmptyAsNull = True
        Me.Minsparrate.ErrorInfo.ShowErrorMessage = False
        Me.Minsparrate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Minsparrate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Minsparrate.Location = New System.Drawing.Point(175, 138)
        Me.Minsparrate.MaxLength = 8
        Me.Minsparrate.Name = "Minsparrate"
        Me.Minsparrate.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.Minsparrate.Size = New System.Drawing.Size(92, 21)
        Me.Minsparrate.TabIndex = 38
        Me.Minsparrate.Tag = Nothing
        Me.Minsparrate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Maxsparrate
        '
        Me.Maxsparrate.DataType = GetType(Double)
        Me.Maxsparrate.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.Maxsparrate.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Maxsparrate.EmptyAsNull = True
        Me.Maxsparrate.ErrorInfo.ShowErrorMessage = False
        Me.Maxsparrate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Maxsparrate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Maxsparrate.Location = New System.Drawing.Point(175, 115)
        Me.Maxsparrate.MaxLength = 8
        Me.Maxsparrate.Name = "Maxsparrate"
        Me.Maxsparrate.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.Maxsparrate.Size = New System.Drawing.Size(92, 21)
        Me.Maxsparrate.TabIndex = 36
        Me.Maxsparrate.Tag = Nothing
        Me.Maxsparrate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DynAnz
        '
        Me.DynAnz.DataType = GetType(Short)
        Me.DynAnz.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.SingleNumber
        Me.DynAnz.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.DynAnz.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.SingleNumber
        Me.DynAnz.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.DynAnz.EmptyAsNull = True
        Me.DynAnz.ErrorInfo.ShowErrorMessage = False
        Me.DynAnz.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DynAnz.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DynAnz.Location = New System.Drawing.Point(175, 90)
        Me.DynAnz.MaxLength = 2
        Me.DynAnz.Name = "DynAnz"
        Me.DynAnz.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.DynAnz.Size = New System.Drawing.Size(42, 21)
        Me.DynAnz.TabIndex = 34
        Me.DynAnz.Tag = Nothing
        Me.DynAnz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'check5
        '
        Me.check5.AutoSize = True
        Me.check5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.check5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.check5.Location = New System.Drawing.Point(9, 140)
        Me.check5.Name = "check5"
        Me.check5.Size = New System.Drawing.Size(114, 17)
        Me.check5.TabIndex = 37
        Me.check5.Text = "Minimale Rente >="
        Me.check5.UseVisualStyleBackColor = True
        '
        'check6
        '
        Me.check6.AutoSize = True
        Me.check6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.check6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.check6.Location = New System.Drawing.Point(9, 117)
        Me.check6.Name = "check6"
        Me.check6.Size = New System.Drawing.Size(117, 17)
        Me.check6.TabIndex = 35
        Me.check6.Text = "Maximale Rente <="
        Me.check6.UseVisualStyleBackColor = True
        '
        'check7
        '
        Me.check7.AutoSize = True
        Me.check7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.check7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.check7.Location = New System.Drawing.Point(9, 92)
        Me.check7.Name = "check7"
        Me.check7.Size = New System.Drawing.Size(164, 17)
        Me.check7.TabIndex = 33
        Me.check7.Text = "Anzahl Dynamisierungsstufen"
        Me.check7.UseVisualStyleBackColor = True
        '
        'W1
        '
        Me.W1.AutoSize = True
        Me.W1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.W1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.W1.Location = New System.Drawing.Point(273, 70)
        Me.W1.Name = "W1"
        Me.W1.Size = New System.Drawing.Size(13, 13)
        Me.W1.TabIndex = 49
        Me.W1.Text = "€"
        '
        'Delta2
        '
        Me.Delta2.DataType = GetType(Double)
        Me.Delta2.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.Delta2.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Delta2.EmptyAsNull = True
        Me.Delta2.ErrorInfo.ShowErrorMessage = False
        Me.Delta2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Delta2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Delta2.Location = New System.Drawing.Point(175, 67)
        Me.Delta2.MaxLength = 8
        Me.Delta2.Name = "Delta2"
        Me.Delta2.Size = New System.Drawing.Size(92, 21)
        Me.Delta2.TabIndex = 32
        Me.Delta2.Tag = Nothing
        Me.Delta2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(6, 70)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(77, 13)
        Me.Label13.TabIndex = 47
        Me.Label13.Text = "Dynamisierung"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(223, 43)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(18, 13)
        Me.Label14.TabIndex = 46
        Me.Label14.Text = "%"
        '
        'Delta
        '
        Me.Delta.DataType = GetType(Double)
        Me.Delta.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Delta.EmptyAsNull = True
        Me.Delta.ErrorInfo.ShowErrorMessage = False
        Me.Delta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Delta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Delta.Location = New System.Drawing.Point(175, 40)
        Me.Delta.MaxLength = 8
        Me.Delta.Name = "Delta"
        Me.Delta.Size = New System.Drawing.Size(42, 21)
        Me.Delta.TabIndex = 31
        Me.Delta.Tag = Nothing
        Me.Delta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(6, 43)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(77, 13)
        Me.Label15.TabIndex = 44
        Me.Label15.Text = "Dynamisierung"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(223, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(57, 13)
        Me.Label16.TabIndex = 43
        Me.Label16.Text = "Zahlungen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Anzahl
        '
        Me.Anzahl.DataType = GetType(Short)
        Me.Anzahl.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.SingleNumber
        Me.Anzahl.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Anzahl.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.SingleNumber
        Me.Anzahl.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Anzahl.EmptyAsNull = True
        Me.Anzahl.ErrorInfo.ShowErrorMessage = False
        Me.Anzahl.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Anzahl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Anzahl.Location = New System.Drawing.Point(175, 13)
        Me.Anzahl.MaxLength = 3
        Me.Anzahl.Name = "Anzahl"
        Me.Anzahl.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.Anzahl.Size = New System.Drawing.Size(42, 21)
        Me.Anzahl.TabIndex = 30
        Me.Anzahl.Tag = Nothing
        Me.Anzahl.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(6, 16)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(138, 13)
        Me.Label17.TabIndex = 41
        Me.Label17.Text = "Dynamisierung jeweils nach"
        '
        'check4
        '
        Me.check4.AutoSize = True
        Me.check4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.check4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.check4.Location = New System.Drawing.Point(11, 127)
        Me.check4.Name = "check4"
        Me.check4.Size = New System.Drawing.Size(200, 17)
        Me.check4.TabIndex = 25
        Me.check4.Text = "Dynamisierung der Rentenzahlungen"
        Me.check4.UseVisualStyleBackColor = True
        '
        'Betrag
        '
        Me.Betrag.DataType = GetType(Double)
        Me.Betrag.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.Betrag.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Betrag.EmptyAsNull = True
        Me.Betrag.ErrorInfo.ShowErrorMessage = False
        Me.Betrag.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Betrag.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Betrag.Location = New System.Drawing.Point(161, 73)
        Me.Betrag.MaxLength = 8
        Me.Betrag.Name = "Betrag"
        Me.Betrag.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.Betrag.Size = New System.Drawing.Size(102, 21)
        Me.Betrag.TabIndex = 22
        Me.Betrag.Tag = Nothing
        Me.Betrag.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 76)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 13)
        Me.Label10.TabIndex = 63
        Me.Label10.Text = "Rentenbetrag"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(220, 49)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(43, 13)
        Me.Label21.TabIndex = 61
        Me.Label21.Text = "Monate"
        '
        'combo2
        '
        Me.combo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.combo2.FormattingEnabled = True
        Me.combo2.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12"})
        Me.combo2.Location = New System.Drawing.Point(161, 46)
        Me.combo2.Name = "combo2"
        Me.combo2.Size = New System.Drawing.Size(53, 21)
        Me.combo2.TabIndex = 21
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 49)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(134, 13)
        Me.Label9.TabIndex = 60
        Me.Label9.Text = "Abstand Rentenzahlungen"
        '
        'Datum1
        '
        Me.Datum1.Calendar.AccessibleName = ""
        CType(Me.Datum1, C1.Win.C1Input.C1TextBox).DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        CType(Me.Datum1, C1.Win.C1Input.C1TextBox).DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        CType(Me.Datum1, C1.Win.C1Input.C1TextBox).EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        CType(Me.Datum1, C1.Win.C1Input.C1TextBox).EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Datum1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CType(Me.Datum1, C1.Win.C1Input.C1TextBox).ForeColor = System.Drawing.SystemColors.ControlText
        Me.Datum1.Location = New System.Drawing.Point(161, 19)
        Me.Datum1.Name = "Datum1"
        Me.Datum1.Size = New System.Drawing.Size(102, 21)
        Me.Datum1.TabIndex = 19
        CType(Me.Datum1, C1.Win.C1Input.C1TextBox).Tag = Nothing
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(127, 13)
        Me.Label8.TabIndex = 45
        Me.Label8.Text = "1. Rentenzahlungsdatum"
        '
        'Ergbox1
        '
        Me.Ergbox1.Controls.Add(Me.fgT)
        Me.Ergbox1.Controls.Add(Me.fgB)
        Me.Ergbox1.Controls.Add(Me.Matrix)
        Me.Ergbox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ergbox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.Ergbox1.Location = New System.Drawing.Point(16, 478)
        Me.Ergbox1.Name = "Ergbox1"
        Me.Ergbox1.Size = New System.Drawing.Size(909, 198)
        Me.Ergbox1.TabIndex = 100
        Me.Ergbox1.TabStop = False
        Me.Ergbox1.Text = "Rechnerische Herleitung"
        '
        'fgT
        '
        Me.fgT.AllowEditing = False
        Me.fgT.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgT.ColumnInfo = "20,1,0,0,0,90,Columns:10{Style:""TextAlign:GeneralCenter;"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.fgT.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgT.Location = New System.Drawing.Point(6, 12)
        Me.fgT.Name = "fgT"
        Me.fgT.Rows.DefaultSize = 18
        Me.fgT.Size = New System.Drawing.Size(978, 170)
        Me.fgT.StyleInfo = resources.GetString("fgT.StyleInfo")
        Me.fgT.TabIndex = 2
        '
        'fgB
        '
        Me.fgB.AllowEditing = False
        Me.fgB.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgB.ColumnInfo = "20,1,0,0,0,90,Columns:10{Style:""TextAlign:GeneralCenter;"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.fgB.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgB.Location = New System.Drawing.Point(6, 47)
        Me.fgB.Name = "fgB"
        Me.fgB.Rows.DefaultSize = 18
        Me.fgB.Size = New System.Drawing.Size(978, 170)
        Me.fgB.StyleInfo = resources.GetString("fgB.StyleInfo")
        Me.fgB.TabIndex = 1
        '
        'Matrix
        '
        Me.Matrix.AllowEditing = False
        Me.Matrix.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.Matrix.ColumnInfo = "20,1,0,0,0,90,Columns:10{Style:""TextAlign:GeneralCenter;"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.Matrix.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Matrix.Location = New System.Drawing.Point(6, 19)
        Me.Matrix.Name = "Matrix"
        Me.Matrix.Rows.DefaultSize = 18
        Me.Matrix.Size = New System.Drawing.Size(978, 147)
        Me.Matrix.StyleInfo = resources.GetString("Matrix.StyleInfo")
        Me.Matrix.TabIndex = 0
        '
        'Ergbox2
        '
        Me.Ergbox2.Controls.Add(Me.fgG)
        Me.Ergbox2.Controls.Add(Me.L_Barwert)
        Me.Ergbox2.Controls.Add(Me.W4)
        Me.Ergbox2.Controls.Add(Me.Label25)
        Me.Ergbox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ergbox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.Ergbox2.Location = New System.Drawing.Point(672, 76)
        Me.Ergbox2.Name = "Ergbox2"
        Me.Ergbox2.Size = New System.Drawing.Size(253, 396)
        Me.Ergbox2.TabIndex = 101
        Me.Ergbox2.TabStop = False
        Me.Ergbox2.Text = "Ergebnis"
        '
        'fgG
        '
        Me.fgG.ColumnInfo = "10,1,0,0,0,85,Columns:1{Style:""DataType:System.String;TextAlign:LeftCenter;"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "2{Style:""DataType:System.String;TextAlign:LeftCenter;"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.fgG.Location = New System.Drawing.Point(10000, 10000)
        Me.fgG.Name = "fgG"
        Me.fgG.Rows.DefaultSize = 17
        Me.fgG.Size = New System.Drawing.Size(75, 106)
        Me.fgG.StyleInfo = resources.GetString("fgG.StyleInfo")
        Me.fgG.TabIndex = 75
        '
        'L_Barwert
        '
        Me.L_Barwert.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.L_Barwert.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Barwert.Location = New System.Drawing.Point(116, 19)
        Me.L_Barwert.Name = "L_Barwert"
        Me.L_Barwert.ReadOnly = True
        Me.L_Barwert.Size = New System.Drawing.Size(100, 20)
        Me.L_Barwert.TabIndex = 74
        Me.L_Barwert.Text = "L_Barwert"
        Me.L_Barwert.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'W4
        '
        Me.W4.AutoSize = True
        Me.W4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.W4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.W4.Location = New System.Drawing.Point(222, 22)
        Me.W4.Name = "W4"
        Me.W4.Size = New System.Drawing.Size(13, 13)
        Me.W4.TabIndex = 73
        Me.W4.Text = "€"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(6, 22)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(77, 13)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "Rentenbarwert"
        '
        'combo11
        '
        Me.combo11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo11.FormattingEnabled = True
        Me.combo11.Items.AddRange(New Object() {"Barwert berechnen", "Rentenbetrag berechnen"})
        Me.combo11.Location = New System.Drawing.Point(258, 3)
        Me.combo11.Name = "combo11"
        Me.combo11.Size = New System.Drawing.Size(197, 21)
        Me.combo11.TabIndex = 104
        '
        'PBox
        '
        Me.PBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PBox.BackColor = System.Drawing.Color.Transparent
        Me.PBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PBox.Image = CType(resources.GetObject("PBox.Image"), System.Drawing.Image)
        Me.PBox.InitialImage = Nothing
        Me.PBox.Location = New System.Drawing.Point(827, 3)
        Me.PBox.Name = "PBox"
        Me.PBox.Size = New System.Drawing.Size(110, 20)
        Me.PBox.TabIndex = 106
        Me.PBox.TabStop = False
        '
        'KurzergebnisToolStripMenuItem3
        '
        Me.KurzergebnisToolStripMenuItem3.Name = "KurzergebnisToolStripMenuItem3"
        Me.KurzergebnisToolStripMenuItem3.Size = New System.Drawing.Size(183, 22)
        Me.KurzergebnisToolStripMenuItem3.Text = "Kurzergebnis"
        '
        'BerechnungstableauToolStripMenuItem2
        '
        Me.BerechnungstableauToolStripMenuItem2.Name = "BerechnungstableauToolStripMenuItem2"
        Me.BerechnungstableauToolStripMenuItem2.Size = New System.Drawing.Size(183, 22)
        Me.BerechnungstableauToolStripMenuItem2.Text = "Berechnungstableau"
        '
        'BewGZeitrente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(937, 701)
        Me.Controls.Add(Me.PBox)
        Me.Controls.Add(Me.combo11)
        Me.Controls.Add(Me.Ergbox2)
        Me.Controls.Add(Me.Ergbox1)
        Me.Controls.Add(Me.TabC)
        Me.Controls.Add(Me.EG)
        Me.Controls.Add(Me.sst)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "BewGZeitrente"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.sst.ResumeLayout(False)
        Me.sst.PerformLayout()
        CType(Me.EG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabC.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.Zins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Stichtag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Höchstdatum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.Minsparrate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Maxsparrate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DynAnz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Delta2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Delta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Anzahl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Betrag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Datum1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Ergbox1.ResumeLayout(False)
        CType(Me.fgT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Matrix, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Ergbox2.ResumeLayout(False)
        Me.Ergbox2.PerformLayout()
        CType(Me.fgG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
