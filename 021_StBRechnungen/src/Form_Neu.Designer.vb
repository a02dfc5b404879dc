Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class form_Neu
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(form_Neu))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Rt2 = New System.Windows.Forms.RichTextBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Button2 = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Ergebnis = New C1.Win.C1Input.C1TextBox
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.Mindestwert = New C1.Win.C1Input.C1TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Combo4 = New System.Windows.Forms.ComboBox
        Me.Hebb = New C1.Win.C1Input.C1TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Heba = New C1.Win.C1Input.C1TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label80 = New System.Windows.Forms.Label
        Me.Gegwert = New C1.Win.C1Input.C1TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Combo1 = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Bemessung = New System.Windows.Forms.TextBox
        Me.Combo3 = New System.Windows.Forms.ComboBox
        Me.Label123 = New System.Windows.Forms.Label
        Me.Combo2 = New System.Windows.Forms.ComboBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.GWAbschluss = New C1.Win.C1Input.C1TextBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.JL10 = New C1.Win.C1Input.C1TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.JL9 = New C1.Win.C1Input.C1TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.JL8 = New C1.Win.C1Input.C1TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.JL7 = New C1.Win.C1Input.C1TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.JL6 = New C1.Win.C1Input.C1TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.JL5 = New C1.Win.C1Input.C1TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.JL4 = New C1.Win.C1Input.C1TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.JL3 = New C1.Win.C1Input.C1TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.JL2 = New C1.Win.C1Input.C1TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.JL1 = New C1.Win.C1Input.C1TextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.BS7 = New C1.Win.C1Input.C1TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.BS6 = New C1.Win.C1Input.C1TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.BS5 = New C1.Win.C1Input.C1TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.BS4 = New C1.Win.C1Input.C1TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.BS3 = New C1.Win.C1Input.C1TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.BS2 = New C1.Win.C1Input.C1TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.BS1 = New C1.Win.C1Input.C1TextBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Rt1 = New System.Windows.Forms.StatusStrip
        Me.TTs = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.Ergebnis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox11.SuspendLayout()
        CType(Me.Mindestwert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Hebb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Heba, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Gegwert, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.GWAbschluss, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.JL10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JL9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JL8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JL7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JL6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JL5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JL4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JL3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JL2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JL1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.BS7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BS6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BS5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BS4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BS3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BS2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BS1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Rt1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(897, 650)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.Button3)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.Button2)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox11)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(889, 624)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Gebühr"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Rt2)
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(116, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(6, 452)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(877, 155)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Gesetzestext StBVV"
        '
        'Rt2
        '
        Me.Rt2.Location = New System.Drawing.Point(9, 20)
        Me.Rt2.Name = "Rt2"
        Me.Rt2.Size = New System.Drawing.Size(862, 123)
        Me.Rt2.TabIndex = 7
        Me.Rt2.TabStop = False
        Me.Rt2.Text = ""
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(324, 254)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(145, 27)
        Me.Button3.TabIndex = 8
        Me.Button3.Text = "Schließen"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.fg)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(126, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(6, 289)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(288, 151)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Tabelle"
        '
        'fg
        '
        Me.fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg.ColumnInfo = "3,1,0,0,0,90,Columns:"
        Me.fg.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fg.Location = New System.Drawing.Point(9, 20)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 100
        Me.fg.Rows.DefaultSize = 18
        Me.fg.Size = New System.Drawing.Size(264, 122)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 26
        Me.fg.TabStop = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(324, 221)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(145, 27)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "Übernehmen"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Ergebnis)
        Me.GroupBox3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(126, Byte), Integer))
        Me.GroupBox3.Location = New System.Drawing.Point(6, 214)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(288, 69)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Ergebnis"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(6, 27)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 13)
        Me.Label7.TabIndex = 82
        Me.Label7.Text = "Gebühr"
        '
        'Ergebnis
        '
        Me.Ergebnis.DataType = GetType(Double)
        Me.Ergebnis.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.Ergebnis.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Ergebnis.EmptyAsNull = True
        Me.Ergebnis.ErrorInfo.ShowErrorMessage = False
        Me.Ergebnis.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ergebnis.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Ergebnis.Location = New System.Drawing.Point(126, 24)
        Me.Ergebnis.MaxLength = 8
        Me.Ergebnis.Name = "Ergebnis"
        Me.Ergebnis.ReadOnly = True
        Me.Ergebnis.Size = New System.Drawing.Size(114, 21)
        Me.Ergebnis.TabIndex = 81
        Me.Ergebnis.TabStop = False
        Me.Ergebnis.Tag = Nothing
        Me.Ergebnis.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Mindestwert)
        Me.GroupBox11.Controls.Add(Me.Label1)
        Me.GroupBox11.Controls.Add(Me.Label12)
        Me.GroupBox11.Controls.Add(Me.Label27)
        Me.GroupBox11.Controls.Add(Me.Combo4)
        Me.GroupBox11.Controls.Add(Me.Hebb)
        Me.GroupBox11.Controls.Add(Me.Label6)
        Me.GroupBox11.Controls.Add(Me.Heba)
        Me.GroupBox11.Controls.Add(Me.Label5)
        Me.GroupBox11.Controls.Add(Me.Label80)
        Me.GroupBox11.Controls.Add(Me.Gegwert)
        Me.GroupBox11.Controls.Add(Me.Label3)
        Me.GroupBox11.Controls.Add(Me.Combo1)
        Me.GroupBox11.Controls.Add(Me.Label2)
        Me.GroupBox11.Controls.Add(Me.Bemessung)
        Me.GroupBox11.Controls.Add(Me.Combo3)
        Me.GroupBox11.Controls.Add(Me.Label123)
        Me.GroupBox11.Controls.Add(Me.Combo2)
        Me.GroupBox11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(126, Byte), Integer))
        Me.GroupBox11.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(871, 202)
        Me.GroupBox11.TabIndex = 0
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Gegenstandswert"
        '
        'Mindestwert
        '
        Me.Mindestwert.DataType = GetType(Double)
        Me.Mindestwert.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.Mindestwert.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Mindestwert.EmptyAsNull = True
        Me.Mindestwert.ErrorInfo.ShowErrorMessage = False
        Me.Mindestwert.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mindestwert.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Mindestwert.Location = New System.Drawing.Point(318, 102)
        Me.Mindestwert.MaxLength = 8
        Me.Mindestwert.Name = "Mindestwert"
        Me.Mindestwert.ReadOnly = True
        Me.Mindestwert.Size = New System.Drawing.Size(102, 21)
        Me.Mindestwert.TabIndex = 92
        Me.Mindestwert.TabStop = False
        Me.Mindestwert.Tag = Nothing
        Me.Mindestwert.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(246, 105)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 13)
        Me.Label1.TabIndex = 91
        Me.Label1.Text = "Mindestwert"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(257, 134)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(0, 13)
        Me.Label12.TabIndex = 88
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(6, 158)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(91, 13)
        Me.Label27.TabIndex = 87
        Me.Label27.Text = "Entgelt nach § 16"
        '
        'Combo4
        '
        Me.Combo4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo4.FormattingEnabled = True
        Me.Combo4.Items.AddRange(New Object() {"Nein", "Ja"})
        Me.Combo4.Location = New System.Drawing.Point(126, 156)
        Me.Combo4.Name = "Combo4"
        Me.Combo4.Size = New System.Drawing.Size(86, 21)
        Me.Combo4.TabIndex = 86
        '
        'Hebb
        '
        Me.Hebb.DataType = GetType(Double)
        Me.Hebb.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.Hebb.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Hebb.EmptyAsNull = True
        Me.Hebb.ErrorInfo.ShowErrorMessage = False
        Me.Hebb.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Hebb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Hebb.Location = New System.Drawing.Point(203, 129)
        Me.Hebb.MaxLength = 8
        Me.Hebb.Name = "Hebb"
        Me.Hebb.Size = New System.Drawing.Size(37, 21)
        Me.Hebb.TabIndex = 6
        Me.Hebb.Tag = Nothing
        Me.Hebb.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(186, 132)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(11, 13)
        Me.Label6.TabIndex = 84
        Me.Label6.Text = "/"
        '
        'Heba
        '
        Me.Heba.DataType = GetType(Double)
        Me.Heba.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.Heba.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Heba.EmptyAsNull = True
        Me.Heba.ErrorInfo.ShowErrorMessage = False
        Me.Heba.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Heba.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Heba.Location = New System.Drawing.Point(126, 129)
        Me.Heba.MaxLength = 8
        Me.Heba.Name = "Heba"
        Me.Heba.Size = New System.Drawing.Size(54, 21)
        Me.Heba.TabIndex = 5
        Me.Heba.Tag = Nothing
        Me.Heba.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(6, 131)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 13)
        Me.Label5.TabIndex = 82
        Me.Label5.Text = "Hebesatz"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label80.Location = New System.Drawing.Point(6, 104)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(92, 13)
        Me.Label80.TabIndex = 80
        Me.Label80.Text = "Gegenstandswert"
        '
        'Gegwert
        '
        Me.Gegwert.DataType = GetType(Double)
        Me.Gegwert.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.Gegwert.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Gegwert.EmptyAsNull = True
        Me.Gegwert.ErrorInfo.ShowErrorMessage = False
        Me.Gegwert.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Gegwert.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Gegwert.Location = New System.Drawing.Point(126, 102)
        Me.Gegwert.MaxLength = 8
        Me.Gegwert.Name = "Gegwert"
        Me.Gegwert.Size = New System.Drawing.Size(114, 21)
        Me.Gegwert.TabIndex = 4
        Me.Gegwert.Tag = Nothing
        Me.Gegwert.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(6, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 78
        Me.Label3.Text = "Tabelle"
        '
        'Combo1
        '
        Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo1.FormattingEnabled = True
        Me.Combo1.Items.AddRange(New Object() {"A", "B", "C", "D Teil a", "D Teil b", "E", "Pauschal", "Zeit/Einheiten"})
        Me.Combo1.Location = New System.Drawing.Point(126, 48)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.Size = New System.Drawing.Size(114, 21)
        Me.Combo1.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(6, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(114, 13)
        Me.Label2.TabIndex = 76
        Me.Label2.Text = "Bemessungsgrundlage"
        '
        'Bemessung
        '
        Me.Bemessung.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bemessung.Location = New System.Drawing.Point(126, 75)
        Me.Bemessung.Name = "Bemessung"
        Me.Bemessung.Size = New System.Drawing.Size(503, 21)
        Me.Bemessung.TabIndex = 75
        Me.Bemessung.TabStop = False
        '
        'Combo3
        '
        Me.Combo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo3.FormattingEnabled = True
        Me.Combo3.Location = New System.Drawing.Point(88, 20)
        Me.Combo3.Name = "Combo3"
        Me.Combo3.Size = New System.Drawing.Size(32, 21)
        Me.Combo3.TabIndex = 73
        Me.Combo3.TabStop = False
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label123.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label123.Location = New System.Drawing.Point(6, 23)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(76, 13)
        Me.Label123.TabIndex = 72
        Me.Label123.Text = "Angelegenheit"
        '
        'Combo2
        '
        Me.Combo2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo2.FormattingEnabled = True
        Me.Combo2.Location = New System.Drawing.Point(126, 20)
        Me.Combo2.Name = "Combo2"
        Me.Combo2.Size = New System.Drawing.Size(730, 22)
        Me.Combo2.TabIndex = 1
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox6)
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(889, 624)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Gegenstandswert Abschlussarbeiten"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Button1)
        Me.GroupBox6.Controls.Add(Me.Label8)
        Me.GroupBox6.Controls.Add(Me.GWAbschluss)
        Me.GroupBox6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(116, Byte), Integer))
        Me.GroupBox6.Location = New System.Drawing.Point(6, 370)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(722, 111)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Gegenstandswert"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(354, 16)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(145, 27)
        Me.Button1.TabIndex = 85
        Me.Button1.Text = "Übernehmen"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(10, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(92, 13)
        Me.Label8.TabIndex = 84
        Me.Label8.Text = "Gegenstandswert"
        '
        'GWAbschluss
        '
        Me.GWAbschluss.AcceptsTab = True
        Me.GWAbschluss.DataType = GetType(Double)
        Me.GWAbschluss.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.GWAbschluss.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.GWAbschluss.EmptyAsNull = True
        Me.GWAbschluss.ErrorInfo.ShowErrorMessage = False
        Me.GWAbschluss.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GWAbschluss.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GWAbschluss.Location = New System.Drawing.Point(220, 20)
        Me.GWAbschluss.MaxLength = 8
        Me.GWAbschluss.Name = "GWAbschluss"
        Me.GWAbschluss.ReadOnly = True
        Me.GWAbschluss.Size = New System.Drawing.Size(102, 21)
        Me.GWAbschluss.TabIndex = 83
        Me.GWAbschluss.Tag = Nothing
        Me.GWAbschluss.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label24)
        Me.GroupBox5.Controls.Add(Me.JL10)
        Me.GroupBox5.Controls.Add(Me.Label25)
        Me.GroupBox5.Controls.Add(Me.JL9)
        Me.GroupBox5.Controls.Add(Me.Label26)
        Me.GroupBox5.Controls.Add(Me.JL8)
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.Controls.Add(Me.JL7)
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.Controls.Add(Me.JL6)
        Me.GroupBox5.Controls.Add(Me.Label19)
        Me.GroupBox5.Controls.Add(Me.JL5)
        Me.GroupBox5.Controls.Add(Me.Label20)
        Me.GroupBox5.Controls.Add(Me.JL4)
        Me.GroupBox5.Controls.Add(Me.Label21)
        Me.GroupBox5.Controls.Add(Me.JL3)
        Me.GroupBox5.Controls.Add(Me.Label22)
        Me.GroupBox5.Controls.Add(Me.JL2)
        Me.GroupBox5.Controls.Add(Me.Label23)
        Me.GroupBox5.Controls.Add(Me.JL1)
        Me.GroupBox5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(116, Byte), Integer))
        Me.GroupBox5.Location = New System.Drawing.Point(370, 6)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(358, 346)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Jahresleistung"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(15, 298)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(130, 13)
        Me.Label24.TabIndex = 114
        Me.Label24.Text = "Summe Betriebsausgaben"
        '
        'JL10
        '
        Me.JL10.DataType = GetType(Double)
        Me.JL10.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.JL10.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.JL10.EmptyAsNull = True
        Me.JL10.ErrorInfo.ShowErrorMessage = False
        Me.JL10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JL10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.JL10.Location = New System.Drawing.Point(228, 295)
        Me.JL10.MaxLength = 8
        Me.JL10.Name = "JL10"
        Me.JL10.Size = New System.Drawing.Size(102, 21)
        Me.JL10.TabIndex = 113
        Me.JL10.Tag = Nothing
        Me.JL10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(15, 239)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(145, 13)
        Me.Label25.TabIndex = 112
        Me.Label25.Text = "= betriebliche Jahresleistung"
        '
        'JL9
        '
        Me.JL9.DataType = GetType(Double)
        Me.JL9.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.JL9.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.JL9.EmptyAsNull = True
        Me.JL9.Enabled = False
        Me.JL9.ErrorInfo.ShowErrorMessage = False
        Me.JL9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JL9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.JL9.Location = New System.Drawing.Point(228, 236)
        Me.JL9.MaxLength = 8
        Me.JL9.Name = "JL9"
        Me.JL9.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.JL9.Size = New System.Drawing.Size(102, 21)
        Me.JL9.TabIndex = 111
        Me.JL9.Tag = Nothing
        Me.JL9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(15, 212)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(141, 13)
        Me.Label26.TabIndex = 110
        Me.Label26.Text = "+ aktivierte Eigenleistungen"
        '
        'JL8
        '
        Me.JL8.DataType = GetType(Double)
        Me.JL8.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.JL8.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.JL8.EmptyAsNull = True
        Me.JL8.ErrorInfo.ShowErrorMessage = False
        Me.JL8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JL8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.JL8.Location = New System.Drawing.Point(228, 209)
        Me.JL8.MaxLength = 8
        Me.JL8.Name = "JL8"
        Me.JL8.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.JL8.Size = New System.Drawing.Size(102, 21)
        Me.JL8.TabIndex = 109
        Me.JL8.Tag = Nothing
        Me.JL8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(15, 185)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(77, 13)
        Me.Label17.TabIndex = 108
        Me.Label17.Text = "+ a.o. Erträge"
        '
        'JL7
        '
        Me.JL7.DataType = GetType(Double)
        Me.JL7.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.JL7.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.JL7.EmptyAsNull = True
        Me.JL7.ErrorInfo.ShowErrorMessage = False
        Me.JL7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JL7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.JL7.Location = New System.Drawing.Point(228, 182)
        Me.JL7.MaxLength = 8
        Me.JL7.Name = "JL7"
        Me.JL7.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.JL7.Size = New System.Drawing.Size(102, 21)
        Me.JL7.TabIndex = 107
        Me.JL7.Tag = Nothing
        Me.JL7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(15, 158)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(121, 13)
        Me.Label18.TabIndex = 106
        Me.Label18.Text = "+ Erträge aus WP u. ..."
        '
        'JL6
        '
        Me.JL6.DataType = GetType(Double)
        Me.JL6.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.JL6.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.JL6.EmptyAsNull = True
        Me.JL6.ErrorInfo.ShowErrorMessage = False
        Me.JL6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JL6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.JL6.Location = New System.Drawing.Point(228, 155)
        Me.JL6.MaxLength = 8
        Me.JL6.Name = "JL6"
        Me.JL6.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.JL6.Size = New System.Drawing.Size(102, 21)
        Me.JL6.TabIndex = 105
        Me.JL6.Tag = Nothing
        Me.JL6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(15, 131)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(141, 13)
        Me.Label19.TabIndex = 104
        Me.Label19.Text = "+ Erträge aus Beteiligungen"
        '
        'JL5
        '
        Me.JL5.DataType = GetType(Double)
        Me.JL5.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.JL5.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.JL5.EmptyAsNull = True
        Me.JL5.ErrorInfo.ShowErrorMessage = False
        Me.JL5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JL5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.JL5.Location = New System.Drawing.Point(228, 128)
        Me.JL5.MaxLength = 8
        Me.JL5.Name = "JL5"
        Me.JL5.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.JL5.Size = New System.Drawing.Size(102, 21)
        Me.JL5.TabIndex = 103
        Me.JL5.Tag = Nothing
        Me.JL5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(15, 104)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(186, 13)
        Me.Label20.TabIndex = 102
        Me.Label20.Text = "+ sonstige Zinsen u. ähnliche Erträge"
        '
        'JL4
        '
        Me.JL4.DataType = GetType(Double)
        Me.JL4.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.JL4.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.JL4.EmptyAsNull = True
        Me.JL4.ErrorInfo.ShowErrorMessage = False
        Me.JL4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JL4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.JL4.Location = New System.Drawing.Point(228, 101)
        Me.JL4.MaxLength = 8
        Me.JL4.Name = "JL4"
        Me.JL4.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.JL4.Size = New System.Drawing.Size(102, 21)
        Me.JL4.TabIndex = 101
        Me.JL4.Tag = Nothing
        Me.JL4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(15, 77)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(155, 13)
        Me.Label21.TabIndex = 100
        Me.Label21.Text = "+ sonstige betriebliche Erträge"
        '
        'JL3
        '
        Me.JL3.DataType = GetType(Double)
        Me.JL3.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.JL3.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.JL3.EmptyAsNull = True
        Me.JL3.ErrorInfo.ShowErrorMessage = False
        Me.JL3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JL3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.JL3.Location = New System.Drawing.Point(228, 74)
        Me.JL3.MaxLength = 8
        Me.JL3.Name = "JL3"
        Me.JL3.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.JL3.Size = New System.Drawing.Size(102, 21)
        Me.JL3.TabIndex = 99
        Me.JL3.Tag = Nothing
        Me.JL3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(15, 50)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(139, 13)
        Me.Label22.TabIndex = 98
        Me.Label22.Text = "+ ./. Bestandsveränderung"
        '
        'JL2
        '
        Me.JL2.DataType = GetType(Double)
        Me.JL2.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.JL2.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.JL2.EmptyAsNull = True
        Me.JL2.ErrorInfo.ShowErrorMessage = False
        Me.JL2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JL2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.JL2.Location = New System.Drawing.Point(228, 47)
        Me.JL2.MaxLength = 8
        Me.JL2.Name = "JL2"
        Me.JL2.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.JL2.Size = New System.Drawing.Size(102, 21)
        Me.JL2.TabIndex = 97
        Me.JL2.Tag = Nothing
        Me.JL2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(15, 23)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(71, 13)
        Me.Label23.TabIndex = 96
        Me.Label23.Text = "Umsatzerlöse"
        '
        'JL1
        '
        Me.JL1.DataType = GetType(Double)
        Me.JL1.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.JL1.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.JL1.EmptyAsNull = True
        Me.JL1.ErrorInfo.ShowErrorMessage = False
        Me.JL1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JL1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.JL1.Location = New System.Drawing.Point(228, 20)
        Me.JL1.MaxLength = 8
        Me.JL1.Name = "JL1"
        Me.JL1.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.JL1.Size = New System.Drawing.Size(102, 21)
        Me.JL1.TabIndex = 95
        Me.JL1.Tag = Nothing
        Me.JL1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.BS7)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.BS6)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.BS5)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.BS4)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.BS3)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.BS2)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.BS1)
        Me.GroupBox4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(116, Byte), Integer))
        Me.GroupBox4.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(358, 346)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Bilanzsumme"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(7, 185)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(132, 13)
        Me.Label16.TabIndex = 94
        Me.Label16.Text = "= berichtigte Bilanzsumme"
        '
        'BS7
        '
        Me.BS7.DataType = GetType(Double)
        Me.BS7.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.BS7.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.BS7.EmptyAsNull = True
        Me.BS7.Enabled = False
        Me.BS7.ErrorInfo.ShowErrorMessage = False
        Me.BS7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BS7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BS7.Location = New System.Drawing.Point(220, 182)
        Me.BS7.MaxLength = 8
        Me.BS7.Name = "BS7"
        Me.BS7.Size = New System.Drawing.Size(102, 21)
        Me.BS7.TabIndex = 93
        Me.BS7.Tag = Nothing
        Me.BS7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(7, 158)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(109, 13)
        Me.Label15.TabIndex = 92
        Me.Label15.Text = "- Wertberichtigungen"
        '
        'BS6
        '
        Me.BS6.DataType = GetType(Double)
        Me.BS6.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.BS6.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.BS6.EmptyAsNull = True
        Me.BS6.ErrorInfo.ShowErrorMessage = False
        Me.BS6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BS6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BS6.Location = New System.Drawing.Point(220, 155)
        Me.BS6.MaxLength = 8
        Me.BS6.Name = "BS6"
        Me.BS6.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.BS6.Size = New System.Drawing.Size(102, 21)
        Me.BS6.TabIndex = 91
        Me.BS6.Tag = Nothing
        Me.BS6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(7, 131)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(86, 13)
        Me.Label14.TabIndex = 90
        Me.Label14.Text = "- Kapitaleinlagen"
        '
        'BS5
        '
        Me.BS5.DataType = GetType(Double)
        Me.BS5.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.BS5.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.BS5.EmptyAsNull = True
        Me.BS5.ErrorInfo.ShowErrorMessage = False
        Me.BS5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BS5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BS5.Location = New System.Drawing.Point(220, 128)
        Me.BS5.MaxLength = 8
        Me.BS5.Name = "BS5"
        Me.BS5.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.BS5.Size = New System.Drawing.Size(102, 21)
        Me.BS5.TabIndex = 89
        Me.BS5.Tag = Nothing
        Me.BS5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(7, 104)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(82, 13)
        Me.Label13.TabIndex = 88
        Me.Label13.Text = "- Privateinlagen"
        '
        'BS4
        '
        Me.BS4.DataType = GetType(Double)
        Me.BS4.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.BS4.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.BS4.EmptyAsNull = True
        Me.BS4.ErrorInfo.ShowErrorMessage = False
        Me.BS4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BS4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BS4.Location = New System.Drawing.Point(220, 101)
        Me.BS4.MaxLength = 8
        Me.BS4.Name = "BS4"
        Me.BS4.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.BS4.Size = New System.Drawing.Size(102, 21)
        Me.BS4.TabIndex = 87
        Me.BS4.Tag = Nothing
        Me.BS4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(7, 77)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(131, 13)
        Me.Label11.TabIndex = 86
        Me.Label11.Text = "+ offene Ausschüttungen"
        '
        'BS3
        '
        Me.BS3.DataType = GetType(Double)
        Me.BS3.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.BS3.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.BS3.EmptyAsNull = True
        Me.BS3.ErrorInfo.ShowErrorMessage = False
        Me.BS3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BS3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BS3.Location = New System.Drawing.Point(220, 74)
        Me.BS3.MaxLength = 8
        Me.BS3.Name = "BS3"
        Me.BS3.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.BS3.Size = New System.Drawing.Size(102, 21)
        Me.BS3.TabIndex = 85
        Me.BS3.Tag = Nothing
        Me.BS3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(7, 50)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 13)
        Me.Label10.TabIndex = 84
        Me.Label10.Text = "+ Privatentnahmen"
        '
        'BS2
        '
        Me.BS2.DataType = GetType(Double)
        Me.BS2.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.BS2.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.BS2.EmptyAsNull = True
        Me.BS2.ErrorInfo.ShowErrorMessage = False
        Me.BS2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BS2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BS2.Location = New System.Drawing.Point(220, 47)
        Me.BS2.MaxLength = 8
        Me.BS2.Name = "BS2"
        Me.BS2.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.BS2.Size = New System.Drawing.Size(102, 21)
        Me.BS2.TabIndex = 83
        Me.BS2.Tag = Nothing
        Me.BS2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(7, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(74, 13)
        Me.Label9.TabIndex = 82
        Me.Label9.Text = "Summe Aktiva"
        '
        'BS1
        '
        Me.BS1.DataType = GetType(Double)
        Me.BS1.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.BS1.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.BS1.EmptyAsNull = True
        Me.BS1.ErrorInfo.ShowErrorMessage = False
        Me.BS1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BS1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BS1.Location = New System.Drawing.Point(220, 20)
        Me.BS1.MaxLength = 8
        Me.BS1.Name = "BS1"
        Me.BS1.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.BS1.Size = New System.Drawing.Size(102, 21)
        Me.BS1.TabIndex = 81
        Me.BS1.Tag = Nothing
        Me.BS1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Rt1
        '
        Me.Rt1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TTs, Me.ToolStripStatusLabel1})
        Me.Rt1.Location = New System.Drawing.Point(0, 683)
        Me.Rt1.Name = "Rt1"
        Me.Rt1.Size = New System.Drawing.Size(921, 22)
        Me.Rt1.TabIndex = 96
        Me.Rt1.Text = "StatusStrip1"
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
        'form_Neu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(921, 705)
        Me.Controls.Add(Me.Rt1)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "form_Neu"
        Me.Text = "Steuerberatergebührenrechner"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.Ergebnis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        CType(Me.Mindestwert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Hebb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Heba, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Gegwert, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.GWAbschluss, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.JL10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JL9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JL8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JL7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JL6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JL5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JL4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JL3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JL2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JL1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.BS7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BS6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BS5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BS4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BS3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BS2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BS1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Rt1.ResumeLayout(False)
        Me.Rt1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents Label123 As System.Windows.Forms.Label
    Friend WithEvents Combo2 As System.Windows.Forms.ComboBox
    Friend WithEvents Combo3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Bemessung As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Combo1 As System.Windows.Forms.ComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Gegwert As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Hebb As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Heba As C1.Win.C1Input.C1TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Ergebnis As C1.Win.C1Input.C1TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GWAbschluss As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents BS1 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents BS4 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents BS3 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents BS2 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents BS6 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents BS5 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents BS7 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents JL7 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents JL6 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents JL5 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents JL4 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents JL3 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents JL2 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents JL1 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents JL10 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents JL9 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents JL8 As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Combo4 As System.Windows.Forms.ComboBox
    Friend WithEvents Rt1 As System.Windows.Forms.StatusStrip
    Friend WithEvents TTs As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Rt2 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Mindestwert As C1.Win.C1Input.C1TextBox
End Class
