Partial Class Form1
    Inherits System.Windows.Forms.Form

    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.TabA = New System.Windows.Forms.TabControl
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Combo22 = New System.Windows.Forms.ComboBox
        Me.Combo15 = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Vergleichs_ND = New C1.Win.C1Input.C1TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Marktwert = New C1.Win.C1Input.C1TextBox
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Kalk_Zins = New C1.Win.C1Input.C1TextBox
        Me.Label64 = New System.Windows.Forms.Label
        Me.GroupBox19 = New System.Windows.Forms.GroupBox
        Me.Label68 = New System.Windows.Forms.Label
        Me.combo18 = New System.Windows.Forms.ComboBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Privat_Proz = New C1.Win.C1Input.C1TextBox
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.USt_Satz = New C1.Win.C1Input.C1TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.check5 = New System.Windows.Forms.CheckBox
        Me.GroupBoxSteuersätze = New System.Windows.Forms.GroupBox
        Me.fgSteuSatz = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.GroupKöst = New System.Windows.Forms.GroupBox
        Me.fgKöst = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.GroupEst = New System.Windows.Forms.GroupBox
        Me.fgEst = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Combo10 = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.fgSAfa = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label77 = New System.Windows.Forms.Label
        Me.keineBGL = New C1.Win.C1Input.C1TextBox
        Me.Label72 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.ND = New C1.Win.C1Input.C1TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Button22 = New System.Windows.Forms.Button
        Me.check4 = New System.Windows.Forms.CheckBox
        Me.Check3 = New System.Windows.Forms.CheckBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Afa_Satz = New C1.Win.C1Input.C1TextBox
        Me.rb10 = New System.Windows.Forms.RadioButton
        Me.rb9 = New System.Windows.Forms.RadioButton
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.rb8 = New System.Windows.Forms.RadioButton
        Me.rb7 = New System.Windows.Forms.RadioButton
        Me.GroupGewSt = New System.Windows.Forms.GroupBox
        Me.fgGewSt = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.rb6 = New System.Windows.Forms.RadioButton
        Me.rb5 = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rb4b = New System.Windows.Forms.RadioButton
        Me.rb4 = New System.Windows.Forms.RadioButton
        Me.rb3 = New System.Windows.Forms.RadioButton
        Me.rb2 = New System.Windows.Forms.RadioButton
        Me.rb1 = New System.Windows.Forms.RadioButton
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Combo23 = New System.Windows.Forms.ComboBox
        Me.combo19 = New System.Windows.Forms.ComboBox
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.Groupbox20 = New System.Windows.Forms.GroupBox
        Me.Label78 = New System.Windows.Forms.Label
        Me.GrErSt_L = New C1.Win.C1Input.C1TextBox
        Me.Label79 = New System.Windows.Forms.Label
        Me.GroupBox18 = New System.Windows.Forms.GroupBox
        Me.Label80 = New System.Windows.Forms.Label
        Me.Disagio_L = New C1.Win.C1Input.C1TextBox
        Me.Label81 = New System.Windows.Forms.Label
        Me.Combo24 = New System.Windows.Forms.ComboBox
        Me.Label76 = New System.Windows.Forms.Label
        Me.Label75 = New System.Windows.Forms.Label
        Me.combo11 = New System.Windows.Forms.ComboBox
        Me.Combo14 = New System.Windows.Forms.ComboBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Tilg_Restkredit = New C1.Win.C1Input.C1TextBox
        Me.Combo13 = New System.Windows.Forms.ComboBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Combo9 = New System.Windows.Forms.ComboBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Combo12 = New System.Windows.Forms.ComboBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Kredit_L_Zi = New C1.Win.C1Input.C1TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Laufzeit_LKredit = New C1.Win.C1Input.C1TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.Combo20 = New System.Windows.Forms.ComboBox
        Me.Label71 = New System.Windows.Forms.Label
        Me.Combo8 = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Miete = New C1.Win.C1Input.C1TextBox
        Me.Combo7 = New System.Windows.Forms.ComboBox
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.fgLKost = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.Combo17 = New System.Windows.Forms.ComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.LLaufzeit = New C1.Win.C1Input.C1TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.fgLRate = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Label21 = New System.Windows.Forms.Label
        Me.combo2 = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Sparkaution = New C1.Win.C1Input.C1TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.Kautionsdate = New C1.Win.C1Input.C1DateEdit
        Me.Einmalkaution = New C1.Win.C1Input.C1TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.Check2 = New System.Windows.Forms.CheckBox
        Me.Sz_Datum = New C1.Win.C1Input.C1DateEdit
        Me.Combo1 = New System.Windows.Forms.ComboBox
        Me.restwert = New C1.Win.C1Input.C1TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Sz = New C1.Win.C1Input.C1TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Groupbox30 = New System.Windows.Forms.GroupBox
        Me.Label74 = New System.Windows.Forms.Label
        Me.GrErSt = New C1.Win.C1Input.C1TextBox
        Me.Label73 = New System.Windows.Forms.Label
        Me.Nettpreis = New C1.Win.C1Input.C1TextBox
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.combo16 = New System.Windows.Forms.ComboBox
        Me.combo6 = New System.Windows.Forms.ComboBox
        Me.InvZuschuss = New C1.Win.C1Input.C1TextBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.Kreditbedarf = New C1.Win.C1Input.C1TextBox
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.Eigenkapital = New C1.Win.C1Input.C1TextBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.AK_Datum = New C1.Win.C1Input.C1DateEdit
        Me.AK = New C1.Win.C1Input.C1TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.InvZulDat = New C1.Win.C1Input.C1DateEdit
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.fgKKost = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.fgRKredit = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.InvZulage = New C1.Win.C1Input.C1TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Co2 = New System.Windows.Forms.ComboBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.Zinsdatum = New C1.Win.C1Input.C1DateEdit
        Me.Tilgungsdatum = New C1.Win.C1Input.C1DateEdit
        Me.Zahlungsdatum = New C1.Win.C1Input.C1DateEdit
        Me.Kreditdatum = New C1.Win.C1Input.C1DateEdit
        Me.Co4 = New System.Windows.Forms.ComboBox
        Me.Co3 = New System.Windows.Forms.ComboBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.RSchuld = New C1.Win.C1Input.C1TextBox
        Me.Rate = New C1.Win.C1Input.C1TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.Tzins = New C1.Win.C1Input.C1TextBox
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.Zinsbindung = New C1.Win.C1Input.C1TextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Darlehensbetrag = New C1.Win.C1Input.C1TextBox
        Me.Disagio = New C1.Win.C1Input.C1TextBox
        Me.zins = New C1.Win.C1Input.C1TextBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.Co1 = New System.Windows.Forms.ComboBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Notiz = New C1.Win.C1Input.C1TextBox
        Me.ErgBox2 = New System.Windows.Forms.GroupBox
        Me.fgD = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.fgSteuK = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.fgDisagio = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.fgAfa = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.fgK = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.fgEffnSt = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.fgnSt = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.fgSteu = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.fgG = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Combo5 = New System.Windows.Forms.ComboBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.fgEffzins = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButtonNeu = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButtonSpeichern = New System.Windows.Forms.ToolStripButton
        Me.Berechnen = New System.Windows.Forms.ToolStripButton
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.NeuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ÖffnenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.SpeichernUnterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SpeichernUnterToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.BeendenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BearbeitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RückgängigToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.AusschneidenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.EinfügenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.HilfeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImpressumToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NutzungsbestimmungenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OptionenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VerwaltungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UpdateToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.sst = New System.Windows.Forms.StatusStrip
        Me.TTs = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.C1PdfDocument1 = New C1.C1Pdf.C1PdfDocument
        Me.BookA = New C1.C1Excel.C1XLBook
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.Button12 = New System.Windows.Forms.Button
        Me.Button13 = New System.Windows.Forms.Button
        Me.Button14 = New System.Windows.Forms.Button
        Me.Button15 = New System.Windows.Forms.Button
        Me.Button16 = New System.Windows.Forms.Button
        Me.Button17 = New System.Windows.Forms.Button
        Me.Button19 = New System.Windows.Forms.Button
        Me.Button20 = New System.Windows.Forms.Button
        Me.Button21 = New System.Windows.Forms.Button
        Me.Button23 = New System.Windows.Forms.Button
        Me.Button24 = New System.Windows.Forms.Button
        Me.Button25 = New System.Windows.Forms.Button
        Me.Button26 = New System.Windows.Forms.Button
        Me.Button27 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button18 = New System.Windows.Forms.Button
        Me.EG = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TabA.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.Vergleichs_ND, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Marktwert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Kalk_Zins, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox19.SuspendLayout()
        CType(Me.Privat_Proz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.USt_Satz, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxSteuersätze.SuspendLayout()
        CType(Me.fgSteuSatz, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupKöst.SuspendLayout()
        CType(Me.fgKöst, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupEst.SuspendLayout()
        CType(Me.fgEst, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox15.SuspendLayout()
        CType(Me.fgSAfa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.keineBGL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ND, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Afa_Satz, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.GroupGewSt.SuspendLayout()
        CType(Me.fgGewSt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.Groupbox20.SuspendLayout()
        CType(Me.GrErSt_L, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox18.SuspendLayout()
        CType(Me.Disagio_L, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tilg_Restkredit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Kredit_L_Zi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Laufzeit_LKredit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox17.SuspendLayout()
        CType(Me.Miete, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox13.SuspendLayout()
        CType(Me.fgLKost, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox12.SuspendLayout()
        CType(Me.LLaufzeit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgLRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Sparkaution, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Kautionsdate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Einmalkaution, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Sz_Datum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.restwert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Sz, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Groupbox30.SuspendLayout()
        CType(Me.GrErSt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nettpreis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InvZuschuss, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Kreditbedarf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Eigenkapital, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AK_Datum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InvZulDat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox14.SuspendLayout()
        CType(Me.fgKKost, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        CType(Me.fgRKredit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InvZulage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.Zinsdatum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tilgungsdatum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Zahlungsdatum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Kreditdatum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox10.SuspendLayout()
        CType(Me.RSchuld, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Rate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tzins, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox11.SuspendLayout()
        CType(Me.Zinsbindung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Darlehensbetrag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Disagio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.zins, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        CType(Me.Notiz, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ErgBox2.SuspendLayout()
        CType(Me.fgD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgSteuK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgDisagio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgAfa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgEffnSt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgnSt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgSteu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgEffzins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.sst.SuspendLayout()
        CType(Me.EG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabA
        '
        Me.TabA.Controls.Add(Me.TabPage2)
        Me.TabA.Controls.Add(Me.TabPage5)
        Me.TabA.Controls.Add(Me.TabPage1)
        Me.TabA.ImageList = Me.ImageList1
        Me.TabA.Location = New System.Drawing.Point(0, 54)
        Me.TabA.Name = "TabA"
        Me.TabA.SelectedIndex = 0
        Me.TabA.Size = New System.Drawing.Size(980, 614)
        Me.TabA.TabIndex = 102
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Controls.Add(Me.GroupBox19)
        Me.TabPage2.Controls.Add(Me.GroupBoxSteuersätze)
        Me.TabPage2.Controls.Add(Me.GroupKöst)
        Me.TabPage2.Controls.Add(Me.GroupEst)
        Me.TabPage2.Controls.Add(Me.Combo10)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.GroupBox15)
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        Me.TabPage2.Controls.Add(Me.GroupBox7)
        Me.TabPage2.Controls.Add(Me.GroupGewSt)
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 23)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(972, 587)
        Me.TabPage2.TabIndex = 3
        Me.TabPage2.Text = "Steuern"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Combo22)
        Me.GroupBox4.Controls.Add(Me.Combo15)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.Vergleichs_ND)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.Marktwert)
        Me.GroupBox4.Controls.Add(Me.Label65)
        Me.GroupBox4.Controls.Add(Me.Label66)
        Me.GroupBox4.Controls.Add(Me.Label23)
        Me.GroupBox4.Controls.Add(Me.Kalk_Zins)
        Me.GroupBox4.Controls.Add(Me.Label64)
        Me.GroupBox4.Location = New System.Drawing.Point(358, 185)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(547, 123)
        Me.GroupBox4.TabIndex = 6
        Me.GroupBox4.TabStop = False
        '
        'Combo22
        '
        Me.Combo22.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo22.FormattingEnabled = True
        Me.Combo22.Items.AddRange(New Object() {"Brutto", "Netto", "ohne USt"})
        Me.Combo22.Location = New System.Drawing.Point(302, 43)
        Me.Combo22.Name = "Combo22"
        Me.Combo22.Size = New System.Drawing.Size(74, 21)
        Me.Combo22.TabIndex = 3
        '
        'Combo15
        '
        Me.Combo15.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo15.FormattingEnabled = True
        Me.Combo15.Items.AddRange(New Object() {"Zins vor Steuern", "Zins nach Steuern"})
        Me.Combo15.Location = New System.Drawing.Point(261, 70)
        Me.Combo15.Name = "Combo15"
        Me.Combo15.Size = New System.Drawing.Size(116, 21)
        Me.Combo15.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(237, 19)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(43, 13)
        Me.Label8.TabIndex = 139
        Me.Label8.Text = "Monate"
        '
        'Vergleichs_ND
        '
        Me.Vergleichs_ND.DataType = GetType(Short)
        Me.Vergleichs_ND.DisplayFormat.FormatType = CType(10, C1.Win.C1Input.FormatTypeEnum)
        Me.Vergleichs_ND.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Vergleichs_ND.EditFormat.FormatType = CType(10, C1.Win.C1Input.FormatTypeEnum)
        Me.Vergleichs_ND.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Vergleichs_ND.EmptyAsNull = True
        Me.Vergleichs_ND.ErrorInfo.ShowErrorMessage = False
        Me.Vergleichs_ND.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Vergleichs_ND.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Vergleichs_ND.Location = New System.Drawing.Point(179, 16)
        Me.Vergleichs_ND.MaxLength = 8
        Me.Vergleichs_ND.Name = "Vergleichs_ND"
        Me.Vergleichs_ND.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.Vergleichs_ND.Size = New System.Drawing.Size(52, 21)
        Me.Vergleichs_ND.TabIndex = 1
        Me.Vergleichs_ND.Tag = Nothing
        Me.Vergleichs_ND.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(13, 19)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(96, 13)
        Me.Label9.TabIndex = 138
        Me.Label9.Text = "Vergleichszeitraum"
        '
        'Marktwert
        '
        Me.Marktwert.DataType = GetType(Double)
        Me.Marktwert.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.Marktwert.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.Marktwert.EmptyAsNull = True
        Me.Marktwert.ErrorInfo.ShowErrorMessage = False
        Me.Marktwert.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Marktwert.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Marktwert.Location = New System.Drawing.Point(179, 43)
        Me.Marktwert.MaxLength = 8
        Me.Marktwert.Name = "Marktwert"
        Me.Marktwert.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.Marktwert.Size = New System.Drawing.Size(102, 21)
        Me.Marktwert.TabIndex = 2
        Me.Marktwert.Tag = Nothing
        Me.Marktwert.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label65.Location = New System.Drawing.Point(287, 46)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(13, 13)
        Me.Label65.TabIndex = 130
        Me.Label65.Text = "€"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label66.Location = New System.Drawing.Point(13, 46)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(153, 13)
        Me.Label66.TabIndex = 129
        Me.Label66.Text = "Marktwert zum Vergleichsende"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(237, 73)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(18, 13)
        Me.Label23.TabIndex = 127
        Me.Label23.Text = "%"
        '
        'Kalk_Zins
        '
        Me.Kalk_Zins.DataType = GetType(Double)
        Me.Kalk_Zins.EmptyAsNull = True
        Me.Kalk_Zins.ErrorInfo.ShowErrorMessage = False
        Me.Kalk_Zins.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Kalk_Zins.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Kalk_Zins.Location = New System.Drawing.Point(179, 70)
        Me.Kalk_Zins.MaxLength = 8
        Me.Kalk_Zins.Name = "Kalk_Zins"
        Me.Kalk_Zins.Size = New System.Drawing.Size(52, 21)
        Me.Kalk_Zins.TabIndex = 4
        Me.Kalk_Zins.Tag = Nothing
        Me.Kalk_Zins.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label64.Location = New System.Drawing.Point(13, 73)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(81, 13)
        Me.Label64.TabIndex = 125
        Me.Label64.Text = "Kalkulationszins"
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.Label68)
        Me.GroupBox19.Controls.Add(Me.combo18)
        Me.GroupBox19.Controls.Add(Me.Label32)
        Me.GroupBox19.Controls.Add(Me.Privat_Proz)
        Me.GroupBox19.Controls.Add(Me.Label61)
        Me.GroupBox19.Controls.Add(Me.Label30)
        Me.GroupBox19.Controls.Add(Me.USt_Satz)
        Me.GroupBox19.Controls.Add(Me.Label31)
        Me.GroupBox19.Controls.Add(Me.check5)
        Me.GroupBox19.Location = New System.Drawing.Point(12, 185)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(340, 123)
        Me.GroupBox19.TabIndex = 5
        Me.GroupBox19.TabStop = False
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label68.Location = New System.Drawing.Point(6, 97)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(171, 13)
        Me.Label68.TabIndex = 157
        Me.Label68.Text = "Zuordnung zum Betriebsvermögen"
        '
        'combo18
        '
        Me.combo18.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.combo18.FormattingEnabled = True
        Me.combo18.Items.AddRange(New Object() {"100 %", "100 %"})
        Me.combo18.Location = New System.Drawing.Point(183, 94)
        Me.combo18.Name = "combo18"
        Me.combo18.Size = New System.Drawing.Size(66, 21)
        Me.combo18.TabIndex = 156
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(136, 70)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(18, 13)
        Me.Label32.TabIndex = 120
        Me.Label32.Text = "%"
        '
        'Privat_Proz
        '
        Me.Privat_Proz.DataType = GetType(Double)
        Me.Privat_Proz.EmptyAsNull = True
        Me.Privat_Proz.ErrorInfo.ShowErrorMessage = False
        Me.Privat_Proz.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Privat_Proz.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Privat_Proz.Location = New System.Drawing.Point(86, 67)
        Me.Privat_Proz.MaxLength = 8
        Me.Privat_Proz.Name = "Privat_Proz"
        Me.Privat_Proz.Size = New System.Drawing.Size(44, 21)
        Me.Privat_Proz.TabIndex = 119
        Me.Privat_Proz.Tag = Nothing
        Me.Privat_Proz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label61.Location = New System.Drawing.Point(6, 70)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(74, 13)
        Me.Label61.TabIndex = 118
        Me.Label61.Text = "Privatnutzung"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(106, 43)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(18, 13)
        Me.Label30.TabIndex = 117
        Me.Label30.Text = "%"
        '
        'USt_Satz
        '
        Me.USt_Satz.DataType = GetType(Double)
        Me.USt_Satz.EmptyAsNull = True
        Me.USt_Satz.ErrorInfo.ShowErrorMessage = False
        Me.USt_Satz.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.USt_Satz.ForeColor = System.Drawing.SystemColors.ControlText
        Me.USt_Satz.Location = New System.Drawing.Point(56, 40)
        Me.USt_Satz.MaxLength = 8
        Me.USt_Satz.Name = "USt_Satz"
        Me.USt_Satz.Size = New System.Drawing.Size(44, 21)
        Me.USt_Satz.TabIndex = 116
        Me.USt_Satz.Tag = Nothing
        Me.USt_Satz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(6, 43)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(49, 13)
        Me.Label31.TabIndex = 115
        Me.Label31.Text = "USt-Satz"
        '
        'check5
        '
        Me.check5.AutoSize = True
        Me.check5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.check5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.check5.Location = New System.Drawing.Point(6, 15)
        Me.check5.Name = "check5"
        Me.check5.Size = New System.Drawing.Size(152, 17)
        Me.check5.TabIndex = 114
        Me.check5.Text = "Vorsteuerabzugsberechtigt"
        Me.check5.UseVisualStyleBackColor = True
        '
        'GroupBoxSteuersätze
        '
        Me.GroupBoxSteuersätze.Controls.Add(Me.fgSteuSatz)
        Me.GroupBoxSteuersätze.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxSteuersätze.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBoxSteuersätze.Location = New System.Drawing.Point(12, 345)
        Me.GroupBoxSteuersätze.Name = "GroupBoxSteuersätze"
        Me.GroupBoxSteuersätze.Size = New System.Drawing.Size(232, 148)
        Me.GroupBoxSteuersätze.TabIndex = 30
        Me.GroupBoxSteuersätze.TabStop = False
        Me.GroupBoxSteuersätze.Text = "Steuersätze"
        '
        'fgSteuSatz
        '
        Me.fgSteuSatz.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgSteuSatz.ColumnInfo = resources.GetString("fgSteuSatz.ColumnInfo")
        Me.fgSteuSatz.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgSteuSatz.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgSteuSatz.Location = New System.Drawing.Point(6, 20)
        Me.fgSteuSatz.Name = "fgSteuSatz"
        Me.fgSteuSatz.Rows.Count = 10
        Me.fgSteuSatz.Rows.DefaultSize = 18
        Me.fgSteuSatz.Size = New System.Drawing.Size(301, 125)
        Me.fgSteuSatz.StyleInfo = resources.GetString("fgSteuSatz.StyleInfo")
        Me.fgSteuSatz.TabIndex = 8
        Me.fgSteuSatz.TabStop = False
        '
        'GroupKöst
        '
        Me.GroupKöst.Controls.Add(Me.fgKöst)
        Me.GroupKöst.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupKöst.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupKöst.Location = New System.Drawing.Point(6, 399)
        Me.GroupKöst.Name = "GroupKöst"
        Me.GroupKöst.Size = New System.Drawing.Size(256, 100)
        Me.GroupKöst.TabIndex = 4
        Me.GroupKöst.TabStop = False
        Me.GroupKöst.Text = "Körperschaftsteuer"
        '
        'fgKöst
        '
        Me.fgKöst.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgKöst.ColumnInfo = resources.GetString("fgKöst.ColumnInfo")
        Me.fgKöst.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgKöst.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgKöst.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgKöst.Location = New System.Drawing.Point(6, 20)
        Me.fgKöst.Name = "fgKöst"
        Me.fgKöst.Rows.Count = 11
        Me.fgKöst.Rows.DefaultSize = 18
        Me.fgKöst.Size = New System.Drawing.Size(238, 73)
        Me.fgKöst.StyleInfo = resources.GetString("fgKöst.StyleInfo")
        Me.fgKöst.TabIndex = 5
        Me.fgKöst.TabStop = False
        '
        'GroupEst
        '
        Me.GroupEst.Controls.Add(Me.fgEst)
        Me.GroupEst.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupEst.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupEst.Location = New System.Drawing.Point(12, 450)
        Me.GroupEst.Name = "GroupEst"
        Me.GroupEst.Size = New System.Drawing.Size(660, 100)
        Me.GroupEst.TabIndex = 10
        Me.GroupEst.TabStop = False
        Me.GroupEst.Text = "Einkommensteuer vor Investition"
        '
        'fgEst
        '
        Me.fgEst.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgEst.ColumnInfo = resources.GetString("fgEst.ColumnInfo")
        Me.fgEst.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgEst.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgEst.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgEst.Location = New System.Drawing.Point(6, 20)
        Me.fgEst.Name = "fgEst"
        Me.fgEst.Rows.Count = 11
        Me.fgEst.Rows.DefaultSize = 18
        Me.fgEst.Size = New System.Drawing.Size(645, 73)
        Me.fgEst.StyleInfo = resources.GetString("fgEst.StyleInfo")
        Me.fgEst.TabIndex = 4
        Me.fgEst.TabStop = False
        '
        'Combo10
        '
        Me.Combo10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Combo10.FormattingEnabled = True
        Me.Combo10.Items.AddRange(New Object() {"Pauschale Steuersätze", "Detailberechnung"})
        Me.Combo10.Location = New System.Drawing.Point(123, 314)
        Me.Combo10.Name = "Combo10"
        Me.Combo10.Size = New System.Drawing.Size(162, 21)
        Me.Combo10.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(18, 317)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(99, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Steuern berechnen"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.fgSAfa)
        Me.GroupBox15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox15.Location = New System.Drawing.Point(760, 13)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(145, 166)
        Me.GroupBox15.TabIndex = 4
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Sonder-AfA"
        '
        'fgSAfa
        '
        Me.fgSAfa.ColumnInfo = resources.GetString("fgSAfa.ColumnInfo")
        Me.fgSAfa.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgSAfa.Location = New System.Drawing.Point(6, 16)
        Me.fgSAfa.Name = "fgSAfa"
        Me.fgSAfa.Rows.Count = 6
        Me.fgSAfa.Rows.DefaultSize = 18
        Me.fgSAfa.Size = New System.Drawing.Size(135, 119)
        Me.fgSAfa.StyleInfo = resources.GetString("fgSAfa.StyleInfo")
        Me.fgSAfa.TabIndex = 4
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label77)
        Me.GroupBox5.Controls.Add(Me.keineBGL)
        Me.GroupBox5.Controls.Add(Me.Label72)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.ND)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.Button22)
        Me.GroupBox5.Controls.Add(Me.check4)
        Me.GroupBox5.Controls.Add(Me.Check3)
        Me.GroupBox5.Controls.Add(Me.Label33)
        Me.GroupBox5.Controls.Add(Me.Afa_Satz)
        Me.GroupBox5.Controls.Add(Me.rb10)
        Me.GroupBox5.Controls.Add(Me.rb9)
        Me.GroupBox5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox5.Location = New System.Drawing.Point(489, 13)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(265, 166)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(220, 140)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(15, 13)
        Me.Label77.TabIndex = 160
        Me.Label77.Text = "%"
        '
        'keineBGL
        '
        Me.keineBGL.DataType = GetType(Double)
        Me.keineBGL.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.keineBGL.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.keineBGL.EmptyAsNull = True
        Me.keineBGL.ErrorInfo.ShowErrorMessage = False
        Me.keineBGL.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.keineBGL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.keineBGL.Location = New System.Drawing.Point(129, 137)
        Me.keineBGL.MaxLength = 8
        Me.keineBGL.Name = "keineBGL"
        Me.keineBGL.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.keineBGL.Size = New System.Drawing.Size(85, 21)
        Me.keineBGL.TabIndex = 8
        Me.keineBGL.Tag = Nothing
        Me.keineBGL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label72.Location = New System.Drawing.Point(6, 140)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(117, 13)
        Me.Label72.TabIndex = 158
        Me.Label72.Text = "nicht abschreibbare AK"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(187, 110)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(43, 13)
        Me.Label11.TabIndex = 136
        Me.Label11.Text = "Monate"
        '
        'ND
        '
        Me.ND.DataType = GetType(Short)
        Me.ND.DisplayFormat.FormatType = CType(10, C1.Win.C1Input.FormatTypeEnum)
        Me.ND.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.ND.EditFormat.FormatType = CType(10, C1.Win.C1Input.FormatTypeEnum)
        Me.ND.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.ND.EmptyAsNull = True
        Me.ND.ErrorInfo.ShowErrorMessage = False
        Me.ND.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ND.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ND.Location = New System.Drawing.Point(129, 107)
        Me.ND.MaxLength = 8
        Me.ND.Name = "ND"
        Me.ND.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.ND.Size = New System.Drawing.Size(52, 21)
        Me.ND.TabIndex = 7
        Me.ND.Tag = Nothing
        Me.ND.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(4, 110)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 13)
        Me.Label10.TabIndex = 135
        Me.Label10.Text = "AfA - Dauer"
        '
        'Button22
        '
        Me.Button22.Location = New System.Drawing.Point(171, 39)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(27, 22)
        Me.Button22.TabIndex = 4
        Me.Button22.TabStop = False
        Me.Button22.Text = "..."
        Me.Button22.UseVisualStyleBackColor = True
        '
        'check4
        '
        Me.check4.AutoSize = True
        Me.check4.Location = New System.Drawing.Point(6, 66)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
