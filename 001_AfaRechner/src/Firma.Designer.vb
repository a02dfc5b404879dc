<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Firma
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Firma))
        Me.ToolStripButtonSpeichern = New System.Windows.Forms.ToolStripButton
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.TTs = New System.Windows.Forms.ToolStripStatusLabel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Fax = New C1.Win.C1Input.C1TextBox
        Me.Telefon = New C1.Win.C1Input.C1TextBox
        Me.Ort = New C1.Win.C1Input.C1TextBox
        Me.PLZ = New C1.Win.C1Input.C1TextBox
        Me.Strasse = New C1.Win.C1Input.C1TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Memo = New C1.Win.C1Input.C1TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Bezeichnung = New C1.Win.C1Input.C1TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.rb2 = New System.Windows.Forms.RadioButton
        Me.rb1 = New System.Windows.Forms.RadioButton
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.check5 = New System.Windows.Forms.CheckBox
        Me.check4 = New System.Windows.Forms.CheckBox
        Me.Check2 = New System.Windows.Forms.CheckBox
        Me.Check3 = New System.Windows.Forms.CheckBox
        Me.check1 = New System.Windows.Forms.CheckBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.GroupBox_FA = New System.Windows.Forms.GroupBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.SperrJahr = New C1.Win.C1Input.C1TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.sst = New System.Windows.Forms.StatusStrip
        Me.ToolStripButtonVerwerfen = New System.Windows.Forms.ToolStripButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.fgFirma = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.Fax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Telefon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PLZ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Strasse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Memo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bezeichnung, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox_FA.SuspendLayout()
        CType(Me.SperrJahr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sst.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.fgFirma, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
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
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'TTs
        '
        Me.TTs.Name = "TTs"
        Me.TTs.Size = New System.Drawing.Size(0, 17)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TabControl1)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 320)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(431, 309)
        Me.GroupBox1.TabIndex = 69
        Me.GroupBox1.TabStop = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(7, 19)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(419, 284)
        Me.TabControl1.TabIndex = 39
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Fax)
        Me.TabPage1.Controls.Add(Me.Telefon)
        Me.TabPage1.Controls.Add(Me.Ort)
        Me.TabPage1.Controls.Add(Me.PLZ)
        Me.TabPage1.Controls.Add(Me.Strasse)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Memo)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Bezeichnung)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(411, 258)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Allgemein"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Fax
        '
        Me.Fax.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Fax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Fax.Location = New System.Drawing.Point(140, 117)
        Me.Fax.MaxLength = 20
        Me.Fax.Name = "Fax"
        Me.Fax.Size = New System.Drawing.Size(211, 21)
        Me.Fax.TabIndex = 6
        Me.Fax.Tag = Nothing
        '
        'Telefon
        '
        Me.Telefon.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Telefon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Telefon.Location = New System.Drawing.Point(140, 90)
        Me.Telefon.MaxLength = 20
        Me.Telefon.Name = "Telefon"
        Me.Telefon.Size = New System.Drawing.Size(211, 21)
        Me.Telefon.TabIndex = 5
        Me.Telefon.Tag = Nothing
        '
        'Ort
        '
        Me.Ort.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Ort.Location = New System.Drawing.Point(242, 63)
        Me.Ort.MaxLength = 20
        Me.Ort.Name = "Ort"
        Me.Ort.Size = New System.Drawing.Size(109, 21)
        Me.Ort.TabIndex = 4
        Me.Ort.Tag = Nothing
        '
        'PLZ
        '
        Me.PLZ.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PLZ.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PLZ.Location = New System.Drawing.Point(140, 63)
        Me.PLZ.MaxLength = 20
        Me.PLZ.Name = "PLZ"
        Me.PLZ.Size = New System.Drawing.Size(50, 21)
        Me.PLZ.TabIndex = 3
        Me.PLZ.Tag = Nothing
        '
        'Strasse
        '
        Me.Strasse.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Strasse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Strasse.Location = New System.Drawing.Point(140, 36)
        Me.Strasse.MaxLength = 20
        Me.Strasse.Name = "Strasse"
        Me.Strasse.Size = New System.Drawing.Size(211, 21)
        Me.Strasse.TabIndex = 2
        Me.Strasse.Tag = Nothing
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(7, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 63
        Me.Label1.Text = "Straße"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(6, 120)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(25, 13)
        Me.Label13.TabIndex = 62
        Me.Label13.Text = "Fax"
        '
        'Memo
        '
        Me.Memo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Memo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Memo.Location = New System.Drawing.Point(9, 159)
        Me.Memo.MaxLength = 500
        Me.Memo.Multiline = True
        Me.Memo.Name = "Memo"
        Me.Memo.Size = New System.Drawing.Size(342, 82)
        Me.Memo.TabIndex = 7
        Me.Memo.Tag = Nothing
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(6, 143)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 13)
        Me.Label7.TabIndex = 61
        Me.Label7.Text = "Zusatzangaben :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(6, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 60
        Me.Label3.Text = "Telefon"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(6, 66)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(44, 13)
        Me.Label10.TabIndex = 59
        Me.Label10.Text = "PLZ/Ort"
        '
        'Bezeichnung
        '
        Me.Bezeichnung.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bezeichnung.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Bezeichnung.Location = New System.Drawing.Point(140, 9)
        Me.Bezeichnung.MaxLength = 70
        Me.Bezeichnung.Name = "Bezeichnung"
        Me.Bezeichnung.Size = New System.Drawing.Size(211, 21)
        Me.Bezeichnung.TabIndex = 1
        Me.Bezeichnung.Tag = Nothing
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(6, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 58
        Me.Label2.Text = "Name"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.GroupBox3)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(411, 258)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Kontenrahmen"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rb2)
        Me.GroupBox3.Controls.Add(Me.rb1)
        Me.GroupBox3.Location = New System.Drawing.Point(10, 11)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(83, 75)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        '
        'rb2
        '
        Me.rb2.AutoSize = True
        Me.rb2.Location = New System.Drawing.Point(6, 42)
        Me.rb2.Name = "rb2"
        Me.rb2.Size = New System.Drawing.Size(62, 17)
        Me.rb2.TabIndex = 1
        Me.rb2.TabStop = True
        Me.rb2.Text = "SKR 04"
        Me.rb2.UseVisualStyleBackColor = True
        '
        'rb1
        '
        Me.rb1.AutoSize = True
        Me.rb1.Location = New System.Drawing.Point(6, 19)
        Me.rb1.Name = "rb1"
        Me.rb1.Size = New System.Drawing.Size(62, 17)
        Me.rb1.TabIndex = 0
        Me.rb1.TabStop = True
        Me.rb1.Text = "SKR 03"
        Me.rb1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.check5)
        Me.TabPage2.Controls.Add(Me.check4)
        Me.TabPage2.Controls.Add(Me.Check2)
        Me.TabPage2.Controls.Add(Me.Check3)
        Me.TabPage2.Controls.Add(Me.check1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(411, 258)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Verwaltung"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'check5
        '
        Me.check5.AutoSize = True
        Me.check5.Location = New System.Drawing.Point(6, 122)
        Me.check5.Name = "check5"
        Me.check5.Size = New System.Drawing.Size(104, 17)
        Me.check5.TabIndex = 12
        Me.check5.Text = "Afa nicht runden"
        Me.check5.UseVisualStyleBackColor = True
        '
        'check4
        '
        Me.check4.AutoSize = True
        Me.check4.Location = New System.Drawing.Point(6, 75)
        Me.check4.Name = "check4"
        Me.check4.Size = New System.Drawing.Size(159, 17)
        Me.check4.TabIndex = 11
        Me.check4.Text = "Ausblenden Zusatzangaben"
        Me.check4.UseVisualStyleBackColor = True
        '
        'Check2
        '
        Me.Check2.AutoSize = True
        Me.Check2.Location = New System.Drawing.Point(6, 29)
        Me.Check2.Name = "Check2"
        Me.Check2.Size = New System.Drawing.Size(131, 17)
        Me.Check2.TabIndex = 9
        Me.Check2.Text = "Ausblenden Standorte"
        Me.Check2.UseVisualStyleBackColor = True
        '
        'Check3
        '
        Me.Check3.AutoSize = True
        Me.Check3.Location = New System.Drawing.Point(6, 52)
        Me.Check3.Name = "Check3"
        Me.Check3.Size = New System.Drawing.Size(148, 17)
        Me.Check3.TabIndex = 10
        Me.Check3.Text = "Ausblenden Kostenstellen"
        Me.Check3.UseVisualStyleBackColor = True
        '
        'check1
        '
        Me.check1.AutoSize = True
        Me.check1.Location = New System.Drawing.Point(6, 6)
        Me.check1.Name = "check1"
        Me.check1.Size = New System.Drawing.Size(172, 17)
        Me.check1.TabIndex = 8
        Me.check1.Text = "Ausblenden Inventar-Nummern"
        Me.check1.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox_FA)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(411, 258)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Jahresabschluss"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox_FA
        '
        Me.GroupBox_FA.Controls.Add(Me.Button1)
        Me.GroupBox_FA.Controls.Add(Me.Label4)
        Me.GroupBox_FA.Controls.Add(Me.SperrJahr)
        Me.GroupBox_FA.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox_FA.Name = "GroupBox_FA"
        Me.GroupBox_FA.Size = New System.Drawing.Size(389, 64)
        Me.GroupBox_FA.TabIndex = 60
        Me.GroupBox_FA.TabStop = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(247, 13)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(124, 31)
        Me.Button1.TabIndex = 62
        Me.Button1.Text = "Sperrung aufheben"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(6, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(157, 13)
        Me.Label4.TabIndex = 61
        Me.Label4.Text = "Eingabensperre bis Jahr (YYYY)"
        '
        'SperrJahr
        '
        Me.SperrJahr.DataType = GetType(Double)
        Me.SperrJahr.DisplayFormat.FormatType = CType(3, C1.Win.C1Input.FormatTypeEnum)
        Me.SperrJahr.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.SperrJahr.EditFormat.FormatType = CType(10, C1.Win.C1Input.FormatTypeEnum)
        Me.SperrJahr.EditFormat.Inherit = CType(212, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.SperrJahr.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SperrJahr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SperrJahr.Location = New System.Drawing.Point(192, 19)
        Me.SperrJahr.MaxLength = 4
        Me.SperrJahr.Name = "SperrJahr"
        Me.SperrJahr.NumericInputKeys = C1.Win.C1Input.NumericInputKeyFlags.None
        Me.SperrJahr.Size = New System.Drawing.Size(40, 21)
        Me.SperrJahr.TabIndex = 60
        Me.SperrJahr.Tag = Nothing
        Me.SperrJahr.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.SperrJahr, "Geben ")
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(252, 130)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(18, 13)
        Me.Label12.TabIndex = 38
        Me.Label12.Text = "%"
        '
        'sst
        '
        Me.sst.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TTs, Me.ToolStripStatusLabel1})
        Me.sst.Location = New System.Drawing.Point(0, 351)
        Me.sst.Name = "sst"
        Me.sst.Size = New System.Drawing.Size(450, 22)
        Me.sst.TabIndex = 71
        Me.sst.Text = "StatusStrip1"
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
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.fgFirma)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 30)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(431, 285)
        Me.GroupBox2.TabIndex = 68
        Me.GroupBox2.TabStop = False
        '
        'fgFirma
        '
        Me.fgFirma.AllowEditing = False
        Me.fgFirma.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgFirma.ColumnInfo = resources.GetString("fgFirma.ColumnInfo")
        Me.fgFirma.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.fgFirma.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgFirma.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgFirma.Location = New System.Drawing.Point(6, 10)
        Me.fgFirma.Name = "fgFirma"
        Me.fgFirma.Rows.Count = 200
        Me.fgFirma.Rows.DefaultSize = 17
        Me.fgFirma.Size = New System.Drawing.Size(419, 268)
        Me.fgFirma.StyleInfo = resources.GetString("fgFirma.StyleInfo")
        Me.fgFirma.TabIndex = 2
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = CType(resources.GetObject("ToolStrip1.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonSpeichern, Me.ToolStripButtonVerwerfen})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(450, 27)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 70
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'Firma
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(450, 373)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.sst)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Firma"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Firma"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.Fax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Telefon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PLZ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Strasse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Memo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bezeichnung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox_FA.ResumeLayout(False)
        Me.GroupBox_FA.PerformLayout()
        CType(Me.SperrJahr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sst.ResumeLayout(False)
        Me.sst.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.fgFirma, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStripButtonSpeichern As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TTs As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents sst As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripButtonVerwerfen As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents fgFirma As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Memo As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Bezeichnung As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Fax As C1.Win.C1Input.C1TextBox
    Friend WithEvents Telefon As C1.Win.C1Input.C1TextBox
    Friend WithEvents Ort As C1.Win.C1Input.C1TextBox
    Friend WithEvents PLZ As C1.Win.C1Input.C1TextBox
    Friend WithEvents Strasse As C1.Win.C1Input.C1TextBox
    Friend WithEvents Check2 As System.Windows.Forms.CheckBox
    Friend WithEvents Check3 As System.Windows.Forms.CheckBox
    Friend WithEvents check1 As System.Windows.Forms.CheckBox
    Friend WithEvents check4 As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents check5 As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox_FA As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents SperrJahr As C1.Win.C1Input.C1TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rb2 As System.Windows.Forms.RadioButton
    Friend WithEvents rb1 As System.Windows.Forms.RadioButton
End Class
