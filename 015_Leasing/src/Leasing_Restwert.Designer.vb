Partial Class Leasing_Restwert
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonNeu As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonSpeichern As System.Windows.Forms.ToolStripButton
    Friend WithEvents Berechnen As System.Windows.Forms.ToolStripButton
    Friend WithEvents p As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents PDF_Export As System.Windows.Forms.ToolStripButton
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
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EinfügenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HilfeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sst As System.Windows.Forms.StatusStrip
    Friend WithEvents TTs As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TabA As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents ErgBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents fgEffnSt As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fgnSt As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fgSteu As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fgG As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Combo5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents fgEffzins As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ErgBox As System.Windows.Forms.GroupBox
    Friend WithEvents Leas_Restwert As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Hinweis As C1.Win.C1Input.C1TextBox
    Friend WithEvents EZinSt As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents GesZnSt As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents RW As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Sonderzahlung As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Steuerersparnis As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents effzins As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Leasingraten As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents EG As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Check2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Datum_letzteRate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents check1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents combo2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents RW_Datum As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label19 As System.Windows.Forms.Label

    ''' <summary>
    ''' Creates the form's controls and lays them out.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonNeu = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonSpeichern = New System.Windows.Forms.ToolStripButton()
        Me.Berechnen = New System.Windows.Forms.ToolStripButton()
        Me.p = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripExcel = New System.Windows.Forms.ToolStripButton()
        Me.PDF_Export = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NeuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÖffnenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SpeichernUnterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpeichernUnterToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.DruckenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BeendenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BearbeitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RückgängigToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.AusschneidenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EinfügenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HilfeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sst = New System.Windows.Forms.StatusStrip()
        Me.TTs = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TabA = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.ErgBox2 = New System.Windows.Forms.GroupBox()
        Me.fgEffnSt = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.fgnSt = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.fgSteu = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.fgG = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Combo5 = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.fgEffzins = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ErgBox = New System.Windows.Forms.GroupBox()
        Me.Leas_Restwert = New C1.Win.C1Input.C1TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Hinweis = New C1.Win.C1Input.C1TextBox()
        Me.EZinSt = New C1.Win.C1Input.C1TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.GesZnSt = New C1.Win.C1Input.C1TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.RW = New C1.Win.C1Input.C1TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Sonderzahlung = New C1.Win.C1Input.C1TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Steuerersparnis = New C1.Win.C1Input.C1TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.effzins = New C1.Win.C1Input.C1TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Leasingraten = New C1.Win.C1Input.C1TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.EG = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Datum_letzteRate = New C1.Win.C1Input.C1DateEdit()
        Me.check1 = New System.Windows.Forms.CheckBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.combo2 = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.RW_Datum = New C1.Win.C1Input.C1DateEdit()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Leasing_Datum = New C1.Win.C1Input.C1DateEdit()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Sz_Datum = New C1.Win.C1Input.C1DateEdit()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.AK_Datum = New C1.Win.C1Input.C1DateEdit()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Ratenzahl = New C1.Win.C1Input.C1TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.EffzivorSteu = New C1.Win.C1Input.C1TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Sz = New C1.Win.C1Input.C1TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.AK = New C1.Win.C1Input.C1TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.rb8 = New System.Windows.Forms.RadioButton()
        Me.rb7 = New System.Windows.Forms.RadioButton()
        Me.GroupKöst = New System.Windows.Forms.GroupBox()
        Me.fgKöst = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.GroupEst = New System.Windows.Forms.GroupBox()
        Me.fgEst = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.GroupGewSt = New System.Windows.Forms.GroupBox()
        Me.fgGewSt = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rb6 = New System.Windows.Forms.RadioButton()
        Me.rb5 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rb4 = New System.Windows.Forms.RadioButton()
        Me.rb3 = New System.Windows.Forms.RadioButton()
        Me.rb2 = New System.Windows.Forms.RadioButton()
        Me.rb1 = New System.Windows.Forms.RadioButton()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Notiz = New C1.Win.C1Input.C1TextBox()
        Me.C1PdfDocument1 = New C1.C1Pdf.C1PdfDocument()
        Me.BookA = New C1.C1Excel.C1XLBook()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ImageList1 = New System.Windows.Forms.ImageList()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip()
        Me.Leasingrate = New C1.Win.C1Input.C1TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.check3 = New System.Windows.Forms.CheckBox()
        CType(Me.AK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AK_Datum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Sz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Sz_Datum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Leasingrate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Leasing_Datum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EffzivorSteu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ratenzahl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Datum_letzteRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RW_Datum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Leas_Restwert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.effzins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Leasingraten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Sonderzahlung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GesZnSt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Steuerersparnis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EZinSt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Hinweis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgEffzins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgSteu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgnSt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgEffnSt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgGewSt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgKöst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgEst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Notiz, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'MenuStrip1 and ToolStrip1: the file, edit and help menus and the tool buttons
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.BearbeitenToolStripMenuItem, Me.ToolStripMenuItem2})
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NeuToolStripMenuItem, Me.ÖffnenToolStripMenuItem, Me.ToolStripSeparator1, Me.SpeichernUnterToolStripMenuItem, Me.SpeichernUnterToolStripMenuItem1, Me.ToolStripSeparator2, Me.DruckenToolStripMenuItem, Me.BeendenToolStripMenuItem})
        Me.BearbeitenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RückgängigToolStripMenuItem, Me.ToolStripSeparator3, Me.AusschneidenToolStripMenuItem, Me.ToolStripMenuItem4, Me.EinfügenToolStripMenuItem})
        Me.ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HilfeToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Text = "Datei"
        Me.NeuToolStripMenuItem.Name = "NeuToolStripMenuItem"
        Me.NeuToolStripMenuItem.Text = "Neu"
        Me.ÖffnenToolStripMenuItem.Name = "ÖffnenToolStripMenuItem"
        Me.ÖffnenToolStripMenuItem.Text = "Öffnen"
        Me.SpeichernUnterToolStripMenuItem.Name = "SpeichernUnterToolStripMenuItem"
        Me.SpeichernUnterToolStripMenuItem.Text = "Speichern"
        Me.SpeichernUnterToolStripMenuItem1.Name = "SpeichernUnterToolStripMenuItem1"
        Me.SpeichernUnterToolStripMenuItem1.Text = "Speichern unter"
        Me.DruckenToolStripMenuItem.Name = "DruckenToolStripMenuItem"
        Me.DruckenToolStripMenuItem.Text = "Drucken"
        Me.BeendenToolStripMenuItem.Name = "BeendenToolStripMenuItem"
        Me.BeendenToolStripMenuItem.Text = "Beenden"
        Me.BearbeitenToolStripMenuItem.Name = "BearbeitenToolStripMenuItem"
        Me.BearbeitenToolStripMenuItem.Text = "Bearbeiten"
        Me.RückgängigToolStripMenuItem.Name = "RückgängigToolStripMenuItem"
        Me.RückgängigToolStripMenuItem.Text = "Rückgängig"
        Me.AusschneidenToolStripMenuItem.Name = "AusschneidenToolStripMenuItem"
        Me.AusschneidenToolStripMenuItem.Text = "Ausschneiden"
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Text = "Kopieren"
        Me.EinfügenToolStripMenuItem.Name = "EinfügenToolStripMenuItem"
        Me.EinfügenToolStripMenuItem.Text = "Einfügen"
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Text = "?"
        Me.HilfeToolStripMenuItem.Name = "HilfeToolStripMenuItem"
        Me.HilfeToolStripMenuItem.Text = "Hilfe"
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonNeu, Me.ToolStripButtonSpeichern, Me.Berechnen, Me.p, Me.ToolStripExcel, Me.PDF_Export})
        Me.ToolStripButtonNeu.Name = "ToolStripButtonNeu"
        Me.ToolStripButtonNeu.Text = "Neu"
        Me.ToolStripButtonSpeichern.Name = "ToolStripButtonSpeichern"
        Me.ToolStripButtonSpeichern.Text = "Speichern"
        Me.Berechnen.Name = "Berechnen"
        Me.Berechnen.Text = "Berechnen"
        Me.p.Name = "p"
        Me.p.Text = "Drucken"
        Me.ToolStripExcel.Name = "ToolStripExcel"
        Me.ToolStripExcel.Text = "Excel"
        Me.PDF_Export.Name = "PDF_Export"
        Me.PDF_Export.Text = "PDF"
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.sst.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TTs, Me.ToolStripStatusLabel1})
        Me.sst.Name = "sst"
        Me.TTs.Name = "TTs"
        Me.TTs.Spring = True
        Me.TTs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        'TabA: the inputs, the taxes, and the notes, whose tab shows ImageList1's icon when a note exists
        Me.TabA.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabPage1, Me.TabPage2, Me.TabPage3})
        Me.TabA.ImageList = Me.ImageList1
        Me.TabA.Location = New System.Drawing.Point(4, 52)
        Me.TabA.Name = "TabA"
        Me.TabA.Size = New System.Drawing.Size(994, 770)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "Eingaben"
        Me.TabPage1.UseVisualStyleBackColor = True
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "Steuern"
        Me.TabPage2.UseVisualStyleBackColor = True
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Text = "Notiz"
        Me.TabPage3.UseVisualStyleBackColor = True
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(360, 430)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.Text = "Eingaben"
        Me.Label16.Location = New System.Drawing.Point(10, 18)
        Me.Label16.Name = "Label16"
        Me.Label16.TabIndex = 2
        Me.Label16.AutoSize = True
        Me.Label16.Text = "Leasingvertrag"
        Me.Label12.Location = New System.Drawing.Point(10, 43)
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 3
        Me.Label12.AutoSize = True
        Me.Label12.Text = "Anschaffungswert"
        Me.AK.Location = New System.Drawing.Point(150, 40)
        Me.AK.Name = "AK"
        Me.AK.Size = New System.Drawing.Size(85, 21)
        Me.AK.TabIndex = 4
        Me.AK.DataType = GetType(Double)
        Me.AK.EmptyAsNull = True
        Me.AK.ErrorInfo.ShowErrorMessage = False
        Me.AK.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label13.Location = New System.Drawing.Point(238, 43)
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 5
        Me.Label13.AutoSize = True
        Me.Label13.Text = "€"
        Me.Label8.Location = New System.Drawing.Point(252, 43)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 6
        Me.Label8.AutoSize = True
        Me.Label8.Text = "Anschaffung am"
        Me.AK_Datum.Location = New System.Drawing.Point(252, 58)
        Me.AK_Datum.Name = "AK_Datum"
        Me.AK_Datum.Size = New System.Drawing.Size(90, 21)
        Me.AK_Datum.TabIndex = 7
        Me.Label1.Location = New System.Drawing.Point(10, 91)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 8
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Sonderzahlung"
        Me.Sz.Location = New System.Drawing.Point(150, 88)
        Me.Sz.Name = "Sz"
        Me.Sz.Size = New System.Drawing.Size(85, 21)
        Me.Sz.TabIndex = 9
        Me.Sz.DataType = GetType(Double)
        Me.Sz.EmptyAsNull = True
        Me.Sz.ErrorInfo.ShowErrorMessage = False
        Me.Sz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label2.Location = New System.Drawing.Point(238, 91)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 10
        Me.Label2.AutoSize = True
        Me.Label2.Text = "€"
        Me.Label17.Location = New System.Drawing.Point(252, 91)
        Me.Label17.Name = "Label17"
        Me.Label17.TabIndex = 11
        Me.Label17.AutoSize = True
        Me.Label17.Text = "Sonderzahlung am"
        Me.Sz_Datum.Location = New System.Drawing.Point(252, 106)
        Me.Sz_Datum.Name = "Sz_Datum"
        Me.Sz_Datum.Size = New System.Drawing.Size(90, 21)
        Me.Sz_Datum.TabIndex = 12
        Me.Label3.Location = New System.Drawing.Point(10, 139)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 13
        Me.Label3.AutoSize = True
        Me.Label3.Text = "Leasingrate"
        Me.Leasingrate.Location = New System.Drawing.Point(150, 136)
        Me.Leasingrate.Name = "Leasingrate"
        Me.Leasingrate.Size = New System.Drawing.Size(85, 21)
        Me.Leasingrate.TabIndex = 14
        Me.Leasingrate.DataType = GetType(Double)
        Me.Leasingrate.EmptyAsNull = True
        Me.Leasingrate.ErrorInfo.ShowErrorMessage = False
        Me.Leasingrate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label4.Location = New System.Drawing.Point(238, 139)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 15
        Me.Label4.AutoSize = True
        Me.Label4.Text = "€"
        Me.Label19.Location = New System.Drawing.Point(252, 139)
        Me.Label19.Name = "Label19"
        Me.Label19.TabIndex = 16
        Me.Label19.AutoSize = True
        Me.Label19.Text = "1. Leasingrate am"
        Me.Leasing_Datum.Location = New System.Drawing.Point(252, 154)
        Me.Leasing_Datum.Name = "Leasing_Datum"
        Me.Leasing_Datum.Size = New System.Drawing.Size(90, 21)
        Me.Leasing_Datum.TabIndex = 17
        Me.Label10.Location = New System.Drawing.Point(10, 187)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 18
        Me.Label10.AutoSize = True
        Me.Label10.Text = "Effektivzins (Vorgabe)"
        Me.EffzivorSteu.Location = New System.Drawing.Point(150, 184)
        Me.EffzivorSteu.Name = "EffzivorSteu"
        Me.EffzivorSteu.Size = New System.Drawing.Size(85, 21)
        Me.EffzivorSteu.TabIndex = 19
        Me.EffzivorSteu.DataType = GetType(Double)
        Me.EffzivorSteu.EmptyAsNull = True
        Me.EffzivorSteu.ErrorInfo.ShowErrorMessage = False
        Me.EffzivorSteu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label11.Location = New System.Drawing.Point(238, 187)
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 20
        Me.Label11.AutoSize = True
        Me.Label11.Text = "%"
        Me.Label21.Location = New System.Drawing.Point(10, 217)
        Me.Label21.Name = "Label21"
        Me.Label21.TabIndex = 21
        Me.Label21.AutoSize = True
        Me.Label21.Text = "Ratenabstand (Monate)"
        Me.combo2.Location = New System.Drawing.Point(150, 214)
        Me.combo2.Name = "combo2"
        Me.combo2.Size = New System.Drawing.Size(50, 21)
        Me.combo2.TabIndex = 22
        Me.combo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo2.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12"})
        Me.Label5.Location = New System.Drawing.Point(10, 247)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 23
        Me.Label5.AutoSize = True
        Me.Label5.Text = "Anzahl Leasingraten"
        Me.Ratenzahl.Location = New System.Drawing.Point(150, 244)
        Me.Ratenzahl.Name = "Ratenzahl"
        Me.Ratenzahl.Size = New System.Drawing.Size(50, 21)
        Me.Ratenzahl.TabIndex = 24
        Me.Ratenzahl.DataType = GetType(Short)
        Me.Ratenzahl.EmptyAsNull = True
        Me.Ratenzahl.ErrorInfo.ShowErrorMessage = False
        Me.Ratenzahl.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label22.Location = New System.Drawing.Point(252, 247)
        Me.Label22.Name = "Label22"
        Me.Label22.TabIndex = 25
        Me.Label22.AutoSize = True
        Me.Label22.Text = "letzte Rate am"
        Me.Datum_letzteRate.Location = New System.Drawing.Point(252, 262)
        Me.Datum_letzteRate.Name = "Datum_letzteRate"
        Me.Datum_letzteRate.Size = New System.Drawing.Size(90, 21)
        Me.Datum_letzteRate.TabIndex = 26
        Me.Label20.Location = New System.Drawing.Point(10, 295)
        Me.Label20.Name = "Label20"
        Me.Label20.TabIndex = 27
        Me.Label20.AutoSize = True
        Me.Label20.Text = "Restwert am"
        Me.RW_Datum.Location = New System.Drawing.Point(150, 292)
        Me.RW_Datum.Name = "RW_Datum"
        Me.RW_Datum.Size = New System.Drawing.Size(90, 21)
        Me.RW_Datum.TabIndex = 28
        Me.Label23.Location = New System.Drawing.Point(10, 325)
        Me.Label23.Name = "Label23"
        Me.Label23.TabIndex = 29
        Me.Label23.AutoSize = True
        Me.Label23.Text = "Effektivzins"
        Me.Combo1.Location = New System.Drawing.Point(150, 322)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.Size = New System.Drawing.Size(130, 21)
        Me.Combo1.TabIndex = 30
        Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo1.Items.AddRange(New Object() {"PAngV - alt", "AIDB 360", "AIDB ISMA", "PAngV 2000"})
        Me.check3.Location = New System.Drawing.Point(10, 352)
        Me.check3.Name = "check3"
        Me.check3.Size = New System.Drawing.Size(330, 20)
        Me.check3.TabIndex = 31
        Me.check3.Text = "Restwert am Tag der letzten Rate"
        Me.check1.Location = New System.Drawing.Point(10, 376)
        Me.check1.Name = "check1"
        Me.check1.Size = New System.Drawing.Size(330, 20)
        Me.check1.TabIndex = 32
        Me.check1.Text = "Zahlungen jeweils zum Monatsletzten"
        Me.Check2.Location = New System.Drawing.Point(10, 400)
        Me.Check2.Name = "Check2"
        Me.Check2.Size = New System.Drawing.Size(330, 20)
        Me.Check2.TabIndex = 33
        Me.Check2.Text = "Steuerliche Auswirkungen berechnen"
        Me.ErgBox.Location = New System.Drawing.Point(3, 440)
        Me.ErgBox.Name = "ErgBox"
        Me.ErgBox.Size = New System.Drawing.Size(360, 295)
        Me.ErgBox.TabIndex = 34
        Me.ErgBox.Text = "Ergebnis"
        Me.Label33.Location = New System.Drawing.Point(10, 23)
        Me.Label33.Name = "Label33"
        Me.Label33.TabIndex = 35
        Me.Label33.AutoSize = True
        Me.Label33.Text = "Restwert"
        Me.Leas_Restwert.Location = New System.Drawing.Point(170, 20)
        Me.Leas_Restwert.Name = "Leas_Restwert"
        Me.Leas_Restwert.Size = New System.Drawing.Size(110, 21)
        Me.Leas_Restwert.TabIndex = 36
        Me.Leas_Restwert.DataType = GetType(Double)
        Me.Leas_Restwert.EmptyAsNull = True
        Me.Leas_Restwert.ErrorInfo.ShowErrorMessage = False
        Me.Leas_Restwert.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Leas_Restwert.ReadOnly = True
        Me.Label7.Location = New System.Drawing.Point(285, 23)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 37
        Me.Label7.AutoSize = True
        Me.Label7.Text = "€"
        Me.Label15.Location = New System.Drawing.Point(10, 47)
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 38
        Me.Label15.AutoSize = True
        Me.Label15.Text = "Effektivzins vor Steuern"
        Me.effzins.Location = New System.Drawing.Point(170, 44)
        Me.effzins.Name = "effzins"
        Me.effzins.Size = New System.Drawing.Size(110, 21)
        Me.effzins.TabIndex = 39
        Me.effzins.DataType = GetType(String)
        Me.effzins.ReadOnly = True
        Me.Label9.Location = New System.Drawing.Point(10, 71)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 40
        Me.Label9.AutoSize = True
        Me.Label9.Text = "Summe Leasingraten"
        Me.Leasingraten.Location = New System.Drawing.Point(170, 68)
        Me.Leasingraten.Name = "Leasingraten"
        Me.Leasingraten.Size = New System.Drawing.Size(110, 21)
        Me.Leasingraten.TabIndex = 41
        Me.Leasingraten.DataType = GetType(Double)
        Me.Leasingraten.EmptyAsNull = True
        Me.Leasingraten.ErrorInfo.ShowErrorMessage = False
        Me.Leasingraten.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Leasingraten.ReadOnly = True
        Me.Label14.Location = New System.Drawing.Point(285, 71)
        Me.Label14.Name = "Label14"
        Me.Label14.TabIndex = 42
        Me.Label14.AutoSize = True
        Me.Label14.Text = "€"
        Me.Label26.Location = New System.Drawing.Point(10, 95)
        Me.Label26.Name = "Label26"
        Me.Label26.TabIndex = 43
        Me.Label26.AutoSize = True
        Me.Label26.Text = "Sonderzahlung"
        Me.Sonderzahlung.Location = New System.Drawing.Point(170, 92)
        Me.Sonderzahlung.Name = "Sonderzahlung"
        Me.Sonderzahlung.Size = New System.Drawing.Size(110, 21)
        Me.Sonderzahlung.TabIndex = 44
        Me.Sonderzahlung.DataType = GetType(Double)
        Me.Sonderzahlung.EmptyAsNull = True
        Me.Sonderzahlung.ErrorInfo.ShowErrorMessage = False
        Me.Sonderzahlung.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Sonderzahlung.ReadOnly = True
        Me.Label27.Location = New System.Drawing.Point(285, 95)
        Me.Label27.Name = "Label27"
        Me.Label27.TabIndex = 45
        Me.Label27.AutoSize = True
        Me.Label27.Text = "€"
        Me.Label28.Location = New System.Drawing.Point(10, 119)
        Me.Label28.Name = "Label28"
        Me.Label28.TabIndex = 46
        Me.Label28.AutoSize = True
        Me.Label28.Text = "Restwert"
        Me.RW.Location = New System.Drawing.Point(170, 116)
        Me.RW.Name = "RW"
        Me.RW.Size = New System.Drawing.Size(110, 21)
        Me.RW.TabIndex = 47
        Me.RW.DataType = GetType(Double)
        Me.RW.EmptyAsNull = True
        Me.RW.ErrorInfo.ShowErrorMessage = False
        Me.RW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.RW.ReadOnly = True
        Me.Label31.Location = New System.Drawing.Point(285, 119)
        Me.Label31.Name = "Label31"
        Me.Label31.TabIndex = 48
        Me.Label31.AutoSize = True
        Me.Label31.Text = "€"
        Me.Label30.Location = New System.Drawing.Point(10, 143)
        Me.Label30.Name = "Label30"
        Me.Label30.TabIndex = 49
        Me.Label30.AutoSize = True
        Me.Label30.Text = "Gesamtzahlungen vor Steuern"
        Me.GesZnSt.Location = New System.Drawing.Point(170, 140)
        Me.GesZnSt.Name = "GesZnSt"
        Me.GesZnSt.Size = New System.Drawing.Size(110, 21)
        Me.GesZnSt.TabIndex = 50
        Me.GesZnSt.DataType = GetType(Double)
        Me.GesZnSt.EmptyAsNull = True
        Me.GesZnSt.ErrorInfo.ShowErrorMessage = False
        Me.GesZnSt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.GesZnSt.ReadOnly = True
        Me.Label29.Location = New System.Drawing.Point(285, 143)
        Me.Label29.Name = "Label29"
        Me.Label29.TabIndex = 51
        Me.Label29.AutoSize = True
        Me.Label29.Text = "€"
        Me.Label24.Location = New System.Drawing.Point(10, 167)
        Me.Label24.Name = "Label24"
        Me.Label24.TabIndex = 52
        Me.Label24.AutoSize = True
        Me.Label24.Text = "Steuerersparnis"
        Me.Steuerersparnis.Location = New System.Drawing.Point(170, 164)
        Me.Steuerersparnis.Name = "Steuerersparnis"
        Me.Steuerersparnis.Size = New System.Drawing.Size(110, 21)
        Me.Steuerersparnis.TabIndex = 53
        Me.Steuerersparnis.DataType = GetType(String)
        Me.Steuerersparnis.ReadOnly = True
        Me.Label25.Location = New System.Drawing.Point(285, 167)
        Me.Label25.Name = "Label25"
        Me.Label25.TabIndex = 54
        Me.Label25.AutoSize = True
        Me.Label25.Text = "€"
        Me.Label32.Location = New System.Drawing.Point(10, 191)
        Me.Label32.Name = "Label32"
        Me.Label32.TabIndex = 55
        Me.Label32.AutoSize = True
        Me.Label32.Text = "Effektivzins nach Steuern"
        Me.EZinSt.Location = New System.Drawing.Point(170, 188)
        Me.EZinSt.Name = "EZinSt"
        Me.EZinSt.Size = New System.Drawing.Size(110, 21)
        Me.EZinSt.TabIndex = 56
        Me.EZinSt.DataType = GetType(String)
        Me.EZinSt.ReadOnly = True
        Me.Hinweis.Location = New System.Drawing.Point(10, 212)
        Me.Hinweis.Name = "Hinweis"
        Me.Hinweis.Size = New System.Drawing.Size(335, 21)
        Me.Hinweis.TabIndex = 57
        Me.Hinweis.DataType = GetType(String)
        Me.Hinweis.ReadOnly = True
        Me.Hinweis.Multiline = True
        Me.Hinweis.Size = New System.Drawing.Size(335, 75)
        Me.ErgBox2.Location = New System.Drawing.Point(370, 6)
        Me.ErgBox2.Name = "ErgBox2"
        Me.ErgBox2.Size = New System.Drawing.Size(620, 560)
        Me.ErgBox2.TabIndex = 58
        Me.ErgBox2.Text = "Ergebnisdarstellung"
        Me.Label18.Location = New System.Drawing.Point(10, 17)
        Me.Label18.Name = "Label18"
        Me.Label18.TabIndex = 59
        Me.Label18.AutoSize = True
        Me.Label18.Text = "Anzeige"
        Me.Combo5.Location = New System.Drawing.Point(100, 13)
        Me.Combo5.Name = "Combo5"
        Me.Combo5.Size = New System.Drawing.Size(280, 21)
        Me.Combo5.TabIndex = 60
        Me.Combo5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo5.Items.AddRange(New Object() {"Zahlungsreihe (vor Steuern)", "Effektivzinssatzherleitung (vor Steuern)", "Eingaben und Ergebnis"})
        Me.fg.Location = New System.Drawing.Point(6, 40)
        Me.fg.Name = "fg"
        Me.fg.Size = New System.Drawing.Size(600, 510)
        Me.fg.TabIndex = 61
        Me.fg.ColumnInfo = "10,1,0,0,0,90,Columns:"
        Me.fg.AllowEditing = False
        Me.fg.Rows.DefaultSize = 18
        Me.fgEffzins.Location = New System.Drawing.Point(10000, 10000)
        Me.fgEffzins.Name = "fgEffzins"
        Me.fgEffzins.Size = New System.Drawing.Size(600, 510)
        Me.fgEffzins.TabIndex = 62
        Me.fgEffzins.ColumnInfo = "10,1,0,0,0,90,Columns:"
        Me.fgEffzins.AllowEditing = False
        Me.fgEffzins.Rows.DefaultSize = 18
        Me.fgG.Location = New System.Drawing.Point(10000, 10000)
        Me.fgG.Name = "fgG"
        Me.fgG.Size = New System.Drawing.Size(600, 510)
        Me.fgG.TabIndex = 63
        Me.fgG.ColumnInfo = "10,1,0,0,0,90,Columns:"
        Me.fgG.AllowEditing = False
        Me.fgG.Rows.DefaultSize = 18
        Me.fgSteu.Location = New System.Drawing.Point(10000, 10000)
        Me.fgSteu.Name = "fgSteu"
        Me.fgSteu.Size = New System.Drawing.Size(600, 510)
        Me.fgSteu.TabIndex = 64
        Me.fgSteu.ColumnInfo = "13,1,0,0,0,90,Columns:"
        Me.fgSteu.AllowEditing = False
        Me.fgSteu.Rows.DefaultSize = 18
        Me.fgnSt.Location = New System.Drawing.Point(10000, 10000)
        Me.fgnSt.Name = "fgnSt"
        Me.fgnSt.Size = New System.Drawing.Size(600, 510)
        Me.fgnSt.TabIndex = 65
        Me.fgnSt.ColumnInfo = "10,1,0,0,0,90,Columns:"
        Me.fgnSt.AllowEditing = False
        Me.fgnSt.Rows.DefaultSize = 18
        Me.fgEffnSt.Location = New System.Drawing.Point(10000, 10000)
        Me.fgEffnSt.Name = "fgEffnSt"
        Me.fgEffnSt.Size = New System.Drawing.Size(600, 510)
        Me.fgEffnSt.TabIndex = 66
        Me.fgEffnSt.ColumnInfo = "10,1,0,0,0,90,Columns:"
        Me.fgEffnSt.AllowEditing = False
        Me.fgEffnSt.Rows.DefaultSize = 18
        Me.EG.Location = New System.Drawing.Point(10000, 10000)
        Me.EG.Name = "EG"
        Me.EG.Size = New System.Drawing.Size(100, 100)
        Me.EG.TabIndex = 67
        Me.EG.ColumnInfo = "3,1,0,0,0,90,Columns:"
        Me.EG.Rows.Count = 31
        Me.EG.AllowEditing = False
        Me.EG.Rows.DefaultSize = 18
        Me.GroupBox2.Location = New System.Drawing.Point(12, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(330, 120)
        Me.GroupBox2.TabIndex = 68
        Me.GroupBox2.Text = "Steuerpflichtiger"
        Me.rb1.Location = New System.Drawing.Point(10, 20)
        Me.rb1.Name = "rb1"
        Me.rb1.Size = New System.Drawing.Size(300, 20)
        Me.rb1.TabIndex = 69
        Me.rb1.Text = "Kapitalgesellschaft (GewSt, KöSt)"
        Me.rb2.Location = New System.Drawing.Point(10, 44)
        Me.rb2.Name = "rb2"
        Me.rb2.Size = New System.Drawing.Size(300, 20)
        Me.rb2.TabIndex = 70
        Me.rb2.Text = "Gewerbetreibender (GewSt, ESt)"
        Me.rb3.Location = New System.Drawing.Point(10, 68)
        Me.rb3.Name = "rb3"
        Me.rb3.Size = New System.Drawing.Size(300, 20)
        Me.rb3.TabIndex = 71
        Me.rb3.Text = "Freiberufler (ESt)"
        Me.rb4.Location = New System.Drawing.Point(10, 92)
        Me.rb4.Name = "rb4"
        Me.rb4.Size = New System.Drawing.Size(300, 20)
        Me.rb4.TabIndex = 72
        Me.rb4.Text = "Privat (ESt)"
        Me.GroupBox3.Location = New System.Drawing.Point(350, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(260, 70)
        Me.GroupBox3.TabIndex = 73
        Me.GroupBox3.Text = "Gewinnermittlung"
        Me.rb5.Location = New System.Drawing.Point(10, 20)
        Me.rb5.Name = "rb5"
        Me.rb5.Size = New System.Drawing.Size(240, 20)
        Me.rb5.TabIndex = 74
        Me.rb5.Text = "Bilanz"
        Me.rb6.Location = New System.Drawing.Point(10, 44)
        Me.rb6.Name = "rb6"
        Me.rb6.Size = New System.Drawing.Size(240, 20)
        Me.rb6.TabIndex = 75
        Me.rb6.Text = "Einnahmen-Überschussrechnung"
        Me.GroupBox7.Location = New System.Drawing.Point(620, 6)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(300, 70)
        Me.GroupBox7.TabIndex = 76
        Me.GroupBox7.Text = "Leasinggegenstand (§ 8 Nr. 1 GewStG)"
        Me.rb7.Location = New System.Drawing.Point(10, 20)
        Me.rb7.Name = "rb7"
        Me.rb7.Size = New System.Drawing.Size(280, 20)
        Me.rb7.TabIndex = 77
        Me.rb7.Text = "bewegliches Wirtschaftsgut"
        Me.rb8.Location = New System.Drawing.Point(10, 44)
        Me.rb8.Name = "rb8"
        Me.rb8.Size = New System.Drawing.Size(280, 20)
        Me.rb8.TabIndex = 78
        Me.rb8.Text = "unbewegliches Wirtschaftsgut"
        Me.GroupGewSt.Location = New System.Drawing.Point(12, 135)
        Me.GroupGewSt.Name = "GroupGewSt"
        Me.GroupGewSt.Size = New System.Drawing.Size(660, 130)
        Me.GroupGewSt.TabIndex = 79
        Me.GroupGewSt.Text = "Gewerbesteuer"
        Me.fgGewSt.Location = New System.Drawing.Point(6, 20)
        Me.fgGewSt.Name = "fgGewSt"
        Me.fgGewSt.Size = New System.Drawing.Size(645, 100)
        Me.fgGewSt.TabIndex = 80
        Me.fgGewSt.ColumnInfo = ""
        Me.fgGewSt.Rows.Count = 11
        Me.fgGewSt.Rows.DefaultSize = 18
        Me.fgGewSt.ColumnInfo = "5,1,0,0,0,85,Columns:0{Width:20;}" & vbTab & "1{Width:60;Caption:""ab Jahr"";TextAlign:RightCenter;}" & vbTab & "2{Width:80;Caption:""Hebesatz %"";TextAlign:RightCenter;}" & vbTab & "3{Width:150;Caption:""Verbr. Freibetrag §8 GewStG"";TextAlign:RightCenter;}" & vbTab & "4{Width:150;Caption:""Verbr. Freibetrag §11 GewStG"";TextAlign:RightCenter;}" & vbTab
        Me.fgGewSt.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgGewSt.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgGewSt.StyleInfo = "white{BackColor:White;}" & vbTab & "red{BackColor:OrangeRed;}" & vbTab
        Me.GroupKöst.Location = New System.Drawing.Point(12, 270)
        Me.GroupKöst.Name = "GroupKöst"
        Me.GroupKöst.Size = New System.Drawing.Size(660, 130)
        Me.GroupKöst.TabIndex = 81
        Me.GroupKöst.Text = "Körperschaftsteuer"
        Me.fgKöst.Location = New System.Drawing.Point(6, 20)
        Me.fgKöst.Name = "fgKöst"
        Me.fgKöst.Size = New System.Drawing.Size(645, 100)
        Me.fgKöst.TabIndex = 82
        Me.fgKöst.ColumnInfo = ""
        Me.fgKöst.Rows.Count = 11
        Me.fgKöst.Rows.DefaultSize = 18
        Me.fgKöst.ColumnInfo = "4,1,0,0,0,85,Columns:0{Width:20;}" & vbTab & "1{Width:60;Caption:""ab Jahr"";TextAlign:RightCenter;}" & vbTab & "2{Width:70;Caption:""KöSt %"";TextAlign:RightCenter;}" & vbTab & "3{Width:70;Caption:""Soli %"";TextAlign:RightCenter;}" & vbTab
        Me.fgKöst.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgKöst.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgKöst.StyleInfo = "white{BackColor:White;}" & vbTab & "red{BackColor:OrangeRed;}" & vbTab
        Me.GroupEst.Location = New System.Drawing.Point(10000, 10000)
        Me.GroupEst.Name = "GroupEst"
        Me.GroupEst.Size = New System.Drawing.Size(660, 130)
        Me.GroupEst.TabIndex = 83
        Me.GroupEst.Text = "Einkommensteuer"
        Me.fgEst.Location = New System.Drawing.Point(6, 20)
        Me.fgEst.Name = "fgEst"
        Me.fgEst.Size = New System.Drawing.Size(645, 100)
        Me.fgEst.TabIndex = 84
        Me.fgEst.ColumnInfo = ""
        Me.fgEst.Rows.Count = 11
        Me.fgEst.Rows.DefaultSize = 18
        Me.fgEst.ColumnInfo = "6,1,0,0,0,85,Columns:0{Width:20;}" & vbTab & "1{Width:60;Caption:""ab Jahr"";TextAlign:RightCenter;}" & vbTab & "2{Width:150;Caption:""Zu versteuerndes Einkommen"";TextAlign:RightCenter;}" & vbTab & "3{Width:170;Caption:""Einkommen Progressionsvorbehalt"";TextAlign:RightCenter;}" & vbTab & "4{Width:100;Caption:""Tarif"";ComboList:""Grundtarif|Splitting"";}" & vbTab & "5{Width:70;Caption:""KiSt"";ComboList:""0 %|8 %|9 %"";}" & vbTab
        Me.fgEst.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgEst.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgEst.StyleInfo = "white{BackColor:White;}" & vbTab & "red{BackColor:OrangeRed;}" & vbTab
        Me.Notiz.DataType = GetType(String)
        Me.Notiz.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Notiz.Multiline = True
        Me.Notiz.Name = "Notiz"
        Me.Notiz.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TabPage1.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox1, Me.ErgBox, Me.ErgBox2, Me.EG})
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label16, Me.Label12, Me.AK, Me.Label13, Me.Label8, Me.AK_Datum, Me.Label1, Me.Sz, Me.Label2, Me.Label17, Me.Sz_Datum, Me.Label3, Me.Leasingrate, Me.Label4, Me.Label19, Me.Leasing_Datum, Me.Label10, Me.EffzivorSteu, Me.Label11, Me.Label21, Me.combo2, Me.Label5, Me.Ratenzahl, Me.Label22, Me.Datum_letzteRate, Me.Label20, Me.RW_Datum, Me.Label23, Me.Combo1, Me.check3, Me.check1, Me.Check2})
        Me.ErgBox.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label33, Me.Leas_Restwert, Me.Label7, Me.Label15, Me.effzins, Me.Label9, Me.Leasingraten, Me.Label14, Me.Label26, Me.Sonderzahlung, Me.Label27, Me.Label28, Me.RW, Me.Label31, Me.Label30, Me.GesZnSt, Me.Label29, Me.Label24, Me.Steuerersparnis, Me.Label25, Me.Label32, Me.EZinSt, Me.Hinweis})
        Me.ErgBox2.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label18, Me.Combo5, Me.fg, Me.fgEffzins, Me.fgG, Me.fgSteu, Me.fgnSt, Me.fgEffnSt})
        Me.TabPage2.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox2, Me.GroupBox3, Me.GroupBox7, Me.GroupGewSt, Me.GroupKöst, Me.GroupEst})
        Me.GroupBox2.Controls.AddRange(New System.Windows.Forms.Control() {Me.rb1, Me.rb2, Me.rb3, Me.rb4})
        Me.GroupBox3.Controls.AddRange(New System.Windows.Forms.Control() {Me.rb5, Me.rb6})
        Me.GroupBox7.Controls.AddRange(New System.Windows.Forms.Control() {Me.rb7, Me.rb8})
        Me.GroupGewSt.Controls.AddRange(New System.Windows.Forms.Control() {Me.fgGewSt})
        Me.GroupKöst.Controls.AddRange(New System.Windows.Forms.Control() {Me.fgKöst})
        Me.GroupEst.Controls.AddRange(New System.Windows.Forms.Control() {Me.fgEst})
        Me.TabPage3.Controls.AddRange(New System.Windows.Forms.Control() {Me.Notiz})
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1010, 880)
        Me.Controls.Add(Me.TabA)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.sst)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Leasing_Restwert"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Leasing - Restwert"
        CType(Me.AK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AK_Datum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Sz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Sz_Datum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Leasingrate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Leasing_Datum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EffzivorSteu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ratenzahl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Datum_letzteRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RW_Datum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Leas_Restwert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.effzins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Leasingraten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Sonderzahlung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GesZnSt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Steuerersparnis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EZinSt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Hinweis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgEffzins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgSteu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgnSt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgEffnSt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgGewSt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgKöst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgEst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Notiz, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
