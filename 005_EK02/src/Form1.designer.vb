<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButtonNeu = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButtonSpeichern = New System.Windows.Forms.ToolStripButton
        Me.Berechnen = New System.Windows.Forms.ToolStripButton
        Me.p = New System.Windows.Forms.ToolStripSplitButton
        Me.BilanzansätzeGesamtübersichtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HerleitungBilanzansatzToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripExcel = New System.Windows.Forms.ToolStripSplitButton
        Me.BilanzansätzeGesamtübersichtToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.HerleitungBilanzansatzToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.Export = New System.Windows.Forms.ToolStripSplitButton
        Me.BilanzansätzeGesamtübersichtToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.HerleitungBilanzansatzToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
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
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.fgE = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Label1 = New System.Windows.Forms.Label
        Me.Combo3 = New System.Windows.Forms.ComboBox
        Me.KöGu = New C1.Win.C1Input.C1TextBox
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.sst = New System.Windows.Forms.StatusStrip
        Me.TTs = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.EK02 = New C1.Win.C1Input.C1TextBox
        Me.r2 = New System.Windows.Forms.RadioButton
        Me.r1 = New System.Windows.Forms.RadioButton
        Me.Combo1 = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Check1 = New System.Windows.Forms.CheckBox
        Me.combo2 = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.zins = New C1.Win.C1Input.C1TextBox
        Me.Bilstichtag = New System.Windows.Forms.MaskedTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.EG = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.fg2 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.fg3 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.C1PdfDocument1 = New C1.C1Pdf.C1PdfDocument
        Me.C1XLBook1 = New C1.C1Excel.C1XLBook
        Me.DruckenHerleitungBilanzansatzToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KöGu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sst.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.EK02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.zins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fg2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fg3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 32000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = CType(resources.GetObject("ToolStrip1.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonNeu, Me.ToolStripButtonSpeichern, Me.Berechnen, Me.p, Me.ToolStripExcel, Me.Export})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(988, 27)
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
        Me.p.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BilanzansätzeGesamtübersichtToolStripMenuItem, Me.HerleitungBilanzansatzToolStripMenuItem})
        Me.p.Image = CType(resources.GetObject("p.Image"), System.Drawing.Image)
        Me.p.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.p.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.p.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.p.Name = "p"
        Me.p.Size = New System.Drawing.Size(82, 24)
        Me.p.Text = "Drucken"
        '
        'BilanzansätzeGesamtübersichtToolStripMenuItem
        '
        Me.BilanzansätzeGesamtübersichtToolStripMenuItem.Name = "BilanzansätzeGesamtübersichtToolStripMenuItem"
        Me.BilanzansätzeGesamtübersichtToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.BilanzansätzeGesamtübersichtToolStripMenuItem.Text = "Bilanzansätze Gesamtübersicht"
        '
        'HerleitungBilanzansatzToolStripMenuItem
        '
        Me.HerleitungBilanzansatzToolStripMenuItem.Name = "HerleitungBilanzansatzToolStripMenuItem"
        Me.HerleitungBilanzansatzToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.HerleitungBilanzansatzToolStripMenuItem.Text = "Herleitung Bilanzansatz"
        '
        'ToolStripExcel
        '
        Me.ToolStripExcel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripExcel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BilanzansätzeGesamtübersichtToolStripMenuItem1, Me.HerleitungBilanzansatzToolStripMenuItem1})
        Me.ToolStripExcel.Image = CType(resources.GetObject("ToolStripExcel.Image"), System.Drawing.Image)
        Me.ToolStripExcel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripExcel.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripExcel.Name = "ToolStripExcel"
        Me.ToolStripExcel.Size = New System.Drawing.Size(100, 24)
        Me.ToolStripExcel.Text = "Excel-Export"
        '
        'BilanzansätzeGesamtübersichtToolStripMenuItem1
        '
        Me.BilanzansätzeGesamtübersichtToolStripMenuItem1.Name = "BilanzansätzeGesamtübersichtToolStripMenuItem1"
        Me.BilanzansätzeGesamtübersichtToolStripMenuItem1.Size = New System.Drawing.Size(233, 22)
        Me.BilanzansätzeGesamtübersichtToolStripMenuItem1.Text = "Bilanzansätze Gesamtübersicht"
        '
        'HerleitungBilanzansatzToolStripMenuItem1
        '
        Me.HerleitungBilanzansatzToolStripMenuItem1.Name = "HerleitungBilanzansatzToolStripMenuItem1"
        Me.HerleitungBilanzansatzToolStripMenuItem1.Size = New System.Drawing.Size(233, 22)
        Me.HerleitungBilanzansatzToolStripMenuItem1.Text = "Herleitung Bilanzansatz"
        '
        'Export
        '
        Me.Export.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Export.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BilanzansätzeGesamtübersichtToolStripMenuItem2, Me.HerleitungBilanzansatzToolStripMenuItem2})
        Me.Export.Image = CType(resources.GetObject("Export.Image"), System.Drawing.Image)
        Me.Export.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Export.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Export.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.Export.Name = "Export"
        Me.Export.Size = New System.Drawing.Size(95, 24)
        Me.Export.Text = "Pdf-Export"
        '
        'BilanzansätzeGesamtübersichtToolStripMenuItem2
        '
        Me.BilanzansätzeGesamtübersichtToolStripMenuItem2.Name = "BilanzansätzeGesamtübersichtToolStripMenuItem2"
        Me.BilanzansätzeGesamtübersichtToolStripMenuItem2.Size = New System.Drawing.Size(233, 22)
        Me.BilanzansätzeGesamtübersichtToolStripMenuItem2.Text = "Bilanzansätze Gesamtübersicht"
        '
        'HerleitungBilanzansatzToolStripMenuItem2
        '
        Me.HerleitungBilanzansatzToolStripMenuItem2.Name = "HerleitungBilanzansatzToolStripMenuItem2"
        Me.HerleitungBilanzansatzToolStripMenuItem2.Size = New System.Drawing.Size(233, 22)
        Me.HerleitungBilanzansatzToolStripMenuItem2.Text = "Herleitung Bilanzansatz"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.BearbeitenToolStripMenuItem, Me.ToolStripMenuItem2})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(988, 24)
        Me.MenuStrip1.TabIndex = 26
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NeuToolStripMenuItem, Me.ÖffnenToolStripMenuItem, Me.ToolStripSeparator1, Me.SpeichernUnterToolStripMenuItem, Me.SpeichernUnterToolStripMenuItem1, Me.ToolStripSeparator2, Me.DruckenToolStripMenuItem, Me.DruckenHerleitungBilanzansatzToolStripMenuItem, Me.BeendenToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(44, 20)
        Me.ToolStripMenuItem1.Text = "Datei"
        '
        'NeuToolStripMenuItem
        '
        Me.NeuToolStripMenuItem.Name = "NeuToolStripMenuItem"
        Me.NeuToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NeuToolStripMenuItem.Size = New System.Drawing.Size(323, 22)
        Me.NeuToolStripMenuItem.Text = "Neu"
        '
        'ÖffnenToolStripMenuItem
        '
        Me.ÖffnenToolStripMenuItem.Name = "ÖffnenToolStripMenuItem"
        Me.ÖffnenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.ÖffnenToolStripMenuItem.Size = New System.Drawing.Size(323, 22)
        Me.ÖffnenToolStripMenuItem.Text = "Öffnen"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(320, 6)
        '
        'SpeichernUnterToolStripMenuItem
        '
        Me.SpeichernUnterToolStripMenuItem.Name = "SpeichernUnterToolStripMenuItem"
        Me.SpeichernUnterToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SpeichernUnterToolStripMenuItem.Size = New System.Drawing.Size(323, 22)
        Me.SpeichernUnterToolStripMenuItem.Text = "Speichern"
        '
        'SpeichernUnterToolStripMenuItem1
        '
        Me.SpeichernUnterToolStripMenuItem1.Name = "SpeichernUnterToolStripMenuItem1"
        Me.SpeichernUnterToolStripMenuItem1.ShortcutKeyDisplayString = "Strg+S+Shift"
        Me.SpeichernUnterToolStripMenuItem1.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SpeichernUnterToolStripMenuItem1.Size = New System.Drawing.Size(323, 22)
        Me.SpeichernUnterToolStripMenuItem1.Text = "Speichern unter"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(320, 6)
        '
        'DruckenToolStripMenuItem
        '
        Me.DruckenToolStripMenuItem.Name = "DruckenToolStripMenuItem"
        Me.DruckenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.DruckenToolStripMenuItem.Size = New System.Drawing.Size(319, 22)
        Me.DruckenToolStripMenuItem.Text = "Drucken Bilanzansätze  Gesamtübersicht"
        '
        'BeendenToolStripMenuItem
        '
        Me.BeendenToolStripMenuItem.Name = "BeendenToolStripMenuItem"
        Me.BeendenToolStripMenuItem.Size = New System.Drawing.Size(323, 22)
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
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = ""
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.fg)
        Me.GroupBox2.Controls.Add(Me.fgE)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Combo3)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.HelpProvider1.SetHelpNavigator(Me.GroupBox2, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 154)
        Me.GroupBox2.Name = "GroupBox2"
        Me.HelpProvider1.SetShowHelp(Me.GroupBox2, True)
        Me.GroupBox2.Size = New System.Drawing.Size(964, 521)
        Me.GroupBox2.TabIndex = 59
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Ergebnis"
        '
        'fg
        '
        Me.fg.AllowEditing = False
        Me.fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg.ColumnInfo = "11,1,0,0,0,90,Columns:0{Style:""TextAlign:GeneralCenter;"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{AllowResizing:False;AllowEditing:False;Style:""Format:""""d""""" & _
            ";DataType:System.DateTime;TextAlign:LeftCenter;"";}" & Global.Microsoft.VisualBasic.ChrW(9) & ""
        Me.fg.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fg.Location = New System.Drawing.Point(6, 296)
        Me.fg.Name = "fg"
        Me.fg.Rows.DefaultSize = 18
        Me.fg.Size = New System.Drawing.Size(709, 208)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 37
        '
        'fgE
        '
        Me.fgE.AllowEditing = False
        Me.fgE.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgE.ColumnInfo = resources.GetString("fgE.ColumnInfo")
        Me.fgE.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgE.Location = New System.Drawing.Point(6, 19)
        Me.fgE.Name = "fgE"
        Me.fgE.Rows.DefaultSize = 18
        Me.fgE.Size = New System.Drawing.Size(896, 244)
        Me.fgE.StyleInfo = resources.GetString("fgE.StyleInfo")
        Me.fgE.TabIndex = 36
        Me.fgE.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(9, 272)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(137, 13)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "Herleitung Bilanzansatz per"
        '
        'Combo3
        '
        Me.Combo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo3.FormattingEnabled = True
        Me.Combo3.Items.AddRange(New Object() {"Nein", "1 €", "10 €", "100 €", "1000 €"})
        Me.Combo3.Location = New System.Drawing.Point(152, 269)
        Me.Combo3.Name = "Combo3"
        Me.Combo3.Size = New System.Drawing.Size(104, 21)
        Me.Combo3.TabIndex = 34
        '
        'KöGu
        '
        Me.KöGu.DataType = GetType(Double)
        Me.KöGu.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.KöGu.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.KöGu.EditFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.KöGu.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.KöGu.EmptyAsNull = True
        Me.KöGu.ErrorInfo.ShowErrorMessage = False
        Me.KöGu.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KöGu.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.HelpProvider1.SetHelpKeyword(Me.KöGu, "Einführung")
        Me.HelpProvider1.SetHelpNavigator(Me.KöGu, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.HelpProvider1.SetHelpString(Me.KöGu, "Einführung")
        Me.KöGu.Location = New System.Drawing.Point(172, 16)
        Me.KöGu.MaxLength = 3
        Me.KöGu.Name = "KöGu"
        Me.KöGu.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.HelpProvider1.SetShowHelp(Me.KöGu, True)
        Me.KöGu.Size = New System.Drawing.Size(85, 21)
        Me.KöGu.TabIndex = 1
        Me.KöGu.Tag = Nothing
        Me.KöGu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PrintDialog1
        '
        Me.PrintDialog1.AllowCurrentPage = True
        Me.PrintDialog1.UseEXDialog = True
        '
        'sst
        '
        Me.sst.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TTs, Me.ToolStripStatusLabel1})
        Me.sst.Location = New System.Drawing.Point(0, 678)
        Me.sst.Name = "sst"
        Me.sst.Size = New System.Drawing.Size(988, 22)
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
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.Combo1)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Check1)
        Me.GroupBox1.Controls.Add(Me.combo2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.zins)
        Me.GroupBox1.Controls.Add(Me.Bilstichtag)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 54)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(964, 94)
        Me.GroupBox1.TabIndex = 58
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Grunddaten"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(432, 63)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(18, 13)
        Me.Label7.TabIndex = 55
        Me.Label7.Text = "%"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.KöGu)
        Me.GroupBox3.Controls.Add(Me.EK02)
        Me.GroupBox3.Controls.Add(Me.r2)
        Me.GroupBox3.Controls.Add(Me.r1)
        Me.GroupBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(23, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox3.Location = New System.Drawing.Point(6, 17)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(280, 73)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Bestand am 31.12.2006"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(261, 46)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 13)
        Me.Label6.TabIndex = 56
        Me.Label6.Text = "€"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(261, 20)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(13, 13)
        Me.Label14.TabIndex = 55
        Me.Label14.Text = "€"
        '
        'EK02
        '
        Me.EK02.DataType = GetType(Double)
        Me.EK02.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.EK02.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.EK02.EditFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.EK02.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.EK02.EmptyAsNull = True
        Me.EK02.ErrorInfo.ShowErrorMessage = False
        Me.EK02.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EK02.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.EK02.Location = New System.Drawing.Point(172, 43)
        Me.EK02.MaxLength = 3
        Me.EK02.Name = "EK02"
        Me.EK02.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.EK02.Size = New System.Drawing.Size(85, 21)
        Me.EK02.TabIndex = 2
        Me.EK02.Tag = Nothing
        Me.EK02.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'r2
        '
        Me.r2.AutoSize = True
        Me.r2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.r2.Location = New System.Drawing.Point(6, 47)
        Me.r2.Name = "r2"
        Me.r2.Size = New System.Drawing.Size(52, 17)
        Me.r2.TabIndex = 1
        Me.r2.Text = "EK 02"
        Me.r2.UseVisualStyleBackColor = True
        '
        'r1
        '
        Me.r1.AutoSize = True
        Me.r1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.r1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.r1.Location = New System.Drawing.Point(6, 20)
        Me.r1.Name = "r1"
        Me.r1.Size = New System.Drawing.Size(164, 17)
        Me.r1.TabIndex = 0
        Me.r1.Text = "Körperschaftsteuerguthaben"
        Me.r1.UseVisualStyleBackColor = True
        '
        'Combo1
        '
        Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo1.FormattingEnabled = True
        Me.Combo1.Items.AddRange(New Object() {"Deutsche Methode", "AIDB (ISMA)"})
        Me.Combo1.Location = New System.Drawing.Point(564, 60)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.Size = New System.Drawing.Size(120, 21)
        Me.Combo1.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(455, 63)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(103, 13)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Abzinsungsmethode"
        '
        'Check1
        '
        Me.Check1.AutoSize = True
        Me.Check1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.Location = New System.Drawing.Point(458, 35)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(215, 17)
        Me.Check1.TabIndex = 5
        Me.Check1.Text = "Abzinsung nur bei Restlaufzeit > 1 Jahr"
        Me.Check1.UseVisualStyleBackColor = True
        '
        'combo2
        '
        Me.combo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo2.FormattingEnabled = True
        Me.combo2.Items.AddRange(New Object() {"Nein", "1 €", "10 €", "100 €", "1000 €"})
        Me.combo2.Location = New System.Drawing.Point(813, 31)
        Me.combo2.Name = "combo2"
        Me.combo2.Size = New System.Drawing.Size(85, 21)
        Me.combo2.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(704, 36)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(103, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Bilanzansatz runden"
        '
        'zins
        '
        Me.zins.DataType = GetType(Double)
        Me.zins.DisplayFormat.FormatType = CType(3, C1.Win.C1Input.FormatTypeEnum)
        Me.zins.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.zins.EditFormat.FormatType = CType(3, C1.Win.C1Input.FormatTypeEnum)
        Me.zins.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.zins.EmptyAsNull = True
        Me.zins.ErrorInfo.ShowErrorMessage = False
        Me.zins.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zins.Location = New System.Drawing.Point(379, 60)
        Me.zins.MaxLength = 8
        Me.zins.Name = "zins"
        Me.zins.Size = New System.Drawing.Size(47, 21)
        Me.zins.TabIndex = 4
        Me.zins.Tag = Nothing
        Me.zins.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Bilstichtag
        '
        Me.Bilstichtag.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bilstichtag.Location = New System.Drawing.Point(380, 33)
        Me.Bilstichtag.Mask = "00,00,"
        Me.Bilstichtag.Name = "Bilstichtag"
        Me.Bilstichtag.Size = New System.Drawing.Size(46, 21)
        Me.Bilstichtag.TabIndex = 3
        Me.Bilstichtag.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(292, 63)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Zinssatz"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(292, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Bilanzstichtag"
        '
        'EG
        '
        Me.EG.ColumnInfo = "10,1,0,0,0,85,Columns:"
        Me.EG.Location = New System.Drawing.Point(32767, 10000)
        Me.EG.Name = "EG"
        Me.EG.Rows.DefaultSize = 17
        Me.EG.Size = New System.Drawing.Size(55, 43)
        Me.EG.TabIndex = 60
        '
        'fg2
        '
        Me.fg2.ColumnInfo = "10,1,0,0,0,85,Columns:"
        Me.fg2.Location = New System.Drawing.Point(32767, 32767)
        Me.fg2.Name = "fg2"
        Me.fg2.Rows.DefaultSize = 17
        Me.fg2.Size = New System.Drawing.Size(50, 48)
        Me.fg2.TabIndex = 61
        Me.fg2.Visible = False
        '
        'fg3
        '
        Me.fg3.ColumnInfo = "10,1,0,0,0,85,Columns:"
        Me.fg3.Location = New System.Drawing.Point(32767, 32767)
        Me.fg3.Name = "fg3"
        Me.fg3.Rows.DefaultSize = 17
        Me.fg3.Size = New System.Drawing.Size(52, 51)
        Me.fg3.TabIndex = 62
        Me.fg3.Visible = False
        '
        'DruckenHerleitungBilanzansatzToolStripMenuItem
        '
        Me.DruckenHerleitungBilanzansatzToolStripMenuItem.Name = "DruckenHerleitungBilanzansatzToolStripMenuItem"
        Me.DruckenHerleitungBilanzansatzToolStripMenuItem.Size = New System.Drawing.Size(319, 22)
        Me.DruckenHerleitungBilanzansatzToolStripMenuItem.Text = "Drucken Herleitung Bilanzansatz"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(988, 700)
        Me.Controls.Add(Me.fg3)
        Me.Controls.Add(Me.fg2)
        Me.Controls.Add(Me.EG)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.sst)
        Me.HelpProvider1.SetHelpKeyword(Me, "Einführung")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.HelpProvider1.SetHelpString(Me, "Einführung")
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "Form1"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KöGu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sst.ResumeLayout(False)
        Me.sst.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.EK02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.zins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fg2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fg3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonNeu As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonSpeichern As System.Windows.Forms.ToolStripButton
    Friend WithEvents Berechnen As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NeuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ÖffnenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SpeichernUnterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpeichernUnterToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DruckenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BeendenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BearbeitenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RückgängigToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AusschneidenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KopierenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EinfügenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HilfeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents sst As System.Windows.Forms.StatusStrip
    Friend WithEvents TTs As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents zins As C1.Win.C1Input.C1TextBox
    Friend WithEvents Bilstichtag As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents EG As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fg2 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fg3 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Combo1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Check1 As System.Windows.Forms.CheckBox
    Friend WithEvents combo2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Combo3 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents KöGu As C1.Win.C1Input.C1TextBox
    Friend WithEvents EK02 As C1.Win.C1Input.C1TextBox
    Friend WithEvents r2 As System.Windows.Forms.RadioButton
    Friend WithEvents r1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents fgE As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents C1PdfDocument1 As C1.C1Pdf.C1PdfDocument
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents p As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents BilanzansätzeGesamtübersichtToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HerleitungBilanzansatzToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripExcel As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents BilanzansätzeGesamtübersichtToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HerleitungBilanzansatzToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Export As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents BilanzansätzeGesamtübersichtToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HerleitungBilanzansatzToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents C1XLBook1 As C1.C1Excel.C1XLBook
    Friend WithEvents DruckenHerleitungBilanzansatzToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
