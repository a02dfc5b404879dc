Partial Class Lebensdauer
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Lebensdauer))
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
        Me.Berechnen = New System.Windows.Forms.ToolStripButton
        Me.p = New System.Windows.Forms.ToolStripSplitButton
        Me.KurzergebnisToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.BerechnungstableauErlebensfallversicherungToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripExcel = New System.Windows.Forms.ToolStripSplitButton
        Me.KurzergebnisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BerechnungstableauERlebensfallversicherungToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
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
        Me.KurzergebnisToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.BerechnungstableauToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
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
        Me.check8 = New System.Windows.Forms.CheckBox
        Me.check4 = New System.Windows.Forms.CheckBox
        Me.Mindestdatum = New C1.Win.C1Input.C1DateEdit
        Me.check2 = New System.Windows.Forms.CheckBox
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
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.combo2 = New System.Windows.Forms.ComboBox
        Me.Combo10 = New System.Windows.Forms.ComboBox
        Me.check3 = New System.Windows.Forms.CheckBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Zins = New C1.Win.C1Input.C1TextBox
        Me.combo5 = New System.Windows.Forms.ComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Stichtag = New C1.Win.C1Input.C1DateEdit
        Me.Label18 = New System.Windows.Forms.Label
        Me.check1 = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.combo6b = New System.Windows.Forms.ComboBox
        Me.Anpassung2 = New C1.Win.C1Input.C1TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.combo6 = New System.Windows.Forms.ComboBox
        Me.Anpassung = New C1.Win.C1Input.C1TextBox
        Me.combo3 = New System.Windows.Forms.ComboBox
        Me.Namen2 = New C1.Win.C1Input.C1TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Gebdatum2 = New C1.Win.C1Input.C1DateEdit
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Höchstdatum = New C1.Win.C1Input.C1DateEdit
        Me.Label1 = New System.Windows.Forms.Label
        Me.Namen = New C1.Win.C1Input.C1TextBox
        Me.Gebdatum1 = New C1.Win.C1Input.C1DateEdit
        Me.Label11 = New System.Windows.Forms.Label
        Me.combo1 = New System.Windows.Forms.ComboBox
        Me.Ergbox1 = New System.Windows.Forms.GroupBox
        Me.MatrixB = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Ergbox2 = New System.Windows.Forms.GroupBox
        Me.JA = New C1.Win.C1Input.C1TextBox
        Me.Mon = New C1.Win.C1Input.C1TextBox
        Me.Proz2 = New C1.Win.C1Input.C1TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Proz1 = New C1.Win.C1Input.C1TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Todesdatum = New C1.Win.C1Input.C1DateEdit
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.fgG = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.MinJahre = New C1.Win.C1Input.C1TextBox
        Me.Datum1 = New C1.Win.C1Input.C1DateEdit
        Me.Betrag = New C1.Win.C1Input.C1TextBox
        Me.Betrag3 = New C1.Win.C1Input.C1TextBox
        Me.Auszdatum = New C1.Win.C1Input.C1DateEdit
        Me.Notiz = New System.Windows.Forms.RichTextBox
        Me.PBox = New System.Windows.Forms.PictureBox
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.sst.SuspendLayout()
        CType(Me.EG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabC.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.Mindestdatum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.Minsparrate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Maxsparrate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DynAnz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Delta2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Delta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Anzahl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.Zins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Stichtag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.Anpassung2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Anpassung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Namen2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Gebdatum2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.Höchstdatum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Namen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Gebdatum1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Ergbox1.SuspendLayout()
        CType(Me.MatrixB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Ergbox2.SuspendLayout()
        CType(Me.JA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Mon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Proz2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Proz1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Todesdatum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MinJahre, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Datum1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Betrag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Betrag3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Auszdatum, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.ToolStrip1.Size = New System.Drawing.Size(796, 27)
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
        Me.p.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KurzergebnisToolStripMenuItem1, Me.BerechnungstableauErlebensfallversicherungToolStripMenuItem2})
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
        'BerechnungstableauErlebensfallversicherungToolStripMenuItem2
        '
        Me.BerechnungstableauErlebensfallversicherungToolStripMenuItem2.Name = "BerechnungstableauErlebensfallversicherungToolStripMenuItem2"
        Me.BerechnungstableauErlebensfallversicherungToolStripMenuItem2.Size = New System.Drawing.Size(183, 22)
        Me.BerechnungstableauErlebensfallversicherungToolStripMenuItem2.Text = "Berechnungstableau"
        '
        'ToolStripExcel
        '
        Me.ToolStripExcel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripExcel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KurzergebnisToolStripMenuItem, Me.BerechnungstableauERlebensfallversicherungToolStripMenuItem1})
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
        'BerechnungstableauERlebensfallversicherungToolStripMenuItem1
        '
        Me.BerechnungstableauERlebensfallversicherungToolStripMenuItem1.Name = "BerechnungstableauERlebensfallversicherungToolStripMenuItem1"
        Me.BerechnungstableauERlebensfallversicherungToolStripMenuItem1.Size = New System.Drawing.Size(183, 22)
        Me.BerechnungstableauERlebensfallversicherungToolStripMenuItem1.Text = "Berechnungstableau"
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
        Me.MenuStrip1.Size = New System.Drawing.Size(796, 24)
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
        Me.DruckenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KurzergebnisToolStripMenuItem3, Me.BerechnungstableauToolStripMenuItem})
        Me.DruckenToolStripMenuItem.Name = "DruckenToolStripMenuItem"
        Me.DruckenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.DruckenToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.DruckenToolStripMenuItem.Text = "Drucken"
        '
        'KurzergebnisToolStripMenuItem3
        '
        Me.KurzergebnisToolStripMenuItem3.Name = "KurzergebnisToolStripMenuItem3"
        Me.KurzergebnisToolStripMenuItem3.Size = New System.Drawing.Size(183, 22)
        Me.KurzergebnisToolStripMenuItem3.Text = "Kurzergebnis"
        '
        'BerechnungstableauToolStripMenuItem
        '
        Me.BerechnungstableauToolStripMenuItem.Name = "BerechnungstableauToolStripMenuItem"
        Me.BerechnungstableauToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.BerechnungstableauToolStripMenuItem.Text = "Berechnungstableau"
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
        Me.sst.Size = New System.Drawing.Size(796, 22)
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
        Me.TabC.Size = New System.Drawing.Size(778, 227)
        Me.TabC.TabIndex = 99
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.check8)
        Me.TabPage1.Controls.Add(Me.check4)
        Me.TabPage1.Controls.Add(Me.Mindestdatum)
        Me.TabPage1.Controls.Add(Me.check2)
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        Me.TabPage1.Controls.Add(Me.GroupBox8)
        Me.TabPage1.Controls.Add(Me.GroupBox6)
        Me.TabPage1.Controls.Add(Me.check1)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(770, 201)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Grunddaten"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'check8
        '
        Me.check8.AutoSize = True
        Me.check8.Location = New System.Drawing.Point(10000, 10000)
        Me.check8.Name = "check8"
        Me.check8.Size = New System.Drawing.Size(55, 17)
        Me.check8.TabIndex = 44
        Me.check8.Text = "Ultimo"
        Me.check8.UseVisualStyleBackColor = True
        '
        'check4
        '
        Me.check4.AutoSize = True
        Me.check4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.check4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.check4.Location = New System.Drawing.Point(10000, 10000)
        Me.check4.Name = "check4"
        Me.check4.Size = New System.Drawing.Size(200, 17)
        Me.check4.TabIndex = 45
        Me.check4.Text = "Dynamisierung der Rentenzahlungen"
        Me.check4.UseVisualStyleBackColor = True
        '
        'Mindestdatum
        '
        Me.Mindestdatum.Calendar.AccessibleName = ""
        Me.Mindestdatum.DisplayFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.Mindestdatum.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Mindestdatum.EditFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.Mindestdatum.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Mindestdatum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mindestdatum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Mindestdatum.Location = New System.Drawing.Point(10000, 10000)
        Me.Mindestdatum.Name = "Mindestdatum"
        Me.Mindestdatum.Size = New System.Drawing.Size(102, 21)
        Me.Mindestdatum.TabIndex = 43
        Me.Mindestdatum.Tag = Nothing
        '
        'check2
        '
        Me.check2.AutoSize = True
        Me.check2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.check2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.check2.Location = New System.Drawing.Point(10000, 10000)
        Me.check2.Name = "check2"
        Me.check2.Size = New System.Drawing.Size(143, 17)
        Me.check2.TabIndex = 42
        Me.check2.Text = "Mindeslaufzeit der Rente"
        Me.check2.UseVisualStyleBackColor = True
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
        Me.GroupBox5.Location = New System.Drawing.Point(10000, 10000)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(307, 165)
        Me.GroupBox5.TabIndex = 41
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
        Me.Minsparrate.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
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
        Me.Maxsparrate.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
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
        Me.DynAnz.DisplayFormat.FormatType = CType(10, C1.Win.C1Input.FormatTypeEnum)
        Me.DynAnz.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.DynAnz.EditFormat.FormatType = CType(10, C1.Win.C1Input.FormatTypeEnum)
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
        Me.W1.Location = New System.Drawing.Point(223, 70)
        Me.W1.Name = "W1"
        Me.W1.Size = New System.Drawing.Size(13, 13)
        Me.W1.TabIndex = 49
        Me.W1.Text = "€"
        '
        'Delta2
        '
        Me.Delta2.DataType = GetType(Double)
        Me.Delta2.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.Delta2.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Delta2.EmptyAsNull = True
        Me.Delta2.ErrorInfo.ShowErrorMessage = False
        Me.Delta2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Delta2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Delta2.Location = New System.Drawing.Point(175, 67)
        Me.Delta2.MaxLength = 8
        Me.Delta2.Name = "Delta2"
        Me.Delta2.Size = New System.Drawing.Size(42, 21)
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
        Me.Anzahl.DisplayFormat.FormatType = CType(10, C1.Win.C1Input.FormatTypeEnum)
        Me.Anzahl.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Anzahl.EditFormat.FormatType = CType(10, C1.Win.C1Input.FormatTypeEnum)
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
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.combo2)
        Me.GroupBox8.Controls.Add(Me.Combo10)
        Me.GroupBox8.Controls.Add(Me.check3)
        Me.GroupBox8.Location = New System.Drawing.Point(10000, 10000)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(452, 62)
        Me.GroupBox8.TabIndex = 5
        Me.GroupBox8.TabStop = False
        '
        'combo2
        '
        Me.combo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.combo2.FormattingEnabled = True
        Me.combo2.Items.AddRange(New Object() {"zum Monatsende nach Tod", "zum Quartalsende nach Tod", "zum Halbjahresende nach Tod", "zum Jahresende nach Tod"})
        Me.combo2.Location = New System.Drawing.Point(10000, 10000)
        Me.combo2.Name = "combo2"
        Me.combo2.Size = New System.Drawing.Size(180, 21)
        Me.combo2.TabIndex = 9
        Me.combo2.TabStop = False
        '
        'Combo10
        '
        Me.Combo10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo10.FormattingEnabled = True
        Me.Combo10.Items.AddRange(New Object() {"€", "$", "£", "kr", "¥", "₤", "₱", "₪", "R", "руб", "Rp", "元"})
        Me.Combo10.Location = New System.Drawing.Point(10000, 10000)
        Me.Combo10.Name = "Combo10"
        Me.Combo10.Size = New System.Drawing.Size(49, 21)
        Me.Combo10.TabIndex = 10
        Me.Combo10.TabStop = False
        '
        'check3
        '
        Me.check3.AutoSize = True
        Me.check3.Checked = True
        Me.check3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.check3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.check3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.check3.Location = New System.Drawing.Point(10000, 10000)
        Me.check3.Name = "check3"
        Me.check3.Size = New System.Drawing.Size(117, 17)
        Me.check3.TabIndex = 10
        Me.check3.TabStop = False
        Me.check3.Text = "Versicherungsende"
        Me.check3.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Zins)
        Me.GroupBox6.Controls.Add(Me.combo5)
        Me.GroupBox6.Controls.Add(Me.Label22)
        Me.GroupBox6.Controls.Add(Me.Stichtag)
        Me.GroupBox6.Controls.Add(Me.Label18)
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox6.Location = New System.Drawing.Point(6, 112)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(439, 78)
        Me.GroupBox6.TabIndex = 13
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
        Me.Zins.TabIndex = 15
        Me.Zins.TabStop = False
        Me.Zins.Tag = Nothing
        Me.Zins.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'combo5
        '
        Me.combo5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo5.FormattingEnabled = True
        Me.combo5.Items.AddRange(New Object() {"1986/1988 BRD Allgemein", "2001/2003 BRD Allgemein (bis Alter 100)", "2002/2004 BRD Allgemein", "2005/2007 BRD Allgemein (bis Alter 100)", "2006/2008 BRD Allgemein (bis Alter 100)", "2007/2009 BRD Allgemein (bis Alter 100)", "2008/2010 BRD Allgemein (bis Alter 100)", "2009/2011 BRD Allgemein (bis Alter 100)", "2010/2012 BRD Allgemein (bis Alter 100)", "2000/2002 Österreich (bis Alter 100)", "1998/2003 Schweiz", "2005 Schweiz (bis Alter 100)", "Dänemark 2006-2007 (bis Alter 99)", "USA gesamt 2003 (bis Alter 100)", "2004 BRD - Generationensterbetafel (bis 100)", "2009 BRD - Generationensterbetafel (bis 100)"})
        Me.combo5.Location = New System.Drawing.Point(198, 39)
        Me.combo5.Name = "combo5"
        Me.combo5.Size = New System.Drawing.Size(231, 21)
        Me.combo5.TabIndex = 16
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(5, 42)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(58, 13)
        Me.Label22.TabIndex = 50
        Me.Label22.Text = "Sterbetafel"
        '
        'Stichtag
        '
        Me.Stichtag.Calendar.AccessibleName = ""
        Me.Stichtag.DisplayFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.Stichtag.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Stichtag.EditFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.Stichtag.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Stichtag.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Stichtag.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Stichtag.Location = New System.Drawing.Point(198, 12)
        Me.Stichtag.Name = "Stichtag"
        Me.Stichtag.Size = New System.Drawing.Size(102, 21)
        Me.Stichtag.TabIndex = 14
        Me.Stichtag.Tag = Nothing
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
        'check1
        '
        Me.check1.AutoSize = True
        Me.check1.Location = New System.Drawing.Point(10000, 10000)
        Me.check1.Name = "check1"
        Me.check1.Size = New System.Drawing.Size(154, 17)
        Me.check1.TabIndex = 20
        Me.check1.Text = "Verbundrente mit 2. Person"
        Me.check1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.GroupBox7)
        Me.GroupBox3.Controls.Add(Me.combo3)
        Me.GroupBox3.Controls.Add(Me.Namen2)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Gebdatum2)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox3.Location = New System.Drawing.Point(10000, 10000)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(389, 81)
        Me.GroupBox3.TabIndex = 22
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Frau"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.combo6b)
        Me.GroupBox7.Controls.Add(Me.Anpassung2)
        Me.GroupBox7.Controls.Add(Me.Label12)
        Me.GroupBox7.Controls.Add(Me.Label7)
        Me.GroupBox7.Controls.Add(Me.combo6)
        Me.GroupBox7.Controls.Add(Me.Anpassung)
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox7.Location = New System.Drawing.Point(10000, 10000)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(376, 73)
        Me.GroupBox7.TabIndex = 48
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Rentenanpassung"
        '
        'combo6b
        '
        Me.combo6b.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo6b.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo6b.FormattingEnabled = True
        Me.combo6b.Items.AddRange(New Object() {"% der vollen Rente", "€ Fixrente (unveränderlich)", "€ Reduzierung der Rente", "€ Erhöhung der Rente"})
        Me.combo6b.Location = New System.Drawing.Point(205, 19)
        Me.combo6b.Name = "combo6b"
        Me.combo6b.Size = New System.Drawing.Size(165, 21)
        Me.combo6b.TabIndex = 11
        '
        'Anpassung2
        '
        Me.Anpassung2.DataType = GetType(Double)
        Me.Anpassung2.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.Anpassung2.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Anpassung2.EmptyAsNull = True
        Me.Anpassung2.ErrorInfo.ShowErrorMessage = False
        Me.Anpassung2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Anpassung2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Anpassung2.Location = New System.Drawing.Point(139, 19)
        Me.Anpassung2.MaxLength = 8
        Me.Anpassung2.Name = "Anpassung2"
        Me.Anpassung2.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.Anpassung2.Size = New System.Drawing.Size(60, 21)
        Me.Anpassung2.TabIndex = 10
        Me.Anpassung2.Tag = Nothing
        Me.Anpassung2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(4, 21)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(126, 13)
        Me.Label12.TabIndex = 79
        Me.Label12.Text = "bei Tod von Person Nr. 1"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(5, 49)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(126, 13)
        Me.Label7.TabIndex = 73
        Me.Label7.Text = "bei Tod von Person Nr. 2"
        '
        'combo6
        '
        Me.combo6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo6.FormattingEnabled = True
        Me.combo6.Items.AddRange(New Object() {"% der vollen Rente", "€ Fixrente (unveränderlich)", "€ Reduzierung der Rente", "€ Erhöhung der Rente"})
        Me.combo6.Location = New System.Drawing.Point(206, 46)
        Me.combo6.Name = "combo6"
        Me.combo6.Size = New System.Drawing.Size(165, 21)
        Me.combo6.TabIndex = 13
        '
        'Anpassung
        '
        Me.Anpassung.DataType = GetType(Double)
        Me.Anpassung.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.Anpassung.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Anpassung.EmptyAsNull = True
        Me.Anpassung.ErrorInfo.ShowErrorMessage = False
        Me.Anpassung.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Anpassung.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Anpassung.Location = New System.Drawing.Point(140, 46)
        Me.Anpassung.MaxLength = 8
        Me.Anpassung.Name = "Anpassung"
        Me.Anpassung.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.Anpassung.Size = New System.Drawing.Size(60, 21)
        Me.Anpassung.TabIndex = 12
        Me.Anpassung.Tag = Nothing
        Me.Anpassung.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'combo3
        '
        Me.combo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo3.FormattingEnabled = True
        Me.combo3.ItemHeight = 13
        Me.combo3.Items.AddRange(New Object() {"Männlich", "Weiblich"})
        Me.combo3.Location = New System.Drawing.Point(10000, 10000)
        Me.combo3.Name = "combo3"
        Me.combo3.Size = New System.Drawing.Size(76, 21)
        Me.combo3.TabIndex = 7
        '
        'Namen2
        '
        Me.Namen2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Namen2.Location = New System.Drawing.Point(145, 46)
        Me.Namen2.Name = "Namen2"
        Me.Namen2.Size = New System.Drawing.Size(180, 20)
        Me.Namen2.TabIndex = 9
        Me.Namen2.Tag = Nothing
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(10, 49)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 13)
        Me.Label3.TabIndex = 45
        Me.Label3.Text = "Name"
        '
        'Gebdatum2
        '
        Me.Gebdatum2.Calendar.AccessibleName = ""
        Me.Gebdatum2.DisplayFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.Gebdatum2.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Gebdatum2.EditFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.Gebdatum2.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Gebdatum2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Gebdatum2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Gebdatum2.Location = New System.Drawing.Point(145, 19)
        Me.Gebdatum2.Name = "Gebdatum2"
        Me.Gebdatum2.Size = New System.Drawing.Size(102, 21)
        Me.Gebdatum2.TabIndex = 8
        Me.Gebdatum2.Tag = Nothing
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(10, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 13)
        Me.Label4.TabIndex = 43
        Me.Label4.Text = "Geburtsdatum"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.Höchstdatum)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Namen)
        Me.GroupBox2.Controls.Add(Me.Gebdatum1)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.combo1)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(439, 100)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Person"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(6, 70)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(143, 13)
        Me.Label21.TabIndex = 75
        Me.Label21.Text = "gewünschtes Erlebensdatum"
        '
        'Höchstdatum
        '
        Me.Höchstdatum.Calendar.AccessibleName = ""
        Me.Höchstdatum.DisplayFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.Höchstdatum.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Höchstdatum.EditFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.Höchstdatum.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Höchstdatum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Höchstdatum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Höchstdatum.Location = New System.Drawing.Point(196, 67)
        Me.Höchstdatum.Name = "Höchstdatum"
        Me.Höchstdatum.Size = New System.Drawing.Size(102, 21)
        Me.Höchstdatum.TabIndex = 74
        Me.Höchstdatum.Tag = Nothing
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(6, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 13)
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "Geschlecht"
        '
        'Namen
        '
        Me.Namen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Namen.Location = New System.Drawing.Point(10000, 10000)
        Me.Namen.Name = "Namen"
        Me.Namen.Size = New System.Drawing.Size(180, 20)
        Me.Namen.TabIndex = 4
        Me.Namen.TabStop = False
        Me.Namen.Tag = Nothing
        '
        'Gebdatum1
        '
        Me.Gebdatum1.Calendar.AccessibleName = ""
        Me.Gebdatum1.DisplayFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.Gebdatum1.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Gebdatum1.EditFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.Gebdatum1.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Gebdatum1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Gebdatum1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Gebdatum1.Location = New System.Drawing.Point(196, 40)
        Me.Gebdatum1.Name = "Gebdatum1"
        Me.Gebdatum1.Size = New System.Drawing.Size(102, 21)
        Me.Gebdatum1.TabIndex = 3
        Me.Gebdatum1.Tag = Nothing
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(5, 44)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(75, 13)
        Me.Label11.TabIndex = 43
        Me.Label11.Text = "Geburtsdatum"
        '
        'combo1
        '
        Me.combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo1.FormattingEnabled = True
        Me.combo1.ItemHeight = 13
        Me.combo1.Items.AddRange(New Object() {"Männlich", "Weiblich"})
        Me.combo1.Location = New System.Drawing.Point(196, 13)
        Me.combo1.Name = "combo1"
        Me.combo1.Size = New System.Drawing.Size(76, 21)
        Me.combo1.TabIndex = 2
        '
        'Ergbox1
        '
        Me.Ergbox1.Controls.Add(Me.MatrixB)
        Me.Ergbox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ergbox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.Ergbox1.Location = New System.Drawing.Point(12, 402)
        Me.Ergbox1.Name = "Ergbox1"
        Me.Ergbox1.Size = New System.Drawing.Size(778, 274)
        Me.Ergbox1.TabIndex = 100
        Me.Ergbox1.TabStop = False
        Me.Ergbox1.Text = "Rechnerische Herleitung der Restlebenserwartung in Monaten"
        '
        'MatrixB
        '
        Me.MatrixB.AllowEditing = False
        Me.MatrixB.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.MatrixB.ColumnInfo = "20,1,0,0,0,90,Columns:"
        Me.MatrixB.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MatrixB.Location = New System.Drawing.Point(6, 19)
        Me.MatrixB.Name = "MatrixB"
        Me.MatrixB.Rows.DefaultSize = 18
        Me.MatrixB.Size = New System.Drawing.Size(691, 240)
        Me.MatrixB.StyleInfo = resources.GetString("MatrixB.StyleInfo")
        Me.MatrixB.TabIndex = 1
        '
        'Ergbox2
        '
        Me.Ergbox2.Controls.Add(Me.JA)
        Me.Ergbox2.Controls.Add(Me.Mon)
        Me.Ergbox2.Controls.Add(Me.Proz2)
        Me.Ergbox2.Controls.Add(Me.Label20)
        Me.Ergbox2.Controls.Add(Me.Label19)
        Me.Ergbox2.Controls.Add(Me.Proz1)
        Me.Ergbox2.Controls.Add(Me.Label10)
        Me.Ergbox2.Controls.Add(Me.Label9)
        Me.Ergbox2.Controls.Add(Me.Label6)
        Me.Ergbox2.Controls.Add(Me.Label5)
        Me.Ergbox2.Controls.Add(Me.Todesdatum)
        Me.Ergbox2.Controls.Add(Me.Label2)
        Me.Ergbox2.Controls.Add(Me.Label8)
        Me.Ergbox2.Controls.Add(Me.Label40)
        Me.Ergbox2.Controls.Add(Me.fgG)
        Me.Ergbox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ergbox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.Ergbox2.Location = New System.Drawing.Point(12, 287)
        Me.Ergbox2.Name = "Ergbox2"
        Me.Ergbox2.Size = New System.Drawing.Size(778, 109)
        Me.Ergbox2.TabIndex = 101
        Me.Ergbox2.TabStop = False
        Me.Ergbox2.Text = "Ergebnis"
        '
        'JA
        '
        Me.JA.DataType = GetType(Double)
        Me.JA.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.JA.EmptyAsNull = True
        Me.JA.ErrorInfo.ShowErrorMessage = False
        Me.JA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.JA.Location = New System.Drawing.Point(670, 73)
        Me.JA.MaxLength = 8
        Me.JA.Name = "JA"
        Me.JA.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.JA.ReadOnly = True
        Me.JA.Size = New System.Drawing.Size(57, 21)
        Me.JA.TabIndex = 99
        Me.JA.Tag = Nothing
        Me.JA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Mon
        '
        Me.Mon.DataType = GetType(Double)
        Me.Mon.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Mon.EmptyAsNull = True
        Me.Mon.ErrorInfo.ShowErrorMessage = False
        Me.Mon.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Mon.Location = New System.Drawing.Point(543, 73)
        Me.Mon.MaxLength = 8
        Me.Mon.Name = "Mon"
        Me.Mon.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.Mon.ReadOnly = True
        Me.Mon.Size = New System.Drawing.Size(57, 21)
        Me.Mon.TabIndex = 98
        Me.Mon.Tag = Nothing
        Me.Mon.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Proz2
        '
        Me.Proz2.DataType = GetType(Double)
        Me.Proz2.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Proz2.EmptyAsNull = True
        Me.Proz2.ErrorInfo.ShowErrorMessage = False
        Me.Proz2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Proz2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Proz2.Location = New System.Drawing.Point(416, 46)
        Me.Proz2.MaxLength = 8
        Me.Proz2.Name = "Proz2"
        Me.Proz2.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.Proz2.ReadOnly = True
        Me.Proz2.Size = New System.Drawing.Size(102, 21)
        Me.Proz2.TabIndex = 97
        Me.Proz2.Tag = Nothing
        Me.Proz2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(524, 49)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(15, 13)
        Me.Label20.TabIndex = 96
        Me.Label20.Text = "%"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(524, 22)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(15, 13)
        Me.Label19.TabIndex = 95
        Me.Label19.Text = "%"
        '
        'Proz1
        '
        Me.Proz1.DataType = GetType(Double)
        Me.Proz1.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Proz1.EmptyAsNull = True
        Me.Proz1.ErrorInfo.ShowErrorMessage = False
        Me.Proz1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Proz1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Proz1.Location = New System.Drawing.Point(416, 19)
        Me.Proz1.MaxLength = 8
        Me.Proz1.Name = "Proz1"
        Me.Proz1.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.Proz1.ReadOnly = True
        Me.Proz1.Size = New System.Drawing.Size(102, 21)
        Me.Proz1.TabIndex = 93
        Me.Proz1.Tag = Nothing
        Me.Proz1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(651, 76)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(13, 13)
        Me.Label10.TabIndex = 91
        Me.Label10.Text = "="
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(524, 76)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(13, 13)
        Me.Label9.TabIndex = 90
        Me.Label9.Text = "="
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(733, 76)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(33, 13)
        Me.Label6.TabIndex = 85
        Me.Label6.Text = "Jahre"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(602, 76)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 13)
        Me.Label5.TabIndex = 84
        Me.Label5.Text = "Monate"
        '
        'Todesdatum
        '
        Me.Todesdatum.Calendar.AccessibleName = ""
        Me.Todesdatum.DisplayFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.Todesdatum.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Todesdatum.EditFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.Todesdatum.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Todesdatum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Todesdatum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Todesdatum.Location = New System.Drawing.Point(416, 73)
        Me.Todesdatum.Name = "Todesdatum"
        Me.Todesdatum.ReadOnly = True
        Me.Todesdatum.Size = New System.Drawing.Size(102, 21)
        Me.Todesdatum.TabIndex = 81
        Me.Todesdatum.Tag = Nothing
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(247, 13)
        Me.Label2.TabIndex = 80
        Me.Label2.Text = "Restliche Lebenserwartung ab Bewertungsstichtag"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 49)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(398, 13)
        Me.Label8.TabIndex = 79
        Me.Label8.Text = "Wahrscheinlichkeit zwischen Bewertungsstichtag und Erlebensdatum zu überleben"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(8, 22)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(386, 13)
        Me.Label40.TabIndex = 76
        Me.Label40.Text = "Wahrscheinlichkeit zwischen Bewertungsstichtag und Erlebensdatum zu sterben"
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
        'MinJahre
        '
        Me.MinJahre.DataType = GetType(Short)
        Me.MinJahre.DisplayFormat.FormatType = CType(10, C1.Win.C1Input.FormatTypeEnum)
        Me.MinJahre.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.MinJahre.EditFormat.FormatType = CType(10, C1.Win.C1Input.FormatTypeEnum)
        Me.MinJahre.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.MinJahre.EmptyAsNull = True
        Me.MinJahre.ErrorInfo.ShowErrorMessage = False
        Me.MinJahre.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinJahre.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MinJahre.Location = New System.Drawing.Point(10000, 10000)
        Me.MinJahre.MaxLength = 3
        Me.MinJahre.Name = "MinJahre"
        Me.MinJahre.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.MinJahre.Size = New System.Drawing.Size(42, 21)
        Me.MinJahre.TabIndex = 18
        Me.MinJahre.Tag = Nothing
        Me.MinJahre.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Datum1
        '
        Me.Datum1.Calendar.AccessibleName = ""
        Me.Datum1.DisplayFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.Datum1.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Datum1.EditFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.Datum1.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Datum1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Datum1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Datum1.Location = New System.Drawing.Point(10000, 10000)
        Me.Datum1.Name = "Datum1"
        Me.Datum1.Size = New System.Drawing.Size(102, 21)
        Me.Datum1.TabIndex = 8
        Me.Datum1.TabStop = False
        Me.Datum1.Tag = Nothing
        '
        'Betrag
        '
        Me.Betrag.DataType = GetType(Double)
        Me.Betrag.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.Betrag.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Betrag.EmptyAsNull = True
        Me.Betrag.ErrorInfo.ShowErrorMessage = False
        Me.Betrag.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Betrag.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Betrag.Location = New System.Drawing.Point(10000, 10000)
        Me.Betrag.MaxLength = 8
        Me.Betrag.Name = "Betrag"
        Me.Betrag.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.Betrag.Size = New System.Drawing.Size(102, 21)
        Me.Betrag.TabIndex = 6
        Me.Betrag.TabStop = False
        Me.Betrag.Tag = Nothing
        Me.Betrag.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Betrag3
        '
        Me.Betrag3.DataType = GetType(Double)
        Me.Betrag3.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.Betrag3.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Betrag3.EmptyAsNull = True
        Me.Betrag3.ErrorInfo.ShowErrorMessage = False
        Me.Betrag3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Betrag3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Betrag3.Location = New System.Drawing.Point(10000, 10000)
        Me.Betrag3.MaxLength = 8
        Me.Betrag3.Name = "Betrag3"
        Me.Betrag3.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.Betrag3.Size = New System.Drawing.Size(102, 21)
        Me.Betrag3.TabIndex = 7
        Me.Betrag3.TabStop = False
        Me.Betrag3.Tag = Nothing
        Me.Betrag3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Auszdatum
        '
        Me.Auszdatum.Calendar.AccessibleName = ""
        Me.Auszdatum.DisplayFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.Auszdatum.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Auszdatum.EditFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.Auszdatum.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Auszdatum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Auszdatum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Auszdatum.Location = New System.Drawing.Point(10000, 10000)
        Me.Auszdatum.Name = "Auszdatum"
        Me.Auszdatum.Size = New System.Drawing.Size(102, 21)
        Me.Auszdatum.TabIndex = 11
        Me.Auszdatum.TabStop = False
        Me.Auszdatum.Tag = Nothing
        '
        'Notiz
        '
        Me.Notiz.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Notiz.Location = New System.Drawing.Point(480, 81)
        Me.Notiz.Name = "Notiz"
        Me.Notiz.Size = New System.Drawing.Size(300, 185)
        Me.Notiz.TabIndex = 102
        Me.Notiz.Text = ""
        '
        'PBox
        '
        Me.PBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PBox.BackColor = System.Drawing.Color.Transparent
        Me.PBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PBox.Image = CType(resources.GetObject("PBox.Image"), System.Drawing.Image)
        Me.PBox.InitialImage = Nothing
        Me.PBox.Location = New System.Drawing.Point(686, 1)
        Me.PBox.Name = "PBox"
        Me.PBox.Size = New System.Drawing.Size(110, 20)
        Me.PBox.TabIndex = 106
        Me.PBox.TabStop = False
        '
        'Lebensdauer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(796, 701)
        Me.Controls.Add(Me.PBox)
        Me.Controls.Add(Me.Notiz)
        Me.Controls.Add(Me.Ergbox2)
        Me.Controls.Add(Me.Ergbox1)
        Me.Controls.Add(Me.TabC)
        Me.Controls.Add(Me.EG)
        Me.Controls.Add(Me.sst)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Lebensdauer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lebenserwartung"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.sst.ResumeLayout(False)
        Me.sst.PerformLayout()
        CType(Me.EG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabC.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.Mindestdatum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.Minsparrate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Maxsparrate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DynAnz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Delta2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Delta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Anzahl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.Zins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Stichtag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.Anpassung2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Anpassung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Namen2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Gebdatum2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.Höchstdatum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Namen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Gebdatum1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Ergbox1.ResumeLayout(False)
        CType(Me.MatrixB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Ergbox2.ResumeLayout(False)
        Me.Ergbox2.PerformLayout()
        CType(Me.JA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Mon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Proz2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Proz1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Todesdatum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MinJahre, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Datum1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Betrag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Betrag3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Auszdatum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
