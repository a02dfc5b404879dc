namespace Kfz_Eigenverbrauch
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class Form1 : global::System.Windows.Forms.Form
    {
        private System.ComponentModel.IContainer components;

        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && components != null)
                {
                    components.Dispose();
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        // Controls the code uses that have no wiring property.
        internal C1.Win.C1FlexGrid.C1FlexGrid EG;
        internal ToolStripStatusLabel TTs;
        internal SaveFileDialog SaveFileDialog1;
        internal OpenFileDialog OpenFileDialog1;
        internal C1.Win.C1Input.C1TextBox Afa, Entfernung, Geskost, Kosten_mVSt, Kosten_oVSt, USt_Proz;
        internal ComboBox combo2, combo3;
        internal GroupBox GroupBox2;
        internal TabControl TabControl1;
        internal Label Label6, Label13, Label14, Label19, Label23, Label25, Label27, Label33;
        internal MenuStrip MenuStrip1;
        internal ToolStrip ToolStrip1;
        internal StatusStrip StatusStrip1;
        internal ToolStripMenuItem DateiToolStripMenuItem, NeuToolStripMenuItem, ÖffnenToolStripMenuItem, SpeichernUnterToolStripMenuItem, SpeichernUnterToolStripMenuItem1, BeendenToolStripMenuItem;
        internal ToolStripButton ToolStripButtonSpeichern;

        private ToolStripMenuItem _EingabedatenToolStripMenuItem;
        private ToolStripSplitButton _ToolStripExcel;
        private ToolStripMenuItem _ErgebnistableauToolStripMenuItem1;
        private ToolStripMenuItem _EingabedatenToolStripMenuItem1;
        private ToolStripSplitButton _p;
        private ToolStripMenuItem _ErgebnistableauToolStripMenuItem2;
        private ToolStripMenuItem _EingabedatenToolStripMenuItem2;
        private Label _Label54;
        private C1.Win.C1Input.C1TextBox _USt_pauschal;
        private Label _Label53;
        private Label _Label55;
        private ComboBox _Combo11;
        private C1.Win.C1Input.C1TextBox _N_Tage;
        private Label _Label10;
        private Label _Label9;
        private Label _Label8;
        private ComboBox _combo1;
        private Label _Label5;
        private C1.Win.C1Input.C1TextBox _BLP;
        private Label _Label4;
        private TabPage _TabPage2;
        private GroupBox _GroupBox4;
        private Label _Label38;
        private ComboBox _combo5;
        private Label _Label36;
        private C1.Win.C1Input.C1TextBox _Umsatzsteuersatz;
        private Label _Label37;
        private C1.Win.C1FlexGrid.C1FlexGrid _fgVW;
        private TabPage _TabPage3;
        private GroupBox _GroupBox5;
        private Label _Label42;
        private C1.Win.C1Input.C1TextBox _ND;
        private Label _Label41;
        private Label _Label3;
        private C1.Win.C1Input.C1TextBox _AK;
        private Label _Label40;
        private Label _Label39;
        private C1.Win.C1Input.C1DateEdit _AK_Datum;
        private GroupBox _Groupbox3;
        private Label _Label18;
        private Label _Label32;
        private Label _Label31;
        private Label _Label20;
        private C1.Win.C1Input.C1TextBox _Proz4;
        private C1.Win.C1Input.C1TextBox _Proz3;
        private C1.Win.C1Input.C1TextBox _Proz2;
        private C1.Win.C1Input.C1TextBox _Proz1;
        private Label _Label2;
        private Label _Label1;
        private C1.Win.C1Input.C1TextBox _km_Summe;
        private Label _Label30;
        private Label _Label29;
        private C1.Win.C1Input.C1TextBox _km_Wohnung;
        private C1.Win.C1Input.C1TextBox _km_Privat;
        private Label _Label21;
        private Label _Label22;
        private Label _Label24;
        private C1.Win.C1Input.C1TextBox _km_Betrieb;
        private Label _Label28;
        private GroupBox _ErgBox;
        private C1.Win.C1FlexGrid.C1FlexGrid _fgR;
        private Label _Label43;
        private Label _Label44;
        private Label _Label35;
        private ComboBox _combo4;
        private Label _Label45;
        private ComboBox _combo6;
        private CheckBox _CheckBox1;
        private Label _Label46;
        private C1.Win.C1Input.C1TextBox _Vorst_AK;
        private Label _Label47;
        private Label _larrr;
        private Label _Label48;
        private C1.Win.C1Input.C1TextBox _EP;
        private Label _Label49;
        private ComboBox _Combo7;
        private ComboBox _combo8;
        private Label _Label50;
        private ToolTip _ToolTip1;
        private Label _Label52;
        private ComboBox _Combo10;
        private Label _Label51;
        private ComboBox _Combo9;
        private C1.Win.C1FlexGrid.C1FlexGrid _fgG;
        private ToolStripSplitButton _PDF_Export;
        private ToolStripMenuItem _ErgebnistableauToolStripMenuItem;


        /// <summary>
        /// The plainest layout of the inputs (tab Eingabe), the settings kept in fgVW (tab
        /// Einstellungen) and the result tableau fgR; EG, fgG and fgVW hold data and stay hidden.
        /// </summary>
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            ToolTip1 = new ToolTip(components);
            MenuStrip1 = new MenuStrip();
            ToolStrip1 = new ToolStrip();
            StatusStrip1 = new StatusStrip();
            TTs = new ToolStripStatusLabel { Spring = true, TextAlign = ContentAlignment.MiddleLeft };
            SaveFileDialog1 = new SaveFileDialog();
            OpenFileDialog1 = new OpenFileDialog();

            NeuToolStripMenuItem = new ToolStripMenuItem("Neu");
            ÖffnenToolStripMenuItem = new ToolStripMenuItem("Öffnen ...");
            SpeichernUnterToolStripMenuItem = new ToolStripMenuItem("Speichern");
            SpeichernUnterToolStripMenuItem1 = new ToolStripMenuItem("Speichern unter ...");
            BeendenToolStripMenuItem = new ToolStripMenuItem("Beenden");
            DateiToolStripMenuItem = new ToolStripMenuItem("Datei", null, NeuToolStripMenuItem, ÖffnenToolStripMenuItem, SpeichernUnterToolStripMenuItem, SpeichernUnterToolStripMenuItem1, BeendenToolStripMenuItem);
            MenuStrip1.Items.Add(DateiToolStripMenuItem);
            NeuToolStripMenuItem.Click += NeuToolStripMenuItem_Click;
            ÖffnenToolStripMenuItem.Click += ÖffnenToolStripMenuItem_Click;
            SpeichernUnterToolStripMenuItem.Click += SpeichernUnterToolStripMenuItem_Click;
            SpeichernUnterToolStripMenuItem1.Click += SpeichernUnterToolStripMenuItem1_Click;
            BeendenToolStripMenuItem.Click += BeendenToolStripMenuItem_Click;

            ToolStripButtonSpeichern = new ToolStripButton("Speichern");
            ToolStripButtonSpeichern.Click += ToolStripButtonSpeichern_Click;
            EingabedatenToolStripMenuItem = new ToolStripMenuItem("Eingabedaten");
            ErgebnistableauToolStripMenuItem = new ToolStripMenuItem("Ergebnistableau");
            EingabedatenToolStripMenuItem1 = new ToolStripMenuItem("Eingabedaten");
            ErgebnistableauToolStripMenuItem1 = new ToolStripMenuItem("Ergebnistableau");
            EingabedatenToolStripMenuItem2 = new ToolStripMenuItem("Eingabedaten");
            ErgebnistableauToolStripMenuItem2 = new ToolStripMenuItem("Ergebnistableau");
            p = new ToolStripSplitButton("Drucken");
            p.DropDownItems.AddRange(new ToolStripItem[] { EingabedatenToolStripMenuItem, ErgebnistableauToolStripMenuItem });
            ToolStripExcel = new ToolStripSplitButton("Excel");
            ToolStripExcel.DropDownItems.AddRange(new ToolStripItem[] { EingabedatenToolStripMenuItem1, ErgebnistableauToolStripMenuItem1 });
            PDF_Export = new ToolStripSplitButton("PDF");
            PDF_Export.DropDownItems.AddRange(new ToolStripItem[] { EingabedatenToolStripMenuItem2, ErgebnistableauToolStripMenuItem2 });
            ToolStrip1.Items.AddRange(new ToolStripItem[] { ToolStripButtonSpeichern, p, ToolStripExcel, PDF_Export });
            StatusStrip1.Items.Add(TTs);

            // Label to the left, input at x, one row per 26 pixels.
            void Zeile(Control parent, Label label, string text, Control input, int y, int x = 270, int w = 120)
            {
                label.Text = text;
                label.SetBounds(8, y + 3, x - 12, 20);
                input.SetBounds(x, y, w, 22);
                parent.Controls.Add(label);
                parent.Controls.Add(input);
            }
            C1.Win.C1Input.C1TextBox Zahl(C1.Win.C1Input.FormatTypeEnum format = C1.Win.C1Input.FormatTypeEnum.DefaultFormat)
            {
                return new C1.Win.C1Input.C1TextBox { DataType = typeof(double), FormatType = format, TextAlign = HorizontalAlignment.Right };
            }
            ComboBox Auswahl(params string[] items)
            {
                var c = new ComboBox { DropDownStyle = ComboBoxStyle.DropDownList };
                c.Items.AddRange(items);
                return c;
            }
            var euro = C1.Win.C1Input.FormatTypeEnum.StandardNumber;
            string[] monate = { "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12" };

            TabControl1 = new TabControl();
            TabPage2 = new TabPage("Eingabe");
            TabPage3 = new TabPage("Einstellungen");
            TabControl1.TabPages.AddRange(new[] { TabPage2, TabPage3 });
            TabControl1.SetBounds(8, 56, 580, 640);

            combo4 = Auswahl("1 %-Regelung", "1 %-Regelung mit Kostendeckelung", "Fahrtenbuchmethode");
            Zeile(TabPage2, Label35 = new Label(), "Berechnungsmethode", combo4, 8, 200, 250);
            combo6 = Auswahl();
            for (int jahr = 2010; jahr <= 2030; jahr++) combo6.Items.Add(jahr.ToString());
            Zeile(TabPage2, Label45 = new Label(), "Jahr", combo6, 34);
            Zeile(TabPage2, Label4 = new Label(), "Bruttolistenpreis einschließlich Sonderausstattung (€)", BLP = Zahl(euro), 60);
            combo1 = Auswahl("1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12");
            Zeile(TabPage2, Label8 = new Label(), "Monate der Nutzung", combo1, 86);
            Zeile(TabPage2, Label13 = new Label(), "Entfernung Wohnung – Betriebsstätte (km)", Entfernung = Zahl(), 112);
            Zeile(TabPage2, Label10 = new Label(), "Fahrtage Wohnung – Betriebsstätte", N_Tage = Zahl(), 138);
            combo2 = Auswahl("0,03 % je km und Monat", "0,002 % je km und Fahrtag (Einzelbewertung)");
            Zeile(TabPage2, Label14 = new Label(), "Fahrten Wohnung – Betriebsstätte", combo2, 164, 270, 290);
            Zeile(TabPage2, Label53 = new Label(), "USt-Bemessungsgrundlage bei 1 %-Regelung (% des Werts)", USt_pauschal = Zahl(), 190);

            GroupBox2 = new GroupBox { Text = "Kosten" };
            GroupBox2.SetBounds(8, 220, 556, 236);
            CheckBox1 = new CheckBox { Text = "AfA aus den Anschaffungskosten berechnen" };
            CheckBox1.SetBounds(8, 18, 400, 22);
            GroupBox2.Controls.Add(CheckBox1);
            Combo9 = Auswahl(monate);
            Zeile(GroupBox2, Label51 = new Label(), "Kosten von Monat", Combo9, 44, 270, 60);
            Combo10 = Auswahl(monate);
            Label52 = new Label { Text = "bis Monat" };
            Label52.SetBounds(340, 47, 70, 20);
            Combo10.SetBounds(410, 44, 60, 22);
            GroupBox2.Controls.Add(Label52);
            GroupBox2.Controls.Add(Combo10);
            Zeile(GroupBox2, Label27 = new Label(), "Kosten mit Vorsteuerabzug (€)", Kosten_mVSt = Zahl(euro), 70);
            combo3 = Auswahl("netto", "brutto");
            Zeile(GroupBox2, Label19 = new Label(), "Kosten mit Vorsteuerabzug eingegeben", combo3, 96);
            Zeile(GroupBox2, Label33 = new Label(), "Umsatzsteuersatz dieser Kosten (%)", USt_Proz = Zahl(), 122);
            Zeile(GroupBox2, Label25 = new Label(), "Kosten ohne Vorsteuerabzug (€)", Kosten_oVSt = Zahl(euro), 148);
            Zeile(GroupBox2, Label23 = new Label(), "AfA (€)", Afa = Zahl(euro), 174);
            Zeile(GroupBox2, Label6 = new Label(), "Gesamtkosten (€)", Geskost = Zahl(euro), 200);
            Geskost.ReadOnly = true;
            TabPage2.Controls.Add(GroupBox2);

            Groupbox3 = new GroupBox { Text = "Kilometer (Fahrtenbuch)" };
            Groupbox3.SetBounds(8, 462, 272, 140);
            void Km(Label label, string text, C1.Win.C1Input.C1TextBox km, C1.Win.C1Input.C1TextBox proz, int y)
            {
                Zeile(Groupbox3, label, text, km, y, 120, 80);
                proz.SetBounds(206, y, 58, 22);
                proz.ReadOnly = true;
                Groupbox3.Controls.Add(proz);
            }
            Km(Label28 = new Label(), "Betriebsfahrten", km_Betrieb = Zahl(), Proz1 = Zahl(), 20);
            Km(Label22 = new Label(), "Privatfahrten", km_Privat = Zahl(), Proz2 = Zahl(), 46);
            Km(Label21 = new Label(), "Wohnung – Betrieb", km_Wohnung = Zahl(), Proz3 = Zahl(), 72);
            Km(Label2 = new Label(), "Gesamtkilometer", km_Summe = Zahl(), Proz4 = Zahl(), 98);
            km_Wohnung.ReadOnly = true;
            km_Summe.ReadOnly = true;
            TabPage2.Controls.Add(Groupbox3);

            GroupBox5 = new GroupBox { Text = "Anschaffung" };
            GroupBox5.SetBounds(288, 462, 276, 140);
            Zeile(GroupBox5, Label39 = new Label(), "Anschaffungsdatum", AK_Datum = new C1.Win.C1Input.C1DateEdit(), 20, 160, 100);
            Zeile(GroupBox5, Label40 = new Label(), "Anschaffungskosten (€)", AK = Zahl(euro), 46, 160, 100);
            Zeile(GroupBox5, Label47 = new Label(), "Vorsteuer daraus (€)", Vorst_AK = Zahl(euro), 72, 160, 100);
            Zeile(GroupBox5, Label41 = new Label(), "Nutzungsdauer (Monate)", ND = Zahl(), 98, 160, 100);
            TabPage2.Controls.Add(GroupBox5);

            GroupBox4 = new GroupBox { Text = "Einstellungen" };
            GroupBox4.SetBounds(8, 8, 556, 190);
            Zeile(GroupBox4, Label36 = new Label(), "Umsatzsteuersatz (%)", Umsatzsteuersatz = Zahl(), 20, 330);
            combo5 = Auswahl("ja", "nein");
            Zeile(GroupBox4, Label38 = new Label(), "Bruttolistenpreis auf volle 100 € abrunden", combo5, 46, 330);
            Zeile(GroupBox4, Label48 = new Label(), "Entfernungspauschale bis 20 km (€ je km)", EP = Zahl(euro), 72, 330);
            combo8 = Auswahl("0,30", "0,35", "0,38");
            Zeile(GroupBox4, larrr = new Label(), "Entfernungspauschale ab dem 21. km (€ je km)", combo8, 98, 330);
            Combo7 = Auswahl("Hochformat", "Querformat");
            Zeile(GroupBox4, Label50 = new Label(), "Ausdruck und PDF", Combo7, 124, 330);
            Combo11 = Auswahl("mit Dateiname", "ohne Dateiname");
            Zeile(GroupBox4, Label55 = new Label(), "Kopfzeile", Combo11, 150, 330);
            TabPage3.Controls.Add(GroupBox4);

            ErgBox = new GroupBox { Text = "Ergebnis" };
            ErgBox.SetBounds(596, 56, 500, 640);
            fgR = new C1.Win.C1FlexGrid.C1FlexGrid { Dock = DockStyle.Fill, AllowEditing = false };
            fgR.Rows.Count = 1;
            fgR.Cols.Count = 3;
            fgR.Cols.Fixed = 0;
            fgR.Cols[0].Width = 0;
            fgR.Cols[1].Width = 300;
            fgR.Cols[2].Width = 110;
            fgR.Cols[2].Format = "#,##0.00";
            fgR.Cols[2].TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter;
            ErgBox.Controls.Add(fgR);

            EG = new C1.Win.C1FlexGrid.C1FlexGrid { Visible = false };
            EG.Rows.Count = 24;
            EG.Cols.Count = 3;
            fgVW = new C1.Win.C1FlexGrid.C1FlexGrid { Visible = false };
            fgVW.Rows.Count = 7;
            fgVW.Cols.Count = 3;
            fgG = new C1.Win.C1FlexGrid.C1FlexGrid { Visible = false };

            foreach (var box in new[] { BLP, Entfernung, Kosten_mVSt, Kosten_oVSt, Afa, USt_Proz })
            {
                box.GotFocus += TextBox_gotfocus;
                box.LostFocus += TextBox_lostfocus_Zahl;
                box.Leave += TextBox_Leave_Zahl;
            }
            Entfernung.LostFocus += Wohnung_AS_Kilomerter_Berechnen;
            foreach (var c in new[] { combo2, combo3 })
            {
                c.GotFocus += combo_gotfocus;
                c.Leave += combo_leave;
            }
            FormClosing += Form1_formclosing;

            ClientSize = new Size(1104, 726);
            Controls.AddRange(new Control[] { TabControl1, ErgBox, EG, fgVW, fgG, ToolStrip1, MenuStrip1, StatusStrip1 });
            MainMenuStrip = MenuStrip1;
            Text = "Kfz-Rechner " + Module1.Programmname;
        }

        internal virtual global::C1.Win.C1Input.C1TextBox N_Tage
        {
            get
            {
                return _N_Tage;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_N_Tage != null)
                {
                    _N_Tage.GotFocus -= new global::System.EventHandler(TextBox_gotfocus);
                    _N_Tage.LostFocus -= new global::System.EventHandler(TextBox_lostfocus_Zahl);
                    _N_Tage.Leave -= new global::System.EventHandler(TextBox_Leave_Zahl);
                    _N_Tage.LostFocus -= new global::System.EventHandler(Gesamt_Kilomerter);
                    _N_Tage.LostFocus -= new global::System.EventHandler(Wohnung_AS_Kilomerter_Berechnen);
                }

                _N_Tage = value;
                if (_N_Tage != null)
                {
                    _N_Tage.GotFocus += new global::System.EventHandler(TextBox_gotfocus);
                    _N_Tage.LostFocus += new global::System.EventHandler(TextBox_lostfocus_Zahl);
                    _N_Tage.Leave += new global::System.EventHandler(TextBox_Leave_Zahl);
                    _N_Tage.LostFocus += new global::System.EventHandler(Gesamt_Kilomerter);
                    _N_Tage.LostFocus += new global::System.EventHandler(Wohnung_AS_Kilomerter_Berechnen);
                }
            }
        }

        internal virtual global::System.Windows.Forms.Label Label10
        {
            get
            {
                return _Label10;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label10 = value;
            }
        }

        internal virtual global::System.Windows.Forms.Label Label9
        {
            get
            {
                return _Label9;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label9 = value;
            }
        }

        internal virtual global::System.Windows.Forms.Label Label8
        {
            get
            {
                return _Label8;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label8 = value;
            }
        }

        internal virtual global::System.Windows.Forms.ComboBox combo1
        {
            get
            {
                return _combo1;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_combo1 != null)
                {
                    _combo1.Click -= new global::System.EventHandler(combo1_SelectedIndexChanged);
                    _combo1.SelectedIndexChanged -= new global::System.EventHandler(combo1_SelectedIndexChanged);
                    _combo1.Leave -= new global::System.EventHandler(combo_leave);
                    _combo1.GotFocus -= new global::System.EventHandler(combo_gotfocus);
                    _combo1.Click -= new global::System.EventHandler(Gesamt_Kilomerter);
                }

                _combo1 = value;
                if (_combo1 != null)
                {
                    _combo1.Click += new global::System.EventHandler(combo1_SelectedIndexChanged);
                    _combo1.SelectedIndexChanged += new global::System.EventHandler(combo1_SelectedIndexChanged);
                    _combo1.Leave += new global::System.EventHandler(combo_leave);
                    _combo1.GotFocus += new global::System.EventHandler(combo_gotfocus);
                    _combo1.Click += new global::System.EventHandler(Gesamt_Kilomerter);
                }
            }
        }

        internal virtual global::System.Windows.Forms.Label Label5
        {
            get
            {
                return _Label5;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label5 = value;
            }
        }

        internal virtual global::C1.Win.C1Input.C1TextBox BLP
        {
            get
            {
                return _BLP;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_BLP != null)
                {
                    _BLP.GotFocus -= new global::System.EventHandler(TextBox_gotfocus);
                    _BLP.LostFocus -= new global::System.EventHandler(TextBox_lostfocus_Zahl);
                    _BLP.Leave -= new global::System.EventHandler(TextBox_Leave_Zahl);
                }

                _BLP = value;
                if (_BLP != null)
                {
                    _BLP.GotFocus += new global::System.EventHandler(TextBox_gotfocus);
                    _BLP.LostFocus += new global::System.EventHandler(TextBox_lostfocus_Zahl);
                    _BLP.Leave += new global::System.EventHandler(TextBox_Leave_Zahl);
                }
            }
        }

        internal virtual global::System.Windows.Forms.Label Label4
        {
            get
            {
                return _Label4;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label4 = value;
            }
        }

        internal virtual global::System.Windows.Forms.TabPage TabPage2
        {
            get
            {
                return _TabPage2;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _TabPage2 = value;
            }
        }

        internal virtual global::System.Windows.Forms.GroupBox GroupBox4
        {
            get
            {
                return _GroupBox4;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _GroupBox4 = value;
            }
        }

        internal virtual global::System.Windows.Forms.Label Label38
        {
            get
            {
                return _Label38;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label38 = value;
            }
        }

        internal virtual global::System.Windows.Forms.ComboBox combo5
        {
            get
            {
                return _combo5;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_combo5 != null)
                {
                    _combo5.Leave -= new global::System.EventHandler(combo_leave);
                    _combo5.GotFocus -= new global::System.EventHandler(combo_gotfocus);
                }

                _combo5 = value;
                if (_combo5 != null)
                {
                    _combo5.Leave += new global::System.EventHandler(combo_leave);
                    _combo5.GotFocus += new global::System.EventHandler(combo_gotfocus);
                }
            }
        }

        internal virtual global::System.Windows.Forms.Label Label36
        {
            get
            {
                return _Label36;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label36 = value;
            }
        }

        internal virtual global::C1.Win.C1Input.C1TextBox Umsatzsteuersatz
        {
            get
            {
                return _Umsatzsteuersatz;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_Umsatzsteuersatz != null)
                {
                    _Umsatzsteuersatz.GotFocus -= new global::System.EventHandler(TextBox_gotfocus);
                    _Umsatzsteuersatz.LostFocus -= new global::System.EventHandler(TextBox_lostfocus_Zahl);
                    _Umsatzsteuersatz.Leave -= new global::System.EventHandler(TextBox_Leave_Zahl);
                }

                _Umsatzsteuersatz = value;
                if (_Umsatzsteuersatz != null)
                {
                    _Umsatzsteuersatz.GotFocus += new global::System.EventHandler(TextBox_gotfocus);
                    _Umsatzsteuersatz.LostFocus += new global::System.EventHandler(TextBox_lostfocus_Zahl);
                    _Umsatzsteuersatz.Leave += new global::System.EventHandler(TextBox_Leave_Zahl);
                }
            }
        }

        internal virtual global::System.Windows.Forms.Label Label37
        {
            get
            {
                return _Label37;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label37 = value;
            }
        }

        internal virtual global::C1.Win.C1FlexGrid.C1FlexGrid fgVW
        {
            get
            {
                return _fgVW;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _fgVW = value;
            }
        }

        internal virtual global::System.Windows.Forms.TabPage TabPage3
        {
            get
            {
                return _TabPage3;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _TabPage3 = value;
            }
        }

        internal virtual global::System.Windows.Forms.GroupBox GroupBox5
        {
            get
            {
                return _GroupBox5;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _GroupBox5 = value;
            }
        }

        internal virtual global::System.Windows.Forms.Label Label42
        {
            get
            {
                return _Label42;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label42 = value;
            }
        }

        internal virtual global::C1.Win.C1Input.C1TextBox ND
        {
            get
            {
                return _ND;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_ND != null)
                {
                    _ND.GotFocus -= new global::System.EventHandler(TextBox_gotfocus);
                    _ND.LostFocus -= new global::System.EventHandler(TextBox_lostfocus_Zahl);
                    _ND.Leave -= new global::System.EventHandler(TextBox_Leave_Zahl);
                }

                _ND = value;
                if (_ND != null)
                {
                    _ND.GotFocus += new global::System.EventHandler(TextBox_gotfocus);
                    _ND.LostFocus += new global::System.EventHandler(TextBox_lostfocus_Zahl);
                    _ND.Leave += new global::System.EventHandler(TextBox_Leave_Zahl);
                }
            }
        }

        internal virtual global::System.Windows.Forms.Label Label41
        {
            get
            {
                return _Label41;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label41 = value;
            }
        }

        internal virtual global::System.Windows.Forms.Label Label3
        {
            get
            {
                return _Label3;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label3 = value;
            }
        }

        internal virtual global::C1.Win.C1Input.C1TextBox AK
        {
            get
            {
                return _AK;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_AK != null)
                {
                    _AK.LostFocus -= new global::System.EventHandler(AK_lostfocus);
                    _AK.GotFocus -= new global::System.EventHandler(TextBox_gotfocus);
                    _AK.LostFocus -= new global::System.EventHandler(TextBox_lostfocus_Zahl);
                    _AK.Leave -= new global::System.EventHandler(TextBox_Leave_Zahl);
                }

                _AK = value;
                if (_AK != null)
                {
                    _AK.LostFocus += new global::System.EventHandler(AK_lostfocus);
                    _AK.GotFocus += new global::System.EventHandler(TextBox_gotfocus);
                    _AK.LostFocus += new global::System.EventHandler(TextBox_lostfocus_Zahl);
                    _AK.Leave += new global::System.EventHandler(TextBox_Leave_Zahl);
                }
            }
        }

        internal virtual global::System.Windows.Forms.Label Label40
        {
            get
            {
                return _Label40;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label40 = value;
            }
        }

        internal virtual global::System.Windows.Forms.Label Label39
        {
            get
            {
                return _Label39;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label39 = value;
            }
        }

        internal virtual global::C1.Win.C1Input.C1DateEdit AK_Datum
        {
            get
            {
                return _AK_Datum;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_AK_Datum != null)
                {
                    _AK_Datum.LostFocus -= new global::System.EventHandler(TextBox_lostfocus_Datum);
                    _AK_Datum.Leave -= new global::System.EventHandler(TextBox_Leave_Datum);
                }

                _AK_Datum = value;
                if (_AK_Datum != null)
                {
                    _AK_Datum.LostFocus += new global::System.EventHandler(TextBox_lostfocus_Datum);
                    _AK_Datum.Leave += new global::System.EventHandler(TextBox_Leave_Datum);
                }
            }
        }

        internal virtual global::System.Windows.Forms.GroupBox Groupbox3
        {
            get
            {
                return _Groupbox3;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Groupbox3 = value;
            }
        }

        internal virtual global::System.Windows.Forms.Label Label18
        {
            get
            {
                return _Label18;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label18 = value;
            }
        }

        internal virtual global::System.Windows.Forms.Label Label32
        {
            get
            {
                return _Label32;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label32 = value;
            }
        }

        internal virtual global::System.Windows.Forms.Label Label31
        {
            get
            {
                return _Label31;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label31 = value;
            }
        }

        internal virtual global::System.Windows.Forms.Label Label20
        {
            get
            {
                return _Label20;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label20 = value;
            }
        }

        internal virtual global::C1.Win.C1Input.C1TextBox Proz4
        {
            get
            {
                return _Proz4;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Proz4 = value;
            }
        }

        internal virtual global::C1.Win.C1Input.C1TextBox Proz3
        {
            get
            {
                return _Proz3;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Proz3 = value;
            }
        }

        internal virtual global::C1.Win.C1Input.C1TextBox Proz2
        {
            get
            {
                return _Proz2;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Proz2 = value;
            }
        }

        internal virtual global::C1.Win.C1Input.C1TextBox Proz1
        {
            get
            {
                return _Proz1;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Proz1 = value;
            }
        }

        internal virtual global::System.Windows.Forms.Label Label2
        {
            get
            {
                return _Label2;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label2 = value;
            }
        }

        internal virtual global::System.Windows.Forms.Label Label1
        {
            get
            {
                return _Label1;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label1 = value;
            }
        }

        internal virtual global::C1.Win.C1Input.C1TextBox km_Summe
        {
            get
            {
                return _km_Summe;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _km_Summe = value;
            }
        }

        internal virtual global::System.Windows.Forms.Label Label30
        {
            get
            {
                return _Label30;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label30 = value;
            }
        }

        internal virtual global::System.Windows.Forms.Label Label29
        {
            get
            {
                return _Label29;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label29 = value;
            }
        }

        internal virtual global::C1.Win.C1Input.C1TextBox km_Wohnung
        {
            get
            {
                return _km_Wohnung;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _km_Wohnung = value;
            }
        }

        internal virtual global::C1.Win.C1Input.C1TextBox km_Privat
        {
            get
            {
                return _km_Privat;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_km_Privat != null)
                {
                    _km_Privat.LostFocus -= new global::System.EventHandler(Gesamt_Kilomerter);
                }

                _km_Privat = value;
                if (_km_Privat != null)
                {
                    _km_Privat.LostFocus += new global::System.EventHandler(Gesamt_Kilomerter);
                }
            }
        }

        internal virtual global::System.Windows.Forms.Label Label21
        {
            get
            {
                return _Label21;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label21 = value;
            }
        }

        internal virtual global::System.Windows.Forms.Label Label22
        {
            get
            {
                return _Label22;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label22 = value;
            }
        }

        internal virtual global::System.Windows.Forms.Label Label24
        {
            get
            {
                return _Label24;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label24 = value;
            }
        }

        internal virtual global::C1.Win.C1Input.C1TextBox km_Betrieb
        {
            get
            {
                return _km_Betrieb;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_km_Betrieb != null)
                {
                    _km_Betrieb.LostFocus -= new global::System.EventHandler(Gesamt_Kilomerter);
                }

                _km_Betrieb = value;
                if (_km_Betrieb != null)
                {
                    _km_Betrieb.LostFocus += new global::System.EventHandler(Gesamt_Kilomerter);
                }
            }
        }

        internal virtual global::System.Windows.Forms.Label Label28
        {
            get
            {
                return _Label28;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label28 = value;
            }
        }

        internal virtual global::System.Windows.Forms.GroupBox ErgBox
        {
            get
            {
                return _ErgBox;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ErgBox = value;
            }
        }

        internal virtual global::C1.Win.C1FlexGrid.C1FlexGrid fgR
        {
            get
            {
                return _fgR;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _fgR = value;
            }
        }

        internal virtual global::System.Windows.Forms.Label Label43
        {
            get
            {
                return _Label43;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label43 = value;
            }
        }

        internal virtual global::System.Windows.Forms.Label Label44
        {
            get
            {
                return _Label44;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label44 = value;
            }
        }

        internal virtual global::System.Windows.Forms.Label Label35
        {
            get
            {
                return _Label35;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label35 = value;
            }
        }

        internal virtual global::System.Windows.Forms.ComboBox combo4
        {
            get
            {
                return _combo4;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_combo4 != null)
                {
                    _combo4.SelectedIndexChanged -= new global::System.EventHandler(combo4_SelectedIndexChanged);
                }

                _combo4 = value;
                if (_combo4 != null)
                {
                    _combo4.SelectedIndexChanged += new global::System.EventHandler(combo4_SelectedIndexChanged);
                }
            }
        }

        internal virtual global::System.Windows.Forms.Label Label45
        {
            get
            {
                return _Label45;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label45 = value;
            }
        }

        internal virtual global::System.Windows.Forms.ComboBox combo6
        {
            get
            {
                return _combo6;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _combo6 = value;
            }
        }

        internal virtual global::System.Windows.Forms.CheckBox CheckBox1
        {
            get
            {
                return _CheckBox1;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_CheckBox1 != null)
                {
                    _CheckBox1.CheckedChanged -= new global::System.EventHandler(CheckBox1_CheckedChanged);
                }

                _CheckBox1 = value;
                if (_CheckBox1 != null)
                {
                    _CheckBox1.CheckedChanged += new global::System.EventHandler(CheckBox1_CheckedChanged);
                }
            }
        }

        internal virtual global::System.Windows.Forms.Label Label46
        {
            get
            {
                return _Label46;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label46 = value;
            }
        }

        internal virtual global::C1.Win.C1Input.C1TextBox Vorst_AK
        {
            get
            {
                return _Vorst_AK;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_Vorst_AK != null)
                {
                    _Vorst_AK.GotFocus -= new global::System.EventHandler(TextBox_gotfocus);
                    _Vorst_AK.LostFocus -= new global::System.EventHandler(TextBox_lostfocus_Zahl);
                    _Vorst_AK.Leave -= new global::System.EventHandler(TextBox_Leave_Zahl);
                }

                _Vorst_AK = value;
                if (_Vorst_AK != null)
                {
                    _Vorst_AK.GotFocus += new global::System.EventHandler(TextBox_gotfocus);
                    _Vorst_AK.LostFocus += new global::System.EventHandler(TextBox_lostfocus_Zahl);
                    _Vorst_AK.Leave += new global::System.EventHandler(TextBox_Leave_Zahl);
                }
            }
        }

        internal virtual global::System.Windows.Forms.Label Label47
        {
            get
            {
                return _Label47;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label47 = value;
            }
        }

        internal virtual global::System.Windows.Forms.Label larrr
        {
            get
            {
                return _larrr;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _larrr = value;
            }
        }

        internal virtual global::System.Windows.Forms.Label Label48
        {
            get
            {
                return _Label48;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label48 = value;
            }
        }

        internal virtual global::C1.Win.C1Input.C1TextBox EP
        {
            get
            {
                return _EP;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_EP != null)
                {
                    _EP.GotFocus -= new global::System.EventHandler(TextBox_gotfocus);
                    _EP.LostFocus -= new global::System.EventHandler(TextBox_lostfocus_Zahl);
                    _EP.Leave -= new global::System.EventHandler(TextBox_Leave_Zahl);
                }

                _EP = value;
                if (_EP != null)
                {
                    _EP.GotFocus += new global::System.EventHandler(TextBox_gotfocus);
                    _EP.LostFocus += new global::System.EventHandler(TextBox_lostfocus_Zahl);
                    _EP.Leave += new global::System.EventHandler(TextBox_Leave_Zahl);
                }
            }
        }

        internal virtual global::System.Windows.Forms.Label Label49
        {
            get
            {
                return _Label49;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label49 = value;
            }
        }

        internal virtual global::System.Windows.Forms.ComboBox Combo7
        {
            get
            {
                return _Combo7;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Combo7 = value;
            }
        }

        internal virtual global::System.Windows.Forms.ComboBox combo8
        {
            get
            {
                return _combo8;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _combo8 = value;
            }
        }

        internal virtual global::System.Windows.Forms.Label Label50
        {
            get
            {
                return _Label50;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label50 = value;
            }
        }

        internal virtual global::System.Windows.Forms.ToolTip ToolTip1
        {
            get
            {
                return _ToolTip1;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ToolTip1 = value;
            }
        }

        internal virtual global::System.Windows.Forms.Label Label52
        {
            get
            {
                return _Label52;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label52 = value;
            }
        }

        internal virtual global::System.Windows.Forms.ComboBox Combo10
        {
            get
            {
                return _Combo10;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Combo10 = value;
            }
        }

        internal virtual global::System.Windows.Forms.Label Label51
        {
            get
            {
                return _Label51;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label51 = value;
            }
        }

        internal virtual global::System.Windows.Forms.ComboBox Combo9
        {
            get
            {
                return _Combo9;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Combo9 = value;
            }
        }

        internal virtual global::C1.Win.C1FlexGrid.C1FlexGrid fgG
        {
            get
            {
                return _fgG;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _fgG = value;
            }
        }

        internal virtual global::System.Windows.Forms.ToolStripSplitButton PDF_Export
        {
            get
            {
                return _PDF_Export;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_PDF_Export != null)
                {
                    _PDF_Export.ButtonClick -= new global::System.EventHandler(PDF_Export_ButtonClick);
                }

                _PDF_Export = value;
                if (_PDF_Export != null)
                {
                    _PDF_Export.ButtonClick += new global::System.EventHandler(PDF_Export_ButtonClick);
                }
            }
        }

        internal virtual global::System.Windows.Forms.ToolStripMenuItem ErgebnistableauToolStripMenuItem
        {
            get
            {
                return _ErgebnistableauToolStripMenuItem;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_ErgebnistableauToolStripMenuItem != null)
                {
                    _ErgebnistableauToolStripMenuItem.Click -= new global::System.EventHandler(ErgebnistableauToolStripMenuItem_Click);
                }

                _ErgebnistableauToolStripMenuItem = value;
                if (_ErgebnistableauToolStripMenuItem != null)
                {
                    _ErgebnistableauToolStripMenuItem.Click += new global::System.EventHandler(ErgebnistableauToolStripMenuItem_Click);
                }
            }
        }
    }
}
