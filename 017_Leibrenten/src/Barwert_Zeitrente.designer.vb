Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input

Partial Class Barwert_Zeitrente
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Barwert_Zeitrente))
        Me.TabA = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.ErgBox = New System.Windows.Forms.GroupBox
        Me.fgG = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.fgT = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Barwert = New C1.Win.C1Input.C1TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.check2 = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Minsparrate = New C1.Win.C1Input.C1TextBox
        Me.Maxsparrate = New C1.Win.C1Input.C1TextBox
        Me.DynAnz = New C1.Win.C1Input.C1TextBox
        Me.check5 = New System.Windows.Forms.CheckBox
        Me.check4 = New System.Windows.Forms.CheckBox
        Me.check3 = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Delta2 = New C1.Win.C1Input.C1TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Delta = New C1.Win.C1Input.C1TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Anzahl = New C1.Win.C1Input.C1TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Ende_Datum = New C1.Win.C1Input.C1DateEdit
        Me.Label21 = New System.Windows.Forms.Label
        Me.check1 = New System.Windows.Forms.CheckBox
        Me.Zins = New C1.Win.C1Input.C1TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.combo1 = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Betrag = New C1.Win.C1Input.C1TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.ratdatum1 = New C1.Win.C1Input.C1DateEdit
        Me.Label1 = New System.Windows.Forms.Label
        Me.Anfdatum = New C1.Win.C1Input.C1DateEdit
        Me.Label11 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Notiz = New C1.Win.C1Input.C1TextBox
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButtonNeu = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButtonSpeichern = New System.Windows.Forms.ToolStripButton
        Me.Berechnen = New System.Windows.Forms.ToolStripSplitButton
        Me.BarwertZumBewertungsstichtagToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BarwerttabelleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.p = New System.Windows.Forms.ToolStripSplitButton
        Me.KurzergebnisToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.BerechnungstableauToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripExcel = New System.Windows.Forms.ToolStripSplitButton
        Me.KurzergebnisToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.BerechnungstableauToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.PDF_Export = New System.Windows.Forms.ToolStripSplitButton
        Me.KurzergebnisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BerechnungstableauToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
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
        Me.sst = New System.Windows.Forms.StatusStrip
        Me.TTs = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.BookA = New C1.C1Excel.C1XLBook
        Me.C1PdfDocument1 = New C1.C1Pdf.C1PdfDocument
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.EG = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.PBox = New System.Windows.Forms.PictureBox
        Me.TabA.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.ErgBox.SuspendLayout()
        CType(Me.fgG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Barwert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.Minsparrate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Maxsparrate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DynAnz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Delta2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Delta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Anzahl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Ende_Datum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Zins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Betrag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ratdatum1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Anfdatum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.Notiz, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.sst.SuspendLayout()
        CType(Me.EG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabA
        '
        Me.TabA.Controls.Add(Me.TabPage1)
        Me.TabA.Controls.Add(Me.TabPage3)
        Me.TabA.ImageList = Me.ImageList1
        Me.TabA.Location = New System.Drawing.Point(12, 54)
        Me.TabA.Name = "TabA"
        Me.TabA.SelectedIndex = 0
        Me.TabA.Size = New System.Drawing.Size(988, 607)
        Me.TabA.TabIndex = 93
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.ErgBox)
        Me.TabPage1.Controls.Add(Me.check2)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(980, 580)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Grunddaten"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'ErgBox
        '
        Me.ErgBox.Controls.Add(Me.fgG)
        Me.ErgBox.Controls.Add(Me.fgT)
        Me.ErgBox.Controls.Add(Me.Barwert)
        Me.ErgBox.Controls.Add(Me.Label22)
        Me.ErgBox.Controls.Add(Me.fg)
        Me.ErgBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErgBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.ErgBox.Location = New System.Drawing.Point(6, 212)
        Me.ErgBox.Name = "ErgBox"
        Me.ErgBox.Size = New System.Drawing.Size(968, 304)
        Me.ErgBox.TabIndex = 96
        Me.ErgBox.TabStop = False
        Me.ErgBox.Text = "Rechnerische Herleitung"
        '
        'fgG
        '
        Me.fgG.ColumnInfo = "10,1,0,0,0,85,Columns:"
        Me.fgG.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgG.Location = New System.Drawing.Point(10000, 10000)
        Me.fgG.Name = "fgG"
        Me.fgG.Rows.Count = 100
        Me.fgG.Rows.DefaultSize = 17
        Me.fgG.Rows.Fixed = 0
        Me.fgG.Size = New System.Drawing.Size(72, 47)
        Me.fgG.StyleInfo = resources.GetString("fgG.StyleInfo")
        Me.fgG.TabIndex = 112
        '
        'fgT
        '
        Me.fgT.AllowEditing = False
        Me.fgT.ColumnInfo = "10,1,0,0,0,85,Columns:"
        Me.fgT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgT.Location = New System.Drawing.Point(10000, 10000)
        Me.fgT.Name = "fgT"
        Me.fgT.Rows.DefaultSize = 17
        Me.fgT.Size = New System.Drawing.Size(56, 268)
        Me.fgT.StyleInfo = resources.GetString("fgT.StyleInfo")
        Me.fgT.TabIndex = 111
        '
        'Barwert
        '
        Me.Barwert.DataType = GetType(Double)
        Me.Barwert.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.Barwert.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Barwert.EmptyAsNull = True
        Me.Barwert.ErrorInfo.ShowErrorMessage = False
        Me.Barwert.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Barwert.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Barwert.Location = New System.Drawing.Point(707, 22)
        Me.Barwert.MaxLength = 7
        Me.Barwert.Name = "Barwert"
        Me.Barwert.ReadOnly = True
        Me.Barwert.Size = New System.Drawing.Size(88, 21)
        Me.Barwert.TabIndex = 102
        Me.Barwert.TabStop = False
        Me.Barwert.Tag = Nothing
        Me.Barwert.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(656, 25)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(45, 13)
        Me.Label22.TabIndex = 100
        Me.Label22.Text = "Barwert"
        '
        'fg
        '
        Me.fg.AllowEditing = False
        Me.fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg.ColumnInfo = "10,1,0,0,0,85,Columns:"
        Me.fg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fg.Location = New System.Drawing.Point(6, 25)
        Me.fg.Name = "fg"
        Me.fg.Rows.DefaultSize = 17
        Me.fg.Size = New System.Drawing.Size(622, 268)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 97
        '
        'check2
        '
        Me.check2.AutoSize = True
        Me.check2.Location = New System.Drawing.Point(525, 15)
        Me.check2.Name = "check2"
        Me.check2.Size = New System.Drawing.Size(167, 17)
        Me.check2.TabIndex = 7
        Me.check2.Text = "Dynamisierung der Zahlungen"
        Me.check2.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.Minsparrate)
        Me.GroupBox2.Controls.Add(Me.Maxsparrate)
        Me.GroupBox2.Controls.Add(Me.DynAnz)
        Me.GroupBox2.Controls.Add(Me.check5)
        Me.GroupBox2.Controls.Add(Me.check4)
        Me.GroupBox2.Controls.Add(Me.check3)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Delta2)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Delta)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Anzahl)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Location = New System.Drawing.Point(525, 38)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(449, 168)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(273, 141)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(13, 13)
        Me.Label20.TabIndex = 54
        Me.Label20.Text = "€"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(273, 118)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(13, 13)
        Me.Label19.TabIndex = 53
        Me.Label19.Text = "€"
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
        Me.Minsparrate.TabIndex = 22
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
        Me.Maxsparrate.TabIndex = 20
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
        Me.DynAnz.TabIndex = 18
        Me.DynAnz.Tag = Nothing
        Me.DynAnz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'check5
        '
        Me.check5.AutoSize = True
        Me.check5.Location = New System.Drawing.Point(9, 140)
        Me.check5.Name = "check5"
        Me.check5.Size = New System.Drawing.Size(114, 17)
        Me.check5.TabIndex = 21
        Me.check5.Text = "Minimale Rente >="
        Me.check5.UseVisualStyleBackColor = True
        '
        'check4
        '
        Me.check4.AutoSize = True
        Me.check4.Location = New System.Drawing.Point(9, 117)
        Me.check4.Name = "check4"
        Me.check4.Size = New System.Drawing.Size(117, 17)
        Me.check4.TabIndex = 19
        Me.check4.Text = "Maximale Rente <="
        Me.check4.UseVisualStyleBackColor = True
        '
        'check3
        '
        Me.check3.AutoSize = True
        Me.check3.Location = New System.Drawing.Point(9, 94)
        Me.check3.Name = "check3"
        Me.check3.Size = New System.Drawing.Size(164, 17)
        Me.check3.TabIndex = 17
        Me.check3.Text = "Anzahl Dynamisierungsstufen"
        Me.check3.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(223, 70)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(13, 13)
        Me.Label9.TabIndex = 49
        Me.Label9.Text = "€"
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
        Me.Delta2.TabIndex = 16
        Me.Delta2.Tag = Nothing
        Me.Delta2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(6, 70)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(77, 13)
        Me.Label10.TabIndex = 47
        Me.Label10.Text = "Dynamisierung"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(223, 43)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(18, 13)
        Me.Label8.TabIndex = 46
        Me.Label8.Text = "%"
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
        Me.Delta.TabIndex = 15
        Me.Delta.Tag = Nothing
        Me.Delta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(6, 43)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(77, 13)
        Me.Label7.TabIndex = 44
        Me.Label7.Text = "Dynamisierung"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(223, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(57, 13)
        Me.Label6.TabIndex = 43
        Me.Label6.Text = "Zahlungen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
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
        Me.Anzahl.TabIndex = 14
        Me.Anzahl.Tag = Nothing
        Me.Anzahl.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(6, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(138, 13)
        Me.Label5.TabIndex = 41
        Me.Label5.Text = "Dynamisierung jeweils nach"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Ende_Datum)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.check1)
        Me.GroupBox1.Controls.Add(Me.Zins)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.combo1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Betrag)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.ratdatum1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Anfdatum)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(513, 200)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(6, 103)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(118, 13)
        Me.Label17.TabIndex = 65
        Me.Label17.Text = "Ende Rentenzahlungen"
        '
        'Ende_Datum
        '
        Me.Ende_Datum.Calendar.AccessibleName = ""
        Me.Ende_Datum.DisplayFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.Ende_Datum.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Ende_Datum.EditFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.Ende_Datum.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Ende_Datum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ende_Datum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Ende_Datum.Location = New System.Drawing.Point(156, 100)
        Me.Ende_Datum.Name = "Ende_Datum"
        Me.Ende_Datum.Size = New System.Drawing.Size(102, 21)
        Me.Ende_Datum.TabIndex = 4
        Me.Ende_Datum.Tag = Nothing
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(215, 76)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(43, 13)
        Me.Label21.TabIndex = 58
        Me.Label21.Text = "Monate"
        '
        'check1
        '
        Me.check1.AutoSize = True
        Me.check1.Location = New System.Drawing.Point(264, 23)
        Me.check1.Name = "check1"
        Me.check1.Size = New System.Drawing.Size(238, 17)
        Me.check1.TabIndex = 4
        Me.check1.TabStop = False
        Me.check1.Text = "Nachfolgende Zahlungen zum Monatsletzten"
        Me.check1.UseVisualStyleBackColor = True
        '
        'Zins
        '
        Me.Zins.DataType = GetType(Double)
        Me.Zins.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Zins.EmptyAsNull = True
        Me.Zins.ErrorInfo.ShowErrorMessage = False
        Me.Zins.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Zins.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Zins.Location = New System.Drawing.Point(156, 154)
        Me.Zins.MaxLength = 8
        Me.Zins.Name = "Zins"
        Me.Zins.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.Zins.Size = New System.Drawing.Size(42, 21)
        Me.Zins.TabIndex = 6
        Me.Zins.Tag = Nothing
        Me.Zins.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(204, 157)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(18, 13)
        Me.Label14.TabIndex = 52
        Me.Label14.Text = "%"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(6, 157)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(26, 13)
        Me.Label15.TabIndex = 51
        Me.Label15.Text = "Zins"
        '
        'combo1
        '
        Me.combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.combo1.FormattingEnabled = True
        Me.combo1.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12"})
        Me.combo1.Location = New System.Drawing.Point(156, 73)
        Me.combo1.Name = "combo1"
        Me.combo1.Size = New System.Drawing.Size(53, 21)
        Me.combo1.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(6, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(119, 13)
        Me.Label4.TabIndex = 49
        Me.Label4.Text = "Abstand der Zahlungen"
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
        Me.Betrag.Location = New System.Drawing.Point(156, 46)
        Me.Betrag.MaxLength = 8
        Me.Betrag.Name = "Betrag"
        Me.Betrag.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.Betrag.Size = New System.Drawing.Size(102, 21)
        Me.Betrag.TabIndex = 2
        Me.Betrag.Tag = Nothing
        Me.Betrag.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(264, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 13)
        Me.Label2.TabIndex = 46
        Me.Label2.Text = "€"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(6, 49)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(126, 13)
        Me.Label3.TabIndex = 45
        Me.Label3.Text = "Höhe der Rentenzahlung"
        '
        'ratdatum1
        '
        Me.ratdatum1.DisplayFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.ratdatum1.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.ratdatum1.EditFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.ratdatum1.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.ratdatum1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ratdatum1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ratdatum1.Location = New System.Drawing.Point(156, 19)
        Me.ratdatum1.Name = "ratdatum1"
        Me.ratdatum1.Size = New System.Drawing.Size(102, 21)
        Me.ratdatum1.TabIndex = 1
        Me.ratdatum1.Tag = Nothing
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(6, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 13)
        Me.Label1.TabIndex = 44
        Me.Label1.Text = "Erste Rentenzahlung"
        '
        'Anfdatum
        '
        Me.Anfdatum.Calendar.AccessibleName = ""
        Me.Anfdatum.DisplayFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.Anfdatum.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Anfdatum.EditFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.Anfdatum.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Anfdatum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Anfdatum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Anfdatum.Location = New System.Drawing.Point(156, 127)
        Me.Anfdatum.Name = "Anfdatum"
        Me.Anfdatum.Size = New System.Drawing.Size(102, 21)
        Me.Anfdatum.TabIndex = 5
        Me.Anfdatum.Tag = Nothing
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(6, 130)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(102, 13)
        Me.Label11.TabIndex = 42
        Me.Label11.Text = "Bewertungsstichtag"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Notiz)
        Me.TabPage3.Location = New System.Drawing.Point(4, 23)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(980, 580)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Notizen"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Notiz
        '
        Me.Notiz.Location = New System.Drawing.Point(3, 3)
        Me.Notiz.Multiline = True
        Me.Notiz.Name = "Notiz"
        Me.Notiz.Size = New System.Drawing.Size(492, 292)
        Me.Notiz.TabIndex = 0
        Me.Notiz.Tag = Nothing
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
        Me.ToolStrip1.Size = New System.Drawing.Size(1012, 27)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 95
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
        Me.p.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KurzergebnisToolStripMenuItem2, Me.BerechnungstableauToolStripMenuItem2})
        Me.p.Image = CType(resources.GetObject("p.Image"), System.Drawing.Image)
        Me.p.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.p.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.p.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.p.Name = "p"
        Me.p.Size = New System.Drawing.Size(82, 24)
        Me.p.Text = "Drucken"
        '
        'KurzergebnisToolStripMenuItem2
        '
        Me.KurzergebnisToolStripMenuItem2.Name = "KurzergebnisToolStripMenuItem2"
        Me.KurzergebnisToolStripMenuItem2.Size = New System.Drawing.Size(183, 22)
        Me.KurzergebnisToolStripMenuItem2.Text = "Kurzergebnis"
        '
        'BerechnungstableauToolStripMenuItem2
        '
        Me.BerechnungstableauToolStripMenuItem2.Name = "BerechnungstableauToolStripMenuItem2"
        Me.BerechnungstableauToolStripMenuItem2.Size = New System.Drawing.Size(183, 22)
        Me.BerechnungstableauToolStripMenuItem2.Text = "Berechnungstableau"
        '
        'ToolStripExcel
        '
        Me.ToolStripExcel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripExcel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KurzergebnisToolStripMenuItem1, Me.BerechnungstableauToolStripMenuItem1})
        Me.ToolStripExcel.Image = CType(resources.GetObject("ToolStripExcel.Image"), System.Drawing.Image)
        Me.ToolStripExcel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripExcel.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripExcel.Name = "ToolStripExcel"
        Me.ToolStripExcel.Size = New System.Drawing.Size(100, 24)
        Me.ToolStripExcel.Text = "Excel-Export"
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
        'PDF_Export
        '
        Me.PDF_Export.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.PDF_Export.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KurzergebnisToolStripMenuItem, Me.BerechnungstableauToolStripMenuItem})
        Me.PDF_Export.Image = CType(resources.GetObject("PDF_Export.Image"), System.Drawing.Image)
        Me.PDF_Export.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.PDF_Export.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PDF_Export.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.PDF_Export.Name = "PDF_Export"
        Me.PDF_Export.Size = New System.Drawing.Size(95, 24)
        Me.PDF_Export.Text = "Pdf-Export"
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
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.BearbeitenToolStripMenuItem, Me.ToolStripMenuItem2})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1012, 24)
        Me.MenuStrip1.TabIndex = 94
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
        Me.sst.Location = New System.Drawing.Point(0, 601)
        Me.sst.Name = "sst"
        Me.sst.Size = New System.Drawing.Size(1012, 22)
        Me.sst.TabIndex = 96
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
        Me.EG.Rows.DefaultSize = 17
        Me.EG.Size = New System.Drawing.Size(65, 48)
        Me.EG.TabIndex = 97
        '
        'PBox
        '
        Me.PBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PBox.BackColor = System.Drawing.Color.Transparent
        Me.PBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PBox.Image = CType(resources.GetObject("PBox.Image"), System.Drawing.Image)
        Me.PBox.InitialImage = Nothing
        Me.PBox.Location = New System.Drawing.Point(902, 1)
        Me.PBox.Name = "PBox"
        Me.PBox.Size = New System.Drawing.Size(110, 20)
        Me.PBox.TabIndex = 119
        Me.PBox.TabStop = False
        '
        'Barwert_Zeitrente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1012, 623)
        Me.Controls.Add(Me.PBox)
        Me.Controls.Add(Me.EG)
        Me.Controls.Add(Me.sst)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.TabA)
        Me.HelpProvider1.SetHelpKeyword(Me, "Zeitrenten")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.KeywordIndex)
        Me.HelpProvider1.SetHelpString(Me, "Zeitrenten")
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Barwert_Zeitrente"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rente - Entnahmedauer"
        Me.TabA.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.ErgBox.ResumeLayout(False)
        Me.ErgBox.PerformLayout()
        CType(Me.fgG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Barwert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.Minsparrate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Maxsparrate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DynAnz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Delta2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Delta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Anzahl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Ende_Datum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Zins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Betrag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ratdatum1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Anfdatum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.Notiz, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.sst.ResumeLayout(False)
        Me.sst.PerformLayout()
        CType(Me.EG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
