Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.sst = New System.Windows.Forms.StatusStrip()
        Me.TTs = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.p = New System.Windows.Forms.ToolStripSplitButton()
        Me.JahreskalenderToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FeiertageToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TermineSteuernUndSozialabgabenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpezielleJahrestageToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PDF_Export = New System.Windows.Forms.ToolStripSplitButton()
        Me.JahreskalenderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FeiertageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SteuertermineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpezielleJahrestageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripExcel = New System.Windows.Forms.ToolStripSplitButton()
        Me.JahreskalenderToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FeiertageToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TermineSteuernUndSozialversicherungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpezielleJahrestageToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.pdf_Export_R = New System.Windows.Forms.ToolStripButton()
        Me.Drucken_R = New System.Windows.Forms.ToolStripButton()
        Me.Excelexport_R = New System.Windows.Forms.ToolStripButton()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.RatensparenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FristenrechnerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AußergerichtlicheRechtsbehelfsfristBeiVerwaltungsaktenDesFinanzamtesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KlageVorDemFinanzgerichtToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MutterschutzfristenUndElternzeitToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KündigungsfristenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BGBFristenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SteuerUndSVTermineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatumsBerechnungenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatumsAdditionSubtraktionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnzahlTageBerechnenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnzahlArbeitstageunterjährigToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RechnungsabgrenzungspostenAufwandsverteilungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AufbewahrungsfristenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TeillohnzahlungszeiträumeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KalenderwochenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HilfeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImpressumToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NutzungsbestimmungenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BookA = New C1.C1Excel.C1XLBook()
        Me.C1PdfDocument1 = New C1.C1Pdf.C1PdfDocument()
        Me.TabA = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox9c = New System.Windows.Forms.GroupBox()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.FEa_Datum = New System.Windows.Forms.TextBox()
        Me.FEa_Tag = New System.Windows.Forms.TextBox()
        Me.FBa_Datum = New System.Windows.Forms.TextBox()
        Me.FBa_Tag = New System.Windows.Forms.TextBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.JahreW1 = New C1.Win.C1Input.C1TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.MonateW1 = New C1.Win.C1Input.C1TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.WochenW1 = New C1.Win.C1Input.C1TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.TagW1 = New C1.Win.C1Input.C1TextBox()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.rbd = New System.Windows.Forms.RadioButton()
        Me.rbc = New System.Windows.Forms.RadioButton()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.combo16 = New System.Windows.Forms.ComboBox()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.Frist_Beginn = New C1.Win.C1Input.C1DateEdit()
        Me.rbb = New System.Windows.Forms.RadioButton()
        Me.rba = New System.Windows.Forms.RadioButton()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.FE_Datum = New System.Windows.Forms.TextBox()
        Me.FE_Tag = New System.Windows.Forms.TextBox()
        Me.FB_Datum = New System.Windows.Forms.TextBox()
        Me.FB_Tag = New System.Windows.Forms.TextBox()
        Me.combo9 = New System.Windows.Forms.ComboBox()
        Me.ZustDat = New C1.Win.C1Input.C1DateEdit()
        Me.combo8 = New System.Windows.Forms.ComboBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox9b = New System.Windows.Forms.GroupBox()
        Me.TX = New System.Windows.Forms.RichTextBox()
        Me.Kündigung_FE_Tag = New System.Windows.Forms.TextBox()
        Me.Kündigung_FE_Datum = New System.Windows.Forms.TextBox()
        Me.Kündigung_FB_Tag = New System.Windows.Forms.TextBox()
        Me.Kündigung_FB_Datum = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Tarif_KFrist = New System.Windows.Forms.CheckBox()
        Me.Combo2 = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.combo1 = New System.Windows.Forms.ComboBox()
        Me.Anzahl = New C1.Win.C1Input.C1TextBox()
        Me.Individuelle_KFrist = New System.Windows.Forms.CheckBox()
        Me.Aushilfskraft = New System.Windows.Forms.CheckBox()
        Me.Kleinunternehmer = New System.Windows.Forms.CheckBox()
        Me.Probezeit = New System.Windows.Forms.CheckBox()
        Me.Eintritt_dat = New C1.Win.C1Input.C1DateEdit()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Ak_dat = New C1.Win.C1Input.C1DateEdit()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Groupbox9a = New System.Windows.Forms.GroupBox()
        Me.FEE_Datuma = New System.Windows.Forms.TextBox()
        Me.FEE_Taga = New System.Windows.Forms.TextBox()
        Me.FBE_Datuma = New System.Windows.Forms.TextBox()
        Me.FBE_Taga = New System.Windows.Forms.TextBox()
        Me.FE_Datuma = New System.Windows.Forms.TextBox()
        Me.FE_Taga = New System.Windows.Forms.TextBox()
        Me.FB_Datuma = New System.Windows.Forms.TextBox()
        Me.FB_Taga = New System.Windows.Forms.TextBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.GebDat2 = New C1.Win.C1Input.C1DateEdit()
        Me.GebDat1 = New C1.Win.C1Input.C1DateEdit()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.combo7 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.EG = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Steuertermine = New System.Windows.Forms.Button()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Combo5 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.fgE = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Ffg = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.grid = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Combo4 = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.JahrK = New C1.Win.C1Input.C1TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox7d = New System.Windows.Forms.GroupBox()
        Me.combo19 = New System.Windows.Forms.ComboBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.combo18 = New System.Windows.Forms.ComboBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.combo17 = New System.Windows.Forms.ComboBox()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.fgT = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.BetragB = New C1.Win.C1Input.C1TextBox()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.Bis_dat = New C1.Win.C1Input.C1DateEdit()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Von_dat = New C1.Win.C1Input.C1DateEdit()
        Me.GroupBox7b = New System.Windows.Forms.GroupBox()
        Me.F1_Std = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.F2_Tage = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.F1_Tage = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.F_Tage = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Combo13 = New System.Windows.Forms.ComboBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.A_Stunden = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.A_Tage = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.T7 = New C1.Win.C1Input.C1TextBox()
        Me.T6 = New C1.Win.C1Input.C1TextBox()
        Me.T5 = New C1.Win.C1Input.C1TextBox()
        Me.T4 = New C1.Win.C1Input.C1TextBox()
        Me.T3 = New C1.Win.C1Input.C1TextBox()
        Me.T2 = New C1.Win.C1Input.C1TextBox()
        Me.T1 = New C1.Win.C1Input.C1TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.GesTage = New System.Windows.Forms.TextBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.EDAtb = New C1.Win.C1Input.C1DateEdit()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.StDAtb = New C1.Win.C1Input.C1DateEdit()
        Me.GroupBox7a = New System.Windows.Forms.GroupBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.TageB = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.MonateB = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.JahreB = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.GesamttageB = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.EDAt = New C1.Win.C1Input.C1DateEdit()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.StDat = New C1.Win.C1Input.C1DateEdit()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.combo12 = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.label59 = New System.Windows.Forms.Label()
        Me.JahreW = New C1.Win.C1Input.C1TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.MonateW = New C1.Win.C1Input.C1TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.WochenW = New C1.Win.C1Input.C1TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Ergebnisdatum = New C1.Win.C1Input.C1DateEdit()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TagW = New C1.Win.C1Input.C1TextBox()
        Me.combo10 = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Startdatum = New C1.Win.C1Input.C1DateEdit()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.JahrV = New C1.Win.C1Input.C1TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.rb2 = New System.Windows.Forms.RadioButton()
        Me.rb1 = New System.Windows.Forms.RadioButton()
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox7c = New System.Windows.Forms.GroupBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.T7c = New C1.Win.C1Input.C1TextBox()
        Me.T6c = New C1.Win.C1Input.C1TextBox()
        Me.T5c = New C1.Win.C1Input.C1TextBox()
        Me.T4c = New C1.Win.C1Input.C1TextBox()
        Me.T3c = New C1.Win.C1Input.C1TextBox()
        Me.T2c = New C1.Win.C1Input.C1TextBox()
        Me.T1c = New C1.Win.C1Input.C1TextBox()
        Me.TTx = New System.Windows.Forms.RichTextBox()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.combo14 = New System.Windows.Forms.ComboBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.fgSTilg = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.EDatc = New C1.Win.C1Input.C1DateEdit()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.StDatc = New C1.Win.C1Input.C1DateEdit()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Betrag = New C1.Win.C1Input.C1TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.combo15 = New System.Windows.Forms.ComboBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.MonthCalendar1 = New System.Windows.Forms.MonthCalendar()
        Me.Zurück = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.sst.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.TabA.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox9c.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        CType(Me.JahreW1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MonateW1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WochenW1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TagW1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        CType(Me.Frist_Beginn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        CType(Me.ZustDat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9b.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.Anzahl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Eintritt_dat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ak_dat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Groupbox9a.SuspendLayout()
        CType(Me.GebDat2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GebDat1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.EG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.fgE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ffg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JahrK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox7d.SuspendLayout()
        CType(Me.fgT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BetragB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bis_dat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Von_dat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7b.SuspendLayout()
        CType(Me.T7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.T6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.T5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.T4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.T3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.T2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.T1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EDAtb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StDAtb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7a.SuspendLayout()
        CType(Me.EDAt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StDat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.JahreW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MonateW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WochenW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ergebnisdatum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TagW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Startdatum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage7.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.JahrV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox7c.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        CType(Me.T7c, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.T6c, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.T5c, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.T4c, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.T3c, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.T2c, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.T1c, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox12.SuspendLayout()
        CType(Me.fgSTilg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox11.SuspendLayout()
        CType(Me.EDatc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StDatc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Betrag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'sst
        '
        Me.sst.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TTs, Me.ToolStripStatusLabel1})
        Me.sst.Location = New System.Drawing.Point(0, 724)
        Me.sst.Name = "sst"
        Me.sst.Size = New System.Drawing.Size(1028, 22)
        Me.sst.TabIndex = 95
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
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.p, Me.PDF_Export, Me.ToolStripExcel, Me.pdf_Export_R, Me.Drucken_R, Me.Excelexport_R})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1028, 27)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 94
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'p
        '
        Me.p.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.p.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.p.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.JahreskalenderToolStripMenuItem2, Me.FeiertageToolStripMenuItem2, Me.TermineSteuernUndSozialabgabenToolStripMenuItem, Me.SpezielleJahrestageToolStripMenuItem2})
        Me.p.Image = CType(resources.GetObject("p.Image"), System.Drawing.Image)
        Me.p.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.p.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.p.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.p.Name = "p"
        Me.p.Size = New System.Drawing.Size(82, 24)
        Me.p.Text = "Drucken"
        '
        'JahreskalenderToolStripMenuItem2
        '
        Me.JahreskalenderToolStripMenuItem2.Name = "JahreskalenderToolStripMenuItem2"
        Me.JahreskalenderToolStripMenuItem2.Size = New System.Drawing.Size(257, 22)
        Me.JahreskalenderToolStripMenuItem2.Text = "Jahreskalender"
        '
        'FeiertageToolStripMenuItem2
        '
        Me.FeiertageToolStripMenuItem2.Name = "FeiertageToolStripMenuItem2"
        Me.FeiertageToolStripMenuItem2.Size = New System.Drawing.Size(257, 22)
        Me.FeiertageToolStripMenuItem2.Text = "Feiertage"
        '
        'TermineSteuernUndSozialabgabenToolStripMenuItem
        '
        Me.TermineSteuernUndSozialabgabenToolStripMenuItem.Name = "TermineSteuernUndSozialabgabenToolStripMenuItem"
        Me.TermineSteuernUndSozialabgabenToolStripMenuItem.Size = New System.Drawing.Size(257, 22)
        Me.TermineSteuernUndSozialabgabenToolStripMenuItem.Text = "Termine Steuern und Sozialabgaben"
        '
        'SpezielleJahrestageToolStripMenuItem2
        '
        Me.SpezielleJahrestageToolStripMenuItem2.Name = "SpezielleJahrestageToolStripMenuItem2"
        Me.SpezielleJahrestageToolStripMenuItem2.Size = New System.Drawing.Size(257, 22)
        Me.SpezielleJahrestageToolStripMenuItem2.Text = "Spezielle Jahrestage"
        '
        'PDF_Export
        '
        Me.PDF_Export.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.PDF_Export.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.JahreskalenderToolStripMenuItem, Me.FeiertageToolStripMenuItem, Me.SteuertermineToolStripMenuItem, Me.SpezielleJahrestageToolStripMenuItem})
        Me.PDF_Export.Image = CType(resources.GetObject("PDF_Export.Image"), System.Drawing.Image)
        Me.PDF_Export.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.PDF_Export.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PDF_Export.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.PDF_Export.Name = "PDF_Export"
        Me.PDF_Export.Size = New System.Drawing.Size(95, 24)
        Me.PDF_Export.Text = "Pdf-Export"
        '
        'JahreskalenderToolStripMenuItem
        '
        Me.JahreskalenderToolStripMenuItem.Name = "JahreskalenderToolStripMenuItem"
        Me.JahreskalenderToolStripMenuItem.Size = New System.Drawing.Size(277, 22)
        Me.JahreskalenderToolStripMenuItem.Text = "Jahreskalender"
        '
        'FeiertageToolStripMenuItem
        '
        Me.FeiertageToolStripMenuItem.Name = "FeiertageToolStripMenuItem"
        Me.FeiertageToolStripMenuItem.Size = New System.Drawing.Size(277, 22)
        Me.FeiertageToolStripMenuItem.Text = "Feiertage"
        '
        'SteuertermineToolStripMenuItem
        '
        Me.SteuertermineToolStripMenuItem.Name = "SteuertermineToolStripMenuItem"
        Me.SteuertermineToolStripMenuItem.Size = New System.Drawing.Size(277, 22)
        Me.SteuertermineToolStripMenuItem.Text = "Termine Steuern und Sozialversicherung"
        '
        'SpezielleJahrestageToolStripMenuItem
        '
        Me.SpezielleJahrestageToolStripMenuItem.Name = "SpezielleJahrestageToolStripMenuItem"
        Me.SpezielleJahrestageToolStripMenuItem.Size = New System.Drawing.Size(277, 22)
        Me.SpezielleJahrestageToolStripMenuItem.Text = "Spezielle Jahrestage"
        '
        'ToolStripExcel
        '
        Me.ToolStripExcel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripExcel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.JahreskalenderToolStripMenuItem1, Me.FeiertageToolStripMenuItem1, Me.TermineSteuernUndSozialversicherungToolStripMenuItem, Me.SpezielleJahrestageToolStripMenuItem1})
        Me.ToolStripExcel.Image = CType(resources.GetObject("ToolStripExcel.Image"), System.Drawing.Image)
        Me.ToolStripExcel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripExcel.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripExcel.Name = "ToolStripExcel"
        Me.ToolStripExcel.Size = New System.Drawing.Size(100, 24)
        Me.ToolStripExcel.Text = "Excel-Export"
        '
        'JahreskalenderToolStripMenuItem1
        '
        Me.JahreskalenderToolStripMenuItem1.Name = "JahreskalenderToolStripMenuItem1"
        Me.JahreskalenderToolStripMenuItem1.Size = New System.Drawing.Size(277, 22)
        Me.JahreskalenderToolStripMenuItem1.Text = "Jahreskalender"
        '
        'FeiertageToolStripMenuItem1
        '
        Me.FeiertageToolStripMenuItem1.Name = "FeiertageToolStripMenuItem1"
        Me.FeiertageToolStripMenuItem1.Size = New System.Drawing.Size(277, 22)
        Me.FeiertageToolStripMenuItem1.Text = "Feiertage"
        '
        'TermineSteuernUndSozialversicherungToolStripMenuItem
        '
        Me.TermineSteuernUndSozialversicherungToolStripMenuItem.Name = "TermineSteuernUndSozialversicherungToolStripMenuItem"
        Me.TermineSteuernUndSozialversicherungToolStripMenuItem.Size = New System.Drawing.Size(277, 22)
        Me.TermineSteuernUndSozialversicherungToolStripMenuItem.Text = "Termine Steuern und Sozialversicherung"
        '
        'SpezielleJahrestageToolStripMenuItem1
        '
        Me.SpezielleJahrestageToolStripMenuItem1.Name = "SpezielleJahrestageToolStripMenuItem1"
        Me.SpezielleJahrestageToolStripMenuItem1.Size = New System.Drawing.Size(277, 22)
        Me.SpezielleJahrestageToolStripMenuItem1.Text = "Spezielle Jahrestage"
        '
        'pdf_Export_R
        '
        Me.pdf_Export_R.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.pdf_Export_R.Image = CType(resources.GetObject("pdf_Export_R.Image"), System.Drawing.Image)
        Me.pdf_Export_R.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.pdf_Export_R.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.pdf_Export_R.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.pdf_Export_R.Name = "pdf_Export_R"
        Me.pdf_Export_R.Size = New System.Drawing.Size(83, 24)
        Me.pdf_Export_R.Text = "Pdf-Export"
        '
        'Drucken_R
        '
        Me.Drucken_R.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Drucken_R.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Drucken_R.Image = CType(resources.GetObject("Drucken_R.Image"), System.Drawing.Image)
        Me.Drucken_R.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Drucken_R.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Drucken_R.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.Drucken_R.Name = "Drucken_R"
        Me.Drucken_R.Size = New System.Drawing.Size(70, 24)
        Me.Drucken_R.Text = "Drucken"
        '
        'Excelexport_R
        '
        Me.Excelexport_R.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Excelexport_R.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Excelexport_R.Image = CType(resources.GetObject("Excelexport_R.Image"), System.Drawing.Image)
        Me.Excelexport_R.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Excelexport_R.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Excelexport_R.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.Excelexport_R.Name = "Excelexport_R"
        Me.Excelexport_R.Size = New System.Drawing.Size(88, 24)
        Me.Excelexport_R.Text = "Excel-Export"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 0
        Me.ToolTip1.AutoPopDelay = 32000
        Me.ToolTip1.InitialDelay = 1
        Me.ToolTip1.ReshowDelay = 1
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RatensparenToolStripMenuItem, Me.ToolStripMenuItem2, Me.UpdateToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1028, 24)
        Me.MenuStrip1.TabIndex = 93
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'RatensparenToolStripMenuItem
        '
        Me.RatensparenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FristenrechnerToolStripMenuItem, Me.SteuerUndSVTermineToolStripMenuItem, Me.DatumsBerechnungenToolStripMenuItem, Me.AufbewahrungsfristenToolStripMenuItem, Me.TeillohnzahlungszeiträumeToolStripMenuItem, Me.KalenderwochenToolStripMenuItem})
        Me.RatensparenToolStripMenuItem.Name = "RatensparenToolStripMenuItem"
        Me.RatensparenToolStripMenuItem.Size = New System.Drawing.Size(135, 20)
        Me.RatensparenToolStripMenuItem.Text = "Berechnungsprogramme"
        '
        'FristenrechnerToolStripMenuItem
        '
        Me.FristenrechnerToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AußergerichtlicheRechtsbehelfsfristBeiVerwaltungsaktenDesFinanzamtesToolStripMenuItem, Me.KlageVorDemFinanzgerichtToolStripMenuItem1, Me.MutterschutzfristenUndElternzeitToolStripMenuItem1, Me.KündigungsfristenToolStripMenuItem1, Me.BGBFristenToolStripMenuItem1})
        Me.FristenrechnerToolStripMenuItem.Name = "FristenrechnerToolStripMenuItem"
        Me.FristenrechnerToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.FristenrechnerToolStripMenuItem.Text = "Fristenrechner"
        '
        'AußergerichtlicheRechtsbehelfsfristBeiVerwaltungsaktenDesFinanzamtesToolStripMenuItem
        '
        Me.AußergerichtlicheRechtsbehelfsfristBeiVerwaltungsaktenDesFinanzamtesToolStripMenuItem.Name = "AußergerichtlicheRechtsbehelfsfristBeiVerwaltungsaktenDesFinanzamtesToolStripMenuItem"
        Me.AußergerichtlicheRechtsbehelfsfristBeiVerwaltungsaktenDesFinanzamtesToolStripMenuItem.Size = New System.Drawing.Size(446, 22)
        Me.AußergerichtlicheRechtsbehelfsfristBeiVerwaltungsaktenDesFinanzamtesToolStripMenuItem.Text = "außergerichtliche Rechtsbehelfsfrist bei Verwaltungsakten des Finanzamtes"
        '
        'KlageVorDemFinanzgerichtToolStripMenuItem1
        '
        Me.KlageVorDemFinanzgerichtToolStripMenuItem1.Name = "KlageVorDemFinanzgerichtToolStripMenuItem1"
        Me.KlageVorDemFinanzgerichtToolStripMenuItem1.Size = New System.Drawing.Size(446, 22)
        Me.KlageVorDemFinanzgerichtToolStripMenuItem1.Text = "Klage vor dem Finanzgericht"
        '
        'MutterschutzfristenUndElternzeitToolStripMenuItem1
        '
        Me.MutterschutzfristenUndElternzeitToolStripMenuItem1.Name = "MutterschutzfristenUndElternzeitToolStripMenuItem1"
        Me.MutterschutzfristenUndElternzeitToolStripMenuItem1.Size = New System.Drawing.Size(446, 22)
        Me.MutterschutzfristenUndElternzeitToolStripMenuItem1.Text = "Mutterschutzfristen und Elternzeit"
        '
        'KündigungsfristenToolStripMenuItem1
        '
        Me.KündigungsfristenToolStripMenuItem1.Name = "KündigungsfristenToolStripMenuItem1"
        Me.KündigungsfristenToolStripMenuItem1.Size = New System.Drawing.Size(446, 22)
        Me.KündigungsfristenToolStripMenuItem1.Text = "Kündigungsfristen"
        '
        'BGBFristenToolStripMenuItem1
        '
        Me.BGBFristenToolStripMenuItem1.Name = "BGBFristenToolStripMenuItem1"
        Me.BGBFristenToolStripMenuItem1.Size = New System.Drawing.Size(446, 22)
        Me.BGBFristenToolStripMenuItem1.Text = "BGB - Fristen"
        '
        'SteuerUndSVTermineToolStripMenuItem
        '
        Me.SteuerUndSVTermineToolStripMenuItem.Name = "SteuerUndSVTermineToolStripMenuItem"
        Me.SteuerUndSVTermineToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.SteuerUndSVTermineToolStripMenuItem.Text = "Steuer- und SV-Termine"
        '
        'DatumsBerechnungenToolStripMenuItem
        '
        Me.DatumsBerechnungenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DatumsAdditionSubtraktionToolStripMenuItem, Me.AnzahlTageBerechnenToolStripMenuItem, Me.AnzahlArbeitstageunterjährigToolStripMenuItem, Me.RechnungsabgrenzungspostenAufwandsverteilungToolStripMenuItem})
        Me.DatumsBerechnungenToolStripMenuItem.Name = "DatumsBerechnungenToolStripMenuItem"
        Me.DatumsBerechnungenToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.DatumsBerechnungenToolStripMenuItem.Text = "Datums- Berechnungen"
        '
        'DatumsAdditionSubtraktionToolStripMenuItem
        '
        Me.DatumsAdditionSubtraktionToolStripMenuItem.Name = "DatumsAdditionSubtraktionToolStripMenuItem"
        Me.DatumsAdditionSubtraktionToolStripMenuItem.Size = New System.Drawing.Size(339, 22)
        Me.DatumsAdditionSubtraktionToolStripMenuItem.Text = "Datums- Addition / Subtraktion"
        '
        'AnzahlTageBerechnenToolStripMenuItem
        '
        Me.AnzahlTageBerechnenToolStripMenuItem.Name = "AnzahlTageBerechnenToolStripMenuItem"
        Me.AnzahlTageBerechnenToolStripMenuItem.Size = New System.Drawing.Size(339, 22)
        Me.AnzahlTageBerechnenToolStripMenuItem.Text = "Anzahl Tage berechnen"
        '
        'AnzahlArbeitstageunterjährigToolStripMenuItem
        '
        Me.AnzahlArbeitstageunterjährigToolStripMenuItem.Name = "AnzahlArbeitstageunterjährigToolStripMenuItem"
        Me.AnzahlArbeitstageunterjährigToolStripMenuItem.Size = New System.Drawing.Size(339, 22)
        Me.AnzahlArbeitstageunterjährigToolStripMenuItem.Text = "Anzahl Arbeitstage (unterjährig)"
        '
        'RechnungsabgrenzungspostenAufwandsverteilungToolStripMenuItem
        '
        Me.RechnungsabgrenzungspostenAufwandsverteilungToolStripMenuItem.Name = "RechnungsabgrenzungspostenAufwandsverteilungToolStripMenuItem"
        Me.RechnungsabgrenzungspostenAufwandsverteilungToolStripMenuItem.Size = New System.Drawing.Size(339, 22)
        Me.RechnungsabgrenzungspostenAufwandsverteilungToolStripMenuItem.Text = "Rechnungsabgrenzungsposten / Aufwandsverteilung"
        '
        'AufbewahrungsfristenToolStripMenuItem
        '
        Me.AufbewahrungsfristenToolStripMenuItem.Name = "AufbewahrungsfristenToolStripMenuItem"
        Me.AufbewahrungsfristenToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.AufbewahrungsfristenToolStripMenuItem.Text = "Aufbewahrungsfristen"
        '
        'TeillohnzahlungszeiträumeToolStripMenuItem
        '
        Me.TeillohnzahlungszeiträumeToolStripMenuItem.Name = "TeillohnzahlungszeiträumeToolStripMenuItem"
        Me.TeillohnzahlungszeiträumeToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.TeillohnzahlungszeiträumeToolStripMenuItem.Text = "Teillohnzahlungszeiträume"
        '
        'KalenderwochenToolStripMenuItem
        '
        Me.KalenderwochenToolStripMenuItem.Name = "KalenderwochenToolStripMenuItem"
        Me.KalenderwochenToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.KalenderwochenToolStripMenuItem.Text = "Kalenderwochen"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HilfeToolStripMenuItem, Me.ImpressumToolStripMenuItem, Me.NutzungsbestimmungenToolStripMenuItem})
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(24, 20)
        Me.ToolStripMenuItem2.Text = "?"
        '
        'HilfeToolStripMenuItem
        '
        Me.HilfeToolStripMenuItem.Name = "HilfeToolStripMenuItem"
        Me.HilfeToolStripMenuItem.ShortcutKeyDisplayString = "F1"
        Me.HilfeToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.HilfeToolStripMenuItem.Text = "Hilfe"
        '
        'ImpressumToolStripMenuItem
        '
        Me.ImpressumToolStripMenuItem.Name = "ImpressumToolStripMenuItem"
        Me.ImpressumToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.ImpressumToolStripMenuItem.Text = "Impressum"
        '
        'NutzungsbestimmungenToolStripMenuItem
        '
        Me.NutzungsbestimmungenToolStripMenuItem.Name = "NutzungsbestimmungenToolStripMenuItem"
        Me.NutzungsbestimmungenToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.NutzungsbestimmungenToolStripMenuItem.Text = "Nutzungsbedingungen"
        '
        'UpdateToolStripMenuItem
        '
        Me.UpdateToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UpdateToolStripMenuItem1})
        Me.UpdateToolStripMenuItem.Name = "UpdateToolStripMenuItem"
        Me.UpdateToolStripMenuItem.Size = New System.Drawing.Size(96, 20)
        Me.UpdateToolStripMenuItem.Text = "Update-Prüfung"
        '
        'UpdateToolStripMenuItem1
        '
        Me.UpdateToolStripMenuItem1.Name = "UpdateToolStripMenuItem1"
        Me.UpdateToolStripMenuItem1.Size = New System.Drawing.Size(622, 22)
        Me.UpdateToolStripMenuItem1.Text = "Dieses Programm wird regelmäßig überarbeit. Prüfen Sie hier durch anklicken, ob S" & _
            "ie die aktuelle Version nutzen."
        '
        'TabA
        '
        Me.TabA.Controls.Add(Me.TabPage1)
        Me.TabA.Controls.Add(Me.TabPage5)
        Me.TabA.Controls.Add(Me.TabPage2)
        Me.TabA.Controls.Add(Me.TabPage7)
        Me.TabA.Controls.Add(Me.TabPage3)
        Me.TabA.Controls.Add(Me.TabPage6)
        Me.TabA.ImageList = Me.ImageList1
        Me.TabA.Location = New System.Drawing.Point(12, 63)
        Me.TabA.Name = "TabA"
        Me.TabA.SelectedIndex = 0
        Me.TabA.Size = New System.Drawing.Size(1016, 660)
        Me.TabA.TabIndex = 96
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox9c)
        Me.TabPage1.Controls.Add(Me.GroupBox9)
        Me.TabPage1.Controls.Add(Me.GroupBox9b)
        Me.TabPage1.Controls.Add(Me.Groupbox9a)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.EG)
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1008, 633)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Fristen"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox9c
        '
        Me.GroupBox9c.Controls.Add(Me.Button8)
        Me.GroupBox9c.Controls.Add(Me.FEa_Datum)
        Me.GroupBox9c.Controls.Add(Me.FEa_Tag)
        Me.GroupBox9c.Controls.Add(Me.FBa_Datum)
        Me.GroupBox9c.Controls.Add(Me.FBa_Tag)
        Me.GroupBox9c.Controls.Add(Me.Label68)
        Me.GroupBox9c.Controls.Add(Me.Label79)
        Me.GroupBox9c.Controls.Add(Me.GroupBox16)
        Me.GroupBox9c.Controls.Add(Me.GroupBox15)
        Me.GroupBox9c.Controls.Add(Me.Label63)
        Me.GroupBox9c.Controls.Add(Me.combo16)
        Me.GroupBox9c.Controls.Add(Me.GroupBox14)
        Me.GroupBox9c.Location = New System.Drawing.Point(12000, 71)
        Me.GroupBox9c.Name = "GroupBox9c"
        Me.GroupBox9c.Size = New System.Drawing.Size(723, 556)
        Me.GroupBox9c.TabIndex = 115
        Me.GroupBox9c.TabStop = False
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(549, 415)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(97, 37)
        Me.Button8.TabIndex = 11
        Me.Button8.Text = "Berechnen"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'FEa_Datum
        '
        Me.FEa_Datum.Location = New System.Drawing.Point(337, 424)
        Me.FEa_Datum.Name = "FEa_Datum"
        Me.FEa_Datum.ReadOnly = True
        Me.FEa_Datum.Size = New System.Drawing.Size(89, 20)
        Me.FEa_Datum.TabIndex = 95
        Me.FEa_Datum.TabStop = False
        '
        'FEa_Tag
        '
        Me.FEa_Tag.Location = New System.Drawing.Point(242, 423)
        Me.FEa_Tag.Name = "FEa_Tag"
        Me.FEa_Tag.ReadOnly = True
        Me.FEa_Tag.Size = New System.Drawing.Size(89, 20)
        Me.FEa_Tag.TabIndex = 94
        Me.FEa_Tag.TabStop = False
        '
        'FBa_Datum
        '
        Me.FBa_Datum.Location = New System.Drawing.Point(337, 398)
        Me.FBa_Datum.Name = "FBa_Datum"
        Me.FBa_Datum.ReadOnly = True
        Me.FBa_Datum.Size = New System.Drawing.Size(89, 20)
        Me.FBa_Datum.TabIndex = 93
        Me.FBa_Datum.TabStop = False
        '
        'FBa_Tag
        '
        Me.FBa_Tag.Location = New System.Drawing.Point(242, 397)
        Me.FBa_Tag.Name = "FBa_Tag"
        Me.FBa_Tag.ReadOnly = True
        Me.FBa_Tag.Size = New System.Drawing.Size(89, 20)
        Me.FBa_Tag.TabIndex = 92
        Me.FBa_Tag.TabStop = False
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(11, 424)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(50, 13)
        Me.Label68.TabIndex = 91
        Me.Label68.Text = "Fristende"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(11, 398)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(58, 13)
        Me.Label79.TabIndex = 90
        Me.Label79.Text = "Fristbeginn"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.Label57)
        Me.GroupBox16.Controls.Add(Me.JahreW1)
        Me.GroupBox16.Controls.Add(Me.Label64)
        Me.GroupBox16.Controls.Add(Me.MonateW1)
        Me.GroupBox16.Controls.Add(Me.Label65)
        Me.GroupBox16.Controls.Add(Me.WochenW1)
        Me.GroupBox16.Controls.Add(Me.Label67)
        Me.GroupBox16.Controls.Add(Me.TagW1)
        Me.GroupBox16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.GroupBox16.Location = New System.Drawing.Point(9, 247)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(536, 144)
        Me.GroupBox16.TabIndex = 54
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Fristdauer"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label57.Location = New System.Drawing.Point(6, 106)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(34, 13)
        Me.Label57.TabIndex = 113
        Me.Label57.Text = "Jahre"
        '
        'JahreW1
        '
        Me.JahreW1.DataType = GetType(Double)
        Me.JahreW1.DisplayFormat.FormatType = CType(3, C1.Win.C1Input.FormatTypeEnum)
        Me.JahreW1.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.JahreW1.EditFormat.FormatType = CType(10, C1.Win.C1Input.FormatTypeEnum)
        Me.JahreW1.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.JahreW1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JahreW1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.JahreW1.Location = New System.Drawing.Point(234, 103)
        Me.JahreW1.MaxLength = 1000
        Me.JahreW1.Name = "JahreW1"
        Me.JahreW1.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.JahreW1.Size = New System.Drawing.Size(59, 21)
        Me.JahreW1.TabIndex = 10
        Me.JahreW1.Tag = Nothing
        Me.JahreW1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label64.Location = New System.Drawing.Point(6, 79)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(43, 13)
        Me.Label64.TabIndex = 112
        Me.Label64.Text = "Monate"
        '
        'MonateW1
        '
        Me.MonateW1.DataType = GetType(Double)
        Me.MonateW1.DisplayFormat.FormatType = CType(3, C1.Win.C1Input.FormatTypeEnum)
        Me.MonateW1.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.MonateW1.EditFormat.FormatType = CType(10, C1.Win.C1Input.FormatTypeEnum)
        Me.MonateW1.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.MonateW1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MonateW1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MonateW1.Location = New System.Drawing.Point(234, 76)
        Me.MonateW1.MaxLength = 1000
        Me.MonateW1.Name = "MonateW1"
        Me.MonateW1.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.MonateW1.Size = New System.Drawing.Size(59, 21)
        Me.MonateW1.TabIndex = 9
        Me.MonateW1.Tag = Nothing
        Me.MonateW1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label65.Location = New System.Drawing.Point(6, 52)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(46, 13)
        Me.Label65.TabIndex = 111
        Me.Label65.Text = "Wochen"
        '
        'WochenW1
        '
        Me.WochenW1.DataType = GetType(Double)
        Me.WochenW1.DisplayFormat.FormatType = CType(3, C1.Win.C1Input.FormatTypeEnum)
        Me.WochenW1.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.WochenW1.EditFormat.FormatType = CType(10, C1.Win.C1Input.FormatTypeEnum)
        Me.WochenW1.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.WochenW1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WochenW1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.WochenW1.Location = New System.Drawing.Point(234, 49)
        Me.WochenW1.MaxLength = 1000
        Me.WochenW1.Name = "WochenW1"
        Me.WochenW1.NumericInputKeys = CType(232, C1.Win.C1Input.NumericInputKeyFlags)
        Me.WochenW1.Size = New System.Drawing.Size(59, 21)
        Me.WochenW1.TabIndex = 8
        Me.WochenW1.Tag = Nothing
        Me.WochenW1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label67.Location = New System.Drawing.Point(6, 25)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(31, 13)
        Me.Label67.TabIndex = 110
        Me.Label67.Text = "Tage"
        '
        'TagW1
        '
        Me.TagW1.DataType = GetType(Double)
        Me.TagW1.DisplayFormat.FormatType = CType(3, C1.Win.C1Input.FormatTypeEnum)
        Me.TagW1.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
    End Sub
End Class
