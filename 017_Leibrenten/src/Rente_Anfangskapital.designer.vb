Partial Class Rente_Anfangskapital
    Inherits System.Windows.Forms.Form

    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Rente_Anfangskapital))
        Me.TabA = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.check6 = New System.Windows.Forms.CheckBox
        Me.ErgBox = New System.Windows.Forms.GroupBox
        Me.ANKap = New C1.Win.C1Input.C1TextBox
        Me.label78 = New System.Windows.Forms.Label
        Me.Tax = New C1.Win.C1Input.C1TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.fgG = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.fgEffzins = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.EV = New C1.Win.C1Input.C1TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Gesamtzinsen = New C1.Win.C1Input.C1TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Gesamtzahlungssumme = New C1.Win.C1Input.C1TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Combo6 = New System.Windows.Forms.ComboBox
        Me.effzins = New C1.Win.C1Input.C1TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Combo5 = New System.Windows.Forms.ComboBox
        Me.Label18 = New System.Windows.Forms.Label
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
        Me.Endvermögen = New C1.Win.C1Input.C1TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.combo7 = New System.Windows.Forms.ComboBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.check1 = New System.Windows.Forms.CheckBox
        Me.Enddatum = New C1.Win.C1Input.C1DateEdit
        Me.Label17 = New System.Windows.Forms.Label
        Me.Combo4 = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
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
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.fgzins = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.fgV = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Notiz = New C1.Win.C1Input.C1TextBox
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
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
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.C1XLBook1 = New C1.C1Excel.C1XLBook
        Me.C1PdfDocument2 = New C1.C1Pdf.C1PdfDocument
        Me.SaveFileDialog2 = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PBox = New System.Windows.Forms.PictureBox
        Me.TabA.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.ErgBox.SuspendLayout()
        CType(Me.ANKap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgEffzins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Gesamtzinsen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Gesamtzahlungssumme, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.effzins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.Minsparrate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Maxsparrate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DynAnz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Delta2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Delta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Anzahl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Endvermögen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Enddatum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Zins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Betrag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ratdatum1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Anfdatum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.fgzins, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.fgV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.Notiz, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.sst.SuspendLayout()
        CType(Me.EG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.PBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabA
        '
        Me.TabA.Controls.Add(Me.TabPage1)
        Me.TabA.Controls.Add(Me.TabPage2)
        Me.TabA.Controls.Add(Me.TabPage4)
        Me.TabA.Controls.Add(Me.TabPage3)
        Me.TabA.ImageList = Me.ImageList1
        Me.TabA.Location = New System.Drawing.Point(12, 54)
        Me.TabA.Name = "TabA"
        Me.TabA.SelectedIndex = 0
        Me.TabA.Size = New System.Drawing.Size(1020, 720)
        Me.TabA.TabIndex = 93
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.check6)
        Me.TabPage1.Controls.Add(Me.ErgBox)
        Me.TabPage1.Controls.Add(Me.check2)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1012, 693)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Grunddaten"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'check6
        '
        Me.check6.AutoSize = True
        Me.check6.Location = New System.Drawing.Point(525, 16)
        Me.check6.Name = "check6"
        Me.check6.Size = New System.Drawing.Size(141, 17)
        Me.check6.TabIndex = 11
        Me.check6.Text = "Steuern berücksichtigen"
        Me.check6.UseVisualStyleBackColor = True
        '
        'ErgBox
        '
        Me.ErgBox.Controls.Add(Me.ANKap)
        Me.ErgBox.Controls.Add(Me.label78)
        Me.ErgBox.Controls.Add(Me.Tax)
        Me.ErgBox.Controls.Add(Me.Label29)
        Me.ErgBox.Controls.Add(Me.fgG)
        Me.ErgBox.Controls.Add(Me.fgEffzins)
        Me.ErgBox.Controls.Add(Me.EV)
        Me.ErgBox.Controls.Add(Me.Label27)
        Me.ErgBox.Controls.Add(Me.Gesamtzinsen)
        Me.ErgBox.Controls.Add(Me.Label26)
        Me.ErgBox.Controls.Add(Me.Gesamtzahlungssumme)
        Me.ErgBox.Controls.Add(Me.Label25)
        Me.ErgBox.Controls.Add(Me.Combo6)
        Me.ErgBox.Controls.Add(Me.effzins)
        Me.ErgBox.Controls.Add(Me.Label23)
        Me.ErgBox.Controls.Add(Me.Label22)
        Me.ErgBox.Controls.Add(Me.Combo5)
        Me.ErgBox.Controls.Add(Me.Label18)
        Me.ErgBox.Controls.Add(Me.fg)
        Me.ErgBox.Location = New System.Drawing.Point(6, 291)
        Me.ErgBox.Name = "ErgBox"
        Me.ErgBox.Size = New System.Drawing.Size(968, 283)
        Me.ErgBox.TabIndex = 96
        Me.ErgBox.TabStop = False
        '
        'ANKap
        '
        Me.ANKap.DataType = GetType(Double)
        Me.ANKap.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.ANKap.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.ANKap.EmptyAsNull = True
        Me.ANKap.ErrorInfo.ShowErrorMessage = False
        Me.ANKap.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ANKap.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ANKap.Location = New System.Drawing.Point(874, 94)
        Me.ANKap.MaxLength = 7
        Me.ANKap.Name = "ANKap"
        Me.ANKap.ReadOnly = True
        Me.ANKap.Size = New System.Drawing.Size(88, 21)
        Me.ANKap.TabIndex = 116
        Me.ANKap.TabStop = False
        Me.ANKap.Tag = Nothing
        Me.ANKap.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'label78
        '
        Me.label78.AutoSize = True
        Me.label78.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label78.ForeColor = System.Drawing.SystemColors.ControlText
        Me.label78.Location = New System.Drawing.Point(776, 97)
        Me.label78.Name = "label78"
        Me.label78.Size = New System.Drawing.Size(62, 13)
        Me.label78.TabIndex = 115
        Me.label78.Text = "Startkapital"
        '
        'Tax
        '
        Me.Tax.DataType = GetType(Double)
        Me.Tax.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.Tax.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Tax.EmptyAsNull = True
        Me.Tax.ErrorInfo.ShowErrorMessage = False
        Me.Tax.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Tax.Location = New System.Drawing.Point(874, 175)
        Me.Tax.MaxLength = 7
        Me.Tax.Name = "Tax"
        Me.Tax.ReadOnly = True
        Me.Tax.Size = New System.Drawing.Size(88, 21)
        Me.Tax.TabIndex = 114
        Me.Tax.TabStop = False
        Me.Tax.Tag = Nothing
        Me.Tax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(776, 178)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(45, 13)
        Me.Label29.TabIndex = 113
        Me.Label29.Text = "Steuern"
        '
        'fgG
        '
        Me.fgG.ColumnInfo = "10,1,0,0,0,85,Columns:"
        Me.fgG.Location = New System.Drawing.Point(10000, 10000)
        Me.fgG.Name = "fgG"
        Me.fgG.Rows.Count = 100
        Me.fgG.Rows.DefaultSize = 17
        Me.fgG.Rows.Fixed = 0
        Me.fgG.Size = New System.Drawing.Size(72, 47)
        Me.fgG.StyleInfo = resources.GetString("fgG.StyleInfo")
        Me.fgG.TabIndex = 112
        '
        'fgEffzins
        '
        Me.fgEffzins.AllowEditing = False
        Me.fgEffzins.ColumnInfo = "10,1,0,0,0,85,Columns:"
        Me.fgEffzins.Location = New System.Drawing.Point(10000, 10000)
        Me.fgEffzins.Name = "fgEffzins"
        Me.fgEffzins.Rows.DefaultSize = 17
        Me.fgEffzins.Size = New System.Drawing.Size(56, 47)
        Me.fgEffzins.StyleInfo = resources.GetString("fgEffzins.StyleInfo")
        Me.fgEffzins.TabIndex = 111
        '
        'EV
        '
        Me.EV.DataType = GetType(Double)
        Me.EV.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.EV.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.EV.EmptyAsNull = True
        Me.EV.ErrorInfo.ShowErrorMessage = False
        Me.EV.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EV.Location = New System.Drawing.Point(874, 202)
        Me.EV.MaxLength = 7
        Me.EV.Name = "EV"
        Me.EV.ReadOnly = True
        Me.EV.Size = New System.Drawing.Size(88, 21)
        Me.EV.TabIndex = 110
        Me.EV.TabStop = False
        Me.EV.Tag = Nothing
        Me.EV.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(776, 205)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(77, 13)
        Me.Label27.TabIndex = 109
        Me.Label27.Text = "Restvermögen"
        '
        'Gesamtzinsen
        '
        Me.Gesamtzinsen.DataType = GetType(Double)
        Me.Gesamtzinsen.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.Gesamtzinsen.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Gesamtzinsen.EmptyAsNull = True
        Me.Gesamtzinsen.ErrorInfo.ShowErrorMessage = False
        Me.Gesamtzinsen.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Gesamtzinsen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Gesamtzinsen.Location = New System.Drawing.Point(874, 148)
        Me.Gesamtzinsen.MaxLength = 7
        Me.Gesamtzinsen.Name = "Gesamtzinsen"
        Me.Gesamtzinsen.ReadOnly = True
        Me.Gesamtzinsen.Size = New System.Drawing.Size(88, 21)
        Me.Gesamtzinsen.TabIndex = 108
        Me.Gesamtzinsen.TabStop = False
        Me.Gesamtzinsen.Tag = Nothing
        Me.Gesamtzinsen.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(776, 151)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(38, 13)
        Me.Label26.TabIndex = 107
        Me.Label26.Text = "Zinsen"
        '
        'Gesamtzahlungssumme
        '
        Me.Gesamtzahlungssumme.DataType = GetType(Double)
        Me.Gesamtzahlungssumme.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.Gesamtzahlungssumme.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Gesamtzahlungssumme.EmptyAsNull = True
        Me.Gesamtzahlungssumme.ErrorInfo.ShowErrorMessage = False
        Me.Gesamtzahlungssumme.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Gesamtzahlungssumme.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Gesamtzahlungssumme.Location = New System.Drawing.Point(874, 121)
        Me.Gesamtzahlungssumme.MaxLength = 7
        Me.Gesamtzahlungssumme.Name = "Gesamtzahlungssumme"
        Me.Gesamtzahlungssumme.ReadOnly = True
        Me.Gesamtzahlungssumme.Size = New System.Drawing.Size(88, 21)
        Me.Gesamtzahlungssumme.TabIndex = 106
        Me.Gesamtzahlungssumme.TabStop = False
        Me.Gesamtzahlungssumme.Tag = Nothing
        Me.Gesamtzahlungssumme.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(776, 124)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(91, 13)
        Me.Label25.TabIndex = 105
        Me.Label25.Text = "Rentenzahlungen"
        '
        'Combo6
        '
        Me.Combo6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo6.FormattingEnabled = True
        Me.Combo6.Items.AddRange(New Object() {"PangV(alt)", "AIDB (360)", "AIDB (ISMA)", "PangV(2000)"})
        Me.Combo6.Location = New System.Drawing.Point(874, 67)
        Me.Combo6.Name = "Combo6"
        Me.Combo6.Size = New System.Drawing.Size(88, 21)
        Me.Combo6.TabIndex = 103
        Me.Combo6.TabStop = False
        '
        'effzins
        '
        Me.effzins.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.effzins.EmptyAsNull = True
        Me.effzins.ErrorInfo.ShowErrorMessage = False
        Me.effzins.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.effzins.ForeColor = System.Drawing.SystemColors.ControlText
        Me.effzins.Location = New System.Drawing.Point(874, 40)
        Me.effzins.MaxLength = 7
        Me.effzins.Name = "effzins"
        Me.effzins.ReadOnly = True
        Me.effzins.Size = New System.Drawing.Size(88, 21)
        Me.effzins.TabIndex = 102
        Me.effzins.TabStop = False
        Me.effzins.Tag = Nothing
        Me.effzins.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(776, 70)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(83, 13)
        Me.Label23.TabIndex = 101
        Me.Label23.Text = "Berechnungsart"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(776, 43)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(82, 13)
        Me.Label22.TabIndex = 100
        Me.Label22.Text = "Effektivzinssatz"
        '
        'Combo5
        '
        Me.Combo5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo5.FormattingEnabled = True
        Me.Combo5.Items.AddRange(New Object() {"Kurzform", "Ansicht 1", "Ansicht 2", "Effektivzinssatzherleitung", "Eingaben + Ergebnis"})
        Me.Combo5.Location = New System.Drawing.Point(156, 13)
        Me.Combo5.Name = "Combo5"
        Me.Combo5.Size = New System.Drawing.Size(169, 21)
        Me.Combo5.TabIndex = 17
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(6, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(85, 13)
        Me.Label18.TabIndex = 99
        Me.Label18.Text = "Ergebnisanzeige"
        '
        'fg
        '
        Me.fg.AllowEditing = False
        Me.fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg.ColumnInfo = "10,1,0,0,0,85,Columns:"
        Me.fg.Location = New System.Drawing.Point(9, 40)
        Me.fg.Name = "fg"
        Me.fg.Rows.DefaultSize = 17
        Me.fg.Size = New System.Drawing.Size(622, 237)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 97
        '
        'check2
        '
        Me.check2.AutoSize = True
        Me.check2.Location = New System.Drawing.Point(525, 39)
        Me.check2.Name = "check2"
        Me.check2.Size = New System.Drawing.Size(167, 17)
        Me.check2.TabIndex = 12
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
        Me.GroupBox2.Location = New System.Drawing.Point(525, 62)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(449, 223)
        Me.GroupBox2.TabIndex = 13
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
        Me.Minsparrate.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.Minsparrate.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Minsparrate.EmptyAsNull = True
        Me.Minsparrate.ErrorInfo.ShowErrorMessage = False
        Me.Minsparrate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Minsparrate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Minsparrate.Location = New System.Drawing.Point(175, 138)
        Me.Minsparrate.MaxLength = 8
        Me.Minsparrate.Name = "Minsparrate"
        Me.Minsparrate.NumericInputKeys = CType((((C1.Win.C1Input.NumericInputKeyFlags.F9 Or C1.Win.C1Input.NumericInputKeyFlags.Minus) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.Plus) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.X), C1.Win.C1Input.NumericInputKeyFlags)
        Me.Minsparrate.Size = New System.Drawing.Size(92, 21)
        Me.Minsparrate.TabIndex = 22
        Me.Minsparrate.Tag = Nothing
        Me.Minsparrate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Maxsparrate
        '
        Me.Maxsparrate.DataType = GetType(Double)
        Me.Maxsparrate.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.Maxsparrate.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Maxsparrate.EmptyAsNull = True
        Me.Maxsparrate.ErrorInfo.ShowErrorMessage = False
        Me.Maxsparrate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Maxsparrate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Maxsparrate.Location = New System.Drawing.Point(175, 115)
        Me.Maxsparrate.MaxLength = 8
        Me.Maxsparrate.Name = "Maxsparrate"
        Me.Maxsparrate.NumericInputKeys = CType((((C1.Win.C1Input.NumericInputKeyFlags.F9 Or C1.Win.C1Input.NumericInputKeyFlags.Minus) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.Plus) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.X), C1.Win.C1Input.NumericInputKeyFlags)
        Me.Maxsparrate.Size = New System.Drawing.Size(92, 21)
        Me.Maxsparrate.TabIndex = 20
        Me.Maxsparrate.Tag = Nothing
        Me.Maxsparrate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DynAnz
        '
        Me.DynAnz.DataType = GetType(Short)
        Me.DynAnz.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.Integer
        Me.DynAnz.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.DynAnz.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.Integer
        Me.DynAnz.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.DynAnz.EmptyAsNull = True
        Me.DynAnz.ErrorInfo.ShowErrorMessage = False
        Me.DynAnz.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DynAnz.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DynAnz.Location = New System.Drawing.Point(175, 90)
        Me.DynAnz.MaxLength = 2
        Me.DynAnz.Name = "DynAnz"
        Me.DynAnz.NumericInputKeys = CType((((C1.Win.C1Input.NumericInputKeyFlags.F9 Or C1.Win.C1Input.NumericInputKeyFlags.Minus) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.Plus) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.X), C1.Win.C1Input.NumericInputKeyFlags)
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
        Me.Delta2.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.Delta2.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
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
        Me.Delta.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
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
        Me.Anzahl.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.Integer
        Me.Anzahl.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Anzahl.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.Integer
        Me.Anzahl.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Anzahl.EmptyAsNull = True
        Me.Anzahl.ErrorInfo.ShowErrorMessage = False
        Me.Anzahl.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Anzahl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Anzahl.Location = New System.Drawing.Point(175, 13)
        Me.Anzahl.MaxLength = 3
        Me.Anzahl.Name = "Anzahl"
        Me.Anzahl.NumericInputKeys = CType((((C1.Win.C1Input.NumericInputKeyFlags.F9 Or C1.Win.C1Input.NumericInputKeyFlags.Minus) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.Plus) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.X), C1.Win.C1Input.NumericInputKeyFlags)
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
        Me.GroupBox1.Controls.Add(Me.Endvermögen)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.combo7)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.check1)
        Me.GroupBox1.Controls.Add(Me.Enddatum)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Combo4)
        Me.GroupBox1.Controls.Add(Me.Label16)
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
        Me.GroupBox1.Size = New System.Drawing.Size(513, 279)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'Endvermögen
        '
        Me.Endvermögen.DataType = GetType(Double)
        Me.Endvermögen.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.Endvermögen.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Endvermögen.EmptyAsNull = True
        Me.Endvermögen.ErrorInfo.ShowErrorMessage = False
        Me.Endvermögen.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Endvermögen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Endvermögen.Location = New System.Drawing.Point(156, 235)
        Me.Endvermögen.MaxLength = 8
        Me.Endvermögen.Name = "Endvermögen"
        Me.Endvermögen.NumericInputKeys = CType((((C1.Win.C1Input.NumericInputKeyFlags.F9 Or C1.Win.C1Input.NumericInputKeyFlags.Minus) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.Plus) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.X), C1.Win.C1Input.NumericInputKeyFlags)
        Me.Endvermögen.Size = New System.Drawing.Size(102, 21)
        Me.Endvermögen.TabIndex = 61
        Me.Endvermögen.Tag = Nothing
        Me.Endvermögen.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(265, 238)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(13, 13)
        Me.Label24.TabIndex = 63
        Me.Label24.Text = "€"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(7, 238)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(77, 13)
        Me.Label30.TabIndex = 62
        Me.Label30.Text = "Restvermögen"
        '
        'combo7
        '
        Me.combo7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.combo7.FormattingEnabled = True
        Me.combo7.Items.AddRange(New Object() {"30/360 (Standard)", "kal/kal", "kal/360", "30/365", "kal/365"})
        Me.combo7.Location = New System.Drawing.Point(156, 181)
        Me.combo7.Name = "combo7"
        Me.combo7.Size = New System.Drawing.Size(130, 21)
        Me.combo7.TabIndex = 9
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(6, 184)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(106, 13)
        Me.Label28.TabIndex = 60
        Me.Label28.Text = "Verzinsungsmethode"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(215, 103)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(43, 13)
        Me.Label21.TabIndex = 58
        Me.Label21.Text = "Monate"
        '
        'check1
        '
        Me.check1.AutoSize = True
        Me.check1.Location = New System.Drawing.Point(264, 50)
        Me.check1.Name = "check1"
        Me.check1.Size = New System.Drawing.Size(238, 17)
        Me.check1.TabIndex = 4
        Me.check1.Text = "Nachfolgende Zahlungen zum Monatsletzten"
        Me.check1.UseVisualStyleBackColor = True
        '
        'Enddatum
        '
        Me.Enddatum.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.Enddatum.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Enddatum.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.Enddatum.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Enddatum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Enddatum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Enddatum.Location = New System.Drawing.Point(156, 208)
        Me.Enddatum.Name = "Enddatum"
        Me.Enddatum.Size = New System.Drawing.Size(102, 21)
        Me.Enddatum.TabIndex = 10
        Me.Enddatum.Tag = Nothing
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(6, 211)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(118, 13)
        Me.Label17.TabIndex = 57
        Me.Label17.Text = "Ende Rentenzahlungen"
        '
        'Combo4
        '
        Me.Combo4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo4.FormattingEnabled = True
        Me.Combo4.Items.AddRange(New Object() {"Monatsende", "Alle 2 Monate", "Quartalsweise", "Alle 4 Monate", "Halbjährlich", "Jährlich"})
        Me.Combo4.Location = New System.Drawing.Point(156, 154)
        Me.Combo4.Name = "Combo4"
        Me.Combo4.Size = New System.Drawing.Size(130, 21)
        Me.Combo4.TabIndex = 8
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(6, 157)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(72, 13)
        Me.Label16.TabIndex = 55
        Me.Label16.Text = "Zinsgutschrift"
        '
        'Zins
        '
        Me.Zins.DataType = GetType(Double)
        Me.Zins.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Zins.EmptyAsNull = True
        Me.Zins.ErrorInfo.ShowErrorMessage = False
        Me.Zins.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Zins.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Zins.Location = New System.Drawing.Point(156, 127)
        Me.Zins.MaxLength = 8
        Me.Zins.Name = "Zins"
        Me.Zins.NumericInputKeys = CType((((C1.Win.C1Input.NumericInputKeyFlags.F9 Or C1.Win.C1Input.NumericInputKeyFlags.Minus) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.Plus) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.X), C1.Win.C1Input.NumericInputKeyFlags)
        Me.Zins.Size = New System.Drawing.Size(42, 21)
        Me.Zins.TabIndex = 7
        Me.Zins.Tag = Nothing
        Me.Zins.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(204, 130)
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
        Me.Label15.Location = New System.Drawing.Point(6, 130)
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
        Me.combo1.Location = New System.Drawing.Point(156, 100)
        Me.combo1.Name = "combo1"
        Me.combo1.Size = New System.Drawing.Size(53, 21)
        Me.combo1.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(6, 103)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(119, 13)
        Me.Label4.TabIndex = 49
        Me.Label4.Text = "Abstand der Zahlungen"
        '
        'Betrag
        '
        Me.Betrag.DataType = GetType(Double)
        Me.Betrag.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.Betrag.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Betrag.EmptyAsNull = True
        Me.Betrag.ErrorInfo.ShowErrorMessage = False
        Me.Betrag.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Betrag.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Betrag.Location = New System.Drawing.Point(156, 73)
        Me.Betrag.MaxLength = 8
        Me.Betrag.Name = "Betrag"
        Me.Betrag.NumericInputKeys = CType((((C1.Win.C1Input.NumericInputKeyFlags.F9 Or C1.Win.C1Input.NumericInputKeyFlags.Minus) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.Plus) _
                    Or C1.Win.C1Input.NumericInputKeyFlags.X), C1.Win.C1Input.NumericInputKeyFlags)
        Me.Betrag.Size = New System.Drawing.Size(102, 21)
        Me.Betrag.TabIndex = 5
        Me.Betrag.Tag = Nothing
        Me.Betrag.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(264, 76)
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
        Me.Label3.Location = New System.Drawing.Point(6, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(126, 13)
        Me.Label3.TabIndex = 45
        Me.Label3.Text = "Höhe der Rentenzahlung"
        '
        'ratdatum1
        '
        Me.ratdatum1.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.ratdatum1.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.ratdatum1.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.ratdatum1.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.ratdatum1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ratdatum1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ratdatum1.Location = New System.Drawing.Point(156, 46)
        Me.ratdatum1.Name = "ratdatum1"
        Me.ratdatum1.Size = New System.Drawing.Size(102, 21)
        Me.ratdatum1.TabIndex = 3
        Me.ratdatum1.Tag = Nothing
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(6, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(121, 13)
        Me.Label1.TabIndex = 44
        Me.Label1.Text = "Nächste Rentenzahlung"
        '
        'Anfdatum
        '
        Me.Anfdatum.Calendar.AccessibleName = ""
        Me.Anfdatum.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.Anfdatum.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Anfdatum.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.Anfdatum.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Anfdatum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Anfdatum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Anfdatum.Location = New System.Drawing.Point(156, 19)
        Me.Anfdatum.Name = "Anfdatum"
        Me.Anfdatum.Size = New System.Drawing.Size(102, 21)
        Me.Anfdatum.TabIndex = 2
        Me.Anfdatum.Tag = Nothing
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(6, 22)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(137, 13)
        Me.Label11.TabIndex = 42
        Me.Label11.Text = "Datum (Anfangsvermögen)"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.fgzins)
        Me.TabPage2.Location = New System.Drawing.Point(4, 23)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1012, 693)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Zinsänderungen"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'fgzins
        '
        Me.fgzins.ColumnInfo = resources.GetString("fgzins.ColumnInfo")
        Me.fgzins.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgzins.Location = New System.Drawing.Point(6, 6)
        Me.fgzins.Name = "fgzins"
        Me.fgzins.Rows.Count = 5
        Me.fgzins.Rows.DefaultSize = 17
        Me.fgzins.Size = New System.Drawing.Size(284, 385)
        Me.fgzins.StyleInfo = resources.GetString("fgzins.StyleInfo")
        Me.fgzins.TabIndex = 1
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.fgV)
        Me.TabPage4.Location = New System.Drawing.Point(4, 23)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(1012, 693)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Steuern"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'fgV
        '
        Me.fgV.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgV.ColumnInfo = resources.GetString("fgV.ColumnInfo")
        Me.fgV.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgV.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgV.Location = New System.Drawing.Point(3, 16)
        Me.fgV.Name = "fgV"
        Me.fgV.Rows.Count = 11
        Me.fgV.Rows.DefaultSize = 17
        Me.fgV.Size = New System.Drawing.Size(555, 213)
        Me.fgV.StyleInfo = resources.GetString("fgV.StyleInfo")
        Me.fgV.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Notiz)
        Me.TabPage3.Location = New System.Drawing.Point(4, 23)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1012, 693)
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
        Me.sst.Location = New System.Drawing.Point(0, 664)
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
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 642)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1012, 22)
        Me.StatusStrip1.TabIndex = 99
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(0, 17)
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(0, 17)
        '
        'OpenFileDialog2
        '
        Me.OpenFileDialog2.FileName = "OpenFileDialog1"
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "ARW02DN.ico")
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
        Me.PBox.TabIndex = 106
        Me.PBox.TabStop = False
        '
        'Rente_Anfangskapital
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1012, 686)
        Me.Controls.Add(Me.PBox)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.EG)
        Me.Controls.Add(Me.sst)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.TabA)
        Me.HelpProvider1.SetHelpKeyword(Me, "Zeitrenten")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.KeywordIndex)
        Me.HelpProvider1.SetHelpString(Me, "Zeitrenten")
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Rente_Anfangskapital"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rente - Anfangskapital"
        Me.TabA.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.ErgBox.ResumeLayout(False)
        Me.ErgBox.PerformLayout()
        CType(Me.ANKap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgEffzins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Gesamtzinsen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Gesamtzahlungssumme, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.effzins, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.Endvermögen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Enddatum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Zins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Betrag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ratdatum1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Anfdatum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.fgzins, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        CType(Me.fgV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.Notiz, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.sst.ResumeLayout(False)
        Me.sst.PerformLayout()
        CType(Me.EG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.PBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
