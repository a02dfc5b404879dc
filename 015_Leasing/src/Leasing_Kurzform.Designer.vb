Partial Class Leasing_Kurzform
    Inherits System.Windows.Forms.Form

    Friend WithEvents TabA As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents sst As System.Windows.Forms.StatusStrip
    Friend WithEvents TTs As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Combo2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents AK As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Combo1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents restwert As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Ratenzahl As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Leasingrate As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Sz As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents BookA As C1.C1Excel.C1XLBook
    Friend WithEvents C1PdfDocument1 As C1.C1Pdf.C1PdfDocument
    Friend WithEvents Notiz As C1.Win.C1Input.C1TextBox
    Friend WithEvents EG As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ErgBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Zinskosten As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Gesamtzahlungen As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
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
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonNeu As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonSpeichern As System.Windows.Forms.ToolStripButton
    Friend WithEvents Berechnen As System.Windows.Forms.ToolStripButton
    Friend WithEvents p As System.Windows.Forms.ToolStripButton

    ''' <summary>
    ''' Creates the form's controls and lays them out.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TabA = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.sst = New System.Windows.Forms.StatusStrip()
        Me.TTs = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Combo2 = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.AK = New C1.Win.C1Input.C1TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.restwert = New C1.Win.C1Input.C1TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Ratenzahl = New C1.Win.C1Input.C1TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Leasingrate = New C1.Win.C1Input.C1TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Sz = New C1.Win.C1Input.C1TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ImageList1 = New System.Windows.Forms.ImageList()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip()
        Me.BookA = New C1.C1Excel.C1XLBook()
        Me.C1PdfDocument1 = New C1.C1Pdf.C1PdfDocument()
        Me.Notiz = New C1.Win.C1Input.C1TextBox()
        Me.EG = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ErgBox = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Zinskosten = New C1.Win.C1Input.C1TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Gesamtzahlungen = New C1.Win.C1Input.C1TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonNeu = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonSpeichern = New System.Windows.Forms.ToolStripButton()
        Me.Berechnen = New System.Windows.Forms.ToolStripButton()
        Me.p = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripExcel = New System.Windows.Forms.ToolStripButton()
        Me.PDF_Export = New System.Windows.Forms.ToolStripButton()
        Me.ErgBox2 = New System.Windows.Forms.GroupBox()
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.fgEffzins = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Combo5 = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.effzins = New C1.Win.C1Input.C1TextBox()
        Me.fgG = New C1.Win.C1FlexGrid.C1FlexGrid()
        CType(Me.AK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Sz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Leasingrate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ratenzahl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.restwert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Gesamtzahlungen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Zinskosten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.effzins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Notiz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgEffzins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EG, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'TabA: the inputs, and the notes, whose tab shows ImageList1's icon when a note exists
        Me.TabA.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabPage1, Me.TabPage3})
        Me.TabA.ImageList = Me.ImageList1
        Me.TabA.Location = New System.Drawing.Point(4, 52)
        Me.TabA.Name = "TabA"
        Me.TabA.Size = New System.Drawing.Size(984, 530)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "Eingaben"
        Me.TabPage1.UseVisualStyleBackColor = True
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Text = "Notiz"
        Me.TabPage3.UseVisualStyleBackColor = True
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(330, 230)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.Text = "Eingaben"
        Me.Label12.Location = New System.Drawing.Point(10, 27)
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 2
        Me.Label12.AutoSize = True
        Me.Label12.Text = "Anschaffungswert"
        Me.AK.Location = New System.Drawing.Point(160, 24)
        Me.AK.Name = "AK"
        Me.AK.Size = New System.Drawing.Size(90, 21)
        Me.AK.TabIndex = 3
        Me.AK.DataType = GetType(Double)
        Me.AK.EmptyAsNull = True
        Me.AK.ErrorInfo.ShowErrorMessage = False
        Me.AK.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label13.Location = New System.Drawing.Point(255, 27)
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 4
        Me.Label13.AutoSize = True
        Me.Label13.Text = "€"
        Me.Label1.Location = New System.Drawing.Point(10, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 5
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Sonderzahlung"
        Me.Sz.Location = New System.Drawing.Point(160, 52)
        Me.Sz.Name = "Sz"
        Me.Sz.Size = New System.Drawing.Size(90, 21)
        Me.Sz.TabIndex = 6
        Me.Sz.DataType = GetType(Double)
        Me.Sz.EmptyAsNull = True
        Me.Sz.ErrorInfo.ShowErrorMessage = False
        Me.Sz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label2.Location = New System.Drawing.Point(255, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 7
        Me.Label2.AutoSize = True
        Me.Label2.Text = "€"
        Me.Label3.Location = New System.Drawing.Point(10, 83)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 8
        Me.Label3.AutoSize = True
        Me.Label3.Text = "Leasingrate je Monat"
        Me.Leasingrate.Location = New System.Drawing.Point(160, 80)
        Me.Leasingrate.Name = "Leasingrate"
        Me.Leasingrate.Size = New System.Drawing.Size(90, 21)
        Me.Leasingrate.TabIndex = 9
        Me.Leasingrate.DataType = GetType(Double)
        Me.Leasingrate.EmptyAsNull = True
        Me.Leasingrate.ErrorInfo.ShowErrorMessage = False
        Me.Leasingrate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label4.Location = New System.Drawing.Point(255, 83)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 10
        Me.Label4.AutoSize = True
        Me.Label4.Text = "€"
        Me.Label16.Location = New System.Drawing.Point(10, 111)
        Me.Label16.Name = "Label16"
        Me.Label16.TabIndex = 11
        Me.Label16.AutoSize = True
        Me.Label16.Text = "Zahlungsweise"
        Me.Combo2.Location = New System.Drawing.Point(160, 108)
        Me.Combo2.Name = "Combo2"
        Me.Combo2.Size = New System.Drawing.Size(130, 21)
        Me.Combo2.TabIndex = 12
        Me.Combo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo2.Items.AddRange(New Object() {"Nachschüssig", "Vorschüssig"})
        Me.Label5.Location = New System.Drawing.Point(10, 139)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 13
        Me.Label5.AutoSize = True
        Me.Label5.Text = "Anzahl Leasingraten"
        Me.Ratenzahl.Location = New System.Drawing.Point(160, 136)
        Me.Ratenzahl.Name = "Ratenzahl"
        Me.Ratenzahl.Size = New System.Drawing.Size(50, 21)
        Me.Ratenzahl.TabIndex = 14
        Me.Ratenzahl.DataType = GetType(Short)
        Me.Ratenzahl.EmptyAsNull = True
        Me.Ratenzahl.ErrorInfo.ShowErrorMessage = False
        Me.Ratenzahl.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label6.Location = New System.Drawing.Point(10, 167)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 15
        Me.Label6.AutoSize = True
        Me.Label6.Text = "Restwert"
        Me.restwert.Location = New System.Drawing.Point(160, 164)
        Me.restwert.Name = "restwert"
        Me.restwert.Size = New System.Drawing.Size(90, 21)
        Me.restwert.TabIndex = 16
        Me.restwert.DataType = GetType(Double)
        Me.restwert.EmptyAsNull = True
        Me.restwert.ErrorInfo.ShowErrorMessage = False
        Me.restwert.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label7.Location = New System.Drawing.Point(255, 167)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 17
        Me.Label7.AutoSize = True
        Me.Label7.Text = "€"
        Me.Label23.Location = New System.Drawing.Point(10, 195)
        Me.Label23.Name = "Label23"
        Me.Label23.TabIndex = 18
        Me.Label23.AutoSize = True
        Me.Label23.Text = "Effektivzins"
        Me.Combo1.Location = New System.Drawing.Point(160, 192)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.Size = New System.Drawing.Size(130, 21)
        Me.Combo1.TabIndex = 19
        Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo1.Items.AddRange(New Object() {"PAngV - alt", "AIDB 360", "AIDB ISMA", "PAngV 2000"})
        Me.ErgBox.Location = New System.Drawing.Point(3, 245)
        Me.ErgBox.Name = "ErgBox"
        Me.ErgBox.Size = New System.Drawing.Size(330, 110)
        Me.ErgBox.TabIndex = 20
        Me.ErgBox.Text = "Ergebnis"
        Me.Label11.Location = New System.Drawing.Point(10, 27)
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 21
        Me.Label11.AutoSize = True
        Me.Label11.Text = "Gesamtzahlungen"
        Me.Gesamtzahlungen.Location = New System.Drawing.Point(160, 24)
        Me.Gesamtzahlungen.Name = "Gesamtzahlungen"
        Me.Gesamtzahlungen.Size = New System.Drawing.Size(90, 21)
        Me.Gesamtzahlungen.TabIndex = 22
        Me.Gesamtzahlungen.DataType = GetType(Double)
        Me.Gesamtzahlungen.EmptyAsNull = True
        Me.Gesamtzahlungen.ErrorInfo.ShowErrorMessage = False
        Me.Gesamtzahlungen.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label14.Location = New System.Drawing.Point(255, 27)
        Me.Label14.Name = "Label14"
        Me.Label14.TabIndex = 23
        Me.Label14.AutoSize = True
        Me.Label14.Text = "€"
        Me.Label9.Location = New System.Drawing.Point(10, 55)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 24
        Me.Label9.AutoSize = True
        Me.Label9.Text = "davon Zinskosten"
        Me.Zinskosten.Location = New System.Drawing.Point(160, 52)
        Me.Zinskosten.Name = "Zinskosten"
        Me.Zinskosten.Size = New System.Drawing.Size(90, 21)
        Me.Zinskosten.TabIndex = 25
        Me.Zinskosten.DataType = GetType(Double)
        Me.Zinskosten.EmptyAsNull = True
        Me.Zinskosten.ErrorInfo.ShowErrorMessage = False
        Me.Zinskosten.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label10.Location = New System.Drawing.Point(255, 55)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 26
        Me.Label10.AutoSize = True
        Me.Label10.Text = "€"
        Me.Label15.Location = New System.Drawing.Point(10, 83)
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 27
        Me.Label15.AutoSize = True
        Me.Label15.Text = "Effektivzins"
        Me.effzins.Location = New System.Drawing.Point(160, 80)
        Me.effzins.Name = "effzins"
        Me.effzins.Size = New System.Drawing.Size(110, 21)
        Me.effzins.TabIndex = 28
        Me.effzins.DataType = GetType(String)
        Me.effzins.ReadOnly = True
        Me.Gesamtzahlungen.ReadOnly = True
        Me.Zinskosten.ReadOnly = True
        Me.ErgBox2.Location = New System.Drawing.Point(340, 6)
        Me.ErgBox2.Name = "ErgBox2"
        Me.ErgBox2.Size = New System.Drawing.Size(640, 440)
        Me.ErgBox2.TabIndex = 29
        Me.ErgBox2.Text = "Ergebnisdarstellung"
        Me.Label18.Location = New System.Drawing.Point(10, 17)
        Me.Label18.Name = "Label18"
        Me.Label18.TabIndex = 30
        Me.Label18.AutoSize = True
        Me.Label18.Text = "Anzeige"
        Me.Combo5.Location = New System.Drawing.Point(100, 13)
        Me.Combo5.Name = "Combo5"
        Me.Combo5.Size = New System.Drawing.Size(250, 21)
        Me.Combo5.TabIndex = 31
        Me.Combo5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo5.Items.AddRange(New Object() {"Zahlungsreihe", "Effektivzinssatzherleitung", "Eingaben und Ergebnis"})
        Me.fg.Location = New System.Drawing.Point(6, 40)
        Me.fg.Name = "fg"
        Me.fg.Size = New System.Drawing.Size(330, 390)
        Me.fg.TabIndex = 32
        Me.fg.ColumnInfo = "10,1,0,0,0,90,Columns:"
        Me.fg.AllowEditing = False
        Me.fg.Rows.DefaultSize = 18
        Me.fgEffzins.Location = New System.Drawing.Point(10000, 10000)
        Me.fgEffzins.Name = "fgEffzins"
        Me.fgEffzins.Size = New System.Drawing.Size(330, 390)
        Me.fgEffzins.TabIndex = 33
        Me.fgEffzins.ColumnInfo = "10,1,0,0,0,90,Columns:"
        Me.fgEffzins.AllowEditing = False
        Me.fgEffzins.Rows.DefaultSize = 18
        Me.fgG.Location = New System.Drawing.Point(10000, 10000)
        Me.fgG.Name = "fgG"
        Me.fgG.Size = New System.Drawing.Size(330, 390)
        Me.fgG.TabIndex = 34
        Me.fgG.ColumnInfo = "10,1,0,0,0,90,Columns:"
        Me.fgG.AllowEditing = False
        Me.fgG.Rows.DefaultSize = 18
        Me.EG.Location = New System.Drawing.Point(10000, 10000)
        Me.EG.Name = "EG"
        Me.EG.Size = New System.Drawing.Size(100, 100)
        Me.EG.TabIndex = 35
        Me.EG.ColumnInfo = "3,1,0,0,0,90,Columns:"
        Me.EG.Rows.Count = 31
        Me.EG.AllowEditing = False
        Me.EG.Rows.DefaultSize = 18
        Me.Notiz.DataType = GetType(String)
        Me.Notiz.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Notiz.Multiline = True
        Me.Notiz.Name = "Notiz"
        Me.Notiz.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TabPage1.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox1, Me.ErgBox, Me.ErgBox2, Me.EG})
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label12, Me.AK, Me.Label13, Me.Label1, Me.Sz, Me.Label2, Me.Label3, Me.Leasingrate, Me.Label4, Me.Label16, Me.Combo2, Me.Label5, Me.Ratenzahl, Me.Label6, Me.restwert, Me.Label7, Me.Label23, Me.Combo1})
        Me.ErgBox.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label11, Me.Gesamtzahlungen, Me.Label14, Me.Label9, Me.Zinskosten, Me.Label10, Me.Label15, Me.effzins})
        Me.ErgBox2.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label18, Me.Combo5, Me.fg, Me.fgEffzins, Me.fgG})
        Me.TabPage3.Controls.AddRange(New System.Windows.Forms.Control() {Me.Notiz})
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 640)
        Me.Controls.Add(Me.TabA)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.sst)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Leasing_Kurzform"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Leasing - Kurzform"
        CType(Me.AK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Sz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Leasingrate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ratenzahl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.restwert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Gesamtzahlungen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Zinskosten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.effzins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Notiz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgEffzins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
