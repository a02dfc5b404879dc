<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Standort1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Standort1))
        Me.sst = New System.Windows.Forms.StatusStrip
        Me.TTs = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.Standort = New C1.Win.C1Input.C1TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.StO_Beschreibung = New C1.Win.C1Input.C1TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.fgStO = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.VerbleibJahre = New C1.Win.C1Input.C1TextBox
        Me.BegJahre = New C1.Win.C1Input.C1TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.MaxSatz = New C1.Win.C1Input.C1TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Memo = New C1.Win.C1Input.C1TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.fgSAFA = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.t2_Datum = New C1.Win.C1Input.C1DateEdit
        Me.Label3 = New System.Windows.Forms.Label
        Me.t1_Datum = New C1.Win.C1Input.C1DateEdit
        Me.Label10 = New System.Windows.Forms.Label
        Me.Bezeichnung = New C1.Win.C1Input.C1TextBox
        Me.ToolStripButtonVerwerfen = New System.Windows.Forms.ToolStripButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.ToolStripButtonLöschen = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButtonSpeichern = New System.Windows.Forms.ToolStripButton
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.ToolStripButtonNeu = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.sst.SuspendLayout()
        CType(Me.Standort, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.StO_Beschreibung, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.fgStO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VerbleibJahre, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BegJahre, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MaxSatz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Memo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.fgSAFA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.t2_Datum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.t1_Datum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bezeichnung, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'sst
        '
        Me.sst.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TTs, Me.ToolStripStatusLabel1})
        Me.sst.Location = New System.Drawing.Point(0, 253)
        Me.sst.Name = "sst"
        Me.sst.Size = New System.Drawing.Size(351, 22)
        Me.sst.TabIndex = 57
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
        'Standort
        '
        Me.Standort.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Standort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Standort.Location = New System.Drawing.Point(77, 19)
        Me.Standort.MaxLength = 20
        Me.Standort.Name = "Standort"
        Me.Standort.Size = New System.Drawing.Size(151, 21)
        Me.Standort.TabIndex = 59
        Me.Standort.Tag = Nothing
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(7, 22)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(49, 13)
        Me.Label29.TabIndex = 58
        Me.Label29.Text = "Standort"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.StO_Beschreibung)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Standort)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 3000)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(330, 174)
        Me.GroupBox1.TabIndex = 60
        Me.GroupBox1.TabStop = False
        '
        'StO_Beschreibung
        '
        Me.StO_Beschreibung.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StO_Beschreibung.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StO_Beschreibung.Location = New System.Drawing.Point(77, 46)
        Me.StO_Beschreibung.MaxLength = 500
        Me.StO_Beschreibung.Multiline = True
        Me.StO_Beschreibung.Name = "StO_Beschreibung"
        Me.StO_Beschreibung.Size = New System.Drawing.Size(247, 112)
        Me.StO_Beschreibung.TabIndex = 61
        Me.StO_Beschreibung.Tag = Nothing
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(7, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 13)
        Me.Label1.TabIndex = 60
        Me.Label1.Text = "Notiz"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.fgStO)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 30)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(330, 219)
        Me.GroupBox2.TabIndex = 61
        Me.GroupBox2.TabStop = False
        '
        'fgStO
        '
        Me.fgStO.AllowEditing = False
        Me.fgStO.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.fgStO.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgStO.ColumnInfo = resources.GetString("fgStO.ColumnInfo")
        Me.fgStO.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.fgStO.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgStO.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgStO.Location = New System.Drawing.Point(10, 19)
        Me.fgStO.Name = "fgStO"
        Me.fgStO.Rows.Count = 10
        Me.fgStO.Rows.DefaultSize = 17
        Me.fgStO.Size = New System.Drawing.Size(139, 192)
        Me.fgStO.StyleInfo = resources.GetString("fgStO.StyleInfo")
        Me.fgStO.TabIndex = 57
        '
        'VerbleibJahre
        '
        Me.VerbleibJahre.DataType = GetType(Double)
        Me.VerbleibJahre.DisplayFormat.FormatType = CType(3, C1.Win.C1Input.FormatTypeEnum)
        Me.VerbleibJahre.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.VerbleibJahre.EditFormat.FormatType = CType(10, C1.Win.C1Input.FormatTypeEnum)
        Me.VerbleibJahre.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.VerbleibJahre.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VerbleibJahre.ForeColor = System.Drawing.SystemColors.ControlText
        Me.VerbleibJahre.Location = New System.Drawing.Point(144, 154)
        Me.VerbleibJahre.Name = "VerbleibJahre"
        Me.VerbleibJahre.Size = New System.Drawing.Size(41, 21)
        Me.VerbleibJahre.TabIndex = 9
        Me.VerbleibJahre.Tag = Nothing
        Me.VerbleibJahre.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BegJahre
        '
        Me.BegJahre.DataType = GetType(Double)
        Me.BegJahre.DisplayFormat.FormatType = CType(3, C1.Win.C1Input.FormatTypeEnum)
        Me.BegJahre.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.BegJahre.EditFormat.FormatType = CType(10, C1.Win.C1Input.FormatTypeEnum)
        Me.BegJahre.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.BegJahre.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BegJahre.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BegJahre.Location = New System.Drawing.Point(144, 127)
        Me.BegJahre.Name = "BegJahre"
        Me.BegJahre.Size = New System.Drawing.Size(41, 21)
        Me.BegJahre.TabIndex = 8
        Me.BegJahre.Tag = Nothing
        Me.BegJahre.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(252, 103)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(18, 13)
        Me.Label12.TabIndex = 38
        Me.Label12.Text = "%"
        '
        'MaxSatz
        '
        Me.MaxSatz.DataType = GetType(Double)
        Me.MaxSatz.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.MaxSatz.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.MaxSatz.EmptyAsNull = True
        Me.MaxSatz.ErrorInfo.ShowErrorMessage = False
        Me.MaxSatz.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaxSatz.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MaxSatz.Location = New System.Drawing.Point(144, 100)
        Me.MaxSatz.MaxLength = 8
        Me.MaxSatz.Name = "MaxSatz"
        Me.MaxSatz.Size = New System.Drawing.Size(102, 21)
        Me.MaxSatz.TabIndex = 7
        Me.MaxSatz.Tag = Nothing
        Me.MaxSatz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(10, 103)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(79, 13)
        Me.Label13.TabIndex = 36
        Me.Label13.Text = "Maximaler Satz"
        '
        'Memo
        '
        Me.Memo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Memo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Memo.Location = New System.Drawing.Point(13, 200)
        Me.Memo.MaxLength = 500
        Me.Memo.Multiline = True
        Me.Memo.Name = "Memo"
        Me.Memo.Size = New System.Drawing.Size(330, 82)
        Me.Memo.TabIndex = 10
        Me.Memo.Tag = Nothing
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(191, 157)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 13)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "Jahr(e)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(10, 157)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(82, 13)
        Me.Label6.TabIndex = 32
        Me.Label6.Text = "Mindestverbleib"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(191, 130)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 13)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "Jahr(e)"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.fgSAFA)
        Me.GroupBox3.Location = New System.Drawing.Point(12, -16343)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(381, 178)
        Me.GroupBox3.TabIndex = 64
        Me.GroupBox3.TabStop = False
        '
        'fgSAFA
        '
        Me.fgSAFA.AllowEditing = False
        Me.fgSAFA.ColumnInfo = resources.GetString("fgSAFA.ColumnInfo")
        Me.fgSAFA.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.fgSAFA.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgSAFA.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgSAFA.Location = New System.Drawing.Point(13, 19)
        Me.fgSAFA.Name = "fgSAFA"
        Me.fgSAFA.Rows.Count = 1
        Me.fgSAFA.Rows.DefaultSize = 17
        Me.fgSAFA.Size = New System.Drawing.Size(139, 150)
        Me.fgSAFA.StyleInfo = resources.GetString("fgSAFA.StyleInfo")
        Me.fgSAFA.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(10, 184)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 13)
        Me.Label7.TabIndex = 34
        Me.Label7.Text = "Zusatzangaben :"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(10, 130)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(118, 13)
        Me.Label9.TabIndex = 29
        Me.Label9.Text = "Begünstigungszeitraum"
        '
        't2_Datum
        '
        Me.t2_Datum.DisplayFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.t2_Datum.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.t2_Datum.EditFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.t2_Datum.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.t2_Datum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t2_Datum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.t2_Datum.Location = New System.Drawing.Point(144, 73)
        Me.t2_Datum.Name = "t2_Datum"
        Me.t2_Datum.Size = New System.Drawing.Size(102, 21)
        Me.t2_Datum.TabIndex = 6
        Me.t2_Datum.Tag = Nothing
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(10, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "Gültig bis"
        '
        't1_Datum
        '
        Me.t1_Datum.DisplayFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.t1_Datum.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.t1_Datum.EditFormat.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.t1_Datum.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.t1_Datum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t1_Datum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.t1_Datum.Location = New System.Drawing.Point(144, 46)
        Me.t1_Datum.Name = "t1_Datum"
        Me.t1_Datum.Size = New System.Drawing.Size(102, 21)
        Me.t1_Datum.TabIndex = 5
        Me.t1_Datum.Tag = Nothing
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(10, 49)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(55, 13)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "Gültig von"
        '
        'Bezeichnung
        '
        Me.Bezeichnung.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bezeichnung.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Bezeichnung.Location = New System.Drawing.Point(144, 19)
        Me.Bezeichnung.MaxLength = 20
        Me.Bezeichnung.Name = "Bezeichnung"
        Me.Bezeichnung.Size = New System.Drawing.Size(211, 21)
        Me.Bezeichnung.TabIndex = 4
        Me.Bezeichnung.Tag = Nothing
        '
        'ToolStripButtonVerwerfen
        '
        Me.ToolStripButtonVerwerfen.Image = CType(resources.GetObject("ToolStripButtonVerwerfen.Image"), System.Drawing.Image)
        Me.ToolStripButtonVerwerfen.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButtonVerwerfen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonVerwerfen.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButtonVerwerfen.Name = "ToolStripButtonVerwerfen"
        Me.ToolStripButtonVerwerfen.Size = New System.Drawing.Size(117, 24)
        Me.ToolStripButtonVerwerfen.Text = "Verwerfen/Zurück"
        Me.ToolStripButtonVerwerfen.ToolTipText = "Die markierte Rechnungsposition wird gelöscht."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(10, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 13)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Bezeichnung"
        '
        'ToolStripButtonLöschen
        '
        Me.ToolStripButtonLöschen.Image = CType(resources.GetObject("ToolStripButtonLöschen.Image"), System.Drawing.Image)
        Me.ToolStripButtonLöschen.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButtonLöschen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonLöschen.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButtonLöschen.Name = "ToolStripButtonLöschen"
        Me.ToolStripButtonLöschen.Size = New System.Drawing.Size(70, 24)
        Me.ToolStripButtonLöschen.Text = "Löschen"
        Me.ToolStripButtonLöschen.ToolTipText = "Die markierte Rechnungsposition wird gelöscht."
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
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.VerbleibJahre)
        Me.GroupBox4.Controls.Add(Me.BegJahre)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.MaxSatz)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.Memo)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.t2_Datum)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.t1_Datum)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.Bezeichnung)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 16385)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(381, 288)
        Me.GroupBox4.TabIndex = 65
        Me.GroupBox4.TabStop = False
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
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = CType(resources.GetObject("ToolStrip1.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonNeu, Me.ToolStripButtonSpeichern, Me.ToolStripButtonLöschen, Me.ToolStripButtonVerwerfen})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(351, 27)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 66
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'Standort1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(351, 275)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.sst)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Standort1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Standorte"
        Me.sst.ResumeLayout(False)
        Me.sst.PerformLayout()
        CType(Me.Standort, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.StO_Beschreibung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.fgStO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VerbleibJahre, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BegJahre, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MaxSatz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Memo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.fgSAFA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.t2_Datum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.t1_Datum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bezeichnung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents sst As System.Windows.Forms.StatusStrip
    Friend WithEvents TTs As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Standort As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents StO_Beschreibung As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents fgStO As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents VerbleibJahre As C1.Win.C1Input.C1TextBox
    Friend WithEvents BegJahre As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents MaxSatz As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Memo As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents fgSAFA As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents t2_Datum As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents t1_Datum As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Bezeichnung As C1.Win.C1Input.C1TextBox
    Friend WithEvents ToolStripButtonVerwerfen As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolStripButtonLöschen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonSpeichern As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolStripButtonNeu As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
