Partial Class Kfz_Finanzierung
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
    Friend WithEvents EG As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Kreditbedarf As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents AK As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents C1PdfDocument1 As C1.C1Pdf.C1PdfDocument
    Friend WithEvents BookA As C1.C1Excel.C1XLBook
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Anzahlung As C1.Win.C1Input.C1TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Combo1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents fgH As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Combo2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Combo4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents BebGeb As C1.Win.C1Input.C1TextBox

    ''' <summary>
    ''' Creates the form's controls and lays them out as the sister form Mindestrabatt, the bank's
    ''' side (…_B, …b) beside the dealer's.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Kfz_Finanzierung))
        Me.Label6 = New System.Windows.Forms.Label()
        Me.combo3 = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.zins = New C1.Win.C1Input.C1TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Ratenzahl = New C1.Win.C1Input.C1TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox1B = New System.Windows.Forms.GroupBox()
        Me.GroupBox2b = New System.Windows.Forms.GroupBox()
        Me.GroupBox4b = New System.Windows.Forms.GroupBox()
        Me.GroupBox3b = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Combo2B = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Combo4b = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.BebGeb_B = New C1.Win.C1Input.C1TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Combo3b = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.zins_B = New C1.Win.C1Input.C1TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Ratenzahl_B = New C1.Win.C1Input.C1TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Combo1B = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Anzahlung_B = New C1.Win.C1Input.C1TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Kreditbedarf_B = New C1.Win.C1Input.C1TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.AK_B = New C1.Win.C1Input.C1TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Rabatt = New C1.Win.C1Input.C1TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Notiz = New C1.Win.C1Input.C1TextBox()
        Me.ErgBox2 = New System.Windows.Forms.GroupBox()
        Me.fg_EffH = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.fg_B = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Combo5 = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.fg_EFFB = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.fg_H = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Combo6b = New System.Windows.Forms.ComboBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Combo6 = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.fgB = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Combo7 = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Combo8 = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Combo8b = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Combo7b = New System.Windows.Forms.ComboBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.ErgBox1 = New System.Windows.Forms.GroupBox()
        Me.H_Gesamtkosten = New C1.Win.C1Input.C1TextBox()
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
        Me.EG = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Kreditbedarf = New C1.Win.C1Input.C1TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.AK = New C1.Win.C1Input.C1TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.C1PdfDocument1 = New C1.C1Pdf.C1PdfDocument()
        Me.BookA = New C1.C1Excel.C1XLBook()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ImageList1 = New System.Windows.Forms.ImageList()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Anzahlung = New C1.Win.C1Input.C1TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.fgH = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Combo2 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Combo4 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BebGeb = New C1.Win.C1Input.C1TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.H_Anzahlung = New C1.Win.C1Input.C1TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.H_Gesamtraten = New C1.Win.C1Input.C1TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.H_effzins = New C1.Win.C1Input.C1TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.B_Effzins = New C1.Win.C1Input.C1TextBox()
        Me.B_Gesamtkosten = New C1.Win.C1Input.C1TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.B_Anzahlung = New C1.Win.C1Input.C1TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.B_Gesamtraten = New C1.Win.C1Input.C1TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.fg_D = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.fg_EffD = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Hinweis = New C1.Win.C1Input.C1TextBox()
        Me.D_Effzins = New C1.Win.C1Input.C1TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.fgG = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.fgH, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.BebGeb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.zins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ratenzahl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ErgBox1.SuspendLayout()
        CType(Me.B_Effzins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.B_Gesamtkosten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.B_Anzahlung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.B_Gesamtraten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.H_effzins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.H_Gesamtkosten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.H_Anzahlung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.H_Gesamtraten, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ErgBox2.SuspendLayout()
        CType(Me.fgG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.Hinweis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fg_EffD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fg_D, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fg_EffH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fg_B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fg_EFFB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fg_H, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Anzahlung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Kreditbedarf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.Notiz, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.GroupBox4b.SuspendLayout()
        Me.GroupBox3b.SuspendLayout()
        Me.GroupBox4b.Controls.Add(Me.Combo8b)
        Me.GroupBox4b.Controls.Add(Me.Label33)
        Me.GroupBox4b.Controls.Add(Me.Label35)
        Me.GroupBox4b.Controls.Add(Me.Combo7b)
        Me.GroupBox4b.Controls.Add(Me.Label39)
        Me.GroupBox4b.Controls.Add(Me.fgB)
        Me.GroupBox4b.Location = New System.Drawing.Point(3, 47)
        Me.GroupBox4b.Name = "GroupBox4b"
        Me.GroupBox4b.Size = New System.Drawing.Size(332, 188)
        Me.GroupBox4b.TabIndex = 137
        Me.GroupBox4b.TabStop = False
        Me.Combo8b.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo8b.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo8b.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo8b.FormattingEnabled = True
        Me.Combo8b.Items.AddRange(New Object() {"Nachschüssig", "Vorschüssig"})
        Me.Combo8b.Location = New System.Drawing.Point(147, 151)
        Me.Combo8b.Name = "Combo8b"
        Me.Combo8b.Size = New System.Drawing.Size(102, 21)
        Me.Combo8b.TabIndex = 138
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(4, 154)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(77, 13)
        Me.Label33.TabIndex = 139
        Me.Label33.Text = "Zahlungsweise"
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(213, 127)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(43, 13)
        Me.Label35.TabIndex = 137
        Me.Label35.Text = "Monate"
        Me.Combo7b.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo7b.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo7b.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo7b.FormattingEnabled = True
        Me.Combo7b.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12"})
        Me.Combo7b.Location = New System.Drawing.Point(147, 124)
        Me.Combo7b.Name = "Combo7b"
        Me.Combo7b.Size = New System.Drawing.Size(60, 21)
        Me.Combo7b.TabIndex = 135
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(4, 127)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(89, 13)
        Me.Label39.TabIndex = 136
        Me.Label39.Text = "Zahlungsabstand"
        Me.fgB.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgB.ColumnInfo = resources.GetString("fgB.ColumnInfo")
        Me.fgB.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgB.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgB.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgB.Location = New System.Drawing.Point(3, 13)
        Me.fgB.Name = "fgB"
        Me.fgB.Rows.Count = 4
        Me.fgB.Rows.DefaultSize = 18
        Me.fgB.Size = New System.Drawing.Size(265, 105)
        Me.fgB.StyleInfo = resources.GetString("fgB.StyleInfo")
        Me.fgB.TabIndex = 12
        Me.GroupBox3b.Controls.Add(Me.Combo6b)
        Me.GroupBox3b.Controls.Add(Me.Label23)
        Me.GroupBox3b.Controls.Add(Me.Label24)
        Me.GroupBox3b.Controls.Add(Me.Combo2B)
        Me.GroupBox3b.Controls.Add(Me.Label25)
        Me.GroupBox3b.Controls.Add(Me.Combo4b)
        Me.GroupBox3b.Controls.Add(Me.Label26)
        Me.GroupBox3b.Controls.Add(Me.Label27)
        Me.GroupBox3b.Controls.Add(Me.BebGeb_B)
        Me.GroupBox3b.Controls.Add(Me.Label29)
        Me.GroupBox3b.Controls.Add(Me.Combo3b)
        Me.GroupBox3b.Controls.Add(Me.Label30)
        Me.GroupBox3b.Controls.Add(Me.zins_B)
        Me.GroupBox3b.Controls.Add(Me.Label31)
        Me.GroupBox3b.Controls.Add(Me.Ratenzahl_B)
        Me.GroupBox3b.Controls.Add(Me.Label32)
        Me.GroupBox3b.Location = New System.Drawing.Point(3000, 47)
        Me.GroupBox3b.Name = "GroupBox3b"
        Me.GroupBox3b.Size = New System.Drawing.Size(287, 181)
        Me.GroupBox3b.TabIndex = 136
        Me.GroupBox3b.TabStop = False
        Me.Combo6b.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo6b.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo6b.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo6b.FormattingEnabled = True
        Me.Combo6b.Items.AddRange(New Object() {"Nachschüssig", "Vorschüssig"})
        Me.Combo6b.Location = New System.Drawing.Point(149, 95)
        Me.Combo6b.Name = "Combo6b"
        Me.Combo6b.Size = New System.Drawing.Size(110, 21)
        Me.Combo6b.TabIndex = 9
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(6, 98)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(77, 13)
        Me.Label23.TabIndex = 152
        Me.Label23.Text = "Zahlungsweise"
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(198, 44)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(43, 13)
        Me.Label24.TabIndex = 150
        Me.Label24.Text = "Monate"
        Me.Combo2B.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo2B.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo2B.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo2B.FormattingEnabled = True
        Me.Combo2B.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12"})
        Me.Combo2B.Location = New System.Drawing.Point(149, 41)
        Me.Combo2B.Name = "Combo2B"
        Me.Combo2B.Size = New System.Drawing.Size(43, 21)
        Me.Combo2B.TabIndex = 6
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(6, 44)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(89, 13)
        Me.Label25.TabIndex = 148
        Me.Label25.Text = "Zahlungsabstand"
        Me.Combo4b.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo4b.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo4b.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo4b.FormattingEnabled = True
        Me.Combo4b.Items.AddRange(New Object() {"alle gleich", "erste ab", "erste auf", "letzte ab", "letzte auf"})
        Me.Combo4b.Location = New System.Drawing.Point(149, 149)
        Me.Combo4b.Name = "Combo4b"
        Me.Combo4b.Size = New System.Drawing.Size(85, 21)
        Me.Combo4b.TabIndex = 11
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(6, 152)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(101, 13)
        Me.Label26.TabIndex = 146
        Me.Label26.Text = "Rundung der Raten"
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(208, 125)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(18, 13)
        Me.Label27.TabIndex = 145
        Me.Label27.Text = "%"
        Me.BebGeb_B.DataType = GetType(Double)
        Me.BebGeb_B.EmptyAsNull = True
        Me.BebGeb_B.ErrorInfo.ShowErrorMessage = False
        Me.BebGeb_B.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BebGeb_B.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BebGeb_B.Location = New System.Drawing.Point(149, 122)
        Me.BebGeb_B.MaxLength = 8
        Me.BebGeb_B.Name = "BebGeb_B"
        Me.BebGeb_B.Size = New System.Drawing.Size(53, 21)
        Me.BebGeb_B.TabIndex = 10
        Me.BebGeb_B.Tag = Nothing
        Me.BebGeb_B.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(6, 125)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(104, 13)
        Me.Label29.TabIndex = 143
        Me.Label29.Text = "Bearbeitungsgebühr"
        Me.Combo3b.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo3b.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo3b.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo3b.FormattingEnabled = True
        Me.Combo3b.Items.AddRange(New Object() {"p.m.", "p.a."})
        Me.Combo3b.Location = New System.Drawing.Point(149, 68)
        Me.Combo3b.Name = "Combo3b"
        Me.Combo3b.Size = New System.Drawing.Size(53, 21)
        Me.Combo3b.TabIndex = 7
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(265, 71)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(18, 13)
        Me.Label30.TabIndex = 141
        Me.Label30.Text = "%"
        Me.zins_B.DataType = GetType(Double)
        Me.zins_B.EmptyAsNull = True
        Me.zins_B.ErrorInfo.ShowErrorMessage = False
        Me.zins_B.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zins_B.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zins_B.Location = New System.Drawing.Point(209, 68)
        Me.zins_B.MaxLength = 8
        Me.zins_B.Name = "zins_B"
        Me.zins_B.Size = New System.Drawing.Size(50, 21)
        Me.zins_B.TabIndex = 8
        Me.zins_B.Tag = Nothing
        Me.zins_B.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(6, 71)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(53, 13)
        Me.Label31.TabIndex = 139
        Me.Label31.Text = "Kreditzins"
        Me.Ratenzahl_B.DataType = GetType(Short)
        Me.Ratenzahl_B.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.UseInteger
        Me.Ratenzahl_B.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.DecimalPlaces Or C1.Win.C1Input.FormatInfoInheritFlags.ThousandsSeparator) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.PadChar) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.PadWithZero) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.MaxIntegerDigits), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Ratenzahl_B.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.UseInteger
        Me.Ratenzahl_B.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.DecimalPlaces Or C1.Win.C1Input.FormatInfoInheritFlags.ThousandsSeparator) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.PadChar) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.PadWithZero) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.MaxIntegerDigits), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Ratenzahl_B.EmptyAsNull = True
        Me.Ratenzahl_B.ErrorInfo.ShowErrorMessage = False
        Me.Ratenzahl_B.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ratenzahl_B.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Ratenzahl_B.Location = New System.Drawing.Point(149, 14)
        Me.Ratenzahl_B.MaxLength = 8
        Me.Ratenzahl_B.Name = "Ratenzahl_B"
        Me.Ratenzahl_B.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.Fractional
        Me.Ratenzahl_B.Size = New System.Drawing.Size(43, 21)
        Me.Ratenzahl_B.TabIndex = 5
        Me.Ratenzahl_B.Tag = Nothing
        Me.Ratenzahl_B.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(6, 17)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(90, 13)
        Me.Label32.TabIndex = 138
        Me.Label32.Text = "Anzahl der Raten"
        Me.Combo1B.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo1B.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo1B.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo1B.FormattingEnabled = True
        Me.Combo1B.Items.AddRange(New Object() {"sind gegeben", "berechnen"})
        Me.Combo1B.Location = New System.Drawing.Point(152, 20)
        Me.Combo1B.Name = "Combo1B"
        Me.Combo1B.Size = New System.Drawing.Size(112, 21)
        Me.Combo1B.TabIndex = 4
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(7, 23)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(61, 13)
        Me.Label40.TabIndex = 134
        Me.Label40.Text = "Kreditraten"
        Me.GroupBox4b.ResumeLayout(False)
        Me.GroupBox4b.PerformLayout()
        Me.GroupBox3b.ResumeLayout(False)
        Me.GroupBox3b.PerformLayout()
        'GroupBox2b: the bank's loan, as the dealer's in GroupBox2
        Me.GroupBox2b.Controls.Add(Me.GroupBox4b)
        Me.GroupBox2b.Controls.Add(Me.GroupBox3b)
        Me.GroupBox2b.Controls.Add(Me.Combo1B)
        Me.GroupBox2b.Controls.Add(Me.Label40)
        'GroupBox1B: cash purchase with the bank's loan
        Me.GroupBox1B.Location = New System.Drawing.Point(352, 6)
        Me.GroupBox1B.Name = "GroupBox1B"
        Me.GroupBox1B.Size = New System.Drawing.Size(340, 116)
        Me.GroupBox1B.Text = "Barkauf mit Bankkredit"
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(8, 21)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "Kaufpreis"
        Me.GroupBox1B.Controls.Add(Me.Label15)
        Me.AK_B.DataType = GetType(Double)
        Me.AK_B.EmptyAsNull = True
        Me.AK_B.ErrorInfo.ShowErrorMessage = False
        Me.AK_B.Location = New System.Drawing.Point(149, 18)
        Me.AK_B.Name = "AK_B"
        Me.AK_B.Size = New System.Drawing.Size(100, 21)
        Me.AK_B.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.GroupBox1B.Controls.Add(Me.AK_B)
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(8, 45)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "Barzahlungsrabatt"
        Me.GroupBox1B.Controls.Add(Me.Label16)
        Me.Rabatt.DataType = GetType(Double)
        Me.Rabatt.EmptyAsNull = True
        Me.Rabatt.ErrorInfo.ShowErrorMessage = False
        Me.Rabatt.Location = New System.Drawing.Point(149, 42)
        Me.Rabatt.Name = "Rabatt"
        Me.Rabatt.Size = New System.Drawing.Size(100, 21)
        Me.Rabatt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.GroupBox1B.Controls.Add(Me.Rabatt)
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(8, 69)
        Me.Label41.Name = "Label41"
        Me.Label41.Text = "Anzahlung"
        Me.GroupBox1B.Controls.Add(Me.Label41)
        Me.Anzahlung_B.DataType = GetType(Double)
        Me.Anzahlung_B.EmptyAsNull = True
        Me.Anzahlung_B.ErrorInfo.ShowErrorMessage = False
        Me.Anzahlung_B.Location = New System.Drawing.Point(149, 66)
        Me.Anzahlung_B.Name = "Anzahlung_B"
        Me.Anzahlung_B.Size = New System.Drawing.Size(100, 21)
        Me.Anzahlung_B.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.GroupBox1B.Controls.Add(Me.Anzahlung_B)
        Me.Kreditbedarf_B.DataType = GetType(Double)
        Me.Kreditbedarf_B.EmptyAsNull = True
        Me.Kreditbedarf_B.ErrorInfo.ShowErrorMessage = False
        Me.Kreditbedarf_B.Location = New System.Drawing.Point(149, 90)
        Me.Kreditbedarf_B.Name = "Kreditbedarf_B"
        Me.Kreditbedarf_B.Size = New System.Drawing.Size(100, 21)
        Me.Kreditbedarf_B.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.GroupBox1B.Controls.Add(Me.Kreditbedarf_B)
        Me.Kreditbedarf_B.ReadOnly = True
        Me.AK_B.ReadOnly = True
        Me.TabPage1.Controls.Add(Me.GroupBox1B)
        'D_Effzins: the effective rate of the difference investment, where the minimum discount stands in the sister form
        Me.D_Effzins.DataType = GetType(String)
        Me.D_Effzins.ReadOnly = True
        Me.D_Effzins.Location = New System.Drawing.Point(149, 20)
        Me.D_Effzins.Name = "D_Effzins"
        Me.D_Effzins.Size = New System.Drawing.Size(110, 21)
        Me.GroupBox6.Controls.Add(Me.D_Effzins)
        Me.Label17.Text = "Effektivzins Differenz"
        Me.Label19.Text = ""
        Me.Label20.Text = ""
        Me.Label21.Text = ""
        Me.Label22.Text = ""
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = CType(resources.GetObject("ToolStrip1.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonNeu, Me.ToolStripButtonSpeichern, Me.Berechnen, Me.p, Me.ToolStripExcel, Me.PDF_Export})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(998, 27)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 104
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
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.BearbeitenToolStripMenuItem, Me.ToolStripMenuItem2})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(998, 24)
        Me.MenuStrip1.TabIndex = 103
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
        'sst
        '
        Me.sst.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TTs, Me.ToolStripStatusLabel1})
        Me.sst.Location = New System.Drawing.Point(0, 685)
        Me.sst.Name = "sst"
        Me.sst.Size = New System.Drawing.Size(998, 22)
        Me.sst.TabIndex = 105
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
        'TabA
        '
        Me.TabA.Controls.Add(Me.TabPage1)
        Me.TabA.Controls.Add(Me.TabPage3)
        Me.TabA.ImageList = Me.ImageList1
        Me.TabA.Location = New System.Drawing.Point(8, 54)
        Me.TabA.Name = "TabA"
        Me.TabA.SelectedIndex = 0
        Me.TabA.Size = New System.Drawing.Size(990, 621)
        Me.TabA.TabIndex = 110
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox2b)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.ErgBox1)
        Me.TabPage1.Controls.Add(Me.ErgBox2)
        Me.TabPage1.Controls.Add(Me.EG)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(982, 594)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Grunddaten"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox2b
        '
        Me.GroupBox2b.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2b.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox2b.Location = New System.Drawing.Point(352, 128)
        Me.GroupBox2b.Name = "GroupBox2b"
        Me.GroupBox2b.Size = New System.Drawing.Size(340, 241)
        Me.GroupBox2b.TabIndex = 122
        Me.GroupBox2b.TabStop = False
        Me.GroupBox2b.Text = "Bank - Kreditkonditionen"
        '
        'Label15
        '
        '
        'EziB
        '
        '
        'Label16
        '
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.Combo1)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(6, 128)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(340, 241)
        Me.GroupBox2.TabIndex = 121
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Händler - Kreditkonditionen"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Combo8)
        Me.GroupBox4.Controls.Add(Me.Label38)
        Me.GroupBox4.Controls.Add(Me.Label37)
        Me.GroupBox4.Controls.Add(Me.Combo7)
        Me.GroupBox4.Controls.Add(Me.Label36)
        Me.GroupBox4.Controls.Add(Me.fgH)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 47)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(332, 188)
        Me.GroupBox4.TabIndex = 137
        Me.GroupBox4.TabStop = False
        '
        'Combo8
        '
        Me.Combo8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo8.FormattingEnabled = True
        Me.Combo8.Items.AddRange(New Object() {"Nachschüssig", "Vorschüssig"})
        Me.Combo8.Location = New System.Drawing.Point(147, 151)
        Me.Combo8.Name = "Combo8"
        Me.Combo8.Size = New System.Drawing.Size(102, 21)
        Me.Combo8.TabIndex = 138
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(4, 154)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(77, 13)
        Me.Label38.TabIndex = 139
        Me.Label38.Text = "Zahlungsweise"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(213, 127)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(43, 13)
        Me.Label37.TabIndex = 137
        Me.Label37.Text = "Monate"
        '
        'Combo7
        '
        Me.Combo7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo7.FormattingEnabled = True
        Me.Combo7.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12"})
        Me.Combo7.Location = New System.Drawing.Point(147, 124)
        Me.Combo7.Name = "Combo7"
        Me.Combo7.Size = New System.Drawing.Size(60, 21)
        Me.Combo7.TabIndex = 135
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(4, 127)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(89, 13)
        Me.Label36.TabIndex = 136
        Me.Label36.Text = "Zahlungsabstand"
        '
        'fgH
        '
        Me.fgH.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgH.ColumnInfo = resources.GetString("fgH.ColumnInfo")
        Me.fgH.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgH.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgH.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgH.Location = New System.Drawing.Point(3, 13)
        Me.fgH.Name = "fgH"
        Me.fgH.Rows.Count = 4
        Me.fgH.Rows.DefaultSize = 18
        Me.fgH.Size = New System.Drawing.Size(265, 105)
        Me.fgH.StyleInfo = resources.GetString("fgH.StyleInfo")
        Me.fgH.TabIndex = 12
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Combo6)
        Me.GroupBox3.Controls.Add(Me.Label34)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Combo2)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Combo4)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.BebGeb)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.combo3)
        Me.GroupBox3.Controls.Add(Me.Label28)
        Me.GroupBox3.Controls.Add(Me.zins)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Ratenzahl)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Location = New System.Drawing.Point(3000, 47)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(287, 181)
        Me.GroupBox3.TabIndex = 136
        Me.GroupBox3.TabStop = False
        '
        'Combo6
        '
        Me.Combo6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo6.FormattingEnabled = True
        Me.Combo6.Items.AddRange(New Object() {"Nachschüssig", "Vorschüssig"})
        Me.Combo6.Location = New System.Drawing.Point(149, 95)
        Me.Combo6.Name = "Combo6"
        Me.Combo6.Size = New System.Drawing.Size(110, 21)
        Me.Combo6.TabIndex = 9
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(6, 98)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(77, 13)
        Me.Label34.TabIndex = 152
        Me.Label34.Text = "Zahlungsweise"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(198, 44)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(43, 13)
        Me.Label11.TabIndex = 150
        Me.Label11.Text = "Monate"
        '
        'Combo2
        '
        Me.Combo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo2.FormattingEnabled = True
        Me.Combo2.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12"})
        Me.Combo2.Location = New System.Drawing.Point(149, 41)
        Me.Combo2.Name = "Combo2"
        Me.Combo2.Size = New System.Drawing.Size(43, 21)
        Me.Combo2.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(6, 44)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(89, 13)
        Me.Label10.TabIndex = 148
        Me.Label10.Text = "Zahlungsabstand"
        '
        'Combo4
        '
        Me.Combo4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo4.FormattingEnabled = True
        Me.Combo4.Items.AddRange(New Object() {"alle gleich", "erste ab", "erste auf", "letzte ab", "letzte auf"})
        Me.Combo4.Location = New System.Drawing.Point(149, 149)
        Me.Combo4.Name = "Combo4"
        Me.Combo4.Size = New System.Drawing.Size(85, 21)
        Me.Combo4.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(6, 152)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(101, 13)
        Me.Label7.TabIndex = 146
        Me.Label7.Text = "Rundung der Raten"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(208, 125)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(18, 13)
        Me.Label3.TabIndex = 145
        Me.Label3.Text = "%"
        '
        'BebGeb
        '
        Me.BebGeb.DataType = GetType(Double)
        Me.BebGeb.EmptyAsNull = True
        Me.BebGeb.ErrorInfo.ShowErrorMessage = False
        Me.BebGeb.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BebGeb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BebGeb.Location = New System.Drawing.Point(149, 122)
        Me.BebGeb.MaxLength = 8
        Me.BebGeb.Name = "BebGeb"
        Me.BebGeb.Size = New System.Drawing.Size(53, 21)
        Me.BebGeb.TabIndex = 10
        Me.BebGeb.Tag = Nothing
        Me.BebGeb.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(6, 125)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(104, 13)
        Me.Label6.TabIndex = 143
        Me.Label6.Text = "Bearbeitungsgebühr"
        '
        'combo3
        '
        Me.combo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.combo3.FormattingEnabled = True
        Me.combo3.Items.AddRange(New Object() {"p.m.", "p.a."})
        Me.combo3.Location = New System.Drawing.Point(149, 68)
        Me.combo3.Name = "combo3"
        Me.combo3.Size = New System.Drawing.Size(53, 21)
        Me.combo3.TabIndex = 7
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(265, 71)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(18, 13)
        Me.Label28.TabIndex = 141
        Me.Label28.Text = "%"
        '
        'zins
        '
        Me.zins.DataType = GetType(Double)
        Me.zins.EmptyAsNull = True
        Me.zins.ErrorInfo.ShowErrorMessage = False
        Me.zins.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zins.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zins.Location = New System.Drawing.Point(209, 68)
        Me.zins.MaxLength = 8
        Me.zins.Name = "zins"
        Me.zins.Size = New System.Drawing.Size(50, 21)
        Me.zins.TabIndex = 8
        Me.zins.Tag = Nothing
        Me.zins.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(6, 71)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 139
        Me.Label4.Text = "Kreditzins"
        '
        'Ratenzahl
        '
        Me.Ratenzahl.DataType = GetType(Short)
        Me.Ratenzahl.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.UseInteger
        Me.Ratenzahl.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.DecimalPlaces Or C1.Win.C1Input.FormatInfoInheritFlags.ThousandsSeparator) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.PadChar) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.PadWithZero) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.MaxIntegerDigits), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Ratenzahl.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.UseInteger
        Me.Ratenzahl.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.DecimalPlaces Or C1.Win.C1Input.FormatInfoInheritFlags.ThousandsSeparator) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.PadChar) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.PadWithZero) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.MaxIntegerDigits), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Ratenzahl.EmptyAsNull = True
        Me.Ratenzahl.ErrorInfo.ShowErrorMessage = False
        Me.Ratenzahl.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ratenzahl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Ratenzahl.Location = New System.Drawing.Point(149, 14)
        Me.Ratenzahl.MaxLength = 8
        Me.Ratenzahl.Name = "Ratenzahl"
        Me.Ratenzahl.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.Fractional
        Me.Ratenzahl.Size = New System.Drawing.Size(43, 21)
        Me.Ratenzahl.TabIndex = 5
        Me.Ratenzahl.Tag = Nothing
        Me.Ratenzahl.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(6, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 13)
        Me.Label5.TabIndex = 138
        Me.Label5.Text = "Anzahl der Raten"
        '
        'Combo1
        '
        Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo1.FormattingEnabled = True
        Me.Combo1.Items.AddRange(New Object() {"sind gegeben", "berechnen"})
        Me.Combo1.Location = New System.Drawing.Point(152, 20)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.Size = New System.Drawing.Size(112, 21)
        Me.Combo1.TabIndex = 4
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(7, 23)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(61, 13)
        Me.Label14.TabIndex = 134
        Me.Label14.Text = "Kreditraten"
        '
        'ErgBox1
        '
        Me.ErgBox1.Controls.Add(Me.B_Effzins)
        Me.ErgBox1.Controls.Add(Me.Label21)
        Me.ErgBox1.Controls.Add(Me.Label22)
        Me.ErgBox1.Controls.Add(Me.Label19)
        Me.ErgBox1.Controls.Add(Me.Label20)
        Me.ErgBox1.Controls.Add(Me.Label57)
        Me.ErgBox1.Controls.Add(Me.Label42)
        Me.ErgBox1.Controls.Add(Me.Label44)
        Me.ErgBox1.Controls.Add(Me.Label46)
        Me.ErgBox1.Controls.Add(Me.B_Gesamtkosten)
        Me.ErgBox1.Controls.Add(Me.Label48)
        Me.ErgBox1.Controls.Add(Me.B_Anzahlung)
        Me.ErgBox1.Controls.Add(Me.Label54)
        Me.ErgBox1.Controls.Add(Me.Label55)
        Me.ErgBox1.Controls.Add(Me.B_Gesamtraten)
        Me.ErgBox1.Controls.Add(Me.Label56)
        Me.ErgBox1.Controls.Add(Me.Label53)
        Me.ErgBox1.Controls.Add(Me.Label52)
        Me.ErgBox1.Controls.Add(Me.Label51)
        Me.ErgBox1.Controls.Add(Me.Label50)
        Me.ErgBox1.Controls.Add(Me.H_effzins)
        Me.ErgBox1.Controls.Add(Me.H_Gesamtkosten)
        Me.ErgBox1.Controls.Add(Me.Label43)
        Me.ErgBox1.Controls.Add(Me.H_Anzahlung)
        Me.ErgBox1.Controls.Add(Me.Label45)
        Me.ErgBox1.Controls.Add(Me.Label47)
        Me.ErgBox1.Controls.Add(Me.H_Gesamtraten)
        Me.ErgBox1.Controls.Add(Me.Label49)
        Me.ErgBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErgBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.ErgBox1.Location = New System.Drawing.Point(699, 6)
        Me.ErgBox1.Name = "ErgBox1"
        Me.ErgBox1.Size = New System.Drawing.Size(275, 363)
        Me.ErgBox1.TabIndex = 106
        Me.ErgBox1.TabStop = False
        Me.ErgBox1.Text = "Ergebnis"
        '
        'B_Effzins
        '
        Me.B_Effzins.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.DecimalPlaces Or C1.Win.C1Input.FormatInfoInheritFlags.ThousandsSeparator) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.PadChar) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.PadWithZero) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.MaxIntegerDigits), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.B_Effzins.EmptyAsNull = True
        Me.B_Effzins.ErrorInfo.ShowErrorMessage = False
        Me.B_Effzins.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Effzins.ForeColor = System.Drawing.SystemColors.ControlText
        Me.B_Effzins.Location = New System.Drawing.Point(147, 318)
        Me.B_Effzins.MaxLength = 7
        Me.B_Effzins.Name = "B_Effzins"
        Me.B_Effzins.ReadOnly = True
        Me.B_Effzins.Size = New System.Drawing.Size(102, 21)
        Me.B_Effzins.TabIndex = 151
        Me.B_Effzins.TabStop = False
        Me.B_Effzins.Tag = Nothing
        Me.B_Effzins.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(255, 213)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(13, 13)
        Me.Label21.TabIndex = 150
        Me.Label21.Text = "€"
        '
        'B_AK
        '
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(12, 213)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(105, 13)
        Me.Label22.TabIndex = 149
        Me.Label22.Text = "Anschaffungskosten"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(255, 44)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(13, 13)
        Me.Label19.TabIndex = 147
        Me.Label19.Text = "€"
        '
        'H_AK
        '
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(12, 44)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(105, 13)
        Me.Label20.TabIndex = 146
        Me.Label20.Text = "Anschaffungskosten"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Tahoma", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label57.Location = New System.Drawing.Point(12, 186)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(69, 13)
        Me.Label57.TabIndex = 144
        Me.Label57.Text = "Bankkredit"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label42.Location = New System.Drawing.Point(255, 294)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(13, 13)
        Me.Label42.TabIndex = 143
        Me.Label42.Text = "€"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label44.Location = New System.Drawing.Point(255, 269)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(13, 13)
        Me.Label44.TabIndex = 142
        Me.Label44.Text = "€"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Location = New System.Drawing.Point(255, 240)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(13, 13)
        Me.Label46.TabIndex = 141
        Me.Label46.Text = "€"
        '
        'B_Gesamtkosten
        '
        Me.B_Gesamtkosten.DataType = GetType(Double)
        Me.B_Gesamtkosten.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.FloatingPoint
        Me.B_Gesamtkosten.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.DecimalPlaces Or C1.Win.C1Input.FormatInfoInheritFlags.ThousandsSeparator) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.PadChar) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.PadWithZero) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.MaxIntegerDigits), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.B_Gesamtkosten.EmptyAsNull = True
        Me.B_Gesamtkosten.ErrorInfo.ShowErrorMessage = False
        Me.B_Gesamtkosten.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Gesamtkosten.ForeColor = System.Drawing.SystemColors.ControlText
        Me.B_Gesamtkosten.Location = New System.Drawing.Point(147, 291)
        Me.B_Gesamtkosten.MaxLength = 8
        Me.B_Gesamtkosten.Name = "B_Gesamtkosten"
        Me.B_Gesamtkosten.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.Fractional
        Me.B_Gesamtkosten.ReadOnly = True
        Me.B_Gesamtkosten.Size = New System.Drawing.Size(102, 21)
        Me.B_Gesamtkosten.TabIndex = 138
        Me.B_Gesamtkosten.TabStop = False
        Me.B_Gesamtkosten.Tag = Nothing
        Me.B_Gesamtkosten.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label48.Location = New System.Drawing.Point(12, 294)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(103, 13)
        Me.Label48.TabIndex = 139
        Me.Label48.Text = "= Gesamtzahlungen"
        '
        'B_Anzahlung
        '
        Me.B_Anzahlung.DataType = GetType(Double)
        Me.B_Anzahlung.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.FloatingPoint
        Me.B_Anzahlung.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.DecimalPlaces Or C1.Win.C1Input.FormatInfoInheritFlags.ThousandsSeparator) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.PadChar) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.PadWithZero) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.MaxIntegerDigits), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.B_Anzahlung.EmptyAsNull = True
        Me.B_Anzahlung.ErrorInfo.ShowErrorMessage = False
        Me.B_Anzahlung.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Anzahlung.ForeColor = System.Drawing.SystemColors.ControlText
        Me.B_Anzahlung.Location = New System.Drawing.Point(147, 264)
        Me.B_Anzahlung.MaxLength = 8
        Me.B_Anzahlung.Name = "B_Anzahlung"
        Me.B_Anzahlung.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.Fractional
        Me.B_Anzahlung.ReadOnly = True
        Me.B_Anzahlung.Size = New System.Drawing.Size(102, 21)
        Me.B_Anzahlung.TabIndex = 136
        Me.B_Anzahlung.TabStop = False
        Me.B_Anzahlung.Tag = Nothing
        Me.B_Anzahlung.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label54.Location = New System.Drawing.Point(12, 267)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(68, 13)
        Me.Label54.TabIndex = 137
        Me.Label54.Text = "+ Anzahlung"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label55.Location = New System.Drawing.Point(12, 321)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(62, 13)
        Me.Label55.TabIndex = 135
        Me.Label55.Text = "Effektivzins"
        '
        'B_Gesamtraten
        '
        Me.B_Gesamtraten.DataType = GetType(Double)
        Me.B_Gesamtraten.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.FloatingPoint
        Me.B_Gesamtraten.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.DecimalPlaces Or C1.Win.C1Input.FormatInfoInheritFlags.ThousandsSeparator) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.PadChar) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.PadWithZero) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.MaxIntegerDigits), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.B_Gesamtraten.EmptyAsNull = True
        Me.B_Gesamtraten.ErrorInfo.ShowErrorMessage = False
        Me.B_Gesamtraten.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Gesamtraten.ForeColor = System.Drawing.SystemColors.ControlText
        Me.B_Gesamtraten.Location = New System.Drawing.Point(147, 237)
        Me.B_Gesamtraten.MaxLength = 8
        Me.B_Gesamtraten.Name = "B_Gesamtraten"
        Me.B_Gesamtraten.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.Fractional
        Me.B_Gesamtraten.ReadOnly = True
        Me.B_Gesamtraten.Size = New System.Drawing.Size(102, 21)
        Me.B_Gesamtraten.TabIndex = 133
        Me.B_Gesamtraten.TabStop = False
        Me.B_Gesamtraten.Tag = Nothing
        Me.B_Gesamtraten.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label56.Location = New System.Drawing.Point(12, 240)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(98, 13)
        Me.Label56.TabIndex = 134
        Me.Label56.Text = "Summe Kreditraten"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label53.Location = New System.Drawing.Point(255, 125)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(13, 13)
        Me.Label53.TabIndex = 132
        Me.Label53.Text = "€"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label52.Location = New System.Drawing.Point(255, 100)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(13, 13)
        Me.Label52.TabIndex = 131
        Me.Label52.Text = "€"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label51.Location = New System.Drawing.Point(255, 71)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(13, 13)
        Me.Label51.TabIndex = 130
        Me.Label51.Text = "€"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Tahoma", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label50.Location = New System.Drawing.Point(12, 22)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(88, 13)
        Me.Label50.TabIndex = 129
        Me.Label50.Text = "Händlerkredit:"
        '
        'H_effzins
        '
        Me.H_effzins.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.DecimalPlaces Or C1.Win.C1Input.FormatInfoInheritFlags.ThousandsSeparator) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.PadChar) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.PadWithZero) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.MaxIntegerDigits), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.H_effzins.EmptyAsNull = True
        Me.H_effzins.ErrorInfo.ShowErrorMessage = False
        Me.H_effzins.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.H_effzins.ForeColor = System.Drawing.SystemColors.ControlText
        Me.H_effzins.Location = New System.Drawing.Point(147, 149)
        Me.H_effzins.MaxLength = 7
        Me.H_effzins.Name = "H_effzins"
        Me.H_effzins.ReadOnly = True
        Me.H_effzins.Size = New System.Drawing.Size(102, 21)
        Me.H_effzins.TabIndex = 128
        Me.H_effzins.TabStop = False
        Me.H_effzins.Tag = Nothing
        Me.H_effzins.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'H_Gesamtkosten
        '
        Me.H_Gesamtkosten.DataType = GetType(Double)
        Me.H_Gesamtkosten.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.FloatingPoint
        Me.H_Gesamtkosten.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.DecimalPlaces Or C1.Win.C1Input.FormatInfoInheritFlags.ThousandsSeparator) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.PadChar) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.PadWithZero) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.MaxIntegerDigits), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.H_Gesamtkosten.EmptyAsNull = True
        Me.H_Gesamtkosten.ErrorInfo.ShowErrorMessage = False
        Me.H_Gesamtkosten.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.H_Gesamtkosten.ForeColor = System.Drawing.SystemColors.ControlText
        Me.H_Gesamtkosten.Location = New System.Drawing.Point(147, 122)
        Me.H_Gesamtkosten.MaxLength = 8
        Me.H_Gesamtkosten.Name = "H_Gesamtkosten"
        Me.H_Gesamtkosten.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.Fractional
        Me.H_Gesamtkosten.ReadOnly = True
        Me.H_Gesamtkosten.Size = New System.Drawing.Size(102, 21)
        Me.H_Gesamtkosten.TabIndex = 125
        Me.H_Gesamtkosten.TabStop = False
        Me.H_Gesamtkosten.Tag = Nothing
        Me.H_Gesamtkosten.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label43.Location = New System.Drawing.Point(12, 125)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(103, 13)
        Me.Label43.TabIndex = 126
        Me.Label43.Text = "= Gesamtzahlungen"
        '
        'H_Anzahlung
        '
        Me.H_Anzahlung.DataType = GetType(Double)
        Me.H_Anzahlung.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.FloatingPoint
        Me.H_Anzahlung.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.DecimalPlaces Or C1.Win.C1Input.FormatInfoInheritFlags.ThousandsSeparator) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.PadChar) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.PadWithZero) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.MaxIntegerDigits), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.H_Anzahlung.EmptyAsNull = True
        Me.H_Anzahlung.ErrorInfo.ShowErrorMessage = False
        Me.H_Anzahlung.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.H_Anzahlung.ForeColor = System.Drawing.SystemColors.ControlText
        Me.H_Anzahlung.Location = New System.Drawing.Point(147, 95)
        Me.H_Anzahlung.MaxLength = 8
        Me.H_Anzahlung.Name = "H_Anzahlung"
        Me.H_Anzahlung.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.Fractional
        Me.H_Anzahlung.ReadOnly = True
        Me.H_Anzahlung.Size = New System.Drawing.Size(102, 21)
        Me.H_Anzahlung.TabIndex = 122
        Me.H_Anzahlung.TabStop = False
        Me.H_Anzahlung.Tag = Nothing
        Me.H_Anzahlung.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label45.Location = New System.Drawing.Point(12, 98)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(68, 13)
        Me.Label45.TabIndex = 123
        Me.Label45.Text = "+ Anzahlung"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label47.Location = New System.Drawing.Point(12, 152)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(62, 13)
        Me.Label47.TabIndex = 120
        Me.Label47.Text = "Effektivzins"
        '
        'H_Gesamtraten
        '
        Me.H_Gesamtraten.DataType = GetType(Double)
        Me.H_Gesamtraten.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.FloatingPoint
        Me.H_Gesamtraten.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.DecimalPlaces Or C1.Win.C1Input.FormatInfoInheritFlags.ThousandsSeparator) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.PadChar) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.PadWithZero) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.MaxIntegerDigits), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.H_Gesamtraten.EmptyAsNull = True
        Me.H_Gesamtraten.ErrorInfo.ShowErrorMessage = False
        Me.H_Gesamtraten.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.H_Gesamtraten.ForeColor = System.Drawing.SystemColors.ControlText
        Me.H_Gesamtraten.Location = New System.Drawing.Point(147, 68)
        Me.H_Gesamtraten.MaxLength = 8
        Me.H_Gesamtraten.Name = "H_Gesamtraten"
        Me.H_Gesamtraten.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.Fractional
        Me.H_Gesamtraten.ReadOnly = True
        Me.H_Gesamtraten.Size = New System.Drawing.Size(102, 21)
        Me.H_Gesamtraten.TabIndex = 116
        Me.H_Gesamtraten.TabStop = False
        Me.H_Gesamtraten.Tag = Nothing
        Me.H_Gesamtraten.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label49.Location = New System.Drawing.Point(12, 71)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(98, 13)
        Me.Label49.TabIndex = 117
        Me.Label49.Text = "Summe Kreditraten"
        '
        'ErgBox2
        '
        Me.ErgBox2.Controls.Add(Me.fgG)
        Me.ErgBox2.Controls.Add(Me.GroupBox6)
        Me.ErgBox2.Controls.Add(Me.fg_EffD)
        Me.ErgBox2.Controls.Add(Me.fg_D)
        Me.ErgBox2.Controls.Add(Me.fg_EffH)
        Me.ErgBox2.Controls.Add(Me.fg_B)
        Me.ErgBox2.Controls.Add(Me.Combo5)
        Me.ErgBox2.Controls.Add(Me.Label18)
        Me.ErgBox2.Controls.Add(Me.fg_EFFB)
        Me.ErgBox2.Controls.Add(Me.fg_H)
        Me.ErgBox2.Location = New System.Drawing.Point(6, 394)
        Me.ErgBox2.Name = "ErgBox2"
        Me.ErgBox2.Size = New System.Drawing.Size(968, 195)
        Me.ErgBox2.TabIndex = 105
        Me.ErgBox2.TabStop = False
        '
        'fgG
        '
        Me.fgG.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgG.ColumnInfo = "10,1,0,0,0,90,Columns:"
        Me.fgG.Location = New System.Drawing.Point(10000, 10000)
        Me.fgG.Name = "fgG"
        Me.fgG.Rows.Count = 100
        Me.fgG.Rows.DefaultSize = 18
        Me.fgG.Rows.Fixed = 0
        Me.fgG.Size = New System.Drawing.Size(72, 47)
        Me.fgG.StyleInfo = resources.GetString("fgG.StyleInfo")
        Me.fgG.TabIndex = 123
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label17)
        Me.GroupBox6.Controls.Add(Me.Hinweis)
        Me.GroupBox6.Controls.Add(Me.Label58)
        Me.GroupBox6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox6.Location = New System.Drawing.Point(693, 16)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(268, 173)
        Me.GroupBox6.TabIndex = 122
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Vergleich"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(255, 23)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(13, 13)
        Me.Label17.TabIndex = 151
        Me.Label17.Text = "€"
        '
        'Erg_Rabatt
        '
        '
        'Hinweis
        '
        Me.Hinweis.BackColor = System.Drawing.Color.Yellow
        Me.Hinweis.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Hinweis.Location = New System.Drawing.Point(15, 47)
        Me.Hinweis.Multiline = True
        Me.Hinweis.Name = "Hinweis"
        Me.Hinweis.Size = New System.Drawing.Size(234, 120)
        Me.Hinweis.TabIndex = 149
        Me.Hinweis.Tag = Nothing
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label58.Location = New System.Drawing.Point(12, 23)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(74, 13)
        Me.Label58.TabIndex = 147
        Me.Label58.Text = "Mindestrabatt"
        '
        'fg_EffD
        '
        Me.fg_EffD.AllowEditing = False
        Me.fg_EffD.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg_EffD.ColumnInfo = "10,1,0,0,0,90,Columns:"
        Me.fg_EffD.Location = New System.Drawing.Point(10000, 10000)
        Me.fg_EffD.Name = "fg_EffD"
        Me.fg_EffD.Rows.DefaultSize = 18
        Me.fg_EffD.Size = New System.Drawing.Size(612, 149)
        Me.fg_EffD.StyleInfo = resources.GetString("fg_EffD.StyleInfo")
        Me.fg_EffD.TabIndex = 121
        '
        'fg_D
        '
        Me.fg_D.AllowEditing = False
        Me.fg_D.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg_D.ColumnInfo = "10,1,0,0,0,90,Columns:"
        Me.fg_D.Location = New System.Drawing.Point(10000, 10000)
        Me.fg_D.Name = "fg_D"
        Me.fg_D.Rows.DefaultSize = 18
        Me.fg_D.Size = New System.Drawing.Size(779, 149)
        Me.fg_D.StyleInfo = resources.GetString("fg_D.StyleInfo")
        Me.fg_D.TabIndex = 120
        '
        'fg_EffH
        '
        Me.fg_EffH.AllowEditing = False
        Me.fg_EffH.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg_EffH.ColumnInfo = "10,1,0,0,0,90,Columns:"
        Me.fg_EffH.Location = New System.Drawing.Point(10000, 10000)
        Me.fg_EffH.Name = "fg_EffH"
        Me.fg_EffH.Rows.DefaultSize = 18
        Me.fg_EffH.Size = New System.Drawing.Size(56, 47)
        Me.fg_EffH.StyleInfo = resources.GetString("fg_EffH.StyleInfo")
        Me.fg_EffH.TabIndex = 119
        '
        'fg_B
        '
        Me.fg_B.AllowEditing = False
        Me.fg_B.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg_B.ColumnInfo = "10,1,0,0,0,90,Columns:"
        Me.fg_B.Location = New System.Drawing.Point(10000, 10000)
        Me.fg_B.Name = "fg_B"
        Me.fg_B.Rows.DefaultSize = 18
        Me.fg_B.Size = New System.Drawing.Size(779, 180)
        Me.fg_B.StyleInfo = resources.GetString("fg_B.StyleInfo")
        Me.fg_B.TabIndex = 118
        '
        'Combo5
        '
        Me.Combo5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo5.FormattingEnabled = True
        Me.Combo5.Items.AddRange(New Object() {"Zahlungsreihe Händlerkredit", "Effektivzinssatzherleitung Händlerkredit", "Zahlungsreihe Bankkredit", "Effektivzinssatzherleitung Bankkredit", "Zahlungsreihe Differenz", "Effektivzinssatzherleitung Differenz", "Eingaben und Ergebnis"})
        Me.Combo5.Location = New System.Drawing.Point(156, 13)
        Me.Combo5.Name = "Combo5"
        Me.Combo5.Size = New System.Drawing.Size(277, 21)
        Me.Combo5.TabIndex = 13
        Me.Combo5.TabStop = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(6, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(85, 13)
        Me.Label18.TabIndex = 115
        Me.Label18.Text = "Ergebnisanzeige"
        '
        'fg_EFFB
        '
        Me.fg_EFFB.AllowEditing = False
        Me.fg_EFFB.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg_EFFB.ColumnInfo = "10,1,0,0,0,90,Columns:"
        Me.fg_EFFB.Location = New System.Drawing.Point(10000, 10000)
        Me.fg_EFFB.Name = "fg_EFFB"
        Me.fg_EFFB.Rows.DefaultSize = 18
        Me.fg_EFFB.Size = New System.Drawing.Size(56, 47)
        Me.fg_EFFB.StyleInfo = resources.GetString("fg_EFFB.StyleInfo")
        Me.fg_EFFB.TabIndex = 113
        '
        'fg_H
        '
        Me.fg_H.AllowEditing = False
        Me.fg_H.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg_H.ColumnInfo = "10,1,0,0,0,90,Columns:"
        Me.fg_H.Location = New System.Drawing.Point(6, 40)
        Me.fg_H.Name = "fg_H"
        Me.fg_H.Rows.DefaultSize = 18
        Me.fg_H.Size = New System.Drawing.Size(640, 149)
        Me.fg_H.StyleInfo = resources.GetString("fg_H.StyleInfo")
        Me.fg_H.TabIndex = 101
        '
        'EG
        '
        Me.EG.ColumnInfo = "10,1,0,0,0,90,Columns:"
        Me.EG.Location = New System.Drawing.Point(10000, 10000)
        Me.EG.Name = "EG"
        Me.EG.Rows.DefaultSize = 18
        Me.EG.Size = New System.Drawing.Size(65, 48)
        Me.EG.StyleInfo = resources.GetString("EG.StyleInfo")
        Me.EG.TabIndex = 98
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Anzahlung)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Kreditbedarf)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.AK)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(340, 116)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Kreditbedarf"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(260, 49)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(13, 13)
        Me.Label9.TabIndex = 119
        Me.Label9.Text = "€"
        '
        'Anzahlung
        '
        Me.Anzahlung.DataType = GetType(Double)
        Me.Anzahlung.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.FloatingPoint
        Me.Anzahlung.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.DecimalPlaces Or C1.Win.C1Input.FormatInfoInheritFlags.ThousandsSeparator) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.PadChar) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.PadWithZero) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.MaxIntegerDigits), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Anzahlung.EmptyAsNull = True
        Me.Anzahlung.ErrorInfo.ShowErrorMessage = False
        Me.Anzahlung.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Anzahlung.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Anzahlung.Location = New System.Drawing.Point(152, 46)
        Me.Anzahlung.MaxLength = 8
        Me.Anzahlung.Name = "Anzahlung"
        Me.Anzahlung.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.Fractional
        Me.Anzahlung.Size = New System.Drawing.Size(102, 21)
        Me.Anzahlung.TabIndex = 2
        Me.Anzahlung.Tag = Nothing
        Me.Anzahlung.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(13, 49)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(75, 13)
        Me.Label8.TabIndex = 106
        Me.Label8.Text = "./.  Anzahlung"
        '
        'Kreditbedarf
        '
        Me.Kreditbedarf.DataType = GetType(Double)
        Me.Kreditbedarf.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.FloatingPoint
        Me.Kreditbedarf.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.DecimalPlaces Or C1.Win.C1Input.FormatInfoInheritFlags.ThousandsSeparator) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.PadChar) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.PadWithZero) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.MaxIntegerDigits), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Kreditbedarf.EmptyAsNull = True
        Me.Kreditbedarf.ErrorInfo.ShowErrorMessage = False
        Me.Kreditbedarf.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Kreditbedarf.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Kreditbedarf.Location = New System.Drawing.Point(152, 73)
        Me.Kreditbedarf.MaxLength = 8
        Me.Kreditbedarf.Name = "Kreditbedarf"
        Me.Kreditbedarf.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.Fractional
        Me.Kreditbedarf.ReadOnly = True
        Me.Kreditbedarf.Size = New System.Drawing.Size(102, 21)
        Me.Kreditbedarf.TabIndex = 3
        Me.Kreditbedarf.TabStop = False
        Me.Kreditbedarf.Tag = Nothing
        Me.Kreditbedarf.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(260, 76)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(13, 13)
        Me.Label1.TabIndex = 63
        Me.Label1.Text = "€"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(13, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 13)
        Me.Label2.TabIndex = 62
        Me.Label2.Text = "Kreditbetrag"
        '
        'AK
        '
        Me.AK.DataType = GetType(Double)
        Me.AK.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.FloatingPoint
        Me.AK.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.DecimalPlaces Or C1.Win.C1Input.FormatInfoInheritFlags.ThousandsSeparator) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.PadChar) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.PadWithZero) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.MaxIntegerDigits), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.AK.EmptyAsNull = True
        Me.AK.ErrorInfo.ShowErrorMessage = False
        Me.AK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AK.Location = New System.Drawing.Point(152, 19)
        Me.AK.MaxLength = 8
        Me.AK.Name = "AK"
        Me.AK.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.Fractional
        Me.AK.Size = New System.Drawing.Size(102, 21)
        Me.AK.TabIndex = 1
        Me.AK.Tag = Nothing
        Me.AK.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(260, 22)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(13, 13)
        Me.Label12.TabIndex = 38
        Me.Label12.Text = "€"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(13, 22)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(114, 13)
        Me.Label13.TabIndex = 37
        Me.Label13.Text = "Kaufpreis Autohändler"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Notiz)
        Me.TabPage3.Location = New System.Drawing.Point(4, 23)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(982, 594)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Notizen"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Notiz
        '
        Me.Notiz.Location = New System.Drawing.Point(13, 3)
        Me.Notiz.Multiline = True
        Me.Notiz.Name = "Notiz"
        Me.Notiz.Size = New System.Drawing.Size(723, 433)
        Me.Notiz.TabIndex = 1
        Me.Notiz.Tag = Nothing
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "ARW02DN.ico")
        '
        'Mindestrabatt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(998, 707)
        Me.Controls.Add(Me.TabA)
        Me.Controls.Add(Me.sst)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.HelpProvider1.SetHelpKeyword(Me, "Mindestrabatt")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.KeywordIndex)
        Me.HelpProvider1.SetHelpString(Me, "Mindestrabatt")
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Kfz_Finanzierung"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Kfz-Finanzierung versus Barkauf"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.sst.ResumeLayout(False)
        Me.sst.PerformLayout()
        Me.TabA.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox2b.ResumeLayout(False)
        Me.GroupBox2b.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.fgH, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.BebGeb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.zins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ratenzahl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ErgBox1.ResumeLayout(False)
        Me.ErgBox1.PerformLayout()
        CType(Me.B_Effzins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.B_Gesamtkosten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.B_Anzahlung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.B_Gesamtraten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.H_effzins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.H_Gesamtkosten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.H_Anzahlung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.H_Gesamtraten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ErgBox2.ResumeLayout(False)
        Me.ErgBox2.PerformLayout()
        CType(Me.fgG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.Hinweis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fg_EffD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fg_D, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fg_EffH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fg_B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fg_EFFB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fg_H, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Anzahlung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Kreditbedarf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.Notiz, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
