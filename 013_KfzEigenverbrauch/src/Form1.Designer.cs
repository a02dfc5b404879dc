namespace Kfz_Eigenverbrauch
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class Form1 : global::System.Windows.Forms.Form
    {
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
